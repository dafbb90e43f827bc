' Keeps a set of calculation cases in a work file and edits them one at a time through this form.
' get_val copies the controls into the shared arrays datf, dati1, dati2 and title, and do_write
' stores them as case current. do_read loads a case back, and show_dat, set_ctr and show_res push
' it to the screen. Navigation, title picking and most menu commands first save the shown case,
' then read another, and move current (1-based, up to counter) only when both steps succeed. While
' frm_act is 1 during programmatic control changes, the cboTitle selection handler ignores them.
Option Strict Off
Option Explicit On
Partial Public Class frmBase0
#Region "基礎（縦棒）"

	''' <summary>
	''' Only when the write returns a positive value does this show results, raise t_count, redraw
	''' and return 1. Otherwise it returns 0 and the screen is left as it was. A nonzero t_count
	''' makes new, open and import ask through inf_100(10) before they go on. The print and PDF
	''' commands call this and ignore the result.
	''' </summary>
	Private Function do_calc() As Integer
		'計算実行
		
		'計算

        get_val(0)

		'計算書き込み
		
		If do_write(current) > 0 Then
			'表示
			
			show_res()
			t_count += 1
            update_draw()
			do_calc = 1
		Else
			do_calc = 0
		End If
		
	End Function
	
	
	''' <summary>
	''' Loads case n (1-based, like current) into the shared arrays. Every caller treats a result
	''' above zero as success and changes current or the controls only then.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer
		'データ読み込み
		
		do_read = base_c_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n)

		
	End Function
	
    ''' <summary>
    ''' Stores the shared arrays as case n, passing 0 as the last argument. A positive result is
    ''' success, and navigation needs it before it reads another case.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        'データ書き込み

        do_write = base_c_170(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n, 0)


    End Function
	
	''' <summary>
	''' txtDatf0 goes to datf(0), and from here on txtDatfK goes to datf(K+1). datf(1) is not
	''' assigned here, so it keeps the value from the last do_read. show_dat uses the same layout,
	''' so a value survives the round trip.
	''' </summary>
	Private Sub get_val(Optional ByVal nStat As Integer = 0)
		'データの読み込み
		
		datf(0) = str_to_float(txtDatf0.Text)
		datf(2) = str_to_float(txtDatf1.Text)
		datf(3) = str_to_float(txtDatf2.Text)
		datf(4) = str_to_float(txtDatf3.Text)
		datf(5) = str_to_float(txtDatf4.Text)
		datf(6) = str_to_float(txtDatf5.Text)
		datf(7) = str_to_float(txtDatf6.Text)
		datf(8) = str_to_float(txtDatf7.Text)
		datf(9) = str_to_float(txtDatf8.Text)
		datf(10) = str_to_float(txtDatf9.Text)
		datf(11) = str_to_float(txtDatf10.Text)
		datf(12) = str_to_float(txtDatf11.Text)
		datf(13) = str_to_float(txtDatf12.Text)
		datf(14) = str_to_float(txtDatf13.Text)
		datf(15) = str_to_float(txtDatf14.Text)
		datf(16) = str_to_float(txtDatf15.Text)
		datf(17) = str_to_float(txtDatf16.Text)
		datf(18) = str_to_float(txtDatf17.Text)
		datf(19) = str_to_float(txtDatf18.Text)
        ' The combo text is parsed as a number, so a typed value that is not in the list is also
        ' accepted.
        datf(20) = str_to_float(cboFc.Text)
        datf(21) = str_to_float(cboGamma.Text)
		
		dati1(0) = txtDati0.Value
		dati1(1) = txtDati1.Value
		
		' The raw SelectedIndex is stored, and it is -1 when nothing is selected. show_dat writes
		' these indices straight back.
		dati2(1) = cboBar0.SelectedIndex
		dati2(2) = cboBar1.SelectedIndex
		dati2(3) = bool_to_int(chkHenshin.Checked)
		dati2(5) = bool_to_int(chkXY.Checked)
		dati2(6) = bool_to_int(chkHook.Checked)
		dati2(7) = bool_to_int(chkWeight1.Checked)
		dati2(8) = bool_to_int(chkWeight2.Checked)
		dati2(12) = bool_to_int(chkFuchaku.Checked)
		
		dati2(9) = cboXY.SelectedIndex
		' With chkXY checked, the second bar index is forced to equal the first. set_ctr disables
		' cboBar1 in that state to match.
		If dati2(5) > 0 Then
			dati2(2) = dati2(1)
		End If
		
		' This stores the style code from get_base_style, not the list index. show_dat maps the
		' code back to an index.
		dati2(4) = get_base_style(cboPile.SelectedIndex)
		
		' nStat = 1 comes from cboTitle_SelectedIndexChanged. By then the box already shows the
		' newly picked title, so cur_title, the shown case's title, is written to the case left.
		If nStat = 0 Then
			title = cboTitle.Text
			cur_title = title
		Else
			title = cur_title
		End If
		
		' frm_act is raised while the item text is replaced so that any SelectedIndexChanged this
		' raises returns at once.
		frm_act = 1
		' When current is 0 or past the list, current - 1 is out of range and the exception is
		' swallowed, leaving the list unchanged.
		Try 
			cboTitle.Items.Item(current - 1) = title
        Catch e As Exception

        End Try
		frm_act = 0
		
	End Sub
	
	''' <summary>
	''' Enables the inputs by chkHenshin and the style code. Example: checked with style 2 enables
	''' txtDatf13 to 16, txtDatf3 and txtDatf5. Style 1 or 3 enables only txtDatf13, txtDatf14 and
	''' txtDatf3. Style 0 disables all of them.
	''' </summary>
	Private Sub set_ctr()
		'コントロールの使用状態を設定する
		
		Dim b As Boolean
		Dim nStyle As Integer
		
		nStyle = get_base_style(cboPile.SelectedIndex)
		
		If Not chkHenshin.Checked Or nStyle = 0 Then
			b = False
		Else
			b = True
		End If
		
		' dati2(3)=0:不成 / 1:成り
		txtDatf13.Enabled = b
		txtDatf14.Enabled = b
		
		' This only narrows b, so txtDatf15 and txtDatf16 are never enabled while txtDatf13 and
		' txtDatf14 are disabled.
		If b = True AndAlso (nStyle = 1 Or nStyle = 3) Then
			b = False
		End If
		
		' dati2(4)=0:縁杭 / 1:角杭 /2:縁杭 Y方向曲げ有り
		txtDatf15.Enabled = b
		txtDatf16.Enabled = b
		
		' Each label follows the enabled state of its text box.
		lblDatf13.Enabled = txtDatf13.Enabled
		lblDatf14.Enabled = txtDatf14.Enabled
		lblDatf15.Enabled = txtDatf15.Enabled
		lblDatf16.Enabled = txtDatf16.Enabled
		
		If nStyle = 0 Then
			b = False
		Else
			b = True
		End If
		txtDatf3.Enabled = b
		
		' txtDatf5 needs a style other than 0, 1 and 3, which is stricter than txtDatf3's rule of
		' any nonzero style.
		If nStyle = 0 Or nStyle = 1 Or nStyle = 3 Then
			b = False
		Else
			b = True
		End If
		txtDatf5.Enabled = b
		
		lblDatf3.Enabled = txtDatf3.Enabled
		lblDatf5.Enabled = txtDatf5.Enabled
		
		cboBar1.Enabled = Not chkXY.Checked
		
	End Sub
	
	''' <summary>
	''' Shows, for example, "3 / 5". Both step commands are enabled first, then previous is turned
	''' off at case 1 and next at case counter, so with a single case both are off.
	''' </summary>
	Private Sub set_stat()
		'集計ファイルのカレントの局面を表示
       
		lblCount.Text = current & " / " & counter
		
		ToolBar2.Buttons.Item(1).Enabled = True
		ToolBar2.Buttons.Item(2).Enabled = True
		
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
		
		' frm_caption is recomputed here so the title bar follows any change of name or position.
		Me.Text = frm_caption()
		
	End Sub
	
	''' <summary>
	''' This has no bounds check of its own and relies on set_stat having disabled previous at case
	''' 1. current moves only after both the write and the read succeed.
	''' </summary>
	Private Sub show_before()
		'前のデータを表示
        'データの更新をおこないます
		
		Call get_val(0)
		
		If do_write(current) > 0 Then
			' A failed read leaves the arrays possibly overwritten but the controls and current
			' unchanged.
			If do_read(current - 1) > 0 Then
				'データのセット
				
				show_dat()
				
				'コントロールの使用状態の設定
				
				set_ctr()
				
				'結果の表示
				
				show_res()
				
				'１局面戻す
				
				current -= 1
				
				'表示
				set_stat()
				
                update_draw()
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Mirrors show_before. It relies on set_stat disabling next at case counter.
	''' </summary>
	Private Sub show_next()
		'次のデータを表示
        'データの更新をおこないます
		
		get_val(0)
		
		If do_write(current) > 0 Then
			If do_read(current + 1) > 0 Then
				'データのセット
				
				show_dat()
				
				'コントロールの使用状態の設定
				
				set_ctr()
				
				'結果の表示
				
				show_res()
				
				'１局面進める
				
				current += 1
				
				'表示
				set_stat()
				
                update_draw()
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' frm_act stays 1 throughout, because setting cboTitle.Text and the combo indices would
	''' otherwise re-enter the title handler and the other control events.
	''' </summary>
	Private Sub show_dat()
		'データを表示
		
		frm_act = 1
		
		txtDatf0.Text = float_to_str(datf(0), 0)
		txtDatf1.Text = float_to_str(datf(2), 0)
		txtDatf2.Text = float_to_str(datf(3), 0)
		txtDatf3.Text = float_to_str(datf(4), 0)
		txtDatf4.Text = float_to_str(datf(5), 0)
		txtDatf5.Text = float_to_str(datf(6), 0)
		txtDatf6.Text = float_to_str(datf(7), 0)
		txtDatf7.Text = float_to_str(datf(8), 0)
		txtDatf8.Text = float_to_str(datf(9), 0)
		txtDatf9.Text = float_to_str(datf(10), 0)
		txtDatf10.Text = float_to_str(datf(11), 0)
		txtDatf11.Text = float_to_str(datf(12), 0)
		txtDatf12.Text = float_to_str(datf(13), 0)
		txtDatf13.Text = float_to_str(datf(14), 0)
		txtDatf14.Text = float_to_str(datf(15), 0)
		txtDatf15.Text = float_to_str(datf(16), 0)
		txtDatf16.Text = float_to_str(datf(17), 0)
		txtDatf17.Text = float_to_str(datf(18), 0)
		txtDatf18.Text = float_to_str(datf(19), 0)
        cboFc.Text = float_to_str(datf(20), 0)
        cboGamma.Text = float_to_str(datf(21), 0)
		
		txtDati0.Value = dati1(0)
		txtDati1.Value = dati1(1)
		
		cboBar0.SelectedIndex = dati2(1)
		cboBar1.SelectedIndex = dati2(2)
		chkHenshin.Checked = int_to_bool(dati2(3))
		chkXY.Checked = int_to_bool(dati2(5))
		chkHook.Checked = int_to_bool(dati2(6))
		chkWeight1.Checked = int_to_bool(dati2(7))
		chkWeight2.Checked = int_to_bool(dati2(8))
		chkFuchaku.Checked = int_to_bool(dati2(12))
		cboXY.SelectedIndex = dati2(9)
		
		' Style codes 0 to 8 select the same index, 10 selects index 9, and any other code selects
		' 10. For example, code 10 gives index 9 and code 9 gives index 10.
		If dati2(4) <= 8 Then
			cboPile.SelectedIndex = CInt(dati2(4))
		ElseIf dati2(4) = 10 Then 
			cboPile.SelectedIndex = 9
		Else
			cboPile.SelectedIndex = 10
		End If
		
		cboTitle.Text = title
		' cur_title is set to the loaded title so that a later title pick saves this case under
		' its own name.
		cur_title = title
		
		frm_act = 0
		
	End Sub
	
	''' <summary>
	''' base_c_dsp fills ip with 36 flags (indices 0 to 35), and the label texts are taken from
	''' m_dsp after the call. A flag of zero shows black and any other value shows red.
	''' </summary>
	Private Sub show_res()
		'数値計算結果を表示
		
		Dim ip(35) As Integer
		Dim i As Integer
		
        base_c_dsp(datf, dati2, resf, resi, ls, ip, 35)
		
		For i = 0 To 35
			
			lblResf(i).Text = m_dsp(i)
			
			If ip(i) = 0 Then
				lblResf(i).ForeColor = System.Drawing.Color.Black
			Else
				lblResf(i).ForeColor = System.Drawing.Color.Red
			End If
			
		Next 
		
		'LabelTauA1 添え筋用
		'LabelTauA2 はりの計算
		
		If dati2(12) = 0 Then
			' The symbols follow chkFuchaku through dati2(12), so show_res must run after the
			' arrays hold the case being shown.
			LabelTauA1.Text = "τa1"
			LabelTauA2.Text = "τa1"
			LabelFa1.Text = "fa"
			LabelFa2.Text = "fa"
		Else
			LabelTauA1.Text = "τa2"
			LabelTauA2.Text = "τa2"
			LabelFa1.Text = "0.8fa"
			LabelFa2.Text = "0.8fa"
		End If
		
	End Sub
	
	''' <summary>
	''' Paints picShape white through a temporary Graphics object that is disposed at once. Nothing
	''' painted this way persists, so update_draw follows it with Refresh.
	''' </summary>
	Private Sub pic_clear()
		
		Dim g As System.Drawing.Graphics
		
        g = picShape.CreateGraphics
		g.Clear(System.Drawing.Color.White)
		g.Dispose()
		
	End Sub
	
    Private Sub update_draw()
        pic_clear()
        picShape.Refresh()

    End Sub
	
	''' <summary>
	''' Rebuilds the title list from the binary work file FilWrk, opened read-only as file number 1,
	''' so no other file may hold number 1 at that moment. Case i is read at byte (i - 1) * datsize
	''' + 1: with datsize 500, case 3 starts at 1001.
	''' </summary>
	Private Sub title_set()
		'Titleのセット
        '形状図の更新をおこないません
		
		Dim s As String
		Dim i As Integer
		Dim s_old As String
		
		frm_act = 1
		
		s_old = cboTitle.Text
		cboTitle.Items.Clear()
		
		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
		
		For i = 1 To counter
			title_fil(s, 1, (i - 1) * datsize + 1)
			cboTitle.Items.Add((s))
		Next 
		FileClose(1)
		
		' Clear empties the edit text, so the text saved before the loop is put back. frm_act
		' keeps the title handler quiet meanwhile.
		cboTitle.Text = s_old
		
		frm_act = 0
		
	End Sub
	
#Region "フォームイベント"
	
	
	Private Sub frmUpdate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '初期設定
		
		load0 = 1
		Dim i As Integer
		
		Me.Text = frm_caption
		Me.Left = cur_left
		Me.Top = cur_top + 30
		
		OpenFileDialog1.InitialDirectory = cur_dir
		SaveFileDialog1.InitialDirectory = cur_dir
		OpenFileDialog1.Filter = get_ext_name()
		OpenFileDialog1.FilterIndex = 1
		
		SaveFileDialog1.Filter = get_ext_name()
		SaveFileDialog1.FilterIndex = 1
		
		OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|" & "すべてのファイル(*.*)|*.*"
		OpenFileDialog2.FilterIndex = 1
		
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
		SaveFileDialog2.FilterIndex = 1

		
		ShowInTaskbar = bTaskBar
		
		' show_res indexes lblResf from 0 to 35, so all 36 slots must be filled here before any
		' result is shown.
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
		lblResf(32) = lblResf32
		lblResf(33) = lblResf33
		lblResf(34) = lblResf34
		lblResf(35) = lblResf35
		
		For i = 0 To 35
			lblResf(i).Text = ""
		Next 
		
		Me.ToolTip1.SetToolTip(Me.lblDatf1,  "長期軸力")
		Me.ToolTip1.SetToolTip(Me.lblDatf2,  "地震時の軸力")
		Me.ToolTip1.SetToolTip(Me.lblDatf3,  "X方向の杭間隔")
		Me.ToolTip1.SetToolTip(Me.lblDatf4,  "X方向の杭のヘリアキ")
		Me.ToolTip1.SetToolTip(Me.lblDatf5,  "Y方向の杭間隔")
		Me.ToolTip1.SetToolTip(Me.lblDatf6,  "Y方向の杭のヘリアキ")
		Me.ToolTip1.SetToolTip(Me.lblDatf7,  "柱のX方向辺長")
		Me.ToolTip1.SetToolTip(Me.lblDatf8,  "柱のY方向辺長")
		Me.ToolTip1.SetToolTip(Me.lblDatf9,  "基礎スラブの基端のせい")
		Me.ToolTip1.SetToolTip(Me.lblDatf10,  "基礎スラブの先端のせい")
		Me.ToolTip1.SetToolTip(Me.lblDatf11,  "コンクリート縁から引張鉄筋重心までの距離")
		Me.ToolTip1.SetToolTip(Me.lblDatf12,  "基礎スラブの根入れ長")
		Me.ToolTip1.SetToolTip(Me.lblDatf13,  "X方向断面に作用する長期の曲げ")
		Me.ToolTip1.SetToolTip(Me.lblDatf14,  "X方向断面に作用する地震時の曲げ")
		Me.ToolTip1.SetToolTip(Me.lblDatf15,  "Y方向断面に作用する長期の曲げ")
		Me.ToolTip1.SetToolTip(Me.lblDatf16,  "Y方向断面に作用する地震時の曲げ")
		Me.ToolTip1.SetToolTip(Me.lblDatf17,  "柱のX方向の偏心距離")
		Me.ToolTip1.SetToolTip(Me.lblDatf18,  "柱のY方向の偏心距離")
		
		' Both bar combos receive the same 11 entries, so a stored dati2(1) or dati2(2) index is
		' valid from 0 to 10.
		For i = 0 To 10
			cboBar0.Items.Add((bar_d_c(i)))
			cboBar1.Items.Add((bar_d_c(i)))
		Next 
		
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"

		picDirX1.Image = ImageList3.Images(0)
		picDirY1.Image = ImageList3.Images(1)
		
		mnuNext.Text = "次のデータを表示(&F)"
		
		mnuNext.Shortcut = System.Windows.Forms.Shortcut.CtrlF
		
		' frm_act is raised so that checking radPic0 while loading triggers no handler work.
		frm_act = 1
		radPic0.Checked = True
		frm_act = 0
		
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
		
		' txtDatf11 is the only input that starts with a value: 80.
		txtDatf11.Text = "80"
		txtDatf12.Text = ""
		txtDatf13.Text = ""
		txtDatf14.Text = ""
		txtDatf15.Text = ""
		txtDatf16.Text = ""
		txtDatf17.Text = ""
		txtDatf18.Text = ""
		
		
	End Sub

    ''' <summary>
    ''' Once mode is 1, later activations return at once. The first activation with current 0 loads
    ''' the last case, and if that read fails the form is closed, which the closing handler turns
    ''' into hiding.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

		
		If mode = 1 Then Exit Sub
		
		mode = 1
		Me.Text = frm_caption
		
		If current = 0 Then
			current = counter
			
			If do_read(current) > 0 Then
				show_dat()
				set_ctr()
				show_res()
                update_draw()
			Else
				Me.Close()
			End If
		End If
		
		set_stat()
		title_set()
		
	End Sub

    Private Sub frmUpdate_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		
		' The close is always cancelled and the form hidden, so the form and its arrays survive.
		' Every Me.Close in this class therefore only hides it.
		eventArgs.Cancel = True
        Me.Visible = False
		
	End Sub
	
#End Region 
	
#Region "コントロールイベント"

    ''' <summary>
    ''' Records the shown title before the list opens. The selection handler's get_val(1) then saves
    ''' the case being left under this title, not under the newly picked one.
    ''' </summary>
    Private Sub cboTitle_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.DropDown
        'SelectedIndexChangedイベントの設定

        cur_title = cboTitle.Text

    End Sub

    Private Sub cboTitle_MouseWheel(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
 
        If TypeOf eventArgs Is System.Windows.Forms.HandledMouseEventArgs Then
            ' Marking the wheel event as handled keeps the wheel from stepping through cases, and
            ' err_100(98, 0) is called instead.
            DirectCast(eventArgs, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub

	Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        '項目の選択

		Dim n As Integer
		
		' This returns when the change came from code, for example from title_set, show_dat or
		' get_val.
		If frm_act = 1 Then Exit Sub
		
		' The case being left is saved first, under its title kept in cur_title.
		get_val(1)
		' If the save fails, the previous entry is reselected under frm_act so that nothing is
		' read.
		If do_write(current) <= 0 Then
			frm_act = 1
			cboTitle.SelectedIndex = current - 1
			frm_act = 0
			Exit Sub
		End If
		
		' A list index is zero-based while cases are 1-based, so index 0 is case 1.
		n = cboTitle.SelectedIndex + 1
		If do_read(n) > 0 Then
			current = n
			
			Call show_dat()
			Call set_ctr()
			Call show_res()
			Call set_stat()
			update_draw()
		Else
			' This reselection runs without frm_act, so the handler runs again, saves the current
			' case and reads it back.
			cboTitle.SelectedIndex = current - 1
		End If
		
	End Sub
	
#End Region 
	
#Region "メニューイベント"

    ''' <summary>
    ''' When there are calculations since the last save, inf_100(10) returning 0 aborts. Setting
    ''' current to 0 is the state that the Activated handler treats as a cue to load the last case.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        '新規プロジェクト

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If

        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""

        Me.Visible = False

    End Sub

    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
		'追加    write_data (mode=1)
		
		If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub
		
		OpenFileDialog1.InitialDirectory = cur_dir
		Dim Result As System.Windows.Forms.DialogResult = OpenFileDialog1.ShowDialog
		If Result = System.Windows.Forms.DialogResult.OK Then
			' On a positive read_data result, the path, name and directory are recorded and the
			' case list is rebuilt. The form then jumps to the last case, counter.
			If read_data(OpenFileDialog1.FileName, 0) > 0 Then
				cur_path = OpenFileDialog1.FileName
				cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
				cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
				frmMain.Text = job_name & "（追加） - " & cur_name
				title_set()
				current = counter
				' The Integer result is tested directly here, so any nonzero value counts as
				' success.
				If do_read(current) Then
					show_dat()
					set_ctr()
					show_res()
					set_stat()
					pic_clear()
					Me.picShape.Refresh()
				End If
			End If
		End If
		
	End Sub

    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
		'名前を付けて保存
		
		Dim mode As Integer
		
		mode = 0
		' The sender's caption picks the old format. base_c_old_file(1) and base_c_old_file(2)
		' bracket that write.
		If eventSender.text = "旧版の形式で保存(&L)..." Then mode = 1
		
		Call get_val(0)
		' The shown case reaches the work file even if the dialog is then cancelled.
		Call do_write(current)
		
		SaveFileDialog1.InitialDirectory = cur_dir
		Dim Result As System.Windows.Forms.DialogResult = SaveFileDialog1.ShowDialog
		If Result = System.Windows.Forms.DialogResult.OK Then
			If mode = 1 Then base_c_old_file(1)
            write_data(SaveFileDialog1.FileName, mode, 2)
			
			cur_path = SaveFileDialog1.FileName
			cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
			cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()

            If mode = 1 Then base_c_old_file(2)
			
            Me.Text = frm_caption()
		End If
		
		
	End Sub

    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        '上書き保存
		
		If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
		Else
			
			Call get_val(0)
			Call do_write(current)
			
            ' A plain path is written directly. A zip path is first written to FilTmp and then
            ' packed into cur_path by frmWriteZip.
            If QueryZip(cur_path) = False Then
                write_data(cur_path, 0, 2)
            Else
                Call write_data(FilTmp, 0, 2)

                Dim frmWriteZipDlg As New frmWriteZip()
                frmWriteZipDlg.OverwriteZipFile(cur_path, cur_name)
                frmWriteZipDlg.Dispose()

            End If
        End If
	End Sub

    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
        '追加（Zip）

        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub

        Dim frmReadZipDlg As New frmReadZip

        ' nStat > 0 means the dialog produced FilTmp to read. cur_path becomes the zip, while
        ' cur_name comes from the file inside it.
        frmReadZipDlg.OpenZipFile()
        If frmReadZipDlg.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                cur_path = frmReadZipDlg.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frmReadZipDlg.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                Call put_recent_file()
                Me.Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name
                Call title_set()
                current = counter
                If do_read(current) Then
                    Call show_dat()
                    Call set_ctr()
                    Call show_res()
                    Call set_stat()
                    pic_clear()
                    Me.picShape.Refresh()
                End If
            End If

            ' FilTmp is deleted whenever the dialog succeeded, whether or not read_data accepted
            ' it.
            System.IO.File.Delete(FilTmp)

        End If

        frmReadZipDlg.Dispose()

    End Sub

    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
        '名前を付けて保存（Zip）

        Call get_val(0)
        Call do_write(current)

        ' FilTmp is written before the dialog opens, so it is written even when the zip dialog is
        ' cancelled.
        Call write_data(FilTmp, 0, 2)

        Dim frmWriteZipDlg As New frmWriteZip()
        frmWriteZipDlg.SaveZipFile()
        If frmWriteZipDlg.nStat > 0 Then
            cur_path = frmWriteZipDlg.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frmWriteZipDlg.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frmWriteZipDlg.Dispose()

    End Sub


	Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
		'XMLファイルのエクスポート
		
		If counter = 0 Then
			Call err_100(12, 0)
		Else
            If load_exp_xml() > 0 Then base_c_190(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
		End If
		
	End Sub

    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        'XMLファイルのインポート

        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        Dim Result As System.Windows.Forms.DialogResult = OpenFileDialog2.ShowDialog
        If Result = System.Windows.Forms.DialogResult.OK Then
            ' XmlFileName is set before base_c_200 runs. A positive result is taken as the new
            ' case count.
            XmlFileName = OpenFileDialog2.FileName
            Dim n As Integer
            n = base_c_200(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
            If n > 0 Then
                counter = n
                ' Clearing cur_name sends the next plain save to the save-as dialog.
                cur_name = ""
                Me.Text = frm_caption()
                title_set()
                current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
        End If
    End Sub

    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
        '計算書の印刷（出力先はPDFファイル）
        'd_pdf を使用

        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        ' The dialog reopens in the folder of the last PDF. PdfFileName is set before do_calc and
        ' base_c_pdf run.
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        Dim Result As System.Windows.Forms.DialogResult = SaveFileDialog2.ShowDialog
        If Result = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName

            Call do_calc()
            Call base_c_pdf()
        End If

    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        '計算書の印刷
        'd_print を使用

        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        ' Fresh settings are used on each call. do_calc and the counter reset run only after OK,
        ' so a cancel writes nothing.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        Dim Result As System.Windows.Forms.DialogResult = PrintDialog1.ShowDialog
        If Result = System.Windows.Forms.DialogResult.OK Then

            Call do_calc()

            pr_page_count = 1
            pr_data_count = 1

            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name

            PrintDocument1.Print()
        End If

    End Sub

    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
        '印刷プレビュー

        Dim frmPreviewDlg As New frmPreview

        ' The calculation runs before the preview. An OK result goes to mnuPrint_Click, which asks
        ' for a printer and calculates again.
        Call do_calc()

        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frmPreviewDlg.PrintPreviewControl1.Document = PrintDocument1
        Dim Result As System.Windows.Forms.DialogResult = frmPreviewDlg.ShowDialog()
        If Result = System.Windows.Forms.DialogResult.OK Then
            Call mnuPrint_Click(eventSender, eventArgs)
        End If
        frmPreviewDlg.Dispose()

    End Sub
	
	Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
		'データの印刷
		
		' s_pdf.bas を使用
		
		job_flg = - 1
		' job_flg is set to -1 before load_print_data. A value of 1 afterwards prints and anything
		' else previews, and pr_some_data is 1 only during that call.
		If load_print_data > 0 Then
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
		Call load_prn_style()
		
	End Sub
	
	Private Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
        '閉じる
        Me.Visible = False

    End Sub

	Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
		'終了
		frmMain.Close()
	End Sub
	
	Private Sub mnuBefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBefore.Click
		'前のデータを表示
		
		Call show_before()
		
	End Sub
	
	Private Sub mnuNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNext.Click
		'次のデータを表示
		
		Call show_next()
		
	End Sub
	
	Private Sub mnuReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReturn.Click
		'データの取消
		
		If do_read(current) > 0 Then
			show_dat()
			set_ctr()
			show_res()
            update_draw()
		End If
		
	End Sub
	
	Private Sub mnuErase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuErase.Click
		'現局面の消去
		
		If counter = 1 Then
			' Erasing the only case resets the counts and hides the form after inf_100(3) returns
			' 1.
			If inf_100(3) = 1 Then
				counter = 0
				current = 0
				Me.Close()
			End If
		Else
			If inf_100(6) = 1 Then
				If delete_data(current) > 0 Then
					counter -= 1
					' This clamps current after the count drops. For example, deleting case 5 of 5
					' leaves both counter and current at 4.
					If current > counter Then current = counter
					Call mnuReturn_Click(eventSender, eventArgs)
					Call set_stat()
					Call title_set()
				End If
			End If
		End If
		
	End Sub
	
	Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
		'データの削除
		
		job_flg = - 1
		
		' job_flg goes in as -1, and its value afterwards becomes the new case count. The form
		' then shows the last case.
		If load_delete > 0 Then
			counter = job_flg
			current = counter
            If do_read(current) > 0 Then
                show_dat()
                show_res()
                set_ctr()
                set_stat()
                title_set()
                update_draw()
            End If
		End If
		
	End Sub
	
	Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
		'データの並び替
		
		job_flg = - 1
		' The count is unchanged by sorting, and the view jumps to the last case.
		If load_sort > 0 Then
			current = counter
            If do_read(current) > 0 Then
                show_dat()
                show_res()
                set_ctr()
                set_stat()
                title_set()
                update_draw()
            End If
		End If
		
	End Sub
	
	Private Sub mnuAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdd.Click
        '計算書

        frmMain.Activate()

    End Sub
	
	Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        '計算実行

        Call do_calc()
		
	End Sub
	
	Private Sub mnuUserMat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUserMat.Click
		'使用者登録
		
		load_mat2()
		
    End Sub

    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
        '目次
        If help_file <> "" Then Call System.Windows.Forms.Help.ShowHelp(Me, (help_file), HelpNavigator.TableOfContents)

    End Sub

    Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
        'キーワード検索

        If help_file <> "" Then Call System.Windows.Forms.Help.ShowHelp(Me, (help_file), HelpNavigator.KeywordIndex)

    End Sub

#End Region

#End Region

End Class
