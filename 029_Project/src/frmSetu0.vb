' Edits a list of calculation records held in a shared working file, showing one record at a time
' by its 1-based number `current` out of `counter`. Each record moves between the form's controls
' and a set of shared arrays (datf1, datf2, dati, opt, keisu, resf, title). get_val fills the
' arrays from the controls, and do_write stores them into the record with setu_170. do_read loads
' a record into the arrays with setu_ref, and show_dat, set_ctr and show_res then push it back
' onto the screen. The flag frm_act is set to 1 around programmatic control changes so that
' cboTitle_SelectedIndexChanged ignores them, and any step that changes record or file first saves
' the record being edited.
Option Strict Off
Option Explicit On
Partial Public Class frmSetu0
	Inherits System.Windows.Forms.Form
	
	'計算実行
	Private Function do_calc() As Integer
		Dim nx As Integer
		
		' Runs the calculation on the current screen values: the record is stored first, and only
		' a positive store result refreshes the result labels and counts the run.
		Call get_val()
		
		nx = do_write(current)
		If nx > 0 Then
			Call show_res()
			' t_count records that calculations have run; New, Open, Open Zip and XML import test
			' it and ask for confirmation with Inf_100(10) before continuing.
			t_count = t_count + 1
			do_calc = 1
		Else
			do_calc = 0
		End If
		
	End Function
	
	''' <summary>
	''' Loads record n into the shared arrays; callers treat a positive result as success and only
	''' then redraw the form.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer
		
		do_read = setu_ref(datf1, datf2, dati, opt, keisu, resf, title, n)
		
	End Function
	
	''' <summary>
	''' Stores the shared arrays as record n; a result of zero or less makes callers keep the
	''' current record rather than move away from it.
	''' </summary>
	Private Function do_write(ByVal n As Integer) As Integer
		
		do_write = setu_170(datf1, datf2, dati, opt, keisu, resf, title, n, 0)
		
	End Function
	
	''' <summary>
	''' Copies every input control into the shared arrays. It must run before each do_write, or the
	''' stored record keeps its old values.
	''' </summary>
	Private Sub get_val(Optional ByVal nStat As Integer = 0)
		Dim i As Integer
		Dim j As Integer
		Dim k As Integer
		
		'値を配列に読み込む
		datf1(0) = str_to_float(txtDatf1(0).Text)
		datf1(1) = str_to_float(txtDatf1(1).Text)
		dati(0) = cboHinge.SelectedIndex
		datf1(2) = 0
		datf1(3) = 0
		' The two optional stress values depend on the hinge selection as if it were two flags:
		' index 1 reads only datf1(3), 2 reads only datf1(2), 3 reads both, and 0 leaves both at
		' zero. set_ctr enables the same two boxes by the same rule.
		If dati(0) = 2 Or dati(0) = 3 Then
			datf1(2) = str_to_float(txtDatf1(2).Text)
		End If
		If dati(0) = 1 Or dati(0) = 3 Then
			datf1(3) = str_to_float(txtDatf1(3).Text)
		End If
		
		dati(19) = bool_to_int(chkShape.Checked)
		dati(20) = bool_to_int(chkSize.Checked)
		
		For i = 0 To 1
			dati(1 + i) = cboShape(i).SelectedIndex
			' The stored member number is the shape's base from shp_num plus the list position
			' less one; show_dat reverses this with dati(14+n) - shp_num(...) + 1, so the two
			' formulas must change together.
			dati(14 + i) = shp_num(dati(1 + i)) + cboMem(i).SelectedIndex - 1
		Next 
		
		'材軸強制
		If dati(19) = 1 Or dati(20) = 1 Then
			dati(2) = dati(1)
		End If
		'断面強制
		If dati(20) = 1 Then
			dati(15) = dati(14)
		End If
		
		'断面
		
		For i = 0 To 1
			For j = 0 To 4
				datf2(i, j) = 0
			Next 
			' With same size ticked, member 2 reads its hand-entered section values from member
			' 1's text boxes (row k = 0).
			k = i
			'断面同一
			If dati(20) = 1 And i = 1 Then
				k = 0
			End If
			' Shape 3 takes four hand-entered values, and shape 4 takes five values from the
			' hp_shape table row of the chosen member. Any other shape leaves all five datf2
			' entries at zero.
			If dati(1 + i) = 3 Then '手入力
				For j = 0 To 3
					datf2(i, j) = str_to_float(txtDatf2(k, j).Text)
				Next 
			ElseIf dati(1 + i) = 4 Then '形鋼
				For j = 0 To 4
					datf2(i, j) = hp_shape(dati(14 + k), j)
				Next 
			End If
		Next 
		'添板
		dati(3) = cboLine0.SelectedIndex
		dati(9) = cboLine1.SelectedIndex
		opt(4) = cboBolt0.SelectedIndex
		opt(5) = cboBolt1.SelectedIndex
		opt(7) = cboSosei.SelectedIndex
		opt(8) = bool_to_int(chkBolt.Checked)
		
		For i = 0 To 9
			' ind_i maps each of the ten numeric boxes to its slot in dati; show_dat uses the same
			' map in reverse.
			dati(ind_i(i)) = txtDati(i).Value
		Next 
		
		For i = 0 To 7
			keisu(i) = str_to_float(txtSvf1(i).Text)
		Next 
		datf1(4) = str_to_float(txtSvf1(8).Text)
		
		'材質
		opt(0) = cboSteelMat0.SelectedIndex
		opt(6) = cboSteelMat1.SelectedIndex
		opt(2) = cboBoltMat.SelectedIndex
		
		' nStat 1 comes from the title combo's selection change, when cboTitle.Text already shows
		' the newly picked title; cur_title, kept as shown or at DropDown, keeps the old title for the record
		' being saved.
		If nStat = 0 Then
			title = cboTitle.Text
			cur_title = title
		Else
			title = cur_title
		End If
		
		' Renaming the current entry of the title list must not trigger the title selection
		' handler, so frm_act is raised around it. An out-of-range index (current 0 gives -1) is
		' ignored by the empty Catch.
		frm_act = 1
		Try
			cboTitle.Items(current - 1) = CObj(title)
		Catch ex As Exception
		End Try
		frm_act = 0
		
	End Sub
	
	''' <summary>
	''' Enables or blanks the member and section inputs to match the checkboxes, shape(i) and the
	''' hinge selection. When same shape or same size is ticked, member 2's controls are locked.
	''' </summary>
	Private Sub set_ctr(Optional ByVal nStat As Integer = 0)
		Dim bStat As Boolean
		Dim bShape(1) As Boolean
		Dim bSize(1) As Boolean
		Dim i As Integer
		Dim j As Integer
		
		For i = 0 To 1
			bShape(i) = True
			bSize(i) = True
		Next 
		If chkShape.Checked Then
			bShape(1) = False
		End If
		If chkSize.Checked Then
			bSize(1) = False
		End If
		
		For i = 0 To 1
			cboShape(i).Enabled = bShape(i)
			cboMem(i).Enabled = bSize(i)
			
			bStat = bSize(i)
			If bStat = True Then
				' Section text boxes stay enabled only for hand-entered shape 3. A disabled box is
				' cleared, so get_val never reads stale text for a table-based section.
				If shape(i) <> 3 Then
					bStat = False
				End If
			End If
			'断面データ
			For j = 0 To 3
				txtDatf2(i, j).Enabled = bStat
				If bStat = False Then
					txtDatf2(i, j).Text = ""
				End If
			Next 
		Next 
		
		If cboHinge.SelectedIndex >= 2 Then
			bStat = True
		Else
			bStat = False
		End If
		lblDatf2.Enabled = bStat
		txtDatf12.Enabled = bStat
		
		If cboHinge.SelectedIndex = 1 Or cboHinge.SelectedIndex = 3 Then
			bStat = True
		Else
			bStat = False
		End If
		lblDatf3.Enabled = bStat
		txtDatf13.Enabled = bStat
		
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Updates the "current / count" label and the navigation controls. Buttons 1 and 2 of ToolBar2
	''' are previous and next. They are disabled at the first and last record, so with a single
	''' record both are off.
	''' </summary>
	Private Sub set_stat()
		Dim i As Integer
		
		lblCount.Text = CStr(current) & " / " & CStr(counter)
		
		For i = 1 To 2
			ToolBar2.Buttons.Item(i).Enabled = True
		Next 
		mnuBefore.Enabled = True
		mnuNext.Enabled = True
		
		If current = 1 Then
			ToolBar2.Buttons.Item(1).Enabled = False
			mnuBefore.Enabled = False
		End If
		If current = counter Then
			ToolBar2.Buttons.Item(2).Enabled = False
			mnuNext.Enabled = False
		End If
		
		Me.Text = frm_caption()
		
	End Sub
	
	''' <summary>
	''' Saves the edited record, then loads the previous one. current is lowered only after both the
	''' write and the read succeed, so a failure leaves the form on the unchanged record.
	''' </summary>
	Private Sub show_before()
		Dim nx As Integer
		
		Call get_val()
		nx = do_write(current)
		If nx > 0 Then
			nx = do_read(current - 1)
			If nx > 0 Then
				Call show_dat()
				Call set_ctr()
				Call show_res()
				current = current - 1
				Call set_stat()
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Same as show_before but toward the next record. The Next control is disabled at current =
	''' counter, which keeps the read within range.
	''' </summary>
	Private Sub show_next()
		Dim nx As Integer
		
		Call get_val()
		nx = do_write(current)
		If nx > 0 Then
			nx = do_read(current + 1)
			If nx > 0 Then
				Call show_dat()
				Call set_ctr()
				Call show_res()
				current = current + 1
				Call set_stat()
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Fills bolt sizes from the std table row of the selected bolt. nTarget 1 updates only
	''' direction 1, 2 only direction 2, and any other value updates both.
	''' </summary>
	Private Sub set_bolt_standard(ByVal nTarget As Integer)
		If nTarget <> 2 Then '1方向
			txtDati(1).Value = CDec(std(cboBolt0.SelectedIndex, 1)) '径
		End If
		If nTarget <> 1 Then '2方向
			txtDati(7).Value = CDec(std(cboBolt1.SelectedIndex, 0)) '径
			txtDati(8).Value = CDec(std(cboBolt1.SelectedIndex, 1)) '孔
		End If
	End Sub
	
	''' <summary>
	''' Pushes the shared arrays into the controls. frm_act stays 1 throughout so that the control
	''' change handlers do not write half-loaded values back.
	''' </summary>
	Private Sub show_dat()
		Dim k As Integer
		Dim n As Integer
		
		frm_act = 1
		For n = 0 To 3
			txtDatf1(n).Text = float_to_str(datf1(n), 0)
		Next 
		cboHinge.SelectedIndex = dati(0)
		chkShape.Checked = int_to_bool(dati(19))
		chkSize.Checked = int_to_bool(dati(20))
		
		'部材・断面
		For n = 0 To 1
			cboShape(n).SelectedIndex = dati(1 + n)
			shape(n) = dati(1 + n)
			Call set_memb_list(n)
			' set_memb_list resets frm_act to 0 on exit, so it is raised again before the member
			' selection is set.
			frm_act = 1
			If dati(1 + n) <> 3 Then
				cboMem(n).SelectedIndex = dati(14 + n) - shp_num(dati(1 + n)) + 1
				For k = 0 To 3
					txtDatf2(n, k).Text = ""
				Next k
			Else
				For k = 0 To 3
					txtDatf2(n, k).Text = float_to_str(datf2(n, k), 0)
				Next k
			End If
		Next 
		'添板等
		cboLine0.SelectedIndex = dati(3)
		cboLine1.SelectedIndex = dati(9)
		cboBolt0.SelectedIndex = opt(4)
		cboBolt1.SelectedIndex = opt(5)
		cboSosei.SelectedIndex = opt(7)
		
		'区分
		chkBolt.Checked = int_to_bool(opt(8))
		' bolt(0) and bolt(1) mirror the loaded bolt selections opt(4) and opt(5).
		bolt(0) = opt(4)
		bolt(1) = opt(5)
		
		For n = 0 To 9
			txtDati(n).Value = dati(ind_i(n))
		Next 
		
		For n = 0 To 7
			txtSvf1(n).Text = float_to_str(keisu(n), 0)
		Next 
		txtSvf1(8).Text = float_to_str(datf1(4), 0)
		
		'材質
		cboSteelMat0.SelectedIndex = opt(0)
		cboSteelMat1.SelectedIndex = opt(6)
		cboBoltMat.SelectedIndex = opt(2)
		' cur_title is kept equal to the shown title so that a later title switch through
		' get_val(1) saves the right name.
		frm_act = 1
		cboTitle.Text = title
		cur_title = title
		frm_act = 0
		
	End Sub
	
	''' <summary>
	''' setu_dsp fills the display strings m_dsp and one flag per result (17 in all). A flag of 0
	''' shows the result in black, 1 in red, and any other value in blue.
	''' </summary>
	Private Sub show_res()
		Dim flg(16) As Integer
		Dim kld As Integer
		
		Call setu_dsp(resf, flg, 16)
		
		For kld = 0 To 16 '計算書のレイアウトに合わせて表示
			lblResf(kld).Text = m_dsp(kld)
			If flg(kld) = 0 Then
				lblResf(kld).ForeColor = System.Drawing.Color.Black
			ElseIf flg(kld) = 1 Then 
				lblResf(kld).ForeColor = System.Drawing.Color.Red
			Else
				lblResf(kld).ForeColor = System.Drawing.Color.Blue
			End If
		Next 
		
	End Sub
	
	''' <summary>
	''' Rebuilds member list n for shape(n). Entry 0 is always shp_list(0), followed by a block of
	''' shp_list: 1..23 for shape 0, 24..48 for shape 1, 49..73 for shape 2, and h_pat entries from
	''' 74 for shape 4. For example, shape 1 yields 26 items.
	''' </summary>
	Private Sub set_memb_list(ByVal n As Integer)
		Dim kz As Integer
		Dim km As Integer
		Dim i As Integer
		
		frm_act = 1
		cboMem(n).Items.Clear()
		' A hand-entered section has no table member, so the list gets a single blank entry.
		If shape(n) = 3 Then '手入力
			cboMem(n).Items.Add(CObj(" "))
			frm_act = 0
			Exit Sub
		End If
		cboMem(n).Items.Add(CObj(shp_list(0)))
		If shape(n) = 0 Then 'BH
			i = 1
			kz = 23
		ElseIf shape(n) = 1 Then 
			i = 24
			kz = 48
		ElseIf shape(n) = 2 Then 
			i = 49
			kz = 73
		ElseIf shape(n) = 4 Then 
			i = 74
			kz = 73 + h_pat
		End If
		
		For km = i To kz
			cboMem(n).Items.Add(CObj(shp_list(km)))
		Next 
		cboMem(n).SelectedIndex = 0
		frm_act = 0
		
	End Sub
	
	'タイトル関連
	Private Sub title_set()
		' Reloads the title list from the working file, reading one title per record. The typed
		' text is saved and restored because Items.Clear would lose it.
		Dim i As Integer
		Dim ks As String
		Dim km As String
		
		frm_act = 1
		
		ks = cboTitle.Text
		cboTitle.Items.Clear()
		
		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
		For i = 1 To counter
			' Records are fixed-size blocks of datsize bytes in file number 1, and binary file
			' positions start at 1. Record i therefore starts at (i-1)*datsize+1, so record 3
			' starts at 2*datsize+1.
			Call title_fil(km, 1, (i - 1) * datsize + 1)
			cboTitle.Items.Add(CObj(km))
		Next 
		FileClose(1)
		
		cboTitle.Text = ks
		
		frm_act = 0
		
	End Sub
	
	''' <summary>
	''' Sets up the form once: caption, position, dialog filters and the control arrays that the
	''' other methods index. Every text box is cleared, then txtSvf1(8) gets "2".
	''' </summary>
	Private Sub frmUpdate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Integer
		Dim j As Integer
		
		load0 = 1
		
		Me.Text = frm_caption()
		Me.Left = cur_left
		Me.Top = cur_top + 30
		
		OpenFileDialog1.InitialDirectory = cur_dir
		SaveFileDialog1.InitialDirectory = cur_dir
		
		OpenFileDialog1.Filter = get_ext_name
		OpenFileDialog1.FilterIndex = 1
		SaveFileDialog1.Filter = get_ext_name
		SaveFileDialog1.FilterIndex = 1
		OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
		OpenFileDialog2.FilterIndex = 1
		SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
		SaveFileDialog2.FilterIndex = 1
		
		
		ShowInTaskbar = bTaskBar
		
		'結果表示用ラベルコントロール配列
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
		
		For i = 0 To 16
			lblResf(i).Text = ""
		Next 
		
		'応力用テキストボックスコントロール配列
		txtDatf1(0) = txtDatf10
		txtDatf1(1) = txtDatf11
		txtDatf1(2) = txtDatf12
		txtDatf1(3) = txtDatf13
		
		For i = 0 To 3
			txtDatf1(i).Text = ""
		Next 
		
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
			Next 
		Next 
		
		txtSvf1(0) = txtSvf10
		txtSvf1(1) = txtSvf11
		txtSvf1(2) = txtSvf12
		txtSvf1(3) = txtSvf13
		txtSvf1(4) = txtSvf14
		txtSvf1(5) = txtSvf15
		txtSvf1(6) = txtSvf16
		txtSvf1(7) = txtSvf17
		txtSvf1(8) = txtSvf18
		
		For i = 0 To 7
			txtSvf1(i).Text = ""
		Next 
		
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
		
		txtSvf1(8).Text = "2"
		
		cboShape(0) = cboShape0
		cboShape(1) = cboShape1
		cboMem(0) = cboMem0
		cboMem(1) = cboMem1
		
		' The extra shape entry is added only when special H sections exist (h_pat > 0), matching
		' shape 4 in set_memb_list.
		For i = 0 To 1
			If h_pat > 0 Then
				cboShape(i).Items.Add(CObj("H-特殊"))
			End If
		Next 
		
		LabelPos4.Text = LabelPos4.Text & vbLf & "縁端"
		LabelPos5.Text = LabelPos5.Text & vbLf & "縁端"
		
		ToolTip1.SetToolTip(LabelL, "スパン長")
		ToolTip1.SetToolTip(LabelE1, "フランジ添板のボルトのハシアキ")
		ToolTip1.SetToolTip(LabelE2, "ウェブ添板のボルトのハシアキ")
		ToolTip1.SetToolTip(LabelP, "ウェブ添板のボルトのピッチ")
		
		picEx.Image = ImageList3.Images(0)
		
		mnuNext.Text = "次のデータを表示(&F)"
		mnuNext.Shortcut = System.Windows.Forms.Shortcut.CtrlF
		
	End Sub
	
	''' <summary>
	''' mode = 1 makes this run only on the first activation after mode is cleared. A current of 0
	''' means no record is shown yet, so the last record is loaded, and the form closes (which hides
	''' it) if that read fails.
	''' </summary>
	Private Sub frmUpdate_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		
		If mode = 1 Then
			Exit Sub
		End If
		
		mode = 1
		Me.Text = frm_caption()
		
		If current = 0 Then
			current = counter
			If do_read(current) > 0 Then
				Call show_dat()
				Call set_ctr()
				Call show_res()
			Else
				Me.Close()
			End If
		End If
		
		Call set_stat()
		Call title_set()
		
	End Sub
	
	''' <summary>
	''' Closing is cancelled and the form hidden, so this instance and its state stay alive for the
	''' next time it is shown.
	''' </summary>
	Private Sub frmUpdate_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		
		eventArgs.Cancel = True
		
		Me.Visible = False
		
	End Sub
	
	''' <summary>
	''' Asks before discarding when calculations have run (Inf_100 returns 0 on cancel), then
	''' empties the record list and file identity and hides the form.
	''' </summary>
	Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
		Dim nx As Integer
		
		If t_count > 0 Then
			nx = Inf_100(10)
			If nx = 0 Then 'キャンセル
				Exit Sub
			End If
			t_count = 0
		End If
		
		counter = 0 'データ数
		current = 0 '現在のデータ番号
		cur_name = "" '現在のファイル名
		cur_path = ""
		Me.Visible = False
		
	End Sub
	
	Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
		Dim nx As Integer
		
		If t_count > 0 Then
			nx = Inf_100(10)
			If nx = 0 Then 'キャンセル
				Exit Sub
			End If
		End If
		
		OpenFileDialog1.InitialDirectory = cur_dir
		
		If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			' A positive read_data result means the file was loaded into the working file. The
			' path fields are updated only then, and the form shows the last record.
			nx = read_data(OpenFileDialog1.FileName, 0)
			If nx > 0 Then
				Call shape_check()
				cur_path = OpenFileDialog1.FileName
				cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
				cur_dir = System.IO.Path.GetDirectoryName(cur_path)
				Call put_recent_file()
				Me.Text = frm_caption()
				frmMain.Text = job_name & "（追加）" & " - " & cur_name
				Call title_set()
				current = counter
				If do_read(current) Then
					Call show_dat()
					Call set_ctr()
					Call show_res()
					Call set_stat()
				End If
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' One handler serves both Save As and the old-format save. The sender's menu text decides
	''' nOld, which is passed to write_data. The current record is stored first so that the saved
	''' file includes on-screen edits.
	''' </summary>
	Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
		Dim nx As Integer
		Dim nOld As Integer
		
		nOld = 0
		If eventSender.text = "旧版の形式で保存(&L)..." Then
			nOld = 1
		End If
		
		Call get_val()
		
		nx = do_write(current)
		
		SaveFileDialog1.InitialDirectory = cur_dir
		
		If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			write_data(SaveFileDialog1.FileName, nOld, 0)
			cur_path = SaveFileDialog1.FileName
			cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
			cur_dir = System.IO.Path.GetDirectoryName(cur_path)
			Call put_recent_file()
			Me.Text = frm_caption()
		End If
		
	End Sub
	Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
		Dim n As Integer
		Dim nx As Integer
		
		' Trial use blocks PDF output. The record is recalculated before setu_pdf so the output
		' matches the screen.
		If bTrial = True Then
			err_100(99, 1)
			Exit Sub
		End If
		
		If PdfFileName <> "" Then
			SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
		End If
		
		If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			PdfFileName = SaveFileDialog2.FileName
			n = do_calc()
			Call setu_pdf()
		End If
		
	End Sub
	
	Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		Dim nx As Integer
		
		' With no file name yet this acts as Save As. A file that QueryZip reports as a zip is
		' written to FilTmp and then packed back into that zip by frmWriteZip.
		If cur_name = "" Then
			Call mnuName_Click(eventSender, eventArgs)
		Else
			Call get_val()
			nx = do_write(current)
			If QueryZip(cur_path) = False Then
				write_data(cur_path, 0, 0)
			Else
				write_data(FilTmp, 0, 0)
				Dim wZip As New frmWriteZip()
				wZip.OverwriteZipFile(cur_path, cur_name)
				wZip.Dispose()
			End If
		End If
		
	End Sub
	
	Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
		Dim nx As Integer
		
		If t_count > 0 Then
			nx = Inf_100(10)
			If nx = 0 Then 'キャンセル
				Exit Sub
			End If
		End If
		
		' frmReadZip extracts into FilTmp and reports success with nStat > 0. FilTmp is deleted
		' after reading even when read_data fails, but only when extraction succeeded.
		Dim rZip As New frmReadZip()
		Call rZip.OpenZipFile()
		If rZip.nStat > 0 Then
			nx = read_data(FilTmp, 0)
			If nx > 0 Then
				Call shape_check()
				cur_path = rZip.strZip
				cur_name = System.IO.Path.GetFileNameWithoutExtension(rZip.strFile)
				cur_dir = System.IO.Path.GetDirectoryName(cur_path)
				Call put_recent_file()
				Me.Text = frm_caption()
				frmMain.Text = job_name & "（追加）" & " - " & cur_name
				Call title_set()
				current = counter
				If do_read(current) Then
					Call show_dat()
					Call set_ctr()
					Call show_res()
					Call set_stat()
				End If
			End If
			System.IO.File.Delete(FilTmp)
		End If
		rZip.Dispose()
		
	End Sub
	
	Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
		Dim td As Object
		
		' The current record is stored and the whole list written to FilTmp before the zip dialog;
		' path fields change only if the zip was saved (nStat > 0).
		Call get_val()
		td = do_write(current)
		
		write_data(FilTmp, 0, 0)
		
		Dim wZip As New frmWriteZip()
		Call wZip.SaveZipFile()
		If wZip.nStat > 0 Then
			cur_path = wZip.strZip
			cur_name = System.IO.Path.GetFileNameWithoutExtension(wZip.strFile)
			cur_dir = System.IO.Path.GetDirectoryName(cur_path)
			Call put_recent_file()
			Me.Text = frm_caption()
			
		End If
		wZip.Dispose()
		
	End Sub
	
	Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
		Dim n As Integer
		
		' Export needs at least one record. load_exp_xml returns a positive value to go ahead with
		' setu_190.
		If counter = 0 Then
			err_100(12, 0)
			Exit Sub
		End If
		
		n = load_exp_xml()
		If n > 0 Then
			Call setu_190(datf1, datf2, dati, opt, keisu, resf, title)
		End If
		
		
	End Sub
	
	Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
		Dim n As Integer
		Dim ival As Integer
		
		If t_count > 0 Then
			n = Inf_100(10)
			If n = 0 Then 'キャンセル
				Exit Sub
			End If
		End If
		
		If XmlFileName <> "" Then
			OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
		End If
		
		If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			XmlFileName = OpenFileDialog2.FileName
			' setu_200 returns the number of records imported, which becomes counter. cur_name is
			' cleared so that the next Save acts as Save As instead of overwriting the previous
			' file.
			ival = setu_200(datf1, datf2, dati, opt, keisu, resf, title)
			If ival > 0 Then
				counter = ival
				cur_name = ""
				Me.Text = frm_caption()
				Call title_set()
				current = counter
				If do_read(current) Then
					Call show_dat()
					Call set_ctr()
					Call show_res()
					Call set_stat()
				End If
			End If
		End If
		
	End Sub
	
	Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		Dim n As Integer
		Dim nx As Integer
		
		If bTrial = True Then
			err_100(99, 1)
			Exit Sub
		End If
		
		' Fresh printer settings are used on every call. The record is recalculated, and the page
		' and data counters are reset to 1 before Print starts.
		PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
		
		If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			n = do_calc()
			pr_page_count = 1 'カレントページカウント
			pr_data_count = 1
			PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
			PrintDocument1.DocumentName = cur_name
			PrintDocument1.Print()
			
		End If
		
	End Sub
	
	Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
		Dim n As Integer
		
		Dim prev_form As New frmPreview
		
		' The document is recalculated before preview. Confirming the preview disposes it and goes
		' on to the print dialog through mnuPrint_Click.
		n = do_calc()
		pr_page_count = 1 'カレントページカウント
		pr_data_count = 1
		PrintDocument1.DocumentName = cur_name
		prev_form.PrintPreviewControl1.Document = PrintDocument1
		
		If prev_form.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			prev_form.Dispose()
			Call mnuPrint_Click(eventSender, eventArgs)
		Else
			prev_form.Dispose()
		End If
		
	End Sub
	
	Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
		Dim nx As Integer
		
		' job_flg is set to -1 before the dialog. A result of 1 afterwards selects printing, and
		' any other value selects preview. pr_some_data is 1 only while that output runs.
		job_flg = -1
		nx = load_print_data()
		If nx > 0 Then
			pr_some_data = 1
			If job_flg = 1 Then
				Call mnuPrint_Click(eventSender, eventArgs)
			Else
				Call mnuPreview_Click(eventSender, eventArgs)
			End If
		End If
		pr_some_data = 0
		
	End Sub
	
	Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click
		Dim nx As Integer
		
		load_prn_style()
		
	End Sub
	
	Private Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
		Me.Visible = False
	End Sub
	
	Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
		Call frmMain.Close()
	End Sub
	
	Private Sub mnuBefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBefore.Click
		Call show_before()
	End Sub
	
	Private Sub mnuNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNext.Click
		Call show_next()
	End Sub
	
	Private Sub mnuReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReturn.Click
		Dim ans As Integer
		
		' Discards on-screen edits by reloading the stored copy of the current record.
		ans = do_read(current)
		If ans > 0 Then
			Call show_dat()
			Call set_ctr()
			Call show_res()
		End If
		
	End Sub
	
	Private Sub mnuErase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuErase.Click
		Dim ans As Integer
		
		' Deleting the only record empties the list and closes (hides) the form. Otherwise the
		' record is removed and current is clamped; for example, deleting record 5 of 5 leaves
		' counter 4 and current 4.
		If counter = 1 Then
			ans = Inf_100(3)
			If ans = 1 Then
				counter = 0
				current = 0
				Call Close()
			End If
		Else
			ans = Inf_100(6)
			If ans = 1 Then
				ans = delete_data(current)
				If ans > 0 Then
					counter = counter - 1
					If current > counter Then
						current = counter
					End If
					Call mnuReturn_Click(eventSender, eventArgs)
					Call set_stat()
					Call title_set()
				End If
			End If
		End If
		
	End Sub
	
	Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
		Dim nx As Integer
		
		' load_delete reports the new record count through job_flg, which becomes both counter and
		' current.
		job_flg = -1
		nx = load_delete()
		If nx > 0 Then
			counter = job_flg
			current = counter
			If do_read(current) > 0 Then
				Call show_dat()
				Call set_ctr()
				Call show_res()
				Call set_stat()
				Call title_set()
			End If
			
		End If
		
	End Sub
	
	Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
		Dim nx As Integer
		
		job_flg = -1
		' After a successful sort the last record is shown, since the order of the records has
		' changed.
		nx = load_sort()
		If nx > 0 Then
			current = counter
			If do_read(current) > 0 Then
				Call show_dat()
				Call set_ctr()
				Call show_res()
				Call set_stat()
				Call title_set()
			End If
		End If
		
	End Sub
	
	Private Sub mnuAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdd.Click
		frmMain.Activate()
	End Sub
	
	Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
		Dim n As Integer
		
		n = do_calc()
		
	End Sub
	
	Private Sub mnuJIS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuJIS.Click
		
		Call load_jis()
		
	End Sub
	
	Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
		If help_file <> "" Then
			Call Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
		End If
	End Sub
	
	Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
		If help_file <> "" Then
			Call Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
		End If
	End Sub
	
	
	Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		Select Case ToolBar1.Buttons.IndexOf(eventArgs.Button)
			Case 0 '開く
				Call mnuOpen_Click(eventSender, eventArgs)
			Case 1 '上書き保存
				Call mnuSave_Click(eventSender, eventArgs)
			Case 2 '印刷
				Call mnuPrint_Click(eventSender, eventArgs)
			Case 3 '印刷プレビュー
				Call mnuPreview_Click(eventSender, eventArgs)
		End Select
	End Sub
	
	Private Sub ToolBar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
		Select Case ToolBar2.Buttons.IndexOf(eventArgs.Button)
			Case 0 '専用プログラムで開く
				Call mnuAdd_Click(eventSender, eventArgs)
			Case 1 '前のデータ
				Call mnuBefore_Click(eventSender, eventArgs)
			Case 2 '次のデータ
				Call mnuNext_Click(eventSender, eventArgs)
		End Select
	End Sub
	
	''' <summary>
	''' Remembers the title before the list opens, so get_val(1) can store it for the record being
	''' left.
	''' </summary>
	Private Sub cboTitle_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.DropDown
		cur_title = cboTitle.Text
	End Sub
	
	Private Sub cboTitle_MouseWheel(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
		Dim i As Integer
		
		' Marks the wheel event handled so that scrolling over the title list cannot switch
		' records; err_100(98, 0) then moves focus away.
		If TypeOf eventArgs Is System.Windows.Forms.HandledMouseEventArgs Then
			DirectCast(eventArgs, System.Windows.Forms.HandledMouseEventArgs).Handled = True
		End If
		err_100(98, 0) 'カレントコントロールをフォーカス外へ
		
	End Sub
	
	Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged
		Dim nval As Integer
		Dim nx As Integer
		
		' Ignores selection changes made by code, which set frm_act to 1 around them.
		If frm_act = 1 Then
			Exit Sub
		End If
		
		' Saves the record being left under its old title. If that write fails, the selection is
		' put back to the current record and no switch happens.
		Call get_val(1)
		If do_write(current) <= 0 Then
			frm_act = 1
			cboTitle.SelectedIndex = current - 1
			frm_act = 0
			Exit Sub
		End If
		' List positions start at 0 and record numbers at 1, hence the +1.
		nval = cboTitle.SelectedIndex + 1
		nx = do_read(nval)
		If nx > 0 Then
			current = nval
			Call show_dat()
			Call set_ctr()
			Call show_res()
			Call set_stat()
		Else
			cboTitle.SelectedIndex = current - 1
		End If
		
	End Sub
	
	Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
		Call mnuCalc_Click(eventSender, eventArgs)
	End Sub
End Class
