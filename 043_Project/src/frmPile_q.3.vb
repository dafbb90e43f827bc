' Moves pile-calculation data between the form's controls, a set of shared arrays (datq, datf,
' dati, opt, res1, res2, wrk, data_add) and a binary work file. get_val copies the controls into
' the arrays, and do_calc calls it before pile_q_120. show_res writes the results back into the
' active grid, and show_dat pushes stored arrays back into the controls. do_read and do_write
' serialize the arrays in one fixed order. InitGrid1 and InitGrid2 build two 16-row grids that
' differ by one thickness column, so every column index in grid 2 past column 1 is one higher than
' in grid 1.
Option Strict Off
Option Explicit On
Partial Public Class frmPile_q
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Calls get_val first so pile_q_120 always works on the values currently on screen, counts
	''' each run in t_count, and returns whatever pile_q_120 returns.
	''' </summary>
	Private Function do_calc() As Integer
		get_val()
		t_count = t_count + 1
		
		do_calc = pile_q_120()
	End Function
	
	Private Function do_read() As Integer
		Dim i, j As Integer
		Dim dum As Short
		' Field order must match do_write exactly: 12 datq, 16x2 datf, 2 res1, 16x12 res2, 16x3
		' dati as Short, 5 opt as Short, one packed Short for opt(5) and opt(6), 16x3 wrk, then
		' data_add. Changing one method without the other misaligns every later field.
		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
		Try
		For i = 0 To 11
			FileGet(1, datq(i))
		Next i
		For i = 0 To 15
			For j = 0 To 1
				FileGet(1, datf(i, j))
			Next j
		Next i
		FileGet(1, res1(0))
		FileGet(1, res1(1))
		For i = 0 To 15
			For j = 0 To 11
				FileGet(1, res2(i, j))
			Next j
		Next i
		For i = 0 To 15
			For j = 0 To 2
				' dati and opt are stored as 16-bit Shorts and widened here, so only values within
				' Short range can round-trip through do_write's CShort.
				FileGet(1, dum)
				dati(i, j) = dum
			Next j
		Next i
		For i = 0 To 4
			FileGet(1, dum)
			opt(i) = dum
		Next i
		' One Short holds two options: ones digit is opt(5), tens digit is opt(6); a stored 12
		' gives opt(5)=2 and opt(6)=1.
		FileGet(1, dum)
		opt(5) = dum Mod 10
		opt(6) = dum \ 10
		For i = 0 To 15
			For j = 0 To 2
				FileGet(1, wrk(i, j))
			Next j
		Next i
		
		' condition of additional weight
		Try
			FileGet(1, data_add)
		Catch
			data_add = 80
		End Try
		If (data_add > 80.001) Or (data_add < 0.1) Then data_add = 80
		
		Finally
			FileClose(1)
		End Try
		do_read = 0
	End Function
	
	Private Function do_write() As Integer
		Dim i, j As Integer
		Dim dum As Short
		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
		Try
		For i = 0 To 11
			FilePut(1, datq(i))
		Next i
		For i = 0 To 15
			For j = 0 To 1
				FilePut(1, datf(i, j))
			Next j
		Next i
		FilePut(1, res1(0))
		FilePut(1, res1(1))
		For i = 0 To 15
			For j = 0 To 11
				FilePut(1, res2(i, j))
			Next j
		Next i
		For i = 0 To 15
			For j = 0 To 2
				dum = CShort(dati(i, j))
				FilePut(1, dum)
			Next j
		Next i
		For i = 0 To 4
			dum = CShort(opt(i))
			FilePut(1, dum)
		Next i
		' Inverse of the unpacking in do_read; it relies on opt(5) staying within 0 to 2 so it
		' fits the ones digit, e.g. opt(5)=2 and opt(6)=1 store 12.
		dum = CShort(10 * opt(6) + opt(5))
		FilePut(1, dum)
		For i = 0 To 15
			For j = 0 To 2
				FilePut(1, wrk(i, j))
			Next j
		Next i
		FilePut(1, data_add)
		Finally
			FileClose(1)
		End Try
		do_write = 0
	End Function
	
	''' <summary>
	''' Each three-way radio group becomes a code 0, 1 or 2, where 2 is chosen whenever neither of
	''' the first two buttons is checked.
	''' </summary>
	Private Sub get_val()
		Dim i, j As Integer
		For i = 0 To 11
			datq(i) = str_to_float(txtDatq(i).Text)
		Next i
		If radOpt00.Checked = True Then
			opt(0) = 0
		ElseIf radOpt01.Checked = True Then
			opt(0) = 1
		Else
			opt(0) = 2
		End If
		If radKh0.Checked = True Then
			opt(5) = 0
		ElseIf radKh1.Checked = True Then
			opt(5) = 1
		Else
			opt(5) = 2
		End If
		If radOpt20.Checked = True Then
			opt(2) = 0
		ElseIf radOpt21.Checked = True Then
			opt(2) = 1
		Else
			opt(2) = 2
		End If
		opt(3) = cboOpt3.SelectedIndex
		opt(4) = cboOpt4.SelectedIndex
		opt(1) = bool_to_int(chkOpt1.Checked)
		opt(6) = bool_to_int(chkOpt6.Checked)
		data_add = str_to_float(txtAdd0.Text)
		
		' All 16 rows of dati and datf are zeroed first so blank grid cells, or columns skipped by
		' an option, leave zeros rather than values from an earlier run; res2(i, 5) is not cleared
		' and is only overwritten when opt(1) is 1.
		For i = 0 To 15
			For j = 0 To 2
				dati(i, j) = 0
			Next j
			For j = 0 To 1
				datf(i, j) = 0
			Next j
		Next i
		
		' Grid 1 has no thickness column, so its columns 1 to 5 map to dati(i,0), dati(i,2),
		' datf(i,0), datf(i,1) and res2(i,5); grid 2 adds dati(i,1) at column 2 and shifts the
		' rest right by one. datf(i,1) is read only when opt(5)=2, and res2(i,5) only when
		' opt(1)=1.
		If opt(2) = 0 Then
			For i = 0 To 15
				dati(i, 0) = db_to_int(DataGrid1.Item(i, 1), 1)
				dati(i, 2) = db_to_int(DataGrid1.Item(i, 2), 1)
				datf(i, 0) = db_to_float(DataGrid1.Item(i, 3))
				If opt(5) = 2 Then datf(i, 1) = db_to_float(DataGrid1.Item(i, 4))
				If opt(1) = 1 Then res2(i, 5) = db_to_float(DataGrid1.Item(i, 5))
			Next i
		Else
			For i = 0 To 15
				dati(i, 0) = db_to_int(DataGrid2.Item(i, 1), 1)
				dati(i, 1) = db_to_int(DataGrid2.Item(i, 2), 1)
				dati(i, 2) = db_to_int(DataGrid2.Item(i, 3), 1)
				datf(i, 0) = db_to_float(DataGrid2.Item(i, 4))
				If opt(5) = 2 Then datf(i, 1) = db_to_float(DataGrid2.Item(i, 5))
				If opt(1) = 1 Then res2(i, 5) = db_to_float(DataGrid2.Item(i, 6))
			Next i
			
		End If
	End Sub
	
	''' <summary>
	''' Starts with all 12 input boxes enabled, then disables those the current choices do not use:
	''' 4 and 5 need radOpt01, 10 needs radOpt02, 7 needs radKh0, 8 needs radKh1, and 9 is off when
	''' chkOpt6 is checked.
	''' </summary>
	Private Sub set_ctr()
		Dim i As Short
		Dim flag(11) As Boolean
		For i = 0 To 11
			flag(i) = True
		Next i
		flag(10) = False
		If radOpt01.Checked = False Then
			flag(4) = False
			flag(5) = False
			If radOpt02.Checked = True Then flag(10) = True
		End If
		flag(7) = False
		flag(8) = False
		If radKh0.Checked = True Then
			flag(7) = True
		ElseIf radKh1.Checked = True Then 
			flag(8) = True
		End If
		' A CheckState of 1 is Checked.
		If chkOpt6.CheckState = 1 Then flag(9) = False
		For i = 0 To 11
			lblDatq(i).Enabled = flag(i)
			txtDatq(i).Enabled = flag(i)
		Next i
		If radKh2.Checked = True Then
			lblAdd0.Enabled = False
			txtAdd0.Enabled = False
		Else
			lblAdd0.Enabled = True
			txtAdd0.Enabled = True
		End If
		' Only the grid matching the selected type, with its calculate button and clear link,
		' stays enabled. A column label turns green when show_res will fill that column with
		' computed values (Q when chkOpt1 is unchecked, kh when radKh2 is unchecked) and black
		' when the user types it.
		If radOpt20.Checked = True Then
			DataGrid1.Enabled = True
			DataGrid2.Enabled = False
			btnCalc1.Enabled = True
			btnCalc2.Enabled = False
			LinkClear1.Enabled = True
			LinkClear2.Enabled = False
			If chkOpt1.Checked = True Then
				LabelQ1.ForeColor = System.Drawing.Color.Black
			Else
				LabelQ1.ForeColor = System.Drawing.Color.Green
			End If
			If radKh2.Checked = True Then
				LabelKh1.ForeColor = System.Drawing.Color.Black
			Else
				LabelKh1.ForeColor = System.Drawing.Color.Green
			End If
		Else
			DataGrid1.Enabled = False
			DataGrid2.Enabled = True
			btnCalc1.Enabled = False
			btnCalc2.Enabled = True
			LinkClear1.Enabled = False
			LinkClear2.Enabled = True
			If chkOpt1.CheckState = 1 Then
				LabelQ2.ForeColor = System.Drawing.Color.Black
			Else
				LabelQ2.ForeColor = System.Drawing.Color.Green
			End If
			If radKh2.Checked = True Then
				LabelKh2.ForeColor = System.Drawing.Color.Black
			Else
				LabelKh2.ForeColor = System.Drawing.Color.Green
			End If
			' In grid 2 mode LabelT switches between two thickness captions depending on whether
			' radOpt21 or radOpt22 is chosen.
			If radOpt21.Checked = True Then
				LabelT.Text = "肉厚"
			Else
				LabelT.Text = "板厚"
			End If
		End If
	End Sub
	
	Private Sub show_dat()
		Dim i As Integer
		
		' frm_act is 1 only while this method sets control values, which can raise the controls'
		' change events.
		frm_act = 1
		For i = 0 To 11
			txtDatq(i).Text = float_to_str(datq(i), 0)
		Next i
		If opt(0) = 0 Then
			radOpt00.Checked = True
		ElseIf opt(0) = 1 Then
			radOpt01.Checked = True
		Else
			radOpt02.Checked = True
		End If
		If opt(2) = 0 Then
			radOpt20.Checked = True
		ElseIf opt(2) = 1 Then
			radOpt21.Checked = True
		Else
			radOpt22.Checked = True
		End If
		If opt(5) = 0 Then
			radKh0.Checked = True
		ElseIf opt(5) = 1 Then
			radKh1.Checked = True
		Else
			radKh2.Checked = True
		End If
		' SelectedIndex accepts only -1 or a valid item index, so opt(3) and opt(4) outside that
		' range make this assignment throw.
		cboOpt3.SelectedIndex = opt(3)
		cboOpt4.SelectedIndex = opt(4)
		chkOpt1.Checked = int_to_bool(opt(1))
		chkOpt6.Checked = int_to_bool(opt(6))
		txtAdd0.Text = float_to_str(data_add, 0)
		
		If opt(2) = 0 Then
			For i = 0 To 15
				' Filling stops at the first row missing a diameter or count; with rows 0 to 2
				' filled and row 3 zero, rows 3 to 15 of the grid keep whatever they already
				' showed.
				If (dati(i, 0) = 0) Or (dati(i, 2) = 0) Then Exit For
				DataGrid1.Item(i, 1) = CStr(dati(i, 0))
				DataGrid1.Item(i, 2) = CStr(dati(i, 2))
				DataGrid1.Item(i, 3) = float_to_str(datf(i, 0), 0)
				If opt(5) = 2 Then DataGrid1.Item(i, 4) = float_to_str(datf(i, 1), 0)
				If opt(1) = 1 Then DataGrid1.Item(i, 5) = float_to_str(res2(i, 5), 0)
			Next i
		Else
			For i = 0 To 15
				If dati(i, 0) = 0 Or dati(i, 2) = 0 Then Exit For
				DataGrid2.Item(i, 1) = CStr(dati(i, 0))
				DataGrid2.Item(i, 2) = CStr(dati(i, 1))
				DataGrid2.Item(i, 3) = CStr(dati(i, 2))
				DataGrid2.Item(i, 4) = float_to_str(datf(i, 0), 0)
				If opt(5) = 2 Then DataGrid2.Item(i, 5) = float_to_str(datf(i, 1), 0)
				If opt(1) = 1 Then DataGrid2.Item(i, 6) = float_to_str(res2(i, 5), 0)
			Next i
		End If
		frm_act = 0
	End Sub
	
	''' <summary>
	''' Writes results for all 16 rows of the grid chosen by radOpt20, using the same one-column
	''' shift between grids as get_val.
	''' </summary>
	Private Sub show_res()
		Dim num_warn As Integer
		Dim i As Integer
		Dim sRes As String = Nothing
		
		num_warn = 0
		If radOpt20.Checked = True Then
			For i = 0 To 15
				If ((dati(i, 0) = 0) Or (dati(i, 2) = 0)) And (num_warn = 0) Then num_warn = 1
				' kh is written only when opt(5) is below 2 and Q only when opt(1) is 0; otherwise
				' these cells hold user input and are left untouched.
				If opt(5) < 2 Then DataGrid1.Item(i, 4) = float_to_int_to_str(CSng(10000.0 * res2(i, 1)))
				If opt(1) = 0 Then DataGrid1.Item(i, 5) = float_to_int_to_str(t_to_kn(res2(i, 5)))
				num_out_32(res2(i, 3), sRes)
				DataGrid1.Item(i, 6) = sRes
				' res2(i,6) is scaled by 0.1 and res2(0,10) by 10 before display; a res2(0,10) of
				' 2.34 shows as 23.4, and a res1(1) of 0.5 shows as 0.500.
				num_out_32(CSng(0.1 * res2(i, 6)), sRes)
				DataGrid1.Item(i, 7) = sRes
				DataGrid1.Item(i, 8) = float_to_int_to_str(t_to_kn(res2(i, 7)))
				DataGrid1.Item(i, 9) = float_to_int_to_str(t_to_kn(res2(i, 8)))
				num_out_31(res2(i, 9), sRes)
				DataGrid1.Item(i, 10) = sRes
			Next i
			lblRes10.Text = float_to_int_to_str(t_to_kn(res1(0)))
			lblRes11.Text = Format(res1(1), "#0.000")
			lblRes12.Text = Format(10.0 * res2(0, 10), "###0.0")
		Else
			For i = 0 To 15
				If ((dati(i, 0) = 0) Or (dati(i, 2) = 0)) And (num_warn = 0) Then num_warn = 1
				If opt(5) < 2 Then DataGrid2.Item(i, 5) = float_to_int_to_str(CSng(10000.0 * res2(i, 1)))
				If opt(1) = 0 Then DataGrid2.Item(i, 6) = float_to_int_to_str(t_to_kn(res2(i, 5)))
				num_out_32(res2(i, 3), sRes)
				DataGrid2.Item(i, 7) = sRes
				num_out_32(CSng(0.1 * res2(i, 6)), sRes)
				DataGrid2.Item(i, 8) = sRes
				DataGrid2.Item(i, 9) = float_to_int_to_str(t_to_kn(res2(i, 7)))
				DataGrid2.Item(i, 10) = float_to_int_to_str(t_to_kn(res2(i, 8)))
				num_out_31(res2(i, 9), sRes)
				DataGrid2.Item(i, 11) = sRes
			Next i
			lblRes20.Text = float_to_int_to_str(t_to_kn(res1(0)))
			lblRes21.Text = Format(res1(1), "#0.000")
			lblRes22.Text = Format(10.0 * res2(0, 10), "###0.0")
		End If
		' Mono's DataGrid repaints no cell that Item sets.
		DataGrid1.Invalidate() : DataGrid2.Invalidate()
	End Sub
	
	''' <summary>
	''' flag 0 clears both grids, 1 only grid 1 and 2 only grid 2; column 0 keeps its row number,
	''' and any other flag clears nothing.
	''' </summary>
	Private Sub clear_data(ByVal flag As Integer)
		Dim i, j As Integer
		
		If (flag = 0) Or (flag = 1) Then
			For i = 0 To 15
				For j = 1 To 10
					DataGrid1.Item(i, j) = ""
				Next j
			Next i
			lblRes10.Text = ""
			lblRes11.Text = ""
			lblRes12.Text = ""
		End If
		If (flag = 0) Or (flag = 2) Then
			For i = 0 To 15
				For j = 1 To 11
					DataGrid2.Item(i, j) = ""
				Next j
			Next i
			lblRes20.Text = ""
			lblRes21.Text = ""
			lblRes22.Text = ""
		End If
		DataGrid1.Invalidate() : DataGrid2.Invalidate()
	End Sub
	
	''' <summary>
	''' Builds a fixed 16-row table for DataGrid1: column 0 is a read-only Int32 row number and the
	''' other 10 are strings that start empty. Column headers are hidden, so the column names act
	''' only as mapping keys between the table and the style.
	''' </summary>
	Private Sub InitGrid1()
		Dim dsData As DataSet = New DataSet("Data")
		Dim tableCustomers As DataTable = New DataTable("Table")
		Dim col As DataColumn
		col = New DataColumn("No.")
		col.ReadOnly = True
		col.DataType = System.Type.GetType("System.Int32")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("外径")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("本数")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("杭長")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("kh")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("Q")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("βL")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("τ")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("Mo")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("Mmax")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("lm")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		
		Dim sNull As String = ""
		
		Dim i As Integer
		For i = 0 To 15
			' New Object(10) has 11 elements, one per column, with the 1-based row number first.
			tableCustomers.Rows.Add(New Object(10) {i + 1, sNull, sNull, sNull, sNull, sNull, sNull, sNull, sNull, sNull, sNull})
		Next i
		dsData.Tables.Add(tableCustomers)
		DataGrid1.SetDataBinding(dsData, "Table")
		Dim tableSt As DataTable = dsData.Tables(0)
		
		Dim dataGridTableStyle1 As DataGridTableStyle = New DataGridTableStyle()
		' The style applies only because its MappingName equals the table name bound above.
		dataGridTableStyle1.MappingName = tableSt.TableName
		dataGridTableStyle1.RowHeadersVisible = False
		dataGridTableStyle1.ColumnHeadersVisible = False
		dataGridTableStyle1.AlternatingBackColor = Color.FromArgb(255, 255, 192)
		dataGridTableStyle1.HeaderBackColor = Color.FromArgb(192, 192, 255)
		dataGridTableStyle1.GridLineColor = Color.FromArgb(192, 192, 255)
		dataGridTableStyle1.AllowSorting = False
		
		Dim dataGridColumn1 As DataGridTextBoxColumn
		Dim ctr1 As TextBox
		Dim j As Integer
		For j = 0 To 10
			dataGridColumn1 = New DataGridTextBoxColumn()
			dataGridColumn1.MappingName = tableSt.Columns(j).ColumnName
			dataGridColumn1.HeaderText = tableSt.Columns(j).ColumnName
			dataGridColumn1.NullText = ""
			If j = 0 Then
				dataGridColumn1.Alignment = HorizontalAlignment.Center
			Else
				dataGridColumn1.Alignment = HorizontalAlignment.Right
			End If
			If j = 0 Then
				dataGridColumn1.Width = 30
			ElseIf (j = 1) Or (j = 3) Or (j = 4) Or (j = 5) Then 
				dataGridColumn1.Width = 50
			Else
				dataGridColumn1.Width = 40
			End If
			' Columns 1 to 5 are inputs; 6 to 10 are results written by show_res and cannot be
			' edited.
			If (j = 0) Or (j > 5) Then dataGridColumn1.ReadOnly = True
			dataGridTableStyle1.GridColumnStyles.Add(dataGridColumn1)
			ctr1 = dataGridColumn1.TextBox
			' Every editing TextBox routes key presses through tb1_KeyPress.
			AddHandler ctr1.KeyPress, AddressOf tb1_KeyPress
		Next 
		
		DataGrid1.TableStyles.Add(dataGridTableStyle1)
		
		Dim dataSet1 As DataSet = CType(DataGrid1.DataSource, DataSet)
		Dim myBox As CurrencyManager = CType(Me.BindingContext(dataSet1, "Table"), CurrencyManager)
		Dim myTablesView As DataView = CType(myBox.List, DataView)
		' Turning off AllowNew on the bound view stops the grid from adding a 17th row, so the
		' table always matches the 0 to 15 loops used elsewhere.
		myTablesView.AllowNew = False
	End Sub
	
	''' <summary>
	''' Same construction as InitGrid1 with 12 columns: thickness is inserted at index 2, inputs are
	''' columns 1 to 6, results 7 to 11, and key presses go to tb2_KeyPress.
	''' </summary>
	Private Sub InitGrid2()
		Dim dsData As DataSet = New DataSet("Data")
		Dim tableCustomers As DataTable = New DataTable("Table")
		Dim col As DataColumn
		col = New DataColumn("No.")
		col.ReadOnly = True
		col.DataType = System.Type.GetType("System.Int32")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("外径")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("肉厚")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("本数")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("杭長")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("kh")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("Q")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("βL")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("τ")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("Mo")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("Mmax")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		col = New DataColumn("lm")
		col.DataType = System.Type.GetType("System.String")
		tableCustomers.Columns.Add(col)
		
		Dim sNull As String = ""
		
		Dim i As Integer
		For i = 0 To 15
			' New Object(11) holds 12 values, matching the 12 columns.
			tableCustomers.Rows.Add(New Object(11) {i + 1, sNull, sNull, sNull, sNull, sNull, sNull, sNull, sNull, sNull, sNull, sNull})
		Next i
		dsData.Tables.Add(tableCustomers)
		DataGrid2.SetDataBinding(dsData, "Table")
		Dim tableSt As DataTable = dsData.Tables(0)
		
		Dim dataGridTableStyle1 As DataGridTableStyle = New DataGridTableStyle()
		dataGridTableStyle1.MappingName = tableSt.TableName
		dataGridTableStyle1.RowHeadersVisible = False
		dataGridTableStyle1.ColumnHeadersVisible = False
		dataGridTableStyle1.AlternatingBackColor = Color.FromArgb(255, 255, 192)
		dataGridTableStyle1.HeaderBackColor = Color.FromArgb(192, 192, 255)
		dataGridTableStyle1.GridLineColor = Color.FromArgb(192, 192, 255)
		dataGridTableStyle1.AllowSorting = False
		
		Dim dataGridColumn1 As DataGridTextBoxColumn
		Dim ctr1 As TextBox
		Dim j As Integer
		For j = 0 To 11
			dataGridColumn1 = New DataGridTextBoxColumn()
			dataGridColumn1.MappingName = tableSt.Columns(j).ColumnName
			dataGridColumn1.HeaderText = tableSt.Columns(j).ColumnName
			dataGridColumn1.NullText = ""
			If j = 0 Then
				dataGridColumn1.Alignment = HorizontalAlignment.Center
			Else
				dataGridColumn1.Alignment = HorizontalAlignment.Right
			End If
			If j = 0 Then
				dataGridColumn1.Width = 30
			ElseIf (j = 1) Or (j = 2) Or (j = 4) Or (j = 5) Or (j = 6) Then 
				dataGridColumn1.Width = 50
			Else
				dataGridColumn1.Width = 40
			End If
			If (j = 0) Or (j > 6) Then dataGridColumn1.ReadOnly = True
			dataGridTableStyle1.GridColumnStyles.Add(dataGridColumn1)
			ctr1 = dataGridColumn1.TextBox
			AddHandler ctr1.KeyPress, AddressOf tb2_KeyPress
		Next 
		
		DataGrid2.TableStyles.Add(dataGridTableStyle1)
		
		Dim dataSet2 As DataSet = CType(DataGrid2.DataSource, DataSet)
		Dim myBox As CurrencyManager = CType(Me.BindingContext(dataSet2, "Table"), CurrencyManager)
		Dim myTablesView As DataView = CType(myBox.List, DataView)
		myTablesView.AllowNew = False
	End Sub
End Class
