' Edits a numbered series of records, steps between them, and runs file, ZIP, XML, print and PDF
' commands on them. get_val copies the controls into the shared arrays (datf1, datf2, dati, keisu,
' resf, resi, title), and do_write stores them as record current. do_read loads record n into
' those arrays, and then show_dat, set_ctr and show_res copy them back to the controls, set which
' controls are enabled, and show the results. current (1-based) and counter bound the navigation,
' and t_count counts calculations that decide whether inf_100(10) is asked before data is
' replaced. frm_act is set to 1 while code fills controls and back to 0 afterwards.
Option Strict Off
Option Explicit On
Imports C1.C1Pdf
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class frmHogo0

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the controls, stores them as the current record, and on a positive write result
    ''' refreshes the result display and counts one more pending calculation in t_count. It returns
    ''' 1 on success and 0 otherwise, but the print, preview and PDF commands call it without
    ''' checking the result.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val()
        If do_write(current) > 0 Then
            show_res()
            t_count += 1
            do_calc = 1
        Else
            do_calc = 0
        End If
    End Function

    ''' <summary>
    ''' Passes every shared array and record number n to hogo_ref and returns its status. Some
    ''' callers treat only a result above zero as a load, while others stop only on exactly zero.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        do_read = hogo_ref(datf1, datf2, dati, keisu, resf, resi, title, n)
    End Function

    Private Function do_write(ByVal n As Integer) As Integer
        ' Same array set as do_read, sent to hogo_170 with a trailing 0. The result decides
        ' whether navigation and do_calc go on.
        do_write = hogo_170(datf1, datf2, dati, keisu, resf, resi, title, n, 0)
    End Function

    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        Dim i As Integer, j As Integer, k As Integer

        ' Clearing all sixteen values first means fields whose controls are skipped below hold 0,
        ' not values left from another record.
        For i = 0 To 15
            datf1(i) = 0
        Next
        datf1(0) = str_to_float(txtDatf1(0).Text)
        datf1(1) = str_to_float(txtDatf1(1).Text)

        dati(0) = cboMethod.SelectedIndex
        dati(1) = cboHinge.SelectedIndex
        ' The hinge index decides which optional lengths are read: index 2 reads field 2, index 1
        ' reads field 3, index 3 reads both, and index 0 reads neither. set_ctr uses the same rule
        ' to enable these boxes.
        If dati(1) = 2 Or dati(1) = 3 Then
            datf1(2) = str_to_float(txtDatf1(2).Text)
        End If
        If dati(1) = 1 Or dati(1) = 3 Then
            datf1(3) = str_to_float(txtDatf1(3).Text)
        End If

        ' The two check boxes are stored as 0/1 flags. dati(11) and dati(12) later make side 1
        ' follow side 0.
        dati(11) = bool_to_int(chkShape.Checked)
        dati(12) = bool_to_int(chkSize.Checked)
        For i = 0 To 1
            dati(3 + i) = cboShape(i).SelectedIndex
            ' Turns the shape index and the member list position into one stored number. For
            ' example, if shp_num returns 24 and member index 3 is selected, 26 is stored.
            ' show_dat applies the inverse, so both must change together.
            dati(6 + i) = shp_num(dati(3 + i)) + cboMem(i).SelectedIndex - 1
        Next
        ' Either check box copies the side-0 shape to side 1. Only the size box also copies the
        ' member number. The copy happens after the loop, so it overwrites what the loop derived
        ' from the side-1 controls.
        If dati(11) = 1 Or dati(12) = 1 Then
            dati(4) = dati(3)
            If dati(12) = 1 Then
                dati(7) = dati(6)
            End If
        End If

        For i = 0 To 1
            For j = 0 To 4
                datf2(i, j) = 0
            Next
            ' k is the source row. When the size box is checked, side 1 takes its numbers from
            ' side 0's text boxes or pattern, so both rows match.
            k = i
            If dati(12) = 1 And i = 1 Then
                k = 0
            End If
            ' Shape index 3 reads four typed values, and index 4 reads five values from hp_shape
            ' for the stored member number. All other shapes leave the row at zero.
            If dati(3 + i) = 3 Then
                '入力値使用
                For j = 0 To 3
                    datf2(i, j) = str_to_float(txtDatf2(k, j).Text)
                Next
            ElseIf dati(3 + i) = 4 Then
                '特殊パターン
                For j = 0 To 4
                    datf2(i, j) = hp_shape(dati(6 + k), j)
                Next
            End If
        Next

        dati(5) = cboHogo.SelectedIndex
        ' The twelve values at indices 4–15 are taken from the screen only for method index 1 with
        ' a nonzero count. Otherwise they stay at the zeros set above.
        If dati(0) = 1 And dati(5) > 0 Then
            ' 選択された方法がonloadの時、L以降のデータを画面入力値に上書き
            For i = 4 To 15
                datf1(i) = str_to_float(txtDatf1(i).Text)
            Next
        End If
        For i = 0 To 3
            keisu(i) = str_to_float(txtSvf1(i).Text)
        Next
        dati(2) = cboSteelMat0.SelectedIndex
        dati(14) = cboSteelMat1.SelectedIndex
        ' With nStat 0 the title comes from the combo text and is remembered in cur_title. Any
        ' other nStat reuses the remembered title.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If
        ' Updates the title list entry for the current record. Any exception, such as current-1
        ' being outside the list, is swallowed, so the stored title is still kept.
        frm_act = 1
        Try
            cboTitle.Items.Item(current - 1) = title
        Catch e As System.Exception
        End Try
        frm_act = 0
    End Sub

    ' コントロールの制御
    Private Sub set_ctr(Optional ByVal nStat As Integer = 0)
        ' Sets the enabled state of input controls from the current selections. nStat is not used.
        Dim bFlg As Boolean
        Dim bFlg0(1) As Boolean
        Dim bFlg1(1) As Boolean

        Dim i As Integer, j As Integer
        For i = 0 To 1
            bFlg0(i) = TRUE
            bFlg1(i) = TRUE
        Next
        ' A checked shape box locks the side-1 shape combo, and a checked size box locks the
        ' side-1 member combo, because get_val then copies those values from side 0.
        If chkShape.Checked Then
            bFlg0(1) = FALSE
        End If
        If chkSize.Checked Then
            bFlg1(1) = FALSE
        End If

        ' 断面九九入力値
        For i = 0 To 1
            cboShape(i).Enabled = bFlg0(i)
            cboMem(i).Enabled = bFlg1(i)
            ' The four number boxes are enabled only when the member combo is enabled and shape(i)
            ' is 3, meaning typed values. Disabled boxes are emptied. shape(i) is used rather than
            ' the combo index.
            bFlg = bFlg1(i)
            If bFlg = TRUE And shape(i) <> 3 Then
                bFlg = FALSE
            End If
            For j = 0 To 3
                txtDatf2(i, j).Enabled = bFlg
                If bFlg = FALSE Then
                    txtDatf2(i, j).Text = ""
                End If
            Next
        Next

        ' lb 1／2（H・A側）
        If cboMethod.SelectedIndex = 0 Then
            ' Method index 0 disables the lengths, the hinge combo and the twelve boxes further
            ' down.
            bFlg = FALSE
        Else
            If cboHinge.SelectedIndex >= 2 Then
                bFlg = TRUE
            Else
                bFlg = FALSE
            End If
        End If
        ' Matches get_val: field 2 is editable for hinge index 2 or 3, and field 3 (below) for
        ' index 1 or 3.
        lblDatf2.Enabled = bFlg
        txtDatf12.Enabled = bFlg

        ' lb 1／2（H・B側）
        If cboMethod.SelectedIndex = 0 Then
            bFlg = FALSE
        Else
            If cboHinge.SelectedIndex = 1 Or cboHinge.SelectedIndex = 3 Then
                bFlg = TRUE
            Else
                bFlg = FALSE
            End If
        End If
        lblDatf3.Enabled = bFlg
        txtDatf13.Enabled = bFlg

        ' L
        If cboMethod.SelectedIndex = 0 Then
            bFlg = FALSE
        Else
            bFlg = TRUE
        End If
        lblDatf1.Enabled = bFlg
        txtDatf11.Enabled = bFlg
        cboHinge.Enabled = bFlg

        ' Box 4+i is enabled only when i is below the selected count. For example, count index 3
        ' enables boxes 4–6 and clears boxes 7–15.
        For i = 0 To 11
            If cboMethod.SelectedIndex = 0 Then
                bFlg = FALSE
            Else
                If i < cboHogo.SelectedIndex Then
                    bFlg = TRUE
                Else
                    bFlg = FALSE
                End If
            End If
            txtDatf1(4 + i).Enabled = bFlg
            If bFlg = FALSE Then
                txtDatf1(4 + i).Text = ""
            End If
        Next
    End Sub

    ' ステータスバー表示
    Private Sub set_stat()
        ' Shows "current / counter". The previous controls are disabled at record 1 and the next
        ' controls at the last record, so with one record both are off.
        lblCount.Text = current & " / " & counter
        ToolBar2.Buttons.Item(1).Enabled = TRUE
        ToolBar2.Buttons.Item(2).Enabled = TRUE
        mnuBefore.Enabled = TRUE
        mnuNext.Enabled = TRUE
        If current = 1 Then
            ToolBar2.Buttons.Item(1).Enabled = FALSE
            mnuBefore.Enabled = FALSE
        End If
        If current = counter Then
            ToolBar2.Buttons.Item(2).Enabled = FALSE
            mnuNext.Enabled = FALSE
        End If
        Me.Text = frm_caption()
    End Sub

    ' 一つ前のデータ表示
    Private Sub show_before()
        ' Saves the edited record before moving. If the save or the read of the previous record
        ' fails, nothing changes and current stays put. current is decremented only after the new
        ' data is displayed.
        get_val()
        If do_write(current) <= 0 Then
            Exit Sub
        End If
        If do_read(current - 1) <= 0 Then
            Exit Sub
        End If
        show_dat()
        set_ctr()
        show_res()
        current -= 1
        set_stat()
    End Sub

    ' 一つ後のデータを表示
    Private Sub show_next()
        ' Mirror of show_before for the next record. It relies on set_stat disabling the command
        ' at the last record.
        get_val()
        If do_write(current) <= 0 Then
            Exit Sub
        End If
        If do_read(current + 1) <= 0 Then
            Exit Sub
        End If
        show_dat()
        set_ctr()
        show_res()
        current += 1
        set_stat()
    End Sub

    ' データ表示
    Private Sub show_dat()
        Dim i As Integer, j As Integer
        ' frm_act stays 1 while code fills controls, so the change handlers can tell these changes
        ' apart from user edits.
        frm_act = 1
        For i = 0 To 15
            txtDatf1(i).Text = float_to_str(datf1(i), 0)
        Next

        cboMethod.SelectedIndex = dati(0)
        cboHinge.SelectedIndex = dati(1)
        chkShape.Checked = int_to_bool(dati(11))
        chkSize.Checked = int_to_bool(dati(12))
        For i = 0 To 1
            cboShape(i).SelectedIndex = dati(3 + i)
            ' shape(i) must be set before set_memb_list, which builds the member list from it.
            shape(i) = dati(3 + i)
            set_memb_list(i)
            ' set_memb_list ends by resetting frm_act to 0, so it is raised again before the next
            ' control is set.
            frm_act = 1
            If dati(3 + i) <> 3 Then
                ' Inverse of get_val: list index = stored number − shp_num + 1. For example, 26 −
                ' 24 + 1 gives index 3. Typed-value shapes (3) show the stored numbers instead of
                ' a list selection.
                cboMem(i).SelectedIndex = dati(6 + i) - shp_num(dati(3 + i)) + 1
                For j = 0 To 3
                    txtDatf2(i, j).Text = ""
                Next
            Else
                For j = 0 To 3
                    txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                Next
            End If
        Next
        cboHogo.SelectedIndex = dati(5)
        For i = 0 To 3
            txtSvf1(i).Text = float_to_str(keisu(i), 0)
        Next

        cboSteelMat0.SelectedIndex = dati(2)
        cboSteelMat1.SelectedIndex = dati(14)

        ' Raised again because setting the selections above may have reset it.
        frm_act = 1
        cboTitle.Text = title
        cur_title = title
        frm_act = 0
    End Sub

    ' 計算結果の表示
    Private Sub show_res()

        Dim resf10 As String
        Dim n(3) As Integer

        Dim i As Integer, j As Integer

        ' hogo_dsp fills n with one status per label. Status 0 shows black, 1 shows red, and
        ' anything else shows blue. The label text comes from m_dsp.
        hogo_dsp(dati, resf, n, 3)
        For i = 0 To 3
            lblResf(i).Text = m_dsp(i)
            If n(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            ElseIf n(i) = 1 Then
                lblResf(i).ForeColor = System.Drawing.Color.Red
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Blue
            End If
        Next

        ' Clears result columns 1–5 of all twelve rows, so a record with fewer rows shows no
        ' leftovers.
        For i = 0 To 11
            For j = 1 To 5
                DataGridRes.Item(i, j) = ""
            Next
        Next

        ' onloadメソッドの結果を表に記載する。
        If dati(0) = 1 Then
            ' Rows are filled only for method index 1, and the first resi of 0 ends the table.
            ' resf holds twelve-entry blocks: 8+i goes to column 1, 20+i to column 2, 32+i to
            ' column 3 and 44+i to column 4.
            For i = 0 To 11
                If resi(i) = 0 Then
                    Exit For
                End If
                ' L
                DataGridRes.Item(i, 1) = Format(resf(8 + i), "##0.00")
                ' lb
                DataGridRes.Item(i, 2) = float_to_int_to_str(resf(20 + i))

                ' The size of resi picks column 3 (±1) or column 4 (±2). A negative value adds "*
                ' " and a "△" mark, and a positive one gives "○". For example, resi(2) = −2 writes
                ' "* " plus resf(46) into column 4 and "△" into column 5.
                If resi(i) = 1 Or resi(i) = -1 Then
                    ' 必要Z<断面Zの時マーキング
                    resf10 = Format(resf(32 + i), "##0.00")
                    If resi(i) = -1 Then
                        resf10 = "* " & resf10
                    End If
                    DataGridRes.Item(i, 3) = resf10
                ElseIf resi(i) = 2 Or resi(i) = -2 Then
                    ' 必要C<断面Cの時マーキング
                    resf10 = float_to_int_to_str(resf(44 + i))
                    If resi(i) = -2 Then
                        resf10 = "* " & resf10
                    End If
                    DataGridRes.Item(i, 4) = resf10
                End If

                ' 判定
                If resi(i) > 0 Then
                    DataGridRes.Item(i, 5) = "○"
                Else
                    DataGridRes.Item(i, 5) = "△"
                End If
            Next
        End If
        ' Rewrites the first row number, the value init_grid put in that cell.
        DataGridRes.Item(0, 0) = "1"
    End Sub

    ' 入力部の材料一覧
    Private Sub set_memb_list(ByVal n As Integer)

        ' Rebuilds the member list for side n. The typed-value shape (3) gets only a blank entry
        ' and returns with nothing selected.
        frm_act = 1
        cboMem(n).Items.Clear()
        If shape(n) = 3 Then
            cboMem(n).Items.Add(" ")
            frm_act = 0
            Exit Sub
        End If
        ' Entry 0 is always shp_list(0), so list index k > 0 maps to shp_list(i0 + k − 1). This
        ' offset is why get_val and show_dat subtract and add 1.
        cboMem(n).Items.Add(shp_list(0))

        Dim i0 As Integer = 0
        Dim i1 As Integer = 0
        ' Shape 0 adds entries 1–23, shape 1 adds 24–48, shape 2 adds 49–73, and the special
        ' pattern (4) adds 74 to 73 + h_pat. Other values leave i0 = i1 = 0, which adds
        ' shp_list(0) once more.
        Select Case shape(n)
            Case 0 : i0 = 1 : i1 = 23
            Case 1 : i0 = 24 : i1 = 48
            Case 2 : i0 = 49 : i1 = 73
            Case 4 : i0 = 74 : i1 = 73 + h_pat
        End Select
        Dim i As Integer
        For i = i0 To i1
            cboMem(n).Items.Add(shp_list(i))
        Next
        cboMem(n).SelectedIndex = 0
        frm_act = 0
    End Sub

    Private Sub title_set()
        ' Reloads the title list from the work file, keeping the typed combo text across Clear.
        Dim a As String, tmp As String, i As Integer
        frm_act = 1
        tmp = cboTitle.Text
        cboTitle.Items.Clear()
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            ' Record i starts at byte (i−1)·datsize+1 of the binary file (1-based positions). For
            ' example, record 3 starts at 2·datsize+1.
            title_fil(a, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(a)
        Next
        FileClose(1)
        cboTitle.Text = tmp
        frm_act = 0
    End Sub

    Private Sub init_grid()

        ' Builds a twelve-row, six-column string table for the results shown by show_res. Row i
        ' holds its section number i+1 in the first column.
        Dim dt0 As New DataSet("Data")
        Dim dt1 As DataTable = New DataTable("Table")
        Dim column As DataColumn

        'フィールドを作成
        column = New DataColumn("区間")
        column.DataType = System.Type.GetType("System.String")
        dt1.Columns.Add(column)

        column = New DataColumn("lb")
        column.DataType = System.Type.GetType("System.String")
        dt1.Columns.Add(column)

        column = New DataColumn("最大M")
        column.DataType = System.Type.GetType("System.String")
        dt1.Columns.Add(column)

        column = New DataColumn("必要lb")
        column.DataType = System.Type.GetType("System.String")
        dt1.Columns.Add(column)
        column = New DataColumn("許容M")
        column.DataType = System.Type.GetType("System.String")
        dt1.Columns.Add(column)

        column = New DataColumn("判定")
        column.DataType = System.Type.GetType("System.String")
        dt1.Columns.Add(column)

        Dim i As Integer
        For i = 0 To 11
            dt1.Rows.Add(CStr(i + 1), "", "", "", "", "")
        Next
        dt0.Tables.Add(dt1)
        DataGridRes.SetDataBinding(dt0, "Table")

        'テーブルスタイル作成
        Dim tableStyle As DataGridTableStyle = New DataGridTableStyle()
        Dim dtTable As DataTable = dt0.Tables(0)
        tableStyle.MappingName = dtTable.TableName

        '行ヘッダ非表示
        tableStyle.RowHeadersVisible = False
        '列ヘッダ非表示
        tableStyle.ColumnHeadersVisible = False
        tableStyle.AlternatingBackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        'ヘッダ背景色
        tableStyle.HeaderBackColor = System.Drawing.Color.FromArgb(192, 192, 255)
        '罫線の色
        tableStyle.GridLineColor = System.Drawing.Color.FromArgb(192, 192, 255)
        'ソート不可
        tableStyle.AllowSorting = False

        Dim grid As DataGridTextBoxColumn
        ' Columns 0 and 5 are centered and 32 and 40 wide. Columns 1–4 are right-aligned and 48
        ' wide. All are read-only.
        For i = 0 To 5
            '列（項目）の定義
            grid = New DataGridTextBoxColumn()
            grid.MappingName = dtTable.Columns(i).ColumnName
            grid.HeaderText = dtTable.Columns(i).ColumnName
            grid.NullText = ""

            '位置
            If i = 0 Or i = 5 Then
                grid.Alignment = HorizontalAlignment.Center
            Else
                grid.Alignment = HorizontalAlignment.Right
            End If
            'サイズ
            If i = 0 Then
                grid.Width = 32
            ElseIf i < 5 Then
                grid.Width = 48
            Else
                grid.Width = 40
            End If
            '入力不可
            grid.ReadOnly = True
            '列の追加
            tableStyle.GridColumnStyles.Add(grid)
        Next

        DataGridRes.TableStyles.Add(tableStyle)

        '新規行の追加禁止
        Dim ds As DataSet = CType(DataGridRes.DataSource, DataSet)
        ' Turning off AllowNew on the bound view stops the grid from offering a blank new row, so
        ' it stays at twelve rows.
        Dim cm As CurrencyManager = CType(Me.BindingContext(ds, "Table"), CurrencyManager)
        Dim dv As DataView = CType(cm.List, DataView)
        dv.AllowNew = False
    End Sub

    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' Copies the designer controls into indexed arrays, because get_val, show_dat, set_ctr and
        ' show_res address them by index.
        load0 = 1
        Me.Text = frm_caption()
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
        Me.ShowInTaskbar = bTaskBar
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        For i = 0 To 3
            lblResf(i).Text = ""
        Next
        txtDatf1(0) = txtDatf10
        txtDatf1(1) = txtDatf11
        txtDatf1(2) = txtDatf12
        txtDatf1(3) = txtDatf13
        txtDatf1(4) = txtDatf14
        txtDatf1(5) = txtDatf15
        txtDatf1(6) = txtDatf16
        txtDatf1(7) = txtDatf17
        txtDatf1(8) = txtDatf18
        txtDatf1(9) = txtDatf19
        txtDatf1(10) = txtDatf110
        txtDatf1(11) = txtDatf111
        txtDatf1(12) = txtDatf112
        txtDatf1(13) = txtDatf113
        txtDatf1(14) = txtDatf114
        txtDatf1(15) = txtDatf115
        For i = 0 To 15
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
        Dim j As Integer
        For i = 0 To 1
            For j = 0 To 3
                txtDatf2(i, j).Text = ""
            Next
        Next
        txtSvf1(0) = txtSvf10
        txtSvf1(1) = txtSvf11
        txtSvf1(2) = txtSvf12
        txtSvf1(3) = txtSvf13
        For i = 0 To 3
            txtSvf1(i).Text = ""
        Next
        cboShape(0) = cboShape0
        cboShape(1) = cboShape1
        cboMem(0) = cboMem0
        cboMem(1) = cboMem1
        ' The special-pattern entry is added only when h_pat > 0. It becomes shape index 4, which
        ' get_val and set_memb_list handle.
        For i = 0 To 1
            If h_pat > 0 Then
                cboShape(i).Items.Add("H-特殊")
            End If
        Next

        ' コントロールにツールチップ
        ToolTip1.SetToolTip(Me.LabelL, "スパン長")
        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF

        ' 一覧表を設定
        init_grid()

    End Sub
    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' The body runs only while mode is not 1, and it sets mode to 1 itself. current 0 means no
        ' record is shown yet, so the last record is loaded. If that load fails the form is
        ' closed, which the Closing handler turns into hiding.
        If mode = 1 Then
            Exit Sub
        End If

        mode = 1
        Me.Text = frm_caption()

        If current = 0 Then
            current = counter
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
    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling and hiding keeps the form instance and its arrays alive for the next time it
        ' is shown.
        eventArgs.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        ' 新規作成

        If t_count > 0 Then
            ' When calculations are pending, inf_100(10) must not return 0 for the reset to go
            ' ahead. current 0 makes the next activation load the last record.
            If inf_100(10) = 0 Then
                Exit Sub
            End If
            t_count = 0
        End If

        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""
        Me.Visible = False

    End Sub

    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        ' Same pending-calculation prompt as mnuNew. A failed read_data leaves the path and name
        ' unchanged. After loading, the title list is rebuilt from the work file and the last
        ' record is shown.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        If read_data(OpenFileDialog1.FileName, 0) <= 0 Then
            Exit Sub
        End If
        shape_check()
        cur_path = OpenFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = frm_caption()
        Hogo.frmMain.Text = job_name & "（追加） - " & cur_name
        title_set()
        current = counter
        If do_read(current) = 0 Then
            Exit Sub
        End If
        show_dat()
        set_ctr()
        show_res()
        set_stat()
    End Sub

    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        ' 名前をつけて保存
        Dim mode As Integer = 0
        ' The local mode hides the form's mode here. The "save in old format" menu text selects
        ' write mode 1. The sender is read late-bound, and mnuSave passes its own sender, so it
        ' saves with mode 0.
        If eventSender.text = "旧版の形式で保存(&L)..." Then
            mode = 1
        End If
        get_val()
        do_write(current)
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        write_data(SaveFileDialog1.FileName, mode, 0)
        cur_path = SaveFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = frm_caption()
    End Sub
    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
        ' Trial use is refused before the dialog. The last PDF folder becomes the starting folder.
        ' do_calc runs first, so hogo_pdf sees the current record stored and calculated.
        If bTrial = TRUE Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        PdfFileName = SaveFileDialog2.FileName
        do_calc()
        hogo_pdf()

    End Sub
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        ' Without a file name the command falls back to Save As. A ZIP path is written to FilTmp
        ' and then placed back into the archive by frmWriteZip.
        If cur_name = "" Then ' ファイルを開いているか判断
            mnuName_Click(eventSender, eventArgs)
            Exit Sub
        End If

        get_val()
        do_write(current)
        If QueryZip(cur_path) = FALSE Then
            write_data(cur_path, 0, 0)
        Else
            write_data(FilTmp, 0, 0)
            Dim frmWriteZip1 As frmWriteZip = New frmWriteZip()
            frmWriteZip1.OverwriteZipFile(cur_path, cur_name)
            frmWriteZip1.Dispose()
        End If
    End Sub

    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click

        '// ZIP／ファイル選択ダイアログを表示する
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        Dim frmReadZip1 As frmReadZip = New frmReadZip()
        frmReadZip1.OpenZipFile()
        If frmReadZip1.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                shape_check()
                cur_path = frmReadZip1.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frmReadZip1.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                Hogo.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()
                current = counter
                If do_read(current) = 0 Then
                    System.IO.File.Delete(FilTmp)
                    frmReadZip1.Dispose()
                    Exit Sub
                End If
                show_dat()
                set_ctr()
                show_res()
                set_stat()
            End If
            System.IO.File.Delete(FilTmp)
        End If
        frmReadZip1.Dispose()

    End Sub

    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
        ' The current record is stored and written to FilTmp before the dialog opens. Path and
        ' name change only when the dialog reports nStat > 0.
        get_val()
        do_write(current)
        write_data(FilTmp, 0, 0)

        '// ZIP／ファイル選択ダイアログを表示する
        Dim frmWriteZip1 As frmWriteZip = New frmWriteZip()
        frmWriteZip1.SaveZipFile()
        If frmWriteZip1.nStat > 0 Then
            cur_path = frmWriteZip1.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frmWriteZip1.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frmWriteZip1.Dispose()
    End Sub

    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        ' Refused with error 12 when there are no records. The current arrays are passed to
        ' hogo_190 only after load_exp_xml returns a positive value.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() <= 0 Then
            Exit Sub
        End If
        hogo_190(datf1, datf2, dati, keisu, resf, resi, title)
    End Sub

    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click

        ' hogo_200 returns the number of imported records, which becomes counter. cur_name is
        ' cleared, so a later Save goes to Save As.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        XmlFileName = OpenFileDialog2.FileName
        Dim res As Integer = hogo_200(datf1, datf2, dati, keisu, resf, resi, title)
        If res <= 0 Then
            Exit Sub
        End If
        counter = res
        cur_name = ""
        Me.Text = frm_caption()
        title_set()
        current = counter
        If do_read(current) = 0 Then
            Exit Sub
        End If
        show_dat()
        set_ctr()
        show_res()
        set_stat()
    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click

        ' Trial use is refused. Each call starts from fresh printer settings. do_calc runs and the
        ' page and data counters are reset to 1 before Print starts the document.
        If bTrial = TRUE Then
            err_100(99, 1)
            Exit Sub
        End If

        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = cur_name
        PrintDocument1.Print()

    End Sub

    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click


        ' Calculates and resets the counters like mnuPrint. An OK from the preview dialog calls
        ' mnuPrint, which checks trial use and calculates again.
        Dim dlgPrintPreview1 As frmPreview = New frmPreview()
        do_calc()
        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.DocumentName = cur_name
        dlgPrintPreview1.PrintPreviewControl1.Document = PrintDocument1
        If dlgPrintPreview1.ShowDialog() = Windows.Forms.DialogResult.OK Then mnuPrint_Click(eventSender, eventArgs)
        dlgPrintPreview1.Dispose()

    End Sub

    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click

        ' job_flg is preset to −1 before load_print_data. Afterwards a value of 1 prints and
        ' anything else previews. pr_some_data is 1 only during that call and is reset even when
        ' nothing runs.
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

    Private Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
        ' 閉じる
        Me.Visible = False
    End Sub


    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        Hogo.frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    Private Sub mnuReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReturn.Click
        ' Reloads the stored current record without reading the controls first, so unsaved edits
        ' on screen are dropped.
        If do_read(current) <= 0 Then
            Exit Sub
        End If
        show_dat()
        set_ctr()
        show_res()
    End Sub
    Private Sub mnuErase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuErase.Click
        ' With one record, confirming inf_100(3) empties the set and hides the form. With more
        ' records, inf_100(6) must return 1 before delete_data runs.
        If counter = 1 Then
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
            Exit Sub
        End If
        If inf_100(6) <> 1 Then
            Exit Sub
        End If
        If delete_data(current) <= 0 Then
            Exit Sub
        End If
        counter -= 1
        ' current is pulled back only when it passed the new count. For example, deleting record 5
        ' of 5 leaves 4 of 4, while deleting record 2 of 5 leaves current at 2 of 4.
        If current > counter Then
            current = counter
        End If
        mnuReturn_Click(eventSender, eventArgs)
        set_stat()
        title_set()
    End Sub

    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click

        ' After load_delete succeeds, job_flg holds the remaining record count, which becomes
        ' counter, and the last record is shown.
        job_flg = -1
        If load_delete() <= 0 Then
            Exit Sub
        End If

        counter = job_flg
        current = counter
        If do_read(current) <= 0 Then
            Exit Sub
        End If
        show_dat()
        set_ctr()
        show_res()
        set_stat()
        title_set()

    End Sub

    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click

        ' Sorting keeps counter and jumps to the last record. The titles are then re-read in their
        ' new order.
        job_flg = -1
        If load_sort() <= 0 Then
            Exit Sub
        End If
        current = counter
        If do_read(current) <= 0 Then
            Exit Sub
        End If
        show_dat()
        set_ctr()
        show_res()
        set_stat()
        title_set()
    End Sub

    Private Sub mnuAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdd.Click
        Hogo.frmMain.Activate()
    End Sub


    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        ' Stores and calculates the record shown now and updates the result display when the store
        ' succeeds.
        do_calc()
    End Sub
    Private Sub mnuJIS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuJIS.Click
        load_jis()
    End Sub
End Class
