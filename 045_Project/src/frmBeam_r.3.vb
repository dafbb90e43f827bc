Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Public Class frmBeam_r
    Inherits System.Windows.Forms.Form
#Region "初期値設定"
    ''' <summary>
    ''' Sets up the input side of the form: fills the axis text box array, the bar combo lists and
    ''' their default selections, and builds the ten-row input grid bound to DataGridBase.
    ''' </summary>
    Private Sub init_stage0()
        Dim i As Integer
        Dim tgA As DataGridTableStyle
        Dim tgC As DataGridTextBoxColumn
        Dim tbx As TextBox
        Dim dtst As DataSet
        Dim dtbl As DataTable
        Dim dcol As DataColumn

        txtAxis(0) = txtAxis0
        txtAxis(1) = txtAxis1
        txtAxis(2) = txtAxis2
        txtAxis(3) = txtAxis3
        txtAxis(4) = txtAxis4
        txtAxis(5) = txtAxis5
        txtAxis(6) = txtAxis6
        txtAxis(7) = txtAxis7
        txtAxis(8) = txtAxis8
        txtAxis(9) = txtAxis9
        txtAxis(10) = txtAxis10
        ' The array holds eleven entries, 0 to 10, so every loop over it must stop at 10.
        For i = 0 To 10
            txtAxis(i).Text = ""
        Next
        ToolTip1.SetToolTip(LabelL, "スパン長")
        ToolTip1.SetToolTip(LabelB, "梁の幅")
        ToolTip1.SetToolTip(LabelD, "梁のせい")
        ToolTip1.SetToolTip(LabelPhi, "梁の断面二次モーメントの増大率")

        'DataGrid
        Beam_r.get_default(txtTawami.Text, txtAdd1.Text)
        txtFc.Text = "21"
        txtKaburi.Text = "40"
        txtDatf00.Text = ""
        txtDatf01.Text = ""
        txtDatf02.Text = ""
        txtDatf03.Text = ""
        txtDatiSt0.Value = 100
        txtDatiSt1.Value = 200
        ' The material lists get three items and the size lists eleven. Every SelectedIndex set
        ' below must stay inside those counts, or WinForms throws ArgumentOutOfRangeException.
        For i = 0 To 2
            cboBarMat1.Items.Add(Beam_r.bar_m_c(i))
            cboBarMat2.Items.Add(Beam_r.bar_m_c(i))
        Next
        For i = 0 To 10
            cboBar1.Items.Add(Beam_r.bar_d_c(i))
            cboBar2.Items.Add(Beam_r.bar_d_c(i))
        Next
        ' The default selections are made while frm_act is 1 and it is reset to 0 afterwards.
        ' init_stage2 and init_view set their defaults the same way, so any new programmatic
        ' selection belongs inside such a window.
        frm_act = 1
        cboSpan.SelectedIndex = 0
        cboStat.SelectedIndex = 0
        cboCanti.SelectedIndex = 0
        cboMethod.SelectedIndex = 0
        cboM0.SelectedIndex = 0
        cboLoad.SelectedIndex = 0
        ' Index 4 needs at least five size items, which the loop above supplies.
        cboBar1.SelectedIndex = 4
        cboBar2.SelectedIndex = 0
        cboBarMat1.SelectedIndex = 1
        cboBarMat2.SelectedIndex = 0
        cboCenter.SelectedIndex = 0
        chkSection.Checked = True
        chkMc.Checked = False
        chkAlpha.Checked = True
        frm_act = 0

        'Create a DataSet.
        dtst = New DataSet("Data")
        'Create a DataTable..
        dtbl = New DataTable("Table")
        'Define DataColumn objects.
        dcol = New DataColumn("梁番号")
        ' Read-only still lets Rows.Add below fill in the beam numbers. It only blocks later
        ' edits.
        dcol.ReadOnly = True
        'DataColumn object's DataType property is set to the data type
        'of data that will be stored in the Column.
        dcol.DataType = System.Type.GetType("System.Int32")
        'The Add method of the DataColumn Collection of the table is
        'used to add the DataColumn to the DataTable.
        dtbl.Columns.Add(dcol)
        'Define DataColumn objects.
        dcol = New DataColumn("L")
        'DataColumn object's DataType property is set to the data type
        'of data that will be stored in the Column.
        dcol.DataType = System.Type.GetType("System.String")
        'The Add method of the DataColumn Collection of the table is
        'used to add the DataColumn to the DataTable.
        dtbl.Columns.Add(dcol)
        'Define DataColumn objects.
        dcol = New DataColumn("B")
        'DataColumn object's DataType property is set to the data type
        'of data that will be stored in the Column.
        dcol.DataType = System.Type.GetType("System.String")
        'The Add method of the DataColumn Collection of the table is
        'used to add the DataColumn to the DataTable.
        dtbl.Columns.Add(dcol)
        'Define DataColumn objects.
        dcol = New DataColumn("D")
        'DataColumn object's DataType property is set to the data type
        'of data that will be stored in the Column.
        dcol.DataType = System.Type.GetType("System.String")
        'The Add method of the DataColumn Collection of the table is
        'used to add the DataColumn to the DataTable.
        dtbl.Columns.Add(dcol)
        'Define DataColumn objects.
        dcol = New DataColumn("φ")
        'DataColumn object's DataType property is set to the data type
        'of data that will be stored in the Column.
        dcol.DataType = System.Type.GetType("System.String")
        'The Add method of the DataColumn Collection of the table is
        'used to add the DataColumn to the DataTable.
        dtbl.Columns.Add(dcol)

        ' Row 1 starts with φ = "1" and rows 2 to 10 start blank. The grid always holds ten rows,
        ' numbered 1 to 10, matching the first index 0 to 9 of the dat_ arrays.
        dtbl.Rows.Add(1, "", "", "", "1")
        For i = 1 To 9
            dtbl.Rows.Add(i + 1, "", "", "", "")
        Next
        'The table is added to the dataset.
        dtst.Tables.Add(dtbl)
        'Bind the grid to the DataTable in the DataSet through the DataView
        'of a BindingManagerBase.
        'The CurrencyManager is used to coordinate access to the underlying 
        'data source and is defined in the System.Windows.Forms namespace.
        'Data to the grid is provided through the Binding class.
        DataGridBase.SetDataBinding(dtst, "Table")
        'ｸﾞﾘｯﾄﾞの制御情報を設定
        dtbl = dtst.Tables(0)
        ' The style applies only while MappingName equals the bound table's name, "Table".
        tgA = New DataGridTableStyle
        'ﾃｰﾌﾞﾙ対応付け(TableName対応付け)
        tgA.MappingName = dtbl.TableName
        '列拡張子を隠す表示制御
        tgA.RowHeadersVisible = False
        '行拡張子を隠す表示制御
        tgA.ColumnHeadersVisible = False
        '行背景色変更
        tgA.AlternatingBackColor = Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(192, Byte))
        tgA.HeaderBackColor = Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(255, Byte))
        tgA.GridLineColor = Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(255, Byte))
        'ｿｰﾄ設定
        tgA.AllowSorting = False
        ''テーブル情報の全ての属性を対象として動的に制御情報を設定する場合
        For i = 0 To 4
            '新しいｸﾞﾘｯﾄﾞの制御情報生成
            tgC = New DataGridTextBoxColumn
            'MappingNameを指定(ColumnName対応付け)
            tgC.MappingName = dtbl.Columns(i).ColumnName
            tgC.HeaderText = dtbl.Columns(i).ColumnName
            '文字位置設定
            tgC.NullText = ""
            If i = 0 Then
                tgC.Alignment = HorizontalAlignment.Center
            Else
                tgC.Alignment = HorizontalAlignment.Right
            End If
            'ｸﾞﾘｯﾄﾞの制御情報の幅を設定
            tgC.Width = 50
            ' The number column is locked in the grid style as well as in the DataColumn.
            If i = 0 Then tgC.ReadOnly = True
            'GridColumnStylesにｸﾞﾘｯﾄﾞの制御情報を追加
            tgA.GridColumnStyles.Add(tgC)
            'ｸﾞﾘｯﾄﾞの制御情報にイベント追加
            tbx = tgC.TextBox
            ' Each column has its own edit TextBox, so the handler is attached once per column.
            ' All typing in the grid goes through tbBase_KeyPress.
            AddHandler tbx.KeyPress, AddressOf tbBase_KeyPress
        Next
        'ｸﾞﾘｯﾄﾞの表示スタイルにGridTableStylesの制御情報を追加
        DataGridBase.TableStyles.Add(tgA)
        'DataSource 及び DataMember を取得し,テーブルのビューを取得
        Dim dset As DataSet
        Dim bm As CurrencyManager
        Dim view As DataView
        ' The CurrencyManager is fetched with the same source and member given to SetDataBinding,
        ' so the view changed here is the one the grid shows.
        dset = DataGridBase.DataSource
        bm = BindingContext(dset, "Table")
        view = bm.List
        ' With AllowNew off the grid cannot append rows, so the row count stays at the ten added
        ' above.
        view.AllowNew = False  'DataGrid上からの入力を禁止
    End Sub
    ''' <summary>
    ''' Fills the five-slot control arrays for the load pages (5 by 5 text boxes and labels, combos,
    ''' check boxes, pictures, option pairs and links) and clears them.
    ''' </summary>
    Private Sub init_stage1()
        Dim i As Integer
        Dim j As Integer

        picCmq(0) = picCmq0
        picCmq(1) = picCmq1
        picCmq(2) = picCmq2
        picCmq(3) = picCmq3
        picCmq(4) = picCmq4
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
        txtDatf2(3, 0) = txtDatf3_0
        txtDatf2(3, 1) = txtDatf3_1
        txtDatf2(3, 2) = txtDatf3_2
        txtDatf2(3, 3) = txtDatf3_3
        txtDatf2(3, 4) = txtDatf3_4
        txtDatf2(4, 0) = txtDatf4_0
        txtDatf2(4, 1) = txtDatf4_1
        txtDatf2(4, 2) = txtDatf4_2
        txtDatf2(4, 3) = txtDatf4_3
        txtDatf2(4, 4) = txtDatf4_4
        For i = 0 To 4
            For j = 0 To 4
                ' Multiline is turned off before Height is set, so the text boxes stay single-line
                ' at 19 pixels.
                txtDatf2(i, j).Multiline = False
                txtDatf2(i, j).Text = ""
                txtDatf2(i, j).Height = 19
            Next
        Next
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
        lblInp1(3, 0) = lblInp13_0
        lblInp1(3, 1) = lblInp13_1
        lblInp1(3, 2) = lblInp13_2
        lblInp1(3, 3) = lblInp13_3
        lblInp1(3, 4) = lblInp13_4
        lblInp1(4, 0) = lblInp14_0
        lblInp1(4, 1) = lblInp14_1
        lblInp1(4, 2) = lblInp14_2
        lblInp1(4, 3) = lblInp14_3
        lblInp1(4, 4) = lblInp14_4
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
        lblInp2(3, 0) = lblInp23_0
        lblInp2(3, 1) = lblInp23_1
        lblInp2(3, 2) = lblInp23_2
        lblInp2(3, 3) = lblInp23_3
        lblInp2(3, 4) = lblInp23_4
        lblInp2(4, 0) = lblInp24_0
        lblInp2(4, 1) = lblInp24_1
        lblInp2(4, 2) = lblInp24_2
        lblInp2(4, 3) = lblInp24_3
        lblInp2(4, 4) = lblInp24_4
        For i = 0 To 4
            For j = 0 To 4
                lblInp1(i, j).Text = ""
                lblInp2(i, j).Text = ""
            Next
        Next
        cboCmqNum(0) = cboCmqNum0
        cboCmqNum(1) = cboCmqNum1
        cboCmqNum(2) = cboCmqNum2
        cboCmqNum(3) = cboCmqNum3
        cboCmqNum(4) = cboCmqNum4
        chkDati2(0) = chkDati20
        chkDati2(1) = chkDati21
        chkDati2(2) = chkDati22
        chkDati2(3) = chkDati23
        chkDati2(4) = chkDati24
        radCmqPic(0, 0) = radPic0_0
        radCmqPic(0, 1) = radPic0_1
        radCmqPic(1, 0) = radPic1_0
        radCmqPic(1, 1) = radPic1_1
        radCmqPic(2, 0) = radPic2_0
        radCmqPic(2, 1) = radPic2_1
        radCmqPic(3, 0) = radPic3_0
        radCmqPic(3, 1) = radPic3_1
        radCmqPic(4, 0) = radPic4_0
        radCmqPic(4, 1) = radPic4_1
        LinkRedraw(0) = LinkRedraw0
        LinkRedraw(1) = LinkRedraw1
        LinkRedraw(2) = LinkRedraw2
        LinkRedraw(3) = LinkRedraw3
        LinkRedraw(4) = LinkRedraw4
        ' The redraw links start hidden, like the ten position buttons below.
        For i = 0 To 4
            LinkRedraw(i).Visible = False
        Next
        radPos1(0) = radPos10
        radPos1(1) = radPos11
        radPos1(2) = radPos12
        radPos1(3) = radPos13
        radPos1(4) = radPos14
        radPos1(5) = radPos15
        radPos1(6) = radPos16
        radPos1(7) = radPos17
        radPos1(8) = radPos18
        radPos1(9) = radPos19
        For i = 0 To 9
            radPos1(i).Visible = False
        Next
        lblAxis1(0) = lblAxis10
        lblAxis1(1) = lblAxis11
        lblAxis1(2) = lblAxis12
        lblAxis1(3) = lblAxis13
        lblAxis1(4) = lblAxis14
        lblAxis1(5) = lblAxis15
        lblAxis1(6) = lblAxis16
        lblAxis1(7) = lblAxis17
        lblAxis1(8) = lblAxis18
        lblAxis1(9) = lblAxis19
        lblAxis1(10) = lblAxis110
        For i = 0 To 10
            lblAxis1(i).Text = ""
        Next
        lblName(0) = lblName0
        lblName(1) = lblName1
        lblName(2) = lblName2
        lblName(3) = lblName3
        lblName(4) = lblName4
        For i = 0 To 4
            lblName(i).Text = "-"
        Next
        lnkName(0) = LinkName0
        lnkName(1) = LinkName1
        lnkName(2) = LinkName2
        lnkName(3) = LinkName3
        lnkName(4) = LinkName4

        txtDatf1.Text = ""
        lblType.Text = ""
        lblSpan.Text = ""
    End Sub
    ''' <summary>
    ''' Sets up the result side: bar combos, result labels, position buttons, axis labels, the 18
    ''' text boxes in txtDati, and the read-only result grid.
    ''' </summary>
    Private Sub init_stage2()
        Dim i As Integer
        Dim tgA As DataGridTableStyle
        Dim tgC As DataGridTextBoxColumn
        Dim dtst As DataSet
        Dim dtbl As DataTable
        Dim dcol As DataColumn
        Dim drow As DataRow

        For i = 0 To 10
            cboBarUse1.Items.Add(Beam_r.bar_d_c(i))
            cboBarUse2.Items.Add(Beam_r.bar_d_c(i))
        Next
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
        For i = 0 To 15
            lblResf(i).Text = ""
        Next
        radPos2(0) = radPos20
        radPos2(1) = radPos21
        radPos2(2) = radPos22
        radPos2(3) = radPos23
        radPos2(4) = radPos24
        radPos2(5) = radPos25
        radPos2(6) = radPos26
        radPos2(7) = radPos27
        radPos2(8) = radPos28
        radPos2(9) = radPos29
        For i = 0 To 9
            radPos2(i).Visible = False
        Next
        lblAxis2(0) = lblAxis20
        lblAxis2(1) = lblAxis21
        lblAxis2(2) = lblAxis22
        lblAxis2(3) = lblAxis23
        lblAxis2(4) = lblAxis24
        lblAxis2(5) = lblAxis25
        lblAxis2(6) = lblAxis26
        lblAxis2(7) = lblAxis27
        lblAxis2(8) = lblAxis28
        lblAxis2(9) = lblAxis29
        lblAxis2(10) = lblAxis210
        For i = 0 To 10
            lblAxis2(i).Text = ""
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
        txtDati(10) = txtDati10
        txtDati(11) = txtDati11
        txtDati(12) = txtDati12
        txtDati(13) = txtDati13
        txtDati(14) = txtDati14
        txtDati(15) = txtDati15
        txtDati(16) = txtDati16
        txtDati(17) = txtDati17

        '梁幅及び梁せい
        frm_act = 1
        cboBarUse1.SelectedIndex = 4
        cboBarUse2.SelectedIndex = 0
        chkPrint.Checked = True
        txtDatc1.Text = ""
        frm_act = 0

        'Create a DataSet.
        dtst = New DataSet("Data")
        'Create a DataTable..
        dtbl = New DataTable("Table")
        'Define DataColumn objects.
        dcol = New DataColumn("左軸名")
        'DataColumn object's DataType property is set to the data type
        'of data that will be stored in the Column.
        dcol.DataType = System.Type.GetType("System.String")
        'The Add method of the DataColumn Collection of the table is
        'used to add the DataColumn to the DataTable.
        dtbl.Columns.Add(dcol)
        'Define DataColumn objects.
        dcol = New DataColumn("左端M")
        'DataColumn object's DataType property is set to the data type
        'of data that will be stored in the Column.
        dcol.DataType = System.Type.GetType("System.String")
        'The Add method of the DataColumn Collection of the table is
        'used to add the DataColumn to the DataTable.
        dtbl.Columns.Add(dcol)
        'Define DataColumn objects.
        dcol = New DataColumn("中央M")
        'DataColumn object's DataType property is set to the data type
        'of data that will be stored in the Column.
        dcol.DataType = System.Type.GetType("System.String")
        'The Add method of the DataColumn Collection of the table is
        'used to add the DataColumn to the DataTable.
        dtbl.Columns.Add(dcol)
        'Define DataColumn objects.
        dcol = New DataColumn("右端M")
        'DataColumn object's DataType property is set to the data type
        'of data that will be stored in the Column.
        dcol.DataType = System.Type.GetType("System.String")
        'The Add method of the DataColumn Collection of the table is
        'used to add the DataColumn to the DataTable.
        dtbl.Columns.Add(dcol)
        'Define DataColumn objects.
        dcol = New DataColumn("δ")
        'DataColumn object's DataType property is set to the data type
        'of data that will be stored in the Column.
        dcol.DataType = System.Type.GetType("System.String")
        'The Add method of the DataColumn Collection of the table is
        'used to add the DataColumn to the DataTable.
        dtbl.Columns.Add(dcol)
        'Define DataColumn objects.
        dcol = New DataColumn("δ/L")
        'DataColumn object's DataType property is set to the data type
        'of data that will be stored in the Column.
        dcol.DataType = System.Type.GetType("System.String")
        'The Add method of the DataColumn Collection of the table is
        'used to add the DataColumn to the DataTable.
        dtbl.Columns.Add(dcol)
        'Define DataColumn objects.
        dcol = New DataColumn("D/L")
        'DataColumn object's DataType property is set to the data type
        'of data that will be stored in the Column.
        dcol.DataType = System.Type.GetType("System.String")
        'The Add method of the DataColumn Collection of the table is
        'used to add the DataColumn to the DataTable.
        dtbl.Columns.Add(dcol)
        ' Each Rows.Add passes seven values, one per column. A call with more values than columns
        ' throws ArgumentException.
        For i = 0 To 9
            'Create values for each row. The values are Input To be 
            'added to the table.
            drow = dtbl.Rows.Add("", "", "", "", "", "", "")
        Next
        'The table is added to the dataset.
        dtst.Tables.Add(dtbl)
        'Bind the grid to the DataTable in the DataSet through the DataView
        'of a BindingManagerBase.
        'The CurrencyManager is used to coordinate access to the underlying 
        'data source and is defined in the System.Windows.Forms namespace.
        'Data to the grid is provided through the Binding class.
        DataGridRes.SetDataBinding(dtst, "Table")
        'ｸﾞﾘｯﾄﾞの制御情報を設定
        dtbl = dtst.Tables(0)
        tgA = New DataGridTableStyle
        'ﾃｰﾌﾞﾙ対応付け(TableName対応付け)
        tgA.MappingName = dtbl.TableName
        '列拡張子を隠す表示制御
        tgA.RowHeadersVisible = False
        '行拡張子を隠す表示制御
        tgA.ColumnHeadersVisible = False
        '行背景色変更
        tgA.AlternatingBackColor = Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(192, Byte))
        tgA.HeaderBackColor = Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(255, Byte))
        tgA.GridLineColor = Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(255, Byte))
        'ｿｰﾄ設定
        tgA.AllowSorting = False
        ''テーブル情報の全ての属性を対象として動的に制御情報を設定する場合
        For i = 0 To 6
            '新しいｸﾞﾘｯﾄﾞの制御情報生成
            tgC = New DataGridTextBoxColumn
            'MappingNameを指定(ColumnName対応付け)
            tgC.MappingName = dtbl.Columns(i).ColumnName
            tgC.HeaderText = dtbl.Columns(i).ColumnName
            '文字位置設定
            tgC.NullText = ""
            If i = 0 Then
                tgC.Alignment = HorizontalAlignment.Center
            Else
                tgC.Alignment = HorizontalAlignment.Right
            End If
            'ｸﾞﾘｯﾄﾞの制御情報の幅を設定
            If i < 5 Then
                tgC.Width = 40
            Else
                tgC.Width = 50
            End If
            ' Every result column is read-only and no KeyPress handler is attached, so this grid
            ' is display only.
            tgC.ReadOnly = True
            'GridColumnStylesにｸﾞﾘｯﾄﾞの制御情報を追加
            tgA.GridColumnStyles.Add(tgC)
        Next
        'ｸﾞﾘｯﾄﾞの表示スタイルにGridTableStylesの制御情報を追加
        DataGridRes.TableStyles.Add(tgA)
        'DataSource 及び DataMember を取得し,テーブルのビューを取得
        Dim dset As DataSet
        Dim bm As CurrencyManager
        Dim view As DataView
        dset = DataGridRes.DataSource
        bm = BindingContext(dset, "Table")
        view = bm.List
        view.AllowNew = False  'DataGrid上からの入力を禁止
    End Sub
    ''' <summary>
    ''' Resets all data arrays to their defaults. The loop bounds (18, 10 by 27, 6, 10 by 35, 10 by
    ''' 5 by 5, 10 by 4, 11) must match the declared array sizes.
    ''' </summary>
    Private Sub init_data()
        Dim i As Integer, j As Integer, k As Integer

        For i = 0 To 17
            dat_i0(i) = 0
        Next i
        ' dat_i0(4) is the one item of dat_i0 that starts at 1 instead of 0.
        dat_i0(4) = 1
        For i = 0 To 9
            For j = 0 To 26
                dat_i1(i, j) = 0
            Next j
            dat_i1(i, 4) = -1
            dat_i1(i, 17) = -1
            ' For j = 0 to 2 this sets columns 5, 9 and 13 and columns 7, 11 and 15 to 2, columns
            ' 18, 20 and 22 to 2, and columns 19, 21 and 23 to 200.
            For j = 0 To 2
                dat_i1(i, 5 + 4 * j) = 2
                dat_i1(i, 7 + 4 * j) = 2
                dat_i1(i, 18 + 2 * j) = 2
                dat_i1(i, 19 + 2 * j) = 200
            Next j
            For j = 0 To 4
                dat_i2(i, j) = 0
                dat_name(i, j) = "-"
            Next j
        Next i
        For i = 0 To 5
            dat_f0(i) = 0
        Next i
        For i = 0 To 9
            For j = 0 To 34
                dat_f1(i, j) = 0
            Next j
            For j = 0 To 4
                For k = 0 To 4
                    dat_f2(i, j, k) = 0
                Next k
            Next j
            For j = 0 To 3
                dat_f3(i, j) = 0
            Next j
            dat_phi(i) = 0
        Next i
        dat_c0 = ""
        For i = 0 To 9
            dat_c1(i) = ""
        Next i
        For i = 0 To 10
            axis(i) = ""
        Next i
        dat_add(0) = 0
        dat_add(1) = 0
    End Sub
    ''' <summary>
    ''' Shows the first tab with stage 0. It runs show_dat and set_ctr with -1, the same argument
    ''' used after init_data at load.
    ''' </summary>
    Private Sub init_view()
        frm_act = 1
        TabStage.SelectedIndex = 0
        frm_act = 0
        stage = 0
        show_dat(-1)
        set_ctr(-1)
    End Sub
#End Region
#Region "コントロールイベント"
    ''' <summary>
    ''' Load order matters. The control arrays must be filled by init_stage0 to init_stage2 before
    ''' init_data and set_ctr(-1), and before any command-line data is loaded and shown.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        frm_load = 1
        job_id = 17
        mode = 0
        job_name = "連続梁の一連計算"
        pr_caption = job_name

        Beam_r.ext_def()
        set_stat()
        ' cur_left and cur_top are read only after ext_def and set_stat have run.
        Me.Left = cur_left
        Me.Top = cur_top

        ' Beam_r gets its reference to this form before any Beam_r calculation below runs.
        Beam_r.frmMain = Me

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

        ' The check box shows the inverse of prn_moment_curve.
        chkMomentCurve.Checked = Not int_to_bool(prn_moment_curve)

        init_stage0()
        init_stage1()
        init_stage2()
        init_data()
        set_ctr(-1)
        ' max_count records the highest counter reached. frmMain_Closed deletes temp files 1 to
        ' max_count, so every path that raises counter must also raise max_count.
        max_count = 0

        Dim sXmlFile As String
        ' An XML file given on the command line takes precedence over a plain command-line data
        ' file.
        If get_command_line_xml(sXmlFile) Then
            XmlMod.XmlFileName = sXmlFile
            Dim lcount As Integer = 0
            lcount = Beam_r.beam_r_2000(dat_i0, dat_i1, dat_i2, _
            dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, _
            dat_c0, dat_c1, axis, dat_name)
            ' A count of 0 or less leaves the form in its initialised state.
            If lcount > 0 Then
                counter = lcount
                ' cur_name is left empty so that the first Save falls through to Save As.
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                If counter > max_count Then max_count = counter
                show_update()
            End If
        Else
            If get_command_line() Then
                Beam_r.file_split()
                Me.Text = frm_caption()
                If counter > max_count Then max_count = counter
                show_update()
            End If
        End If
    End Sub
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        mode = 0
        update_stat()
    End Sub
    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim i As Integer
        Dim temp_name As String

        ' Temp files are numbered from 1, and missing ones are skipped.
        For i = 1 To max_count
            temp_name = get_temp_name(i)
            If File.Exists(temp_name) Then File.Delete(temp_name)
        Next i
        put_win_pos(Me.Left, Me.Top, cmq_style, 1)

        ' Both helper forms are disposed with the main form, so nothing may use them after this.
        Beam_r.frmOverView.Dispose()
        frmUpdate.Dispose()
    End Sub
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing asks only when t_count is above 0. Result 0 saves first and -1 cancels the
        ' close. Any other result lets the form close without saving.
        If t_count > 0 Then
            Select Case inf_100(9)
                Case 0
                    mnuSave_Click(sender, e)
                    If cur_name = "" Then e.Cancel = True
                Case -1
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
    End Sub
#End Region
#Region "メニュー選択"
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' If inf_100(10) returns 0 the new-file action is abandoned and nothing is cleared.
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
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Dim r As Integer
        ' Opening asks the same question as New before replacing the current data.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            r = read_data(OpenFileDialog1.FileName, 0)
            ' Path, name and directory change only when read_data returns a count above 0. A
            ' failed read keeps the previous file as current.
            If r > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                ' cur_dir is updated so the next dialog opens in this folder.
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Beam_r.file_split()
                Me.Text = frm_caption()
                If counter > max_count Then max_count = counter
                show_update()
            End If
        End If
    End Sub
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        mnuName.Click, mnuNameOld.Click
        Dim r, k As Integer
        k = 0
        ' The old format is chosen only when the sender's text matches this menu caption exactly,
        ' mnemonic included. If the caption is renamed, k stays 0.
        If sender.text = "旧版の形式で保存(&L)..." Then k = 1
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' file_chain runs before every write_data call in this region.
            Beam_r.file_chain()
            write_data(SaveFileDialog1.FileName, k, 0)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        Dim r As Integer
        ' An empty cur_name, as after a command-line XML load, routes Save to Save As.
        If cur_name = "" Then
            mnuName_Click(sender, e)
        Else
            ' For a zip project the data is written to FilTmp first and then packed into the
            ' existing archive under cur_name.
            If QueryZip(cur_path) Then
                Beam_r.file_chain()
                write_data(FilTmp, 0, 0)
                Dim W As New frmWriteZip()
                W.OverwriteZipFile(cur_path, cur_name)
                W.Dispose()
            Else
                Beam_r.file_chain()
                write_data(cur_path, 0, 0)
            End If
        End If
    End Sub
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        Dim r1 As Integer
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        ' frmReadZip extracts into FilTmp. nStat above 0 means a file was extracted.
        Dim R As New frmReadZip()
        R.OpenZipFile()
        If R.nStat > 0 Then
            r1 = read_data(FilTmp, 0)
            If r1 > 0 Then
                ' cur_path is the archive, while cur_name comes from the file name inside it.
                cur_path = R.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(R.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Beam_r.file_split()
                Me.Text = frm_caption()
                If counter > max_count Then max_count = counter
                show_update()
            End If
            ' FilTmp is deleted after any extraction, whether or not read_data succeeded.
            File.Delete(FilTmp)
        End If
        R.Dispose()
    End Sub
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        Dim r As Integer
        Beam_r.file_chain()
        ' FilTmp must be written before SaveZipFile, which packs it into the archive.
        write_data(FilTmp, 0, 0)
        Dim W As New frmWriteZip()
        W.SaveZipFile()
        If W.nStat > 0 Then
            cur_path = W.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(W.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        W.Dispose()
    End Sub
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click

        ' With counter at 0 there is nothing to export. err_100(12, 0) is reported instead.
        If counter = 0 Then
            Call err_100(12, 0)
            Exit Sub
        End If

        ' beam_r_190 runs only when load_exp_xml returns a value above 0.
        If Beam_r.load_exp_xml() > 0 Then Call Beam_r.beam_r_190()
    End Sub
#End Region
End Class
