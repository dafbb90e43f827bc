''' <summary>
''' 場所打ち杭の設計（新規）: the window where a pile record is typed, checked (検定) or designed
''' (算定) and confirmed; frmPile0 browses and edits the confirmed records.
''' </summary>
Partial Public Class frmPile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Single browser window for the confirmed records, reused for the whole life of this form.
    ''' show_update shows or reactivates it, update_stat hides it once no records are left, and
    ''' frmMain_Closed disposes it.
    ''' </summary>
    Private frmUpdate As New frmPile0()
    ''' <summary>
    ''' Real-valued inputs of the record being edited. get_val fills them from the screen and
    ''' show_dat copies them back. Slots datf_ind(0..7) hold the eight text boxes, 12 holds the
    ''' concrete strength and 13 holds the cover.
    ''' </summary>
    Dim datf(Dnmax) As Single
    ''' <summary>
    ''' Integer inputs. Slots 0..5 mirror the six spinners one to one, 6 and 7 hold the bar-size
    ''' combo indices, and 8 and 9 hold the water and hoop check boxes as 0/1.
    ''' </summary>
    Dim dati(Snmax) As Integer
    ''' <summary>
    ''' Results of the last pile_150 run. They are written with the record by do_write and handed to
    ''' pile_dsp for display.
    ''' </summary>
    Dim resf(Rnmax) As Single
    ''' <summary>
    ''' Material settings, passed alongside datf, dati and resf to every pile_* routine. get_kei_mat
    ''' fills it at load, and load_mat1 is given it when the bar-material link is clicked.
    ''' </summary>
    Dim kei_mat(10) As Integer
    Dim title As String
    ''' <summary>
    ''' Index arrays over the designer controls, so loops can address lblResf0..15, txtDatf0..7 and
    ''' txtDati0..5 by number. frmMain_Load fills them, and every loop over them depends on that
    ''' having run.
    ''' </summary>
    Dim lblResf(MAX_RESF) As Label
    Dim txtDatf(MAX_DATF) As TextBox
    Dim txtDati(MAX_DATI) As NumericUpDown

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Standard WinForms dispose: the designer container is released only on an explicit Dispose,
    ''' not during finalization.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Designer-owned container of the form's non-visual components, released in Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpR07 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrnset As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDataPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPreview As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEnd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSort As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWrite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRun As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCalc0 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCalc1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUserMat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents LinkShowDetail As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCalc1 As System.Windows.Forms.Button
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents LabelPg As System.Windows.Forms.Label
    Friend WithEvents LabelX As System.Windows.Forms.Label
    Friend WithEvents LabelQa As System.Windows.Forms.Label
    Friend WithEvents LabelFs As System.Windows.Forms.Label
    Friend WithEvents LabelTau As System.Windows.Forms.Label
    ''' <summary>
    ''' lblResf0..lblResf15 are never used by name after load. Result k is always shown through
    ''' lblResf(k), with text m_dsp(k).
    ''' </summary>
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents LabelMSR1 As System.Windows.Forms.Label
    Friend WithEvents LabelKentei As System.Windows.Forms.Label
    Friend WithEvents LabelNS2 As System.Windows.Forms.Label
    Friend WithEvents LabelNS1 As System.Windows.Forms.Label
    Friend WithEvents LabelTanki As System.Windows.Forms.Label
    Friend WithEvents LabelPos2 As System.Windows.Forms.Label
    Friend WithEvents LabelNSR2 As System.Windows.Forms.Label
    Friend WithEvents LabelPos1 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents btnCalc0 As System.Windows.Forms.Button
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkHoop As System.Windows.Forms.CheckBox
    Friend WithEvents chkWater As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtDatf0..7 are reached through txtDatf(ii), whose text maps to datf(datf_ind(ii)), not to
    ''' datf(ii).
    ''' </summary>
    Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf0 As System.Windows.Forms.Label
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf5 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDatf2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf4 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf2 As System.Windows.Forms.Label
    Friend WithEvents lblDatf3 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtDatf6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDummy1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDummy2 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboBar1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblDatf1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtDati0..5 are reached through txtDati(ii), and spinner ii always maps to dati(ii).
    ''' </summary>
    Friend WithEvents txtDati0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboBar2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDati1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LinkBarMat As System.Windows.Forms.LinkLabel
    Friend WithEvents cboFc As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtKaburi As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' method 1 (算定) clears the bar counts dati 0, 1, 3 and 4 so that pile_150 designs them.
    ''' Returns 1 when the calculation ran.
    ''' </summary>
    Private Function do_calc(Optional ByVal method As Integer = 0) As Integer
        Dim ii As Integer
        ' The current screen values are taken first, so pile_150 never works on stale inputs.
        get_val()
        If method = 1 Then
            ' The loop runs for ii = 0 and 1 only. It clears dati 0, 1, 3 and 4, while dati 2 and
            ' 5 keep the counts read from the screen.
            For ii = 0 To 1
                dati(ii) = 0
                dati(3 + ii) = 0
            Next ii
        End If
        ' A positive status means the calculation ran. show_res then paints the results and writes
        ' any designed counts back into the spinners.
        If pile_150(datf, dati, resf, kei_mat) > 0 Then
            show_res()
            Return 1
        End If
        ' A failed calculation blanks all 16 result labels, so results from an earlier run never
        ' sit beside inputs they were not computed from.
        For ii = 0 To MAX_RESF
            lblResf(ii).Text = ""
        Next ii
        Return 0
    End Function

    Private Function do_read(ByVal n As Integer) As Integer
        ' Loads record n into datf, dati, resf, title and kei_mat. Callers treat a positive return
        ' as success and only then call show_dat.
        Return pile_ref(datf, dati, resf, title, kei_mat, n)
    End Function

    Private Function do_write(ByVal n As Integer) As Integer
        ' Stores the current arrays and title as record n. mnuWrite always passes counter + 1, so
        ' records are appended after the last one.
        Return pile_170(datf, dati, resf, title, kei_mat, n, 0)
    End Function

    Private Sub get_val()
        Dim ii As Integer
        ' Each text goes through str_to_float. For example, txtDatf(3) lands in datf(datf_ind(3)),
        ' not datf(3).
        For ii = 0 To 7
            datf(datf_ind(ii)) = str_to_float(txtDatf(ii).Text)
        Next ii
        ' The strength is read from the combo's Text rather than SelectedIndex, so the value is
        ' converted from the displayed string.
        datf(12) = str_to_float(cboFc.Text)
        datf(13) = str_to_float(txtKaburi.Text)
        ' Each pass fills two slots: ii = 1, for instance, reads spinners 1 and 4 into dati(1) and
        ' dati(4). NumericUpDown.Value is Decimal, and CInt rounds it to the nearest integer.
        For ii = 0 To 2
            dati(ii) = CInt(txtDati(ii).Value)
            dati(3 + ii) = CInt(txtDati(ii + 3).Value)
        Next ii
        ' The stored value is the list position 0..10 of the bar sizes added in frmMain_Load, or
        ' -1 when nothing is selected.
        dati(6) = cboBar1.SelectedIndex
        dati(7) = cboBar2.SelectedIndex
        dati(8) = bool_to_int(chkWater.Checked)
        dati(9) = bool_to_int(chkHoop.Checked)
        title = txtTitle.Text
    End Sub

    ''' <summary>
    ''' Enables or disables every record-dependent command in one place, from counter alone. It also
    ''' refreshes the record count label and the caption.
    ''' </summary>
    Private Sub set_stat()
        Dim flg_mode As Boolean
        ' With no confirmed record cur_name is cleared, so the next Save asks for a name.
        If counter = 0 Then
            cur_name = "" : flg_mode = False
        Else
            flg_mode = True
        End If
        ' counter is the number of confirmed records. All the commands below need at least one
        ' record.
        lblCount.Text = CStr(counter)
        mnuCopy1.Enabled = flg_mode
        mnuCopy2.Enabled = flg_mode
        mnuSort.Enabled = flg_mode
        mnuUpdate.Enabled = flg_mode
        mnuDelete.Enabled = flg_mode
        mnuPrint.Enabled = flg_mode
        mnuDataPrint.Enabled = flg_mode
        mnuPreview.Enabled = flg_mode
        mnuName.Enabled = flg_mode
        mnuSave.Enabled = flg_mode
        mnuSaveZip.Enabled = flg_mode
        mnuExpXml.Enabled = flg_mode
        mnuNameOld.Enabled = flg_mode
        mnuPdf.Enabled = flg_mode
        ' ToolBar1: Open stays, Save, Print, Preview and Copy follow; ToolBar2: Update follows.
        ToolBar1.Buttons.Item(1).Enabled = flg_mode
        ToolBar1.Buttons.Item(2).Enabled = flg_mode
        ToolBar1.Buttons.Item(3).Enabled = flg_mode
        ToolBar1.Buttons.Item(4).Enabled = flg_mode
        ToolBar2.Buttons.Item(1).Enabled = flg_mode
        ' The caption is rebuilt here because cur_name may have just been cleared above.
        Me.Text = frm_caption()
    End Sub

    Private Sub show_dat()
        Dim ii As Integer
        ' frm_act is 1 while the controls are being filled from the arrays and returns to 0 at the
        ' end. Any code reading it can tell filling from typing.
        frm_act = 1
        For ii = 0 To 7
            ' float_to_str with 0 formats each value. This is the exact reverse of get_val's
            ' mapping through datf_ind.
            txtDatf(ii).Text = float_to_str(datf(datf_ind(ii)), 0)
        Next ii
        cboFc.Text = float_to_str(datf(12), 0)
        txtKaburi.Text = float_to_str(datf(13), 0)
        For ii = 0 To 2
            ' NumericUpDown throws if a value lies outside its Minimum..Maximum, so dati 0..5 must
            ' fit the spinner ranges set in the designer.
            txtDati(ii).Value = dati(ii)
            txtDati(ii + 3).Value = dati(3 + ii)
        Next ii
        ' SelectedIndex must be -1..10 here, because exactly 11 bar sizes were added to each combo
        ' at load.
        cboBar1.SelectedIndex = dati(6)
        cboBar2.SelectedIndex = dati(7)
        chkWater.Checked = int_to_bool(dati(8))
        chkHoop.Checked = int_to_bool(dati(9))
        txtTitle.Text = title
        frm_act = 0
    End Sub

    Private Sub show_res()
        Dim flg(15) As Integer
        Dim ii As Integer
        ' pile_dsp fills the 16 display strings in m_dsp and a flag per entry. A nonzero flag
        ' marks that entry for red text.
        pile_dsp(datf, dati, resf, flg, 15)
        For ii = 0 To 15
            lblResf(ii).Text = m_dsp(ii)
            If flg(ii) = 0 Then
                lblResf(ii).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(ii).ForeColor = System.Drawing.Color.Red
            End If
        Next ii
        ' the designed bar counts are shown in the enabled spinners
        For ii = 0 To 5
            ' Only enabled spinners are overwritten. A disabled spinner keeps its value even if
            ' the design changed dati behind it.
            If txtDati(ii).Enabled = True Then
                ' Both branches read the same slot: for ii = 4 the else branch gives dati(3 + 1) =
                ' dati(4).
                If ii <= 2 Then
                    txtDati(ii).Value = dati(ii)
                Else
                    txtDati(ii).Value = dati(3 + (ii - 3))
                End If
            End If
        Next ii
    End Sub

    Private Sub show_update()
        ' The current window position goes into the shared cur_left and cur_top before the browser
        ' is shown.
        cur_left = Me.Left
        cur_top = Me.Top
        ' load0 decides whether the browser is shown for the first time with Show, or reused by
        ' making it visible and activating it.
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the menus, and hides an already loaded browser when the record count has dropped
    ''' to zero.
    ''' </summary>
    Private Sub update_stat()
        set_stat()
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If
    End Sub

    '<=======================================================================>
    '   frmMain イベント処理系
    '<=======================================================================>

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ii As Integer

        ' Shared job state is set before anything reads it: job_id 4 and the caption name, then
        ' Pile.ext_def, then set_stat, which builds the caption through frm_caption.
        job_id = 4
        mode = 0
        job_name = "場所打ち杭の設計"
        pr_caption = job_name
        Pile.ext_def()
        set_stat()
        ' The window is placed at the shared cur_left and cur_top, the same values show_update
        ' saves before showing the browser.
        Me.Left = cur_left
        Me.Top = cur_top
        ' Registers this form in the Pile module so code there can reach it.
        Pile.frmMain = Me

        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        ' get_ext_name supplies the filter for the program's own data file type, used by both the
        ' open and save dialogs.
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1
        ' Filters are display|pattern pairs; FilterIndex 1 preselects the first pair.
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        OpenFileDialog3.Filter = "杭の地震時応力(*.R07)|*.R07|すべてのファイル(*.*)|*.*"
        OpenFileDialog3.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        ' The label array must be filled before any calculation or display, because do_calc,
        ' show_res and mnuWrite only address labels through lblResf.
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
        For ii = 0 To 15
            lblResf(ii).Text = ""
        Next ii
        txtDatf(0) = txtDatf0
        txtDatf(1) = txtDatf1
        txtDatf(2) = txtDatf2
        txtDatf(3) = txtDatf3
        txtDatf(4) = txtDatf4
        txtDatf(5) = txtDatf5
        txtDatf(6) = txtDatf6
        txtDatf(7) = txtDatf7
        ' All eight input boxes start empty, and show_dat below then fills them with the pile_init
        ' defaults.
        For ii = 0 To 7
            txtDatf(ii).Text = ""
        Next ii
        txtDati(0) = txtDati0
        txtDati(1) = txtDati1
        txtDati(2) = txtDati2
        txtDati(3) = txtDati3
        txtDati(4) = txtDati4
        txtDati(5) = txtDati5

        ToolTip1.SetToolTip(lblDatf0, "直径")
        ToolTip1.SetToolTip(lblDatf1, "長期の軸力")
        ToolTip1.SetToolTip(lblDatf2, "地震時の軸力")
        ToolTip1.SetToolTip(lblDatf3, "地震時の曲げ")
        ToolTip1.SetToolTip(lblDatf4, "短期の設計せん断力")

        ' bar_d_c(0..10) gives 11 sizes, so the combo positions 0..10 are the values stored in
        ' dati(6) and dati(7).
        For ii = 0 To 10
            cboBar1.Items.Add(bar_d_c(ii))
            cboBar2.Items.Add(bar_d_c(ii))
        Next ii
        ' The strength list runs from 18 to 36 in steps of 3. The "21" set here is replaced once
        ' show_dat writes datf(12).
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"

        ' the defaults of a new record (pile_init)
        Dim tmp_title As String = ""
        ' pile_init fills the arrays with the defaults of a new record. The default title goes
        ' into tmp_title and is dropped, so the title field is not changed here.
        pile_init(datf, dati, resf, tmp_title, kei_mat)
        show_dat()
        ' kei_mat is filled from get_kei_mat after the defaults are on screen, so these settings,
        ' not pile_init's, are what later calculations see.
        get_kei_mat(kei_mat)

        ' When get_command_line reports a file given at startup, the browser opens straight away.
        If get_command_line() Then show_update()
    End Sub

    Private Sub frmMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs each time the window regains focus, for example after the browser has deleted or
        ' sorted records. The menus and the count label are re-derived from counter.
        mode = 0
        update_stat()
    End Sub

    Private Sub frmMain_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' The window position is saved, then the browser window, which this form owns, is
        ' disposed.
        put_win_pos(Me.Left, Me.Top, 0, 0)
        frmUpdate.Dispose()
    End Sub

    Private Sub frmMain_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' inf_100(9): 0 saves first, -1 keeps the window open, anything else closes unsaved.
        Dim ans As Integer
        ' t_count counts records written since the last save; with none, the window closes without
        ' asking.
        If t_count > 0 Then
            ans = inf_100(9)
            If ans = 0 Then
                mnuSave_Click(sender, e)
                ' If cur_name is still empty, the save-as dialog was cancelled, so closing is
                ' cancelled too rather than losing the records.
                If cur_name = "" Then e.Cancel = True
            ElseIf ans = -1 Then
                e.Cancel = True
            End If
        End If
    End Sub

    '<=======================================================================>
    '   frmMain Menu処理系
    '<=======================================================================>

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' With unsaved records, an inf_100(10) answer of 0 aborts. The unsaved count is reset only
        ' once the user agrees to discard.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        ' Only the record count and position are reset. The input fields keep their contents as a
        ' template for the new set.
        counter = 0
        current = 0
        update_stat()
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' A positive read_data result means the records were loaded. Only then do the current
            ' path, name and folder change and the browser open.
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

    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim old_sel As Integer = 0
        ' The old-format save is told apart by the menu caption.
        If sender.text = "旧版の形式で保存(&L)..." Then old_sel = 1
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' pile_old_file(1) and (2) bracket the old-format write.
            If old_sel = 1 Then pile_old_file(1)
            ' The second argument selects the old format with 1. The path, name and folder then
            ' follow the chosen file.
            write_data(SaveFileDialog1.FileName, old_sel, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            If old_sel = 1 Then pile_old_file(2)
            Me.Text = frm_caption()
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' An unnamed set falls through to the save-as dialog, which sets cur_name only if the user
        ' confirms a file.
        If cur_name = "" Then
            mnuName_Click(sender, e)
        ElseIf QueryZip(cur_path) Then
            ' a record set opened from a zip goes back into the zip
            write_data(FilTmp, 0, 2)
            Dim wzip As New frmWriteZip
            ' The temporary file written just above is put back into the zip at cur_path under the
            ' entry name cur_name.
            wzip.OverwriteZipFile(cur_path, cur_name)
            wzip.Dispose()
        Else
            write_data(cur_path, 0, 2)
        End If
    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        Dim zip As New frmReadZip
        zip.OpenZipFile()
        ' nStat > 0 means a zip entry was extracted to FilTmp. cur_path then names the zip, and
        ' cur_name names the entry inside it, which is how mnuSave later recognizes a zip set
        ' through QueryZip.
        If zip.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                cur_path = zip.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(zip.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
            ' The temporary file is deleted whether or not read_data succeeded.
            System.IO.File.Delete(FilTmp)
        End If
        zip.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        ' The records go to FilTmp first, because SaveZipFile packs that file. The path variables
        ' change only when the zip dialog succeeds.
        write_data(FilTmp, 0, 2)
        Dim wzip As New frmWriteZip
        wzip.SaveZipFile()
        If wzip.nStat > 0 Then
            cur_path = wzip.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(wzip.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        wzip.Dispose()
    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' err_100(12, 0) reports the empty record set and nothing is exported.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        ' load_exp_xml must return a positive value before pile_190 writes the export.
        If load_exp_xml() > 0 Then pile_190(datf, dati, resf, title, kei_mat)
    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        ' The last XML file name, when known, sets the dialog's starting folder.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' pile_200 returns the number of imported records. A positive count replaces counter,
            ' and cur_name is cleared so the next Save asks for a file name.
            Dim stat As Integer = pile_200(datf, dati, resf, title, kei_mat)
            If stat > 0 Then
                counter = stat
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    Private Sub mnuImpR07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpR07.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If OpenFileDialog3.ShowDialog() = DialogResult.OK Then
            ImpFileName = OpenFileDialog3.FileName
            ' Same flow as the XML import: pile_300 reads ImpFileName, and its positive return
            ' becomes the new record count.
            Dim stat As Integer = pile_300(datf, dati, resf, title, kei_mat)
            If stat > 0 Then
                counter = stat
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' While bTrial is set, PDF output is refused with err_100(99, 1).
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            pile_pdf()
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        ' A fresh PrinterSettings is given to the dialog each time, so it starts from the default
        ' printer rather than the last choice.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' Both counters start at 1: PrintDocument1_PrintPage treats page 1 as the signal for
            ' pr_init, and stops as soon as either counter is 0.
            pr_page_count = 1 : pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim mina As New frmPreview()
        ' The preview renders through the same PrintPage handler, so the counters are reset here
        ' too. Confirming the preview prints again through mnuPrint_Click, which resets them once
        ' more.
        pr_page_count = 1 : pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        mina.PrintPreviewControl1.Document = PrintDocument1
        If mina.ShowDialog() = DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        mina.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' load_print_data leaves its choice in job_flg: 1 prints directly, and any other value
        ' goes to preview.
        job_flg = -1
        If load_print_data() > 0 Then
            ' pr_some_data is 1 only during this selective print or preview, and is set back to 0
            ' on every path.
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        pr_some_data = 0
    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
        ' counter is also the number of the last record, so this reloads the most recent record
        ' into the inputs. The results are not redisplayed.
        If do_read(counter) > 0 Then show_dat()
    End Sub

    Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
        job_flg = -1
        ' load_title leaves the chosen record number in job_flg
        If load_title() > 0 Then
            If do_read(job_flg) > 0 Then show_dat()
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        ' After a positive return, job_flg holds the record count left after the deletion.
        If load_delete() > 0 Then
            counter = job_flg
            set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        ' Sorting does not change the record count; set_stat only refreshes the screen.
        If load_sort() > 0 Then set_stat()
    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub

    Private Sub mnuCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc0.Click
        ' Check (検定) keeps every entered bar count; design (算定) clears four counts first, in
        ' do_calc.
        do_calc(0)
    End Sub

    Private Sub mnuCalc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc1.Click
        do_calc(1)
    End Sub

    Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
        Dim ii As Integer
        get_val()
        ' appended at counter + 1; counter rises only when the write succeeds
        If do_write(counter + 1) > 0 Then
            counter = counter + 1
            ' the loads are cleared; the pile, bars and materials stay for the next record
            title = ""
            txtTitle.Text = ""
            ' Only txtDatf(1) to txtDatf(4) are cleared; txtDatf(0) and txtDatf(5) to txtDatf(7)
            ' keep their text.
            For ii = 1 To 4
                txtDatf(ii).Text = ""
            Next ii
            For ii = 0 To 15
                lblResf(ii).Text = ""
            Next ii
            ' Each confirmed record raises t_count, which the close, new, open and import commands
            ' check before anything is discarded.
            t_count = t_count + 1
            update_stat()
        End If
    End Sub

    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' With no help file set, the help menu entries do nothing.
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button positions map to menu commands. Position 0, Open, is never disabled by set_stat.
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

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' Position 0, Write, is always enabled; position 1, Update, follows the record count
        ' through set_stat.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuWrite_Click(sender, e)
            Case 1
                mnuUpdate_Click(sender, e)
        End Select
    End Sub

    Private Sub btnCalc0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
        mnuCalc0_Click(sender, e)
    End Sub

    Private Sub btnCalc1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc1.Click
        mnuCalc1_Click(sender, e)
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        ' kei_mat is passed to the material dialog, which works on this form's array.
        load_mat1(kei_mat)
    End Sub

    Private Sub LinkShowDetail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowDetail.LinkClicked
        ' datf and dati are refreshed from the screen first, while resf is passed as the last
        ' calculation left it.
        get_val()
        load_pile2(datf, dati, resf, kei_mat)
    End Sub

    Private Sub txtDatf0_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatf0.LostFocus
        ' an empty txtDatf7 takes the diameter
        If txtDatf7.Text = "" Then txtDatf7.Text = txtDatf0.Text
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' When a counter is 0 the job has already ended: nothing is drawn, and HasMorePages keeps
        ' its default of False.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        ' pr_init measures the page on the first page only. Zero pr_xn or pr_yn afterwards means
        ' no usable layout, so the job stops empty.
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' pile_180 draws the next page and returns the new data count; 0 ends the job.
        pr_data_count = pile_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            ' For example, a two-page job gets a nonzero return on page 1, so the counter moves to
            ' 2 and another page is requested; a 0 return on page 2 then stops it.
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub
End Class
