' Edits a numbered series of beam records that share the arrays datf1, datf2, dati, opt and resf
' plus title, with current as the 1-based record on screen and counter as the total. Every move
' between records follows the same order: get_val copies the controls into the arrays,
' do_write(current) stores them, do_read loads the target record, and show_dat, set_ctr, show_res
' and set_stat refresh the form. frm_act is set to 1 while code changes controls and back to 0
' afterwards. Handlers that replace the whole data set call inf_100(10) first when t_count is
' positive, and closing the form only hides it.
Option Strict Off
Option Explicit On
Partial Public Class frmBeam_g0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the controls, stores the current record, and only when do_write returns a positive
    ''' value refreshes the result labels and increments t_count. It returns 1 on that path and 0
    ''' otherwise.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val()
        If do_write(current) > 0 Then
            show_res()
            t_count = t_count + 1
            Return 1
        End If
        Return 0
    End Function
    Private Function do_read(ByVal n As Integer) As Integer
        ' Loads record n into the shared arrays. Callers accept the record when the result is
        ' positive (some test for nonzero) and leave the screen unchanged otherwise.
        Return beam_g_ref(datf1, datf2, dati, opt, resf, title, n)
    End Function
    Private Function do_write(ByVal n As Integer) As Integer
        ' Stores the arrays as record n. The trailing 0 is always passed from this form, and a
        ' result above zero is what do_calc and the navigation routines need before they go on.
        Return beam_g_170(datf1, datf2, dati, opt, resf, title, n, 0)
    End Function
    ''' <summary>
    ''' Copies every input control into the shared arrays, the mirror of show_dat, so a slot index
    ''' changed here must be changed there too. With nStat 0 the title comes from the combo text and
    ''' is remembered in cur_title; any other nStat reuses cur_title.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)

        Dim i As Integer, j As Integer

        'データ格納
        For i = 0 To 12
            datf1(i) = str_to_float(txtDatf1(i).Text)
        Next i
        ' Slots 13 to 17 of datf1 lie outside the loop: 17, 14 and 15 come from the three txtSvf
        ' boxes, 16 from txtFc and 13 from the scallop check below.
        datf1(17) = str_to_float(txtSvf10.Text)
        datf1(14) = str_to_float(txtSvf12.Text)
        datf1(15) = str_to_float(txtSvf13.Text)
        dati(16) = cboInpShape.SelectedIndex
        dati(17) = cboInpSize.SelectedIndex
        ' The web and joint flags are stored inverted, so a checked box gives bool_to_int(False);
        ' show_dat applies Not again when it restores them.
        dati(9) = bool_to_int(Not chkWeb.Checked)
        dati(10) = bool_to_int(Not chkJoint.Checked)
        opt(6) = bool_to_int(chkSnow.Checked)
        opt(0) = cboSteelMat0.SelectedIndex
        opt(5) = cboSteelMat1.SelectedIndex
        opt(4) = cboBolt.SelectedIndex
        dati(14) = cboBarMat.SelectedIndex
        ' This value is parsed from the combo's text with a default of 0 instead of taken from its
        ' index, and show_dat writes it back as text with CStr.
        dati(13) = str_to_int(cboStad.Text, 0)
        datf1(16) = str_to_float(txtFc.Text)
        dati(12) = txtDati.Value
        dati(11) = cboBar.SelectedIndex
        ' The scallop flag is kept as the number 2.1 or 0, and show_dat treats any value above 2
        ' as checked. The 1 that Load puts in datf1(13) therefore reads back as unchecked.
        If chkScallop.Checked Then
            datf1(13) = 2.1
        Else
            datf1(13) = 0
        End If
        ' dati(0..2) hold each position's shape index and dati(3..5) an absolute member number,
        ' shp_num of the shape plus the selected item minus 1. For example, if shp_num gave 24 and
        ' item 3 were selected, dati(3) would be 26; show_dat reverses this with dati(3+i) -
        ' shp_num + 1.
        For i = 0 To 2
            dati(i) = cboShape(i).SelectedIndex
            dati(3 + i) = shp_num(dati(i)) + cboMem(i).SelectedIndex - 1
        Next i
        ' In input-shape mode 2 or size mode 2, positions 1 and 2 take the shape of position 0,
        ' and mode 1 copies it to position 2 only. This matches the combos that set_ctr disables.
        If dati(16) = 2 Or dati(17) = 2 Then
            dati(1) = dati(0)
            dati(2) = dati(0)
        ElseIf dati(16) = 1 Or dati(17) = 1 Then
            dati(2) = dati(0)
        End If
        ' Size mode copies member numbers the same way: mode 1 gives position 2 the member of
        ' position 0, and mode 2 gives it to both later positions.
        If dati(17) = 1 Then
            dati(5) = dati(3)
        ElseIf dati(17) = 2 Then
            dati(4) = dati(3)
            dati(5) = dati(3)
        End If

        For i = 0 To 2
            For j = 0 To 4
                ' The row is cleared first, so shapes other than 3 and 4 store zeros and shape 3
                ' leaves column 4 at zero.
                datf2(i, j) = 0
            Next j

            ' n picks the row that supplies position i. Size mode 1 redirects only position 2 to
            ' row 0 and mode 2 redirects every position. With dati(17) = 1 and i = 2, n is 0, so
            ' row 2 is read from txtDatf2(0, j) and from member dati(3).
            Dim n As Integer = i
            If dati(17) = 1 And i = 2 Then
                n = 0
            ElseIf dati(17) = 2 Then
                n = 0
            End If
            ' Shape 3 takes four typed dimensions, and shape 4 takes five values from the hp_shape
            ' table for the chosen member.
            If dati(i) = 3 Then
                For j = 0 To 3
                    datf2(i, j) = str_to_float(txtDatf2(n, j).Text)
                Next j
            ElseIf dati(i) = 4 Then
                For j = 0 To 4
                    datf2(i, j) = hp_shape(dati(3 + n), j)
                Next j
            End If
        Next i

        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        frm_act = 1
        Try
            ' The combo list is 0-based while current is 1-based. When no list entry exists for
            ' current, for example when current is 0, the exception is swallowed and only the
            ' title variables change.
            cboTitle.Items(current - 1) = title
        Catch ex As Exception
        End Try
        frm_act = 0

    End Sub
    ''' <summary>
    ''' Enables the shape, member and dimension controls from the two mode combos, using the same
    ''' mode rules that get_val uses to copy positions. f governs the shape combos and c the member
    ''' combos.
    ''' </summary>
    Private Sub set_ctr(Optional ByVal nStat As Integer = 0)

        Dim i As Integer, j As Integer, y As Boolean
        Dim f As Boolean(), c As Boolean()
        ReDim f(2), c(2)

        For i = 0 To 2
            f(i) = True
            c(i) = True
        Next i
        If cboInpShape.SelectedIndex = 2 Then
            f(1) = False
            f(2) = False
        ElseIf cboInpShape.SelectedIndex = 1 Then
            f(2) = False
        End If
        If cboInpSize.SelectedIndex = 2 Then
            c(1) = False
            c(2) = False
        ElseIf cboInpSize.SelectedIndex = 1 Then
            c(2) = False
        End If
        For i = 0 To 2
            cboShape(i).Enabled = f(i)
            cboMem(i).Enabled = c(i)
            ' A dimension box is usable only when its member combo is enabled and shape(i) is 3, a
            ' value that show_dat sets from dati. Disabled boxes are also emptied, so get_val
            ' never reads stale text from them.
            y = c(i)
            If y = True Then
                If shape(i) <> 3 Then
                    y = False
                End If
            End If
            For j = 0 To 3
                txtDatf2(i, j).Enabled = y
                If y = False Then txtDatf2(i, j).Text = ""
            Next j
        Next i
        ' The txtSvf12 value can only be entered while the scallop check is off.
        If chkScallop.Checked Then
            txtSvf12.Enabled = False
        Else
            txtSvf12.Enabled = True
        End If
    End Sub
    Private Sub set_stat()

        ' Shows the position as, for example, "3 / 5". Both step commands are enabled first and
        ' then switched off at the ends, so a single record (current = counter = 1) disables both.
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
    ''' <summary>
    ''' Saves the edits on screen before moving, and either failure exits with current unchanged.
    ''' current is decremented only after the display has been refreshed, so set_stat shows the new
    ''' position; the lower bound is kept only by set_stat disabling this command at record 1.
    ''' </summary>
    Private Sub show_before()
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
        current = current - 1
        set_stat()
    End Sub
    ''' <summary>
    ''' Same sequence as show_before but one record forward. Moving past counter is prevented only
    ''' by set_stat disabling the command on the last record.
    ''' </summary>
    Private Sub show_next()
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
        current = current + 1
        set_stat()
    End Sub
    ''' <summary>
    ''' Writes the arrays back into the controls, the inverse of get_val, with frm_act held at 1
    ''' throughout.
    ''' </summary>
    Private Sub show_dat()
        Dim i As Integer, j As Integer
        frm_act = 1
        For i = 0 To 12
            txtDatf1(i).Text = float_to_str(datf1(i), 0)
        Next i
        txtSvf10.Text = float_to_str(datf1(17), 0)
        txtSvf12.Text = float_to_str(datf1(14), 0)
        txtSvf13.Text = float_to_str(datf1(15), 0)
        cboInpShape.SelectedIndex = dati(16)
        cboInpSize.SelectedIndex = dati(17)
        chkWeb.Checked = Not int_to_bool(dati(9))
        chkJoint.Checked = Not int_to_bool(dati(10))
        chkSnow.Checked = int_to_bool(opt(6))
        cboSteelMat0.SelectedIndex = opt(0)
        cboSteelMat1.SelectedIndex = opt(5)
        cboBolt.SelectedIndex = opt(4)
        cboBarMat.SelectedIndex = dati(14)
        cboStad.Text = CStr(dati(13))
        txtFc.Text = float_to_str(datf1(16), 0)
        txtDati.Value = dati(12)
        cboBar.SelectedIndex = dati(11)
        If datf1(13) > 2 Then
            chkScallop.Checked = True
        Else
            chkScallop.Checked = False
        End If

        For i = 0 To 2
            cboShape(i).SelectedIndex = dati(i)
            ' shape(i) must be set before set_memb_list, which builds the list from shape(n) and
            ' resets frm_act to 0, hence the reassignment just after it.
            shape(i) = dati(i)
            set_memb_list(i)
            frm_act = 1
            ' For shapes other than 3, the stored member number is turned back into a list index.
            ' Shape 3 shows its stored dimensions instead and empties nothing else.
            If dati(i) <> 3 Then
                cboMem(i).SelectedIndex = dati(3 + i) - shp_num(dati(i)) + 1
                For j = 0 To 3
                    txtDatf2(i, j).Text = ""
                Next j
            Else
                For j = 0 To 3
                    txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                Next j
            End If
        Next i

        frm_act = 1
        cboTitle.Text = title
        cur_title = title
        frm_act = 0

    End Sub
    Private Sub show_res()

        Dim i As Integer, n As Integer()
        ReDim n(MAX_RESF)
        beam_g_dsp(dati, resf, n, MAX_RESF)

        For i = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            If n(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next i

    End Sub
    Private Sub set_memb_list(ByVal n As Integer)

        Dim i As Integer, ns As Integer, ne As Integer
        frm_act = 1
        cboMem(n).Items.Clear()
        If shape(n) = 3 Then
            cboMem(n).Items.Add(" ")
            frm_act = 0
            Exit Sub
        End If
        cboMem(n).Items.Add(shp_list(0))
        Select Case shape(n)
            Case 0
                ns = 1
                ne = 23
            Case 1
                ns = 24
                ne = 48
            Case 2
                ns = 49
                ne = 73
            Case 4
                ns = 74
                ne = 73 + h_pat
        End Select
        For i = ns To ne
            cboMem(n).Items.Add(shp_list(i))
        Next i
        cboMem(n).SelectedIndex = 0
        frm_act = 0

    End Sub
    Private Sub title_set()

        Dim i As Integer, t As String, c As String
        frm_act = 1
        c = cboTitle.Text
        cboTitle.Items.Clear()
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read, OpenShare.Default, -1)
        For i = 1 To counter
            title_fil(t, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(t)
        Next i
        FileClose(1)
        cboTitle.Text = c
        frm_act = 0

    End Sub
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets up the form once: window position, dialog folders and filters, the control arrays
        ' and default values.
        Dim i As Integer, j As Integer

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
        OpenFileDialog3.Filter = "テクストファイル(*.TXT)|*.TXT|すべてのファイル(*.*)|*.*"
        OpenFileDialog3.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1
        Me.ShowInTaskbar = bTaskBar

        ' The control arrays are filled by hand so that the loops elsewhere can index them.
        ' lblResf needs all 27 slots from 0 to 26.
        Me.lblResf(0) = Me.lblResf0 : Me.lblResf(1) = Me.lblResf1
        Me.lblResf(2) = Me.lblResf2 : Me.lblResf(3) = Me.lblResf3
        Me.lblResf(4) = Me.lblResf4 : Me.lblResf(5) = Me.lblResf5
        Me.lblResf(6) = Me.lblResf6 : Me.lblResf(7) = Me.lblResf7
        Me.lblResf(8) = Me.lblResf8 : Me.lblResf(9) = Me.lblResf9
        Me.lblResf(10) = Me.lblResf10 : Me.lblResf(11) = Me.lblResf11
        Me.lblResf(12) = Me.lblResf12 : Me.lblResf(13) = Me.lblResf13
        Me.lblResf(14) = Me.lblResf14 : Me.lblResf(15) = Me.lblResf15
        Me.lblResf(16) = Me.lblResf16 : Me.lblResf(17) = Me.lblResf17
        Me.lblResf(18) = Me.lblResf18 : Me.lblResf(19) = Me.lblResf19
        Me.lblResf(20) = Me.lblResf20 : Me.lblResf(21) = Me.lblResf21
        Me.lblResf(22) = Me.lblResf22 : Me.lblResf(23) = Me.lblResf23
        Me.lblResf(24) = Me.lblResf24 : Me.lblResf(25) = Me.lblResf25
        Me.lblResf(26) = Me.lblResf26
        For i = 0 To 26
            lblResf(i).Text = ""
        Next i

        Me.txtDatf1(0) = Me.txtDatf10 : Me.txtDatf1(1) = Me.txtDatf11
        Me.txtDatf1(2) = Me.txtDatf12 : Me.txtDatf1(3) = Me.txtDatf13
        Me.txtDatf1(4) = Me.txtDatf14 : Me.txtDatf1(5) = Me.txtDatf15
        Me.txtDatf1(6) = Me.txtDatf16 : Me.txtDatf1(7) = Me.txtDatf17
        Me.txtDatf1(8) = Me.txtDatf18 : Me.txtDatf1(9) = Me.txtDatf19
        Me.txtDatf1(10) = Me.txtDatf110 : Me.txtDatf1(11) = Me.txtDatf111
        Me.txtDatf1(12) = Me.txtDatf112
        For i = 0 To 12
            txtDatf1(i).Text = ""
        Next i
        Me.txtDatf2(0, 0) = Me.txtDatf20 : Me.txtDatf2(0, 1) = Me.txtDatf21
        Me.txtDatf2(0, 2) = Me.txtDatf22 : Me.txtDatf2(0, 3) = Me.txtDatf23
        Me.txtDatf2(1, 0) = Me.txtDatf24 : Me.txtDatf2(1, 1) = Me.txtDatf25
        Me.txtDatf2(1, 2) = Me.txtDatf26 : Me.txtDatf2(1, 3) = Me.txtDatf27
        Me.txtDatf2(2, 0) = Me.txtDatf28 : Me.txtDatf2(2, 1) = Me.txtDatf29
        Me.txtDatf2(2, 2) = Me.txtDatf210 : Me.txtDatf2(2, 3) = Me.txtDatf211
        For i = 0 To 2
            For j = 0 To 3
                txtDatf2(i, j).Text = ""
            Next j
        Next i

        ' These defaults apply until the first show_dat overwrites them with stored data.
        txtSvf10.Text = "2"
        txtSvf12.Text = "1"
        txtSvf13.Text = "1"
        cboShape(0) = cboShape0 : cboShape(1) = cboShape1 : cboShape(2) = cboShape2
        cboMem(0) = cboMem0 : cboMem(1) = cboMem1 : cboMem(2) = cboMem2
        For i = 0 To 2
            ' An extra shape entry is added only when h_pat is positive, the same count that
            ' set_memb_list uses for shape 4.
            If h_pat > 0 Then
                cboShape(i).Items.Add("H-特殊")
            End If
        Next i
        For i = 0 To 4
            cboBolt.Items.Add(blt_c(i))
        Next i
        ' datf1(13) to datf1(15) start at 1 before any record has been read.
        For i = 13 To 15
            datf1(i) = 1
        Next i

        Me.ToolTip1.SetToolTip(LabelL, "スパン長")
        Me.ToolTip1.SetToolTip(LabelML, "長期の曲げモーメント")
        Me.ToolTip1.SetToolTip(LabelME, "地震時の曲げモーメント")
        Me.ToolTip1.SetToolTip(LabelQL, "長期のせん断力")
        Me.ToolTip1.SetToolTip(LabelB, "スラブの有効幅")
        Me.ToolTip1.SetToolTip(LabelT, "スラブの厚さ")
        Me.ToolTip1.SetToolTip(LabelTD, "スラブのかさ上げ高さ")

        Me.picSlab.Image = ImageList3.Images.Item(0)

        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF

    End Sub

    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' mode gates the work so that it runs once; later activations skip it until mode is
        ' changed elsewhere. When current is 0, the last record is loaded, and a failed read calls
        ' Close, which the Closing handler turns into a hide.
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
                Close()
            End If
        End If
        set_stat()
        title_set()

    End Sub

    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Cancelling the close and hiding keeps the form instance and its fields alive, and
        ' mnuErase and the Activated handler depend on this.
        e.Cancel = True
        Me.Visible = False

    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click

        ' When t_count is positive, inf_100(10) returning 0 cancels. Only this handler resets
        ' t_count. Setting current to 0 makes the next activation load the last record.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        cur_name = "" : cur_path = "" : current = 0
        Me.Visible = False

    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        If read_data(OpenFileDialog1.FileName, 0) <= 0 Then
            Exit Sub
        End If
        shape_check()
        cur_path = OpenFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = frm_caption()
        frmMain.Text = job_name + "（追加） - " + cur_name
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

    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click

        Dim n As Integer = 0
        If sender.text = "旧版の形式で保存(&L)..." Then n = 1
        get_val()
        do_write(current)
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        write_data(SaveFileDialog1.FileName, n, 0)
        cur_path = SaveFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = frm_caption()

    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        ' With no name yet, saving becomes save-as. For a path that QueryZip accepts, the data
        ' goes to FilTmp and frmWriteZip overwrites the archive; otherwise it is written straight
        ' to cur_path.
        If cur_name = "" Then
            Me.mnuName_Click(sender, e)
            Exit Sub
        End If
        get_val()
        do_write(current)
        If QueryZip(cur_path) Then
            write_data(FilTmp, 0, 0)
            Dim frm As New frmWriteZip()
            frm.OverwriteZipFile(cur_path, cur_name)
            frm.Dispose()
        Else
            write_data(cur_path, 0, 0)
        End If

    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        Dim frm As New frmReadZip()
        frm.OpenZipFile()
        If frm.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                shape_check()
                cur_path = frm.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frm.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                frmMain.Text = job_name + "（追加） - " + cur_name
                title_set()
                current = counter
                If do_read(current) <> 0 Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
            IO.File.Delete(FilTmp)
        End If
        frm.Dispose()

    End Sub
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click

        get_val()
        do_write(current)
        write_data(FilTmp, 0, 0)
        Dim frm As New frmWriteZip()
        frm.SaveZipFile()
        If frm.nStat > 0 Then
            cur_path = frm.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frm.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frm.Dispose()

    End Sub
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click

        ' Trial mode blocks output. The last PDF's folder becomes the starting folder, and do_calc
        ' refreshes the results before beam_g_pdf writes them.
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        If SaveFileDialog2.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        PdfFileName = SaveFileDialog2.FileName
        do_calc()
        beam_g_pdf()

    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        ' Each print starts from new printer settings. pr_page_count and pr_data_count are reset
        ' to 1 before every job.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        do_calc()
        pr_page_count = 1 : pr_data_count = 1
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = cur_name
        PrintDocument1.Print()

    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuExpXml.Click
        ' Exporting needs at least one record; otherwise err_100(12, 0) reports it.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then beam_g_190()
    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        If OpenFileDialog2.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        XmlFileName = OpenFileDialog2.FileName
        ' beam_g_200 returns the number of records it loaded. A positive count replaces counter
        ' and clears cur_name, so the next Save goes through save-as.
        Dim count As Integer = beam_g_200()
        If count > 0 Then
            counter = count
            cur_name = ""
            Me.Text = frm_caption()
            title_set()
            current = counter
            If Me.do_read(current) = 0 Then Exit Sub
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        End If
    End Sub
    Private Sub mnuByText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuByText.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If OpenFileDialog3.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        TxtFileName = OpenFileDialog3.FileName
        ' beam_g_300 is given TxtFileName, which was set just above, and it returns the record
        ' count under the same rule as the XML import.
        Dim count As Integer = beam_g_300(datf1, datf2, dati, opt, resf, title)
        If count > 0 Then
            counter = count
            cur_name = ""
            Me.Text = frm_caption()
            title_set()
            current = counter
            If Me.do_read(current) = 0 Then Exit Sub
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        End If

    End Sub

    Private Sub mnuByXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuByXml.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        If OpenFileDialog2.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The text import is reused by pointing TxtFileName at FilTmp while XmlToText converts the
        ' chosen XML. The old name is restored and FilTmp deleted on every path after the dialog
        ' returns OK.
        Dim bak As String = TxtFileName
        TxtFileName = FilTmp
        XmlFileName = OpenFileDialog2.FileName
        If XmlToText(0) > 0 Then
            Dim count As Integer = beam_g_300(datf1, datf2, dati, opt, resf, title)
            If count > 0 Then
                counter = count
                cur_name = ""
                Me.Text = frm_caption()
                title_set()
                current = counter
                If Me.do_read(current) <> 0 Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
        End If
        TxtFileName = bak
        IO.File.Delete(FilTmp)

    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click

        Dim frm As New frmPreview()
        ' The results are computed before the preview. Choosing OK in the preview runs the print
        ' handler, which shows the print dialog and computes again.
        do_calc()
        pr_page_count = 1 : pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frm.PrintPreviewControl1.Document = PrintDocument1
        If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        frm.Dispose()

    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click

        ' job_flg is set to -1 before load_print_data and afterwards picks the route: 1 prints
        ' directly and any other value previews. pr_some_data stays 1 only while that runs.
        job_flg = -1
        If load_print_data() > 0 Then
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
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click

        Me.Visible = False

    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click

        frmMain.Close()

    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click

        ' Reloads the stored record and discards unsaved edits on screen, because get_val and
        ' do_write are not called here.
        If do_read(current) <= 0 Then Exit Sub
        show_dat()
        set_ctr()
        show_res()

    End Sub

    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click

        ' Erasing the only record needs inf_100(3) to return 1. It then empties the set and calls
        ' Close, which hides the form.
        If counter = 1 Then
            If inf_100(3) <> 1 Then Exit Sub
            counter = 0
            current = 0
            Me.Close()
            Exit Sub
        End If
        If inf_100(6) <> 1 Then Exit Sub
        If delete_data(current) <= 0 Then Exit Sub
        counter = counter - 1
        ' Keeps current within range; deleting record 5 of 5 leaves counter and current at 4
        ' before the reload.
        If current > counter Then current = counter
        mnuReturn_Click(sender, e)
        set_stat()
        title_set()

    End Sub
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click

        ' job_flg is primed to -1, and after a positive load_delete it holds the new record count,
        ' which then selects the last record.
        job_flg = -1
        If load_delete() <= 0 Then Exit Sub
        counter = job_flg
        current = counter
        If Me.do_read(current) <= 0 Then Exit Sub
        show_dat()
        set_ctr()
        show_res()
        set_stat()
        title_set()

    End Sub
    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click

        job_flg = -1
        ' After sorting, the last record is shown and the title list is rebuilt in the new order.
        If load_sort() <= 0 Then Exit Sub
        current = counter
        If Me.do_read(current) <= 0 Then Exit Sub
        show_dat()
        set_ctr()
        show_res()
        set_stat()
        title_set()

    End Sub
    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click

        frmMain.Activate()

    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click

        do_calc()

    End Sub

    Private Sub mnuJIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJIS.Click

        load_jis()

    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click

        ' With no help file set, nothing happens.
        If help_file = "" Then Exit Sub
        System.Windows.Forms.Help.ShowHelp(Me, help_file, Windows.Forms.HelpNavigator.TableOfContents)

    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click

        If help_file = "" Then Exit Sub
        System.Windows.Forms.Help.ShowHelp(Me, help_file, Windows.Forms.HelpNavigator.KeywordIndex)

    End Sub

End Class
