' Drives a form that browses and edits numbered cases, 1 to counter, with current as the one
' shown. The cases are read through panel_s_ref and written through panel_s_170, using the shared
' arrays datf1, datf2, dati, opt, resf, resi and title. Moving to a neighbouring case, or to one
' picked from the title list, follows one order: get_val copies the controls into the arrays and
' do_write stores them under current. Then do_read loads the target, show_dat, set_ctr and
' show_res refresh the form, and set_stat updates the counter label and navigation buttons. While
' code changes controls, frm_act is 1, so the change handlers neither rerun set_ctr nor switch
' cases mid-update. File, zip, XML, delete and sort commands reload the last case after the case
' list changes, and closing the window only hides it.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class frmPanel_s0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the screen into the current case and refreshes the result labels, returning 1, or
    ''' returns 0 with the labels and t_count untouched when do_write reports zero or less. Each
    ''' success raises t_count. While t_count is above zero, New, Open, Open Zip and XML import
    ''' first call inf_100(10) and stop when it returns 0.
    ''' </summary>
    Private Function do_calc() As Integer

        get_val(0)

        If do_write(current) <= 0 Then
            Return 0
        End If

        show_res()
        t_count = t_count + 1

        Return 1

    End Function

    ''' <summary>
    ''' Loads case n into the shared arrays, which show_dat and show_res then put on screen. Callers
    ''' stop before refreshing the form when the read fails.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer

        Return panel_s_ref(datf1, datf2, dati, opt, resf, resi, title, n)

    End Function

    ''' <summary>
    ''' Stores the shared arrays as case n. When the result is zero or less, navigation stops, so
    ''' the case being edited stays on screen.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer

        Return panel_s_170(datf1, datf2, dati, opt, resf, resi, title, n, 0)

    End Function

    ''' <summary>
    ''' Copies the form into the shared arrays that do_write stores. opt holds check boxes as 0/1
    ''' (opt(2) is not touched here), datf1 holds the four txtDatf1 boxes and datf2 holds twenty
    ''' values in groups of five. dati holds the two material indexes, the shape index and chkColMy.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)

        Dim i As Integer

        opt(0) = bool_to_int(chkLeft.Checked)
        opt(1) = bool_to_int(chkRight.Checked)
        opt(4) = bool_to_int(chkSameBeam.Checked)
        opt(3) = bool_to_int(chkUp.Checked)
        opt(5) = bool_to_int(chkSameCol.Checked)

        For i = 0 To 3

            datf1(i) = str_to_float(txtDatf1(i).Text)

        Next

        ' Each datf2 entry is zeroed first, so a group whose check box is off is stored as zeros
        ' rather than whatever its boxes still show. Entries 0–4 follow opt(0), 5–9 follow opt(1),
        ' 15–19 follow opt(3), and 10–14 are always read. Example: with opt(3)=0, i=17 is skipped
        ' and datf2(17) stays 0.
        For i = 0 To 19

            datf2(i) = 0

            If i <= 4 And opt(0) = 0 Then Continue For
            If 5 <= i And i <= 9 And opt(1) = 0 Then Continue For
            If 15 <= i And opt(3) = 0 Then Continue For

            datf2(i) = str_to_float(txtDatf2(i).Text)

        Next

        ' With opt(1) and opt(4) both set, the second group becomes a copy of the first, replacing
        ' anything read from boxes 5–9, which set_ctr disables in that case. For example, datf2(7)
        ' takes datf2(2).
        If opt(1) = 1 And opt(4) = 1 Then
            For i = 0 To 4
                datf2(5 + i) = datf2(i)
            Next
        End If

        ' Likewise, opt(3) with opt(5) copies 10–14 into 15–19, so datf2(18) takes datf2(13).
        If opt(3) = 1 And opt(5) = 1 Then
            For i = 0 To 4
                datf2(15 + i) = datf2(10 + i)
            Next
        End If

        dati(0) = cboSteelMat0.SelectedIndex
        dati(1) = cboSteelMat1.SelectedIndex
        dati(2) = cboShape.SelectedIndex
        dati(3) = bool_to_int(chkColMy.Checked)

        ' A nonzero nStat takes the title kept by show_dat, get_val or cboTitle_DropDown, because
        ' by the time SelectedIndexChanged fires the combo text already shows the newly picked
        ' case; reading cboTitle.Text here would store that title on the case being left.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        ' frm_act=1 keeps cboTitle_SelectedIndexChanged from reacting while the list entry is
        ' renamed. Cases count from 1, so case current sits at list index current-1.
        frm_act = 1

        ' The empty Catch drops any exception from the rename, such as when the list has no entry
        ' at that index, so frm_act is still cleared afterwards.
        Try
            cboTitle.Items(current - 1) = CObj(title)
        Catch ex As Exception
        End Try

        frm_act = 0

    End Sub

    ''' <summary>
    ''' Sets which boxes are enabled and what the section labels read, judging only from the check
    ''' boxes and cboShape, not from the arrays, and then blanks disabled txtDatf2 boxes. That is
    ''' why it runs after show_dat: it empties the entries that do not apply to the case just shown.
    ''' </summary>
    Private Sub set_ctr()

        Dim i, k As Integer
        Dim c_flg, r_flg As Boolean

        ' Shape indexes 0 and 1 share k=0, and higher indexes shift down by one: index 2 gives k=1
        ' and index 3 gives k=2. With no selection the index is -1, which is below 2, so k is 0.
        k = cboShape.SelectedIndex
        If k < 2 Then
            k = 0
        Else
            k = k - 1
        End If

        c_flg = chkLeft.Checked

        For i = 0 To 4

            txtDatf2(i).Enabled = c_flg

        Next

        r_flg = chkRight.Checked
        ' When chkSameBeam is on, get_val copies the second group from the first, so its boxes are
        ' disabled even if chkRight is checked.
        If r_flg And chkSameBeam.Checked Then r_flg = False

        For i = 5 To 9

            txtDatf2(i).Enabled = r_flg

        Next

        ' The labels name five dimensions for k=0, four for k=1 and two otherwise, with "-" for a
        ' slot the shape does not use. The LabelS2x labels then repeat the LabelS1x texts.
        If k = 0 Then
            LabelS11.Text = "H"
            LabelS12.Text = "B"
            LabelS13.Text = "tw"
            LabelS14.Text = "tf"
            LabelS15.Text = "r"
        ElseIf k = 1 Then
            LabelS11.Text = "H"
            LabelS12.Text = "B"
            LabelS13.Text = "t"
            LabelS14.Text = "r"
            LabelS15.Text = "-"
        Else
            LabelS11.Text = "D"
            LabelS12.Text = "t"
            LabelS13.Text = "-"
            LabelS14.Text = "-"
            LabelS15.Text = "-"
        End If

        LabelS21.Text = LabelS11.Text
        LabelS22.Text = LabelS12.Text
        LabelS23.Text = LabelS13.Text
        LabelS24.Text = LabelS14.Text
        LabelS25.Text = LabelS15.Text

        ' All of 10–19 are enabled first and the later rules only disable, so a rule applied
        ' earlier can never be undone by one applied after it.
        For i = 10 To 19
            txtDatf2(i).Enabled = True
        Next

        txtDatf1(2).Enabled = chkUp.Checked
        txtDatf1(3).Enabled = chkUp.Checked

        ' Group 15–19 is off when chkUp is off, or when chkSameCol makes get_val copy it from
        ' 10–14.
        If chkSameCol.Checked Or Not chkUp.Checked Then
            For i = 15 To 19
                txtDatf2(i).Enabled = False
            Next
        End If
        ' The count of disabled boxes matches the count of "-" labels. For k=1 the fifth value of
        ' groups 10–14 and 15–19 is disabled (14 and 19), and for k=2 the third to fifth are
        ' disabled (12–14 and 17–19).
        If k = 1 Then
            txtDatf2(14).Enabled = False
            txtDatf2(19).Enabled = False
        ElseIf k = 2 Then
            For i = 0 To 2
                txtDatf2(12 + i).Enabled = False
                txtDatf2(17 + i).Enabled = False
            Next
        End If

        ' Blanking disabled boxes keeps show_dat's values for unused slots off the screen. Because
        ' get_val always reads 10–14, boxes 14 or 12–14 are then read from empty text.
        For i = 0 To 19
            If Not txtDatf2(i).Enabled Then txtDatf2(i).Text = ""
        Next

        ' This runs last: chkColMy decides all four boxes, and 2 and 3 (the upper column) stay off
        ' without chkUp.
        For i = 0 To 3
            txtDatf1(i).Enabled = chkColMy.Checked And (i < 2 Or chkUp.Checked)
        Next

    End Sub

    ''' <summary>
    ''' Shows "current / counter" and enables Back and Next only where a neighbour exists. Example:
    ''' current=1 with counter=1 disables both, and current=2 with counter=5 enables both.
    ''' show_before and show_next have no range check of their own, so these disabled states are
    ''' what keep current within 1..counter.
    ''' </summary>
    Private Sub set_stat()

        lblCount.Text = current & " / " & counter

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
    ''' Stores the current case before loading the previous one, and returns with current unchanged
    ''' if either the write or the read fails. current is decremented only after the new case is on
    ''' screen, just before set_stat reads it.
    ''' </summary>
    Private Sub show_before()

        get_val(0)
        If do_write(current) <= 0 Then Exit Sub

        If do_read(current - 1) <= 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()

        current = current - 1
        set_stat()

    End Sub

    ''' <summary>
    ''' Same steps as show_before, but toward current+1.
    ''' </summary>
    Private Sub show_next()

        get_val(0)
        If do_write(current) <= 0 Then Exit Sub

        If do_read(current + 1) <= 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()

        current = current + 1
        set_stat()

    End Sub

    ''' <summary>
    ''' Fills the controls from the arrays with frm_act=1, so the CheckedChanged and
    ''' SelectedIndexChanged handlers neither call set_ctr nor switch cases during the fill. Every
    ''' datf2 value is written, including the zeros of unused groups, which set_ctr blanks
    ''' afterwards.
    ''' </summary>
    Private Sub show_dat()

        Dim i As Integer

        frm_act = 1

        For i = 0 To 3
            txtDatf1(i).Text = float_to_str(datf1(i), 0)
        Next

        For i = 0 To 19
            txtDatf2(i).Text = float_to_str(datf2(i), 0)
        Next

        chkLeft.Checked = int_to_bool(opt(0))
        chkRight.Checked = int_to_bool(opt(1))
        chkSameBeam.Checked = int_to_bool(opt(4))
        chkUp.Checked = int_to_bool(opt(3))
        chkSameCol.Checked = int_to_bool(opt(5))
        chkColMy.Checked = int_to_bool(dati(3))

        cboSteelMat0.SelectedIndex = dati(0)
        cboSteelMat1.SelectedIndex = dati(1)
        cboShape.SelectedIndex = dati(2)

        frm_act = 1
        ' cur_title records the shown title so that a later get_val(1) can give it back to this
        ' case.
        cboTitle.Text = title
        cur_title = title
        frm_act = 0

    End Sub

    ''' <summary>
    ''' After panel_s_dsp receives the results and res_flg, the eight labels take m_dsp(0..7),
    ''' painted red where the flag is nonzero and black where it is zero. res_flg(7) declares
    ''' indexes 0 to 7, matching the loop.
    ''' </summary>
    Private Sub show_res()

        Dim i As Integer
        Dim res_flg(7) As Integer

        panel_s_dsp(resf, resi, res_flg, 7)

        For i = 0 To 7

            lblResf(i).Text = m_dsp(i)

            If res_flg(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If

        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the cboTitle list with one title per case, read from the work file FilWrk.
    ''' frm_act=1 stops Clear and Add from firing the selection handler, and the box text kept in
    ''' tmp is put back afterwards. It must run after counter changes so that list index i-1 stays
    ''' aligned with case i.
    ''' </summary>
    Private Sub title_set()

        frm_act = 1

        Dim wrk_title As String = Nothing
        Dim tmp As String = cboTitle.Text
        cboTitle.Items.Clear()

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        Dim i As Integer

        For i = 1 To counter

            ' Case i's record starts at byte (i-1)*datsize+1, because Visual Basic binary file
            ' positions start at 1. So case 1 starts at byte 1 and case 3 at 2*datsize+1.
            title_fil(wrk_title, 1, (i - 1) * datsize + 1)

            cboTitle.Items.Add(CObj(wrk_title))

        Next

        FileClose(1)

        cboTitle.Text = tmp
        frm_act = 0

    End Sub

#Region " フォームのイベント "

    ''' <summary>
    ''' Sets up the form once: it places the window 30 pixels below cur_top, sets the dialog
    ''' filters, empties the inputs and builds the control arrays.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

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

        OpenFileDialog2.Filter = ("XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*")
        OpenFileDialog2.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        Me.ShowInTaskbar = bTaskBar

        ' get_val, show_dat, set_ctr and show_res address controls only through these arrays, so
        ' index i must stay bound to the control whose name ends in i.
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4
        lblResf(5) = lblResf5
        lblResf(6) = lblResf6
        lblResf(7) = lblResf7

        Dim i As Integer

        For i = 0 To 7
            lblResf(i).Text = ""
        Next

        txtDatf1(0) = txtDatf10
        txtDatf1(1) = txtDatf11
        txtDatf1(2) = txtDatf12
        txtDatf1(3) = txtDatf13

        For i = 0 To 3
            txtDatf1(i).Text = ""
        Next

        txtDatf2(0) = txtDatf20
        txtDatf2(1) = txtDatf21
        txtDatf2(2) = txtDatf22
        txtDatf2(3) = txtDatf23
        txtDatf2(4) = txtDatf24
        txtDatf2(5) = txtDatf25
        txtDatf2(6) = txtDatf26
        txtDatf2(7) = txtDatf27
        txtDatf2(8) = txtDatf28
        txtDatf2(9) = txtDatf29
        txtDatf2(10) = txtDatf210
        txtDatf2(11) = txtDatf211
        txtDatf2(12) = txtDatf212
        txtDatf2(13) = txtDatf213
        txtDatf2(14) = txtDatf214
        txtDatf2(15) = txtDatf215
        txtDatf2(16) = txtDatf216
        txtDatf2(17) = txtDatf217
        txtDatf2(18) = txtDatf218
        txtDatf2(19) = txtDatf219

        For i = 0 To 19
            txtDatf2(i).Text = ""
        Next

        ToolTip1.SetToolTip(LabelHH, "H形鋼のせい")
        ToolTip1.SetToolTip(LabelHB, "H形鋼の幅")
        ToolTip1.SetToolTip(LabelHTw, "H形鋼のウェブ厚")
        ToolTip1.SetToolTip(LabelHTf, "H形鋼のフランジ厚")
        ToolTip1.SetToolTip(LabelHR, "H形鋼のウェブフィレットの半径")

        ToolTip1.SetToolTip(LabelNL1, "長期軸力")
        ToolTip1.SetToolTip(LabelNE1, "限界時の軸力")
        ToolTip1.SetToolTip(LabelNL2, "長期軸力")
        ToolTip1.SetToolTip(LabelNE2, "限界時の軸力")

        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF

        ' opt(2) and opt(3) start at 1 until a case is read.
        opt(2) = 1
        opt(3) = 1

    End Sub

    ''' <summary>
    ''' Runs its body only while mode is not 1, then sets mode to 1, so later activations do not
    ''' reload. On that pass, when current is 0, it opens the last case, number counter. If that
    ''' read fails the form is closed, which the Closing handler turns into hiding.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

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

    ''' <summary>
    ''' Cancels every close and hides the form instead, so its arrays, current and controls survive
    ''' until it is shown again. mnuEnd closes the main form instead.
    ''' </summary>
    Private Sub frmUpdate_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        eventArgs.Cancel = True
        Me.Visible = False

    End Sub

#End Region

#Region " ファイルメニュー "

    ''' <summary>
    ''' Unless inf_100(10) returns 0, discards the case list by zeroing counter, current and t_count
    ''' and clearing the file name, then hides the form.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If

        counter = 0 : current = 0
        cur_name = "" : cur_path = ""

        Me.Visible = False

    End Sub

    ''' <summary>
    ''' read_data must succeed before the path, name, directory and recent-file list change.
    ''' title_set runs before current is set to counter, so the list already holds every case when
    ''' the last one is shown.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir

        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        If read_data(OpenFileDialog1.FileName, 0) <= 0 Then
            Exit Sub
        End If

        cur_path = OpenFileDialog1.FileName
        cur_name = IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = IO.Path.GetDirectoryName(cur_path)

        put_recent_file()

        Me.Text = frm_caption()
        Panel_s.frmMain.Text = job_name & "（追加） - " & cur_name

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

    ''' <summary>
    ''' Stores the on-screen case before asking for a name, so the file written by write_data
    ''' includes unsaved edits. The path fields take the new name afterwards.
    ''' </summary>
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click

        get_val(0)
        do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir

        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        write_data(SaveFileDialog1.FileName, 0, 0)

        cur_path = SaveFileDialog1.FileName
        cur_name = IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = IO.Path.GetDirectoryName(cur_path)

        put_recent_file()

        Me.Text = frm_caption()

    End Sub

    ''' <summary>
    ''' Without a name this is Save As. Otherwise the current case is stored and then written
    ''' straight to cur_path, or, when QueryZip(cur_path) is true, to FilTmp, which
    ''' frmWriteZip.OverwriteZipFile then handles with cur_path and cur_name.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
            Exit Sub
        End If

        get_val(0)
        do_write(current)

        If Not QueryZip(cur_path) Then
            write_data(cur_path, 0, 0)
        Else
            write_data(FilTmp, 0, 0)

            Dim frm As New frmWriteZip
            frm.OverwriteZipFile(cur_path, cur_name)
            frm.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' frmReadZip runs first, and an nStat of zero or less stops here. read_data then loads FilTmp.
    ''' cur_path becomes frm.strZip, while cur_name comes from frm.strFile.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim frm As New frmReadZip

        frm.OpenZipFile()

        If frm.nStat <= 0 Then
            frm.Dispose()
            Exit Sub
        End If

        If read_data(FilTmp, 0) > 0 Then

            cur_path = frm.strZip
            cur_name = IO.Path.GetFileNameWithoutExtension(frm.strFile)
            cur_dir = IO.Path.GetDirectoryName(cur_path)

            put_recent_file()

            Me.Text = frm_caption()
            Panel_s.frmMain.Text = job_name & "（追加） - " & cur_name

            title_set()
            current = counter

            If do_read(current) <> 0 Then
                show_dat()
                set_ctr()
                show_res()
                set_stat()
            End If

        End If

        ' Once frmReadZip has reported success, FilTmp is deleted whether or not read_data
        ' succeeded.
        IO.File.Delete(FilTmp)

        frm.Dispose()

    End Sub

    ''' <summary>
    ''' The store is written to FilTmp before SaveZipFile runs. If nStat is zero or less, the path
    ''' fields keep their old values.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click

        get_val(0)
        do_write(current)

        write_data(FilTmp, 0, 0)

        Dim frm As New frmWriteZip

        frm.SaveZipFile()

        If frm.nStat <= 0 Then
            frm.Dispose()
            Exit Sub
        End If

        cur_path = frm.strZip
        cur_name = IO.Path.GetFileNameWithoutExtension(frm.strFile)
        cur_dir = IO.Path.GetDirectoryName(cur_path)

        put_recent_file()

        Me.Text = frm_caption()

        frm.Dispose()

    End Sub


    ''' <summary>
    ''' With no cases, err_100(12,0) is called instead. load_exp_xml must return above zero before
    ''' panel_s_190 receives the shared arrays.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click

        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If

        If load_exp_xml() <= 0 Then
            Exit Sub
        End If

        panel_s_190(datf1, datf2, dati, opt, resf, resi, title)

    End Sub

    ''' <summary>
    ''' Once XmlFileName is set, panel_s_200 returns a case count, and that count becomes counter.
    ''' cur_name is cleared, so the next Save goes through Save As instead of overwriting the file
    ''' that was open.
    ''' </summary>
    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = IO.Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        XmlFileName = OpenFileDialog2.FileName

        Dim cnt As Integer

        cnt = panel_s_200(datf1, datf2, dati, opt, resf, resi, title)
        If cnt <= 0 Then
            Exit Sub
        End If

        counter = cnt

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

    ''' <summary>
    ''' In trial mode, err_100(99,1) is called and nothing is written. The dialog starts in the
    ''' folder of the last PDF. do_calc stores and recalculates the shown case before panel_s_pdf
    ''' runs.
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click

        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = IO.Path.GetDirectoryName(PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        PdfFileName = SaveFileDialog2.FileName

        do_calc()
        panel_s_pdf()

    End Sub

    ''' <summary>
    ''' Each run starts from new printer settings. do_calc runs first so the stored case and results
    ''' match the screen. Both counters must be 1 before Print, because PrintPage ends a job by
    ''' setting them to 0.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click

        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()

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

    ''' <summary>
    ''' Called once per page. On page 1, pr_init receives the page size, and if pr_xn or pr_yn is
    ''' then zero nothing is printed. A zero from panel_s_180 ends the job; any other value requests
    ''' another page. Example: returns of 5 and then 0 give two pages, with pr_page_count going 1,
    ''' 2, then 0.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' After a job ends both counters stay 0, so any further PrintPage call prints nothing
        ' until a caller sets them back to 1.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then

            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)

            If (pr_xn = 0) Or (pr_yn = 0) Then

                pr_page_count = 0 : pr_data_count = 0
                e.HasMorePages = False

                Exit Sub

            End If

        End If

        pr_data_count = panel_s_180(e.Graphics)

        If pr_data_count = 0 Then

            pr_page_count = 0
            e.HasMorePages = False

        Else

            pr_page_count = pr_page_count + 1
            max_page = max_page + 1

            e.HasMorePages = True

        End If

    End Sub

    ''' <summary>
    ''' The preview control draws by raising PrintPage, so the counters are reset here just as for
    ''' printing. If the preview dialog returns OK, mnuPrint_Click prints the document and resets
    ''' them again.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click

        Dim frm As New frmPreview

        do_calc()

        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.DocumentName = cur_name

        frm.PrintPreviewControl1.Document = PrintDocument1

        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
        End If
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' job_flg starts at -1 so load_print_data can leave a choice in it: 1 prints, and any other
    ''' value previews. pr_some_data is 1 only during that print or preview, and both exit paths set
    ''' it back to 0.
    ''' </summary>
    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click

        job_flg = -1

        If Not load_print_data() > 0 Then
            pr_some_data = 0
            Exit Sub
        End If

        pr_some_data = 1

        If job_flg = 1 Then
            mnuPrint_Click(eventSender, eventArgs)
        Else
            mnuPreview_Click(eventSender, eventArgs)
        End If

        pr_some_data = 0

    End Sub

    Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        Panel_s.frmMain.Close()
    End Sub

#End Region

#Region " 編集・集計メニュー "

    Private Sub mnuBefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBefore.Click

        'データを１つ前に戻して表示する

        show_before()

    End Sub

    Private Sub mnuNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNext.Click

        '現在のデータを記憶して次のデータを表示する

        show_next()

    End Sub

    ''' <summary>
    ''' Does not call get_val, so edits on screen are discarded. set_stat is not needed because
    ''' current does not change.
    ''' </summary>
    Private Sub mnuReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReturn.Click

        '現在のデータを再表示する
        If do_read(current) <= 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()

    End Sub

    Private Sub mnuErase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuErase.Click

        '現在表示しているデータを消去する

        If counter = 1 Then

            ' For the only remaining case, confirmation through inf_100(3) empties the list and
            ' closes the form, which hides it.
            If inf_100(3) <> 1 Then Exit Sub

            counter = 0
            current = 0
            Me.Close()

        Else

            If inf_100(6) <> 1 Then Exit Sub

            If delete_data(current) <= 0 Then Exit Sub

            ' current is clamped to the new count: deleting case 5 of 5 leaves current=4, while
            ' deleting case 2 of 5 keeps current at 2. Then title_set rebuilds the list for the
            ' shorter count.
            counter = counter - 1
            If current > counter Then current = counter

            mnuReturn_Click(eventSender, eventArgs)
            set_stat() : title_set()

        End If

    End Sub

    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click

        '削除データの選択と消去

        job_flg = -1

        If Not load_delete() > 0 Then Exit Sub

        ' load_delete leaves the new case count in job_flg, which started at -1. That count
        ' becomes counter, and current moves to the last case.
        counter = job_flg
        current = counter

        '現在のデータを消した場合の対応

        If do_read(current) <= 0 Then Exit Sub

        show_dat() : set_ctr()
        show_res()

        set_stat() : title_set()

    End Sub

    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click

        '表示順序の設定

        job_flg = -1

        If Not load_sort() > 0 Then Exit Sub

        ' After load_sort the form shows the last case, and title_set rebuilds the list so its
        ' indexes follow the new order.
        current = counter

        If do_read(current) <= 0 Then Exit Sub

        show_dat() : set_ctr()
        show_res()
        set_stat() : title_set()

    End Sub

    Private Sub mnuAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdd.Click

        Panel_s.frmMain.Activate()

    End Sub

    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click

        do_calc()

    End Sub

#End Region

#Region " ヘルプメニュー "

    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click

        ' Both help commands do nothing while help_file is empty.
        If help_file = "" Then Exit Sub

        Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)

    End Sub

    Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click

        If help_file = "" Then Exit Sub

        Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)

    End Sub

#End Region

#Region " コントロールのイベント "

    ''' <summary>
    ''' Button positions map to file menu handlers, so reordering the buttons in the designer
    ''' changes which command each one runs.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        Select Case (ToolBar1.Buttons.IndexOf(eventArgs.Button))

            Case 0 : mnuOpen_Click(eventSender, eventArgs)
                     '開く
            Case 1 : mnuSave_Click(eventSender, eventArgs)
                     '保存
            Case 2 : mnuPrint_Click(eventSender, eventArgs)
                     '印刷
            Case 3 : mnuPreview_Click(eventSender, eventArgs)
                     '印刷プレビュー

        End Select

    End Sub

    ''' <summary>
    ''' Buttons 1 and 2 are the ones set_stat enables and disables, so their positions must match
    ''' those indexes.
    ''' </summary>
    Private Sub ToolBar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

        Select Case (ToolBar2.Buttons.IndexOf(eventArgs.Button))

            Case 0 : mnuAdd_Click(eventSender, eventArgs)
                     '追加
            Case 1 : mnuBefore_Click(eventSender, eventArgs)
                     '戻る
            Case 2 : mnuNext_Click(eventSender, eventArgs)
                     '次へ

        End Select

    End Sub


    Private Sub cboTitle_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.DropDown
        ' Captures the box text, including any title typed since the case was shown, before a pick
        ' from the list replaces it.
        cur_title = cboTitle.Text
    End Sub

    ''' <summary>
    ''' Marking the wheel event handled keeps the wheel from changing the selection, which would
    ''' otherwise switch cases through SelectedIndexChanged. err_100(98,0) is called instead.
    ''' </summary>
    Private Sub cboTitle_MouseWheel(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        If TypeOf eventArgs Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(eventArgs, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub

    ''' <summary>
    ''' The outgoing case is stored first. If that fails, the selection returns to current-1 under
    ''' frm_act=1 so the handler does not run again. The list counts from 0 and cases from 1, so
    ''' picking the third entry (index 2) loads case 3, and current changes only after that read
    ''' succeeds.
    ''' </summary>
    Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged

        If frm_act = 1 Then Exit Sub

        ' Passes 1 so the outgoing case keeps the title it had when shown or saved, or captured at
        ' DropDown, not the newly selected one.
        get_val(1)
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If

        Dim k As Integer

        k = cboTitle.SelectedIndex + 1

        If do_read(k) <= 0 Then
            cboTitle.SelectedIndex = current - 1
            Exit Sub
        End If

        current = k

        show_dat()
        set_ctr()
        show_res()
        set_stat()

    End Sub

    Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' Each of these handlers reruns set_ctr only when frm_act is 0. The programmatic changes in
    ''' show_dat therefore skip it, and show_dat's callers run set_ctr once afterwards.
    ''' </summary>
    Private Sub chkLeft_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLeft.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub chkRight_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRight.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub chkSameBeam_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSameBeam.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub chkSameCol_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSameCol.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub chkUp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUp.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub cboShape_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboShape.SelectedIndexChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub chkColMy_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkColMy.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

#End Region

End Class
