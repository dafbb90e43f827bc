' Runs the pile form (job title "杭の許容支持力"): it builds two fixed 16-row input grids, restores
' stored options and two values from the binary settings file rc_usr on load, and writes them back
' on close. File, print and calculation commands all follow one path: do_write gathers control
' values before any write_data, PDF or print step, and do_read, clear_data(0), show_dat, set_ctr
' and show_res repaint the form after any read. The flag frm_act silences the option handlers
' while controls are filled in code. The counter t_count makes New, Open and Close ask before
' discarding edits. cur_path, cur_name and cur_dir follow the current file.
Option Strict Off
Option Explicit On

Imports C1.C1Zip
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Math
Imports System.IO
Imports System.Drawing
Imports System.ComponentModel

Partial Public Class frmPile_f
    Inherits System.Windows.Forms.Form
	
	'データグリッドの初期設定(グリッド2)
	Private Sub InitGrid2()
		
        ' Builds the table behind DataGrid2 with 12 columns: column 0 is a read-only Int32 row
        ' number, and the other eleven are strings, so an empty cell holds "" rather than a
        ' number.
        Dim dst As System.Data.DataTable
        Dst = New System.Data.DataTable("Table")
		
        Dim dsc As System.Data.DataColumn
        dsc = New System.Data.DataColumn("No_2")
        dsc.ReadOnly = True
		dsc.DataType = System.Type.GetType("System.Int32")
		dst.Columns.Add(dsc)
		
        dsc = New System.Data.DataColumn("外径_2")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("継手数_2")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("R1_2")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("R2_2")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("Ra_2")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("Ld_2")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("Ld低減_2")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("溶接低減_2")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("Ra1_2")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("Ra2_2")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("設計_2")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        ' Every data cell starts as "", and each row array lists exactly 12 values in column
        ' order; an array longer than the column count makes Rows.Add throw.
        Dim bf As String = ""

        ' Sixteen rows, numbered 1 to 16 in column 0; the grid's row count is fixed here.
        For i As Integer = 0 To 15

            dst.Rows.Add(New Object() {i + 1, bf, bf, bf, bf, bf, bf, bf, bf, bf, bf, bf})

        Next i

        Dim frmData As System.Data.DataSet
        frmData = New System.Data.DataSet("Data")
		
        frmData.Tables.Add(dst)

        ' The binding member "Table" must equal the table's name, because the style below finds
        ' its table by MappingName.
        DataGrid2.SetDataBinding(frmData, "Table")

        ' Takes the same table back out of the DataSet; only its column names are used below.
        dst = frmData.Tables.Item(0)

        Dim dgs As System.Windows.Forms.DataGridTableStyle = New System.Windows.Forms.DataGridTableStyle

        dgs.MappingName = dst.TableName
        dgs.RowHeadersVisible = False
        ' Headers are hidden, so HeaderText never shows; the form's own labels stand in for it.
        dgs.ColumnHeadersVisible = False
        dgs.AlternatingBackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        dgs.HeaderBackColor = System.Drawing.Color.FromArgb(192, 192, 255)
        dgs.GridLineColor = System.Drawing.Color.FromArgb(192, 192, 255)
        dgs.AllowSorting = False

        ' One text column style per table column, indexes 0 to 11, so this bound must follow the
        ' column count.
        For i As Integer = 0 To 11

            Dim dgc As New System.Windows.Forms.DataGridTextBoxColumn

            dgc.MappingName = dst.Columns(i).ColumnName
            dgc.HeaderText = dst.Columns(i).ColumnName
            dgc.NullText = ""

            If i = 0 Then
                dgc.Alignment = System.Windows.Forms.HorizontalAlignment.Center
            Else
                dgc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
            End If

            ' Widths in pixels: the number column is 30, columns 1, 2 and 11 are 50, and the rest
            ' are 40; for example, column 5 (Ra_2) gets 40.
            If i = 0 Then
                dgc.Width = 30
            ElseIf i < 3 Or i = 11 Then
                dgc.Width = 50
            Else
                dgc.Width = 40
            End If

            ' Only columns 1, 2 and 11 can be edited in the grid; a column added in the middle
            ' would shift these indexes.
            If i <> 1 And i <> 2 And i <> 11 Then dgc.ReadOnly = True

            dgs.GridColumnStyles.Add(dgc)

        Next i

        DataGrid2.TableStyles.Add(dgs)

        ' DataSource returns the DataSet bound above. The form's BindingContext gives the
        ' CurrencyManager for that source and member pair, and its List is the DataView the grid
        ' shows.
        Dim mydataset As System.Data.DataSet = DataGrid2.DataSource

        Dim mybindingManagerBase As CurrencyManager
        mybindingManagerBase = CType(Me.BindingContext.Item(mydataset, "Table"), CurrencyManager)

        Dim myDataView As DataView
        myDataView = mybindingManagerBase.List

        ' With AllowNew off, the grid shows no blank row for new entries, so the user can't add a
        ' 17th row.
        myDataView.AllowNew = False

    End Sub

	'データグリッドの初期設定(グリッド3)
	Private Sub InitGrid3()
		
        ' Same layout as InitGrid2, but with 13 columns: 肉厚_3 at index 2 pushes every later column
        ' one place right.
        Dim dst As System.Data.DataTable
        dst = New System.Data.DataTable("Table")
		
        Dim dsc As System.Data.DataColumn
        dsc = New System.Data.DataColumn("No_3")
        dsc.ReadOnly = True
		dsc.DataType = System.Type.GetType("System.Int32")
		dst.Columns.Add(dsc)
		
        dsc = New System.Data.DataColumn("外径_3")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("肉厚_3")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("継手数_3")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("R1_3")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("R2_3")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("Ra_3")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("Ld_3")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("Ld低減_3")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("溶接低減_3")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("Ra1_3")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("Ra2_3")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        dsc = New System.Data.DataColumn("設計_3")
        dsc.DataType = System.Type.GetType("System.String")
        dst.Columns.Add(dsc)

        ' Each row array needs 13 values here, one more than in grid 2.
        Dim bf As String = ""

        For i As Integer = 0 To 15

            dst.Rows.Add(New Object() {i + 1, bf, bf, bf, bf, bf, bf, bf, bf, bf, bf, bf, bf})

        Next i

        Dim frmData As System.Data.DataSet
        frmData = New System.Data.DataSet("Data")
		
        frmData.Tables.Add(dst)

        DataGrid3.SetDataBinding(frmData, "Table")

        dst = frmData.Tables.Item(0)

        Dim dgs As System.Windows.Forms.DataGridTableStyle = New System.Windows.Forms.DataGridTableStyle

        dgs.MappingName = dst.TableName
        dgs.RowHeadersVisible = False
        dgs.ColumnHeadersVisible = False
        dgs.AlternatingBackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        dgs.HeaderBackColor = System.Drawing.Color.FromArgb(192, 192, 255)
        dgs.GridLineColor = System.Drawing.Color.FromArgb(192, 192, 255)
        dgs.AllowSorting = False

        ' The indexes run to 12 to cover the extra column. Widths of 50 go to indexes 1 to 3 and
        ' 12, and the editable columns are 1, 2, 3 and 12.
        For i As Integer = 0 To 12

            Dim dgc As New System.Windows.Forms.DataGridTextBoxColumn

            dgc.MappingName = dst.Columns(i).ColumnName
            dgc.HeaderText = dst.Columns(i).ColumnName
            dgc.NullText = ""

            If i = 0 Then
                dgc.Alignment = System.Windows.Forms.HorizontalAlignment.Center
            Else
                dgc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
            End If

            If i = 0 Then
                dgc.Width = 30
            ElseIf i < 4 Or i = 12 Then
                dgc.Width = 50
            Else
                dgc.Width = 40
            End If

            If i <> 1 And i <> 2 And i <> 3 And i <> 12 Then dgc.ReadOnly = True

            dgs.GridColumnStyles.Add(dgc)

        Next i

        DataGrid3.TableStyles.Add(dgs)

        Dim mydataset As System.Data.DataSet = DataGrid3.DataSource

        Dim mybindingManagerBase As CurrencyManager
        mybindingManagerBase = CType(Me.BindingContext.Item(mydataset, "Table"), CurrencyManager)

        Dim myDataView As DataView
        myDataView = mybindingManagerBase.List

        myDataView.AllowNew = False

    End Sub


    'Formの初期設定
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' job_id, mode and job_name are set before ext_def and get_ext_name run, and the file
        ' dialog filters are built from get_ext_name.
        job_id = 6
        mode = 0
        job_name = "杭の許容支持力"

        pr_caption = job_name

        ext_def()

        Me.Left = cur_left
        Me.Top = cur_top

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

        ' Puts the nine text boxes into an array so other code can loop over them; mnuNew_Click
        ' clears indexes 0 to 8.
        txtDatq(0) = Me.txtDatq0
        txtDatq(1) = Me.txtDatq1
        txtDatq(2) = Me.txtDatq2
        txtDatq(3) = Me.txtDatq3
        txtDatq(4) = Me.txtDatq4
        txtDatq(5) = Me.txtDatq5
        txtDatq(6) = Me.txtDatq6
        txtDatq(7) = Me.txtDatq7
        txtDatq(8) = Me.txtDatq8

        lblDatq(0) = Me.lblDatq0
        lblDatq(1) = Me.lblDatq1
        lblDatq(2) = Me.lblDatq2
        lblDatq(3) = Me.lblDatq3
        lblDatq(4) = Me.lblDatq4
        lblDatq(5) = Me.lblDatq5
        lblDatq(6) = Me.lblDatq6
        lblDatq(7) = Me.lblDatq7
        lblDatq(8) = Me.lblDatq8
        lblDatq(9) = Me.lblDatq9
        lblDatq(10) = Me.lblDatq10
        ToolTip1.SetToolTip(lblDatq2, "杭先端地盤にもとづく係数")
        ToolTip1.SetToolTip(lblDatq3, "杭材の地中の単位重量")
        ToolTip1.SetToolTip(lblDatq11, "先端抵抗N値")
        ToolTip1.SetToolTip(lblDatq12, "杭周地盤中の砂質地盤の平均N値")
        ToolTip1.SetToolTip(lblDatq13, "砂質地盤中にある杭の長さ")
        ToolTip1.SetToolTip(lblDatq14, "杭周地盤中の粘性土の一軸圧縮強度")
        ToolTip1.SetToolTip(lblDatq15, "粘性土中にある杭の長さ")

        ' Reads the stored options from rc_usr in binary mode. The first FileGet goes to byte
        ' position 5339. Position -1 makes each later read go on from where the last one ended, so
        ' opt(3), opt(4) and opt(5) sit in three consecutive Shorts, followed by dat0(0) and
        ' dat0(1).
        FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Read)

        Dim p1 As Long
        Dim sval As Short

        ' The loop runs 3 times, for i = 0, 1 and 2, filling opt(3) to opt(5).
        For i As Integer = 0 To 3 - 1
            If i = 0 Then
                p1 = 5339
            Else
                p1 = -1
            End If
            FileGet(1, sval, p1)
            opt(3 + i) = sval
        Next i

        ' dat0 is read with no position argument, so it follows straight after the three Shorts;
        ' frmMain_Closed must write the same items in the same order.
        For i As Integer = 0 To 2 - 1
            FileGet(1, dat0(i))
        Next i

        FileClose(1)

        ' Setting frm_act to 1 blocks the change handlers, which act only when frm_act = 0, so
        ' setting these controls in code doesn't call set_ctr and set_default over and over. Those
        ' two are called once, explicitly, before the flag is cleared.
        frm_act = 1

        txtDatq0.Text = ""
        txtDatq1.Text = "1"
        txtDatq2.Text = ""
        txtDatq3.Text = ""
        txtDatq4.Text = ""
        txtDatq5.Text = ""
        txtDatq6.Text = ""
        txtDatq7.Text = ""
        txtDatq8.Text = ""
        radOpt00.Checked = True
        cboOpt1.SelectedIndex = 0
        cboOpt2.SelectedIndex = 0
        cboOpt6.SelectedIndex = 0
        ' opt(3) = 0 selects radOpt30, and any other value selects radOpt31.
        If opt(3) = 0 Then
            radOpt30.Checked = True
        Else
            radOpt31.Checked = True
        End If

        ' opt(4) has three choices: 0, 1, and any other value, which falls to radOpt42.
        If opt(4) = 0 Then
            radOpt40.Checked = True
        ElseIf opt(4) = 1 Then
            radOpt41.Checked = True
        Else
            radOpt42.Checked = True
        End If

        If opt(5) = 0 Then
            radOpt50.Checked = True
        Else
            radOpt51.Checked = True
        End If

        ' The two stored values are shown through float_to_str with a second argument of 0.
        txtDat00.Text = float_to_str(dat0(0), 0)
        txtDat01.Text = float_to_str(dat0(1), 0)
        chkDefault.Checked = True

        set_ctr()
        set_default()

        frm_act = 0

        ' The grids are built after frm_act returns to 0. Later grid and data work (clear_data,
        ' show_dat) needs these tables to exist.
        InitGrid1()
        InitGrid2()
        InitGrid3()

        ' When get_command_line returns True, the form runs the same steps as mnuOpen_Click after
        ' a successful read. The start tab comes from opt(0): 0 or 1 gives tab 1, 2 or 3 gives tab
        ' 2, and 4 or more gives tab 3. For example, opt(0) = 3 opens tab index 2.
        If get_command_line() Then
            Me.Text = job_name & "-" & LCase(cur_name)
            do_read()
            If opt(0) < 2 Then
                TabInp.SelectedIndex = 1
            ElseIf opt(0) < 4 Then
                TabInp.SelectedIndex = 2
            Else
                TabInp.SelectedIndex = 3
            End If
            ' clear_data(0) runs before show_dat so the grids are emptied before the loaded values
            ' go in. set_ctr then matches the controls to the loaded options, and show_res draws
            ' the results last.
            clear_data(0)
            show_dat()
            set_ctr()
            show_res()
        End If

    End Sub

    'Formの終了
    Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed

        ' Saves the window position through put_win_pos.
        put_win_pos(Me.Left, Me.Top, 0, 0)

        ' Writes to the same layout that frmMain_Load reads: three Shorts from byte 5339 onward,
        ' then dat0(0) and dat0(1). Changing the order or types here without changing the load
        ' code would misread the file.
        FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Write)

        Dim p1 As Long

        For i As Integer = 0 To 3 - 1
            Dim sval As Short
            ' Each opt value is assigned to a Short before it is written, so each takes exactly
            ' two bytes in the file.
            sval = opt(3 + i)
            If i = 0 Then
                p1 = 5339
            Else
                p1 = -1
            End If
            FilePut(1, sval, p1)
        Next i


        For i As Integer = 0 To 2 - 1
            FilePut(1, dat0(i))
        Next i
        FileClose(1)

    End Sub

    'Formの閉じる前の処理
    Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' The prompt appears only when t_count > 0. inf_100(9) returning 0 means save first, -1
        ' means stay open, and any other value closes without saving.
        If t_count > 0 Then
            Dim ans As Integer = inf_100(9)
            If ans = 0 Then
                mnuSave_Click(eventSender, eventArgs)
                ' mnuName_Click sets cur_name only when the save dialog returns OK. If cur_name is
                ' still "" after the save attempt, the Save As was cancelled, so the close is
                ' cancelled too.
                If cur_name = "" Then eventArgs.Cancel = True
            ElseIf ans = -1 Then
                eventArgs.Cancel = True
            End If
        End If

    End Sub

    '新規(ファイルメニュー)
    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click

        If t_count > 0 Then
            ' inf_200 returning 0 keeps the current data. Any other answer discards it, and
            ' t_count is reset.
            If inf_200("現在のデータが失われますがよろしいですか") = 0 Then
                Exit Sub
            Else
                t_count = 0
            End If
        End If

        For i As Integer = 0 To 8
            txtDatq(i).Text = ""
        Next i
        ' Puts back the same default ("1") that frmMain_Load gives this box.
        txtDatq1.Text = "1"
        clear_data(0)

        ' With the name cleared, the next overwrite save goes through Save As.
        cur_name = ""
        cur_path = ""

        Me.Text = job_name

    End Sub

    '開く(ファイルメニュー)
    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click

        ' When there are unsaved changes and inf_100(10) returns 0, nothing is opened.
        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim fname As String = OpenFileDialog1.FileName
            ' read_data returns a value greater than 0 on success; the current path, directory and
            ' recent-file list change only in that case.
            If read_data(fname, 0) > 0 Then
                cur_path = fname
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = job_name & "-" & LCase(cur_name)
                do_read()
                ' The start tab is chosen from opt(0) in the same way as in frmMain_Load.
                If opt(0) < 2 Then
                    TabInp.SelectedIndex = 1
                ElseIf opt(0) < 4 Then
                    TabInp.SelectedIndex = 2
                Else
                    TabInp.SelectedIndex = 3
                End If
                clear_data(0)
                show_dat()
                set_ctr()
                show_res()
            End If
        End If
    End Sub

    '名前を付けて保存(ファイルメニュー)
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click

        Dim ver_old As Integer = 0
        ' One handler serves both save-as menu items, and only the exact caption text of the
        ' old-format item sets ver_old to 1. Any other sender, mnuName included, saves in the
        ' current format.
        If eventSender.text = "旧版の形式で保存(&L)..." Then ver_old = 1

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' do_write moves control values into the data before write_data saves them; without it
            ' the file would hold the last loaded or computed values.
            do_write()
            write_data(SaveFileDialog1.FileName, ver_old, 0)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = job_name & "-" & LCase(cur_name)
        End If

    End Sub

    '上書き保存(ファイルメニュー)
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        ' There are three cases. With no name yet, it runs Save As. If QueryZip is False for
        ' cur_path, the file is written in place. Otherwise the data goes to the temporary file
        ' FilTmp, and frmWriteZip rewrites it into the archive at cur_path under cur_name.
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
        ElseIf QueryZip(cur_path) = False Then
            do_write()
            write_data(cur_path, 0, 0)
        Else
            do_write()
            write_data(FilTmp, 0, 0)
            Dim frmZip As New frmWriteZip
            frmZip.OverwriteZipFile(cur_path, cur_name)
            frmZip.Dispose()
        End If

    End Sub

    'ZIP形式ファイルを開く(ファイルメニュー)
    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click

        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub

        Dim frmZip As New frmReadZip

        ' frmReadZip extracts the chosen entry to FilTmp and reports success by an nStat greater
        ' than 0; that temporary file is what read_data parses.
        frmZip.OpenZipFile()

        If frmZip.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                ' cur_path becomes the archive path while cur_name comes from the inner file name,
                ' so a later overwrite save sends the archive path to QueryZip.
                cur_path = frmZip.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frmZip.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                do_read()
                If opt(0) < 2 Then
                    TabInp.SelectedIndex = 1
                ElseIf opt(0) < 4 Then
                    TabInp.SelectedIndex = 2
                Else
                    TabInp.SelectedIndex = 3
                End If
                clear_data(0)
                show_dat()
                set_ctr()
                show_res()
            End If
            ' FilTmp is deleted whether or not read_data succeeded, but only when the extraction
            ' itself succeeded.
            System.IO.File.Delete(FilTmp)
        End If

        frmZip.Dispose()

    End Sub

    'ZIP形式ファイルに保存(ファイルメニュー)
    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click

        ' The data is written to FilTmp first, so frmWriteZip.SaveZipFile has a file to pack.
        do_write()
        write_data(FilTmp, 0, 0)

        Dim frmZip As New frmWriteZip
        frmZip.SaveZipFile()

        ' The current path, name and directory change only when nStat is greater than 0.
        If frmZip.nStat > 0 Then
            cur_path = frmZip.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frmZip.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = job_name & "-" & LCase(cur_name)
        End If

        frmZip.Dispose()

    End Sub

    '構造データのエクスポート(ファイルメニュー)
    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXML.Click

        ' Once load_exp_xml returns a value greater than 0, the data is recalculated before
        ' pile_f_190 runs, so the exported results match the current input.
        If load_exp_xml() > 0 Then
            do_calc()
            pile_f_190()
        End If

    End Sub

    '構造データのインポート(ファイルメニュー)
    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXML.Click

        ' The dialog opens in the folder of the last XML file chosen, if any.
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)

        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' After a successful pile_f_200, the name is cleared so the next save asks for a file
            ' name. Unlike the open paths, this path doesn't call show_res.
            If pile_f_200() > 0 Then
                cur_name = ""
                Me.Text = job_name
                If opt(0) < 2 Then
                    TabInp.SelectedIndex = 1
                ElseIf opt(0) < 4 Then
                    TabInp.SelectedIndex = 2
                Else
                    TabInp.SelectedIndex = 3
                End If
                clear_data(0)
                show_dat()
                set_ctr()
            End If
        End If

    End Sub

    'PDFファイルに保存(ファイルメニュー)
    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click

        ' When bTrial is True, PDF output is refused with err_100(99, 1).
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = IO.Path.GetDirectoryName(PdfFileName)

        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            ' Current control values are gathered before pile_f_pdf writes to PdfFileName.
            do_write()
            pile_f_pdf()
        End If

    End Sub

    '印刷(ファイルメニュー)
    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click

        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        ' A new PrinterSettings object is made each time, so the dialog starts from defaults
        ' rather than the last choice.
        PrintDialog1.PrinterSettings = New PrinterSettings
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            do_calc()
            ' Both counters are set to 1 so that PrintDocument1_PrintPage runs its first-page
            ' setup; it sets pr_page_count back to 0 once the page is drawn.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If


    End Sub

    '印刷プレビュー(ファイルメニュー)
    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click

        Dim Pform As New frmPreview
        ' The counters are set before the preview builds its pages. Choosing OK in the preview
        ' calls mnuPrint_Click, which checks bTrial and sets the counters again for the real
        ' print.
        do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        Pform.PrintPreviewControl1.Document = PrintDocument1
        If Pform.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
        End If
        Pform.Dispose()

    End Sub

    '印刷設定(ファイルメニュー)
    Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click

        load_prn_style()

    End Sub

    '終了(ファイルメニュー)
    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click

        Me.Close()

    End Sub

    '計算(実行メニュー)
    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click

        If do_calc() > 0 Then
            show_res()
        End If

    End Sub

    '目次(ヘルプメニュー)
    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click

        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)

    End Sub

    'トピックの検索(ヘルプメニュー)
    Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click

        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)

    End Sub

    'ツールバー
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Buttons are matched by position: 0 is Open, 1 is Save, 2 is Print and 3 is Preview.
        ' Reordering the toolbar buttons changes which command each one runs.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)

            Case 0 ' 開く

                mnuOpen_Click(sender, e)

            Case 1 ' 保存

                mnuSave_Click(sender, e)

            Case 2 ' 印刷

                mnuPrint_Click(sender, e)

            Case 3 ' プレビュー

                mnuPreview_Click(sender, e)

        End Select

    End Sub

    'オプション
    Private Sub radOpt00_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radOpt00.CheckedChanged, radOpt01.CheckedChanged, radOpt02.CheckedChanged, radOpt03.CheckedChanged, radOpt04.CheckedChanged

        ' This handler serves five radio buttons. CheckedChanged fires both for the button being
        ' cleared and for the one being checked, so one change of choice can run set_ctr and
        ' set_default twice.
        If frm_act = 0 Then
            set_ctr()
            set_default()
        End If

    End Sub

    'オプション
    Private Sub radOpt30_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radOpt30.CheckedChanged

        ' CheckedChanged fires whether radOpt30 is checked or cleared, so set_ctr runs when the
        ' selection moves on or off this button; set_default isn't called here.
        If frm_act = 0 Then
            set_ctr()
        End If

    End Sub

    'データグリッド1を消去するラベルをクリック
    Private Sub LinkClear1_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkClear1.LinkClicked

        ' clear_data takes a grid number: 1, 2 or 3 empties that grid, while 0 is used after
        ' loading and on New.
        clear_data(1)

    End Sub

    'データグリッド2を消去するラベルをクリック
    Private Sub LinkClear2_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkClear2.LinkClicked

        clear_data(2)

    End Sub

    'データグリッド3を消去するラベルをクリック
    Private Sub LinkClear3_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkClear3.LinkClicked

        clear_data(3)

    End Sub

    '計算実行ボタンクリック
    Private Sub btnCalc1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc1.Click, btnCalc2.Click, btnCalc3.Click

        ' All three calculate buttons run the same path as the menu item: do_calc, then show_res
        ' only if do_calc returns a value greater than 0.
        mnuCalc_Click(eventSender, eventArgs)

    End Sub

    '係数L,Dをクリック
    Private Sub LinkLD_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLD.LinkClicked

        Dim frmData As New frmPile_f2
        ' Stores this form's position in cur_left and cur_top, the shared fields that frmMain_Load
        ' reads to place a form, before the dialog opens.
        cur_left = Me.Left
        cur_top = Me.Top
        frmData.ShowDialog()

        frmData.Dispose()

    End Sub

    '荷重を直接入力するチェックボックス
    Private Sub chkDefault_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDefault.CheckedChanged

        If frm_act = 0 Then
            set_ctr()
            set_default()
        End If

    End Sub

    '砂質地盤等の強度
    Private Sub cboOpt1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOpt1.SelectedIndexChanged

        If frm_act = 0 Then
            set_ctr()
            set_default()
        End If

    End Sub

    '印刷ページ設定
    Private Sub PrintDocument1_PrintPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' If either counter is 0, it draws nothing; this happens after a failed setup or once the
        ' page has been printed.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then

            ' The print area is 80 units wide and 2 * pile_f_np() + 27 units tall. For example,
            ' pile_f_np() = 5 gives pr_yw = 37.
            pr_xw = 80
            pr_yw = 2 * pile_f_np() + 27

            pr_init(eventArgs.Graphics, eventArgs.PageBounds.Width, eventArgs.PageBounds.Height, 0)

            ' If pr_init leaves pr_xn or pr_yn at 0, both counters are cleared and printing stops
            ' with no page drawn.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                eventArgs.HasMorePages = False
                Exit Sub
            End If

        End If

        ' pile_f_180 draws the whole output on this one page, so HasMorePages is always False and
        ' no second page is ever requested.
        pile_f_180(eventArgs.Graphics)

        pr_page_count = 0
        eventArgs.HasMorePages = False

    End Sub

End Class
