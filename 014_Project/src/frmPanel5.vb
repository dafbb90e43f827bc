' The form moves design inputs between its controls and the shared arrays datf, dati and title. It
' enables input groups according to the panel type, cboQd and chkQu, and sends menu and toolbar
' commands to file, record, calculation and printing routines. get_val copies controls into the
' arrays before a calculation or a write, and show_dat copies them back after do_read loads a
' record. counter holds the number of stored records and drives which menus set_stat enables.
' While t_count is above zero, closing, New, Open and import first ask through inf_100. Every
' print entry point sets pr_page_count and pr_data_count to 1 before PrintDocument1 raises
' PrintPage.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Imports System.Drawing.Printing
Imports System.Xml
Partial Public Class frmPanel
	Inherits System.Windows.Forms.Form
	
    '入力された値をオブジェクト変数へセット
	Private Sub get_val()
        ' The array slots are not contiguous: txtDatf8 to txtDatf14 go to datf 9, 10, 13, 15, 17,
        ' 19 and 22 (for example txtDatf10 to datf(13)). show_dat uses the same map in reverse, so
        ' the two methods must be changed together.
        datf(0) = str_to_float(txtDatf0.Text)
        datf(1) = str_to_float(txtDatf1.Text)
        datf(2) = str_to_float(txtDatf2.Text)

        datf(3) = str_to_float(txtDatf3.Text)
        datf(4) = str_to_float(txtDatf4.Text)
        datf(5) = str_to_float(txtDatf5.Text)

        datf(6) = str_to_float(txtDatf6.Text)
        datf(7) = str_to_float(txtDatf7.Text)

        datf(9) = str_to_float(txtDatf8.Text)
        datf(10) = str_to_float(txtDatf9.Text)

        datf(13) = str_to_float(txtDatf10.Text)
        datf(15) = str_to_float(txtDatf11.Text)
        datf(17) = str_to_float(txtDatf12.Text)
        datf(19) = str_to_float(txtDatf13.Text)
        datf(22) = str_to_float(txtDatf14.Text)

        ' The Text of cboFc is parsed rather than its SelectedIndex, so whatever text the box
        ' shows is what gets stored.
        datf(23) = str_to_float(cboFc.Text)

        ' The full cboPanel index is stored, while set_ctr reduces it modulo 9. If nothing is
        ' selected this stores -1.
        dati(0) = cboPanel.SelectedIndex

        ' These controls are read through Value, so they hand over numbers directly instead of
        ' going through str_to_float.
        dati(1) = txtDati1.Value
        dati(2) = txtDati2.Value
        dati(3) = txtDati3.Value
        dati(4) = txtDati4.Value
        dati(5) = txtDati5.Value
        dati(6) = txtDati6.Value

        dati(9) = cboBar0.SelectedIndex
        dati(10) = cboBar1.SelectedIndex
        dati(11) = cboBar2.SelectedIndex
        dati(12) = cboBar3.SelectedIndex

        ' Check boxes are stored as integers with bool_to_int, and show_dat turns them back with
        ' int_to_bool. Each slot is independent, so writing dati(18) before dati(17) has no effect
        ' on the result.
        dati(16) = bool_to_int(chkBoth.Checked)
        dati(18) = bool_to_int(chkGamma.Checked)
        dati(17) = bool_to_int(chkQu.Checked)
        dati(19) = cboQd.SelectedIndex
        ' These two boxes are read even when set_ctr has disabled them, so a disabled box still
        ' supplies its last text.
        datf(24) = str_to_float(txtDatf24.Text)
        datf(25) = str_to_float(txtDatf25.Text)

        title = txtTitle.Text

	End Sub
	
    '入力可，不可の設定
	Private Sub set_ctr()
        Dim itype As Short
        Dim bl, a2, a3, a6, a8 As Boolean

        a2 = True
        a3 = True
        a6 = True
        a8 = True

        ' The same type_ind row serves every ninth list entry; for example, index 11 gives row 2.
        ' VB's Mod keeps the sign of the dividend, so an empty selection (-1) gives -1 and the
        ' method returns without changing any control.
        itype = cboPanel.SelectedIndex Mod 9
        If itype < 0 Then
            Exit Sub
        End If
        ' Each of the four type_ind columns switches one input group. A zero disables the group
        ' and any other value leaves it enabled. Judging by the Load tooltips, a2 and a3 cover the
        ' two beams with their spans, and a6 and a8 cover the two columns with their storey
        ' heights.
        If type_ind(itype, 0) = 0 Then
            a2 = False
        End If
        If type_ind(itype, 1) = 0 Then
            a3 = False
        End If
        If type_ind(itype, 2) = 0 Then
            a6 = False
        End If
        If type_ind(itype, 3) = 0 Then
            a8 = False
        End If
        lblDatf0.Enabled = a2
        lblDatf1.Enabled = a2
        lblDatf2.Enabled = a2
        lblDatf10.Enabled = a2
        lblDati01.Enabled = a2
        lblDati1.Enabled = a2
        lblDati2.Enabled = a2
        lblDati3.Enabled = a2
        txtDatf0.Enabled = a2
        txtDatf1.Enabled = a2
        txtDatf2.Enabled = a2
        txtDatf10.Enabled = a2
        txtDati1.Enabled = a2
        txtDati2.Enabled = a2
        txtDati3.Enabled = a2
        cboBar0.Enabled = a2
        cboBar1.Enabled = a2

        lblDatf3.Enabled = a3
        lblDatf4.Enabled = a3
        lblDatf5.Enabled = a3
        lblDatf11.Enabled = a3
        lblDati02.Enabled = a3
        lblDati4.Enabled = a3
        lblDati5.Enabled = a3
        lblDati6.Enabled = a3
        txtDatf3.Enabled = a3
        txtDatf4.Enabled = a3
        txtDatf5.Enabled = a3
        txtDatf11.Enabled = a3
        txtDati4.Enabled = a3
        txtDati5.Enabled = a3
        txtDati6.Enabled = a3
        cboBar2.Enabled = a3
        cboBar3.Enabled = a3

        lblDatf6.Enabled = a6
        lblDatf7.Enabled = a6
        lblDatf12.Enabled = a6
        txtDatf6.Enabled = a6
        txtDatf7.Enabled = a6
        txtDatf12.Enabled = a6

        lblDatf8.Enabled = a8
        lblDatf9.Enabled = a8
        lblDatf13.Enabled = a8
        txtDatf8.Enabled = a8
        txtDatf9.Enabled = a8
        txtDatf13.Enabled = a8

        ' cboQd index 0 enables txtDatf14 (datf(22)), and any other index enables txtDatf24
        ' (datf(24)) instead, so exactly one of the two is ever enabled.
        If cboQd.SelectedIndex = 0 Then
            bl = True
        Else
            bl = False
        End If
        lblDatf14.Enabled = bl
        txtDatf14.Enabled = bl

        lblDatf24.Enabled = Not bl
        txtDatf24.Enabled = Not bl

        ' These assignments come after the panel-type block. The bar-count and bar-size inputs
        ' are enabled only when both cboQd and the panel type allow them.
        txtDati1.Enabled = bl And a2
        txtDati2.Enabled = bl And a2
        txtDati3.Enabled = bl And a2
        txtDati4.Enabled = bl And a3
        txtDati5.Enabled = bl And a3
        txtDati6.Enabled = bl And a3
        ' The labels lblDati01, lblDati02 and lblDati1 to lblDati6 are not touched here, so they
        ' keep the panel-type state. For example, with cboQd at index 1 and a2 True, lblDati1
        ' stays enabled while txtDati1 and cboBar0 are disabled.
        cboBar0.Enabled = bl And a2
        cboBar1.Enabled = bl And a2
        cboBar2.Enabled = bl And a3
        cboBar3.Enabled = bl And a3

        ' This runs again on every chkQu change, so chkBoth and txtDatf25 follow the check box
        ' immediately.
        bl = chkQu.Checked
        chkBoth.Enabled = bl
        lblDatf25.Enabled = bl
        txtDatf25.Enabled = bl


    End Sub
	
	''' <summary>
	''' counter zero means no stored records. cur_name is then cleared, so a later save asks for a
	''' file name. Every record-dependent menu is also disabled.
	''' </summary>
	Private Sub set_stat()
        Dim bl As Boolean

        If counter = 0 Then
            cur_name = ""
            bl = False
        Else
            bl = True
        End If
        lblCount.Text = CStr(counter)
        mnuCopy1.Enabled = bl
        mnuCopy2.Enabled = bl
        mnuSort.Enabled = bl
        mnuUpdate.Enabled = bl
        mnuDelete.Enabled = bl
        mnuPrint.Enabled = bl
        mnuDataPrint.Enabled = bl
        mnuPreview.Enabled = bl
        mnuName.Enabled = bl
        mnuSave.Enabled = bl
        mnuSaveZip.Enabled = bl
        mnuExpXml.Enabled = bl

        mnuNameOld.Enabled = bl
        mnuPdf.Enabled = bl

        ' ToolBar1 buttons 1 to 4 map to Save, Print, Preview and Copy1 in ToolBar1_ButtonClick,
        ' and ToolBar2 button 1 maps to Update. Button 0 of each toolbar is not touched here.
        ToolBar1.Buttons(1).Enabled = bl
        ToolBar1.Buttons(2).Enabled = bl
        ToolBar1.Buttons(3).Enabled = bl
        ToolBar1.Buttons(4).Enabled = bl
        ToolBar2.Buttons(1).Enabled = bl

        Me.Text = frm_caption()

    End Sub
	
	''' <summary>
	''' frm_act = 1 stops cboPanel_SelectedIndexChanged from calling set_ctr while values load, and
	''' callers run set_ctr afterwards. The chkQu and cboQd handlers do not check frm_act, so they
	''' still run set_ctr during loading.
	''' </summary>
	Private Sub show_dat()
		
        frm_act = 1
        txtDatf0.Text = float_to_str(datf(0), 0)
        txtDatf1.Text = float_to_str(datf(1), 0)
        txtDatf2.Text = float_to_str(datf(2), 0)

        txtDatf3.Text = float_to_str(datf(3), 0)
        txtDatf4.Text = float_to_str(datf(4), 0)
        txtDatf5.Text = float_to_str(datf(5), 0)

        txtDatf6.Text = float_to_str(datf(6), 0)
        txtDatf7.Text = float_to_str(datf(7), 0)

        ' This reverses the get_val map, so datf(9) fills txtDatf8 and datf(22) fills txtDatf14.
        txtDatf8.Text = float_to_str(datf(9), 0)
        txtDatf9.Text = float_to_str(datf(10), 0)

        txtDatf10.Text = float_to_str(datf(13), 0)
        txtDatf11.Text = float_to_str(datf(15), 0)
        txtDatf12.Text = float_to_str(datf(17), 0)
        txtDatf13.Text = float_to_str(datf(19), 0)
        txtDatf14.Text = float_to_str(datf(22), 0)

        cboFc.Text = float_to_str(datf(23), 0)

        ' The stored index must be -1 or lie within the item list; any other value makes the
        ' ComboBox throw.
        cboPanel.SelectedIndex = dati(0)

        txtDati1.Value = dati(1)
        txtDati2.Value = dati(2)
        txtDati3.Value = dati(3)
        txtDati4.Value = dati(4)
        txtDati5.Value = dati(5)
        txtDati6.Value = dati(6)

        cboBar0.SelectedIndex = dati(9)
        cboBar1.SelectedIndex = dati(10)
        cboBar2.SelectedIndex = dati(11)
        cboBar3.SelectedIndex = dati(12)

        chkBoth.Checked = int_to_bool(dati(16))
        chkGamma.Checked = int_to_bool(dati(18))
        ' Setting cboQd and chkQu raises their change handlers, which run set_ctr using whatever
        ' values the other controls hold at that moment.
        cboQd.SelectedIndex = dati(19)

        chkQu.Checked = int_to_bool(dati(17))
        txtDatf24.Text = float_to_str(datf(24), 0)
        txtDatf25.Text = float_to_str(datf(25), 0)

        txtTitle.Text = title

        frm_act = 0

    End Sub
	
    '結果の表示
	Private Sub show_res()
        Dim col(MAX_RESF) As Integer
        Dim i As Integer

        ' panel_dsp fills m_dsp with the text for each result and col with a flag per result. The
        ' col array has MAX_RESF+1 slots because VB arrays include their upper bound.
        panel_dsp(datf, dati, resf, col, MAX_RESF)
        ' This loop indexes lblResf up to MAX_RESF, and Load fills lblResf(0) to lblResf(5). A
        ' nonzero flag shows the result in red and zero shows it in black.
        For i = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            If col(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next

    End Sub
	
    '編集ウィンドウの開く
	Private Sub show_update()
		' The main form's position is stored in cur_left and cur_top before frmUpdate is shown.
		' When load0 is zero, Show is called; otherwise the existing frmUpdate is made visible
		' again and activated.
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
    ''' After the menu states are refreshed, frmUpdate is hidden once no records remain, but only if
    ''' load0 shows it was loaded.
    ''' </summary>
    Private Sub update_stat()

        set_stat()
		If counter = 0 Then
			If load0 <> 0 Then
                frmUpdate.Visible = False
            End If
        End If

    End Sub
	
	Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short

        ' job_id, mode and job_name are shared settings. pr_caption reuses job_name as the print
        ' caption.
        job_id = 18
        mode = 0
        job_name = "柱梁接合部の設計"

        pr_caption = job_name

        ' ext_def runs before get_ext_name builds the file filters below.
        ext_def()
        set_stat()
        Me.Left = cur_left
        Me.Top = cur_top

        ' frmMain keeps a shared reference to this form.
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

        ' Collecting the six result labels into lblResf lets show_res and do_calc handle them in
        ' loops by index.
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4
        lblResf(5) = lblResf5

        For i = 0 To 5
            lblResf(i).Text = ""
        Next

        ToolTip1.SetToolTip(lblDatf0, "梁の幅")
        ToolTip1.SetToolTip(lblDatf1, "梁のせい")
        ToolTip1.SetToolTip(lblDatf2, "梁のコンクリート縁から引張鉄筋重心までの距離")

        ToolTip1.SetToolTip(lblDatf3, "梁の幅")
        ToolTip1.SetToolTip(lblDatf4, "梁のせい")
        ToolTip1.SetToolTip(lblDatf5, "梁のコンクリート縁から引張鉄筋重心までの距離")

        ToolTip1.SetToolTip(lblDatf6, "柱の幅")
        ToolTip1.SetToolTip(lblDatf7, "柱のせい")

        ToolTip1.SetToolTip(lblDatf8, "柱の幅")
        ToolTip1.SetToolTip(lblDatf9, "柱のせい")

        ToolTip1.SetToolTip(lblDatf10, "梁のスパン")
        ToolTip1.SetToolTip(lblDatf11, "梁のスパン")

        ToolTip1.SetToolTip(lblDatf12, "階高")
        ToolTip1.SetToolTip(lblDatf13, "階高")

        ' Each bar combo gets the 11 entries bar_d_c(0) to bar_d_c(10). The default indices 4 and
        ' 0 set further down depend on this list.
        For i = 0 To 10
            cboBar0.Items.Add(bar_d_c(i))
            cboBar1.Items.Add(bar_d_c(i))
            cboBar2.Items.Add(bar_d_c(i))
            cboBar3.Items.Add(bar_d_c(i))
        Next i

        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")

        cboFc.Text = "21"

        ' frm_act = 1 keeps the cboPanel handler quiet while defaults are set, and set_ctr is then
        ' called once explicitly. Setting chkQu can still raise its own set_ctr call.
        frm_act = 1
        chkQu.Checked = True
        chkBoth.Checked = True

        txtDatf0.Text = ""
        txtDatf1.Text = ""
        ' Only txtDatf2 and txtDatf5 get "60" and txtDatf14 gets "1". The other inputs start
        ' empty.
        txtDatf2.Text = "60"

        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = "60"

        txtDatf6.Text = ""
        txtDatf7.Text = ""

        txtDatf8.Text = ""
        txtDatf9.Text = ""

        txtDatf10.Text = ""
        txtDatf11.Text = ""

        txtDatf12.Text = ""
        txtDatf13.Text = ""
        txtDatf14.Text = "1"

        txtDatf24.Text = ""
        txtDatf25.Text = ""

        cboPanel.SelectedIndex = 0
        cboBar0.SelectedIndex = 4
        cboBar1.SelectedIndex = 0
        cboBar2.SelectedIndex = 4
        cboBar3.SelectedIndex = 0
        cboQd.SelectedIndex = 0

        set_ctr()
        frm_act = 0
		
		'共通ヘッダーの表示
        get_kei_mat(kei_mat)
		
		' When get_command_line returns True, the update window opens as soon as the form loads.
		If get_command_line Then
			
            show_update()

        End If

    End Sub
	
	''' <summary>
	''' Each activation resets mode and refreshes the menu states, so they match counter after
	''' another window had focus.
	''' </summary>
	Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        mode = 0
        update_stat()
    End Sub
	
	Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
		put_win_pos(Me.Left, Me.Top, 0, 0)
		frmUpdate.Dispose()
    End Sub
	
	Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim ret As Integer

		' inf_100(9) returns one of three answers. 0 saves first, and still cancels the close if
		' the form remains unnamed (for example, when the Save As dialog was cancelled). -1
		' cancels the close. Any other value closes without saving.
		If t_count > 0 Then
			ret = inf_100(9)
			If ret = 0 Then
                mnuSave_Click(eventSender, eventArgs)
                If cur_name = "" Then eventArgs.Cancel = True
            ElseIf ret = -1 Then
                eventArgs.Cancel = True
                Exit Sub
            End If
        End If

	End Sub
	
	''' <summary>
	''' Here an inf_100(10) result of 0 aborts. Otherwise the record counters and position are
	''' reset, while the inputs and arrays keep their values.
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
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' read_data must return a positive value. Otherwise cur_path, cur_name and cur_dir keep
        ' their previous values.
        If read_data(OpenFileDialog1.FileName, 0) <= 0 Then
            Exit Sub
        End If

        cur_path = OpenFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()

        Me.Text = frm_caption()
        show_update()

    End Sub
	
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim old_type As Short

        old_type = 0
        ' The two menus are told apart by the sender's text. Any other text saves in the current
        ' format.
        If (eventSender.text = "旧版の形式で保存(&L)...") Then
            old_type = 1
        End If

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' panel_old_file(1) runs before the old-format write and panel_old_file(2) runs after it,
        ' so the two calls bracket write_data.
        If old_type = 1 Then
            panel_old_file(1)
        End If

        write_data(SaveFileDialog1.FileName, old_type, 2)
        cur_path = SaveFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()

        If old_type = 1 Then
            panel_old_file(2)
        End If

        Me.Text = frm_caption()
    End Sub
	
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        Dim bl As Boolean

        ' An unnamed form goes through the Save As path instead.
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
            Exit Sub
        End If

        ' When QueryZip reports that cur_path is an archive, the data is written to FilTmp and
        ' frmWriteZip packs it into cur_path. Otherwise the file is written in place.
        bl = QueryZip(cur_path)

        If Not bl Then
            write_data(cur_path, 0, 2)
            Exit Sub

        End If

        write_data(FilTmp, 0, 2)
        Dim frmWriteZip As New frmWriteZip()
        frmWriteZip.OverwriteZipFile(cur_path, cur_name)
        frmWriteZip.Dispose()

    End Sub
	
    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        Dim frmReadZip As New frmReadZip()
        frmReadZip.OpenZipFile()

        ' An nStat of zero or less ends the command without reading anything.
        If frmReadZip.nStat <= 0 Then
            frmReadZip.Dispose()
            Exit Sub

        End If

        If read_data(FilTmp, 0) > 0 Then

            ' cur_path becomes the archive itself, while cur_name comes from the entry's strFile.
            cur_path = frmReadZip.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frmReadZip.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()

            Me.Text = frm_caption()
            show_update()

        End If

        ' FilTmp is deleted whether or not read_data succeeded.
        System.IO.File.Delete(FilTmp)
        frmReadZip.Dispose()
    End Sub
	
    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click

        ' The data is written to FilTmp before the archive dialog appears, so the temporary file
        ' is written even if the save is cancelled.
        write_data(FilTmp, 0, 2)
        Dim frmWriteZip As New frmWriteZip()
        frmWriteZip.SaveZipFile()

        If frmWriteZip.nStat <= 0 Then
            frmWriteZip.Dispose()
            Exit Sub

        End If

        cur_path = frmWriteZip.strZip
        cur_name = System.IO.Path.GetFileNameWithoutExtension(frmWriteZip.strFile)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = frm_caption()

        frmWriteZip.Dispose()
    End Sub
	
    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        ' Exporting needs at least one stored record; with none, err_100(12, 0) runs instead.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If

        If load_exp_xml() <= 0 Then
            Exit Sub
        End If

        panel_190(datf, dati, resf, title, kei_mat)

    End Sub
    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        Dim ln As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        ' The file dialog starts in the folder of the last XML file used, once one exists.
        If Not XmlFileName = "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        XmlFileName = OpenFileDialog2.FileName
        ' panel_200 returns the number of records read, and a value of zero or less leaves counter
        ' untouched. cur_name is cleared afterwards, so the next save asks for a file name.
        ln = panel_200(datf, dati, resf, title, kei_mat)

        If ln <= 0 Then
            Exit Sub
        End If

        counter = ln
        cur_name = ""
        current = 0
        Me.Text = frm_caption()
        show_update()

    End Sub
    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
        ' In trial mode, PDF output is refused through err_100(99, 1).
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        If Not PdfFileName = "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        PdfFileName = SaveFileDialog2.FileName
        panel_pdf()

    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        ' A new PrinterSettings object is created each time, so the dialog starts from default
        ' settings.
        PrintDialog1.PrinterSettings = New PrinterSettings
        If PrintDialog1.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' Both counters are set to 1 so that the first PrintPage call runs pr_init.
        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = cur_name

        PrintDocument1.Print()

    End Sub
    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click

        Dim frmPreview As New frmPreview()

        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.DocumentName = cur_name
        frmPreview.PrintPreviewControl1.Document = PrintDocument1

        ' Pressing OK in the preview goes through mnuPrint_Click, which shows the print dialog and
        ' resets the counters again.
        If frmPreview.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
        End If
        frmPreview.Dispose()

    End Sub
	
    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click

        ' load_print_data leaves job_flg at 1 to print. Any other value shows a preview.
        ' pr_some_data stays 1 only for that call.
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
        Me.Close()
    End Sub
	
	Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click

        ' do_read(counter) loads the record numbered counter, the highest stored number, into the
        ' arrays. show_dat then displays it, and set_ctr applies the enable rules.
        If do_read(counter) <= 0 Then
            Exit Sub
        End If

        show_dat()
        set_ctr()
        

    End Sub
	
    Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click
        job_flg = -1
        ' load_title sets job_flg to the record the user chose, and do_read then loads that
        ' record.
        If load_title() <= 0 Then
            Exit Sub
        End If

        If do_read(job_flg) <= 0 Then
            Exit Sub
        End If

        show_dat()
        set_ctr()

    End Sub
	
    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If load_delete() <= 0 Then
            Exit Sub
        End If
        ' After a deletion, load_delete leaves the new record count in job_flg.
        counter = job_flg
        set_stat()

    End Sub
    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If load_sort() <= 0 Then
            Exit Sub
        End If
        set_stat()

    End Sub

    Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub
    Private Function do_calc() As Integer
        Dim i As Short

        ' get_val runs first, so the calculation uses what the controls hold now.
        get_val()

        ' When panel_150 returns zero or less, the six result labels are cleared and the function
        ' returns 0. Otherwise show_res fills them and it returns 1.
        If panel_150(datf, dati, resf, kei_mat) <= 0 Then

            For i = 0 To 5
                lblResf(i).Text = ""
            Next

            do_calc = 0

            Exit Function
        End If

        show_res()
        do_calc = 1

    End Function

    Private Function do_read(ByVal n As Integer) As Integer
        Dim ret As Integer

        ret = panel_ref(datf, dati, resf, title, kei_mat, n)
        do_read = ret

    End Function

    Private Function do_write(ByVal n As Integer) As Integer
        Dim ret As Integer

        ' The record number n passes straight to panel_170, so mnuWrite appends by passing counter
        ' + 1.
        ret = panel_170(datf, dati, resf, title, kei_mat, n, 0)
        do_write = ret

    End Function

    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub
	
	Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click

        get_val()
        ' On success, the dimension, span and height boxes and the title are cleared. The cover
        ' distances, txtDatf14, txtDatf24, txtDatf25, the combos and the check boxes are kept, so
        ' the next record reuses them.
        If do_write(counter + 1) <= 0 Then
            Exit Sub
        End If

        counter = counter + 1
        title = ""
        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = ""
        txtDatf9.Text = ""
        txtDatf10.Text = ""
        txtDatf11.Text = ""
        txtDatf12.Text = ""
        txtDatf13.Text = ""
        txtTitle.Text = title

        ' t_count counts writes since it was last reset. A positive value is what makes Close,
        ' New, Open and import ask before going on.
        t_count = t_count + 1
        update_stat()

    End Sub
	
    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
        ' An empty help_file makes both help commands do nothing.
        If help_file = "" Then
            Exit Sub

        End If
        System.Windows.Forms.Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.TableOfContents)

    End Sub
    Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
        If help_file = "" Then
            Exit Sub

        End If
        System.Windows.Forms.Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.KeywordIndex)

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The button position selects the command. ToolBar1 button 0 (Open) is the only one
        ' set_stat never disables.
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

    Private Sub LinkBarMat_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        load_mat1(kei_mat)
    End Sub

    Private Sub cboPanel_DrawItem(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DrawItemEventArgs) Handles cboPanel.DrawItem
        ' An index of -1 (no item) draws nothing.
        If eventArgs.Index < 0 Then
            Exit Sub
        End If

        eventArgs.DrawBackground()

        Dim fb As Brush = System.Drawing.Brushes.Black
        ' Image n of ImageListPanel is drawn for item n, so the image list and the item list must
        ' stay in the same order. The text is offset by 36 and 16 pixels from the item's corner.
        ImageListPanel.Draw(eventArgs.Graphics, eventArgs.Bounds.X, eventArgs.Bounds.Y, eventArgs.Index)

        eventArgs.Graphics.DrawString(CStr(cboPanel.Items(eventArgs.Index)), eventArgs.Font, fb, eventArgs.Bounds.X + 36, eventArgs.Bounds.Y + 16)

        eventArgs.DrawFocusRectangle()

    End Sub

    Private Sub cboPanel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPanel.SelectedIndexChanged
        ' frm_act is nonzero while show_dat or Load fill the controls, and then set_ctr is
        ' skipped.
        If frm_act = 0 Then
            set_ctr()

        End If
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Each call prints one page. For example, with two pages: the first call has pr_page_count
        ' 1, so pr_init runs; panel_180 returns nonzero, so the count becomes 2 and HasMorePages
        ' is set. The second call skips pr_init and gets 0 from panel_180, so printing stops.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub

        End If

        If pr_page_count = 1 Then
            pr_init(eventArgs.Graphics, eventArgs.PageBounds.Width, eventArgs.PageBounds.Height, 0)
            ' A zero pr_xn or pr_yn after pr_init ends the job before anything is drawn.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                eventArgs.HasMorePages = False
                Exit Sub
            End If

        End If

        pr_data_count = panel_180(eventArgs.Graphics)

        If pr_data_count = 0 Then
            pr_page_count = 0
            eventArgs.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            ' max_page grows by one for every page after the first.
            max_page = max_page + 1
            eventArgs.HasMorePages = True

        End If

    End Sub

    ''' <summary>
    ''' Unlike the cboPanel handler, this handler and the cboQd handler do not check frm_act, so
    ''' they also fire while show_dat and Load set values.
    ''' </summary>
    Private Sub chkQu_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkQu.CheckedChanged

        set_ctr()

    End Sub

    Private Sub cboQd_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboQd.SelectedIndexChanged
        set_ctr()
    End Sub
End Class
