' Edits a list of wall records one at a time: get_val copies the form's controls into the shared
' datf, dati and title arrays, do_write stores them as the 1-based record current, and do_read
' loads a record back, which show_dat, set_ctr and show_res then spread over the controls. Each
' move to another record through the previous and next commands or the title list first writes the
' shown record, and reads the target only when that write returns a positive value. counter holds
' the record count and current the shown position, and set_stat keeps the position label and
' navigation commands in step with both. The flag frm_act is raised while code changes the title
' combo, so the combo's selection handler ignores those changes. t_count rises with each
' successful calculation and decides whether inf_100(10) must be confirmed before new, opened or
' imported data replaces the list.
Option Strict Off
Option Explicit On

Imports C1.C1Pdf
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class frmCwall0
    Inherits System.Windows.Forms.Form

    '壁算定
    '最終変更　2012/02/06

    '計算

    Private Function do_calc() As Integer

        ' Reads the controls into the arrays and stores them as record current. The result labels
        ' are refreshed and t_count raised only when cwall_170 reports a positive value, so a
        ' failed store leaves the old results on screen and returns 0.
        get_val()
        If do_write(current) > 0 Then
            show_res()
            t_count = t_count + 1
            do_calc = 1
        Else
            do_calc = 0
        End If

    End Function

    Private Function do_read(ByVal n As Integer) As Integer
        Dim ret As Integer
        ' Fills datf, dati, resf, title and kei_mat from record n through Cwall.cwall_ref. Every
        ' caller checks the result before showing anything.
        ret = Cwall.cwall_ref(datf, dati, resf, title, kei_mat, n)
        do_read = ret
    End Function

    Private Function do_write(ByVal n As Integer) As Integer
        Dim ret As Integer
        ' Stores the shared arrays as record n through Cwall.cwall_170. Whatever get_val or
        ' do_read last left in those arrays is what gets written.
        ret = Cwall.cwall_170(datf, dati, resf, title, kei_mat, n, 0)
        do_write = ret
    End Function

    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        '値取り込み


        datf(0) = str_to_float(txtDatf0.Text)
        ' datf(5) is not read from any control, so get_val leaves it unchanged.
        datf(1) = str_to_float(txtDatf1.Text)
        datf(2) = str_to_float(txtDatf2.Text)
        datf(3) = str_to_float(txtDatf3.Text)
        datf(4) = str_to_float(txtDatf4.Text)
        datf(6) = str_to_float(txtDatf6.Text)
        datf(7) = str_to_float(txtDatf7.Text)
        datf(8) = str_to_float(txtDatf8.Text)
        datf(9) = str_to_float(txtDatf9.Text)
        datf(10) = str_to_float(txtDatf10.Text)
        datf(11) = str_to_float(txtDatf11.Text)
        datf(12) = str_to_float(txtDatf12.Text)

        ' datf(13) is parsed from the cboFc text, so a typed value outside its list items is taken
        ' as typed.
        datf(13) = str_to_float(cboFc.Text)

        '
        dati(0) = txtDati0.Value
        dati(1) = txtDati1.Value

        ' dati(2) holds the combo's SelectedIndex, not its text, and show_dat restores it by
        ' index. The item order built in the Load handler must therefore stay fixed, or saved
        ' records will select other items.
        dati(2) = cboBar20.SelectedIndex

        '*** V7.0.0
        dati(3) = txtDati3.Value

        dati(4) = cboBar21.SelectedIndex
        '*** V7.0.0
        dati(5) = txtDati5.Value
        dati(6) = bool_to_int(chkDati6.Checked)
        dati(7) = bool_to_int(chkDati7.Checked)
        dati(8) = cboWBar1.SelectedIndex
        '*** V7.0.0
        dati(9) = txtDati9.Value
        dati(10) = cboWBar2.SelectedIndex
        '*** V7.0.0
        dati(11) = txtDati11.Value
        dati(12) = bool_to_int(chkDati12.Checked)
        ' When chkDati12 is checked, the second pair dati(10) and dati(11) is overwritten with the
        ' first pair dati(8) and dati(9). This matches set_ctr disabling cboWBar2 and txtDati11.
        ' Only the arrays change here; those controls show the copied values after the next
        ' show_dat.
        If dati(12) > 0 Then

            '隣接軸筋が１段配筋の場合

            dati(10) = dati(8)
            dati(11) = dati(9)

        End If
        dati(13) = bool_to_int(chkDati13.Checked)

        '内開口の形状
        dati(14) = txtDati14.Value
        dati(15) = txtDati15.Value
        dati(16) = cboBar22.SelectedIndex

        ' dati(17) is not read from any control and keeps its previous value.
        dati(18) = bool_to_int(chkGamma.Checked)

        '
        If nStat = 0 Then
            ' With nStat 0 the title comes from the combo text and is remembered in cur_title. Any
            ' other nStat uses the remembered cur_title instead. cboTitle_SelectedIndexChanged
            ' relies on this, because by then the combo text already shows the newly picked item.
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If
        ' frm_act is raised around the item update so the selection handler returns early. The Try
        ' absorbs the exception raised when current - 1 is outside the item list, for example -1
        ' when current is 0.
        frm_act = 1
        Try
            cboTitle.Items(current - 1) = title
        Catch ex As Exception
        End Try
        frm_act = 0

    End Sub

    ''' <summary>
    ''' Derives enabled states and labels from the check boxes alone. The second bar inputs are
    ''' enabled only when chkDati12 and chkDati7 are both unchecked. The count labels read 1- when
    ''' chkDati13 is checked and 2- otherwise, and txtDati1 is disabled while chkDati6 is checked.
    ''' It reads nothing from the arrays, so it runs after show_dat has set the boxes.
    ''' </summary>
    Private Sub set_ctr()
        '**コントロール設定
        Dim flg As Boolean
        ''隣接軸筋

        flg = Not chkDati12.Checked
        If flg Then
            If chkDati7.Checked Then flg = False
        End If
        cboWBar2.Enabled = flg
        txtDati11.Enabled = flg

        If chkDati13.Checked Then
            lblWBar1.Text = "1-"
            lblWBar2.Text = "1-"
        Else
            lblWBar1.Text = "2-"
            lblWBar2.Text = "2-"
        End If

        '予定断面せん断力（長期）
        flg = Not chkDati6.Checked
        lblDati1.Enabled = flg
        txtDati1.Enabled = flg

    End Sub

    Private Sub set_stat()
        ' Shows the position as current / counter, then re-enables both directions before
        ' disabling the ones at the ends. With current 1 of 1 both previous and next are disabled;
        ' with 3 of 5 both stay enabled. ToolBar2 buttons 1 and 2 are previous and next, matching
        ' ToolBar2_ButtonClick.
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

    Private Sub show_before()
        ' Stores the shown record before loading the one before it. If the write or the read
        ' fails, the form is left as it is and current does not move. current is lowered only
        ' after the displays are refreshed from the arrays, which already hold the target record.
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

    Private Sub show_next()
        ' Uses the same write-then-read order as show_before but moves to current + 1. set_stat
        ' disables this command when current equals counter.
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

    Private Sub show_dat()
        ' frm_act stays 1 while the controls are filled, so setting cboTitle.Text cannot start the
        ' selection handler and write data that is only half filled in.
        frm_act = 1

        '入力データ表示

        txtDatf0.Text = float_to_str(datf(0))
        txtDatf1.Text = float_to_str(datf(1))
        txtDatf2.Text = float_to_str(datf(2))
        txtDatf3.Text = float_to_str(datf(3))
        txtDatf4.Text = float_to_str(datf(4))
        txtDatf6.Text = float_to_str(datf(6))
        txtDatf7.Text = float_to_str(datf(7))
        txtDatf8.Text = float_to_str(datf(8))
        txtDatf9.Text = float_to_str(datf(9))
        txtDatf10.Text = float_to_str(datf(10))
        txtDatf11.Text = float_to_str(datf(11))
        txtDatf12.Text = float_to_str(datf(12))

        cboFc.Text = float_to_str(datf(13))

        '
        txtDati0.Value = dati(0)
        txtDati1.Value = dati(1)

        ' SelectedIndex is set straight from the stored number. A value beyond the item count
        ' raises an exception, so stored indexes must fit the lists built in the Load handler.
        cboBar20.SelectedIndex = dati(2)
        '*** V7.0.0
        txtDati3.Value = dati(3)

        cboBar21.SelectedIndex = dati(4)
        '*** V7.0.0
        txtDati5.Value = dati(5)

        chkDati6.Checked = int_to_bool(dati(6))
        chkDati7.Checked = int_to_bool(dati(7))

        cboWBar1.SelectedIndex = dati(8)
        '*** V7.0.0
        txtDati9.Value = dati(9)

        cboWBar2.SelectedIndex = dati(10)
        '*** V7.0.0
        txtDati11.Value = dati(11)

        chkDati12.Checked = int_to_bool(dati(12))

        chkDati13.Checked = int_to_bool(dati(13))

        '内開口の形状
        txtDati14.Value = dati(14)
        txtDati15.Value = dati(15)
        cboBar22.SelectedIndex = dati(16)

        '*** V7.0.0
        chkGamma.Checked = int_to_bool(dati(18))

        '
        cboTitle.Text = title
        ' cur_title is reset to the loaded title, so a later get_val(1) writes this record's own
        ' title.
        cur_title = title
        frm_act = 0

    End Sub


    Private Sub show_res()
        Dim i As Integer
        ' dcl is declared with upper bound MAX_RESF, which gives MAX_RESF + 1 entries because VB
        ' bounds are inclusive. That matches the loop over indexes 0 to MAX_RESF.
        Dim dcl(MAX_RESF) As Integer
        '
        '結果表示
        cwall_dsp(datf, dati, resf, dcl, MAX_RESF)
        ' Each label takes its text from m_dsp and its colour from dcl, whose entries are passed
        ' to cwall_dsp with the arrays: black for 0, red for any other value. lblResf is wired
        ' only for indexes 0 to 33 in the Load handler, so the loop needs MAX_RESF to be no more
        ' than 33.
        For i = 0 To MAX_RESF
            ' ** V6.0.1 ちゃんと表示するよう改造
            lblResf(i).Text = m_dsp(i)
            If dcl(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next

    End Sub

    Private Sub title_set()
        Dim n As Integer
        Dim txt As String
        Dim save_title As String

        frm_act = 1

        '
        '構造種別名リスト更新
        '
        save_title = cboTitle.Text
        ' The typed text is saved first and put back afterwards, because clearing the items also
        ' resets the selection.
        cboTitle.Items.Clear()
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For n = 1 To counter
            ' Reads the title of record n from FilWrk at byte offset (n - 1) * datsize + 1. Each
            ' record therefore takes datsize bytes, starting at offset 1. With a datsize of 100,
            ' record 3's title is read at offset 201. File number 1 must be free, or FileOpen
            ' fails.
            title_fil(txt, 1, (n - 1) * datsize + 1)
            cboTitle.Items.Add(txt)
        Next
        FileClose(1)
        cboTitle.Text = save_title

        frm_act = 0

    End Sub

    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォームのロード

        Dim i As Integer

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

        ShowInTaskbar = bTaskBar

        ' The result labels are gathered into lblResf by index so show_res can loop over them. The
        ' loop below empties all 34 of them.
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
        lblResf(32) = lblResf32
        lblResf(33) = lblResf33
        For i = 0 To 33
            lblResf(i).Text = ""
        Next

        ToolTip1.SetToolTip(lblDatf0, "柱の幅")
        ToolTip1.SetToolTip(lblDatf1, "柱のせい")
        ToolTip1.SetToolTip(lblDatf6, "短期の軸力")
        ToolTip1.SetToolTip(lblDatf7, "短期の設計曲げモーメント")
        ToolTip1.SetToolTip(lblDatf8, "短期の設計せん断力")
        ToolTip1.SetToolTip(lblDatf9, "短期の軸力")
        ToolTip1.SetToolTip(lblDatf10, "短期の設計曲げモーメント")
        ToolTip1.SetToolTip(lblDatf11, "短期の設計せん断力")

        '

        PicEx1.Image = ImageListEx.Images(0)

        ' cboWBar1 and cboWBar2 receive kei(0) to kei(8), so dati(8) and dati(10) range from 0 to
        ' 8.
        For i = 0 To 8
            cboWBar1.Items.Add(kei(i))
            cboWBar2.Items.Add(kei(i))
        Next
        ' Each bar combo receives the eleven bar_d_c entries three times over, giving items 0 to
        ' 32, and cboBar21 gets one more item at index 33. Records store these indexes, so
        ' changing these counts changes what saved records display.
        For i = 0 To 2
            Dim j As Integer
            For j = 0 To 10
                cboBar20.Items.Add(bar_d_c(j))       '*** V7.0.0
                cboBar21.Items.Add(bar_d_c(j))       '*** V7.0.0
                cboBar22.Items.Add(bar_d_c(j))
            Next
        Next
        cboBar21.Items.Add("高強度")      '*** V7.0.0

        '
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        ' The cboFc default of 21 and the txtDatf12 value of 40 below last only until show_dat
        ' fills in a loaded record.
        cboFc.Text = "21"

        '
        mnuNext.Text = "次のデータを表示(&F)"

        mnuNext.Shortcut = Shortcut.CtrlF   '*** V7.3.5

        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = ""
        txtDatf9.Text = ""
        txtDatf10.Text = ""
        txtDatf11.Text = ""
        txtDatf12.Text = "40"

    End Sub

    Private Sub frmUpdate_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' mode is set to 1 at once, so the load below runs only while mode is not 1. With current
        ' 0 the form jumps to record counter. If that read fails the form is closed, which the
        ' Closing handler turns into hiding.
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

    Private Sub frmUpdate_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Closing is cancelled and the form hidden instead, so its controls and the lblResf wiring
        ' survive for later activations. mnuErase and the Activated handler rely on this when they
        ' call Close.
        e.Cancel = True
        Me.Visible = False

    End Sub

    '*** Menu Evennt
    '

    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        '新規作成
        If t_count > 0 Then
            ' After results have been calculated, inf_100(10) must return nonzero to go on; a 0
            ' leaves everything unchanged. counter and current then drop to 0, which is the state
            ' the Activated handler treats as needing a fresh load.
            If inf_100(10) = 0 Then
                Exit Sub
            End If
            t_count = 0
        End If
        counter = 0     'データファイル件数
        current = 0     'ポインタ
        cur_name = ""   '現在のデータファイル名
        cur_path = ""
        Me.Visible = False

    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        '開く

        Dim ret, i As Integer
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        ' ShowDialog() = DialogResult.OK = True first compares the result with OK and then
        ' compares that Boolean with True, so it is simply a test for OK.
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK = True Then
            ' Only a positive read_data result updates the path, name, folder, recent list,
            ' caption and title list. The code then relies on counter holding the new count to
            ' show the last record.
            ret = read_data(OpenFileDialog1.FileName)
            If ret > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                '
                frmMain.Text = job_name & "（追加）" & " - " & cur_name
                title_set()
                current = counter
                i = do_read(current)
                If i = 0 Then Exit Sub
                show_dat()
                set_ctr()
                show_res()
                set_stat()
            End If
        End If
    End Sub

    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim nStat As Integer
        Dim i As Integer
        nStat = 0

        ' This handler serves both save menus. The old-format item is recognised only by its exact
        ' caption text and passes nStat 1 to write_data, so changing that caption makes it save in
        ' the normal format.
        If sender.text = "旧版の形式で保存(&L)..." Then

            nStat = 1

        End If
        '名前をつけて保存
        get_val()
        ' The shown record is stored before the dialog opens, so write_data saves the current
        ' edits.
        i = do_write(current)
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK = True Then
            write_data(SaveFileDialog1.FileName, nStat, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)   '*** V7.1.1
            put_recent_file()
            Me.Text = frm_caption()
        End If

    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        Dim i As Integer
        ' Without a current name, save-as runs instead. Otherwise the shown record is stored and a
        ' plain file is written in place. A path that QueryZip reports as a ZIP is first written
        ' to FilTmp and then handed to frmWriteZip.OverwriteZipFile.
        If cur_name = "" Then
            mnuName_Click(sender, e)
            Exit Sub
        End If
        get_val()
        i = do_write(current)
        If QueryZip(cur_path) = False Then
            write_data(cur_path, 0, 2)
        Else
            write_data(FilTmp, 0, 2)
            Dim Frm As New frmWriteZip
            Frm.OverwriteZipFile(cur_path, cur_name)
            Frm.Dispose()
        End If

    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        '開く

        Dim ret, i As Integer
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        ' frmReadZip sets nStat positive on success, after which FilTmp is read. cur_path becomes
        ' the archive path, while cur_name comes from strFile. FilTmp is deleted whenever nStat
        ' was positive, whether or not read_data succeeded.
        Dim Frm As New frmReadZip
        Frm.OpenZipFile()
        If Frm.nStat > 0 Then
            ret = read_data(FilTmp)
            If ret > 0 Then
                cur_path = Frm.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(Frm.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                '
                frmMain.Text = job_name & "（追加）" & " - " & cur_name
                title_set()
                current = counter
                i = do_read(current)
                If i <> 0 Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
            IO.File.Delete(FilTmp)
        End If
        Frm.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        '名前をつけて保存
        get_val()
        Dim i As Integer
        i = do_write(current)
        ' FilTmp is written before the archive dialog opens, so the file is ready when SaveZipFile
        ' runs. cur_path and cur_name change only when nStat is positive.
        write_data(FilTmp, 0, 2)
        Dim Frm As New frmWriteZip
        Frm.SaveZipFile()
        If Frm.nStat > 0 Then
            cur_path = Frm.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(Frm.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If

        Frm.Dispose()

    End Sub

    '-----------------------

    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click

        Dim i As Integer

        ' With no records, err_100(12) is shown and nothing is exported. load_exp_xml must return
        ' a positive value before cwall_190 runs with the shared arrays.
        If counter = 0 Then
            err_100(12)
            Exit Sub
        End If
        i = load_exp_xml()
        If i <= 0 Then Exit Sub
        cwall_190(datf, dati, resf, title, kei_mat)

    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click

        Dim i As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        ' The dialog opens in the folder of the last XML file, and XmlFileName is updated before
        ' cwall_200 runs.
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK = False Then Exit Sub
        XmlFileName = OpenFileDialog2.FileName

        '入力
        i = cwall_200(datf, dati, resf, title, kei_mat)
        If i <= 0 Then Exit Sub

        ' The positive import result becomes counter. cur_name is cleared so a later save asks for
        ' a file name, and the last imported record is shown.
        counter = i
        cur_name = ""
        Me.Text = frm_caption()

        title_set()

        '表示

        current = counter
        i = do_read(current)
        If i = 0 Then Exit Sub
        show_dat()
        set_ctr()
        show_res()
        set_stat()

    End Sub

    '-----------------------

    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click

        '**　ＰＤＦ保存

        If bTrial = True Then
            ' bTrial blocks PDF output by showing err_100(99, 1).
            err_100(99, 1)
            Exit Sub
        End If

        Dim nStat As Integer

        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)

        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK = False Then Exit Sub
        PdfFileName = SaveFileDialog2.FileName

        '

        nStat = do_calc()

        ' PdfFileName is updated before do_calc stores and calculates the shown record and
        ' cwall_pdf runs.
        cwall_pdf()

    End Sub

    '-----------------------

    '**　印刷（プリンタに出力）

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        ' A fresh PrinterSettings object is given to the dialog each time, so printer choices do
        ' not carry over between prints.
        PrintDialog1.PrinterSettings = New PrinterSettings
        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK = False Then Exit Sub

        Dim nStat As Integer

        nStat = do_calc()

        ' Both counters start at 1. PrintDocument1_PrintPage treats page 1 as the cue to call
        ' pr_init, and either counter at 0 as nothing to print.
        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = cur_name  '*** V7.2.1
        PrintDocument1.Print()

    End Sub

    '-----------------------

    '**　印刷プレビュー

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click

        ' Prepares the same way as printing but sends the document to frmPreview's preview
        ' control. An OK from that dialog runs mnuPrint_Click, which asks for a printer and
        ' calculates again.
        Dim Frm As New frmPreview
        Dim nStat As Integer

        nStat = do_calc()

        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name  '*** V7.2.1

        Frm.PrintPreviewControl1.Document = PrintDocument1

        If Frm.ShowDialog() = System.Windows.Forms.DialogResult.OK = True Then
            mnuPrint_Click(sender, e)
        End If
        Frm.Dispose()

    End Sub

    '-----------------------

    '**　帳票出力メニュー（Ｖ３−５−０）

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        Dim j As Integer
        ' job_flg is set to -1 before load_print_data. Afterwards, a value of 1 selects direct
        ' printing and any other value the preview. pr_some_data is 1 only during that output and
        ' is reset to 0 even when load_print_data returns 0 or less.
        job_flg = -1
        j = load_print_data()
        If j > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        pr_some_data = 0

    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrnset.Click

        'プリンタ設定

        load_prn_style()

    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click

        Me.Visible = False

    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click

        '終了処理

        frmMain.Close()

    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()

    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()

    End Sub

    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        ' Drops the edits by reloading record current. set_stat is not needed because the position
        ' does not change.
        If do_read(current) <= 0 Then
            Exit Sub
        End If
        show_dat()
        set_ctr()
        show_res()
    End Sub

    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        '消去
        '
        If counter = 1 Then
            ' Deleting the only record leaves counter and current at 0 and hides the form.
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
        Else
            ' With several records, inf_100(6) must return 1 and delete_data must succeed. counter
            ' then drops by one and current is clamped, so deleting record 5 of 5 moves current to
            ' 4, while deleting record 2 of 5 keeps current at 2. mnuReturn_Click then loads
            ' whatever sits at that position.
            If inf_100(6) = 1 Then
                If delete_data(current) > 0 Then
                    counter = counter - 1
                    If current > counter Then current = counter
                    mnuReturn_Click(sender, e)
                    set_stat()
                    title_set()
                End If
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        '選択消去
        Dim ret As Integer

        ' The value load_delete leaves in job_flg becomes counter, and the last position is then
        ' shown.
        job_flg = -1
        ret = load_delete()
        If ret <= 0 Then Exit Sub
        counter = job_flg
        current = counter

        ret = do_read(current)
        If ret <= 0 Then Exit Sub
        show_dat()
        show_res()
        set_ctr()
        set_stat()
        title_set()

    End Sub

    '-----------------------

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click

        Dim ret As Integer

        ' counter is not changed here; only current moves to the last position before the reload.
        job_flg = -1
        ret = load_sort
        If ret <= 0 Then Exit Sub

        current = counter

        ret = do_read(current)
        If ret <= 0 Then Exit Sub
        show_dat()
        show_res()
        set_ctr()
        set_stat()
        title_set()

    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        ' Only activates frmMain; no record is written here.
        frmMain.Activate()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        Call do_calc()

    End Sub

    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click

        '材料選択　16-DEC-2009
        load_mat2
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click


        '目次
        If help_file = "" Then
            Exit Sub
        End If
        ' Both help commands do nothing when help_file is empty. This one opens the table of
        ' contents, and mnuSearch opens the keyword index of the same file.
        Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)


    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click

        '検索
        If help_file = "" Then
            Exit Sub
        End If
        Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)

    End Sub

    ''' <summary>
    ''' Buttons map by position: 0 open, 1 save, 2 print, 3 preview. Reordering them changes which
    ''' command runs.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        '通常モード
        Select Case ToolBar1.Buttons.IndexOf(CType(e.Button, ToolBarButton))
            Case 0
                Call mnuOpen_Click(sender, e)
            Case 1
                Call mnuSave_Click(sender, e)
            Case 2
                Call mnuPrint_Click(sender, e)
            Case 3
                Call mnuPreview_Click(sender, e)
        End Select

    End Sub

    ''' <summary>
    ''' These positions must match set_stat, which treats buttons 1 and 2 as previous and next.
    ''' </summary>
    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

        Select Case ToolBar2.Buttons.IndexOf(CType(e.Button, ToolBarButton))
            Case 0
                Call mnuAdd_Click(sender, e)
            Case 1
                Call mnuBefore_Click(sender, e)
            Case 2
                Call mnuNext_Click(sender, e)
        End Select


    End Sub

    Private Sub cboTitle_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        ' Remembers the title before the list opens, so a later get_val(1) stores the shown record
        ' under this title rather than the one picked.
        cur_title = cboTitle.Text

    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel

        ' Marks the wheel event handled so scrolling cannot change the selection, which would
        ' otherwise write and switch records. err_100(98) is shown instead.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98)

    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim curtmp As Integer
        ' Returns at once when frm_act is 1, meaning code made the change. If storing fails, the
        ' old selection is put back with frm_act raised so this handler does not run again.
        If frm_act = 1 Then
            Exit Sub
        End If

        get_val(1)
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        ' The new position is SelectedIndex + 1, so picking the third item loads record 3.
        curtmp = cboTitle.SelectedIndex + 1
        If do_read(curtmp) > 0 Then
            current = curtmp
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        Else
            ' frm_act is not raised here, so restoring the old index runs this handler again,
            ' which writes and rereads record current.
            cboTitle.SelectedIndex = current - 1
        End If

    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Call mnuCalc_Click(sender, e)
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '連続して印刷
        '＊＊＊多重定義注意＊＊＊

        Dim gr As Graphics

        ' Either counter at 0 ends the job at once. On the first page pr_init receives the page
        ' size, and a 0 in pr_xn or pr_yn afterwards stops printing with no more pages.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If
        If pr_page_count = 1 Then
            gr = e.Graphics
            pr_init(gr, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub

            End If

        End If
        ' The result of cwall_180 becomes pr_data_count, and 0 ends the document. A first result
        ' of 5 followed by 0 gives two pages, leaves pr_page_count at 0 and raises max_page once.
        pr_data_count = cwall_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If

    End Sub

    Private Sub mnuHiBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHiBar.Click

        load_mat3()

    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked

        '鉄筋材種の選択

        load_mat1(kei_mat)

    End Sub

    ''' <summary>
    ''' A single handler covers all four check boxes that set_ctr reads, so toggling any of them
    ''' refreshes the enabled states and labels.
    ''' </summary>
    Private Sub chkDati13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDati6.CheckedChanged, chkDati7.CheckedChanged, chkDati13.CheckedChanged, chkDati12.CheckedChanged

        '**　リンク処理関連

        set_ctr()

    End Sub

    ''' <summary>
    ''' When focus leaves txtDatf7, its text is copied into txtDatf10 only if that box is empty, so
    ''' a value already typed there is kept. txtDatf8 and txtDatf11 pair the same way below.
    ''' </summary>
    Private Sub txtDatf7_LostFocus(sender As Object, e As System.EventArgs) Handles txtDatf7.LostFocus

        '**　リンク処理関連

        If txtDatf10.Text = "" Then
            txtDatf10.Text = txtDatf7.Text
        End If


    End Sub

    Private Sub txtDatf8_LostFocus(sender As Object, e As System.EventArgs) Handles txtDatf8.LostFocus

        '**　リンク処理関連

        If txtDatf11.Text = "" Then
            txtDatf11.Text = txtDatf8.Text
        End If


    End Sub

    Private Sub LinkShowGraph_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowGraph.LinkClicked

        ' The graph opens only after do_calc reports a positive result, so load_cwall1 receives
        ' datf and resf from that calculation.
        If do_calc() <= 0 Then Exit Sub
        load_cwall1(datf, resf)

    End Sub

End Class
