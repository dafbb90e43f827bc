' Moves design input between this form's controls and shared arrays (datf1, datf2, dati, keisu,
' title) and passes those arrays to Hogo routines for calculation, record storage, XML, printing
' and PDF. Results come back into resf and resi, which show_res paints onto four labels and a
' 12-row grid. get_val reads the controls into the arrays and show_dat writes them back. set_ctr
' enables or clears inputs from the current selections, and set_stat enables menus from the record
' count in counter. frm_act is held at 1 while code fills controls and is set back to 0
' afterwards; t_count counts unsaved writes and gates the save prompts.
Option Strict Off
Option Explicit On 

Imports System
Imports System.IO
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Data
Imports System.Windows.Forms

Partial Public Class frmHogo
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Gathers input, then runs hogo_150. A positive return paints results and yields 1; otherwise
	''' only the four summary labels are blanked and the grid keeps its previous contents.
	''' </summary>
	Private Function do_calc() As Integer

		get_val()

		' resf and resi are read by show_res only after this call returns a positive value.
		If Hogo.hogo_150(datf1, datf2, dati, keisu, resf, resi) > 0 Then
			show_res()
			Return 1
		End If

		For i As Integer = 0 To 3
			lblResf(i).Text = ""
		Next

		Return 0

	End Function

	''' <summary>
	''' Loads record n into the shared arrays and passes the return code through unchanged; callers
	''' treat a positive value as success and then call show_dat and set_ctr.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer

		Dim rc As Integer

		rc = Hogo.hogo_ref(datf1, datf2, dati, keisu, resf, resi, title, n)

		return rc

	End Function

	''' <summary>
	''' Stores the current arrays as record n; mnuWrite passes counter + 1 so each write appends
	''' after the last record.
	''' </summary>
	Private Function do_write(ByVal n As Integer) As Integer

		Dim rc As Integer

		rc = Hogo.hogo_170(datf1, datf2, dati, keisu, resf, resi, title, n, 0)

		return rc

	End Function

	''' <summary>
	''' Enables every record-dependent menu and toolbar button only when at least one record exists;
	''' with counter 0 all of them go disabled.
	''' </summary>
	Private Sub set_stat()

		Dim b As Boolean

		' Clearing cur_name means a later Save falls through to the Save As dialog.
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
		mnuExpXml.Enabled = b
		mnuNameOld.Enabled = b
		mnuPdf.Enabled = b

		' Buttons at index 0 of both toolbars are left as they are.
		ToolBar1.Buttons(1).Enabled = b
		ToolBar1.Buttons(2).Enabled = b
		ToolBar1.Buttons(3).Enabled = b
		ToolBar1.Buttons(4).Enabled = b

		ToolBar2.Buttons(1).Enabled = b

		' The caption is rebuilt last, so it reflects a cur_name that may have just been cleared.
		Me.Text = frm_caption()

	End Sub

	''' <summary>
	''' Zeroing all 16 entries first means values not read for the current method and hinge are
	''' stored as 0 rather than kept from an earlier record.
	''' </summary>
	Private Sub get_val()

		Dim i, j, n As Integer

		For i = 0 To 15
			datf1(i) = 0.0
		Next i

		datf1(0) = str_to_float(txtDatf1(0).Text)
		datf1(1) = str_to_float(txtDatf1(1).Text)

		dati(0) = cboMethod.SelectedIndex
		dati(1) = cboHinge.SelectedIndex

		' Hinge index 2 reads datf1(2), index 1 reads datf1(3), index 3 reads both and index 0
		' reads neither, matching how set_ctr enables txtDatf12 and txtDatf13.
		If (dati(1) = 2 Or dati(1) = 3) Then
			datf1(2) = str_to_float(txtDatf1(2).Text)
		End If

		If (dati(1) = 1 Or dati(1) = 3) Then
			datf1(3) = str_to_float(txtDatf1(3).Text)
		End If

		dati(11) = bool_to_int(chkShape.Checked)
		dati(12) = bool_to_int(chkSize.Checked)

		For i = 0 To 1
			dati(3 + i) = cboShape(i).SelectedIndex
			' Member code is shp_num of the shape plus the combo index minus 1, because item 0 of
			' the list is shp_list(0). Example: with shp_num giving S and member index 3, the code
			' is S + 2, and show_dat turns it back into S + 2 - S + 1 = 3.
			dati(6 + i) = shp_num(dati(3 + i)) + cboMem(i).SelectedIndex - 1
		Next i

		' Either checkbox copies the first shape into the second; the size checkbox also copies
		' the first member code, overwriting the one just computed from cboMem(1).
		If dati(11) = 1 Or dati(12) = 1 Then
			dati(4) = dati(3)
		End If

		If dati(12) = 1 Then
			dati(7) = dati(6)
		End If

		For i = 0 To 1
			For j = 0 To 4
				datf2(i, j) = 0.0
			Next j
			' n picks which row of text boxes and which member code feed row i; with sizes linked,
			' row 1 takes everything from row 0.
			n = i
			If dati(12) = 1 And i = 1 Then
				n = 0
			End If

			' Shape 3 reads four typed section values, shape 4 reads five values from the hp_shape
			' table by member code, and any other shape leaves the row at zero.
			If (dati(3 + i) = 3) Then

				For j = 0 To 3
					datf2(i, j) = str_to_float(txtDatf2(n, j).Text)
				Next j

			ElseIf (dati(3 + i) = 4) Then

				For j = 0 To 4
					datf2(i, j) = hp_shape(dati(6 + n), j)
				Next j

			End If
		Next i

		dati(5) = cboHogo.SelectedIndex

		' All twelve boxes are read when method 1 has a positive count; set_ctr has already
		' emptied the boxes beyond the selected count.
		If dati(0) = 1 And dati(5) > 0 Then
			For i = 4 To 15
				datf1(i) = str_to_float(txtDatf1(i).Text)
			Next i

		End If

		For i = 0 To 3
			keisu(i) = str_to_float(txtSvf1(i).Text)
		Next i

		dati(2) = cboSteelMat0.SelectedIndex
		dati(14) = cboSteelMat1.SelectedIndex
		title = txtTitle.Text

	End Sub

	''' <summary>
	''' Recomputes enabled states from the current selections and empties every text box it
	''' disables, so calling it discards entries in boxes that become disabled.
	''' </summary>
	Private Sub set_ctr()

		Dim b As Boolean
		Dim c_sh(1), c_me(1) As Boolean

		For i As Integer = 0 To 1
			c_sh(i) = True
			c_me(i) = True
		Next

		If chkShape.Checked Then
			c_sh(1) = False
		End If

		If chkSize.Checked Then
			c_me(1) = False
		End If

		For i As Integer = 0 To 1
			cboShape(i).Enabled = c_sh(i)
			cboMem(i).Enabled = c_me(i)
			b = c_me(i)
			' Uses the shape array, not the combo, so shape(i) must be current; the typed section
			' boxes are open only for shape 3 with an unlocked member combo.
			If b And shape(i) <> 3 Then
				b = False
			End If
			For j As Integer = 0 To 3
				txtDatf2(i, j).Enabled = b
				If Not b Then
					txtDatf2(i, j).Text = ""
				End If
			Next j
		Next

		' Method index 0 disables every span input and the hinge combo regardless of the hinge
		' setting.
		If cboMethod.SelectedIndex = 0 Then
			b = False
		ElseIf cboHinge.SelectedIndex >= 2 Then
			b = True
		Else
			b = False
		End If
		lblDatf2.Enabled = b
		txtDatf12.Enabled = b

		If cboMethod.SelectedIndex = 0 Then
			b = False
		ElseIf cboHinge.SelectedIndex = 1 Or cboHinge.SelectedIndex = 3 Then
			b = True
		Else
			b = False
		End If
		lblDatf3.Enabled = b
		txtDatf13.Enabled = b

		If cboMethod.SelectedIndex = 0 Then
			b = False
		Else
			b = True
		End If
		lblDatf1.Enabled = b
		txtDatf11.Enabled = b
		cboHinge.Enabled = b

		' Example: with method 1 and cboHogo index 3, i = 0, 1, 2 enable txtDatf1(4) to
		' txtDatf1(6), and boxes 7 to 15 are disabled and emptied.
		For i As Integer = 0 To 11
			If cboMethod.SelectedIndex = 0 Then
				b = False
			ElseIf i < cboHogo.SelectedIndex Then
				b = True
			Else
				b = False
			End If
			txtDatf1(4 + i).Enabled = b
			If Not b Then
				txtDatf1(4 + i).Text = ""
			End If
		Next i

	End Sub

	''' <summary>
	''' Reverses get_val. frm_act stays 1 throughout, and callers run set_ctr afterwards to fix
	''' enabled states.
	''' </summary>
	Private Sub show_dat()

		frm_act = 1

		For i As Integer = 0 To 15
			txtDatf1(i).Text = float_to_str(datf1(i), 0)
		Next i

		cboMethod.SelectedIndex = dati(0)
		cboHinge.SelectedIndex = dati(1)
		chkShape.Checked = int_to_bool(dati(11))
		chkSize.Checked = int_to_bool(dati(12))

		For i As Integer = 0 To 1
			cboShape(i).SelectedIndex = dati(3 + i)
			shape(i) = dati(3 + i)
			' The member list is rebuilt before a member is selected because set_memb_list clears
			' the items and selects index 0; it also leaves frm_act at 0, hence the reset to 1
			' right after.
			set_memb_list(i)
			frm_act = 1
			If dati(3 + i) <> 3 Then
				' Inverse of the member-code formula in get_val.
				cboMem(i).SelectedIndex = dati(6 + i) - shp_num(dati(3 + i)) + 1
				For j As Integer = 0 To 3
					txtDatf2(i, j).Text = ""
				Next
			Else
				For j As Integer = 0 To 3
					txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
				Next
			End If
		Next

		cboHogo.SelectedIndex = dati(5)

		For i As Integer = 0 To 3
			txtSvf1(i).Text = float_to_str(keisu(i), 0)
		Next i

		cboSteelMat0.SelectedIndex = dati(2)
		cboSteelMat1.SelectedIndex = dati(14)
		txtTitle.Text = title

		frm_act = 0

	End Sub

	''' <summary>
	''' hogo_dsp fills m_tf and the Hogo.m_dsp strings for the four labels; flag 0 paints black, 1
	''' red and any other value blue.
	''' </summary>
	Private Sub show_res()

		Dim m_tf(3), i, j As Integer
		Dim m_str As String

		Hogo.hogo_dsp(dati, resf, m_tf, 3)

		For i = 0 To 3
			lblResf(i).Text = Hogo.m_dsp(i)
			If m_tf(i) = 0 Then
				lblResf(i).ForeColor = Color.Black
			ElseIf m_tf(i) = 1 Then
				lblResf(i).ForeColor = Color.Red
			Else
				lblResf(i).ForeColor = Color.Blue
			End If
		Next

		' Columns 1 to 5 are emptied first; column 0 keeps the row numbers set by init_grid.
		For i = 0 To 11
			For j = 1 To 5
				DataGridRes(i, j) = ""
			Next j
		Next i

		' The grid is filled only for method 1. resf holds four blocks of twelve starting at
		' offsets 8, 20, 32 and 44, and the first zero in resi ends the rows.
		If dati(0) = 1 Then

			For i = 0 To 11
				If resi(i) = 0 Then
					Exit For
				End If
				DataGridRes(i, 1) = Format(resf(8 + i), "##0.00")
				DataGridRes(i, 2) = float_to_int_to_str(resf(20 + i))
				' The magnitude of resi picks the column (1 fills column 3, 2 fills column 4), and
				' a negative sign adds a "* " prefix and the △ mark. Example: resi(2) = -2 puts "*
				' " plus resf(46) as integer text in row 3, column 4, and △ in column 5.
				If resi(i) = 1 Or resi(i) = -1 Then
					m_str = Format(resf(32 + i), "##0.00")
					If resi(i) = -1 Then
						m_str = "* " & m_str
					End If
					DataGridRes(i, 3) = m_str
				ElseIf resi(i) = 2 Or resi(i) = -2 Then
					m_str = float_to_int_to_str(resf(44 + i))
					If resi(i) = -2 Then
						m_str = "* " & m_str
					End If
					DataGridRes(i, 4) = m_str
				End If
				If resi(i) > 0 Then
					DataGridRes(i, 5) = "○"
				Else
					DataGridRes(i, 5) = "△"
				End If
			Next
		End If

		DataGridRes(0, 0) = "1"

	End Sub

	''' <summary>
	''' Fills member combo n with shp_list(0) followed by a contiguous slice of shp_list for the
	''' shape; shape 3 gets one blank item. It always ends with frm_act at 0, whatever its value on
	''' entry.
	''' </summary>
	Private Sub set_memb_list(ByVal n As Integer)

		Dim nprof, L0, L1 As Integer

		frm_act = 1

		cboMem(n).Items.Clear()

		If shape(n) = 3 Then
			cboMem(n).Items.Add(" ")
			frm_act = 0
			Exit Sub
		End If

		cboMem(n).Items.Add(shp_list(0))

		Select Case shape(n)
			Case 0
				L0 = 1
				L1 = 23
			Case 1
				L0 = 24
				L1 = 48
			Case 2
				L0 = 49
				L1 = 73
			' Example: with h_pat 3 the slice is 74 to 76, giving four items in all; with h_pat 0
			' the slice is empty.
			Case 4
				L0 = 74
				L1 = 73 + h_pat
		End Select

		For nprof = L0 To L1
			cboMem(n).Items.Add(shp_list(nprof))
		Next nprof

		cboMem(n).SelectedIndex = 0

		frm_act = 0

	End Sub

	''' <summary>
	''' Records the current position in cur_left and cur_top; the update form is shown the first
	''' time while load0 is 0 and is otherwise made visible and activated.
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

	Private Sub update_stat()

		set_stat()

		' Hides the update form once no records remain, but only after it has been loaded.
		If counter = 0 And Not load0 = 0 Then
			frmUpdate.Visible = False
		End If

	End Sub

	''' <summary>
	''' Builds a 12-row table of six string columns, binds it to DataGridRes and styles it:
	''' read-only columns, column 0 numbered 1 to 12, columns 0 and 5 centred and the others
	''' right-aligned.
	''' </summary>
	Private Sub init_grid()

		Dim ds As DataSet = New DataSet("Data")
		Dim tb As DataTable
		Dim col As DataColumn

		tb = New DataTable("Table")

		col = New DataColumn("区間")
		col.DataType = System.Type.GetType("System.String")
		tb.Columns.Add(col)
		col = New DataColumn("lb")
		col.DataType = System.Type.GetType("System.String")
		tb.Columns.Add(col)
		col = New DataColumn("最大M")
		col.DataType = System.Type.GetType("System.String")
		tb.Columns.Add(col)
		col = New DataColumn("必要lb")
		col.DataType = System.Type.GetType("System.String")
		tb.Columns.Add(col)
		col = New DataColumn("許容M")
		col.DataType = System.Type.GetType("System.String")
		tb.Columns.Add(col)
		col = New DataColumn("判定")
		col.DataType = System.Type.GetType("System.String")
		tb.Columns.Add(col)

		For i As Integer = 0 To 11
			tb.Rows.Add(CStr(i + 1), "", "", "", "", "")
		Next

		ds.Tables.Add(tb)

		DataGridRes.SetDataBinding(ds, "Table")

		Dim tbl As DataTable = ds.Tables(0)
		Dim tableStyle As New DataGridTableStyle
		tableStyle.MappingName = tbl.TableName
		tableStyle.RowHeadersVisible = False    ' 行の見出しを表示しない
		tableStyle.ColumnHeadersVisible = False ' 各列の見出しを表示しない
		tableStyle.AlternatingBackColor = Color.FromArgb(255, 255, 192)
		tableStyle.HeaderBackColor = Color.FromArgb(192, 192, 255)
		tableStyle.GridLineColor = Color.FromArgb(192, 192, 255)
		tableStyle.AllowSorting = False

		Dim grid As DataGridTextBoxColumn
		For i As Integer = 0 To 5
			grid = New DataGridTextBoxColumn
			grid.MappingName = tbl.Columns(i).ColumnName
			grid.HeaderText = tbl.Columns(i).ColumnName
			grid.NullText = ""
			If i = 0 Or i = 5 Then
				grid.Alignment = HorizontalAlignment.Center
			Else
				grid.Alignment = HorizontalAlignment.Right
			End If
			If i = 0 Then
				grid.Width = 32
			ElseIf i < 5 Then
				grid.Width = 48
			Else
				grid.Width = 40
			End If
			grid.ReadOnly = True
			tableStyle.GridColumnStyles.Add(grid)
		Next

		DataGridRes.TableStyles.Add(tableStyle)

		' セルの変更による行の追加を禁止する
		Dim currencyManager1 As CurrencyManager = CType(Me.BindingContext.Item(CType(DataGridRes.DataSource, DataSet), "Table"), CurrencyManager)
		' Turning off AllowNew on the bound view stops the grid from offering an extra row for new
		' entries.
		Dim dataView1 As DataView = CType(currencyManager1.List, DataView)
		dataView1.AllowNew = False

	End Sub

	''' <summary>
	''' Order matters here: the control arrays are filled before any code indexes them, and
	''' init_grid runs before show_res or mnuWrite write into DataGridRes.
	''' </summary>
	Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Dim i, j As Integer

		job_id = 10
		mode = 0

		job_name = "保有耐力横補剛"

		pr_caption = job_name
		Hogo.ext_def()

		set_stat()

		Me.Left = cur_left
		Me.Top = cur_top

		Hogo.frmMain = Me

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

		For i = 0 To 3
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

		For i = 0 To 15
			txtDatf1(i).Text = ""
		Next i

		txtDatf2(0, 0) = txtDatf20
		txtDatf2(0, 1) = txtDatf21
		txtDatf2(0, 2) = txtDatf22
		txtDatf2(0, 3) = txtDatf23
		txtDatf2(1, 0) = txtDatf24
		txtDatf2(1, 1) = txtDatf25
		txtDatf2(1, 2) = txtDatf26
		txtDatf2(1, 3) = txtDatf27

		For i = 0 To 1
			For j = 0 To 3
				txtDatf2(i, j).Text = ""
			Next j
		Next i

		txtSvf1(0) = txtSvf10
		txtSvf1(1) = txtSvf11
		txtSvf1(2) = txtSvf12
		txtSvf1(3) = txtSvf13

		cboShape(0) = cboShape0
		cboShape(1) = cboShape1

		cboMem(0) = cboMem0
		cboMem(1) = cboMem1

		For i = 0 To 1
			' The extra shape item is added only when h_pat is positive; set_memb_list's shape 4
			' range runs from 74 to 73 + h_pat.
			If h_pat > 0 Then
				cboShape(i).Items.Add("H-特殊")
			End If
		Next

		ToolTip1.SetToolTip(LabelL, "スパン長")

		Hogo.get_keisu(keisu)

		For i = 0 To 3
			txtSvf1(i).Text = float_to_str(keisu(i), 0)
		Next i

		init_grid()

		frm_act = 1

		For i = 0 To 1
			cboShape(i).SelectedIndex = 0
			set_memb_list(i)
			' Restored because set_memb_list sets frm_act back to 0.
			frm_act = 1
		Next

		cboMethod.SelectedIndex = 0
		cboHogo.SelectedIndex = 0
		cboHinge.SelectedIndex = 0
		cboSteelMat0.SelectedIndex = 0
		cboSteelMat1.SelectedIndex = 0

		set_ctr()

		frm_act = 0

		' When a file is given on the command line, shapes are checked and the update form is
		' opened as after a normal open.
		If get_command_line() Then
			Hogo.shape_check()
			show_update()
		End If

	End Sub

	Private Sub frmMain_Activated(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Me.Activated
		mode = 0
		update_stat()
	End Sub

	Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed

		put_win_pos(Me.Left, Me.Top, 0)
		frmUpdate.Dispose()

	End Sub

	''' <summary>
	''' With unsaved writes the prompt result decides: 0 saves and still cancels if no name was
	''' chosen, -1 cancels, and any other value closes without saving.
	''' </summary>
	Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		Dim result As Integer
		If t_count > 0 Then
			result = inf_100(9)
			If result = 0 Then
				mnuSave_Click(eventSender, eventArgs)
				If cur_name = "" Then eventArgs.Cancel = True
			ElseIf result = -1 Then
				eventArgs.Cancel = True
				Exit Sub
			End If
		End If
	End Sub

	''' <summary>
	''' A prompt result of 0 aborts; otherwise the records are dropped by zeroing counter and
	''' current.
	''' </summary>
	Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
		If t_count > 0 Then
			If inf_100(10) = 0 Then
				Exit Sub
			End If
			t_count = 0
		End If
		counter = 0
		current = 0
		update_stat()
	End Sub

	Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
		Dim StrTmp As String
		If t_count > 0 Then
			If inf_100(10) = 0 Then
				Exit Sub
			End If
		End If

		OpenFileDialog1.InitialDirectory = cur_dir

		If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			StrTmp = OpenFileDialog1.FileName()
			If read_data(StrTmp, 0) > 0 Then
				Hogo.shape_check()
				cur_path = StrTmp
				cur_name = Path.GetFileNameWithoutExtension(cur_path)
				cur_dir = Path.GetDirectoryName(cur_path)
				put_recent_file()
				Me.Text = frm_caption()
				show_update()
			End If
		End If

	End Sub

	Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
		Dim old_fmt As Integer = 0

		' The two menus are told apart by caption text, so changing the old-format menu caption
		' stops it setting old_fmt.
		If eventSender.text = "旧版の形式で保存(&L)..." Then
			old_fmt = 1
		End If

		SaveFileDialog1.InitialDirectory = cur_dir

		If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			write_data(SaveFileDialog1.FileName, old_fmt, 0)
			cur_path = SaveFileDialog1.FileName
			cur_name = Path.GetFileNameWithoutExtension(cur_path)
			cur_dir = Path.GetDirectoryName(cur_path)
			put_recent_file()
			Me.Text = frm_caption()
		End If
	End Sub

	Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
		If bTrial Then
			err_100(99, 1)
			Exit Sub
		End If

		If PdfFileName <> "" Then
			SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
		End If

		If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			PdfFileName = SaveFileDialog2.FileName
			Hogo.hogo_pdf()
		End If
	End Sub

	''' <summary>
	''' An unnamed file goes to Save As; a zip path is written to the FilTmp temporary first and
	''' then packed into the existing zip under cur_name.
	''' </summary>
	Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		If cur_name = "" Then
			mnuName_Click(eventSender, eventArgs)
		ElseIf Not QueryZip(cur_path) Then
			write_data(cur_path, 0, 0)
		Else
			write_data(FilTmp, 0, 0)
			Dim frmWZip As New frmWriteZip()
			frmWZip.OverwriteZipFile(cur_path, cur_name)
			frmWZip.Dispose()
		End If
	End Sub

	Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
		If t_count > 0 Then
			If inf_100(10) = 0 Then
				Exit Sub
			End If
		End If

		Dim frmRZip As New frmReadZip()
		frmRZip.OpenZipFile()
		If frmRZip.nStat > 0 Then
			' The extracted FilTmp is read like a normal file, and it is deleted after the read
			' attempt whether or not that read succeeded.
			If read_data(FilTmp, 0) > 0 Then
				Hogo.shape_check()
				cur_path = frmRZip.strZip
				cur_name = Path.GetFileNameWithoutExtension(frmRZip.strFile)
				cur_dir = Path.GetDirectoryName(cur_path)
				put_recent_file()
				Me.Text = frm_caption()
				show_update()
			End If
			File.Delete(FilTmp)
		End If
		frmRZip.Dispose()
	End Sub

	Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
		' FilTmp is written before the zip dialog, so it exists even if the dialog is cancelled.
		write_data(FilTmp, 0, 0)
		Dim frmWZip As New frmWriteZip()
		frmWZip.SaveZipFile()
		If frmWZip.nStat > 0 Then
			cur_path = frmWZip.strZip
			cur_name = Path.GetFileNameWithoutExtension(frmWZip.strFile)
			cur_dir = Path.GetDirectoryName(cur_path)
			put_recent_file()
			Me.Text = frm_caption()
		End If
		frmWZip.Dispose()
	End Sub

	Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
		Dim ans As Integer

		If counter = 0 Then
			err_100(12, 0)
			Exit Sub
		End If

		ans = Hogo.load_exp_xml()

		If ans > 0 Then
			Hogo.hogo_190(datf1, datf2, dati, keisu, resf, resi, title)
		End If

	End Sub

	Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
		Dim StrTmp As String
		Dim ans As Integer

		If t_count > 0 Then
			If inf_100(10) = 0 Then
				Exit Sub
			End If
		End If

		If XmlFileName <> "" Then
			OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
		End If

		If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			StrTmp = OpenFileDialog2.FileName()
			XmlFileName = StrTmp

			' A positive result is taken as the new record count; cur_name is cleared so the next
			' Save asks for a name.
			ans = Hogo.hogo_200(datf1, datf2, dati, keisu, resf, resi, title)

			If ans > 0 Then
				counter = ans
				cur_name = ""
				current = 0
				Me.Text = frm_caption()
				show_update()
			End If
		End If
	End Sub

	Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		If bTrial Then
			err_100(99, 1)
		Else
			' Fresh printer settings each time, and both page counters are reset to 1 before Print
			' starts.
			PrintDialog1.PrinterSettings = New PrinterSettings()

			If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
				pr_page_count = 1
				pr_data_count = 1
				PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
				PrintDocument1.DocumentName = cur_name
				PrintDocument1.Print()
			End If
		End If
	End Sub

	Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click

		Dim frmPre As New frmPreview

		pr_page_count = 1
		pr_data_count = 1

		PrintDocument1.DocumentName = cur_name
		frmPre.PrintPreviewControl1.Document = PrintDocument1

		' Closing the preview with OK goes straight on to the print dialog.
		If frmPre.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			mnuPrint_Click(eventSender, eventArgs)
		End If
		frmPre.Dispose()

	End Sub

	Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click

		' -1 is a sentinel; the dialog's choice comes back in job_flg, where 1 means print and
		' anything else means preview. pr_some_data is cleared afterwards in every case.
		job_flg = -1

		If Hogo.load_print_data() > 0 Then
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

		Hogo.load_prn_style()

	End Sub

	Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
		Me.Close()
	End Sub

	Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
		' Copies the last stored record (number counter) into the input controls.
		If do_read(counter) > 0 Then
			show_dat()
			set_ctr()
		End If
	End Sub

	Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click

		job_flg = -1

		If Hogo.load_title() <= 0 Then
			Exit Sub
		End If

		' load_title leaves the chosen record number in job_flg, which is used directly as the
		' record to read.
		If do_read(job_flg) > 0 Then
			show_dat()
			set_ctr()
		End If

	End Sub

	Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click

		job_flg = -1

		If Hogo.load_delete() > 0 Then
			' After a delete, job_flg carries the new record count.
			counter = job_flg
			set_stat()
		End If

	End Sub

	Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click

		job_flg = -1

		If Hogo.load_sort() > 0 Then
			set_stat()
		End If

	End Sub

	Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click

		show_update()

	End Sub

	Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click

		do_calc()

	End Sub

	Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click

		get_val()

		' On success the counter grows, the inputs, result labels and grid are reset for the next
		' record, and t_count marks unsaved work for the close and open prompts.
		If do_write(counter + 1) > 0 Then
			counter += 1
			title = ""

			For i As Integer = 0 To 15
				txtDatf1(i).Text = ""
			Next i

			' Held at 1 while the combos are reset in code.
			frm_act = 1
			cboHogo.SelectedIndex = 0

			For i As Integer = 0 To 1
				cboMem(i).SelectedIndex = 0
				For j As Integer = 0 To 3
					txtDatf2(i, j).Text = ""
				Next
			Next

			frm_act = 0

			For i As Integer = 0 To 3
				lblResf(i).Text = ""
			Next i

			For i As Integer = 0 To 11
				For j As Integer = 1 To 5
					DataGridRes(i, j) = ""
				Next j
			Next i
			DataGridRes(0, 0) = "1"
			txtTitle.Text = title

			set_ctr()
			t_count += 1
			update_stat()
		End If
	End Sub

	Private Sub mnuJIS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuJIS.Click
		Hogo.load_jis()
	End Sub

	Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
		' Help is shown only when a help file path is set.
		If help_file <> "" Then
			System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
		End If
	End Sub

	Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
		If help_file <> "" Then
			System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
		End If
	End Sub

End Class
