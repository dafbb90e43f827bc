' Keeps a list of numbered beam records in the shared arrays datf, dati and opt, together with
' title, l_name and r_name, and moves each record between those arrays and this form's controls.
' It also runs navigation, file, zip, import/export and print commands on that list. get_val
' copies the controls into the arrays, and do_write stores them as record current. do_read loads
' record n into the arrays, then show_dat, set_ctr, show_res and set_stat refresh the form in that
' order. Every path that changes current or saves runs get_val and do_write first, so edits on
' screen are kept. frm_act is 1 while the code itself changes controls and 0 otherwise.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.ComponentModel
Partial Public Class frmBeam0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the controls and stores them as record current. On success it refreshes the results
    ''' and increments t_count, then returns 1; if the store fails it returns 0 and nothing else
    ''' changes. With method = 1 it first zeroes every dati entry from 0 to 17 except those where i
    ''' Mod 6 = 4.
    ''' </summary>
    Private Function do_calc(Optional ByVal method As Integer = 0) As Integer
        Dim i As Integer
        get_val()
        If method = 1 Then
            ' Only indices 4, 10 and 16 survive this loop, because 4 Mod 6, 10 Mod 6 and 16 Mod 6
            ' all equal 4.
            For i = 0 To 17
                If i Mod 6 <> 4 Then dati(i) = 0
            Next
        End If
        If do_write(current) > 0 Then
            show_res()
            ' A nonzero t_count makes the New, Open and import handlers call inf_100(10) first,
            ' and they stop when it returns 0.
            t_count = t_count + 1
            do_calc = 1
        Else
            do_calc = 0
        End If
    End Function

    ''' <summary>
    ''' Loads record n into the shared arrays through beam_ref. Callers treat a positive result as
    ''' success and refresh the form only then.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        do_read = beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, n)
    End Function

    ''' <summary>
    ''' Stores the shared arrays as record n through beam_170, passing 0 as the last argument. A
    ''' positive result counts as success.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        do_write = beam_170(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, n, 0)
    End Function

    ''' <summary>
    ''' Copies every input control into datf, dati, opt and the end names. With nStat = 0 the title
    ''' comes from cboTitle; any other value keeps cur_title.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        Dim j As Integer
        For j = 0 To 17
            ' datf_ind maps text box j to its slot in datf, and show_dat reads through the same
            ' map, so both directions change together if the map changes.
            datf(datf_ind(j)) = str_to_float(txtDatf(j).Text)
        Next
        datf(30) = str_to_float(cboFc.Text)		   'Fc
        datf(31) = str_to_float(txtKaburi.Text)		 '被り
        datf(32) = str_to_float(txtQs0.Text)
        datf(33) = str_to_float(txtQs1.Text)
        ' The three Dt values are stored at one tenth of the typed number, and show_dat multiplies
        ' by 10.0. For example, typing 50 stores 5.0 and shows 50 again. They are written after
        ' the loop, so they override any txtDatf box mapped to slots 2, 12 or 22.
        datf(2) = 0.1 * str_to_float(txtDt0.Text)	   '長期Dt
        datf(12) = 0.1 * str_to_float(txtDt1.Text)	   '地震時Dt1
        datf(22) = 0.1 * str_to_float(txtDt2.Text)	   '地震時Dt2

        For j = 0 To 17
            dati(j) = CInt(txtDati(j).Value)
        Next

        dati(22) = CInt(txtDati18.Value)

        opt(1) = CInt(str_to_float(txtSt0.Text))
        opt(2) = CInt(str_to_float(txtSt1.Text))

        ' SelectedIndex is stored as it stands, including -1 when nothing is selected. show_dat
        ' assigns it straight back.
        dati(18) = cboBar1.SelectedIndex
        dati(19) = cboBar2.SelectedIndex
        dati(23) = cboBar3.SelectedIndex

        l_name = cboTanbu0.Text
        r_name = cboTanbu1.Text

		opt(8) = bool_to_int(chkHunch.Checked)
        ' opt(7) holds the inverse of the checkbox, and show_dat inverts it again when restoring.
        opt(7) = bool_to_int(Not chkTanki.Checked)

        ' The two checkboxes become opt(9): both checked gives 0, only chkTanbu1 gives 1, only
        ' chkTanbu2 gives 0, and neither gives 2. show_dat restores 0 as both boxes checked.
        Select Case bool_to_int(chkTanbu1.Checked) + bool_to_int(chkTanbu2.Checked)
            Case 0
                opt(9) = 2
            Case 1
                If chkTanbu1.Checked Then
                    opt(9) = 1
                Else
                    opt(9) = 0
                End If
            Case 2
                opt(9) = 0
        End Select

        If optFace0.Checked Then
            opt(4) = 0
        Else
            opt(4) = 1
        End If

        ' opt(0) is 1 to 3 for the first three option buttons and 4 in every other case. show_dat
        ' maps any value outside 1 to 3 back to optQs3.
        If optQs0.Checked Then
            opt(0) = 1
        ElseIf optQs1.Checked Then
            opt(0) = 2
        ElseIf optQs2.Checked Then
            opt(0) = 3
        Else
            opt(0) = 4
        End If

        opt(5) = bool_to_int(chkDt.Checked)   'dt入力
        opt(3) = bool_to_int(chkChuo.Checked)
        opt(6) = bool_to_int(chkGamma.Checked)
        dati(24) = bool_to_int(chkSnow.Checked)     '積雪
        dati(25) = bool_to_int(chkQAL.Checked)  'QAL

        dati(20) = CInt(txtXi.Value)
        datf(34) = str_to_float(txtXf0.Text)
        datf(35) = str_to_float(txtXf1.Text)
        dati(21) = cboXpos.SelectedIndex

        ' With the hunch box unchecked, datf(0) and datf(1) are copied into slots 10, 11, 20 and
        ' 21. This replaces whatever the loop above read into those slots.
        If opt(8) = 0 Then
            datf(10) = datf(0)
            datf(11) = datf(1)
            datf(20) = datf(0)
            datf(21) = datf(1)
        End If

        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If
        ' The combo item for the current record is renamed while frm_act is 1. Any exception, such
        ' as an index outside the item list when current is 0, is ignored so that get_val still
        ' completes.
        frm_act = 1
        Try
            cboTitle.Items(current - 1) = title
        Catch ex As Exception

        End Try
        frm_act = 0
    End Sub

    ''' <summary>
    ''' Enables the input boxes from the checkbox states. Every box starts enabled. Unchecking the
    ''' hunch box disables boxes 2 to 5. Unchecking chkTanki disables 9 to 17 except 12 and 13. The
    ''' end checkboxes then give nHing by the same mapping get_val uses for opt(9).
    ''' </summary>
    Private Sub set_ctr()
        Dim j As Integer
        Dim flg As Boolean
        Dim IsEnabled(17) As Boolean
        Dim nHing As Integer

        For j = 0 To 17
            IsEnabled(j) = True
        Next

        If chkHunch.Checked = False Then
            For j = 2 To 6 - 1
                IsEnabled(j) = False
            Next
        End If

        If chkTanki.Checked = False Then
            For j = 9 To 18 - 1
                If j <> 12 And j <> 13 Then
                    IsEnabled(j) = False
                End If
            Next
        End If

        Select Case bool_to_int(chkTanbu1.Checked) + bool_to_int(chkTanbu2.Checked)
            Case 0
                nHing = 2
            Case 1
                If chkTanbu1.Checked Then
                    nHing = 1
                Else
                    nHing = 0
                End If
            Case 2
                nHing = 0
        End Select

        ' When nHing > 0, a box whose slot datf_ind(j) is 20 or more (j not 15) is disabled, and a
        ' slot from 10 to 19 keeps its earlier state. Otherwise nHing = 2 disables the box. For
        ' example, with nHing = 1, slot 21 is disabled and slot 5 is left as set above.
        For j = 0 To 17
            If nHing > 0 And datf_ind(j) >= 10 And Not j = 15 Then
                If datf_ind(j) >= 20 Then IsEnabled(j) = False
            ElseIf nHing = 2 Then
                IsEnabled(j) = False
            End If
            txtDatf(j).Enabled = IsEnabled(j)
            ' The txtDati boxes follow the ranges that show_res skips: 12 and up when nHing > 0,
            ' and also 6 to 11 when nHing = 2.
            If nHing > 0 And j >= 12 Then
                txtDati(j).Enabled = False
            ElseIf nHing = 2 And j >= 6 Then
                txtDati(j).Enabled = False
            Else
                txtDati(j).Enabled = True
            End If

        Next

        flg = chkDt.Checked
        lblDt0.Enabled = flg
        lblDt1.Enabled = flg
        lblDt2.Enabled = flg
        txtDt0.Enabled = flg
        txtDt1.Enabled = flg
        txtDt2.Enabled = flg

        ' Under Option Strict Off, CheckState converts to Boolean: Unchecked gives False, and
        ' Checked or Indeterminate gives True.
        flg = chkTanki.CheckState
        optFace0.Enabled = flg
        optFace1.Enabled = flg
        optQs0.Enabled = flg
        optQs1.Enabled = flg
        optQs2.Enabled = flg
        txtQs0.Enabled = flg
        txtQs1.Enabled = flg
        lblQs0.Enabled = flg
        lblQs1.Enabled = flg
        lblMy.Enabled = flg
        txtDati18.Enabled = flg
        cboBar3.Enabled = flg
        ' This block reassigns seven of the controls set just above from optQs3 alone. Only the
        ' face and first three Qs option buttons keep the chkTanki state.
        If optQs3.Checked Then
            flg = False
        Else
            flg = True
        End If
        lblQs0.Enabled = flg
        lblQs1.Enabled = flg
        lblMy.Enabled = flg
        txtQs0.Enabled = flg
        txtQs1.Enabled = flg
        txtDati18.Enabled = flg
        cboBar3.Enabled = flg

    End Sub

    ''' <summary>
    ''' Shows the position as, for example, "3 / 5". It disables Before at record 1 and Next at the
    ''' last record, so when counter is 1 both are disabled.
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
    ''' Saves the screen into record current, then loads the previous record. current is decremented
    ''' only after the read succeeds, and set_stat runs on the new value. If either call fails, the
    ''' form and current stay unchanged.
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
    ''' Mirror of show_before: it saves the current record, loads record current + 1, and advances
    ''' current only if both calls succeed.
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
    ''' Inverse of get_val: it writes the shared arrays into the controls while frm_act is 1, then
    ''' sets cur_title to the shown title.
    ''' </summary>
    Private Sub show_dat()
        Dim j As Integer
        frm_act = 1
        For j = 0 To 17
            txtDatf(j).Text = float_to_str(datf(datf_ind(j)), 0)
        Next

		cboFc.Text = float_to_str(datf(30), 0)
        txtKaburi.Text = float_to_str(datf(31), 0)
        txtQs0.Text = float_to_str(datf(32), 0)
        txtQs1.Text = float_to_str(datf(33), 0)

        txtDt0.Text = float_to_str(10.0 * datf(2), 0)
        txtDt1.Text = float_to_str(10.0 * datf(12), 0)
        txtDt2.Text = float_to_str(10.0 * datf(22), 0)

        For j = 0 To 17
            txtDati(j).Value = dati(j)
        Next

        txtDati18.Value = dati(22)

        txtSt0.Text = CStr(opt(1))
		txtSt1.Text = CStr(opt(2))

		cboBar1.SelectedIndex = dati(18)
        cboBar2.SelectedIndex = dati(19)
        cboBar3.SelectedIndex = dati(23)

        cboTanbu0.Text = l_name
        cboTanbu1.Text = r_name

        chkHunch.Checked = int_to_bool(opt(8))
        chkTanki.Checked = Not int_to_bool(opt(7))

        Select Case opt(9)
            Case 0
                chkTanbu1.Checked = True
                chkTanbu2.Checked = True
            Case 1
                chkTanbu1.Checked = True
                chkTanbu2.Checked = False
            Case 2
                chkTanbu1.Checked = False
                chkTanbu2.Checked = False
        End Select

        If opt(4) = 0 Then
            optFace0.Checked = True
        Else
            optFace1.Checked = True
        End If

        Select Case opt(0)
            Case 1
                optQs0.Checked = True
            Case 2
                optQs1.Checked = True
            Case 3
                optQs2.Checked = True
            Case Else
                optQs3.Checked = True
        End Select

        chkDt.Checked = int_to_bool(opt(5))
        chkChuo.Checked = int_to_bool(opt(3))
        chkGamma.Checked = int_to_bool(opt(6))
        chkSnow.Checked = int_to_bool(dati(24))
        chkQAL.Checked = int_to_bool(dati(25))
        ' When Dt input is off, the Dt boxes are blanked after being filled above, so the stored
        ' values are not shown.
        If opt(5) = 0 Then
            txtDt0.Text = ""
            txtDt1.Text = ""
            txtDt2.Text = ""
        End If

        txtXi.Value = dati(20)
        txtXf0.Text = float_to_str(datf(34), 0)
        txtXf1.Text = float_to_str(datf(35), 0)
        cboXpos.SelectedIndex = dati(21)

        cboTitle.Text = title
        cur_title = title

        frm_act = 0
    End Sub

    ''' <summary>
    ''' beam_dsp fills nFlag for 32 entries. Each label takes its text from m_dsp and turns red when
    ''' its flag is nonzero.
    ''' </summary>
    Private Sub show_res()
        Dim nFlag(31) As Integer
        Dim j As Integer

        beam_dsp(datf, dati, resf, opt, ud, nFlag, 31)

        For j = 0 To 31
            lblResf(j).Text = m_dsp(j)
            If nFlag(j) = 0 Then
                lblResf(j).ForeColor = Color.Black
            Else
                lblResf(j).ForeColor = Color.Red
            End If
        Next

        LabelPos1.Text = l_name & "端"
        LabelPos3.Text = r_name & "端"

        ' Refreshes txtDati from dati, skipping the same index ranges set_ctr disables for opt(9)
        ' > 0 and opt(9) = 2.
        For j = 0 To 17
            If j >= 12 And opt(9) > 0 Then
            ElseIf j >= 6 And opt(9) = 2 Then
            Else
                txtDati(j).Value = dati(j)
		    End If
		Next
	End Sub

	''' <summary>
	''' Rebuilds the title list by reading one title per record from the work file FilWrk, then
	''' restores the text that was in the combo. File number 1 must be free when this runs.
	''' </summary>
	Private Sub title_set()
        Dim tmp As String
        Dim cur_tlt As String
        Dim j As Integer

        frm_act = 1
        cur_tlt = cboTitle.Text
        cboTitle.Items.Clear()

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        For j = 1 To counter
            ' Record j's title is read at offset (j - 1) * datsize + 1. For example, with datsize
            ' 100, record 3 starts at byte 201.
            title_fil(tmp, 1, (j - 1) * datsize + 1)
            cboTitle.Items.Add(tmp)
        Next j
        FileClose(1)
        cboTitle.Text = cur_tlt

        frm_act = 0
    End Sub

#Region "MenuButtonEvents"
    ''' <summary>
    ''' Sets up the form: position, dialog filters and list contents. It also binds the designer
    ''' controls into the lblResf, txtDatf and txtDati arrays.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim j As Integer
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

        ShowInTaskbar = bTaskBar

        ' These arrays must be filled before get_val, show_dat, set_ctr or show_res run, because
        ' all four index them.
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
        lblResf(28) = lblResf28
        lblResf(29) = lblResf29
        lblResf(30) = lblResf30
        lblResf(31) = lblResf31
        For j = 0 To 31
            lblResf(j).Text = ""
        Next

        txtDatf(0) = txtDatf0
        txtDatf(1) = txtDatf1
        txtDatf(2) = txtDatf2
        txtDatf(3) = txtDatf3
        txtDatf(4) = txtDatf4
        txtDatf(5) = txtDatf5
        txtDatf(6) = txtDatf6
        txtDatf(7) = txtDatf7
        txtDatf(8) = txtDatf8
        txtDatf(9) = txtDatf9
        txtDatf(10) = txtDatf10
        txtDatf(11) = txtDatf11
        txtDatf(12) = txtDatf12
        txtDatf(13) = txtDatf13
        txtDatf(14) = txtDatf14
        txtDatf(15) = txtDatf15
        txtDatf(16) = txtDatf16
        txtDatf(17) = txtDatf17

        For j = 0 To 17
            txtDatf(j).Text = ""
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

        ToolTip1.SetToolTip(lblDatf0, "梁の幅")
        ToolTip1.SetToolTip(lblDatf1, "梁のせい")

        ToolTip1.SetToolTip(lblDatf2, "長期の曲げ")
        ToolTip1.SetToolTip(lblDatf3, "地震時の曲げ")
        ToolTip1.SetToolTip(lblDatf4, "長期のせん断力")
        ToolTip1.SetToolTip(lblDatf5, "地震時のせん断力")
        ToolTip1.SetToolTip(lblDatf6, "左右端から断面計算位置までの距離")

        cboTanbu0.Items.Add("両")
        cboTanbu0.Items.Add("全")
        cboTanbu0.Items.Add("外")
        cboTanbu0.Items.Add("内")
        cboTanbu0.Items.Add("基")

        cboTanbu1.Items.Add("内")
        cboTanbu1.Items.Add("外")
        cboTanbu1.Items.Add("他")
        cboTanbu1.Items.Add("先")
        ' Each bar list gets 11 entries, indices 0 to 10. Only cboBar2 gets a 12th entry, so a
        ' dati(19) of 11 is valid there alone.
        For j = 0 To 10
            cboBar1.Items.Add(bar_d_c(j))   '主筋の種類
            cboBar2.Items.Add(bar_d_c(j))   'あばら筋の種類
            cboBar3.Items.Add(bar_d_c(j))
        Next
        cboBar2.Items.Add("高強度")     'あばら筋が高強度の場合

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
    ''' Runs its body only while mode is not 1, and sets mode to 1 at once. When current is 0 it
    ''' jumps to the last record; if that read fails, the form is closed, which the Closing handler
    ''' turns into hiding.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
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
	''' Cancels the close and hides the form instead, so the instance and its field values persist
	''' for the next showing.
	''' </summary>
	Private Sub frmUpdate_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        eventArgs.Cancel = True
        Me.Visible = False
	End Sub

#Region "MenuEvents"
	''' <summary>
	''' After confirmation when t_count &gt; 0, it empties the list by zeroing counter and current
	''' and clears the file name, then hides the form.
	''' </summary>
	Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
		If t_count > 0 Then
			If inf_100(10) = 0 Then Exit Sub
			t_count = 0
		End If
        counter = 0
        current = 0
		cur_name = ""
		cur_path = ""
        Me.Visible = False
	End Sub

	''' <summary>
	''' Loads a data file and shows its last record. A read_data result of 0 or less leaves the form
	''' unchanged.
	''' </summary>
	Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
		If t_count > 0 Then
			If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If read_data(OpenFileDialog1.FileName, 2) <= 0 Then Exit Sub
            cur_path = OpenFileDialog1.FileName

            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)

            put_recent_file()
            Me.Text = frm_caption()
            Beam.frmMain.Text = job_name & "（追加） - " & cur_name
            title_set()
            current = counter
			If do_read(current) = 0 Then Exit Sub
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        End If
    End Sub

    ''' <summary>
    ''' Handles both Save As menus. Legacy format is chosen by comparing the sender's caption,
    ''' late-bound under Option Strict Off, with the old-format menu text. The screen is stored into
    ''' the record before the dialog opens, even if the dialog is then cancelled.
    ''' </summary>
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim old As Integer
        old = 0
        If eventSender.text = "旧版の形式で保存(&L)..." Then old = 1
        get_val()
        do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' beam_old_file(1) runs before writing and beam_old_file(2) after, only for the legacy
            ' format.
            If old = 1 Then beam_old_file(1)
            write_data(SaveFileDialog1.FileName, old, 2)
            cur_path = SaveFileDialog1.FileName

            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)

            put_recent_file()
            If old = 1 Then beam_old_file(2)
            Me.Text = frm_caption()
        End If
    End Sub

    ''' <summary>
    ''' Without a file name this falls through to Save As. If QueryZip returns False the data is
    ''' written straight to cur_path; otherwise it goes to FilTmp and frmWriteZip writes it into the
    ''' archive at cur_path.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
            Exit Sub
        End If

        get_val()
        do_write(current)

        If QueryZip(cur_path) = False Then
            write_data(cur_path, 0, 2)
            Exit Sub
        End If
        write_data(FilTmp, 0, 2)

        Dim frm As New frmWriteZip
        frm.OverwriteZipFile(cur_path, cur_name)
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The zip form reports success through nStat. The data is then read from FilTmp, and FilTmp is
    ''' deleted whenever nStat &gt; 0, whether or not read_data succeeded.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim frm As New frmReadZip
        frm.OpenZipFile()
        If frm.nStat > 0 Then
            If read_data(FilTmp, 2) > 0 Then
                cur_path = frm.strZip
                ' The record name comes from the file inside the archive, and the folder comes
                ' from the archive path.
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frm.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)

                put_recent_file()
                Me.Text = frm_caption()
                Beam.frmMain.Text = job_name & "（追加） - " & cur_name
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
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the current data to FilTmp before frmWriteZip.SaveZipFile runs. Path fields change
    ''' only when nStat &gt; 0.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click

        get_val()
        do_write(current)
        write_data(FilTmp, 0, 2)

        Dim frm As New frmWriteZip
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

    ''' <summary>
    ''' Refuses with err_100(12, 0) when the list is empty, and calls beam_190 only if load_exp_xml
    ''' returns a positive value.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then
            beam_190(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat)
        End If

    End Sub

    ''' <summary>
    ''' XmlFileName is set before beam_200 is called, and the call gets no path argument. A positive
    ''' result becomes the new record count, and cur_name is cleared so that the next Save goes
    ''' through Save As.
    ''' </summary>
    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim nStat As Integer
            XmlFileName = OpenFileDialog2.FileName
            nStat = beam_200(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat)
            If nStat <= 0 Then Exit Sub
            counter = nStat
            cur_name = ""
            Me.Text = frm_caption()
            title_set()

            current = counter
            If do_read(current) = 0 Then Exit Sub
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the XML import, with TxtFileName set from the dialog before beam_300 is called.
    ''' </summary>
    Private Sub mnuByText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuByText.Click
        Dim nStat As Integer
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If OpenFileDialog3.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtFileName = OpenFileDialog3.FileName
            nStat = beam_300(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat)
            If nStat <= 0 Then Exit Sub
            counter = nStat
            cur_name = ""
            Me.Text = frm_caption()

            title_set()

            current = counter
            If do_read(current) = 0 Then Exit Sub
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        End If
    End Sub


    ''' <summary>
    ''' XmlToText(0) runs while TxtFileName points at FilTmp, and beam_300 then reads that file. The
    ''' user's previous TxtFileName is restored afterwards, and FilTmp is deleted once the dialog is
    ''' accepted.
    ''' </summary>
    Private Sub mnuByXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuByXml.Click
        Dim nCount As Integer
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim strText As String
            strText = TxtFileName
            TxtFileName = FilTmp
            XmlFileName = OpenFileDialog2.FileName
            If XmlToText(0) > 0 Then

                nCount = beam_300(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat)
                If nCount > 0 Then
                    counter = nCount
                    cur_name = ""
                    Me.Text = frm_caption()

                    title_set()

                    current = counter
                    If do_read(current) <> 0 Then
                        show_dat()
                        set_ctr()
                        show_res()
                        set_stat()
                    End If
                End If
            End If
            TxtFileName = strText
            System.IO.File.Delete(FilTmp)
        End If
    End Sub

    ''' <summary>
    ''' Blocked when bTrial is set. do_calc stores the screen and refreshes the results before
    ''' beam_pdf runs.
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            do_calc()
            beam_pdf()
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        ' A fresh PrinterSettings is assigned on each call, so the dialog does not carry over
        ' earlier choices.
        PrintDialog1.PrinterSettings = New PrinterSettings()

        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            do_calc()

            ' Both print counters are reset to 1 before every print job.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Runs do_calc and shows the preview. Accepting it calls mnuPrint_Click, which checks bTrial
    ''' and runs do_calc again.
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
    ''' job_flg is set to -1 before load_print_data, which decides the path: 1 prints directly and
    ''' anything else previews. pr_some_data is 1 only while that runs and is reset to 0 afterwards,
    ''' even when loading fails.
    ''' </summary>
    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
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

#End Region

#End Region
End Class
