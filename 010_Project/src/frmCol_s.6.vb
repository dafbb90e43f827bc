' Runs the main form of the 間柱の設計 job. Load maps the designer controls into indexed arrays, sets
' dialog filters and default inputs, then reads an XML or data file named on the command line, if
' there is one. The menu, toolbar and control handlers share form-wide state: counter holds the
' number of stored members, t_count is raised by each write and checked before data is replaced,
' and cur_path, cur_name and cur_dir name the current file. frm_act gates the change handlers that
' test it, so control updates made by code do not redraw the three load-shape slots a second time.
Partial Public Class frmCol_s
	Inherits System.Windows.Forms.Form

	' 小梁の設計
	Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim file_name As String
		Dim read_result As Integer
		Dim i As Integer
		job_id = 2 ' 起動したプロジェクト
		mode = MD_DATA ' データモード
		job_name = "間柱の設計"
		' The same text as job_name becomes the print header.
		pr_caption = job_name ' 印刷用ヘッダー

		' ext_def is called before get_ext_name builds the open and save dialog filters below.
		Call ext_def() ' 拡張子の定義
		Call set_stat() ' 情報部の初期化
		Me.Left = cur_left
		Me.Top = cur_top

		' Other code can reach this form through the frmMain variable from here on.
		frmMain = Me

		' コモンダイアログの初期化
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

		' *** 部材リスト用 ***
		' コントロールのインスタンスを配列に格納
		picCmq(0) = picCmq0
		picCmq(1) = picCmq1
		picCmq(2) = picCmq2

		' txtDatf2 is three slots by five fields, laid out the same way as lblInp1 and lblInp2.
		txtDatf2(0, 0) = txtDatf0_0
		txtDatf2(0, 1) = txtDatf0_1
		txtDatf2(0, 2) = txtDatf0_2
		txtDatf2(0, 3) = txtDatf0_3
		txtDatf2(0, 4) = txtDatf0_4
		txtDatf2(1, 0) = txtDatf1_0
		txtDatf2(1, 1) = txtDatf1_1
		txtDatf2(1, 2) = txtDatf1_2
		txtDatf2(1, 3) = txtDatf1_3
		txtDatf2(1, 4) = txtDatf1_4
		txtDatf2(2, 0) = txtDatf2_0
		txtDatf2(2, 1) = txtDatf2_1
		txtDatf2(2, 2) = txtDatf2_2
		txtDatf2(2, 3) = txtDatf2_3
		txtDatf2(2, 4) = txtDatf2_4

		lblInp1(0, 0) = lblInp10_0
		lblInp1(0, 1) = lblInp10_1
		lblInp1(0, 2) = lblInp10_2
		lblInp1(0, 3) = lblInp10_3
		lblInp1(0, 4) = lblInp10_4
		lblInp1(1, 0) = lblInp11_0
		lblInp1(1, 1) = lblInp11_1
		lblInp1(1, 2) = lblInp11_2
		lblInp1(1, 3) = lblInp11_3
		lblInp1(1, 4) = lblInp11_4
		lblInp1(2, 0) = lblInp12_0
		lblInp1(2, 1) = lblInp12_1
		lblInp1(2, 2) = lblInp12_2
		lblInp1(2, 3) = lblInp12_3
		lblInp1(2, 4) = lblInp12_4

		lblInp2(0, 0) = lblInp20_0
		lblInp2(0, 1) = lblInp20_1
		lblInp2(0, 2) = lblInp20_2
		lblInp2(0, 3) = lblInp20_3
		lblInp2(0, 4) = lblInp20_4
		lblInp2(1, 0) = lblInp21_0
		lblInp2(1, 1) = lblInp21_1
		lblInp2(1, 2) = lblInp21_2
		lblInp2(1, 3) = lblInp21_3
		lblInp2(1, 4) = lblInp21_4
		lblInp2(2, 0) = lblInp22_0
		lblInp2(2, 1) = lblInp22_1
		lblInp2(2, 2) = lblInp22_2
		lblInp2(2, 3) = lblInp22_3
		lblInp2(2, 4) = lblInp22_4

		cboCmqNum(0) = cboCmqNum0
		cboCmqNum(1) = cboCmqNum1
		cboCmqNum(2) = cboCmqNum2

		chkDati2(0) = chkDati20
		chkDati2(1) = chkDati21
		chkDati2(2) = chkDati22

		radCmqPic(0, 0) = radPic0_0
		radCmqPic(0, 1) = radPic0_1
		radCmqPic(1, 0) = radPic1_0
		radCmqPic(1, 1) = radPic1_1
		radCmqPic(2, 0) = radPic2_0
		radCmqPic(2, 1) = radPic2_1

		LinkRedraw(0) = LinkRedraw0
		LinkRedraw(1) = LinkRedraw1
		LinkRedraw(2) = LinkRedraw2

		' lblResf gets 13 entries, 0 to 12, and the clearing loops in Load and mnuWrite_Click run
		' to MAX_RESF, so MAX_RESF must not exceed 12.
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
		For i = 0 To MAX_RESF
			lblResf(i).Text = ""
		Next 

		txtDatf3(0) = txtDatf30
		txtDatf3(1) = txtDatf31
		txtDatf3(2) = txtDatf32
		txtDatf3(3) = txtDatf33

		' Five bolt entries are taken from blt_c(0) to blt_c(4); the default index 2 set below
		' picks the third.
		For i = 0 To 4
			Call cboBolt.Items.Add((blt_c(i)))
		Next 

		' コンボボックスに文字列を追加
		Call cboShape.Items.Add(("H-特殊"))

		' 文字列の追加
		mnuSaveMat.Text = "形鋼リストを含めて保存(&T)..."

		' The mnuSaveMat caption set just above must stay identical to the string mnuName_Click
		' compares, or that menu item stops saving the shape list.
		ToolTip1.SetToolTip(LabelL, "部材長")
		ToolTip1.SetToolTip(LabelLb, "強軸まわりの座屈長さ")
		ToolTip1.SetToolTip(LabelTheta, "弱軸まわりの座屈長さ")
		ToolTip1.SetToolTip(LabelM, "曲げモーメント")
		ToolTip1.SetToolTip(LabelQ, "せん断力")
		ToolTip1.SetToolTip(LabelN, "軸力")

		' *** 入力データ用 ***
		frm_act = 1 ' 初期化中
		' The change handlers below return early unless frm_act is ACT_NOP. Setting the combos
		' here therefore does not rebuild the load list or the controls; that happens once, below.
		txtDatf10.Text = "" ' L
		txtDatf11.Text = "" ' Lb
		txtDatf12.Text = "" ' theta
		txtDatf13.Text = "" ' M
		txtDatf14.Text = "" ' Q
		txtDatf15.Text = "" ' N
		txtDatf30.Text = "" ' 添え板 t1
		txtDatf31.Text = "" ' 添え板 b1
		txtDatf32.Text = "" ' 添え板 t2
		txtDatf33.Text = "" ' 添え板 b2
		cboSupport.SelectedIndex = 0 ' 支持条件（Combo1）
		cboLoad.SelectedIndex = 0 ' 荷重条件（Combo2）
		cboShape.SelectedIndex = 0 ' 形鋼選択（Combo3）
		cboBolt.SelectedIndex = 2 ' ボルト径
		lblSection.Text = "" ' コードナンバーの表示

		cboM0.SelectedIndex = 0

		txtSvf13.Text = ""
		txtSvf14.Text = ""
		cboSteelMat.SelectedIndex = 0
		cboBoltMat.SelectedIndex = 0
		cboHTB.SelectedIndex = 1
		cboMasatsu.SelectedIndex = 0
		txtSvf10.Text = "2"
		' All fifteen member-list text boxes are forced to single-line at height 19.
		For i = 0 To 2
			For j As Integer = 0 To 4
				txtDatf2(i, j).Multiline = False
				txtDatf2(i, j).Height = 19
			Next 
		Next 

		' *** 部材リスト ***
		Call init_cmq() ' 初期化
		Call set_ctr_cmq() ' コントロール更新(1)
		Call set_ctr(WK_LABEL) ' コントロール更新(2)
		' From here on, user changes to the guarded controls run their handlers.
		frm_act = ACT_NOP

		' *** 備考 ***
		Dim cmdline_flg As Boolean
		Dim f As String
		' An XML path on the command line takes precedence; get_command_line_xml fills f when it
		' returns True.
		cmdline_flg = get_command_line_xml(f)
		If cmdline_flg Then
			XmlFileName = f
			' col_s_200 takes no argument and reads the file named by XmlFileName, so XmlFileName
			' has to be set first.
			read_result = col_s_200()
			If read_result > 0 Then
				' col_s_200 returns the number of members read, and zero or less leaves the list
				' unchanged.
				counter = read_result
				' An empty cur_name sends a later plain Save through the save-as dialog in
				' mnuName_Click.
				cur_name = ""
				current = 0
				Me.Text = frm_caption()
				Call show_update()
			End If
		Else
			cmdline_flg = get_command_line_new(file_name)
			If cmdline_flg Then
				read_result = read_data(file_name, 0)
				' FilTmp is deleted whether or not the read succeeded.
				If File.Exists(FilTmp) Then File.Delete(FilTmp)
				If read_result > 0 Then
					Call shape_check()
					Call show_update()
				End If
			End If
		End If

	End Sub

	Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		' mode is set back to MD_DATA every time the form is activated, before the status area is
		' refreshed.
		mode = MD_DATA
		Call update_stat()
	End Sub

	Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
		' The window position is saved together with cmq_style before the two helper forms are
		' disposed.
		Call put_win_pos(Me.Left, Me.Top, cmq_style)

		Call frmOverView.Dispose()
		Call frmUpdate.Dispose()
	End Sub

	Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		Dim yn As Integer
		' inf_100(INF_CLOSE) returns 0 to save first, -1 to cancel, and any other value to close
		' without saving. If the save dialog is cancelled, cur_name stays empty and the close is
		' cancelled too.
		If t_count > 0 Then
			yn = inf_100(INF_CLOSE)
			If yn = 0 Then
				mnuSave_Click(eventSender, eventArgs)
				If cur_name = "" Then eventArgs.Cancel = True
			ElseIf yn = -1 Then 
				eventArgs.Cancel = True
				Exit Sub
			End If
		End If
	End Sub


	Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
		If t_count > 0 Then
			' For INF_NEW the convention differs: a return of 0 aborts, and any other value
			' discards the unsaved writes.
			If inf_100(INF_NEW) = 0 Then Exit Sub
			t_count = 0
		End If
		counter = 0
		current = 0
		Call update_stat()

		' 新規作成時にJISリストの初期化
		new_jis = 1
		new_fb = 1
		Call read_user_shape()
		Call set_hp_shape()
	End Sub

	Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
		Dim read_result As Integer
		If t_count > 0 Then
			If inf_100(INF_NEW) = 0 Then Exit Sub
		End If
		OpenFileDialog1.InitialDirectory = cur_dir
		If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

			' read_data returns a positive value on success; only then are the list, shape check,
			' paths, recent-file entry and caption updated, so a failed read keeps the previous
			' file name.
			read_result = read_data(OpenFileDialog1.FileName, 0)
			If read_result > 0 Then
				Call set_h_list()
				Call shape_check()
				cur_path = OpenFileDialog1.FileName
				cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
				cur_dir = System.IO.Path.GetDirectoryName(cur_path)
				Call put_recent_file()
				Me.Text = frm_caption()
				Call show_update()
			End If
		End If
	End Sub

	''' <summary>
	''' One handler serves three menu items, told apart by caption text through late binding. When
	''' it is reached from mnuSave_Click during Closing, eventSender is the form, whose Text matches
	''' neither string, so mode stays MODE_NOR and file_type stays 0.
	''' </summary>
	Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveMat.Click, mnuName.Click, mnuNameOld.Click
		Dim mode As Integer
		' This local mode shadows the form's mode field, so assigning it here does not change the
		' value set in Load and Activated.
		Dim mat_flg, file_type As Integer

		mat_flg = USER_SHAPE_PRI

		mode = MODE_NOR
		If eventSender.text = "旧版の形式で保存(&L)..." Then
			mode = MODE_COM
		End If
		SaveFileDialog1.InitialDirectory = cur_dir
		If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			file_type = 0
			If eventSender.text = "形鋼リストを含めて保存(&T)..." Then
				' Only the shape-list menu item fills file_type from get_user_shape; the other two
				' save with 0.
				file_type = get_user_shape()
			End If
			Call write_data(SaveFileDialog1.FileName, mode, mat_flg, file_type)

			' Storing the chosen path lets a later plain Save overwrite this file, and the next
			' dialog opens in its folder.
			cur_path = SaveFileDialog1.FileName
			cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
			cur_dir = System.IO.Path.GetDirectoryName(cur_path)
			Call put_recent_file()
			Me.Text = frm_caption()
		End If
	End Sub

	Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		Dim r_c As Boolean
		If cur_name = "" Then
			mnuName_Click(eventSender, eventArgs)
			Exit Sub
		End If
		' When QueryZip returns True for cur_path, the data is written to FilTmp and cur_path and
		' cur_name are passed to frmWriteZip.OverwriteZipFile; otherwise cur_path is written
		' directly.
		r_c = QueryZip(cur_path)
		If r_c = False Then
			Call write_data(cur_path, 0, USER_SHAPE_PRI, 0)
		Else
			Call write_data(FilTmp, 0, USER_SHAPE_PRI, 0)
			Dim frm As New frmWriteZip()
			Call frm.OverwriteZipFile(cur_path, cur_name)
			Call frm.Dispose()
		End If
	End Sub

	Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
		If t_count > 0 Then
			If inf_100(INF_NEW) = 0 Then Exit Sub
		End If
		Dim read_result As Integer
		Dim frm As New frmReadZip()
		Call frm.OpenZipFile()
		' nStat > 0 means the archive step succeeded and FilTmp is read. cur_path becomes the
		' archive path strZip, while cur_name comes from the inner entry strFile.
		If frm.nStat > 0 Then
			read_result = read_data(FilTmp, 0)
			If read_result > 0 Then
				Call shape_check()
				cur_path = frm.strZip
				cur_name = System.IO.Path.GetFileNameWithoutExtension(frm.strFile)
				cur_dir = System.IO.Path.GetDirectoryName(cur_path)
				Call put_recent_file()
				Me.Text = frm_caption()
				Call show_update()
			End If
			' FilTmp is deleted only when nStat was positive, whether or not read_data succeeded.
			Call File.Delete(FilTmp)
		End If
		Call frm.Dispose()
	End Sub

	Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
		' The data is written to FilTmp before the archive dialog runs; paths and caption change
		' only when nStat > 0.
		Call write_data(FilTmp, 0, USER_SHAPE_PRI, 0)
		Dim frm As New frmWriteZip()
		Call frm.SaveZipFile()
		If frm.nStat > 0 Then
			cur_path = frm.strZip
			cur_name = System.IO.Path.GetFileNameWithoutExtension(frm.strFile)
			cur_dir = System.IO.Path.GetDirectoryName(cur_path)
			Call put_recent_file()
			Me.Text = frm_caption()
		End If
		Call frm.Dispose()
	End Sub

	Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
		' With no stored members there is nothing to export, so an error is shown instead.
		If counter = 0 Then
			Call err_100(ERR_SELECTED, ERR_GUIDE)
			Exit Sub
		End If
		If load_exp_xml() > 0 Then
			Call col_s_190()
		End If
	End Sub

	Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
		Dim result, read_result As Integer
		If t_count > 0 Then
			result = inf_100(INF_NEW)
			If result = 0 Then Exit Sub
		End If
		' The dialog reopens in the folder of the last XML file used.
		If XmlFileName <> "" Then
			OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
		End If
        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
			read_result = col_s_200()
			If read_result > 0 Then
				counter = read_result
				current = 0
				cur_name = ""
				Me.Text = frm_caption()
				Call show_update()
			End If
		End If
	End Sub

	Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
		' PDF出力
		If bTrial Then
            ' Trial mode blocks PDF output and printing; preview is not blocked, but its OK path
            ' goes through mnuPrint_Click and is stopped there.
            Call err_100(ERR_TRIAL, ERR_CLOSE) : Exit Sub
        End If
		If PdfFileName <> "" Then
			SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
		End If
        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
			Call col_s_pdf()
		End If
	End Sub

	Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		If bTrial Then
            Call err_100(ERR_TRIAL, ERR_CLOSE) : Exit Sub
        End If
		' Both counters start at 1, so the first PrintPage call runs pr_init before drawing.
		PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
	End Sub

	Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
		Dim frm As New frmPreview()
		' The preview control drives the same PrintPage handler. If the preview returns OK,
		' mnuPrint_Click sets the counters back to 1, so printing restarts from the first page.
		pr_page_count = 1
		pr_data_count = 1
		PrintDocument1.DocumentName = cur_name
		frm.PrintPreviewControl1.Document = PrintDocument1
        If frm.ShowDialog() = DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
        End If
        frm.Dispose()
	End Sub

	Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
		Dim result As Integer

		' job_flg is preset to JOB_ALL and read again after load_print_data: 1 prints directly,
		' any other value previews.
		job_flg = JOB_ALL
		result = load_print_data()
		If result > 0 Then
			pr_some_data = PR_SOME_ON ' 指定された部材のデータ印刷
			' 表示
			If job_flg = 1 Then
				Call mnuPrint_Click(eventSender, eventArgs)
			Else
				Call mnuPreview_Click(eventSender, eventArgs)
			End If
		End If
		' pr_some_data returns to PR_SOME_OFF on every path, including when the dialog returns
		' zero.
		pr_some_data = PR_SOME_OFF
	End Sub

	Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click
		Call load_prn_style()
	End Sub

	Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
		Me.Close()
	End Sub

	Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
		Dim result As Integer
		' New members are written at counter + 1, so do_read(counter) loads the last stored one;
		' with three members it reads member 3.
		result = do_read(counter)
		If result > 0 Then
			Call show_dat()
			Call set_ctr(WK_LABEL)
			Call show_section()
		End If
	End Sub

	Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click
		Dim result As Integer
		job_flg = JOB_ALL
		result = load_title()
		If result > 0 Then
			' job_flg is passed to do_read as the member number, so it carries whatever value
			' load_title left in it after the JOB_ALL preset.
			result = do_read(job_flg)
			If result > 0 Then
				Call show_dat()
				Call set_ctr(WK_LABEL)
				Call show_section()
			End If
		End If
	End Sub

	Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
		Dim result As Integer
		job_flg = JOB_ALL
		result = load_delete()
		If result > 0 Then
			' After a deletion, the value load_delete left in job_flg becomes the new member
			' count.
			counter = job_flg
			Call set_stat()
		End If
	End Sub

	Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
		Dim result As Integer
		job_flg = JOB_ALL
		result = load_sort()
		If result > 0 Then
			Call set_stat()
		End If
	End Sub

	Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click
		Call show_update()
	End Sub

	Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
		Call do_calc()
	End Sub

	Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click
		Dim no As Integer
		' get_val copies the controls into the working data before do_write stores it as member
		' counter + 1. Only a positive return advances counter, clears the inputs and raises
		' t_count.
		Call get_val()
		no = do_write(counter + 1)
		If no > 0 Then
			counter = counter + 1
			title = ""
			txtDatf10.Text = "" ' L
			txtDatf11.Text = "" ' Lb
			txtDatf12.Text = "" ' theta
			txtDatf13.Text = "" ' M
			txtDatf14.Text = "" ' Q
			txtDatf15.Text = "" ' N
			Dim i As Integer
			For i = 0 To 3
				txtDatf3(i).Text = ""
			Next 
			txtSvf13.Text = ""
			txtSvf14.Text = ""
			txtDati30.Value = 0
			For i = 0 To MAX_RESF
				lblResf(i).Text = ""
			Next 
			' All twelve dati3 entries, 0 to 11, are cleared for the next member.
			For i = 0 To 11
				dati3(i) = 0
			Next 
			txtTitle.Text = title
			' The slot reset repeats Load's sequence of init_cmq, set_ctr_cmq and
			' set_ctr(WK_LABEL), but here frm_act is already ACT_NOP.
			call init_cmq() ' 初期化
			call set_ctr_cmq() ' コントロール更新
			call set_ctr(WK_LABEL)
			t_count = t_count + 1
			call update_stat()
		End If
	End Sub

	Private Sub mnuJIS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuJIS.Click
		call load_jis()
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
		' Actions follow button position, so reordering the toolbar buttons changes what each one
		' does.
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


	Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
		mnuCalc_Click(eventSender, eventArgs)
	End Sub

	' 部材リストコントロール用のイベント
	Private Sub cboCmqNum0_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCmqNum0.SelectedIndexChanged, cboCmqNum1.SelectedIndexChanged, cboCmqNum2.SelectedIndexChanged
		Dim strIndex As Integer

		' This handler serves all three slot combos; the slot comes from the Tag. Picking the
		' index the slot already holds does nothing.
		If frm_act <> ACT_NOP Then Exit Sub
		Dim i As Integer = CInt(eventSender.Tag)

		strIndex = cboCmqNum(i).SelectedIndex
		If pic_cmq_index(i) = strIndex Then Exit Sub ' 前と一緒の場合
		' Index 0 clears the slot, so it must first be confirmed through inf_100(INF_CMQ_DEL).
		If strIndex = 0 Then
			If inf_100(INF_CMQ_DEL) = 0 Then
				' 変更を戻す
				frm_act = ACT_STR
				' The revert runs under ACT_STR so the re-raised event exits at the guard. For
				' example, slot 1 holds 5, the user picks 0 and declines, and the combo goes back
				' to 5 with no redraw.
				cboCmqNum(i).SelectedIndex = pic_cmq_index(i)
				frm_act = ACT_NOP
				Exit Sub
			End If
		End If

		frm_act = ACT_STR

		' The radio handlers do not test frm_act, so checking radCmqPic(i, 0) can still clear and
		' redraw the slot before the calls below.
		radCmqPic(i, 0).Checked = True ' Chkを外す
		frm_act = ACT_NOP

		Call pic_clear(i)
		Call show_cmq_label(i)
		Call show_cmq_pic(i)
		Call set_ctr_cmq()

		' pic_cmq_index is updated last and holds the value a declined deletion reverts to.
		pic_cmq_index(i) = strIndex

	End Sub

	Private Sub radPic0_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radPic0_0.CheckedChanged, radPic0_1.CheckedChanged, radPic1_1.CheckedChanged, radPic1_0.CheckedChanged, radPic2_1.CheckedChanged, radPic2_0.CheckedChanged
		' No frm_act guard is applied here; every check change clears and redraws that slot.
		Dim i As Integer = CInt(eventSender.Tag)
		Call pic_clear(i)
		Call show_cmq_pic(i) ' 表示
	End Sub

	Private Sub picCmq0_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picCmq0.Paint
		Dim strIndex As Integer
        dim result As Integer
		' get_pic_stat returns 0 to draw a list image, 1 to draw with c_shape_r, and anything else
		' to leave the box blank.
		result = get_pic_stat(WK_CMQ0, strIndex)
		If result = 0 Then
			' strIndex counts from 1, so index 1 draws image 0 at offset 10, 10.
			Call ImageListCmq.Draw(eventArgs.Graphics, 10, 10, strIndex - 1)
		ElseIf result = 1 Then 
			Call c_shape_r(eventArgs.Graphics, strIndex, wk_cmq)
		End If
	End Sub

	Private Sub picCmq1_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picCmq1.Paint
		Dim strIndex As Integer
        Dim result As Integer

		result = get_pic_stat(WK_CMQ1, strIndex)
		If result = 0 Then
			Call ImageListCmq.Draw(eventArgs.Graphics, 10, 10, strIndex - 1)
		ElseIf result = 1 Then 
			Call c_shape_r(eventArgs.Graphics, strIndex, wk_cmq)
		End If
	End Sub

	Private Sub picCmq2_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picCmq2.Paint
		Dim strIndex As Integer
        dim result As Integer
		result = get_pic_stat(WK_CMQ2, strIndex)
		If result = 0 Then
			Call ImageListCmq.Draw(eventArgs.Graphics, 10, 10, strIndex - 1)
		ElseIf result = 1 Then 
			Call c_shape_r(eventArgs.Graphics, strIndex, wk_cmq)
		End If
	End Sub

	Private Sub LinkRedraw0_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRedraw0.LinkClicked, LinkRedraw1.LinkClicked, LinkRedraw2.LinkClicked
		Dim Link0Index As Integer = CInt(eventSender.Tag)
		' 画面をクリアした後、再描画
		Call pic_clear(Link0Index)
		Call show_cmq_pic(Link0Index) ' 表示 再描画
	End Sub

	Private Sub LinkCmqShow_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCmqShow2.LinkClicked, LinkCmqShow.LinkClicked
		' 一覧から選択するフォームを表示する
		If cmq_load = WDW_HIDE Then
			' When cmq_load is WDW_HIDE the list form is shown; otherwise it is made visible and
			' brought to the front.
			frmOverView.Show()
		Else
			frmOverView.Visible = True
			frmOverView.Activate()
		End If
	End Sub

	Private Sub picCmq0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picCmq0.Click, picCmq1.Click, picCmq2.Click
		Dim cmq_no As Integer
		Dim i As Integer = CInt(eventSender.Tag)

		' 荷重形のPictureBoxがクリックされたときの処理
		If cmq_sel < 0 Then
			' 選択された番号が範囲外ならば
			Exit Sub
		End If

		' A slot accepts a picked load shape only while its combo is at 0, meaning empty.
		If cboCmqNum(i).SelectedIndex <> 0 Then
			Call err_200("現在の荷重形を削除した後に選択した荷重形をセットしてください", 0)
			Exit Sub
		End If

		cmq_no = cmq_sel + 1
		' cmq_sel counts from 0. Ordinary members accept numbers 1 to 16, cantilevers only 17 and
		' above. For a cantilever, cmq_sel 17 gives cmq_no 18, which the subtraction below turns
		' into combo index 2.
		If (canti = CANTI_NOR And cmq_no > 16) Or (canti = CANTI_CANTI And cmq_no <= 16) Then
			Call err_200("この荷重形はセットできません", 0)
			Exit Sub
		End If

		If canti > CANTI_NOR Then cmq_no = cmq_no - 16

		' Setting the index raises the combo handler, which redraws the slot and records
		' pic_cmq_index.
		cboCmqNum(i).SelectedIndex = cmq_no

	End Sub

	Private Sub chkStress_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkStress.CheckedChanged
		If frm_act <> ACT_NOP Then Exit Sub
		Call set_ctr(WK_STRESS)
	End Sub

	Private Sub cboShape_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboShape.SelectedIndexChanged
		' The combo position is the shape code. A new shape resets dati3(1).
		If frm_act = ACT_NOP And cboShape.SelectedIndex <> shape Then
			' shape only changes when frm_act is ACT_NOP, so a shape set by code during
			' initialisation leaves shape and dati3(1) untouched.
			shape = cboShape.SelectedIndex
			dati3(1) = 0
			Call set_ctr(WK_SHAPE)
		End If
	End Sub

	Private Sub LinkMembShow_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkMembShow.LinkClicked
		Dim flg, result As Integer

		' BH, CT, 2CT, □ and ○ take their dimensions typed in directly; only the other shapes
		' go through col_s_160.
		If shape = 3 Or shape = 7 Or (11 <= shape And shape <= 13) Then
			' The shape codes 3, 7 and 11 to 13 are refused here with a message.
			Call err_200("部材寸法を直接入力して下さい", 0)
		Else
			Call get_val()
			flg = 0
			' flg is 1 only when the sum of dati1(0) to dati1(2) is positive; for example, 2, 0
			' and -1 give a sum of 1 and set it.
			If dati1(0) + dati1(1) + dati1(2) > 0 Then flg = 1
			result = col_s_160(flg, datf1, datf3, dati3, opt, resf)
			If result > 0 Then
				Call show_res()
				Call show_section()
			End If
		End If
	End Sub

End Class
