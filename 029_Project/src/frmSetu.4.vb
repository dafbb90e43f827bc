' Collects the form's inputs into shared arrays (datf1, datf2, dati, opt, keisu, title) and passes
' them to Setu routines that calculate, store, read, import, export and print records. It also
' shows stored data and results back on the form. get_val copies controls into the arrays and
' show_dat does the reverse, while do_calc, do_read and do_write wrap the Setu calls that work on
' those arrays. While frm_act is 1, the change handlers return early, so filling controls from
' code does not rebuild member lists or reset bolt values. counter holds the number of stored
' records and drives set_stat's enabling of menus and toolbars; t_count, raised by each write,
' makes close, new, open and import ask through inf_100 first.
Option Strict Off
Option Explicit On
Imports System.Xml
Imports System.IO
Imports VB = Microsoft.VisualBasic
Partial Public Class frmSetu
	Inherits System.Windows.Forms.Form
#Region "コマンドメソッド(メニュー)"
	'        1         2         3         4         5         6         7         8
	'2345678901234567890123456789012345678901234567890123456789012345678901234567890
    Private Function do_calc() As Integer
        ' Reads the controls first, so the calculation uses what is on screen now and not arrays
        ' left from an earlier read.
        get_val()
		' A positive return from setu_150 counts as success and leaves results in resf for
		' show_res; otherwise all 17 result labels are blanked so old results do not stay visible.
		If Setu.setu_150(datf1, datf2, dati, opt, keisu, resf) > 0 Then
			show_res()
			do_calc = 1
        Else
            Dim i As Integer
            For i = 0 To 16
                lblResf(i).Text = ""
            Next i
            do_calc = 0
		End If
    End Function
	''' <summary>
	''' Loads record n into the shared arrays and title through setu_ref and returns its status.
	''' Callers redisplay with show_dat and set_ctr only when the status is positive.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer
		Dim ret As Integer
		ret = Setu.setu_ref(datf1, datf2, dati, opt, keisu, resf, title, n)
		do_read = ret
    End Function
	''' <summary>
	''' Stores the shared arrays as record n through setu_170. mnuWrite passes counter + 1 so the
	''' record goes after the last one, and it raises counter only on a positive return.
	''' </summary>
	Private Function do_write(ByVal n As Integer) As Integer
		Dim ret As Integer
		ret = Setu.setu_170(datf1, datf2, dati, opt, keisu, resf, title, n, 0)
		do_write = ret
	End Function
#End Region
#Region "ユーティリティメソッド"
	'データ数の表示
	Private Sub set_stat()
		' flg is True only when at least one record exists; with no records the current name is
		' also cleared.
		Dim flg As Boolean
		If counter = 0 Then
			cur_name = ""
			flg = False
		Else
			flg = True
		End If
		lblCount.Text = counter
		mnuCopy1.Enabled = flg
		mnuCopy2.Enabled = flg
		mnuSort.Enabled = flg
		mnuUpdate.Enabled = flg
		mnuDelete.Enabled = flg
		mnuPrint.Enabled = flg
		mnuDataPrint.Enabled = flg
		mnuPreview.Enabled = flg
        mnuName.Enabled = flg
        mnuSave.Enabled = flg
        mnuSaveZip.Enabled = flg
        mnuExpXml.Enabled = flg
        mnuNameOld.Enabled = flg
        mnuPdf.Enabled = flg
        ' ToolBar1 buttons 1 to 4 map to save, print, preview and copy in ToolBar1_ButtonClick,
        ' while button 0 (open) stays usable; ToolBar2 button 1 is update, and button 0 (write) is
        ' never disabled here.
        ToolBar1.Buttons(1).Enabled = flg
        ToolBar1.Buttons(2).Enabled = flg
        ToolBar1.Buttons(3).Enabled = flg
		ToolBar1.Buttons(4).Enabled = flg
		ToolBar2.Buttons(1).Enabled = flg
		Me.Text = frm_caption
	End Sub
	'入力フォームの値を変数に設定
	'        1         2         3         4         5         6         7         8
	'2345678901234567890123456789012345678901234567890123456789012345678901234567890
	Private Sub get_val()
		Dim i, j As Integer
		datf1(0) = str_to_float(txtDatf1(0).Text)
		datf1(1) = str_to_float(txtDatf1(1).Text)
		' The hinge index decides which of datf1(2) and datf1(3) are read: index 1 reads only
		' datf1(3), 2 only datf1(2), 3 both, and 0 neither. Unread entries stay 0, matching the
		' boxes set_ctr enables.
		dati(0) = cboHinge.SelectedIndex
		datf1(2) = 0
		datf1(3) = 0
		If dati(0) = 2 Or dati(0) = 3 Then
			datf1(2) = str_to_float(txtDatf1(2).Text)
		End If
		If dati(0) = 1 Or dati(0) = 3 Then
			datf1(3) = str_to_float(txtDatf1(3).Text)
		End If
		' The two check boxes are stored as 0/1 integers in dati(19) and dati(20).
		dati(19) = bool_to_int(chkShape.Checked)
		dati(20) = bool_to_int(chkSize.Checked)
		For i = 0 To 1
			dati(1 + i) = cboShape(i).SelectedIndex
			' The member index is shp_num(shape) plus the combo index minus 1, because combo item
			' 0 is the shp_list(0) entry. For example, if shp_num gives 10 and item 3 is picked,
			' dati(14) is 12, and show_dat maps 12 back to 12 - 10 + 1 = 3.
			dati(14 + i) = shp_num(dati(1 + i)) + cboMem(i).SelectedIndex - 1
		Next i
		' With either box checked the second shape copies the first; with chkSize checked the
		' second member index copies the first as well.
		If dati(19) = 1 Or dati(20) = 1 Then dati(2) = dati(1)
		If dati(20) = 1 Then dati(15) = dati(14)
		For i = 0 To 1
			For j = 0 To 4
				datf2(i, j) = 0
			Next j
			' ii selects the row of dimension boxes to read; with chkSize checked the second
			' member reads row 0, since set_ctr has disabled and cleared row 1.
			Dim ii As Integer = i
			If dati(20) = 1 And i = 1 Then ii = 0
			' Shape 3 takes four dimensions from the text boxes, leaving datf2(i, 4) at 0; shape 4
			' takes five values from the hp_shape row of the member; any other shape leaves the
			' row all zero.
			If dati(1 + i) = 3 Then
				For j = 0 To 3
					datf2(i, j) = str_to_float(txtDatf2(ii, j).Text)
				Next j
			ElseIf dati(1 + i) = 4 Then
				For j = 0 To 4
					datf2(i, j) = hp_shape(dati(14 + ii), j)
				Next j
			End If
		Next i
		dati(3) = cboLine0.SelectedIndex
		dati(9) = cboLine1.SelectedIndex
		opt(4) = cboBolt0.SelectedIndex
		opt(5) = cboBolt1.SelectedIndex
		opt(7) = cboSosei.SelectedIndex
        opt(8) = bool_to_int(chkBolt.Checked)
        ' ind_i maps each of the ten txtDati controls to its slot in dati; show_dat uses the same
        ' mapping in reverse.
        For i = 0 To 9
            dati(ind_i(i)) = CInt(txtDati(i).value)
        Next i
        ' The first eight txtSvf1 boxes fill keisu, and the ninth goes to datf1(4); frmMain_Load
        ' defaults that box to "2".
        For i = 0 To 7
            keisu(i) = str_to_float(txtSvf1(i).Text)
        Next i
		datf1(4) = str_to_float(txtSvf1(8).Text)
		opt(0) = cboSteelMat0.SelectedIndex
		opt(6) = cboSteelMat1.SelectedIndex
		opt(2) = cboBoltMat.SelectedIndex
		title = txtTitle.Text
	End Sub
	''' <summary>
	''' Enables or disables inputs from the check boxes, the shape() values and the hinge index; it
	''' reads no data arrays, so shape() must already be in step with the combos.
	''' </summary>
	Private Sub set_ctr()
		Dim flg As Boolean
		Dim f_shape(1), f_size(1) As Boolean
		Dim i, j As Integer
        For i = 0 To 1
            f_shape(i) = True
            f_size(i) = True
        Next i
		' When the second shape or size copies the first, its own combo is locked.
		If chkShape.Checked Then f_shape(1) = False
		If chkSize.Checked Then f_size(1) = False
		For i = 0 To 1
			cboShape(i).Enabled = f_shape(i)
			cboMem(i).Enabled = f_size(i)
			flg = f_size(i)
			' Dimension boxes are usable only when the member combo is enabled and the shape is 3;
			' otherwise they are also emptied, so get_val never reads leftover text for them.
			If flg And shape(i) <> 3 Then flg = False
            For j = 0 To 3
                txtDatf2(i, j).Enabled = flg
                If flg = False Then txtDatf2(i, j).Text = ""
            Next j
        Next i
		' Index 2 or 3 enables the datf1(2) box and index 1 or 3 the datf1(3) box, the same rule
		' get_val uses when reading them.
		If cboHinge.SelectedIndex >= 2 Then
			flg = True
		Else
			flg = False
		End If
		lblDatf2.Enabled = flg
		txtDatf12.Enabled = flg
		If cboHinge.SelectedIndex = 1 Or cboHinge.SelectedIndex = 3 Then
			flg = True
		Else
			flg = False
		End If
		lblDatf3.Enabled = flg
		txtDatf13.Enabled = flg
	End Sub
    ''' <summary>
    ''' nTarget 0 fills every bolt field, 1 only txtDati(1) from the cboBolt0 row of std, and 2 only
    ''' txtDati(7) and txtDati(8) from the cboBolt1 row. The bolt handler passes n + 1, so changing
    ''' one combo never overwrites the other combo's fields.
    ''' </summary>
    Private Sub set_bolt_standard(ByVal nTarget As Integer)
        If nTarget <> 2 Then
            txtDati(1).value = std(cboBolt0.SelectedIndex, 1)
        End If
        If nTarget <> 1 Then
            txtDati(7).value = std(cboBolt1.SelectedIndex, 0)
            txtDati(8).value = std(cboBolt1.SelectedIndex, 1)
        End If
    End Sub
	'変数のデータを入力フォームに表示
	'        1         2         3         4         5         6         7         8
	'2345678901234567890123456789012345678901234567890123456789012345678901234567890
	Private Sub show_dat()
		Dim i, j As Integer
		' Keeps the change handlers quiet while combos and check boxes are set from the arrays;
		' callers run set_ctr themselves afterwards.
		frm_act = 1
		For i = 0 To 3
			txtDatf1(i).Text = float_to_str(datf1(i), 0)
		Next i
		cboHinge.SelectedIndex = dati(0)
        chkShape.Checked = int_to_bool(dati(19))
        chkSize.Checked = int_to_bool(dati(20))
        For i = 0 To 1
            cboShape(i).SelectedIndex = dati(1 + i)
            ' shape(i) is synced before set_memb_list so the list is built for this shape.
            ' set_memb_list ends by setting frm_act to 0, so it is set back to 1 right after.
            shape(i) = dati(1 + i)
            set_memb_list(i)
            frm_act = 1
            ' For shapes other than 3, the member index is converted back to a combo position with
            ' the inverse of get_val's formula; shape 3 shows its four stored dimensions instead.
            If dati(1 + i) <> 3 Then
                cboMem(i).SelectedIndex = dati(14 + i) - shp_num(dati(1 + i)) + 1
                For j = 0 To 3
                    txtDatf2(i, j).Text = ""
                Next j
            Else
                For j = 0 To 3
                    txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                Next j
            End If
        Next i
		cboLine0.SelectedIndex = dati(3)
		cboLine1.SelectedIndex = dati(9)
		cboBolt0.SelectedIndex = opt(4)
        cboBolt1.SelectedIndex = opt(5)
        cboSosei.SelectedIndex = opt(7)
        chkBolt.Checked = int_to_bool(opt(8))
        ' bolt() is synced with the restored combos, so the bolt handler later treats the same
        ' index as no change and does not reset the standard values.
        bolt(0) = opt(4)
		bolt(1) = opt(5)
        For i = 0 To 9
            txtDati(i).value = dati(ind_i(i))
		Next i
		For i = 0 To 7
			txtSvf1(i).Text = float_to_str(keisu(i), 0)
		Next i
		txtSvf1(8).Text = float_to_str(datf1(4), 0)
		cboSteelMat0.SelectedIndex = opt(0)
		cboSteelMat1.SelectedIndex = opt(6)
        cboBoltMat.SelectedIndex = opt(2)
		txtTitle.Text = title
		frm_act = 0
	End Sub
    '計算結果を表示
    '        1         2         3         4         5         6         7         8
    '2345678901234567890123456789012345678901234567890123456789012345678901234567890
    Private Sub show_res()
        Dim i As Integer
        Dim stat(16) As Integer
        ' setu_dsp fills m_dsp with 17 display strings and stat with a flag for each, based on
        ' resf; flag 0 draws black, 1 red, and any other value blue.
        Call setu_dsp(resf, stat, 16)
        For i = 0 To 16
            lblResf(i).Text = m_dsp(i)
            If stat(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            ElseIf stat(i) = 1 Then
                lblResf(i).ForeColor = System.Drawing.Color.Red
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Blue
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Rebuilds member list n for shape(n): item 0 is shp_list(0), followed by a range of shp_list,
    ''' with 1–23 for shape 0, 24–48 for shape 1, 49–73 for shape 2, and 74 up to 73 + h_pat for
    ''' shape 4 (h_pat 2 adds 74 and 75). Shape 3 gets a single blank item.
    ''' </summary>
    Private Sub set_memb_list(ByVal n As Integer)
		Dim ist, ien, i As Integer
		frm_act = 1
        cboMem(n).Items.Clear()
		If shape(n) = 3 Then
			cboMem(n).Items.Add(" ")
			' Both exits leave frm_act at 0, so callers that need the handlers kept quiet must set
			' it to 1 again.
			frm_act = 0
			Exit Sub
		Else
			cboMem(n).Items.Add(shp_list(0))
		End If
		If shape(n) = 0 Then
			ist = 1
			ien = 23
		ElseIf shape(n) = 1 Then
			ist = 24
			ien = 48
		ElseIf shape(n) = 2 Then
			ist = 49
			ien = 73
        ElseIf shape(n) = 4 Then
            ist = 74
            ien = 73 + h_pat
        End If
        For i = ist To ien
			cboMem(n).Items.Add(shp_list(i))
        Next i
		cboMem(n).SelectedIndex = 0
		frm_act = 0
	End Sub
	Private Sub show_update()
		' Stores the form position in cur_left and cur_top before the update window opens. When
		' load0 is 0 the window is shown; otherwise the existing one is made visible and
		' activated.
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
		' After refreshing the menus, the update window is hidden when no records remain and load0
		' is nonzero.
		If counter = 0 And Not (load0 = 0) Then
			frmUpdate.Visible = False
		End If
	End Sub
#End Region
#Region "イベントハンドラ"
	Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim i, j As Integer
		job_id = 12
		mode = 0
		job_name = "保有耐力継手部"
		pr_caption = job_name
		' ext_def runs before get_ext_name is used for the file dialog filters below.
		Setu.ext_def()
		set_stat()
		Me.Left = cur_left
		Me.Top = cur_top
		Setu.frmMain = Me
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
		' The designer controls are wired into the indexable arrays here, before any method that
		' loops over lblResf, txtDatf1, txtDatf2, txtSvf1, txtDati, cboShape or cboMem runs.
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
		Next i
		txtDatf1(0) = txtDatf10
		txtDatf1(1) = txtDatf11
		txtDatf1(2) = txtDatf12
		txtDatf1(3) = txtDatf13
		For i = 0 To 3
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
		txtSvf1(4) = txtSvf14
		txtSvf1(5) = txtSvf15
		txtSvf1(6) = txtSvf16
		txtSvf1(7) = txtSvf17
		txtSvf1(8) = txtSvf18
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
		For i = 0 To 1
			' The extra shape entry is added only when h_pat is positive; it becomes shape index
			' 4, which set_memb_list fills from shp_list 74 onward.
			If h_pat > 0 Then
				cboShape(i).Items.Add("H-特殊")
			End If
		Next i
		LabelPos4.Text = LabelPos4.Text & vbLf & "縁端"
		LabelPos5.Text = LabelPos5.Text & vbLf & "縁端"
		ToolTip1.SetToolTip(LabelL, "スパン長")
		ToolTip1.SetToolTip(LabelE1, "フランジ添板のボルトのハシアキ")
		ToolTip1.SetToolTip(LabelE2, "ウェブ添板のボルトのハシアキ")
		ToolTip1.SetToolTip(LabelP, "ウェブ添板のボルトのピッチ")
		picEx.Image = ImageList3.Images(0)
		Setu.get_keisu(keisu)
		For i = 0 To 7
			txtSvf1(i).Text = float_to_str(keisu(i), 0)
		Next i
		' Defaults are set with the handlers suppressed; set_memb_list clears frm_act, so it is
		' raised again on each pass.
		frm_act = 1
		For i = 0 To 1
			cboShape(i).SelectedIndex = 0
			set_memb_list(i)
			frm_act = 1
		Next i
		cboBolt0.SelectedIndex = 2
		cboBolt1.SelectedIndex = 2
		bolt(0) = 2
		bolt(1) = 2
		cboLine0.SelectedIndex = 0
		cboLine1.SelectedIndex = 0
		cboHinge.SelectedIndex = 0
		cboSosei.SelectedIndex = 0
		cboSteelMat0.SelectedIndex = 0
		cboSteelMat1.SelectedIndex = 0
		cboBoltMat.SelectedIndex = 1
		' Because cboHinge and the check boxes were set while suppressed, set_ctr and
		' set_bolt_standard(0) are called explicitly to apply enabling and fill every bolt field.
		set_ctr()
		set_bolt_standard(0)
		frm_act = 0
		' When get_command_line returns True, shape_check runs and the update window opens at
		' once.
		If get_command_line() Then
			Setu.shape_check()
			show_update()
		End If
	End Sub
	Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
		mode = 0
		update_stat()
	End Sub
	Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
		' The window position is saved through put_win_pos and the update window is disposed along
		' with this form.
		put_win_pos(Me.Left, Me.Top, 0)
		frmUpdate.Dispose()
	End Sub
	Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		Dim ret As Integer
		' With pending writes, inf_100(9) returning 0 saves first, and the close is cancelled if
		' the save left no name; -1 cancels; any other value closes without saving.
		If t_count > 0 Then
			ret = inf_100(9)
			If ret = 0 Then
				mnuSave_Click(sender, e)
				If cur_name = "" Then e.Cancel = True
			ElseIf ret = -1 Then
				e.Cancel = True
				Exit Sub
			End If
		End If
	End Sub
	Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click
		If t_count > 0 Then
			' inf_100(10) returning 0 aborts; otherwise the write count is reset along with the
			' record count and current index.
			If inf_100(10) = 0 Then Exit Sub
			t_count = 0
		End If
		counter = 0
		current = 0
		update_stat()
	End Sub
	Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
		If t_count > 0 Then
			If inf_100(10) = 0 Then Exit Sub
		End If
		OpenFileDialog1.InitialDirectory = cur_dir
		If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
			' The path, name and folder are updated only after read_data returns a positive value.
			If read_data(OpenFileDialog1.FileName, 0) > 0 Then
				Setu.shape_check()
				cur_path = OpenFileDialog1.FileName
				cur_name = Path.GetFileNameWithoutExtension(cur_path)
				cur_dir = Path.GetDirectoryName(cur_path)
				put_recent_file()
				Me.Text = frm_caption()
				show_update()
			End If
		End If
	End Sub
	Private Sub mnuName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
		Dim old_fmt As Integer = 0
		' The late-bound menu caption chooses the older file format; write_data gets 1 for it,
		' otherwise 0.
		If sender.text = "旧版の形式で保存(&L)..." Then
			old_fmt = 1
		End If
		SaveFileDialog1.InitialDirectory = cur_dir
		If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
			write_data(SaveFileDialog1.FileName, old_fmt, 0)
			cur_path = SaveFileDialog1.FileName
			cur_name = Path.GetFileNameWithoutExtension(cur_path)
			cur_dir = Path.GetDirectoryName(cur_path)
			put_recent_file()
			Me.Text = frm_caption()
		End If
	End Sub
	Private Sub mnuPdf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
		' In trial mode, err_100(99, 1) is shown and no PDF is made.
		If bTrial Then
			err_100(99, 1)
			Exit Sub
		End If
		' PdfFileName is kept between calls, so the dialog starts in the folder last used.
		If PdfFileName <> "" Then
			SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
		End If
		If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
			PdfFileName = SaveFileDialog2.FileName
			Setu.setu_pdf()
		End If
	End Sub
	Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
		' With no name yet this is Save As. A plain file is written directly; if QueryZip reports
		' a zip archive, the data goes to FilTmp first and OverwriteZipFile then stores it in the
		' archive under cur_name.
		If cur_name = "" Then
			mnuName_Click(sender, e)
		ElseIf Not QueryZip(cur_path) Then
			write_data(cur_path, 0, 0)
		Else
			write_data(FilTmp, 0, 0)
			Dim frmZip As New frmWriteZip
			frmZip.OverwriteZipFile(cur_path, cur_name)
			frmZip.Dispose()
		End If
	End Sub
	Private Sub mnuOpenZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
		If t_count > 0 Then
			If inf_100(10) = 0 Then Exit Sub
		End If
		Dim frmZip As New frmReadZip
		' frmReadZip extracts to FilTmp, which read_data then reads. The temp file is deleted
		' whether or not the read succeeds, and cur_path points at the archive while cur_name
		' comes from the inner file.
		frmZip.OpenZipFile()
		If frmZip.nStat > 0 Then
			If read_data(FilTmp, 0) > 0 Then
				Setu.shape_check()
				cur_path = frmZip.strZip
				cur_name = Path.GetFileNameWithoutExtension(frmZip.strFile)
				cur_dir = Path.GetDirectoryName(cur_path)
				put_recent_file()
				Me.Text = frm_caption()
				show_update()
			End If
			File.Delete(FilTmp)
		End If
		frmZip.Dispose()
	End Sub
	Private Sub mnuSaveZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
		' Data is written to FilTmp before the zip dialog, since SaveZipFile packs that file; the
		' path fields change only when nStat is positive.
		write_data(FilTmp, 0, 0)
		Dim frmZip As New frmWriteZip
		frmZip.SaveZipFile()
		If frmZip.nStat > 0 Then
			cur_path = frmZip.strZip
			cur_name = Path.GetFileNameWithoutExtension(frmZip.strFile)
			cur_dir = Path.GetDirectoryName(cur_path)
			put_recent_file()
			Me.Text = frm_caption()
		End If
		frmZip.Dispose()
	End Sub
	Private Sub mnuExpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
		' Exporting with no records shows err_100(12, 0); otherwise setu_190 runs only if
		' load_exp_xml returns a positive value.
		If counter = 0 Then
			err_100(12, 0)
			Exit Sub
		End If
		If Setu.load_exp_xml() > 0 Then
			Setu.setu_190(datf1, datf2, dati, opt, keisu, resf, title)
		End If
	End Sub
	Private Sub mnuImpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
		Dim ret As Integer
		If t_count > 0 Then
			If inf_100(10) = 0 Then Exit Sub
		End If
		If XmlMod.XmlFileName <> "" Then
			OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlMod.XmlFileName)
		End If
		If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
			' setu_200 returns the number of imported records. cur_name is cleared so the next
			' Save goes through Save As instead of overwriting the previous file.
			XmlMod.XmlFileName = OpenFileDialog2.FileName
			ret = Setu.setu_200(datf1, datf2, dati, opt, keisu, resf, title)
			If ret > 0 Then
				counter = ret
				current = 0
				cur_name = ""
				Me.Text = frm_caption()
				show_update()
			End If
		End If
	End Sub
	Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
		If bTrial Then
			err_100(99, 1)
			Exit Sub
		End If
		' Fresh printer settings are used each time, and the page and record counters restart at 1
		' before printing.
		PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
		If PrintDialog1.ShowDialog() = DialogResult.OK Then
			pr_page_count = 1
			pr_data_count = 1
			PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
			PrintDocument1.DocumentName = cur_name
			PrintDocument1.Print()
		End If
	End Sub
	Private Sub mnuPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
		Dim frm As New frmPreview
		pr_page_count = 1
		pr_data_count = 1
		PrintDocument1.DocumentName = cur_name
		frm.PrintPreviewControl1.Document = PrintDocument1
		' OK in the preview dialog disposes it and then goes on to the print path, including the
		' trial check and the printer dialog.
		If frm.ShowDialog() = DialogResult.OK Then
			frm.Dispose()
			mnuPrint_Click(sender, e)
		Else
			frm.Dispose()
		End If
	End Sub
	Private Sub mnuDataPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
		' job_flg starts at -1 and load_print_data sets it; 1 prints directly and any other value
		' previews. pr_some_data is 1 only during that call and is reset afterwards either way.
		job_flg = -1
		If Setu.load_print_data() > 0 Then
			pr_some_data = 1
			If job_flg = 1 Then
				mnuPrint_Click(sender, e)
			Else
				mnuPreview_Click(sender, e)
			End If
		End If
		pr_some_data = 0
	End Sub
	Private Sub mnuPrnset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
		Setu.load_prn_style()
	End Sub
	Private Sub mnuEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
		Me.Close()
	End Sub
	Private Sub mnuCopy1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
		' Copies the last stored record, number counter, into the form.
		If do_read(counter) > 0 Then
			show_dat()
			set_ctr()
		End If
	End Sub
	Private Sub mnuCopy2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
		job_flg = -1
		If Setu.load_title() > 0 Then
			' load_title leaves the chosen record number in job_flg, and that record is then read.
			If do_read(job_flg) > 0 Then
				show_dat()
				set_ctr()
			End If
		End If
	End Sub
	Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
		job_flg = -1
		If Setu.load_delete() > 0 Then
			' load_delete leaves the new record count in job_flg.
			counter = job_flg
			set_stat()
		End If
	End Sub
	Private Sub mnuSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSort.Click
		job_flg = -1
		If Setu.load_sort() > 0 Then
			set_stat()
		End If
	End Sub
	Private Sub mnuUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
		show_update()
	End Sub
	Private Sub mnuCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
		do_calc()
	End Sub
	Private Sub mnuWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
		Dim i, j As Integer
		get_val()
		' After a successful append, the dimensions, member choices, results and title are cleared
		' for the next entry, while shape, bolt, hinge and material choices are kept; member
		' combos are reset with handlers suppressed.
		If do_write(counter + 1) > 0 Then
			counter = counter + 1
			title = ""
			For i = 0 To 3
				txtDatf1(i).Text = ""
			Next i
			frm_act = 1
			For i = 0 To 1
				cboMem(i).SelectedIndex = 0
				For j = 0 To 3
					txtDatf2(i, j).Text = ""
				Next j
			Next i
			frm_act = 0
			For i = 0 To 16
				lblResf(i).Text = ""
			Next i
			txtTitle.Text = title
			set_ctr()
			t_count = t_count + 1
			update_stat()
		End If
	End Sub
	Private Sub mnuJIS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuJIS.Click
		Setu.load_jis()
	End Sub
	Private Sub mnuContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuContents.Click
		If help_file <> "" Then
			Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
		End If
	End Sub
	Private Sub mnuSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
		If help_file <> "" Then
			Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
		End If
	End Sub
	Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		' Button positions map to menu actions: 0 open, 1 save, 2 print, 3 preview, 4 copy last
		' record.
		Select Case ToolBar1.Buttons.IndexOf(e.Button)
			Case 0
				mnuOpen_Click(sender, e)
			Case 1
				mnuSave_Click(sender, e)
			Case 2
				mnuPrint_Click(sender, e)
			Case 3
				mnuPreview_Click(sender, e)
			Case 4
				mnuCopy1_Click(sender, e)
		End Select
	End Sub
	Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
		Select Case ToolBar2.Buttons.IndexOf(e.Button)
			Case 0
				mnuWrite_Click(sender, e)
			Case 1
				mnuUpdate_Click(sender, e)
		End Select
	End Sub
	Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click
		mnuCalc_Click(sender, e)
	End Sub
	Private Sub cboShape0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboShape0.SelectedIndexChanged, cboShape1.SelectedIndexChanged
		Dim idx As Integer
		' Tag holds 0 or 1 and selects the combo's slot. The handler returns early when the form
		' is being filled from code or the index has not changed, so set_memb_list does not reset
		' the member choice needlessly.
		Dim n As Integer = CInt(sender.Tag)
		idx = cboShape(n).SelectedIndex
		If frm_act = 1 Or shape(n) = idx Then Exit Sub
		shape(n) = idx
		set_memb_list(n)
		set_ctr()
	End Sub
	Private Sub cboBolt0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBolt1.SelectedIndexChanged, cboBolt0.SelectedIndexChanged
		Dim idx As Integer
		Dim n As Integer = CInt(sender.Tag)
		idx = CInt(sender.SelectedIndex)
		' Same guard as the shape handler; a real change refills only this combo's bolt fields
		' through set_bolt_standard(n + 1).
		If frm_act = 1 Or bolt(n) = idx Then Exit Sub
		bolt(n) = idx
		set_bolt_standard(n + 1)
	End Sub
	Private Sub chkShape_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShape.CheckedChanged
		If frm_act = 0 Then
			set_ctr()
		End If
	End Sub
	Private Sub chkSize_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSize.CheckedChanged
		If frm_act = 0 Then
			set_ctr()
		End If
	End Sub
	Private Sub cboHinge_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboHinge.SelectedIndexChanged
		If frm_act = 0 Then
			set_ctr()
		End If
	End Sub
	Private Sub LinkDefault_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkDefault.LinkClicked
		Setu.load_setu1()
	End Sub
#End Region
End Class
