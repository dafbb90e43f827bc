' Sets up and drives a beam input form: three initialisers build control arrays and two fixed-size
' grids, init_data resets the shared model arrays, and init_view returns the display to its
' starting stage. The Load handler runs these in order, and Activated reads the record at index
' counter into the controls the first time current is 0. The menu handlers move the model between
' files, zip archives and XML through read_data, write_data, do_calc, file_chain, file_split and
' do_read, keeping cur_path, cur_name and cur_dir in step. Closing hides the form instead of
' destroying it, so the same instance and its arrays are reused.
Option Strict Off
Option Explicit On 
Imports System.Math
Imports System.Windows.Forms
Imports System.io
Imports C1.C1Pdf
Imports C1.Win.C1Zip

Partial Public Class frmBeam_r0
	Inherits System.Windows.Forms.Form
#Region "入力画面の初期化(base update dialog)"
    ''' <summary>
    ''' Copies the designer's separate controls into indexable arrays so that later code can loop
    ''' over them, fills the combo boxes, and builds the editable beam grid. The grid has 10 rows
    ''' and cannot grow.
    ''' </summary>
    Private Sub init_stage0()
        '   軸名一覧を配列にセット
        '   0:軸名     ------------------------------------------------
        'axis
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

        Dim i As Integer
        ' Clears all 11 axis name boxes at indexes 0 through 10.
        For i = 0 To 10
            txtAxis(i).Text = ""
        Next i

        ToolTip1.SetToolTip(LabelL, "スパン長")
        ToolTip1.SetToolTip(LabelB, "梁の幅")
        ToolTip1.SetToolTip(LabelD, "梁のせい")
        ToolTip1.SetToolTip(LabelPhi, "梁の断面二次モーメントの増大率")
        ' Passes the Text of txtTawami and txtAdd1 to get_default.
        get_default(txtTawami.Text, txtAdd1.Text)

        '   コンボ類を0にする
        '   入力画面の初期化(各コントロールの初期化)　----------------------------
        txtFc.Text = "21"

        txtKaburi.Text = "40"
        txtDatf00.Text = ""
        txtDatf01.Text = ""
        txtDatf02.Text = ""
        txtDatf03.Text = ""

        txtDatiSt0.Value = New Decimal(100)
        txtDatiSt1.Value = New Decimal(200)

        ' Only the first 3 entries of bar_m_c and the first 11 of bar_d_c are loaded. The
        ' SelectedIndex values set below must stay inside these counts, so 4 picks the fifth bar
        ' size.
        For i = 0 To 2
            cboBarMat1.Items.Add(bar_m_c(i))
            cboBarMat2.Items.Add(bar_m_c(i))
        Next i

        For i = 0 To 10
            cboBar1.Items.Add(bar_d_c(i))
            cboBar2.Items.Add(bar_d_c(i))
        Next i

        ' frm_act is raised to 1 while the selections are set and put back to 0 afterward. This
        ' lets any handler that checks frm_act tell these programmatic changes apart from user
        ' choices.
        frm_act = 1
        cboSpan.SelectedIndex = 0
        cboStat.SelectedIndex = 0
        cboCanti.SelectedIndex = 0
        cboMethod.SelectedIndex = 0
        cboM0.SelectedIndex = 0
        cboLoad.SelectedIndex = 0
        cboBar1.SelectedIndex = 4
        cboBar2.SelectedIndex = 0
        cboBarMat1.SelectedIndex = 1
        cboBarMat2.SelectedIndex = 0
        cboCenter.SelectedIndex = 0
        chkSection.Checked = True
        chkMc.Checked = True
        chkAlpha.Checked = True
        frm_act = 0

        'datagridの設定を行う
        '   データセットの作成
        Dim ds As New DataSet("Data")
        Dim t As New DataTable("Table")

        '   テーブル・スキーマの作成
        Dim c As DataColumn
        ' The beam number column is the only Int32 column and it is read-only. L, B, D and φ are
        ' kept as strings, so an empty cell stays empty text instead of a number.
        c = New DataColumn("梁番号")
        c.ReadOnly = True
        c.DataType = System.Type.GetType("System.Int32")
        t.Columns.Add(c)
        c = New DataColumn("L")
        c.DataType = System.Type.GetType("System.String")
        t.Columns.Add(c)
        c = New DataColumn("B")
        c.DataType = System.Type.GetType("System.String")
        t.Columns.Add(c)
        c = New DataColumn("D")
        c.DataType = System.Type.GetType("System.String")
        t.Columns.Add(c)
        c = New DataColumn("φ")
        c.DataType = System.Type.GetType("System.String")
        t.Columns.Add(c)

        '   10個の存在しないデータを追加(new)
        t.Rows.Add(New Object() {1, "", "", "", "1"})
        For i = 1 To 9
            t.Rows.Add(New Object() {i + 1, "", "", "", ""})
        Next
        ds.Tables.Add(t)

        '   ステップ 2 : DataGrid コントロールにバインドします。
        DataGridBase.SetDataBinding(ds, "Table")

        '   ステップ 1 : TableStyle を作成します。
        '   DataGrid で TableStyle オブジェクトを使います。テーブルのデフォルトの
        '   プロパティは、TableStyle オブジェクトを作成して設定します。TableStyle の表示は、列ヘッダー、行ヘッダー、テーブル名、列幅、およびスタイル name のような
        ' アプリケーションのニーズに合わせてプロパティを設定します。

        '   データ テーブルを取得します。
        Dim dt As DataTable = ds.Tables(0)

        '   TableStyle を作成し、そのプロパティを設定します。
        Dim TableStyle As New DataGridTableStyle()

        TableStyle.MappingName = dt.TableName                       ' データ ソース オブジェクトを指定します。
        TableStyle.RowHeadersVisible = False                        ' 行ヘッダーを表示しないように設定します。
        TableStyle.ColumnHeadersVisible = False                     ' 列ヘッダーを表示しないように設定します。
        TableStyle.AlternatingBackColor = Color.FromArgb(255, 255, 192)
        TableStyle.HeaderBackColor = Color.FromArgb(192, 192, 255)
        TableStyle.GridLineColor = Color.FromArgb(192, 192, 255)
        TableStyle.AllowSorting = False

        '   ステップ 2 : TableStyle に DataGridColumnStyle オブジェクトを作成
        '   します。
        '   DGTableStyle を使って ColumnStyle を作成します。列の表示に必要な
        '   プロパティは、プログラム的に設定できます。たとえば、列見出しやヌル
        '   値の表形式などです。

        Dim j As Integer    '   列数を保持します。
        Dim c0 As DataGridTextBoxColumn
        ' Builds one column style for each of the 5 columns in the same order as the table. Column
        ' 0 is centred and locked, and the other columns are right-aligned and 50 wide.
        For j = 0 To 4
            c0 = New DataGridTextBoxColumn()
            c0.MappingName = dt.Columns(j).ColumnName    ' データ ソース オブジェクトを指定します。
            c0.HeaderText = dt.Columns(j).ColumnName     ' ヘッダー テキストを設定します。
            c0.NullText = ""

            If j = 0 Then
                c0.Alignment = HorizontalAlignment.Center
            Else
                c0.Alignment = HorizontalAlignment.Right
            End If
            c0.Width = 50
            If j = 0 Then
                c0.ReadOnly = True
            End If
            TableStyle.GridColumnStyles.Add(c0)

            ' Each column's edit TextBox sends its key presses to tbBase_KeyPress, so that handler
            ' filters typing in every grid cell.
            Dim dtb As TextBox = c0.TextBox
            AddHandler dtb.KeyPress, AddressOf tbBase_KeyPress
        Next j

        ' ステップ 3 : DataGrid の TableStyles 集合に TableStyle を追加します。
        '   ステップ 1 で作成した TableStyle を DataGrid の TableStyles コレクション
        '   に追加します。

        DataGridBase.TableStyles.Add(TableStyle)

        '   カレンシ マネージャを取得します。
        Dim dsb As DataSet = CType(DataGridBase.DataSource, DataSet)
        ' The DataView is reached through the form's CurrencyManager for the same source and
        ' member, "Table". Turning off AllowNew there stops the grid from adding an 11th row.
        Dim cm As CurrencyManager = CType(Me.BindingContext(dsb, "Table"), CurrencyManager)
        Dim dv As DataView = CType(cm.List, DataView)
        dv.AllowNew = False

    End Sub
#End Region
#Region "入力画面の初期化(Cmq)"
    ''' <summary>
    ''' Builds the control arrays for the five load-case slots. Each slot has a picture, five value
    ''' boxes, two rows of five labels, a combo box, a check box, a pair of radio buttons, a redraw
    ''' link and a name link. The method also resets the text shown on them.
    ''' </summary>
    Private Sub init_stage1()
        'Cmq図
        picCmq(0) = picCmq0
        picCmq(1) = picCmq1
        picCmq(2) = picCmq2
        picCmq(3) = picCmq3
        picCmq(4) = picCmq4

        'cmq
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

        Dim i, j As Integer
        ' The 5×5 value boxes are forced to single-line with a height of 19, and then cleared.
        For i = 0 To 4
            For j = 0 To 4
                txtDatf2(i, j).Multiline = False
                txtDatf2(i, j).Text = ""
                txtDatf2(i, j).Height = 19
            Next j
        Next i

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
            Next j
        Next i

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
        ' The redraw links start hidden.
        For i = 0 To 4
            LinkRedraw(i).Visible = False
        Next i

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
        ' All 10 position radio buttons start hidden. Other code must make them visible for the
        ' spans that actually exist.
        For i = 0 To 9
            radPos1(i).Visible = False
        Next i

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
        Next i

        lblName(0) = lblName0
        lblName(1) = lblName1
        lblName(2) = lblName2
        lblName(3) = lblName3
        lblName(4) = lblName4
        ' "-" matches the default that init_data gives to dat_name, so an empty slot looks the
        ' same before and after data is loaded.
        For i = 0 To 4
            lblName(i).Text = "-"
        Next i

        lnkName(0) = LinkName0
        lnkName(1) = LinkName1
        lnkName(2) = LinkName2
        lnkName(3) = LinkName3
        lnkName(4) = LinkName4

        txtDatf1.Text = ""
        lblType.Text = ""
        lblSpan.Text = ""
    End Sub
#End Region
#Region "入力画面の初期化(結果)"
    ''' <summary>
    ''' Prepares the result tab. It fills the bar-use combo boxes, builds arrays of result labels,
    ''' position radios, axis labels and the 18 txtDati boxes, and creates a read-only result grid
    ''' with 10 rows.
    ''' </summary>
    Private Sub init_stage2()
        Dim i As Integer
        For i = 0 To 10
            cboBarUse1.Items.Add(bar_d_c(i))
            cboBarUse2.Items.Add(bar_d_c(i))
        Next i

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
        ' Clears the 16 result labels, index 0 to 15.
        For i = 0 To 15
            lblResf(i).Text = ""
        Next i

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
        Next i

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
        Next i

        ' The 18 txtDati boxes are only gathered into the array here. Their text is not cleared.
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

        ' Same frm_act bracketing as in init_stage0 for the default selections.
        frm_act = 1
        cboBarUse1.SelectedIndex = 4
        cboBarUse2.SelectedIndex = 0
        chkPrint.Checked = True
        txtDatc1.Text = ""
        frm_act = 0

        'datagridの設定を行う
        '   データセットの作成
        Dim ds As New DataSet("Data")
        Dim t As New DataTable("Table")

        '   テーブル・スキーマの作成
        Dim c As DataColumn
        c = New DataColumn("左軸名")
        c.DataType = System.Type.GetType("System.String")
        t.Columns.Add(c)
        c = New DataColumn("左端M")
        c.DataType = System.Type.GetType("System.String")
        t.Columns.Add(c)
        c = New DataColumn("中央M")
        c.DataType = System.Type.GetType("System.String")
        t.Columns.Add(c)
        c = New DataColumn("右端M")
        c.DataType = System.Type.GetType("System.String")
        t.Columns.Add(c)
        c = New DataColumn("δ")
        c.DataType = System.Type.GetType("System.String")
        t.Columns.Add(c)
        c = New DataColumn("δ/L")
        c.DataType = System.Type.GetType("System.String")
        t.Columns.Add(c)
        c = New DataColumn("D/L")
        c.DataType = System.Type.GetType("System.String")
        t.Columns.Add(c)

        '   10行の空データを追加
        For i = 0 To 9
            ' Creates 10 empty rows, one for each beam row in the base grid, with the 7 result
            ' columns left blank.
            t.Rows.Add(New Object() {"", "", "", "", "", "", ""})
        Next
        ds.Tables.Add(t)

        '   DataGrid コントロールにバインドします。
        DataGridRes.SetDataBinding(ds, "Table")

        '   データ テーブルを取得します。
        Dim dt As DataTable = ds.Tables(0)

        '   TableStyle を作成し、そのプロパティを設定します。
        Dim TableStyle As New DataGridTableStyle()

        TableStyle.MappingName = dt.TableName
        TableStyle.RowHeadersVisible = False
        TableStyle.ColumnHeadersVisible = False
        TableStyle.AlternatingBackColor = Color.FromArgb(255, 255, 192)
        TableStyle.HeaderBackColor = Color.FromArgb(192, 192, 255)
        TableStyle.GridLineColor = Color.FromArgb(192, 192, 255)
        TableStyle.AllowSorting = False

        '   列スタイルを作成します(すべて読み取り専用)。
        Dim j As Integer
        Dim c0 As DataGridTextBoxColumn
        ' Every result column is read-only. The five columns from the axis name to δ are 40 wide,
        ' and δ/L and D/L are 50 wide.
        For j = 0 To 6
            c0 = New DataGridTextBoxColumn()
            c0.MappingName = dt.Columns(j).ColumnName
            c0.HeaderText = dt.Columns(j).ColumnName
            c0.NullText = ""

            If j = 0 Then
                c0.Alignment = HorizontalAlignment.Center
            Else
                c0.Alignment = HorizontalAlignment.Right
            End If
            If j < 5 Then
                c0.Width = 40
            Else
                c0.Width = 50
            End If
            c0.ReadOnly = True
            TableStyle.GridColumnStyles.Add(c0)
        Next j

        DataGridRes.TableStyles.Add(TableStyle)

        '   カレンシ マネージャを取得します。
        Dim dsb As DataSet = CType(DataGridRes.DataSource, DataSet)
        ' Disables new rows on the result view in the same way as the base grid, so it stays at 10
        ' rows.
        Dim cm As CurrencyManager = CType(Me.BindingContext(dsb, "Table"), CurrencyManager)
        Dim dv As DataView = CType(cm.List, DataView)
        dv.AllowNew = False
    End Sub
#End Region
#Region "データの初期化"
    ''' <summary>
    ''' Resets every shared model array to its starting values. The bounds here must match the array
    ''' declarations: 18 general integers, 10 beams with 27 integers, 35 floats, 5×5 load values, 4
    ''' extras and a φ value each, plus 11 axis names.
    ''' </summary>
    Private Sub init_data()
        Dim i, j, k As Integer
        For i = 0 To 17
            dat_i0(i) = 0
        Next i
        ' The only general integer that does not start at zero is index 4, which starts at 1.
        dat_i0(4) = 1

        For i = 0 To 9
            For j = 0 To 26
                dat_i1(i, j) = 0
            Next j
            ' For each beam, indexes 4 and 17 start at -1. For j = 0 to 2, the loop sets indexes
            ' 5, 9 and 13 to 2 and indexes 7, 11 and 15 to 2. It also sets 18, 20 and 22 to 2 and
            ' 19, 21 and 23 to 200. For example, when j = 1 it writes 9, 11, 20 and 21. All other
            ' indexes up to 26 stay 0.
            dat_i1(i, 4) = -1
            dat_i1(i, 17) = -1
            For j = 0 To 2
                dat_i1(i, 5 + 4 * j) = 2
                dat_i1(i, 7 + 4 * j) = 2
                dat_i1(i, 18 + 2 * j) = 2
                dat_i1(i, 19 + 2 * j) = 200
            Next j
            For j = 0 To 4
                dat_i2(i, j) = 0
                ' Each of the 5 load-case names starts as "-", which matches the labels reset in
                ' init_stage1.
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
#End Region
#Region "ビューの初期化"
    ''' <summary>
    ''' Puts both tab controls back on their first page with frm_act raised, sets the input stage to
    ''' 0, and then calls show_dat and set_ctr with -1 for that stage. This order lets those two
    ''' calls see stage 0.
    ''' </summary>
    Private Sub init_view()
        frm_act = 1
        TabStage.SelectedIndex = 0  '表示タグを０に
        TabBase.SelectedIndex = 0
        frm_act = 0
        stage = 0   '入力ステージを０に
        show_dat(-1)    'stage0:入力したデータを再表示(非表示)する。
        set_ctr(-1)     'stage0:スタート状態に再設定する。
    End Sub
#End Region
#Region "フォームロード"
    ''' <summary>
    ''' Runs once when the form is created. It sets the caption, places the window 30 pixels below
    ''' cur_top, points the file dialogs at cur_dir with the shared extension filter, and builds the
    ''' tabs and model in a fixed order. init_data comes last, after every control array exists.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frm_load = 1
        load0 = 1

        Text = frm_caption()
        '   ウィンドウ位置指定
        Left = cur_left
        Top = cur_top + 30

        '   カレントディレクトリの設定
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        '   入力ファイルの指定
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1

        'XmlMod追加分
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        '   個別タスク・トレイ
        ShowInTaskbar = bTaskBar
        mnuNext.Text = "次のデータを表示(&F)"
        ' Ctrl+F is bound to the next-data menu item.
        mnuNext.Shortcut = Shortcut.CtrlF

        '   タブ毎の初期化
        init_stage0()   '1
        init_stage1()   '2
        init_stage2()   '3

        '   その他初期化
        init_data()

    End Sub
#End Region
#Region "フォームアクティベート"
    ''' <summary>
    ''' The mode flag lets the body run only while mode is not 1. Later activations return at once
    ''' until other code resets mode.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mode = 1 Then Exit Sub
        mode = 1

        Text = frm_caption()

        ' A current of 0 means no record is shown yet, so the last record, at index counter, is
        ' read. If do_read returns 0 or less, the form is closed, and the Closing handler below
        ' turns that close into a hide.
        If current = 0 Then
            '   frmを最初に開いたとき、すなわちデータは最後のデータを表示
            current = counter
            If do_read(current) > 0 Then
                init_view()
            Else
                Me.Close()
            End If
        End If
        '   status_barにデータを表示
        set_stat()
        title_set()
    End Sub
#End Region
#Region "フォームクロージング　閉じるボタンで閉じさせない。"
    ''' <summary>
    ''' Cancelling the close and hiding the form keeps this instance and its control arrays alive,
    ''' so it can be shown again without going through Load.
    ''' </summary>
    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Visible = False
    End Sub
#End Region
#Region "mnuメニューの処理"
#Region "新規作成"
    ''' <summary>
    ''' If there are pending changes (t_count &gt; 0), the user is asked through inf_100(10), and a
    ''' result of 0 cancels. Otherwise the record counters, name and path are cleared and the form
    ''' is hidden. A current of 0 makes Activated take its first-read branch if that branch runs
    ''' again.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            Else
                t_count = 0
            End If
        End If
        '基本事項
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""
        Me.Visible = False
    End Sub
#End Region
#Region "ファイルを開く"
    ''' <summary>
    ''' Opens a data file with read_data. Only after a positive result does it record the path, name
    ''' and folder, add the file to the recent list, split the loaded data with file_split, and show
    ''' the last record.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        '   データの読み込み
        If t_count > 0 Then
            ' A result of 0 from inf_100(10) leaves the current data untouched.
            If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)

                put_recent_file()

                file_split()

                Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()

                current = counter

                ' A do_read result of 0 leaves the view as it was. Any other result rebuilds it
                ' with init_view and refreshes the status bar.
                If do_read(current) = 0 Then
                Else
                    init_view()
                    set_stat()
                End If
            End If
        End If
    End Sub
#End Region
#Region "名前をつけて保存"
    ''' <summary>
    ''' Handles both save-as items. The old-format item is recognised by its exact menu text,
    ''' including the "(&amp;L)..." suffix, so renaming that item would silently save in the current
    ''' format. The text is read late-bound, which needs Option Strict Off.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim kind_old As Integer = 0
        If sender.text = "旧版の形式で保存(&L)..." Then kind_old = 1
        ' do_calc(0) runs before the dialog, so results are recalculated even if the user cancels.
        do_calc(0)

        SaveFileDialog1.InitialDirectory = cur_dir

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            '       結合
            file_chain()
            write_data(SaveFileDialog1.FileName, kind_old, 0)
            '       パスを保存する。
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)

            put_recent_file()

            Text = frm_caption()
        End If
    End Sub
#End Region
#Region "上書き処理"
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' An empty cur_name means the data has never been saved under a name, which includes after
        ' an XML import. In that case the handler falls through to save-as.
        If cur_name = "" Then
            'ファイル名がない場合は、「名前を付けて保存」と同じ！
            mnuName_Click(sender, e)
        Else
            do_calc(0)
            '   文字列結合
            file_chain()
            '   zipがtrueの場合書き込み先が変わる。
            If QueryZip(cur_path) = False Then
                write_data(cur_path, 0, 0)
            Else
                write_data(FilTmp, 0, 0)
                Dim q As New frmWriteZip
                q.OverwriteZipFile(cur_path, cur_name)
                q.Dispose()
            End If
        End If
    End Sub
#End Region
#Region "フォルダを開く"
    ''' <summary>
    ''' frmReadZip lets the user pick an archive and entry, and a positive nStat means it produced
    ''' FilTmp. The path becomes the archive, while the name comes from the entry file, so later
    ''' saves go back into the zip.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        '   データの読み込み
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        Dim q As New frmReadZip
        q.OpenZipFile()
        If q.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                cur_path = q.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(q.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)

                put_recent_file()
                file_split()

                Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()

                current = counter
                If do_read(current) = 0 Then
                Else
                    init_view()
                    set_stat()
                End If
            End If
            ' The temporary file is deleted whenever nStat is positive, whether or not read_data
            ' succeeded.
            File.Delete(FilTmp)
        End If
        q.Dispose()
    End Sub
#End Region
#Region "フォルダに保存"
    ''' <summary>
    ''' Recalculates and writes the joined data to FilTmp before frmWriteZip asks where to store it.
    ''' The path, name and folder are updated only when nStat is positive.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        do_calc(0)

        '   結合
        file_chain()
        write_data(FilTmp, 0, 0)
        Dim q As New frmWriteZip
        q.SaveZipFile()
        If q.nStat > 0 Then
            cur_path = q.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(q.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)

            '       パスを保存する。
            put_recent_file()

            Text = frm_caption()
        End If
        q.Dispose()
    End Sub
#End Region
#End Region
    ''' <summary>
    ''' XML export needs at least one record. With counter = 0, error 12 is shown, and a result of 0
    ''' or less from load_exp_xml also stops the export before beam_r_190 runs.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() <= 0 Then Exit Sub
        Call beam_r_190()
    End Sub

    ''' <summary>
    ''' Imports an XML file straight into every model array through beam_r_2000. Its return value is
    ''' the number of records, and a value of 0 or less leaves counter unchanged.
    ''' </summary>
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        'ダイアログボックスの初期ディレクトリの設定
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        'ダイアログボックスの表示
        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'XMLファイルのパスを参照
            XmlFileName = OpenFileDialog2.FileName
            Dim k As Integer = 0
            k = beam_r_2000(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, dat_name)
            If k <= 0 Then Exit Sub
            '再び表示
            counter = k
            ' cur_name is cleared so that a later Save is sent to save-as instead of overwriting
            ' the previous file. The view then jumps to the last imported record, current =
            ' counter.
            cur_name = ""
            Text = frm_caption()
            title_set()
            current = counter

            If do_read(current) = 0 Then
            Else
                init_view()
                set_stat()
            End If
        End If
    End Sub
End Class
