' Edits a set of numbered records one at a time, with one record held in the shared datf, dati,
' title and kei_mat values and shown in the form's controls. get_val copies controls into those
' values and do_write hands them to BeamF.beam_170 for record current. do_read loads record n
' through BeamF.beam_ref, and show_dat, set_ctr and show_res then repaint inputs, enabled states
' and results. Navigation and title switching always write the shown record before reading
' another, so current (1-based) and counter must stay in step with cboTitle's 0-based items.
' frm_act = 1 marks programmatic control updates so that change handlers skip their work.
Option Strict Off
Option Explicit On

Imports C1.C1Pdf
Imports System.Drawing.Printing

Partial Public Class frmBeamF0
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the inputs and writes the current record, refreshing the results only when the write
    ''' returns a positive value. Returns 1 on success and 0 otherwise; the PDF, print and preview
    ''' handlers ignore this value.
    ''' </summary>
    Private Function do_calc() As Integer
        '   計算処理

        Call get_val()                          '値の取り込み

        If do_write(current) > 0 Then          '計算実行
            show_res()                          '結果表示
            ' A nonzero t_count makes New, Open, Open ZIP and Import XML ask inf_100(10) before
            ' discarding data; only mnuNew sets it back to 0.
            t_count += 1
            do_calc = 1
        Else
            do_calc = 0
        End If

    End Function

    ''' <summary>
    ''' Loads record n into the shared arrays and title. Most callers treat only a positive return
    ''' as success before repainting the form.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        '   データファイル読込

        do_read = BeamF.beam_ref(datf, dati, resf, resi, title, kei_mat, n)

    End Function

    ''' <summary>
    ''' Passes the shared arrays for record n to beam_170 with a final argument of 0. A result of
    ''' zero or less makes navigation, title switching and do_calc stop without changing the shown
    ''' record.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        '   データファイル出力

        do_write = BeamF.beam_170(datf, dati, resf, resi, title, kei_mat, n, 0)

    End Function

    ''' <summary>
    ''' With nStat = 1 the title comes from cur_title instead of the combo. By the time a new item
    ''' has been picked, cboTitle.Text already shows the new item's title, and using it would rename
    ''' the record being left.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        '   計算値の取り込み nStat=0:入力タイトル =1:退避タイトル

        datf(0) = str_to_float(txtDatf0.Text)
        datf(1) = str_to_float(txtDatf1.Text)
        datf(2) = str_to_float(txtDatf2.Text)
        datf(3) = str_to_float(txtDatf3.Text)
        datf(4) = str_to_float(txtDatf4.Text)
        datf(5) = str_to_float(txtDatf5.Text)
        datf(6) = str_to_float(txtDatf6.Text)
        ' datf(7) and datf(8) are not read from any control, so they keep whatever the last read
        ' or calculation left in them.
        datf(9) = str_to_float(txtDatf9.Text)
        ' The Fc value is parsed from the combo's displayed text rather than its index, so a shown
        ' "24" is stored as the number 24.
        datf(10) = str_to_float(cboFc.Text)
        datf(11) = str_to_float(txtDatf11.Text)

        ' CInt rounds a fractional Value to the nearest integer, with halves going to even, so 2.5
        ' becomes 2 and 3.5 becomes 4.
        dati(0) = CInt(txtDati0.Value)
        dati(1) = CInt(txtDati1.Value)
        dati(2) = CInt(txtDati2.Value)
        dati(3) = CInt(txtDati3.Value)
        dati(4) = CInt(txtDati4.Value)
        dati(5) = CInt(txtDati5.Value)
        dati(6) = CInt(txtDati6.Value)
        dati(7) = CInt(txtDati7.Value)
        dati(8) = CInt(txtDati8.Value)
        dati(9) = CInt(txtDati9.Value)
        dati(10) = CInt(txtDati10.Value)
        dati(11) = CInt(txtDati11.Value)

        ' dati(12) and dati(14) are not set from the form and keep their loaded values.
        dati(13) = bool_to_int(chkLd1.Checked)

        dati(15) = bool_to_int(chkGamma.Checked)

        ' Bar sizes are stored as list positions. For cboBar2, position 11 is the extra
        ' high-strength entry added in Load, and -1 means nothing is selected.
        dati(16) = cboBar1.SelectedIndex
        dati(17) = cboBar2.SelectedIndex

        dati(18) = bool_to_int(chkMethod0.Checked)          '計算方法 2012/11/20
        dati(19) = bool_to_int(chkMethod1.Checked)          '計算方法 2012/11/20

        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        ' frm_act = 1 stops the item replacement below from running
        ' cboTitle_SelectedIndexChanged's save-and-switch logic.
        frm_act = 1
        ' Any exception from the item update is discarded. For example, when current is 0,
        ' Items(-1) is out of range and the title is simply not reflected in the list.
        Try

            cboTitle.Items(current - 1) = title
        Catch ex As Exception

        End Try
        frm_act = 0

    End Sub

    ''' <summary>
    ''' Enables inputs to match the check boxes. It runs after show_dat and from the CheckedChanged
    ''' handlers, but only when frm_act is 0, so loading a record does not toggle controls halfway
    ''' through.
    ''' </summary>
    Private Sub set_ctr()
        '   入力制御(on/off)

        Dim mod0 As Boolean
        Dim mod1 As Boolean
        Dim ld1 As Boolean

        mod0 = chkMethod0.Checked
        txtDatf2.Enabled = mod0                         '長期荷重
        txtDatf3.Enabled = mod0
        txtDatf4.Enabled = mod0
        lblDatf2.Enabled = mod0
        lblDatf3.Enabled = mod0
        lblDatf4.Enabled = mod0

        mod1 = chkMethod1.Checked
        txtDatf11.Enabled = mod1                        '補正
        lblDatf11.Enabled = mod1

        ld1 = chkLd1.Checked
        ' Checking chkLd1 disables the datf(6) field, which is the reverse of how the method boxes
        ' work.
        txtDatf6.Enabled = Not ld1
        lblDatf6.Enabled = Not ld1

    End Sub

    ''' <summary>
    ''' Shows the position as "current / counter" (for example "3 / 5") and enables Previous and
    ''' Next everywhere first. It then disables each one at its end. With a single record both
    ''' become disabled.
    ''' </summary>
    Private Sub set_stat()
        '   Menu項目のCTR

        lblCount.Text = CStr(current) & " / " & CStr(counter)

        ' ToolBar2 button indices 1 and 2 must match the Previous and Next cases in
        ' ToolBar2_ButtonClick.
        ToolBar2.Buttons(1).Enabled = True                       'ボタン ﾕ[前へ]
        ToolBar2.Buttons(2).Enabled = True                       'ボタン ﾕ[次へ]
        mnuBefore.Enabled = True
        mnuNext.Enabled = True

        If current = 1 Then                                     '先頭
            ToolBar2.Buttons(1).Enabled = False                  'ボタン ﾕ[前へ]
            mnuBefore.Enabled = False
        End If

        If current = counter Then                               '末尾
            ToolBar2.Buttons(2).Enabled = False                  'ボタン ﾕ[次へ]
            mnuNext.Enabled = False
        End If

        Me.Text = frm_caption()

    End Sub

    ''' <summary>
    ''' Saves the shown record, then loads the one before it. The lower bound is not checked here;
    ''' it relies on set_stat disabling Previous at record 1.
    ''' </summary>
    Private Sub show_before()
        '   データ表示:前へ

        get_val(0)

        '計算、データを出力してから表示
        If do_write(current) > 0 Then
            If do_read(current - 1) > 0 Then

                show_dat()
                set_ctr()
                show_res()

                ' current changes only after both the write and the read succeed. A failed read
                ' leaves the form on the old record, which has already been written.
                current = current - 1

                set_stat()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of show_before moving forward. The upper bound relies on set_stat disabling Next when
    ''' current equals counter.
    ''' </summary>
    Private Sub show_next()
        '   データ表示:次へ

        get_val(0)

        '計算、データを出力してから表示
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
    ''' Copies the shared arrays into the controls with frm_act = 1, so neither the check box
    ''' handlers nor the title combo handler react to these assignments. Callers run set_ctr
    ''' afterwards themselves.
    ''' </summary>
    Private Sub show_dat()
        '   データ表示

        frm_act = 1                                     '入力表示のため

        txtDatf0.Text = float_to_str(datf(0), 0)
        txtDatf1.Text = float_to_str(datf(1), 0)
        txtDatf2.Text = float_to_str(datf(2), 0)
        txtDatf3.Text = float_to_str(datf(3), 0)
        txtDatf4.Text = float_to_str(datf(4), 0)
        txtDatf5.Text = float_to_str(datf(5), 0)
        txtDatf6.Text = float_to_str(datf(6), 0)
        txtDatf9.Text = float_to_str(datf(9), 0)
        cboFc.Text = float_to_str(datf(10), 0)
        txtDatf11.Text = float_to_str(datf(11), 0)

        txtDati0.Value = dati(0)
        txtDati1.Value = dati(1)
        txtDati2.Value = dati(2)
        txtDati3.Value = dati(3)
        txtDati4.Value = dati(4)
        txtDati5.Value = dati(5)
        txtDati6.Value = dati(6)
        txtDati7.Value = dati(7)
        txtDati8.Value = dati(8)
        txtDati9.Value = dati(9)
        txtDati10.Value = dati(10)
        txtDati11.Value = dati(11)

        ' Assigning a SelectedIndex outside the list raises ArgumentOutOfRangeException, so
        ' dati(16) must be -1 to 10 and dati(17) must be -1 to 11.
        cboBar1.SelectedIndex = dati(16)
        cboBar2.SelectedIndex = dati(17)

        chkLd1.Checked = int_to_bool(dati(13))

        chkGamma.Checked = int_to_bool(dati(15))

        chkMethod0.Checked = int_to_bool(dati(18))          '計算方法 2012/11/20
        chkMethod1.Checked = int_to_bool(dati(19))          '計算方法 2012/11/20

        ' cur_title is updated together with the combo so that a later get_val(1) restores this
        ' record's title.
        cboTitle.Text = title                           'タイトル（cboTitle）
        cur_title = title

        frm_act = 0


    End Sub

    ''' <summary>
    ''' Gets the display text from m_dsp and colours each result label from the flags that beam_dsp
    ''' sets. The sd array has MAX_RESF + 1 entries because VB array bounds are inclusive.
    ''' </summary>
    Private Sub show_res()
        '   結果表示

        Dim sd(MAX_RESF) As Integer
        ' beam_dsp fills sd for the 24 result slots; a nonzero entry shows that result in
        ' red.
        beam_dsp(dati, resf, resi, sd, MAX_RESF)

        ' lblResf is filled only for indices 0 to 23 in the Load handler, so this loop needs
        ' MAX_RESF to be at most 23.
        For i As Integer = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            If sd(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the title list by reading each record's title from the work file FilWrk. The text
    ''' typed in the box is kept and put back after the rebuild. frm_act = 1 keeps the clear and add
    ''' calls from triggering a record switch.
    ''' </summary>
    Private Sub title_set()
        '   タイトルファイルセット  cboTitle

        Dim s As String
        Dim i As Integer
        Dim ch_lc As String

        frm_act = 1

        'add2
        ch_lc = cboTitle.Text           '文字保存

        'アイテムのクリア
        cboTitle.Items.Clear()
        ' File number 1 is opened for binary read and must be closed by FileClose before it can be
        ' used again.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            ' Record i's title is read at byte position (i - 1) * datsize + 1. For example, with
            ' datsize 100, record 3 starts at byte 201.
            title_fil(s, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(s)
        Next
        FileClose(1)

        cboTitle.Text = ch_lc           'add2　保存文字セット

        frm_act = 0

    End Sub

    ''' <summary>
    ''' Prepares dialogs, the result label array, tooltips and list contents, and blanks the inputs.
    ''' load0 is set to 1 here and is not cleared in this form.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        load0 = 1           'フォームロード中F

        Me.Text = frm_caption()

        '   初期表示位置
        Me.Left = cur_left
        ' The form opens at the stored left position and 30 pixels below the stored top.
        Me.Top = cur_top + 30

        'red 2014/08/18
        '   ダイアログボックスの初期表示パス
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir

        '   ダイアログボックスの初期ファイル名、フィルターの設定
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1

        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1

        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1

        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        '   タスクバー
        Me.ShowInTaskbar = bTaskBar                 'タスクバーピン止め

        ' Building the lblResf array lets show_res address the 24 result labels by index.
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


        Dim ii As Integer
        ' Results stay blank until the first record is shown.
        For ii = 0 To 23
            lblResf(ii).Text = ""
        Next

        '--------add0

        ToolTip1.SetToolTip(lblDatf0, "梁の幅")
        ToolTip1.SetToolTip(lblDatf1, "梁のせい")

        '建築基準法施行令第82条より抜粋

        ToolTip1.SetToolTip(lblDatf2, "長期の曲げ")
        ToolTip1.SetToolTip(lblDatf4, "地震時の曲げ")
        '--------add1

        '計算条件入力

        '鉄筋径
        For ii = 0 To 10
            ' The 11 entries from bar_d_c at positions 0 to 10 go into both bar lists, so their
            ' indices match between the two.
            cboBar1.Items.Add(bar_d_c(ii))
            cboBar2.Items.Add(bar_d_c(ii))                  '2014/08/18
        Next

        ' Only cboBar2 gets this twelfth entry at index 11, and cboBar2_SelectedIndexChanged
        ' refuses it while hi_bar is 0.
        cboBar2.Items.Add("高強度")                         '2014/08/18

        'コンクリート設計基準強度cboFc

        cboFc.Items.Clear()

        ' These are the offered Fc values, with 21 selected by default below.
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")

        cboFc.Text = "21"

        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = System.Windows.Forms.Shortcut.CtrlF

        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = ""
        txtDatf6.Text = ""
        ' Fields 9 and 11 start at 40 and 1; the others start empty.
        txtDatf9.Text = "40"
        txtDatf11.Text = "1"

    End Sub

    ''' <summary>
    ''' Runs its body only while mode is not 1, then sets mode to 1. When current is 0 it jumps to
    ''' the last record, or closes the form if nothing can be read.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        '（画面表示）　コントロール Activate＞フォーム Activate の順でイベントが起こります。

        If mode = 1 Then Exit Sub

        mode = 1                    'データ入力（frmUpdate）
        Me.Text = frm_caption()

        If current = 0 Then         '初期データ設定（current==0）

            current = counter                       '最初→最後
            If do_read(current) > 0 Then
                show_dat()
                set_ctr()
                show_res()
            Else
                ' Close raises the Closing handler, which cancels the close and only hides the
                ' form, so this instance remains in use.
                Me.Close()                          'データ無し
            End If

        End If


        ' These two calls also run after the Close above, so the status label and title list are
        ' still refreshed.
        set_stat()                                  '編集状態制御

        Call title_set()            '07.03.06

    End Sub

    ''' <summary>
    ''' Always cancels the close and hides the form instead, so its fields and controls survive.
    ''' Ending the application goes through frmMain.Close in mnuEnd_Click.
    ''' </summary>
    Private Sub frmUpdate_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        '（終　　了）　
        eventArgs.Cancel = True             '下の方を 2行コメントにすると、画面が表示されなくなる。     '2012/03/11

        Me.Visible = False  'フォーム非表示

    End Sub

    ''' <summary>
    ''' After confirming that unsaved changes may be lost, clears the record count, position and
    ''' file identity, then hides the form.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        '	新規プロジェクト

        If t_count > 0 Then                             '変更判定
            If inf_100(10) = 0 Then Exit Sub            '中止
            t_count = 0
        End If

        counter = 0                                     'データ無し
        current = 0                                     '現在データ位置無し
        cur_name = ""                                   'ファイル名クリア
        cur_path = ""                                   'パスクリア
        Me.Visible = False                              'フォーム非表示

    End Sub

    ''' <summary>
    ''' Asks before discarding changes, then reads the chosen file. On success it records the path,
    ''' name and folder, rebuilds the title list and shows the last record. If read_data fails,
    ''' nothing on the form changes.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        '	開く

        If t_count > 0 Then                             '変更判定
            If inf_100(10) = 0 Then Exit Sub            '中止
        End If

        '   ダイアログボックスの初期ファイル名、フィルターの設定
        OpenFileDialog1.InitialDirectory = cur_dir              '前回のPath
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            If read_data(OpenFileDialog1.FileName, 0) > 0 Then                      '読込
                cur_path = OpenFileDialog1.FileName                                 'アクティブファイル保持
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)     'アクティブファイル保持（拡張子なし）

                cur_dir = System.IO.Path.GetDirectoryName(cur_path)                 'red 2014/08/18
                Call put_recent_file()              'red 2014/08/18

                Me.Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name                   'フォーム名表示（追加行）

                Call title_set()

                current = counter
                ' Unlike the other callers, this tests do_read's result as a Boolean, so any
                ' nonzero value is treated as success.
                If do_read(current) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' mode_old is 1 only when the sender's Text matches this exact caption, which is read
    ''' late-bound under Option Strict Off. Renaming that menu item, or calling this handler from
    ''' elsewhere, gives a normal save.
    ''' </summary>
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        '	名前を付けて保存

        Dim mode_old As Integer = 0
        If eventSender.text = "旧版の形式で保存(&L)..." Then mode_old = 1

        get_val(0)                                  '現在の入力をデータに
        ' The current edits are written to the record store before the dialog opens, so they stay
        ' written even if the dialog is cancelled.
        Call do_write(current)                      '計算、データに書き込み

        '   ダイアログボックスの初期ファイル名、フィルターの設定
        SaveFileDialog1.InitialDirectory = cur_dir              '前回のPath
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' beam_old_file is called with 1 before the write and 2 after it, which brackets the
            ' old-format save.
            If mode_old = 1 Then Call beam_old_file(1)  '2012/09/14
            Call write_data(SaveFileDialog1.FileName, mode_old, 2)    'データの書き込み
            cur_path = SaveFileDialog1.FileName                                 'アクティブファイル名（パス付）の保持

            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)     'アクティブファイル名の保持（拡張子なし）

            cur_dir = System.IO.Path.GetDirectoryName(cur_path)                 'red 2014/08/18
            Call put_recent_file()              'red 2014/08/18

            If mode_old = 1 Then Call beam_old_file(2)  '2012/09/14
            Me.Text = frm_caption()
        End If

    End Sub

    ''' <summary>
    ''' Without a file name this falls back to Save As. Otherwise it writes the edits and chooses
    ''' between a plain file write and a ZIP overwrite, based on whether QueryZip reports cur_path
    ''' as a ZIP.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        '	上書き保存

        Dim sZipCur As Boolean

        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)   '名前を付けて保存
            Exit Sub
        End If

        get_val(0)                                  '現在の入力をデータに
        Call do_write(current)                      '計算、データに書き込み
        Dim fname As String = cur_path

        Dim min_Mode As Integer = 0
        sZipCur = QueryZip(fname)

        If Not sZipCur Then

            write_data(cur_path, 0, 2)               'ファイルへ書き込み（通常のファイル操作)

        Else

            ' For a ZIP, the data goes to FilTmp first and frmWriteZip then overwrites the archive
            ' at cur_path.
            write_data(FilTmp, min_Mode, 2)               '作業用へ書き込み

            Dim frm As New frmWriteZip

            Call frm.OverwriteZipFile(cur_path, cur_name)

            frm.Dispose()        'フォームの廃棄

        End If

    End Sub

    ''' <summary>
    ''' frmReadZip is used to choose the archive, and nStat &gt; 0 means a file is ready in FilTmp.
    ''' cur_path becomes the archive path, while cur_name comes from the inner file name.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
        'ZIPファイルを開く

        If t_count > 0 Then                             '変更判定
            If inf_100(10) = 0 Then Exit Sub            '中止
        End If

        Dim frm As New frmReadZip

        Call frm.OpenZipFile()

        If frm.nStat > 0 Then

            If read_data(FilTmp, 0) > 0 Then                      '読込
                cur_path = frm.strZip                                 'アクティブファイル保持
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frm.strFile)     'アクティブファイル保持（拡張子なし）

                cur_dir = System.IO.Path.GetDirectoryName(cur_path)                 'red 2014/08/18
                Call put_recent_file()              'red 2014/08/18

                Me.Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name                   'フォーム名表示（追加行）
                Call title_set()

                current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If

            ' FilTmp is deleted whenever nStat was positive, whether or not read_data succeeded.
            System.IO.File.Delete(FilTmp)

        End If

        frm.Dispose()        'フォームの廃棄

    End Sub


    ''' <summary>
    ''' Writes the current edits to FilTmp and lets frmWriteZip save them. The path and name are
    ''' recorded only when nStat reports success.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
        'ZIPファイルに保存

        get_val(0)
        Call do_write(current)                     '計算、データに書き込み
        write_data(FilTmp, 0, 2)

        Dim frm As New frmWriteZip

        Call frm.SaveZipFile()

        If frm.nStat > 0 Then
            cur_path = frm.strZip                                 'アクティブファイル保持
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frm.strFile)     'アクティブファイル保持（拡張子なし）

            cur_dir = System.IO.Path.GetDirectoryName(cur_path)                 'red 2014/08/18
            Call put_recent_file()              'red 2014/08/18

            Me.Text = frm_caption()
        End If

        frm.Dispose()        'フォームの廃棄

    End Sub


    ''' <summary>
    ''' Exporting is refused with message 12 when there are no records, and beam_190 runs only if
    ''' load_exp_xml returns a positive value.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click

        If counter = 0 Then                             'データ無し
            err_100(12, 0)
            Exit Sub
        End If

        If load_exp_xml() > 0 Then
            Call beam_190(datf, dati, resf, resi, title, kei_mat)       'XML出力(exp)
        End If

    End Sub

    ''' <summary>
    ''' beam_200 returns the number of imported records. A positive count replaces counter, and the
    ''' last record is then shown.
    ''' </summary>
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click

        Dim i As Integer

        If t_count > 0 Then                             '変更判定
            If inf_100(10) = 0 Then Exit Sub            '中止
        End If

        'red 2014/08/18
        'XML File 選択処理##############################################
        '   ダイアログボックスの初期ファイル名、フィルターの設定
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            XmlFileName = OpenFileDialog2.FileName

            i = beam_200(datf, dati, resf, resi, title, kei_mat)

            If i > 0 Then

                counter = i
                ' cur_name is cleared so that the next Save falls through to Save As instead of
                ' overwriting the previous file.
                cur_name = ""
                Me.Text = frm_caption()

                Call title_set()

                current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Blocked in trial mode. The chosen path is kept in PdfFileName, which also sets the starting
    ''' folder next time. The record is recalculated before beam_pdf runs, even if that calculation
    ''' fails.
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
        '   PDFファイルの作成

        If bTrial Then
            err_100(99, 1)     '試用版制限メッセージ
            Exit Sub
        End If

        'red 2014/08/18
        'PDF File 選択処理#########################################################################
        '   ダイアログボックスの初期ファイル名、フィルターの設定
        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            PdfFileName = SaveFileDialog2.FileName

            do_calc()
            Call beam_pdf()

        End If

    End Sub

    ''' <summary>
    ''' Blocked in trial mode. The printer settings start fresh on every call. Both page counters
    ''' are set to 1 because PrintPage treats 0 as finished.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        '   印刷

        If bTrial Then
            err_100(99, 1)     '試用版制限メッセージ
            Exit Sub
        End If

        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()

        Dim ret As DialogResult = PrintDialog1.ShowDialog()   'ダイアログボックスを表示する
        If ret <> System.Windows.Forms.DialogResult.OK Then     'ボタンは何が選択されたか調べる
            Return                                      '「キャンセル」が選択された場合
        End If

        '計算
        do_calc()

        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings

        PrintDocument1.DocumentName = cur_name              'プリントマネージャに登録される名字の設定

        '印刷開始
        PrintDocument1.Print()


    End Sub

    ''' <summary>
    ''' Recalculates and resets the page counters before handing PrintDocument1 to the modal
    ''' preview. Choosing OK there prints through mnuPrint_Click, which shows the printer dialog and
    ''' calculates again.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click

        '   印刷プレビュー

        Dim frm As New frmPreview

        '計算
        do_calc()
        pr_page_count = 1
        pr_data_count = 1

        'red 2012/03/10
        PrintDocument1.DocumentName = cur_name                  'プリントマネージャに登録される名字の設定

        'ページ設定
        frm.PrintPreviewControl1.Document = Me.PrintDocument1

        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
        End If
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' load_print_data may change job_flg: a value of 1 prints directly, and anything else
    ''' previews. pr_some_data stays 1 only while that modal print or preview runs, then returns to
    ''' 0.
    ''' </summary>
    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
        '   データシート印刷

        job_flg = -1            '全データを対象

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
        '   印刷スタイル

        load_prn_style()

    End Sub

    Private Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
        '   閉じる
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        '   終了
        frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBefore.Click
        '   前のデータを表示
        show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNext.Click
        '   次のデータを表示

        show_next()

    End Sub

    ''' <summary>
    ''' Reloads the stored record and repaints, discarding any control edits that have not been
    ''' written.
    ''' </summary>
    Private Sub mnuReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReturn.Click
        '   元に戻す

        If do_read(current) > 0 Then
            show_dat()
            set_ctr()
            show_res()
        End If

    End Sub

    ''' <summary>
    ''' With one record, confirming with inf_100(3) empties the set and hides the form. Otherwise,
    ''' once inf_100(6) is confirmed and delete_data succeeds, counter drops by one and the record
    ''' now at current is shown.
    ''' </summary>
    Private Sub mnuErase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuErase.Click
        '   ﾃﾞｰﾀ消去

        If counter = 1 Then                       'データが1件＝項目の全てを消す

            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If

        Else

            If inf_100(6) = 1 Then
                If delete_data(current) <= 0 Then Exit Sub
                counter = counter - 1                     'データ数を減ずる

                ' When the last record was deleted, current is pulled back. For example, with 5
                ' records and current 5, both become 4.
                If current > counter Then current = counter '--- 2004.09.28 末尾にデータの時
                mnuReturn_Click(eventSender, eventArgs)    'データを元に戻す
                set_stat()
                Call title_set()                            '削除後 タイトルセット
            End If

        End If

    End Sub


    ''' <summary>
    ''' load_delete returns a positive value on success and leaves the new record count in job_flg,
    ''' which becomes counter; the last record is then shown.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        '   ﾃﾞｰﾀ削除add0

        job_flg = -1            '全データを対象

        If load_delete() > 0 Then               'red 0715
            counter = job_flg               'データカウンターセット

            ' タイトルの再表示
            current = counter

            If do_read(current) > 0 Then
                show_dat()
                show_res()
                set_ctr()
                set_stat()
                Call title_set()            '2007.10.02
            End If

        End If

    End Sub


    ''' <summary>
    ''' Sorting keeps counter and shows the last record, and rebuilds the title list because the
    ''' titles may have moved.
    ''' </summary>
    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
        '   並べ換え

        job_flg = -1            '全データを対象

        If load_sort() > 0 Then               'red 0715
            ' タイトルの再表示
            current = counter

            If do_read(current) > 0 Then

                show_dat()
                show_res()
                set_ctr()
                set_stat()
                Call title_set()            '2007.10.02

            End If

        End If
    End Sub

    ''' <summary>
    ''' Adding data is done on frmMain, so this only brings that form forward.
    ''' </summary>
    Private Sub mnuAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdd.Click
        '   データの追加

        frmMain.Activate()                          'フォームの取り出し  frmDsp -> frmMain

    End Sub

    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        '   計算実行

        do_calc()

    End Sub

    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
        ' アプリケーションヘルプの起動

        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.TableOfContents)
        End If


    End Sub

    Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
        ' アプリケーションヘルプの起動

        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.KeywordIndex)
        End If
    End Sub

    ''' <summary>
    ''' The button order of ToolBar1 must match these cases: Open, Save, Print, Preview.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        Select Case ToolBar1.Buttons.IndexOf(eventArgs.Button)
            Case 0  '開く
                mnuOpen_Click(eventSender, eventArgs)
            Case 1  '上書き保存
                mnuSave_Click(eventSender, eventArgs)
            Case 2  '印刷
                mnuPrint_Click(eventSender, eventArgs)
            Case 3  '印刷プレビュー
                mnuPreview_Click(eventSender, eventArgs)
        End Select

    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

        Select Case ToolBar2.Buttons.IndexOf(eventArgs.Button)
            Case 0  'データの追加
                mnuAdd_Click(eventSender, eventArgs)
            Case 1  '前のデータを表示
                mnuBefore_Click(eventSender, eventArgs)
            Case 2  '次のデータを表示
                mnuNext_Click(eventSender, eventArgs)
        End Select

    End Sub


    ''' <summary>
    ''' Saves the title before the user picks another item, for get_val(1) to restore.
    ''' </summary>
    Private Sub cboTitle_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.DropDown

        'タイトル文字列の退避

        cur_title = cboTitle.Text

    End Sub

    ''' <summary>
    ''' Marking the wheel event as handled stops the wheel from changing the selection, and
    ''' therefore the record; message 98 is shown instead.
    ''' </summary>
    Private Sub cboTitle_MouseWheel(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        If TypeOf eventArgs Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(eventArgs, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        '   MouseWheel
        Call err_100(98, 0)
    End Sub

    ''' <summary>
    ''' Switches records from the title list. It saves the shown record under its saved title, then
    ''' loads the picked one. If the save fails, the old selection is restored with frm_act set, so
    ''' this handler does not run again.
    ''' </summary>
    Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged

        Dim xx As Integer

        If frm_act = 1 Then Exit Sub

        '現データ退避（現データのタイトルは廃棄、データのチェックは行わない）
        get_val(1)
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If

        ' List items are 0-based while records are 1-based, so the third item (index 2) is record
        ' 3.
        xx = cboTitle.SelectedIndex + 1       'アイテムのintex順が０から

        '切り替え後の読み込み
        If do_read(xx) > 0 Then
            'カレントのセット
            current = xx
            show_dat()
            set_ctr()
            show_res()
            Call set_stat()
        Else
            ' This reassignment is made without setting frm_act, so the event fires again and runs
            ' this handler for the old index.
            cboTitle.SelectedIndex = current - 1                 '選択位置
        End If

    End Sub

    Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
        ' 計算実行
        mnuCalc_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' Opens the material strength display with the current kei_mat.
    ''' </summary>
    Private Sub LinkBarMat_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        ' 材料強度表示

        load_mat1(kei_mat)

    End Sub

    Private Sub chkLd1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLd1.CheckedChanged
        ' 入力制御

        If frm_act = 0 Then set_ctr()

    End Sub

    ''' <summary>
    ''' Prints one page per event. On the first page, pr_init measures the page, and an unusable
    ''' area (pr_xn or pr_yn of 0) ends the job. beam_180 draws the page and returns 0 when nothing
    ''' remains. max_page is not reset in this form.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '　　印刷

        Dim rect As Rectangle

        ' A page request after printing has finished or been stopped draws nothing.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub        '最終ページ

        If pr_page_count = 1 Then           'ページカウンタ=1(１頁）

            Dim g As Graphics = e.Graphics
            rect = e.PageBounds
            Call pr_init(g, rect.Width, e.PageBounds.Height, 0)           '印刷初期解析

            If pr_xn = 0 Or pr_yn = 0 Then                              '×印刷可能エリア
                pr_page_count = 0                                       '印刷中止
                pr_data_count = 0

                e.HasMorePages = False
                Exit Sub
            End If

        End If

        pr_data_count = beam_180(e.Graphics)                            '印刷処理

        If pr_data_count = 0 Then                                       '全データ印刷終了
            pr_page_count = 0                                           '印刷中止
            e.HasMorePages = False
        Else                                                            '継続中

            pr_page_count = pr_page_count + 1                           '頁加算
            max_page = max_page + 1

            e.HasMorePages = True

        End If


    End Sub


    Private Sub mnuHiBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHiBar.Click
        ' 高強度鉄筋入力

        load_mat3()

    End Sub

    Private Sub cboBar2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBar2.SelectedIndexChanged
        'red 2014/08/18

        If cboBar2.SelectedIndex > 10 And hi_bar = 0 Then
            err_100(70, 0)
            cboBar2.SelectedIndex = 0
        End If

    End Sub


    ''' <summary>
    ''' Changing a method box re-enables its inputs unless show_dat is filling the form.
    ''' </summary>
    Private Sub chkMethod0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMethod0.CheckedChanged

        If frm_act = 0 Then set_ctr()

    End Sub

    Private Sub chkMethod1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMethod1.CheckedChanged

        If frm_act = 0 Then set_ctr()

    End Sub

End Class
