' Edits a set of numbered records (1 to counter) one record at a time. The record on screen is
' held in the shared arrays datf (reals) and dati (integers), plus resf, kei_mat and title.
' get_val copies the controls into those arrays, do_write stores them under current, and do_read
' loads record n back into them. show_dat then fills the controls, set_ctr enables the dependent
' inputs, show_res shows results and set_stat shows the position. While code itself fills
' controls, frm_act is 1 so that the title combo's change handler ignores those changes, and
' t_count counts successful recalculations so that open, new and import can warn first.
Imports System.IO
Imports C1.C1Pdf

Partial Public Class frmYuko0
	Inherits System.Windows.Forms.Form

#Region "　データ処理"

	'再計算する
	Private Function do_calc() As Integer

		' The record is refreshed and counted as changed only when storing it returns a positive
		' value. The result is 1 on success and 0 on failure, and callers such as printing ignore
		' it.
		get_val()							'入力値をデータに移す
		If do_write(current) > 0 Then
			show_res()						'結果を表示する
			t_count = t_count + 1			'変更を記録する
			Return 1
		End If
		Return 0

	End Function

	'データを読み込む
	Private Function do_read(ByVal n As Integer) As Integer

		' Callers treat a positive result as a successful load of record n into the shared arrays
		' and title, and only then display them.
		Return beam_ref(datf, dati, resf, kei_mat, title, n)

	End Function

	'データを書き込む
	Private Function do_write(ByVal n As Integer) As Integer

		' Navigation and title switching stop when this result is not positive, while the save
		' handlers ignore it.
		Return beam_170(datf, dati, resf, kei_mat, title, n, 0)

	End Function

	'入力値をデータに移す
	Private Sub get_val(Optional ByVal nStat As Integer = 0)

		Dim i As Integer

		' txtDatf(0..9) map straight to datf(0..9), but the other indices are not contiguous. For
		' example, the four bar combos feed dati 0, 6, 11 and 14.
		For i = 0 To 9
			datf(i) = str_to_float(txtDatf(i).Text)
		Next
		datf(10) = str_to_float(cboFc.Text)
		dati(0) = cboBar0.SelectedIndex
		dati(6) = cboBar1.SelectedIndex
		dati(11) = cboBar2.SelectedIndex
		dati(14) = cboBar3.SelectedIndex
		dati(1) = CInt(txtDati0.Value)
		dati(2) = CInt(txtDati1.Value)
		dati(3) = CInt(txtDati2.Value)
		dati(4) = CInt(txtDati3.Value)
		dati(5) = CInt(txtDati4.Value)
		dati(10) = CInt(txtDati5.Value)
		dati(13) = CInt(txtDati6.Value)
		dati(16) = cboMesh.SelectedIndex
		dati(9) = bool_to_int(chkBar1.Checked)
		dati(12) = bool_to_int(chkBar2.Checked)
		dati(15) = bool_to_int(chkBar3.Checked)
		' The second box group is shifted by two. txtDatf(20) goes to datf(11), and
		' txtDatf(10..19) go to datf(12..21), so for example txtDatf(15) lands in datf(17).
		datf(11) = str_to_float(txtDatf(20).Text)
		For i = 0 To 9
			datf(12 + i) = str_to_float(txtDatf(10 + i).Text)
		Next
		dati(17) = bool_to_int(chkQd.Checked)
		dati(18) = bool_to_int(chkSame.Checked)
		dati(21) = bool_to_int(chkFlange.Checked)
		dati(19) = cboSteelMat0.SelectedIndex
		dati(20) = cboSteelMat1.SelectedIndex

		'同じH形鋼を使う場合
		If dati(18) = 1 Then
			' When the same section is used twice, datf(17..21) are overwritten by datf(12..16).
			' Whatever the disabled boxes txtDatf(15..19) held is therefore replaced.
			For i = 0 To 4
				datf(17 + i) = datf(12 + i)
			Next
		End If

		'題名
		If nStat = 0 Then
			title = cboTitle.Text
			cur_title = title
		Else
			title = cur_title
		End If

		' frm_act is raised so that changing the item text does not run the title handler. Any
		' exception from the item index is swallowed, for example when current is 0 and the index
		' is -1, and the title then lives only in title.
		frm_act = 1
		Try
			cboTitle.Items(current - 1) = title
		Catch ex As Exception
		End Try
		frm_act = 0

	End Sub

	'入力できるコントロールを設定する
	Private Sub set_ctr()

		' Each checkbox enables only its own group: chkBar1 controls txtDati5 and cboBar2, and
		' chkBar2 controls txtDati6 and cboBar3.
		Dim flg As Boolean = chkBar1.Checked
		LabelBar11.Enabled = flg
		LabelBar12.Enabled = flg
		txtDati5.Enabled = flg
		cboBar2.Enabled = flg

		flg = chkBar2.Checked
		LabelBar21.Enabled = flg
		LabelBar22.Enabled = flg
		txtDati6.Enabled = flg
		cboBar3.Enabled = flg

		flg = chkBar3.Checked
		LabelBar30.Enabled = flg
		cboMesh.Enabled = flg
		LabelBar31.Enabled = flg
		LabelBar32.Enabled = flg
		LabelBar33.Enabled = flg
		txtDatf17.Enabled = flg
		txtDatf18.Enabled = flg
		txtDatf19.Enabled = flg
		' Even with chkBar3 checked, txtDatf17 (which feeds datf(7)) and its label stay enabled
		' only when mesh index 2 is selected.
		If flg AndAlso cboMesh.SelectedIndex <> 2 Then
			LabelBar31.Enabled = False
			txtDatf17.Enabled = False
		End If

		' chkQd toggles between two alternatives. Checked enables the slab inputs and txtDatf16,
		' and unchecked enables only txtDatf30, which feeds datf(11).
		flg = chkQd.Checked
		LabelQE.Enabled = Not flg
		txtDatf30.Enabled = Not flg
		LabelSlab.Enabled = flg
		txtDati4.Enabled = flg
		cboBar1.Enabled = flg
		LabelAlpha.Enabled = flg
		txtDatf16.Enabled = flg

		' These five boxes feed datf(17..21), which get_val overwrites when chkSame is checked, so
		' they are disabled in that case.
		flg = Not chkSame.Checked
		LabelH2.Enabled = flg
		LabelB2.Enabled = flg
		LabelTw2.Enabled = flg
		LabelTf2.Enabled = flg
		LabelR2.Enabled = flg
		txtDatf25.Enabled = flg
		txtDatf26.Enabled = flg
		txtDatf27.Enabled = flg
		txtDatf28.Enabled = flg
		txtDatf29.Enabled = flg

	End Sub

	'データ位置とボタンを設定する
	Private Sub set_stat()

		' Shows the position as, for example, "3 / 5". Both navigation buttons are enabled first
		' and then disabled at the ends, so with a single record both end up disabled.
		lblCount.Text = CStr(current) & " / " & CStr(counter)
		ToolBar2.Buttons(1).Enabled = True
		ToolBar2.Buttons(2).Enabled = True
		mnuBefore.Enabled = True
		mnuNext.Enabled = True

		'最初のデータの時
		If current = 1 Then
			ToolBar2.Buttons(1).Enabled = False
			mnuBefore.Enabled = False
		End If

		'最後のデータの時
		If current = counter Then
			ToolBar2.Buttons(2).Enabled = False
			mnuNext.Enabled = False
		End If

		Me.Text = frm_caption()				'画面のタイトル設定

	End Sub

	'前のデータを表示する
	Private Sub show_before()

		' The shown record is stored before its neighbour is loaded. current moves only after both
		' calls succeed, and set_stat runs after current changes so that the label and buttons
		' match.
		get_val()
		If do_write(current) > 0 AndAlso do_read(current - 1) > 0 Then
			show_dat()
			set_ctr()
			show_res()
			current = current - 1
			set_stat()
		End If

	End Sub

	'次のデータを表示する
	Private Sub show_next()

		' Same order as show_before, moving one record forward.
		get_val()
		If do_write(current) > 0 AndAlso do_read(current + 1) > 0 Then
			show_dat()
			set_ctr()
			show_res()
			current = current + 1
			set_stat()
		End If

	End Sub

	'データを画面に表示する
	Private Sub show_dat()

		Dim i As Integer

		' Setting these controls fires their change events. frm_act = 1 keeps the title handler
		' idle, but the checkbox and mesh handlers still call set_ctr, and callers call set_ctr
		' again anyway.
		frm_act = 1
		For i = 0 To 9
			txtDatf(i).Text = float_to_str(datf(i), 0)
		Next
		cboFc.Text = float_to_str(datf(10), 0)
		cboBar0.SelectedIndex = dati(0)
		cboBar1.SelectedIndex = dati(6)
		cboBar2.SelectedIndex = dati(11)
		cboBar3.SelectedIndex = dati(14)
		txtDati0.Value = dati(1)
		txtDati1.Value = dati(2)
		txtDati2.Value = dati(3)
		txtDati3.Value = dati(4)
		txtDati4.Value = dati(5)
		txtDati5.Value = dati(10)
		txtDati6.Value = dati(13)
		cboMesh.SelectedIndex = dati(16)
		chkBar1.Checked = int_to_bool(dati(9))
		chkBar2.Checked = int_to_bool(dati(12))
		chkBar3.Checked = int_to_bool(dati(15))
		txtDatf(20).Text = float_to_str(datf(11), 0)
		For i = 0 To 9
			txtDatf(10 + i).Text = float_to_str(datf(12 + i), 0)
		Next
		chkQd.Checked = int_to_bool(dati(17))
		chkSame.Checked = int_to_bool(dati(18))
		chkFlange.Checked = int_to_bool(dati(21))
		cboSteelMat0.SelectedIndex = dati(19)
		cboSteelMat1.SelectedIndex = dati(20)
		cboTitle.Text = title
		cur_title = title
		frm_act = 0

	End Sub

	'結果を表示する
	Private Sub show_res()

		' flg has 14 entries (0..13), matching lblResf. m_dsp is read only after beam_dsp returns,
		' and any nonzero flag turns that label red.
		Dim flg(13) As Integer
		Dim i As Integer

		beam_dsp(datf, dati, resf, flg, 13)
		For i = 0 To 13
			lblResf(i).Text = m_dsp(i)
			If flg(i) = 0 Then
				lblResf(i).ForeColor = Color.Black
			Else
				lblResf(i).ForeColor = Color.Red		'NGの場合は赤で表示する
			End If
		Next

	End Sub

	'題名を設定する
	Private Sub title_set()

		' Rebuilds the title list from the work file. Record i is read at byte position (i - 1) *
		' datsize + 1 (1-based Binary positions), so with datsize 100 record 3 starts at 201. The
		' typed text is saved before the clear and restored afterwards.
		frm_act = 1
		Dim strTitle As String = Nothing
		Dim i As Integer
		Dim strCur As String = cboTitle.Text

		cboTitle.Items.Clear()
		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
		For i = 1 To counter
			title_fil(strTitle, 1, (i - 1) * datsize + 1)
			cboTitle.Items.Add(strTitle)
		Next
		FileClose(1)
		cboTitle.Text = strCur
		frm_act = 0

	End Sub

#End Region

#Region "　フォーム"

	'フォームが読み込まれたとき
	Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Dim i As Integer

		' Sets up dialogs and control arrays once. Record data is loaded later, on activation.
		load0 = 1
		Me.Text = frm_caption()								'画面のタイトル設定
		Me.Left = cur_left
		Me.Top = cur_top + 30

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
		ShowInTaskbar = bTaskBar

		'結果を表示するラベル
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
		For i = 0 To 13
			lblResf(i).Text = ""
		Next

		'入力するテキストボックス
		txtDatf(0) = txtDatf10
		txtDatf(1) = txtDatf11
		txtDatf(2) = txtDatf12
		txtDatf(3) = txtDatf13
		txtDatf(4) = txtDatf14
		txtDatf(5) = txtDatf15
		txtDatf(6) = txtDatf16
		txtDatf(7) = txtDatf17
		txtDatf(8) = txtDatf18
		txtDatf(9) = txtDatf19
		txtDatf(10) = txtDatf20
		txtDatf(11) = txtDatf21
		txtDatf(12) = txtDatf22
		txtDatf(13) = txtDatf23
		txtDatf(14) = txtDatf24
		txtDatf(15) = txtDatf25
		txtDatf(16) = txtDatf26
		txtDatf(17) = txtDatf27
		txtDatf(18) = txtDatf28
		txtDatf(19) = txtDatf29
		txtDatf(20) = txtDatf30
		For i = 0 To 20
			txtDatf(i).Text = ""
		Next

		'鉄筋の径
		For i = 0 To 10
			cboBar0.Items.Add(bar_d_c(i))
			cboBar1.Items.Add(bar_d_c(i))
			cboBar2.Items.Add(bar_d_c(i))
			cboBar3.Items.Add(bar_d_c(i))
		Next

		'コンクリートの強度
		cboFc.Items.Clear()
		cboFc.Items.Add("18")
		cboFc.Items.Add("21")
		cboFc.Items.Add("24")
		cboFc.Items.Add("27")
		cboFc.Items.Add("30")
		cboFc.Items.Add("33")
		cboFc.Items.Add("36")
		cboFc.Text = "21"

		'ツールチップ
		ToolTip1.SetToolTip(LabelB, "梁の幅")
		ToolTip1.SetToolTip(LabelD, "梁のせい")
		ToolTip1.SetToolTip(LabelQL, "梁の長期せん断力")
		ToolTip1.SetToolTip(LabelH1, "H形鋼のせい")
		ToolTip1.SetToolTip(LabelB1, "H形鋼の幅")
		ToolTip1.SetToolTip(LabelTw1, "H形鋼のウェブ厚")
		ToolTip1.SetToolTip(LabelTf1, "H形鋼のフランジ厚")
		ToolTip1.SetToolTip(LabelR1, "H形鋼のウェブフィレット")
		ToolTip1.SetToolTip(LabelH2, "H形鋼のせい")
		ToolTip1.SetToolTip(LabelB2, "H形鋼の幅")
		ToolTip1.SetToolTip(LabelTw2, "H形鋼のウェブ厚")
		ToolTip1.SetToolTip(LabelTf2, "H形鋼のフランジ厚")
		ToolTip1.SetToolTip(LabelR2, "H形鋼のウェブフィレット")

		mnuNext.Text = "次のデータを表示(&F)"
		mnuNext.Shortcut = Shortcut.CtrlF

	End Sub

	'フォームがアクティブになったとき
	Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

		'既に修正モードの場合
		If mode = 1 Then Exit Sub

		' mode = 1 makes later activations return at once, so the load below runs only when mode
		' is not yet 1. With no current record the last one is shown, and a failed read closes the
		' form, which only hides it.
		mode = 1
		Me.Text = frm_caption()								'画面のタイトル設定

		'カレントが設定されていない場合
		If current = 0 Then
			current = counter								'最後のデータを表示する
			If do_read(current) > 0 Then
				show_dat()
				set_ctr()
				show_res()
			Else
				Me.Close()
			End If
		End If

		set_stat()
		title_set()

	End Sub

	'フォームを閉じるとき
	Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

		' Cancelling and hiding keeps the same form instance and all its state for the next time
		' it is shown.
		e.Cancel = True									'閉じずに
		Me.Visible = False								'フォームを非表示にする

	End Sub

#End Region

#Region "　メニュー処理"

	'メニューが選択されたとき
	Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click

		'変更記録がある場合
		If t_count > 0 Then

			'警告を表示する
			If inf_100(10) = 0 Then Return

			' inf_100 returning 0 leaves everything unchanged. Otherwise the change count is
			' cleared before the records are dropped.
			t_count = 0
		End If

		counter = 0							'データ数を0にする
		current = 0							'カレントを0にする
		cur_name = ""						'ファイル名を消す
		cur_path = ""						'ファイルパスを消す
		Me.Visible = False					'フォームを非表示にする

	End Sub

	'メニューが選択されたとき
	Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click

		'変更記録がある場合
		If t_count > 0 Then

			'警告を表示する
			If inf_100(10) = 0 Then Return
		End If

		' If read_data fails, cur_path, cur_name and cur_dir keep their previous values, because
		' they are set only after it succeeds.
		OpenFileDialog1.InitialDirectory = cur_dir		'初期表示するフォルダ

		'[ファイルを開く]ダイアログを表示する
		If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Return

		'本体ファイルを読み込む
		If read_data(OpenFileDialog1.FileName) < 1 Then Return

		cur_path = OpenFileDialog1.FileName					'ファイルパス
		cur_name = Path.GetFileNameWithoutExtension(cur_path)	'ファイル名
		cur_dir = Path.GetDirectoryName(cur_path)			'カレントフォルダ

		put_recent_file()									'履歴に追加する
		Me.Text = frm_caption()								'画面に表示するタイトル設定
		frmMain.Text = job_name + "（追加） - " + cur_name

		title_set()											'題名を設定する

		' counter is used as read_data left it, so the last record is shown.
		current = counter									'最後のデータを表示する

		'データを読み込む
        If do_read(current) = 0 Then Return
        show_dat()
        set_ctr()             '入力できるコントロールを設定する
        show_res()            '結果を表示する
        set_stat()            'タイトルなど場所を設定

	End Sub

	'メニューが選択されたとき
	Private Sub mnuName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click

		Dim n As Integer = 0

		'メニューはどちらが選択されたかを区別
		If sender.Text = "旧版の形式で保存(&L)..." Then n = 1

		'入力値をデータに移す
		get_val()
		' The on-screen values are stored before the file is written, so the written file includes
		' unsaved edits.
		do_write(current)					'結果をデータに移す

		SaveFileDialog1.InitialDirectory = cur_dir	'初期表示するフォルダ

		'「名前を付けて保存」ダイアログを表示する
		If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

		write_data(SaveFileDialog1.FileName, n)			'ファイルに書き込む
		cur_path = SaveFileDialog1.FileName				'ファイルパス
		cur_name = Path.GetFileNameWithoutExtension(cur_path)	'ファイル名
		cur_dir = Path.GetDirectoryName(cur_path)		'カレントフォルダ

		put_recent_file()									'履歴に追加する
		Me.Text = frm_caption()							'画面のタイトル設定

	End Sub

	'メニューが選択されたとき
	Private Sub mnuPdf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPdf.Click

		'試用モードのとき
		If bTrial = True Then
			' Trial mode blocks PDF output before any dialog is shown.
			err_100(99, 1)
			Exit Sub
		End If

		'フォルダが指定されている場合
		If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)

		'[ファイルを保存]ダイアログを表示する
		If SaveFileDialog2.ShowDialog() <> DialogResult.OK Then Exit Sub

		PdfFileName = SaveFileDialog2.FileName			'ファイル名

		'再計算する
		do_calc()
		beam_pdf()

	End Sub

	'メニューが選択されたとき
	Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click

		'ファイル名が指定されていない場合
		If cur_name = "" Then
			' With no file name yet, the save becomes Save As.
			mnuName_Click(sender, e)
			Exit Sub
		End If

		'入力値をデータに移す
		get_val()
		do_write(current)

		' For a zip target, the data is written to FilTmp first, and the zip at cur_path is then
		' overwritten under cur_name.
		If QueryZip(cur_path) = False Then

			'ファイルに書き込む
			write_data(cur_path, 0)
		Else

			'テンポラリファイルに書き込む
			write_data(FilTmp, 0)

			'ZIPファイルに書き込む
			Dim dlg As New frmWriteZip
			dlg.OverwriteZipFile(cur_path, cur_name)
			dlg.Dispose()
		End If

	End Sub

	'メニューが選択されたとき
	Private Sub mnuOpenZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click

		'変更記録がある場合
		If t_count > 0 Then

			'警告を表示する
			If inf_100(10) = 0 Then Return

		End If

		' nStat > 0 means a file was chosen and its contents were placed in FilTmp.
		Dim dlg As New frmReadZip

		'圧縮して保存する本体ファイルを読み込む
		dlg.OpenZipFile()

		'ファイルを指定した場合
		If dlg.nStat > 0 Then

			'本体ファイルを読み込む
			If read_data(FilTmp) > 0 Then

				' cur_path is the zip itself, while the name comes from the file inside it.
				cur_path = dlg.strZip					'ファイルパス
				cur_name = Path.GetFileNameWithoutExtension(dlg.strFile)	'ファイル名
				cur_dir = Path.GetDirectoryName(cur_path)		'カレントフォルダ

				put_recent_file()								'履歴に追加する
				Me.Text = frm_caption()							'画面に表示するタイトル設定
				frmMain.Text = job_name + "（追加） - " + cur_name

				title_set()										'題名を設定する

				current = counter								'最後のデータを表示する

				'データを読み込む
                If do_read(current) > 0 Then
                show_dat()
                set_ctr()             '入力できるコントロールを設定する
                show_res()            '結果を表示する
                set_stat()            'タイトルなど場所を設定
                End If

			End If

			' The temporary file is deleted whenever a file was chosen, even if reading it failed.
			File.Delete(FilTmp)

		End If

		dlg.Dispose()

	End Sub

	'メニューが選択されたとき
	Private Sub mnuSaveZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click

		'入力値をデータに移す
		get_val()
		' The temporary file is written before the dialog opens, so the zip receives the current
		' data.
		do_write(current)

		'テンポラリファイルに書き込む
		write_data(FilTmp, 0)

		Dim dlg As New frmWriteZip

		'圧縮して保存する本体ファイルを読み込む
		dlg.SaveZipFile()

		'ファイルを指定した場合
		If dlg.nStat > 0 Then

			' The path and name change only when the user chose a target.
			cur_path = dlg.strZip					'ファイルパス
			cur_name = Path.GetFileNameWithoutExtension(dlg.strFile)	'ファイル名
			cur_dir = Path.GetDirectoryName(cur_path)	'カレントフォルダ

			put_recent_file()									'履歴に追加する
			Me.Text = frm_caption()								'画面に表示するタイトル設定

		End If

		dlg.Dispose()

	End Sub

	'メニューが選択されたとき
	Private Sub mnuExpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExpXML.Click

		'データがない場合
		If counter = 0 Then
			' Export is refused when there are no records.
			err_100(12, 0)
			Exit Sub
		End If

		If load_exp_xml() < 1 Then Exit Sub		'XMLファイル名を指定する

		Call beam_190()							'XMLファイルに書き込む

	End Sub

	'メニューが選択されたとき
	Private Sub mnuImpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpXML.Click

		'変更記録がある場合
		If t_count > 0 Then

			'警告を表示する
			If inf_100(10) = 0 Then Return
		End If

		'フォルダが指定されている場合
		If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)

		'[ファイルを開く]ダイアログを表示する
		If OpenFileDialog2.ShowDialog() <> DialogResult.OK Then Exit Sub

		XmlFileName = OpenFileDialog2.FileName				'ファイル名

		' beam_200 returns the number of records imported, and a value below 1 leaves the form
		' unchanged.
		Dim n As Integer = beam_200()						'XMLファイルを読み込む
		If n < 1 Then Exit Sub

		counter = n											'データ数を記録する
		' The file name is cleared so that the next plain save turns into Save As.
		cur_name = ""										'ファイル名を消す
		Me.Text = frm_caption()								'画面に表示するタイトル設定
		title_set()											'題名を設定する

		current = counter									'最後のデータを表示する

		'データを読み込む
        If do_read(current) = 0 Then Return
        show_dat()
        set_ctr()             '入力できるコントロールを設定する
        show_res()            '結果を表示する
        set_stat()            'タイトルなど場所を設定

	End Sub

	'メニューが選択されたとき
	Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

		'試用モードのとき
		If bTrial = True Then
			err_100(99, 1)
			Exit Sub
		End If

		'[印刷]設定ダイアログを初期化する
		PrintDialog1.PrinterSettings = New Printing.PrinterSettings

		'[印刷]設定ダイアログを表示する
		If PrintDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

		'再計算する
		do_calc()

		' Both counters must be nonzero, or PrintPage does nothing. Print raises PrintPage once
		' per page.
		pr_page_count = 1							'最初のページ
		pr_data_count = 1

		PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
		PrintDocument1.DocumentName = cur_name
		PrintDocument1.Print()

	End Sub

	'メニューが選択されたとき
	Private Sub mnuPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreview.Click

		Dim dlg As New frmPreview

		'再計算する
		do_calc()

		' The counters are reset before the preview control renders the document. Confirming the
		' preview then prints through mnuPrint_Click, which checks trial mode, recalculates and
		' resets the counters again.
		pr_page_count = 1							'最初のページ
		pr_data_count = 1

		PrintDocument1.DocumentName = cur_name		'印刷時のタイトル
		dlg.PrintPreviewControl1.Document = PrintDocument1

		'[印刷プレビュー]画面を表示する
		If dlg.ShowDialog() <> DialogResult.OK Then
			dlg.Dispose()
			Exit Sub
		End If
		dlg.Dispose()

		mnuPrint_Click(sender, e)					'印刷する

	End Sub

	'メニューが選択された時
	Private Sub mnuDataPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click

		' job_flg is set to -1 before the dialog, which reports print (1) or preview through it.
		' pr_some_data stays 1 only while that job runs.
		job_flg = -1
		Dim n As Integer = load_print_data()		'枚数の入力ダイアログを表示する
		If n > 0 Then
			pr_some_data = 1
			If job_flg = 1 Then
				mnuPrint_Click(sender, e)				'印刷する
			Else
				mnuPreview_Click(sender, e)				'印刷プレビューする
			End If
		End If
		pr_some_data = 0

	End Sub

	'メニューが選択された時
	Private Sub mnuPrnset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click

		load_prn_style()				'印刷項目ダイアログを表示する

	End Sub

	'メニューが選択されたとき
	Private Sub mnuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClose.Click

		Me.Visible = False				'フォームを非表示にする

	End Sub

	'メニューが選択されたとき
	Private Sub mnuEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEnd.Click

		frmMain.Close()					'システムを終了する

	End Sub

	'メニューが選択されたとき
	Private Sub mnuBefore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBefore.Click

		show_before()					'前のデータを表示する

	End Sub

	'メニューが選択されたとき
	Private Sub mnuNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNext.Click

		show_next()						'次のデータを表示する

	End Sub

	'メニューが選択されたとき
	Private Sub mnuReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReturn.Click

		'データを読み込む
        If do_read(current) = 0 Then Return
        show_dat()
        set_ctr()             '入力できるコントロールを設定する
        show_res()            '結果を表示する

	End Sub

	'メニューが選択されたとき
	Private Sub mnuErase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuErase.Click

		'データが一つの時
		If counter = 1 Then

			'終了してよいかどうかの警告を表示する
			If inf_100(3) = 1 Then
				' After confirmation the last record is dropped and the form hides.
				counter = 0				'データを記録しない
				current = 0
				Me.Close()				'フォームを閉じる
			End If
			Exit Sub
		End If

		'警告を表示する
		If inf_100(6) <> 1 Then Exit Sub

		'１つのデータを消去する
		If delete_data(current) < 1 Then Return

		' The position is clamped to the new count. For example, deleting record 5 of 5 leaves
		' current at 4.
		counter = counter - 1			'データ数を減らす

		'カレントをデータ数合わせる
		If current > counter Then current = counter

		mnuReturn_Click(sender, e)		'データを再表示する
		set_stat()						'タイトルなど場所を設定
		title_set()

	End Sub

	'メニューが選択されたとき
	Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click

		' load_delete hands back the remaining record count through job_flg, which becomes
		' counter.
		job_flg = -1
		Dim n As Integer = load_delete()
		If n < 1 Then Exit Sub				'削除するデータを確認する

		counter = job_flg					'データ数を記録する
		current = counter					'最後のデータを表示する

		'データを読み込む
		If do_read(current) < 1 Then Exit Sub
		show_dat()
		show_res()
		set_ctr()
		set_stat()			'タイトルなど場所を設定
		title_set()

	End Sub

	'メニューが選択された時
	Private Sub mnuSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSort.Click

		job_flg = -1					'入り組みの初期値

		' Sorting keeps counter and then shows the last record.
		Dim n As Integer = load_sort()	'入り組みダイアログを表示する
		If n < 1 Then Exit Sub

		current = counter				'最後のデータを表示する

		'データを読み込む
		If do_read(current) < 1 Then Exit Sub
		show_dat()
		show_res()
		set_ctr()
		set_stat()			'タイトルなど場所を設定
		title_set()

	End Sub

	'メニューが選択されたとき
	Private Sub mnuAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAdd.Click

		frmMain.Activate()					'一覧表フォームをアクティブにする

	End Sub

	'メニューが選択されたとき
	Private Sub mnuCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalc.Click

		do_calc()							'再計算する

	End Sub

	'メニューが選択されたとき
	Private Sub mnuContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuContents.Click

		'ヘルプファイル名が設定されている時
		If help_file <> "" Then
			System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
		End If

	End Sub

	'メニューが選択されたとき
	Private Sub mnuSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSearch.Click

		'ヘルプファイル名が設定されている時
		If help_file <> "" Then
			System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
		End If

	End Sub

#End Region

#Region "　ツールバー"

	'ボタンが押されたとき
	Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

		'押されたボタンにより
		Select Case ToolBar1.Buttons.IndexOf(e.Button)

			' The buttons map by position: 0 opens, 1 saves, 2 prints and 3 previews.
			Case 0									'[ファイルを開く]ボタン
				mnuOpen_Click(sender, e)
			Case 1									'[上書き保存]ボタン
				mnuSave_Click(sender, e)
			Case 2									'[印刷]ボタン
				mnuPrint_Click(sender, e)
			Case 3									'[印刷プレビュー]ボタン
				mnuPreview_Click(sender, e)

		End Select

	End Sub

	'ボタンが押されたとき
	Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

		'押されたボタンにより
		Select Case ToolBar2.Buttons.IndexOf(e.Button)

			' Button 0 activates the list form, and buttons 1 and 2 step backward and forward.
			Case 0									'[一覧表に追加]ボタン
				mnuAdd_Click(sender, e)
			Case 1									'[一つ前のデータを表示]ボタン
				mnuBefore_Click(sender, e)
			Case 2									'[一つ後のデータを表示]ボタン
				mnuNext_Click(sender, e)

		End Select

	End Sub

#End Region

#Region "　題名"

	'コンボボックスのドロップダウンボタンが押された時
	Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown

		cur_title = cboTitle.Text			'現在の文字

	End Sub

	'マウスホイールの値が変わった時
	Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel

		' Marking the wheel event handled stops the wheel from changing the selection, which would
		' otherwise switch records.
		If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
			DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
		End If
		err_100(98, 0)						'マウスホイールの使用を禁止する

	End Sub

	'コンボボックスの選択を変えたとき
	Private Sub cboTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged

		Dim n As Integer

		'値を設定中の場合
		If frm_act = 1 Then Exit Sub

		' Passing 1 keeps the title from cur_title, which follows the shown case, because
		' by now cboTitle.Text already shows the newly picked entry, and saving it would give the
		' current record the wrong title.
		get_val(1)						'題名以外の入力値をデータに移す
		' If storing fails, the selection is put back under frm_act so that this handler does not
		' run again.
		If do_write(current) <= 0 Then
			frm_act = 1
			cboTitle.SelectedIndex = current - 1
			frm_act = 0
			Exit Sub
		End If

		' The list is 0-based and records are 1-based, so index 2 means record 3.
		n = cboTitle.SelectedIndex + 1							'カレントを求める

		' If the load fails, the selection is returned to the record still in the arrays.
		If do_read(n) < 1 Then
			cboTitle.SelectedIndex = current - 1					'失敗した場合は元に戻す
			Exit Sub
		End If

		current = n								'カレント番号
		show_dat()
		set_ctr()
		show_res()								'結果を表示する
		set_stat()

	End Sub

	'計算ボタンが押されたとき
	Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs)

		mnuCalc_Click(sender, e)				'再計算する

	End Sub

#End Region

#Region "　印刷処理"

	'ページを印刷するイベント
	Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

		'印刷する内容がない時
		If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

		'最初のページの時
		If pr_page_count = 1 Then

			'印刷するときの基本設定をする
			pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)

			'設定できなかった時
			If pr_xn = 0 Or pr_yn = 0 Then
				' If pr_init leaves either pr_xn or pr_yn at zero, the job stops on the first page
				' with nothing more to print.
				pr_page_count = 0
				pr_data_count = 0
				e.HasMorePages = False
				Exit Sub
			End If
		End If

		'実際の計算書を印刷する
		pr_data_count = beam_180(e.Graphics)

		'もう印刷するものがない時
		If pr_data_count = 0 Then
			pr_page_count = 0
			e.HasMorePages = False
		Else
			pr_page_count = pr_page_count + 1
			max_page = max_page + 1
			e.HasMorePages = True
		End If

	End Sub

#End Region

#Region "　計算書"

	'計算ボタンが押されたとき
	Private Sub btnCalc_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click

		mnuCalc_Click(sender, e)				'再計算する

	End Sub

	'一覧の幅や使用度が変更された
	Private Sub ChkBar1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBar1.CheckedChanged, chkBar2.CheckedChanged, chkBar3.CheckedChanged

		'入力できるコントロールを設定する
		set_ctr()

	End Sub

	'メッシュが変わったとき
	Private Sub cboMesh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMesh.SelectedIndexChanged

		' The mesh choice decides whether txtDatf17 is enabled.
		set_ctr()							'入力できるコントロールを設定する

	End Sub

	'リンクが選択されたとき
	Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked

		' kei_mat is the same array passed to do_read and do_write, so choices made here are
		' stored with the record on its next write.
		load_mat1(kei_mat)					'合成別の計算に使用可能な鋼種を設定する

	End Sub

#End Region

End Class
