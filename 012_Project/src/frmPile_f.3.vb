' Collects pile-calculation inputs from the form into the shared Pile_f arrays, runs one of three
' calculation routines, and shows the results in one of three data grids. The selected pile-type
' radio button (radOpt00 to radOpt04) is turned by get_pile_flag into a flag of 0, 1 or 2, and
' that flag decides which grid, which calculation routine and which controls set_ctr enables.
' get_val moves control contents into Pile_f, and do_calc calls it before each calculation.
' show_dat and show_res move Pile_f values back onto the controls. do_read and do_write move the
' same Pile_f fields to and from the work file Project.FilWrk in one fixed binary order, so the
' two must always change together.
Option Explicit On

Imports System.Windows.Forms

Partial Public Class frmPile_f

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes Pile_f from the controls through get_val, counts the run in Project.t_count, then
    ''' dispatches on opt(0): 0–1 goes to pile_f_121, 2–3 to pile_f_122, and 4 or more to
    ''' pile_f_123. This is the same split as get_pile_flag's flag 0, 1 and 2. The routine's return
    ''' value becomes the result.
    ''' </summary>
    Private Function do_calc() As Int32

        get_val()
        Project.t_count += 1

        ' opt(0) is current here only because get_val has just written it from the radio buttons
        ' through get_pile_flag.
        If Pile_f.opt(0) < 2 Then
            do_calc = Pile_f.pile_f_121()
        ElseIf Pile_f.opt(0) < 4 Then
            do_calc = Pile_f.pile_f_122()
        Else
            do_calc = Pile_f.pile_f_123()
        End If

    End Function

    ''' <summary>
    ''' Reads the work file in exactly the order do_write writes it: 9 datq, 16 datf, 16×9 resf row
    ''' by row, 16×4 dati, 70 l_d and 7 opt as Int16, c_n1, c_n2, and finally one Int16 that packs
    ''' c_def and c_n. Record widths follow the declared types of the Pile_f fields. dat0 is not
    ''' part of the file. The function never assigns its result, so it returns 0.
    ''' </summary>
    Private Function do_read() As Int32

        Dim i As Int32 'ループカウンタ
        Dim j As Int32 'ループカウンタ
        Dim w_int16 As Int16 'Int16用ワーク

        '// ファイルオープン
        FileOpen(1, Project.FilWrk, OpenMode.Binary, OpenAccess.Read)

        '// データの読込み
        For i = 0 To 8
            FileGet(1, Pile_f.datq(i))
        Next

        For i = 0 To 15
            FileGet(1, Pile_f.datf(i))
        Next

        For i = 0 To 15
            For j = 0 To 8
                FileGet(1, Pile_f.resf(i, j))
            Next
        Next

        For i = 0 To 15
            For j = 0 To 3
                FileGet(1, Pile_f.dati(i, j))
            Next
        Next

        ' l_d and opt are stored as 16-bit integers whatever their in-memory type, so they go
        ' through an Int16 work variable.
        For i = 0 To 69
            FileGet(1, w_int16)
            Pile_f.l_d(i) = w_int16
        Next

        For i = 0 To 6
            FileGet(1, w_int16)
            Pile_f.opt(i) = w_int16
        Next

        FileGet(1, Pile_f.c_n1)
        FileGet(1, Pile_f.c_n2)

        FileGet(1, w_int16)
        ' Integer division splits the packed word. For example, a stored 10150 gives c_def = 1 and
        ' c_n = 150, and a stored 300 gives c_def = 0 and c_n = 300.
        Pile_f.c_def = w_int16 \ 10000
        Pile_f.c_n = w_int16 Mod 10000

        '// ファイルのクローズ
        FileClose(1)

    End Function

    ''' <summary>
    ''' Mirror of do_read: it writes the same fields in the same order, with file number 1 opened
    ''' for write. Any field added here must be added at the same position in do_read, or every
    ''' later value would be read from the wrong offset.
    ''' </summary>
    Private Function do_write() As Int32

        Dim i As Int32      'ループカウンタ
        Dim j As Int32      'ループカウンタ
        Dim w_int16 As Int16 'Int16用ワーク

        '// ファイルオープン
        FileOpen(1, Project.FilWrk, OpenMode.Binary, OpenAccess.Write)

        '// データの書込み
        For i = 0 To 8
            FilePut(1, Pile_f.datq(i))
        Next

        For i = 0 To 15
            FilePut(1, Pile_f.datf(i))
        Next

        For i = 0 To 15
            For j = 0 To 8
                FilePut(1, Pile_f.resf(i, j))
            Next
        Next

        For i = 0 To 15
            For j = 0 To 3
                FilePut(1, Pile_f.dati(i, j))
            Next
        Next

        For i = 0 To 69
            ' With VB's default integer overflow checks, this conversion raises an error for
            ' values outside the Int16 range.
            w_int16 = CType(Pile_f.l_d(i), Int16)
            FilePut(1, w_int16)
        Next

        For i = 0 To 6
            w_int16 = CType(Pile_f.opt(i), Int16)
            FilePut(1, w_int16)
        Next

        FilePut(1, Pile_f.c_n1)
        FilePut(1, Pile_f.c_n2)

        ' Packs the two values into one word, so c_def = 1 and c_n = 200 writes 10200. c_n must
        ' stay below 10000, or do_read moves part of it into c_def, and the total must fit in
        ' Int16.
        w_int16 = CType(Pile_f.c_def * 10000 + Pile_f.c_n, Int16)
        FilePut(1, w_int16)

        '// ファイルのクローズ
        FileClose(1)

    End Function

    ''' <summary>
    ''' Copies the form's current contents into Pile_f in this order: the text boxes, the pile type,
    ''' the option controls, l_d from the RC-USR file when needed, and finally datf and dati from
    ''' the grid that matches the pile type.
    ''' </summary>
    Private Sub get_val()

        Dim i As Int32
        Dim j As Int32
        Dim flag As Int32


        '// 入力ﾃﾞｰﾀの取得

        For i = 0 To 8
            Pile_f.datq(i) = str_to_float(txtDatq(i).Text)
        Next

        Pile_f.dat0(0) = str_to_float(txtDat00.Text)
        Pile_f.dat0(1) = str_to_float(txtDat01.Text)
        Pile_f.c_n = str_to_int(txtCn.Text, 0)
        Pile_f.c_n1 = str_to_float(txtCn1.Text)
        Pile_f.c_n2 = str_to_float(txtCn2.Text)

        ' opt(0) is passed ByRef, so the selected pile type is written straight into Pile_f. flag
        ' then chooses which grid is read at the end of this method.
        get_pile_flag(Pile_f.opt(0), flag)

        Pile_f.opt(1) = cboOpt1.SelectedIndex
        Pile_f.opt(2) = cboOpt2.SelectedIndex
        ' For pile type 3, an opt(2) selection above index 2 is reset to 0.
        If Pile_f.opt(0) = 3 And Pile_f.opt(2) > 2 Then Pile_f.opt(2) = 0

        If radOpt30.Checked = True Then
            Pile_f.opt(3) = 0
        Else
            Pile_f.opt(3) = 1
        End If

        If radOpt40.Checked = True Then
            Pile_f.opt(4) = 0
        ElseIf radOpt41.Checked = True Then
            Pile_f.opt(4) = 1
        Else
            Pile_f.opt(4) = 2
        End If

        If radOpt50.Checked = True Then
            Pile_f.opt(5) = 0
        Else
            Pile_f.opt(5) = 1
        End If

        Pile_f.opt(6) = Me.cboOpt6.SelectedIndex
        Pile_f.c_def = bool_to_int(chkDefault.Checked)

        ' When opt(4) is 0 or 1, l_d is overwritten from Project.rc_usr. When it is 2, l_d keeps
        ' whatever it already held, for example values loaded by do_read.
        If Pile_f.opt(4) <> 2 Then      'YM≠入力値の場合

            '// RC-USR.DATの読込み
            Dim seek_w As Int32 'ファイルポインタ
            Dim w_int16 As Int16 'Int16用ワーク

            FileOpen(1, Project.rc_usr, OpenMode.Binary, OpenAccess.Read)
            If Pile_f.opt(4) = 0 Then   'ｺﾝｸﾘｰﾄ
                ' FileGet positions are 1-based byte offsets. The two start points are 140 bytes
                ' apart, exactly the 70 Int16 values read below.
                seek_w = 4629
            Else                        'SRC
                seek_w = 4769
            End If

            For i = 0 To 69
                If i = 0 Then
                    ' Only the first read gives a position; each later read continues from where
                    ' the previous one stopped.
                    FileGet(1, w_int16, seek_w)
                Else
                    FileGet(1, w_int16)
                End If
                Pile_f.l_d(i) = w_int16
            Next

            FileClose(1)
        End If

        ' All 16 rows are zeroed first, so columns the active grid does not fill stay 0 instead of
        ' keeping old values. For flag 1, for example, dati(i,1) and datf(i) are left at 0.
        For i = 0 To 15
            Pile_f.datf(i) = 0
            For j = 0 To 3
                Pile_f.dati(i, j) = 0
            Next
        Next

        ' Grid-to-array mapping: grid 1 columns 1, 2 and 12 go to dati columns 0, 1 and 3, and
        ' column 3 goes to datf. Grid 2 columns 1, 2 and 11 go to dati 0, 2 and 3. Grid 3 columns
        ' 1, 2, 3 and 12 go to dati 0 to 3. show_dat uses the same mapping in reverse.
        If flag = 0 Then
            For i = 0 To 15
                Pile_f.dati(i, 0) = db_to_int(DataGrid1(i, 1), 1)
                Pile_f.dati(i, 1) = db_to_int(DataGrid1(i, 2), 1)
                Pile_f.dati(i, 3) = db_to_int(DataGrid1(i, 12), 1)
                Pile_f.datf(i) = db_to_float(DataGrid1(i, 3))
            Next
        ElseIf flag = 1 Then
            For i = 0 To 15
                Pile_f.dati(i, 0) = db_to_int(DataGrid2(i, 1), 1)
                Pile_f.dati(i, 2) = db_to_int(DataGrid2(i, 2), 1)
                Pile_f.dati(i, 3) = db_to_int(DataGrid2(i, 11), 1)
            Next
        Else
            For i = 0 To 15
                Pile_f.dati(i, 0) = db_to_int(DataGrid3(i, 1), 1)
                Pile_f.dati(i, 1) = db_to_int(DataGrid3(i, 2), 1)
                Pile_f.dati(i, 2) = db_to_int(DataGrid3(i, 3), 1)
                Pile_f.dati(i, 3) = db_to_int(DataGrid3(i, 12), 1)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Enables or disables controls for the current pile type. get_pile_flag writes into a local
    ''' opt0 here, so Pile_f.opt(0) is not changed. Pile_f.opt(3) is read as stored, so it reflects
    ''' the last get_val or show_dat.
    ''' </summary>
    Private Sub set_ctr()

        Dim i As Int32
        Dim opt0 As Int32
        Dim flag As Int32
        Dim flag2 As Boolean

        get_pile_flag(opt0, flag)

        ' The first matching rule wins. Labels 0–1 are enabled only for flag 1, label 8 is
        ' disabled for flag 0, labels 5–6 are disabled for flag 0 when opt(3) = 0, labels 2–7 are
        ' disabled unless flag is 0, and labels 9–10 are enabled only for flag 2. For flag 2 and i
        ' = 8, no rule matches, so the label is enabled.
        For i = 0 To 10
            If flag <> 1 And i <= 1 Then
                lblDatq(i).Enabled = False
            ElseIf flag = 0 And i = 8 Then
                lblDatq(i).Enabled = False
            ElseIf flag = 0 And Pile_f.opt(3) = 0 And (i = 5 Or i = 6) Then
                lblDatq(i).Enabled = False
            ElseIf flag <> 0 And 2 <= i And i <= 7 Then
                lblDatq(i).Enabled = False
            ElseIf flag <> 2 And 9 <= i Then
                lblDatq(i).Enabled = False
            Else
                lblDatq(i).Enabled = True
            End If
        Next

        ' Every grid, calculate button and clear link is disabled first, and then only the set for
        ' the active flag is enabled below, so exactly one grid is usable.
        DataGrid1.Enabled = False
        DataGrid2.Enabled = False
        DataGrid3.Enabled = False
        btnCalc1.Enabled = False
        btnCalc2.Enabled = False
        btnCalc3.Enabled = False
        LinkClear1.Enabled = False
        LinkClear2.Enabled = False
        LinkClear3.Enabled = False

        If flag = 0 Then

            cboOpt1.Enabled = False
            cboOpt2.Enabled = False
            cboOpt6.Enabled = False
            radOpt30.Enabled = True
            radOpt31.Enabled = True
            radOpt40.Enabled = True
            radOpt41.Enabled = True
            radOpt42.Enabled = True
            radOpt50.Enabled = False
            radOpt51.Enabled = False

            ' For flag 0, labels 5 and 6 are set again here from radOpt31's live state, which
            ' replaces the loop's result based on the stored opt(3).
            flag2 = radOpt31.Checked
            txtDat00.Enabled = flag2
            txtDat01.Enabled = flag2
            lblDatq(5).Enabled = flag2
            lblDatq(6).Enabled = flag2

            txtDatq(1).Enabled = True
            txtDatq(6).Enabled = True
            txtDatq(8).Enabled = False
            LinkLD.Enabled = True
            DataGrid1.Enabled = True
            btnCalc1.Enabled = True
            LinkClear1.Enabled = True

        ElseIf flag = 1 Then

            cboOpt1.Enabled = True
            cboOpt2.Enabled = True
            cboOpt6.Enabled = False
            radOpt30.Enabled = False
            radOpt31.Enabled = False
            radOpt40.Enabled = False
            radOpt41.Enabled = False
            radOpt42.Enabled = False
            radOpt50.Enabled = True
            radOpt51.Enabled = True

            flag2 = False
            txtDat00.Enabled = flag2
            txtDat01.Enabled = flag2
            lblDatq(5).Enabled = flag2
            lblDatq(6).Enabled = flag2

            txtDatq(1).Enabled = False
            txtDatq(6).Enabled = False
            txtDatq(8).Enabled = False
            LinkLD.Enabled = False
            DataGrid2.Enabled = True
            btnCalc2.Enabled = True
            LinkClear2.Enabled = True

        Else

            cboOpt1.Enabled = False
            cboOpt2.Enabled = False
            cboOpt6.Enabled = True
            radOpt30.Enabled = False
            radOpt31.Enabled = False
            radOpt40.Enabled = False
            radOpt41.Enabled = False
            radOpt42.Enabled = False
            radOpt50.Enabled = True
            radOpt51.Enabled = True

            flag2 = False
            txtDat00.Enabled = flag2
            txtDat01.Enabled = flag2
            lblDatq(5).Enabled = flag2
            lblDatq(6).Enabled = flag2

            txtDatq(1).Enabled = False
            txtDatq(6).Enabled = False
            txtDatq(8).Enabled = True

            LinkLD.Enabled = False
            DataGrid3.Enabled = True
            btnCalc3.Enabled = True
            LinkClear3.Enabled = True


        End If

        ' While chkDefault is checked, the three coefficient boxes are read-only, and set_default
        ' supplies their values.
        flag2 = chkDefault.Checked
        txtCn.ReadOnly = flag2
        txtCn1.ReadOnly = flag2
        txtCn2.ReadOnly = flag2


    End Sub

    ''' <summary>
    ''' Acts only when chkDefault is checked. c_n becomes 150 for pile types 0–1; for types 2–3 it
    ''' becomes 300 if cboOpt1 index is 0 and 200 otherwise; for type 4 it becomes 300. For example,
    ''' radOpt02 with cboOpt1 at index 1 gives 200. c_n1 and c_n2 are only written to the text boxes
    ''' and reach Pile_f on the next get_val.
    ''' </summary>
    Private Sub set_default()
        If chkDefault.Checked Then

            If radOpt00.Checked = True Or radOpt01.Checked = True Then
                Pile_f.c_n = 150
            ElseIf radOpt02.Checked = True Or radOpt03.Checked = True Then
                If cboOpt1.SelectedIndex = 0 Then
                    Pile_f.c_n = 300
                Else
                    Pile_f.c_n = 200
                End If
            Else
                Pile_f.c_n = 300
            End If

            ' The integer is converted to String implicitly by the assignment.
            txtCn.Text = Pile_f.c_n
            txtCn1.Text = "3.3"
            txtCn2.Text = "0.5"

        End If

    End Sub

    ''' <summary>
    ''' Reverse of get_val: fills the controls from Pile_f. Grid cells are not cleared here, so rows
    ''' past the data and skipped optional cells keep whatever text they already had.
    ''' </summary>
    Private Sub show_dat()

        ' frm_act stays 1 while the controls are filled and returns to 0 at the end. Setting
        ' Checked and SelectedIndex below can raise those controls' change events in the meantime.
        frm_act = 1

        Dim i As Int32

        '// データの表示
        For i = 0 To 8
            txtDatq(i).Text = float_to_str(Pile_f.datq(i), 0)
        Next
        txtDat00.Text = float_to_str(Pile_f.dat0(0), 0)
        txtDat01.Text = float_to_str(Pile_f.dat0(1), 0)
        txtCn.Text = Pile_f.c_n
        txtCn1.Text = float_to_str(Pile_f.c_n1, 0)
        txtCn2.Text = float_to_str(Pile_f.c_n2, 0)

        ' Any opt(0) above 3 selects radOpt04.
        If Pile_f.opt(0) = 0 Then
            Me.radOpt00.Checked = True
        ElseIf Pile_f.opt(0) = 1 Then
            Me.radOpt01.Checked = True
        ElseIf Pile_f.opt(0) = 2 Then
            Me.radOpt02.Checked = True
        ElseIf Pile_f.opt(0) = 3 Then
            Me.radOpt03.Checked = True
        Else
            Me.radOpt04.Checked = True
        End If
        Me.cboOpt1.SelectedIndex = Pile_f.opt(1)
        Me.cboOpt2.SelectedIndex = Pile_f.opt(2)

        If Pile_f.opt(3) = 0 Then
            Me.radOpt30.Checked = True
        Else
            Me.radOpt31.Checked = True
        End If

        If Pile_f.opt(4) = 0 Then
            Me.radOpt40.Checked = True
        ElseIf Pile_f.opt(4) = 1 Then
            Me.radOpt41.Checked = True
        Else
            Me.radOpt42.Checked = True
        End If

        If Pile_f.opt(5) = 0 Then
            Me.radOpt50.Checked = True
        Else
            Me.radOpt51.Checked = True
        End If

        Me.cboOpt6.SelectedIndex = Pile_f.opt(6)
        Me.chkDefault.Checked = int_to_bool(Pile_f.c_def)

        ' The grid is chosen with the same opt(0) thresholds as do_calc. In each loop, the first
        ' row whose dati(i,0) is 0 ends the data, and optional columns are filled only when their
        ' value is positive.
        If Pile_f.opt(0) < 2 Then

            For i = 0 To 15
                If Pile_f.dati(i, 0) = 0 Then
                    Exit For
                End If
                DataGrid1(i, 1) = CStr(Pile_f.dati(i, 0))
                If Pile_f.dati(i, 1) > 0 Then DataGrid1(i, 2) = CStr(Pile_f.dati(i, 1))
                If Pile_f.dati(i, 3) > 0 Then DataGrid1(i, 12) = CStr(Pile_f.dati(i, 3))
                DataGrid1(i, 3) = float_to_str(Pile_f.datf(i), 0)
            Next

        ElseIf Pile_f.opt(0) < 4 Then

            For i = 0 To 15
                If Pile_f.dati(i, 0) = 0 Then
                    Exit For
                End If
                DataGrid2(i, 1) = CStr(Pile_f.dati(i, 0))
                DataGrid2(i, 2) = CStr(Pile_f.dati(i, 2))
                If Pile_f.dati(i, 3) > 0 Then DataGrid2(i, 11) = CStr(Pile_f.dati(i, 3))
            Next

        Else

            For i = 0 To 15
                If Pile_f.dati(i, 0) = 0 Then
                    Exit For
                End If
                DataGrid3(i, 1) = CStr(Pile_f.dati(i, 0))
                DataGrid3(i, 2) = CStr(Pile_f.dati(i, 1))
                DataGrid3(i, 3) = CStr(Pile_f.dati(i, 2))
                If Pile_f.dati(i, 3) > 0 Then DataGrid3(i, 12) = CStr(Pile_f.dati(i, 3))
            Next

        End If

        frm_act = 0

    End Sub

    ''' <summary>
    ''' Writes resf into the result columns of the active grid. resf column 4 is formatted by
    ''' num_out_41; for grids 2 and 3, columns 5 and 8 are formatted by num_out_32; all others use
    ''' float_to_int_to_str.
    ''' </summary>
    Private Sub show_res()

        Dim i As Int32
        Dim j As Int32
        Dim k As Int32 'ワーク(項目数)
        Dim opt0 As Int32
        Dim flag As Int32
        Dim end_flag As Int32
        Dim s As String

        get_pile_flag(opt0, flag)

        If flag = 0 Then

            end_flag = 0
            For i = 0 To 15
                ' end_flag turns 1 at the first row with no entry in dati(i,0) and never goes
                ' back, so that row and all below get empty cells.
                If Pile_f.dati(i, 0) = 0 And end_flag = 0 Then end_flag = 1
                ' For grid 1, resf columns 0–7 go to grid columns 4–11, and resf column 8 is not
                ' shown.
                For j = 0 To 7
                    s = ""
                    If end_flag = 0 Then
                        If j = 4 Then
                            num_out_41(Pile_f.resf(i, j), s)
                        Else
                            s = float_to_int_to_str(Pile_f.resf(i, j))
                        End If
                    End If
                    DataGrid1(i, j + 4) = s
                Next
            Next

        ElseIf flag = 1 Then

            end_flag = 0
            For i = 0 To 15
                If Pile_f.dati(i, 0) = 0 And end_flag = 0 Then end_flag = 1
                For j = 0 To 8
                    ' resf column 2 is never shown for flags 1 and 2, so the grid cell it would
                    ' map to keeps its old content.
                    If j = 2 Then GoTo continu
                    s = ""
                    If end_flag = 0 Then
                        If j = 4 Then
                            num_out_41(Pile_f.resf(i, j), s)
                        ElseIf j = 5 Or j = 8 Then
                            num_out_32(Pile_f.resf(i, j), s)
                        Else
                            s = float_to_int_to_str(Pile_f.resf(i, j))
                        End If
                    End If
                    ' Grid 2 column mapping: resf 0,1 go to columns 3,4; resf 3,4,5 go to 5,6,7;
                    ' resf 6,7 go to 9,10; resf 8 goes to 8. This keeps clear of input columns 1,
                    ' 2 and 11.
                    If j < 3 Then
                        k = j + 3
                    ElseIf j < 6 Then
                        k = j + 2
                    ElseIf j < 8 Then
                        k = j + 3
                    Else
                        k = j
                    End If
                    DataGrid2(i, k) = s
continu:
                Next
            Next

        Else

            end_flag = 0
            For i = 0 To 15
                If Pile_f.dati(i, 0) = 0 And end_flag = 0 Then end_flag = 1
                For j = 0 To 8
                    If j = 2 Then GoTo continu2
                    s = ""
                    If end_flag = 0 Then
                        If j = 4 Then
                            num_out_41(Pile_f.resf(i, j), s)
                        ElseIf j = 5 Or j = 8 Then
                            num_out_32(Pile_f.resf(i, j), s)
                        Else
                            s = float_to_int_to_str(Pile_f.resf(i, j))
                        End If
                    End If
                    ' Grid 3 column mapping: resf 0,1 go to columns 4,5; resf 3,4,5 go to 6,7,8;
                    ' resf 6,7 go to 10,11; resf 8 goes to 9. This keeps clear of input columns
                    ' 1–3 and 12.
                    If j < 3 Then
                        k = j + 4
                    ElseIf j < 6 Then
                        k = j + 3
                    ElseIf j < 8 Then
                        k = j + 4
                    Else
                        k = j + 1
                    End If
                    DataGrid3(i, k) = s
continu2:
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Reads the pile-type radio buttons into opt0 (0 to 4, with 4 when none of the first four is
    ''' checked). It then groups them into flag: 0 for types 0–1, 1 for types 2–3, and 2 for type 4.
    ''' </summary>
    Private Sub get_pile_flag(ByRef opt0 As Int32, ByRef flag As Int32)

        If radOpt00.Checked Then
            opt0 = 0
        ElseIf radOpt01.Checked Then
            opt0 = 1
        ElseIf radOpt02.Checked Then
            opt0 = 2
        ElseIf radOpt03.Checked Then
            opt0 = 3
        Else
            opt0 = 4
        End If

        If opt0 < 2 Then
            flag = 0
        ElseIf opt0 < 4 Then
            flag = 1
        Else
            flag = 2
        End If

    End Sub

    ''' <summary>
    ''' This flag is numbered differently from get_pile_flag's: 0 clears all three grids, and 1, 2
    ''' or 3 clears only grid 1, 2 or 3. Column 0, the row number, is never cleared.
    ''' </summary>
    Private Sub clear_data(ByVal flag As Int32)

        Dim i As Int32
        Dim j As Int32

        If flag = 0 Or flag = 1 Then
            For i = 0 To 15
                For j = 1 To 12
                    DataGrid1(i, j) = ""
                Next
            Next
        End If

        If flag = 0 Or flag = 2 Then
            For i = 0 To 15
                For j = 1 To 11
                    DataGrid2(i, j) = ""
                Next
            Next
        End If

        If flag = 0 Or flag = 3 Then
            For i = 0 To 15
                For j = 1 To 12
                    DataGrid3(i, j) = ""
                Next
            Next
        End If

    End Sub

#Region "#1:押込み・引抜き(杭頭ピン支持）"
    ''' <summary>
    ''' Builds a 13-column, 16-row table and binds it to DataGrid1. Column 0 holds the read-only row
    ''' numbers 1–16, and the other columns are strings that the grid read and write routines access
    ''' by column index.
    ''' </summary>
    Private Sub InitGrid1()

        Dim s As String
        Dim i As Int32
        Dim ds As DataSet
        Dim cm As CurrencyManager
        Dim dv As DataView
        Dim tblStyl As DataGridTableStyle
        Dim col As DataColumn
        Dim colStyl As DataGridTextBoxColumn

        'DataSetの作成
        Dim myDataSet As New DataSet("Data")

        'DataTableの作成
        Dim myDataTable As New DataTable("Table")

        '列を定義してDataTableに追加
        col = New DataColumn("No_1")
        col.ReadOnly = True
        col.DataType = Type.GetType("System.Int32")
        myDataTable.Columns.Add(col)

        col = New DataColumn("軸部径_1")
        col.DataType = Type.GetType("System.String")
        myDataTable.Columns.Add(col)

        col = New DataColumn("拡底径_1")
        col.DataType = Type.GetType("System.String")
        myDataTable.Columns.Add(col)

        col = New DataColumn("隣地低減_1")
        col.DataType = Type.GetType("System.String")
        myDataTable.Columns.Add(col)

        col = New DataColumn("R1_1")
        col.DataType = Type.GetType("System.String")
        myDataTable.Columns.Add(col)

        col = New DataColumn("R2_1")
        col.DataType = Type.GetType("System.String")
        myDataTable.Columns.Add(col)

        col = New DataColumn("W_1")
        col.DataType = Type.GetType("System.String")
        myDataTable.Columns.Add(col)

        col = New DataColumn("Ra_1")
        col.DataType = Type.GetType("System.String")
        myDataTable.Columns.Add(col)

        col = New DataColumn("Ld_1")
        col.DataType = Type.GetType("System.String")
        myDataTable.Columns.Add(col)

        col = New DataColumn("Ld低減_1")
        col.DataType = Type.GetType("System.String")
        myDataTable.Columns.Add(col)

        col = New DataColumn("Ra1_1")
        col.DataType = Type.GetType("System.String")
        myDataTable.Columns.Add(col)

        col = New DataColumn("Ra2_1")
        col.DataType = Type.GetType("System.String")
        myDataTable.Columns.Add(col)

        col = New DataColumn("設計_1")
        col.DataType = Type.GetType("System.String")
        myDataTable.Columns.Add(col)

        '行を16行追加（空文字でクリア）
        s = ""
        For i = 0 To 15
            ' Each row needs 13 values in column order: the row number followed by 12 empty
            ' strings.
            myDataTable.Rows.Add(New Object() {i + 1, s, s, s, s, s, s, s, s, s, s, s, s})
        Next

        'DataSetにDataTbaleを追加
        myDataSet.Tables.Add(myDataTable)

        'DataGridにデータ ソースを設定する
        Me.DataGrid1.SetDataBinding(myDataSet, "Table")


        'グリッド全体のスタイルを設定
        tblStyl = New DataGridTableStyle With {
            .MappingName = myDataTable.TableName,
            .RowHeadersVisible = False,      '行見出し(No)を非表示にする
            .ColumnHeadersVisible = False,
            .AlternatingBackColor = Color.FromArgb(255, 255, 192),
            .HeaderBackColor = Color.FromArgb(192, 192, 255),
            .GridLineColor = Color.FromArgb(192, 192, 255),
            .AllowSorting = False
        }

        For i = 0 To 12
            'グリッドの列のスタイルの作成．
            colStyl = New DataGridTextBoxColumn With {
                .MappingName = myDataTable.Columns(i).ColumnName,   '対応するデータソースのテーブル名を設定
                .HeaderText = myDataTable.Columns(i).ColumnName,
                .NullText = ""
            }
            If i = 0 Then
                colStyl.Alignment = HorizontalAlignment.Center  '列のデータの配置を中央に
            Else
                colStyl.Alignment = HorizontalAlignment.Right
            End If

            '列幅を設定
            If i = 0 Then
                ' Widths are 30 for the row number, 50 for input columns 1–3 and 12, and 40 for
                ' the result columns 4–11.
                colStyl.Width = 30
            ElseIf i < 4 Or i = 12 Then
                colStyl.Width = 50
            Else
                colStyl.Width = 40
            End If

            ' Only columns 1, 2, 3 and 12, the ones get_val reads, are editable.
            If i <> 1 And i <> 2 And i <> 3 And i <> 12 Then
                colStyl.ReadOnly = True
            End If

            '列のスタイルをDataGridTableStyleに追加する
            tblStyl.GridColumnStyles.Add(colStyl)
        Next

        'DataGridTableStyleをDataGridに追加する
        Me.DataGrid1.TableStyles.Add(tblStyl)

        ' The CurrencyManager for the bound table exposes a DataView. Turning off AllowNew keeps
        ' the grid at exactly the 16 rows that every 0-to-15 loop expects.
        ds = DataGrid1.DataSource
        cm = Me.BindingContext.Item(ds, "Table")
        dv = cm.List

        '行の追加は不可に
        dv.AllowNew = False

    End Sub
#End Region



End Class
