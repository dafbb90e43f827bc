' Edits a list of numbered calculation records through this form, with one record on screen at a
' time. get_val copies the controls into the shared arrays (datf1, datf2, dati1, dati2, opt,
' title). do_write hands the arrays and the 1-based record number current to Col.col_170, and
' do_read loads a record into the same arrays through col_ref. show_dat puts the arrays back into
' the controls, set_ctr sets which controls are enabled, show_res fills the result labels and
' set_stat updates the counter and navigation. Every move between records calls get_val, then
' do_write, then do_read, and redraws with show_dat, set_ctr and show_res before changing current
' and calling set_stat. The menu handlers open and save files and zip archives and export PDF and
' XML.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports C1.C1Pdf
Partial Public Class frmCol0
    Inherits System.Windows.Forms.Form
#Region "計算ルーチン"
    ''' <summary>
    ''' Reads the controls into the arrays and submits the current record. Only when do_write
    ''' returns a positive value does it refresh the result labels, count one more calculation in
    ''' t_count and return 1. Otherwise it returns 0 and leaves the display as it was.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val()
        If do_write(current) > 0 Then
            show_res()
            ' t_count is what mnuNew, mnuOpen and mnuOpenZip check: when it is above zero they ask
            ' through inf_100(10) and stop if that returns 0.
            t_count += 1
            Return 1
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Loads record n into the shared arrays through col_ref. Callers redraw and change current
    ''' only when the result is above zero, so a failed read leaves the form on its old record.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        Return col_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, n)
    End Function
    ''' <summary>
    ''' Passes the same arrays to Col.col_170 with record number n and a trailing 0. Every caller
    ''' here treats a result above zero as success.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        Return Col.col_170(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, n, 0)
    End Function
#End Region
#Region "入出力ルーチン"
    ''' <summary>
    ''' Works as the inverse of show_dat: each array slot that show_dat writes to a control is read
    ''' back here from that same control, so the two methods must change together. A non-zero nStat
    ''' keeps cur_title instead of taking the title combo's text.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        Dim i, j As Integer
        For i = 0 To 17
            ' datf_ind maps the 18 txtDatf boxes onto their slots in datf1, which are not
            ' contiguous. show_dat uses the same map in the other direction.
            datf1(datf_ind(i)) = str_to_float(txtDatf(i).Text)
        Next i
        opt(0) = bool_to_int(chkShape.Checked)
        opt(1) = bool_to_int(chkHoko0.Checked)
        opt(2) = bool_to_int(chkHoko1.Checked)
        If optFace0.Checked = True Then
            opt(3) = 0
        Else
            opt(3) = 1
        End If
        opt(6) = cboBar1.SelectedIndex
        opt(7) = cboBar2.SelectedIndex
        ' Boxes 0 to 2 fill dati1(0..2) and boxes 3 to 5 fill dati1(6..8). For the middle box of
        ' each group (i = 1), a value below 2 is raised to 2: entering 1 in txtDati(4) stores 2 in
        ' dati1(7), and the next show_dat shows 2.
        For i = 0 To 2
            dati1(i) = CType(txtDati(i).Value, Integer)
            dati1(6 + i) = CType(txtDati(3 + i).Value, Integer)
            If i = 1 Then
                If dati1(i) < 2 Then dati1(i) = 2
                If dati1(6 + i) < 2 Then dati1(6 + i) = 2
            End If
        Next i
        datf1(28) = str_to_float(cboFc.Text)
        datf1(29) = str_to_float(txtKaburi.Text)
        opt(8) = bool_to_int(chkCon.Checked)
        datf1(31) = str_to_float(txtSvf1.Text)
        opt(9) = bool_to_int(chkWeb.Checked)
        ' The six option combos alternate between the two directions. Even-numbered combos go to
        ' dati1(3..5) and odd-numbered ones to dati1(9..11), which matches set_ctr, where even
        ' combos follow chkHoko0 and odd combos follow chkHoko1.
        dati1(3) = cboOpt0.SelectedIndex
        dati1(9) = cboOpt1.SelectedIndex
        dati1(4) = cboOpt2.SelectedIndex
        dati1(10) = cboOpt3.SelectedIndex
        dati1(5) = cboOpt4.SelectedIndex
        dati1(11) = cboOpt5.SelectedIndex
        ' txtQs(0..3) fill datf1(9..12) and txtQs(4..7) fill datf1(23..26), in the same direction
        ' split.
        For i = 0 To 3
            datf1(9 + i) = str_to_float(txtQs(i).Text)
            datf1(23 + i) = str_to_float(txtQs(4 + i).Text)
        Next i
        opt(4) = cboSteelType.SelectedIndex
        opt(5) = cboSteelMat0.SelectedIndex
        ' For steel type indexes below 5, dati2(i) holds side i's shape index and dati2(2+i) a
        ' member number. The member number is shp_num(shape) + member combo index - 1: if shp_num
        ' returned 24 and index 3 were selected, the result would be 26. Both datf2 rows are
        ' zeroed each time, so dimensions from an earlier type do not survive.
        For i = 0 To 1
            If opt(4) < 5 Then
                dati2(i) = cboShape(i).SelectedIndex
                dati2(2 + i) = shp_num(dati2(i)) + cboMem(i).SelectedIndex - 1
            Else
                dati2(i) = 0
                dati2(2 + i) = 0
            End If
            For j = 0 To 4
                datf2(i, j) = 0
            Next j
        Next i
        ' Type 4 clears side 0's member number and type 3 clears side 1's, the same sides set_ctr
        ' disables. Shape 3 reads four typed dimensions from txtDatf2, and shape 4 copies five
        ' values from the hp_shape table for the chosen member.
        If opt(4) < 5 Then
            For i = 0 To 1
                If opt(4) = 4 And i = 0 Then
                    dati2(2 + i) = 0
                ElseIf opt(4) = 3 And i = 1 Then
                    dati2(2 + i) = 0
                ElseIf dati2(i) = 3 Then
                    For j = 0 To 3
                        datf2(i, j) = str_to_float(txtDatf2(i, j).Text)
                    Next j
                ElseIf dati2(i) = 4 Then
                    For j = 0 To 4
                        datf2(i, j) = hp_shape(dati2(2 + i), j)
                    Next j
                End If
            Next i
        Else
            ' Types 5 and 6 read txtDatf3(0..3) into datf2(0,0..3). Types 7 and above read only
            ' txtDatf3(4..5) into datf2(0,0..1). This is the same split that set_ctr enables and
            ' show_dat fills.
            If opt(4) < 7 Then
                For i = 0 To 3
                    datf2(0, i) = str_to_float(txtDatf3(i).Text)
                Next i
            Else
                For i = 0 To 1
                    datf2(0, i) = str_to_float(txtDatf3(4 + i).Text)
                Next i
            End If
        End If
        ' The title is stored in combo item current - 1 because the items are 0-based and the
        ' records 1-based. frm_act stays 1 while the item is replaced. The empty Catch discards
        ' the exception raised, for example, when the list holds fewer than current items.
        If nStat = 0 Then title = cboTitle.Text Else title = cur_title
        cur_title = title
        frm_act = 1
        Try
            cboTitle.Items(current - 1) = title
        Catch ex As Exception
        End Try
        frm_act = 0
    End Sub
    ''' <summary>
    ''' Derives each enabled state only from the controls' present values, not from the arrays,
    ''' which is why callers run it after show_dat. The en flags all start True, and each rule below
    ''' can only clear one.
    ''' </summary>
    Private Sub set_ctr()
        Dim b, en() As Boolean
        Dim i, j As Integer
        ReDim en(17)
        For i = 0 To 17
            en(i) = True
        Next i
        ' chkShape clears boxes 0 and 2. Checking both directions clears boxes 2, 3 and 5.
        If chkShape.Checked = True Then en(0) = False : en(2) = False
        If chkHoko0.Checked = True And chkHoko1.Checked = True Then
            en(2) = False : en(3) = False : en(5) = False
        End If
        ' Boxes 0 and 1 follow chkHoko0 and boxes 2 and 3 follow chkHoko1. From box 4 on, even
        ' boxes follow chkHoko0 and odd boxes follow chkHoko1, so box 7 is off whenever chkHoko1
        ' is unchecked.
        For i = 0 To 17
            If i <= 1 Then
                If chkHoko0.Checked = False Then en(i) = False
            ElseIf i <= 3 Then
                If chkHoko1.Checked = False Then en(i) = False
            ElseIf i Mod 2 = 0 And chkHoko0.Checked = False Then
                en(i) = False
            ElseIf i Mod 2 = 1 And chkHoko1.Checked = False Then
                en(i) = False
            End If
        Next i
        For i = 0 To 17
            txtDatf(i).Enabled = en(i)
        Next i

        'オプション
        en(0) = chkHoko0.Checked
        ' From here en(0) and en(1) are reused to hold the two direction check boxes: even cboOpt
        ' combos and txtQs(0..3) follow the first, odd combos and txtQs(4..7) the second.
        en(1) = chkHoko1.Checked
        For i = 0 To 5
            If (i Mod 2) = 0 Then
                cboOpt(i).Enabled = en(0)
            Else
                cboOpt(i).Enabled = en(1)
            End If
        Next
        For i = 0 To 7
            If i < 4 Then
                txtQs(i).Enabled = en(0)
            Else
                txtQs(i).Enabled = en(1)
            End If
        Next
        ' Within an enabled direction, a main option other than index 1 disables that direction's
        ' two sub-combos and its first three Qs boxes, and index 0 also disables the fourth. For
        ' example, i = 1 with cboOpt1 at index 2 disables cboOpt3, cboOpt5 and txtQs(4..6) but
        ' leaves txtQs7 on. At index 1, the fourth box is always off, and boxes 0 and 1 go off
        ' when their sub-combo is at index 0.
        For i = 0 To 1
            If en(i) Then
                If cboOpt(i).SelectedIndex <> 1 Then
                    cboOpt(2 + i).Enabled = False
                    cboOpt(4 + i).Enabled = False
                    For j = 0 To 2
                        txtQs(4 * i + j).Enabled = False
                    Next j
                    If cboOpt(i).SelectedIndex = 0 Then
                        txtQs(4 * i + 3).Enabled = False
                    End If
                Else
                    If cboOpt(2 + i).SelectedIndex = 0 Then
                        txtQs(4 * i).Enabled = False
                    End If
                    If cboOpt(4 + i).SelectedIndex = 0 Then
                        txtQs(4 * i + 1).Enabled = False
                    End If
                    txtQs(4 * i + 3).Enabled = False
                End If
            End If
        Next

        ' All six txtDatf3 boxes are disabled first, and only the group that matches the steel
        ' type is re-enabled below.
        For i = 0 To 5
            txtDatf3(i).Enabled = False
        Next
        ' Below type 5, each side gets its shape and member combos unless type 3 hides side 1 or
        ' type 4 hides side 0. The txtDatf2 dimension boxes are enabled only for an enabled side
        ' whose shape(i), set by show_dat from dati2(i), is 3.
        If cboSteelType.SelectedIndex < 5 Then
            For i = 0 To 1
                b = True
                If cboSteelType.SelectedIndex = 3 And i = 1 Then
                    b = False
                ElseIf cboSteelType.SelectedIndex = 4 And i = 0 Then
                    b = False
                End If
                cboShape(i).Enabled = b
                cboMem(i).Enabled = b
                If b = False Then
                    b = False
                ElseIf shape(i) <> 3 Then
                    b = False
                End If
                For j = 0 To 3
                    txtDatf2(i, j).Enabled = b
                Next j
            Next i
            txtSvf1.Enabled = True
            chkWeb.Enabled = True
        Else
            For i = 0 To 1
                cboShape(i).Enabled = False
                cboMem(i).Enabled = False
                For j = 0 To 3
                    txtDatf2(i, j).Enabled = False
                Next j
            Next i
            ' Types 5 and 6 enable txtDatf3(0..3), and higher types enable txtDatf3(4..5). txtSvf1
            ' and chkWeb are available only below type 5.
            If cboSteelType.SelectedIndex < 7 Then
                For i = 0 To 3
                    txtDatf3(i).Enabled = True
                Next
            Else
                For i = 4 To 5
                    txtDatf3(i).Enabled = True
                Next
            End If
            txtSvf1.Enabled = False
            chkWeb.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Shows "current / counter" and disables Previous on record 1 and Next on the last record.
    ''' With a single record, both are disabled.
    ''' </summary>
    Private Sub set_stat()
        lblCount.Text = CStr(current) & " / " & CStr(counter)
        ToolBar2.Buttons(1).Enabled = True
        ToolBar2.Buttons(2).Enabled = True
        mnuBefore.Enabled = True
        mnuNext.Enabled = True
        If current = 1 Then
            ToolBar2.Buttons(1).Enabled = False
            mnuBefore.Enabled = False
        End If
        If current = counter Then
            ToolBar2.Buttons(2).Enabled = False
            mnuNext.Enabled = False
        End If
        Me.Text = frm_caption()
    End Sub
#End Region
#Region "メニュー"
    ''' <summary>
    ''' Submits the edited record before reading the previous one. current is decremented only after
    ''' the read and the redraw succeed, so a failed write or read leaves the form where it was.
    ''' </summary>
    Private Sub show_before()
        get_val()
        If do_write(current) > 0 Then
            If do_read(current - 1) > 0 Then
                show_dat()
                set_ctr()
                show_res()
                current = current - 1
                set_stat()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors show_before toward record current + 1, with the same order and the same failure
    ''' behaviour.
    ''' </summary>
    Private Sub show_next()
        get_val()
        If do_write(current) > 0 Then
            If do_read(current + 1) > 0 Then
                show_dat()
                set_ctr()
                show_res()
                current = current + 1
                set_stat()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the controls from the arrays with frm_act held at 1. The txtDatf2 and txtDatf3 boxes
    ''' are blanked first and then only the group used by opt(4) is refilled, so unused boxes stay
    ''' empty.
    ''' </summary>
    Private Sub show_dat()
        Dim i, j As Integer
        frm_act = 1
        For i = 0 To 17
            txtDatf(i).Text = float_to_str(datf1(datf_ind(i)), 0)
        Next i
        chkShape.Checked = int_to_bool(opt(0))
        chkHoko0.Checked = int_to_bool(opt(1))
        chkHoko1.Checked = int_to_bool(opt(2))
        If opt(3) = 0 Then
            optFace0.Checked = True
        Else
            optFace1.Checked = True
        End If
        cboBar1.SelectedIndex = opt(6)
        cboBar2.SelectedIndex = opt(7)
        For i = 0 To 2
            txtDati(i).Value = CType(dati1(i), Decimal)
            txtDati(3 + i).Value = CType(dati1(6 + i), Decimal)
        Next i
        cboFc.Text = float_to_str(datf1(28), 0)
        txtKaburi.Text = float_to_str(datf1(29), 0)
        chkCon.Checked = int_to_bool(opt(8))
        txtSvf1.Text = float_to_str(datf1(31), 0)
        chkWeb.Checked = int_to_bool(opt(9))
        cboOpt0.SelectedIndex = dati1(3)
        cboOpt1.SelectedIndex = dati1(9)
        cboOpt2.SelectedIndex = dati1(4)
        cboOpt3.SelectedIndex = dati1(10)
        cboOpt4.SelectedIndex = dati1(5)
        cboOpt5.SelectedIndex = dati1(11)
        For i = 0 To 3
            txtQs(i).Text = float_to_str(datf1(9 + i), 0)
            txtQs(4 + i).Text = float_to_str(datf1(23 + i), 0)
        Next i

        cboSteelType.SelectedIndex = opt(4)
        cboSteelMat0.SelectedIndex = opt(5)
        For i = 0 To 1
            For j = 0 To 3
                txtDatf2(i, j).Text = ""
            Next j
        Next i
        For i = 0 To 5
            txtDatf3(i).Text = ""
        Next i
        If opt(4) < 5 Then
            For i = 0 To 1
                ' Without the "H-特殊" item (Load adds it only when h_pat > 0), the shape combo has
                ' four items. A stored shape 4 is then lowered to 3 so that SelectedIndex stays in
                ' range, and the side shows its datf2 values as typed dimensions.
                If dati2(i) = 4 And cboShape(i).Items.Count = 4 Then dati2(i) = 3
                cboShape(i).SelectedIndex = dati2(i)
                ' shape(i) must be set before set_memb_list, which builds the member list from it.
                ' set_memb_list resets frm_act to 0, so it is raised again on the next line.
                shape(i) = dati2(i)
                set_memb_list(i)
                frm_act = 1
                If dati2(i) <> 3 Then
                    ' Inverts get_val's member formula: index = member - shp_num(shape) + 1.
                    ' Member 26 with shp_num 24 gives index 3.
                    cboMem(i).SelectedIndex = dati2(2 + i) - shp_num(dati2(i)) + 1
                Else
                    For j = 0 To 3
                        txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                    Next j
                End If
            Next i
        Else
            If opt(4) < 7 Then
                For i = 0 To 3
                    txtDatf3(i).Text = float_to_str(datf2(0, i), 0)
                Next i
            Else
                For i = 0 To 1
                    txtDatf3(4 + i).Text = float_to_str(datf2(0, i), 0)
                Next i
            End If
        End If
        cboTitle.Text = title
        cur_title = title
        frm_act = 0
    End Sub
#End Region
#Region "補助ルーチン"
    '-----------------------------------------------------------------------------
    '   結果表示
    '-----------------------------------------------------------------------------
    Private Sub show_res()
        Dim i As Integer
        Dim err_ind(27) As Integer
        ' col_dsp receives the results, the options and a 28-slot err_ind array. Each label then
        ' shows m_dsp(i) and turns red where err_ind(i) is non-zero.
        col_dsp(resf, opt, err_ind, 27)
        For i = 0 To 27
            lblResf(i).Text = m_dsp(i)
            If err_ind(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Rebuilds side n's member list from shape(n). Shape 3 gets one blank item and returns. Other
    ''' shapes start with shp_list(0), then shp_list entries 1-23 for shape 0, 24-48 for shape 1,
    ''' 49-73 for shape 2, or h_pat entries from shp_num(6) for shape 4. Shape 1 therefore yields 26
    ''' items. The first item is selected.
    ''' </summary>
    Private Sub set_memb_list(ByVal n As Integer)
        frm_act = 1
        cboMem(n).Items.Clear()
        If shape(n) = 3 Then
            cboMem(n).Items.Add(" ")
            frm_act = 0
            Exit Sub
        End If
        cboMem(n).Items.Add(shp_list(0))
        Dim i, j, k As Integer
        Select Case shape(n)
            Case 0
                j = 1
                k = 23
            Case 1
                j = 24
                k = 48
            Case 2
                j = 49
                k = 73
            Case 4
                j = shp_num(6)
                k = j + h_pat - 1
        End Select
        For i = j To k
            cboMem(n).Items.Add(shp_list(i))
        Next i
        cboMem(n).SelectedIndex = 0
        frm_act = 0
    End Sub
    ''' <summary>
    ''' Rebuilds the title list from the work file FilWrk, opened for binary reading as file number
    ''' 1. Record i's title is read at offset (i - 1) * datsize + 1, so record 3 starts at 2 *
    ''' datsize + 1. The typed text is saved in t and restored after Clear.
    ''' </summary>
    Private Sub title_set()
        Dim i, j As Integer
        Dim s, t As String
        frm_act = 1
        t = cboTitle.Text
        cboTitle.Items.Clear()
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            title_fil(s, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(s)
        Next i
        j = 1
        FileClose(j)
        cboTitle.Text = t
        frm_act = 0
    End Sub
#End Region
#Region "ファイル操作関連"
#End Region
#Region "ヘルプ表示"
#End Region
#Region "フォームルーチン"
    ''' <summary>
    ''' Sets load0, places the window 30 pixels below cur_top and sets the dialog filters. It then
    ''' binds the designer controls into the index arrays that every other method uses by position,
    ''' so this must run before any of them.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim i, j As Integer
        load0 = 1
        Me.Text = frm_caption()
        Me.Left = cur_left : Me.Top = cur_top + 30
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        OpenFileDialog3.Filter = "テクストファイル(*.TXT)|*.TXT|すべてのファイル(*.*)|*.*"
        OpenFileDialog3.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1
        ShowInTaskbar = bTaskBar
        'ヘッダー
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
        For i = 0 To 27
            lblResf(i).Text = ""
        Next i
        'PC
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
        txtDatf(10) = txtDatf110
        txtDatf(11) = txtDatf111
        txtDatf(12) = txtDatf112
        txtDatf(13) = txtDatf113
        txtDatf(14) = txtDatf114
        txtDatf(15) = txtDatf115
        txtDatf(16) = txtDatf116
        txtDatf(17) = txtDatf117
        For i = 0 To 17
            txtDatf(i).Text = ""
            txtDatf(i).Height = 19
        Next i
        txtDati(0) = txtDati0
        txtDati(1) = txtDati1
        txtDati(2) = txtDati2
        txtDati(3) = txtDati3
        txtDati(4) = txtDati4
        txtDati(5) = txtDati5
        ' Each txtDatf2 row belongs to one side: row 0 is txtDatf20-23 and row 1 is txtDatf24-27.
        txtDatf2(0, 0) = txtDatf20
        txtDatf2(0, 1) = txtDatf21
        txtDatf2(0, 2) = txtDatf22
        txtDatf2(0, 3) = txtDatf23
        txtDatf2(1, 0) = txtDatf24
        txtDatf2(1, 1) = txtDatf25
        txtDatf2(1, 2) = txtDatf26
        txtDatf2(1, 3) = txtDatf27
        For i = 0 To 1
            For j = 0 To 3
                txtDatf2(i, j).Text = ""
            Next j
        Next i
        txtDatf3(0) = txtDatf30
        txtDatf3(1) = txtDatf31
        txtDatf3(2) = txtDatf32
        txtDatf3(3) = txtDatf33
        txtDatf3(4) = txtDatf34
        txtDatf3(5) = txtDatf35
        For i = 0 To 5
            txtDatf3(i).Text = ""
        Next i
        txtQs(0) = txtQs0 : txtQs(1) = txtQs1 : txtQs(2) = txtQs2 : txtQs(3) = txtQs3
        txtQs(4) = txtQs4 : txtQs(5) = txtQs5 : txtQs(6) = txtQs6 : txtQs(7) = txtQs7
        For i = 0 To 7
            txtQs(i).Text = ""
        Next i
        cboOpt(0) = cboOpt0 : cboOpt(1) = cboOpt1 : cboOpt(2) = cboOpt2
        cboOpt(3) = cboOpt3 : cboOpt(4) = cboOpt4 : cboOpt(5) = cboOpt5
        cboShape(0) = cboShape0 : cboShape(1) = cboShape1
        cboMem(0) = cboMem0 : cboMem(1) = cboMem1
        For i = 0 To 1
            ' The fifth shape item, index 4, exists only when h_pat > 0. show_dat detects its
            ' absence from an item count of 4.
            If h_pat > 0 Then cboShape(i).Items.Add("H-特殊")
        Next i
        ToolTip1.SetToolTip(lblDatf0, "柱の幅")
        ToolTip1.SetToolTip(lblDatf1, "柱のせいまたは直径")
        ToolTip1.SetToolTip(lblDatf2, "長期の曲げ")
        ToolTip1.SetToolTip(lblDatf3, "地震時の曲げ")
        ToolTip1.SetToolTip(lblDatf4, "長期のせん断力")
        ToolTip1.SetToolTip(lblDatf5, "地震時のせん断力")
        ToolTip1.SetToolTip(lblDatf6, "端部から断面計算位置までの距離")
        ToolTip1.SetToolTip(lblDatf7, "長期の軸力")
        ToolTip1.SetToolTip(lblDatf8, "地震時の軸力")
        ' Each bar combo gets the 11 entries bar_d_c(0..10). opt(6) and opt(7) store the selected
        ' indexes.
        For i = 0 To 10
            cboBar1.Items.Add(bar_d_c(i))
            cboBar2.Items.Add(bar_d_c(i))
        Next i
        ' The strength list is fixed with a default text of "21". get_val parses cboFc.Text rather
        ' than the selection, so a typed value outside the list is read as well.
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"
        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF
    End Sub
    ''' <summary>
    ''' The mode flag lets the body run only while mode is not already 1. On an activation where
    ''' current is 0, the form starts at the last record, counter. If that read fails it calls
    ''' Close, which the Closing handler turns into hiding.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If mode = 1 Then Exit Sub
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
    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling and hiding keeps this instance and its state alive, so each close, including
        ' the one in Activated, only hides the form.
        e.Cancel = True : Me.Visible = False
    End Sub
    '-----------------------------------------------------------------------------
    '   ファイルメニュー（新規）
    '-----------------------------------------------------------------------------
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        Dim ret As Integer
        ' Only when calculations have been counted does it ask through inf_100(10), and a return
        ' of 0 cancels. After that it clears the record count, file name, path and current
        ' position, and hides the form.
        If t_count > 0 Then
            ret = inf_100(10)
            If ret = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0 : cur_name = "" : cur_path = "" : current = 0
        Me.Visible = False
    End Sub
    '-----------------------------------------------------------------------------
    '   ファイルメニュー（開く）
    '-----------------------------------------------------------------------------
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        ' After the same unsaved-work prompt, which here does not reset t_count, a successful
        ' read_data updates the path, name, folder, recent list and captions. It then rebuilds the
        ' titles and shows the last record.
        Dim ret As Integer
        If t_count > 0 Then
            ret = inf_100(10)
            If ret = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        ret = read_data(OpenFileDialog1.FileName)    'add 2006/10/04 

        If ret > 0 Then
            cur_path = OpenFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()

            frmMain.Text = job_name & "（追加） - " & cur_name

            title_set()
            current = counter
            ' If the last record cannot be read, the handler stops before the redraw, and the
            ' controls keep their old contents.
            If do_read(current) = 0 Then
                Exit Sub
            End If
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        End If
    End Sub
    '-----------------------------------------------------------------------------
    '   ファイル名
    '-----------------------------------------------------------------------------
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        ' Handles both Save As and the legacy-format save, and tells them apart by the clicked
        ' item's text. Either way, the record on screen is first submitted through get_val and
        ' do_write. For the legacy format col_old_data must return True; otherwise err_200 reports
        ' it and the handler stops before the dialog opens. opt_old = 1 is then passed to
        ' write_data.
        Dim opt_old As Integer = 0
        Dim i As Integer
        get_val()
        i = do_write(current)
        If sender.text = "旧版の形式で保存(&L)..." Then
            If col_old_data(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat) = False Then
                err_200("鋼管コンクリートのデータがあるため旧版に変換できません", 0)
                Exit Sub
            Else
                opt_old = 1
            End If
        End If
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        write_data(SaveFileDialog1.FileName, opt_old)    'old で保存(2005.8.9)
        cur_path = SaveFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)    '2007.7.14. GetFileName→GetFileNameWithoutExtension
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)    '2007.7.14. GetDirectoryName()関数で初期化
        put_recent_file()
        Me.Text = frm_caption()
    End Sub
    '-----------------------------------------------------------------------------
    '   PDF出力
    '-----------------------------------------------------------------------------
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' Trial mode stops the handler with err_100(99, 1). The dialog opens in the folder of the
        ' previous PdfFileName. do_calc runs before col_pdf so that the output reflects the
        ' controls, and its return value is not checked.
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            do_calc()
            col_pdf()
        End If
    End Sub
    '-----------------------------------------------------------------------------
    '   ファイルメニュー（保存）
    '-----------------------------------------------------------------------------
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        Dim opt_old As Integer = 0
        ' With no file name yet, saving falls through to Save As. Otherwise the current record is
        ' submitted, and when QueryZip reports that cur_path is not an archive the data is written
        ' there directly.
        If cur_name = "" Then
            mnuName_Click(sender, e)
            Exit Sub
        End If
        get_val()
        do_write(current)
        If QueryZip(cur_path) = False Then
            write_data(cur_path, opt_old)
            Exit Sub
        End If
        ' For an archive, the data goes to FilTmp first and frmWriteZip then rewrites cur_path
        ' under cur_name.
        write_data(FilTmp, opt_old)
        Dim saveZip As New frmWriteZip
        saveZip.OverwriteZipFile(cur_path, cur_name)
        saveZip.Dispose()
    End Sub
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        Dim ret As Integer
        If t_count > 0 Then
            ret = inf_100(10)
            If ret = 0 Then Exit Sub
        End If
        ' A positive nStat means an archive was chosen and FilTmp is ready to read. cur_path
        ' becomes the archive and cur_name comes from the file inside it. FilTmp is deleted
        ' whenever nStat is positive, whether or not read_data succeeded.
        Dim openZip As New frmReadZip
        openZip.OpenZipFile()
        If openZip.nStat > 0 Then
            ret = read_data(FilTmp)    'add 2006/10/08
            If ret > 0 Then
                cur_path = openZip.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(openZip.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()

                frmMain.Text = job_name & "（追加） - " & cur_name

                title_set()
                current = counter
                If do_read(current) <> 0 Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
            System.IO.File.Delete(FilTmp)
        End If
        openZip.Dispose()
    End Sub
    ''' <summary>
    ''' Writes the current record set to FilTmp in the normal format (0) and hands it to
    ''' frmWriteZip. Path and name change only when nStat is positive.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        get_val()
        do_write(current)
        write_data(FilTmp, 0)
        Dim saveZip As New frmWriteZip
        saveZip.SaveZipFile()
        If saveZip.nStat > 0 Then
            cur_path = saveZip.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(saveZip.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        saveZip.Dispose()
    End Sub
    '-----------------------------------------------------------------------------
    '   XMLエクスポート
    '-----------------------------------------------------------------------------
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' With no records, err_100(12, 0) is shown. A non-positive load_exp_xml result cancels.
        ' The arrays go to col_190 as they stand, without a get_val call first, so edits not yet
        ' copied from the controls are not part of them.
        If counter = 0 Then Call err_100(12, 0) : Exit Sub
        If load_exp_xml() <= 0 Then
            Exit Sub
        End If
        col_190(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
    End Sub
#End Region
End Class
