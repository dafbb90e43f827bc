' Runs a data-entry window that edits one record at a time out of counter records, with current as
' the 1-based position on screen. The open record lives in the form-level arrays datf, dati, resf
' and kei_mat and in title. show_dat copies these values to the controls and get_val copies the
' controls back. do_read and do_write move the values to and from record storage through swall_ref
' and swall_170. Each move to another record saves the open one first, then reads, shows and
' refreshes the position display. While code changes cboTitle it sets frm_act to 1, so the
' selection handler ignores those changes.
Option Strict Off
Option Explicit On
Imports System.IO
Imports C1.C1Zip

Public Class frmSwall0

    ''' <summary>
    ''' get_val and show_dat use only indices 0 to 9: datf0 to datf8 come from the text boxes and
    ''' index 9 comes from cboFc. The whole array also goes to the storage, display, XML and export
    ''' routines.
    ''' </summary>
    Dim datf(19) As Single  '入力、出力実数列
    ''' <summary>
    ''' This form fills only indices 0 to 7. Indices 3 to 5 hold list positions rather than shown
    ''' values, and indices 6 and 7 hold checkbox states as integers.
    ''' </summary>
    Dim dati(14) As Integer '入力、出力整数列
    ''' <summary>
    ''' The form never reads or writes resf directly. It only passes the array along with the record
    ''' to the swall_ routines, so its contents come from and go back to them.
    ''' </summary>
    Dim resf(29) As Single  '入力、出力実数列
    ''' <summary>
    ''' Travels with every record read and write, and is also handed to load_mat1 when the
    ''' bar-material link is clicked.
    ''' </summary>
    Dim kei_mat(10) As Integer
    Dim title As String   'タイトル

    ''' <summary>
    ''' Holds 13 labels, indices 0 to 12, bound to lblResf0 to lblResf12 in Load so that show_res
    ''' can fill them in a loop.
    ''' </summary>
    Dim lblResf(12) As Label

    ''' <summary>
    ''' Keeps the open record's title apart from cboTitle.Text, because the combo text already shows
    ''' the newly picked title by the time SelectedIndexChanged runs. show_dat, get_val(0) and the
    ''' DropDown handler keep it in step.
    ''' </summary>
    Dim cur_title As String 'combrのタイトル

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    '---------------------------------------------------------------------
    '   計算        [do_calc]
    '   戻り値      integer     0:error,1:正常終了
    '---------------------------------------------------------------------
    Private Function do_calc() As Integer

        ' Saves before displaying, so the stored record holds the same inputs the results are
        ' drawn from. If the save fails, the display is skipped and t_count stays unchanged.
        get_val()
        '入力データの書き込み
        If do_write(current) <= 0 Then GoTo err_exit
        '計算結果をウィンドウに表示
        show_res()
        ' Counts successful calculations. The New, Open, zip-open and XML-import handlers treat a
        ' positive t_count as unsaved work and ask inf_100(10) before discarding it.
        t_count = t_count + 1
        do_calc = 1
        Return do_calc
err_exit:
        do_calc = 0
        Return do_calc
    End Function
    '---------------------------------------------------------------------
    '   データファイルの読み込み        [do_read]
    '   戻り値      integer     0:error,1:正常終了
    '   機能説明    レコード n のデータを読み込む
    '---------------------------------------------------------------------
    Private Function do_read(ByVal n As Integer) As Integer
        ' Returns the swall_ref result unchanged. Most callers treat zero or less as failure and
        ' then skip show_dat, so the screen keeps showing the previous values.
        do_read = swall_ref(datf, dati, resf, title, kei_mat, n)
    End Function
    '---------------------------------------------------------------------
    '   データの書き出し       [do_write]
    '   戻り値      integer     0:error,1:正常終了
    '   機能説明    レコード n のデータを書き込む
    '---------------------------------------------------------------------
    Private Function do_write(ByVal n As Integer) As Integer
        ' Callers run get_val first, so the arrays hold what is on screen when they are stored as
        ' record n.
        do_write = swall_170(datf, dati, resf, title, kei_mat, n, 0)
    End Function

    '---------------------------------------------------------------------
    '   入力データの取得      [get_val]
    '---------------------------------------------------------------------
    Private Sub get_val(Optional ByVal nStat As Integer = 0)

        ' Every input is read regardless of whether set_ctr has disabled its box, so greyed-out
        ' values are still saved.
        datf(0) = str_to_float(txtDatf0.Text)
        datf(1) = str_to_float(txtDatf1.Text)
        datf(2) = str_to_float(txtDatf2.Text)
        datf(3) = str_to_float(txtDatf3.Text)
        datf(4) = str_to_float(txtDatf4.Text)
        datf(5) = str_to_float(txtDatf5.Text)
        datf(6) = str_to_float(txtDatf6.Text)
        datf(7) = str_to_float(txtDatf7.Text)
        datf(8) = str_to_float(txtDatf8.Text)
        ' cboFc is read through Text rather than SelectedIndex, so a typed value is accepted as
        ' well as the preset list entries.
        datf(9) = str_to_float(cboFc.Text)

        dati(0) = txtDati0.Value
        dati(1) = txtDati1.Value
        dati(2) = txtDati2.Value
        ' Stores list positions. show_dat puts them back through SelectedIndex, so the order of
        ' items added in Load must stay fixed or stored records will show different choices.
        dati(3) = cboBar1.SelectedIndex
        dati(4) = cboBar2.SelectedIndex
        dati(5) = cboBar3.SelectedIndex

        ' bool_to_int turns each checkbox into an integer, and show_dat reverses this with
        ' int_to_bool.
        dati(6) = bool_to_int(ChkDelta.Checked)
        dati(7) = bool_to_int(ChkShinrai.Checked)

        ' With nStat 0 the title comes from the combo text. Any other value reuses cur_title,
        ' which the selection handler needs because the combo text already belongs to the newly
        ' picked record.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        ' Sets frm_act to 1 while the list item is replaced, so cboTitle_SelectedIndexChanged
        ' returns at once if the replacement raises it.
        frm_act = 1
        ' Any exception is swallowed, for example when current is 0 or title_set has not yet
        ' filled enough items for index current - 1.
        Try
            cboTitle.Items.Item(current - 1) = title
        Catch exp As Exception
        End Try
        frm_act = 0
    End Sub
    '---------------------------------------------------------------------
    '   入力データの状態変化      [set_ctr]
    '---------------------------------------------------------------------
    Private Sub set_ctr()
        ' Checking ChkDelta enables datf7, datf8, bar combos 2 and 3, dati1, dati2 and the hoop
        ' labels. Clearing it only greys them out; their values remain and get_val still reads
        ' them.
        Dim bChk As Boolean
        bChk = ChkDelta.Checked
        lblDatf7.Enabled = bChk
        txtDatf7.Enabled = bChk

        lblDatf8.Enabled = bChk
        txtDatf8.Enabled = bChk

        lblBar2.Enabled = bChk
        lblBar3.Enabled = bChk
        cboBar2.Enabled = bChk
        cboBar3.Enabled = bChk

        txtDati1.Enabled = bChk
        txtDati2.Enabled = bChk

        lblHoop1.Enabled = bChk
        lblHoop2.Enabled = bChk

    End Sub
    '-----------------------------------------------------------------------
    '   フォーム上の状態ボックスの設定    [set_stat]
    '-----------------------------------------------------------------------
    Private Sub set_stat()
        ' Shows the position as, for example, "3 / 5" for the third of five records.
        Me.lblCount.Text = current & " / " & counter
        ' Both navigation paths are enabled first and then disabled at the ends. ToolBar2 button 1
        ' is previous and button 2 is next. With one record, current = counter = 1, so both stay
        ' disabled.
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
        Me.Text = Project.frm_caption()
    End Sub

    '------------------------------------------------------------------
    '   現在のデータの保存・前のデータの読込み・データの表示      [show_before]
    '------------------------------------------------------------------
    Private Sub show_before()
        ' Saves first and then reads the previous record. current changes only after both steps
        ' succeed, so a failure leaves the screen and the position as they were. Nothing here
        ' checks current > 1; set_stat disables the menu and button that lead here at record 1.
        get_val()
        If do_write(current) <= 0 Then Exit Sub
        If do_read(current - 1) <= 0 Then Exit Sub
        show_dat()
        set_ctr()
        show_res()
        ' current is changed after the display, so set_stat reports the new position and sets the
        ' end-of-list buttons from it.
        current = current - 1
        set_stat()
    End Sub
    '------------------------------------------------------------------
    '   現在のデータの保存・次のデータの読込み・データの表示      [show_next]
    '------------------------------------------------------------------
    Private Sub show_next()
        ' Same sequence as show_before, going to current + 1. The next menu and button are
        ' disabled when current equals counter.
        get_val()
        If do_write(current) <= 0 Then Exit Sub
        If do_read(current + 1) <= 0 Then Exit Sub
        show_dat()
        set_ctr()
        show_res()
        current = current + 1
        set_stat()
    End Sub
    '-----------------------------------------------------------------------
    '   画面への現在値表示        [show_dat]
    '-----------------------------------------------------------------------
    Private Sub show_dat()
        ' frm_act is raised so that setting cboTitle.Text below does not make the selection
        ' handler save a half-filled screen over the record.
        frm_act = 1

        txtDatf0.Text = float_to_str(datf(0), 0)
        txtDatf1.Text = float_to_str(datf(1), 0)
        txtDatf2.Text = float_to_str(datf(2), 0)
        txtDatf3.Text = float_to_str(datf(3), 0)
        txtDatf4.Text = float_to_str(datf(4), 0)
        txtDatf5.Text = float_to_str(datf(5), 0)
        txtDatf6.Text = float_to_str(datf(6), 0)
        txtDatf7.Text = float_to_str(datf(7), 0)
        txtDatf8.Text = float_to_str(datf(8), 0)
        cboFc.Text = float_to_str(datf(9), 0)

        txtDati0.Value = dati(0)
        txtDati1.Value = dati(1)
        txtDati2.Value = dati(2)
        ' Valid stored indices follow the lists filled in Load: 0 to 8 for cboBar1, 0 to 11 for
        ' cboBar2 and 0 to 10 for cboBar3.
        cboBar1.SelectedIndex = dati(3)
        cboBar2.SelectedIndex = dati(4)
        cboBar3.SelectedIndex = dati(5)

        ' Setting ChkDelta fires its CheckedChanged handler, which already runs set_ctr. Callers
        ' still call set_ctr afterwards in case the state did not change.
        ChkDelta.Checked = int_to_bool(dati(6))
        ChkShinrai.Checked = int_to_bool(dati(7))

        cboTitle.Text = title
        ' Keeps cur_title equal to the loaded title, so a later get_val(1) stores this record's
        ' own title.
        cur_title = title
        frm_act = 0
    End Sub
    '---------------------------------------------------------------------
    '   結果の表示          [show_res]
    '---------------------------------------------------------------------
    Private Sub show_res()

        ' kekka receives one flag per result label. swall_dsp runs on the current arrays, and the
        ' loop then copies m_dsp entries 0 to 12 into the labels.
        Dim kekka(12) As Integer

        swall_dsp(datf, dati, resf, kekka, 12)

        Dim i As Integer
        For i = 0 To 12
            lblResf(i).Text = m_dsp(i)
            ' A zero flag shows the result in black; any other value shows it in red.
            If kekka(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next
    End Sub
    '-----------------------------------------------------------------------
    '   タイトルコンボボックスの設定    [title_set]
    '-----------------------------------------------------------------------
    Private Sub title_set()
        ' Rebuilds the title list from the work file, one entry per record, in record order, so
        ' list index i - 1 matches record i as cboTitle_SelectedIndexChanged expects.
        frm_act = 1
        Dim i As Integer
        Dim l_title As String
        Dim c_title As String
        c_title = cboTitle.Text '現在のデータのタイトル(等号で並べ替えると不一致）
        cboTitle.Items.Clear()
        ' File number 1 is opened for reading only and closed right after the loop.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            ' Records are fixed blocks of datsize bytes at 1-based positions. With a datsize of
            ' 400, for example, record 3 starts at byte (3 - 1) * 400 + 1 = 801.
            title_fil(l_title, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(l_title)
        Next
        FileClose(1)
        ' Items.Clear drops the edit text, so the title saved before clearing is put back,
        ' including any edits not yet in the list.
        cboTitle.Text = c_title
        frm_act = 0
    End Sub

    '---------------------------------------------------------------------
    '   フォーム・ロード時の処理      [frmUpdate_Load]
    '---------------------------------------------------------------------
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        load0 = 1

        Me.Text = Project.frm_caption()
        ' The window opens at cur_left and 30 pixels below cur_top.
        Me.Left = cur_left
        Me.Top = cur_top + 30

        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        ' Both record-file dialogs share the filter from get_ext_name and start in cur_dir.
        ' mnuOpen and mnuName reset the directory each time they open a dialog.
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1

        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1

        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        Me.ShowInTaskbar = bTaskBar

        ' The labels are bound into the lblResf array so that show_res can address them by index.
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

        For i = 0 To 12
            lblResf(i).Text = ""
        Next

        ToolTip1.SetToolTip(lblDatf1, "スパン長")
        ToolTip1.SetToolTip(lblDatf2, "階高")
        ToolTip1.SetToolTip(lblDatf3, "限界状態時のせん断力")
        ToolTip1.SetToolTip(lblDatf4, "耐震壁の保証変形角")
        ToolTip1.SetToolTip(lblDatf5, "側柱の幅")
        ToolTip1.SetToolTip(lblDatf6, "側柱のせい")

        ' Nine kei entries go into cboBar1. bar_d_c entries 0 to 10 go into both cboBar2 and
        ' cboBar3, and cboBar2 gets one extra entry at index 11.
        For i = 0 To 8
            cboBar1.Items.Add(kei(i))
        Next

        For i = 0 To 10
            cboBar2.Items.Add(bar_d_c(i))
            cboBar3.Items.Add(bar_d_c(i))
        Next
        cboBar2.Items.Add("高強度")

        ' Preset values for cboFc. The default of 21 is replaced by show_dat once a record is
        ' loaded.
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")

        cboFc.Text = "21"
        '== 1999.3.25 ==
        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF
        '== 1999.3.25 ==
        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = ""

    End Sub
    '---------------------------------------------------------------------
    '   フォームのアクティブ表示       [frmUpdate_Activated]
    '---------------------------------------------------------------------
    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' While mode is 1, later activations return at once, so the record loading and list
        ' rebuilding below do not repeat on every focus change.
        If mode = 1 Then Exit Sub
        mode = 1

        Me.Text = Project.frm_caption()

        ' current is 0 when no record is open, as after mnuNew or after erasing the last record.
        ' The window then opens record counter, the last one. If the read fails it closes, which
        ' the Closing handler turns into a hide.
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

        ' Runs even when the read failed, so the position display and title list still reflect
        ' counter.
        set_stat()
        title_set()

    End Sub
    '---------------------------------------------------------------------
    '   フォーム・クローズ時の処理      [frmUpdate_Closing]
    '---------------------------------------------------------------------
    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Closing is cancelled and the form is only hidden, so the instance and its arrays remain
        ' for the next activation. Me.Close in this form therefore also just hides it.
        e.Cancel = True
        Me.Visible = False

    End Sub

    '---------------------------------------------------------------------
    '   メニュー新規作成クリック時の処理      [mnuNew_Click]
    '---------------------------------------------------------------------
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click

        ' Unsaved calculations need confirmation from inf_100(10); a result of 0 cancels. Once
        ' confirmed, t_count is cleared.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        ' Clears the record count, position and file name. current 0 tells the next activation
        ' that no record is open.
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""
        Me.Visible = False

    End Sub
    '-----------------------------------------------------------------------
    '   メニュー開くクリック時の処理        [mnuOpen_Click]
    '-----------------------------------------------------------------------
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click

        ' AndAlso means inf_100(10) is asked only when t_count shows unsaved calculations.
        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub

        OpenFileDialog1.InitialDirectory = cur_dir

        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        '== 1999.3.11 ==
        If read_data(OpenFileDialog1.FileName, 0) <= 0 Then Exit Sub

        cur_path = OpenFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = Project.frm_caption()
        ' The main form's caption also shows the new file name.
        Swall.frmMain.Text = job_name & "（追加） - " & cur_name
        title_set()
        ' After opening, the last record is shown, matching the behaviour of the Activated
        ' handler.
        current = counter
        '== 1999.3.30 ==
        If do_read(current) = 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()
        set_stat()
    End Sub
    '-----------------------------------------------------------------------
    '   メニュー名前をつけて保存クリック時の処理   [mnuName_Click]
    '-----------------------------------------------------------------------
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click

        ' Stores the on-screen edits as record current before the file is written, so write_data
        ' includes them. A failed do_write does not stop the save.
        get_val()
        do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir

        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        write_data(SaveFileDialog1.FileName, 0, 0)
        cur_path = SaveFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = Project.frm_caption()
    End Sub
    '-----------------------------------------------------------------------
    '   メニュー上書き保存クリック時の処理     [mnuSave_Click]
    '-----------------------------------------------------------------------
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        ' With no file name yet, overwrite saving becomes save-as. XML import clears cur_name for
        ' this reason.
        If cur_name = "" Then
            Call mnuName_Click(sender, e)
        Else
            get_val()
            do_write(current)

            ' A file that QueryZip does not report as a zip is overwritten directly. Otherwise the
            ' data goes to FilTmp and frmWriteZip packs it into cur_path under the entry name
            ' cur_name.
            If Not QueryZip(cur_path) Then write_data(cur_path, 0, 0) : Exit Sub

            write_data(FilTmp, 0, 0)
            Dim f As frmWriteZip = New frmWriteZip()
            f.OverwriteZipFile(cur_path, cur_name)
            f.Dispose()

        End If
    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click

        '変更チェック
        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub

        ' f.nStat above zero marks success. The extracted data is then expected in FilTmp.
        Dim f As frmReadZip = New frmReadZip()
        f.OpenZipFile()          'スレッドが発生して制御が戻る
        If f.nStat > 0 Then
            ' The file names change only when read_data succeeds. cur_name comes from the entry
            ' name f.strFile, while cur_path and cur_dir come from the zip f.strZip.
            If read_data(FilTmp, 0) > 0 Then
                '正常終了
                cur_path = f.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(f.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = Project.frm_caption()
                Swall.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()
                current = counter
                ' Only a result of exactly 0 is treated as failure here, unlike most callers,
                ' which also reject negative results.
                If do_read(current) <> 0 Then     '入力データの取り出し
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
            ' FilTmp is deleted whether or not read_data succeeded, but only when the zip step
            ' reported success.
            File.Delete(FilTmp)
        End If
        f.Dispose()

    End Sub


    ''' <summary>
    ''' Saves the open record, writes all records to FilTmp, and lets frmWriteZip pack it. The file
    ''' names are adopted only when f.nStat is above zero.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click

        '入力データの取り出し
        get_val()

        '入力データの書き込み
        do_write(current)

        write_data(FilTmp, 0, 0)

        Dim f As frmWriteZip = New frmWriteZip()
        f.SaveZipFile()          'スレッドが発生して制御が戻る
        If f.nStat > 0 Then
            '正常終了
            cur_path = f.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(f.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = Project.frm_caption()
        End If
        f.Dispose()

    End Sub


    '---------------------------------------------------------------------
    '   メニュー XML/HTML 文書の作成クリック時の処理     [mnuExpXML_Click]
    '---------------------------------------------------------------------
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click

        ' With no records, err_100(12, 0) reports the problem and nothing is exported.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If

        ' load_exp_xml acts as a gate: only a positive result lets swall_190 run on the arrays.
        If load_exp_xml() <= 0 Then Exit Sub
        swall_190(datf, dati, resf, title, kei_mat)

    End Sub
    '-----------------------------------------------------------------------
    '   メニュー 読込み XML クリック時の処理        [mnuImpXML_Click]
    '-----------------------------------------------------------------------
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click

        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub

        ' The dialog starts in the folder of the last XML file chosen.
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        If OpenFileDialog2.ShowDialog() <> DialogResult.OK Then Exit Sub
        XmlFileName = OpenFileDialog2.FileName

        Dim n As Integer
        ' swall_200 returns the number of records it imported. A positive count becomes the new
        ' counter.
        n = swall_200(datf, dati, resf, title, kei_mat)
        If n <= 0 Then Exit Sub
        Project.counter = n
        ' Clearing cur_name makes the next overwrite save ask for a file name. cur_path itself is
        ' left unchanged.
        cur_name = ""
        Me.Text = Project.frm_caption()
        title_set()
        current = Project.counter
        '== 1999.3.30 ==
        If do_read(current) = 0 Then Exit Sub
        show_dat()
        set_ctr()
        show_res()
        set_stat()
    End Sub
    '-----------------------------------------------------------------------
    '   メニュー PDF 作成クリック時の処理        [mnuPdf_Click]
    '-----------------------------------------------------------------------
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' In trial mode err_100(99, 1) is shown and no PDF is made. The print handler applies the
        ' same check.
        If bTrial Then err_100(99, 1) : Exit Sub
        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)

        If SaveFileDialog2.ShowDialog() <> DialogResult.OK Then Exit Sub
        PdfFileName = SaveFileDialog2.FileName
        ' do_calc saves and refreshes the open record before swall_pdf runs. Its result is not
        ' checked, so the PDF is produced even if the save fails.
        do_calc()
        swall_pdf()
    End Sub


    '-----------------------------------------------------------------------
    '   メニュー印刷クリック時の処理        [mnuPrint_Click]
    '-----------------------------------------------------------------------
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then err_100(99, 1) : Exit Sub
        ' Fresh settings each time, so the dialog does not carry over choices from the previous
        ' print.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        do_calc()
        ' Both counters start at 1. PrintPage uses page count 1 to call pr_init, and it treats
        ' either counter at 0 as a finished job.
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = cur_name
        ' Print raises PrintPage once per page until that handler sets HasMorePages to False.
        PrintDocument1.Print()
    End Sub
    '---------------------------------------------------------------------
    '   メニュープレビュークリック時の処理 [mnuPreview_Click]
    '---------------------------------------------------------------------
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        ' The preview control renders PrintDocument1 through the same PrintPage handler, so the
        ' counters are reset first, just as for a real print.
        Dim f As New frmPreview
        do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        f.PrintPreviewControl1.Document = PrintDocument1
        Dim dr As DialogResult = f.ShowDialog()
        f.Dispose()
        ' Only an OK from the preview window leads on to printing. The print handler then shows
        ' its own dialog and resets the counters again.
        If dr <> DialogResult.OK Then Exit Sub
        Call mnuPrint_Click(sender, e)
    End Sub
    '---------------------------------------------------------------------
    '   メニュー データを選択して印刷クリック時の処理      [mnuDataPrint_Click]
    '---------------------------------------------------------------------
    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        Dim n As Integer
        ' job_flg is set to -1 before load_print_data. Afterwards, a value of 1 selects direct
        ' printing and anything else selects the preview.
        job_flg = -1  '1998.1.21
        n = load_print_data()
        If n > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                Call mnuPrint_Click(sender, e)
            Else
                Call mnuPreview_Click(sender, e)
            End If
        End If
        ' pr_some_data is 1 only while that print or preview runs, and is reset on every path,
        ' including when n is 0.
        pr_some_data = 0
    End Sub
    '---------------------------------------------------------------------
    '   メニュープレビュー設定クリック時の処理     [mnuPrnset_Click]
    '---------------------------------------------------------------------
    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub
    '-----------------------------------------------------------------------
    '   終了・メニュー終了クリック時の処理 [mnuEnd_Click]
    '-----------------------------------------------------------------------
    '   メニューエンドクリック時の処理
    '-----------------------------------------------------------------------
    Private Sub mnuClose_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles mnuClose.Click
        ' Only hides the window; mnuEnd closes the main form instead.
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles mnuEnd.Click
        Swall.frmMain.Close()

    End Sub

    '---------------------------------------------------------------------
    '   メニューひとつ前のデータを表示クリック時の処理      [mnuBefore_Click]
    '---------------------------------------------------------------------
    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub
    '-----------------------------------------------------------------------
    '   メニュー次のデータを表示クリック時の処理           [mnuNext_Click]
    '-----------------------------------------------------------------------
    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    '---------------------------------------------------------------------
    '  メニュー現在のデータを元に戻す クリック時の処理
    '---------------------------------------------------------------------
    Private Sub mnuReturn_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles mnuReturn.Click
        ' Nothing is written first, so this rereads the stored record and discards unsaved edits
        ' on screen. current does not change.
        If do_read(current) <= 0 Then Exit Sub
        show_dat()
        set_ctr()
        show_res()
    End Sub

    '---------------------------------------------------------------------
    '  メニュー現在のデータを削除 クリック時の処理
    '---------------------------------------------------------------------
    Private Sub mnuErase_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles mnuErase.Click

        ' With a single record no delete_data call is made. After confirmation by inf_100(3), the
        ' count and position are cleared and the window hides.
        If counter = 1 Then
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
            Exit Sub
        End If

        ' inf_100(6) must return 1 to go ahead. A failed delete_data leaves counter and current
        ' unchanged.
        If inf_100(6) <> 1 Then Exit Sub
        If delete_data(current) <= 0 Then Exit Sub
        counter = counter - 1
        ' Deleting the last record moves back one, for example current 5 of 5 gives counter 4 and
        ' current 4. Otherwise current now points to the record that followed the deleted one.
        If current > counter Then current = counter
        ' The undo handler is reused to read and show the record now at current.
        Call mnuReturn_Click(sender, e)
        set_stat()
        title_set()
    End Sub
    '-----------------------------------------------------------------------
    '   任意のデータを削除クリック時の処理     [mnuDelete_Click]
    '-----------------------------------------------------------------------
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1  '1998.1.21
        If load_delete() <= 0 Then Exit Sub
        ' load_delete leaves the new record count in job_flg. That count becomes counter, and the
        ' last record is shown.
        Project.counter = job_flg
        current = Project.counter
        If do_read(current) <= 0 Then Exit Sub
        show_dat()
        show_res()
        set_ctr()
        set_stat()
        title_set()
    End Sub
    '-----------------------------------------------------------------------
    '   データの並び換えクリック時の処理      [mnuSort_Click]
    '-----------------------------------------------------------------------
    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1  '1998.1.21
        If load_sort() <= 0 Then Exit Sub
        ' After sorting, the last record is opened, so the title list rebuilt by title_set matches
        ' the new order.
        current = Project.counter
        If do_read(current) <= 0 Then Exit Sub
        show_dat()
        show_res()
        set_ctr()
        set_stat()
        title_set()
    End Sub

    '---------------------------------------------------------------------
    '   メニューデータの追加クリック時の処理     [mnuAdd_Click]
    '---------------------------------------------------------------------
    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        ' Adding records is done in the main form, so this only brings that form forward.
        Swall.frmMain.Activate()
    End Sub
    '-----------------------------------------------------------------------
    '   メニュー計算・ボタン計算クリック時の処理 [mnuCalc_Click][btnCalc_Click]
    '-----------------------------------------------------------------------
    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuHiBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHiBar.Click
        load_mat3()
    End Sub

    '---------------------------------------------------------------------
    '   メニュー目次クリック時の処理      [mnuContents_Click]
    '---------------------------------------------------------------------
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' Help opens only when help_file is set; otherwise the menu does nothing.
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    '---------------------------------------------------------------------
    '   メニュー検索クリック時の処理      [mnuSearch_Click]
    '---------------------------------------------------------------------
    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If

    End Sub

    '---------------------------------------------------------------------
    '   ツールボタンクリック時の処理        [ToolBar1_onButtonClick]
    '---------------------------------------------------------------------
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        With ToolBar1
            ' The button position selects the action: 0 open, 1 save, 2 print, 3 preview. The
            ' toolbar event arguments are passed on as e.
            Select Case .Buttons.IndexOf(e.Button)
                Case 0
                    Call mnuOpen_Click(sender, e)
                Case 1
                    Call mnuSave_Click(sender, e)
                Case 2
                    Call mnuPrint_Click(sender, e)
                Case 3
                    Call mnuPreview_Click(sender, e)
            End Select
        End With

    End Sub

    '---------------------------------------------------------------------
    '   ツールボタンクリック時の処理        [ToolBar2_onButtonClick]
    '---------------------------------------------------------------------
    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

        With ToolBar2
            ' Position 0 adds, 1 shows the previous record and 2 shows the next, matching the
            ' buttons set_stat enables.
            Select Case .Buttons.IndexOf(e.Button)
                Case 0
                    Call mnuAdd_Click(sender, e)
                Case 1
                    Call mnuBefore_Click(sender, e)
                Case 2
                    Call mnuNext_Click(sender, e)
            End Select
        End With

    End Sub

    '---------------------------------------------------------------------
    '   コンボボックスドロップダウン時の処理        [cboTitle_DropDown]
    '---------------------------------------------------------------------
    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        '== 1999.3.11 ==
        cur_title = cboTitle.Text
    End Sub

    '-----------------------------------------------------------------------
    '   コンボボックスマウスホイール時の処理        [cboTtitle_MouseWheel]
    '-----------------------------------------------------------------------
    Private Sub cboTitle_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event handled stops the combo from changing record by scrolling.
        ' err_100(98, 0) is shown instead.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub
    '-----------------------------------------------------------------------
    '   コンボボックス選択変更時の処理        [cboTitle_SelectedIndexChanged]
    '-----------------------------------------------------------------------
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged

        Dim n As Integer
        ' Returns when the change comes from code that raised frm_act, such as show_dat or
        ' title_set.
        If frm_act = 1 Then Exit Sub

        ' Passing 1 makes get_val use the title kept in cur_title. By now cboTitle.Text already
        ' shows the newly picked record's title, which would otherwise overwrite the current
        ' record's title.
        get_val(1)
        ' If the save fails, the selection goes back to the open record, with frm_act raised so
        ' this handler does not run again.
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If

        ' The list is 0-based and records are 1-based, so the third entry (index 2) is record 3.
        n = Me.cboTitle.SelectedIndex + 1
        ' Here the selection is set back without raising frm_act, so the handler runs once more
        ' for the old index, saving and rereading the open record.
        If do_read(n) <= 0 Then
            Me.cboTitle.SelectedIndex = current - 1
            Exit Sub
        End If
        ' current is updated only after a successful read, so set_stat and later saves target the
        ' record now shown.
        current = n
        show_dat()
        set_ctr()
        show_res()
        set_stat()

    End Sub

    '-----------------------------------------------------------------------
    '   鉄筋材料ラベルのリンク処理  [LinkBarMat_LinkClicked]
    '-----------------------------------------------------------------------
    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked

        load_mat1(kei_mat)

    End Sub

    '-----------------------------------------------------------------------
    '   ボタンクリック時の処理 [btnCalc_Click]
    '-----------------------------------------------------------------------
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Call mnuCalc_Click(sender, e)
    End Sub

    Private Sub ChkDelta_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkDelta.CheckedChanged
        ' Refreshes which inputs are enabled whenever the checkbox changes, including when
        ' show_dat sets it from a record.
        set_ctr()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Either counter at 0 means the job has stopped, so no more drawing is done.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then
            ' The first page sets up the layout from the page size. If pr_xn or pr_yn comes back
            ' as 0, the job ends without drawing.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' swall_180 draws one page and returns a count; 0 means nothing remains and the job ends.
        pr_data_count = swall_180(e.Graphics)

        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            ' The page counter and max_page advance only when more pages follow, and HasMorePages
            ' asks for the next PrintPage call.
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub
End Class
