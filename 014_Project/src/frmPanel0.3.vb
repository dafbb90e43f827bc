' Edits a numbered list of panel data records, showing one record at a time as "current of
' counter", and handles file, ZIP, XML, print, PDF and navigation commands for it. Values move
' between the controls and the shared arrays datf, dati, resf, title and kei_mat through get_val
' and show_dat. Records move between those arrays and storage through do_write (panel_170) and
' do_read (panel_ref). Moving to another record follows a fixed order: get_val, write the current
' record, read the target record, then show_dat, set_ctr, show_res, and only then change current
' and call set_stat. The flag frm_act is set while code itself fills cboTitle, so
' cboTitle_SelectedIndexChanged ignores those changes. Closing the form only hides it, so its
' state stays for the next activation.
Partial Public Class frmPanel0
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------
    '　計算を行う
    '-------------------------------------------------------------------------------
    Private Function do_calc() As Integer

        ' Copies the on-screen values into the shared arrays first, so the record that is written
        ' and the results that are shown match what the user typed.
        get_val()

        ' Returns 1 only when writing the current record succeeds. On success the results are
        ' redrawn and t_count grows, and a nonzero t_count makes New, Open, Open ZIP and Import
        ' XML ask inf_100(10) before replacing the data. The menu, PDF, print and preview callers
        ' do not look at the return value.
        If do_write(current) > 0 Then
            show_res()
            t_count = t_count + 1
            do_calc = 1
        Else
            do_calc = 0
        End If
    End Function

    '-------------------------------------------------------------------------------
    '　データの読込
    '-------------------------------------------------------------------------------
    Private Function do_read(ByVal n As Integer) As Integer
        ' Reads record n (1-based) through the shared arrays. Every caller treats a result above
        ' zero as success and only then redraws the form from datf, dati, resf, title and kei_mat.
        do_read = panel_ref(datf, dati, resf, title, kei_mat, n)
    End Function

    '-------------------------------------------------------------------------------
    '　データの書込
    '-------------------------------------------------------------------------------
    Private Function do_write(ByVal n As Integer) As Integer
        ' Writes the shared arrays to record n, with a fixed trailing 0. A result above zero means
        ' success, and every navigation path writes the current record before it reads another
        ' one.
        do_write = panel_170(datf, dati, resf, title, kei_mat, n, 0)
    End Function

    '-------------------------------------------------------------------------------
    '　値を取得
    '-------------------------------------------------------------------------------
    Private Sub get_val(Optional ByVal nStat As Integer = 0)

        ' The text boxes do not map one-to-one onto datf. Boxes 0 to 7 go to indices 0 to 7, but
        ' boxes 8 to 14 go to 9, 10, 13, 15, 17, 19 and 22. The indices 8, 11, 12, 14, 16, 18, 20
        ' and 21 are never set here, so they keep whatever the last read left in them. show_dat
        ' uses the same mapping in reverse, so the two methods must change together.
        datf(0) = str_to_float(txtDatf0.Text)
        datf(1) = str_to_float(txtDatf1.Text)
        datf(2) = str_to_float(txtDatf2.Text)
        datf(3) = str_to_float(txtDatf3.Text)
        datf(4) = str_to_float(txtDatf4.Text)
        datf(5) = str_to_float(txtDatf5.Text)
        datf(6) = str_to_float(txtDatf6.Text)
        datf(7) = str_to_float(txtDatf7.Text)
        datf(9) = str_to_float(txtDatf8.Text)
        datf(10) = str_to_float(txtDatf9.Text)
        datf(13) = str_to_float(txtDatf10.Text)
        datf(15) = str_to_float(txtDatf11.Text)
        datf(17) = str_to_float(txtDatf12.Text)
        datf(19) = str_to_float(txtDatf13.Text)
        datf(22) = str_to_float(txtDatf14.Text)

        ' Takes the text of cboFc, not its selected index, so a value the user types that is not
        ' in the list is stored as well.
        datf(23) = str_to_float(cboFc.Text)

        ' Stores the panel combo index, which is -1 when nothing is selected. set_ctr reduces this
        ' index Mod 9 to choose a type_ind row.
        dati(0) = cboPanel.SelectedIndex
        dati(1) = txtDati1.Value
        dati(2) = txtDati2.Value
        dati(3) = txtDati3.Value
        dati(4) = txtDati4.Value
        dati(5) = txtDati5.Value
        dati(6) = txtDati6.Value

        ' The four bar combos store item indices. They are filled with 11 entries (0 to 10) at
        ' load, so these values range from -1 to 10.
        dati(9) = cboBar0.SelectedIndex
        dati(10) = cboBar1.SelectedIndex
        dati(11) = cboBar2.SelectedIndex
        dati(12) = cboBar3.SelectedIndex
        ' The check boxes become integer flags in dati 16, 17 and 18. show_dat converts them back
        ' with int_to_bool at the same indices.
        dati(16) = bool_to_int(chkBoth.Checked)
        dati(18) = bool_to_int(chkGamma.Checked)
        dati(17) = bool_to_int(chkQu.Checked)
        ' The cboQd index goes into dati(19). set_ctr treats index 0 differently from every other
        ' index.
        dati(19) = cboQd.SelectedIndex

        datf(24) = str_to_float(txtDatf24.Text)
        datf(25) = str_to_float(txtDatf25.Text)

        ' With nStat 0 the title comes from the combo text. cboTitle_SelectedIndexChanged passes 1
        ' because by then the combo text already shows the newly chosen entry. In that case
        ' cur_title, saved at DropDown or by show_dat, still holds the current record's own title.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        ' frm_act is raised so that rewriting the list item below does not run the
        ' SelectedIndexChanged logic.
        frm_act = 1

        Try
            ' Records are 1-based and combo items are 0-based, so record 3 updates item 2. An
            ' exception, for example when there is no such item, is ignored, and title is still
            ' stored for the write.
            cboTitle.Items(current - 1) = title
        Catch ex As Exception
        End Try

        frm_act = 0

    End Sub

    '-------------------------------------------------------------------------------
    '　コントロールの使用の制御
    '-------------------------------------------------------------------------------
    Private Sub set_ctr()
        ' Each of the four flags enables one group of inputs. A group is on unless its type_ind
        ' entry for the panel type is 0.
        Dim bUse1, bUse2, bUse3, bUse4 As Boolean
        Dim nType As Integer

        bUse1 = True
        bUse2 = True
        bUse3 = True
        bUse4 = True

        ' Mod 9 folds the panel index into a row from 0 to 8 of type_ind. For example, index 11
        ' uses row 2, and its four columns decide the four groups.
        nType = cboPanel.SelectedIndex Mod 9

        If type_ind(nType, 0) = 0 Then bUse1 = False
        If type_ind(nType, 1) = 0 Then bUse2 = False
        If type_ind(nType, 2) = 0 Then bUse3 = False
        If type_ind(nType, 3) = 0 Then bUse4 = False

        ' Group 1 covers the first beam fields (datf 0, 1, 2 and 13) and the first three dati
        ' boxes.
        lblDatf0.Enabled = bUse1
        lblDatf1.Enabled = bUse1
        lblDatf2.Enabled = bUse1
        lblDatf10.Enabled = bUse1
        lblDati01.Enabled = bUse1
        lblDati1.Enabled = bUse1
        lblDati2.Enabled = bUse1
        lblDati3.Enabled = bUse1

        txtDatf0.Enabled = bUse1
        txtDatf1.Enabled = bUse1
        txtDatf2.Enabled = bUse1
        txtDatf10.Enabled = bUse1
        txtDati1.Enabled = bUse1
        txtDati2.Enabled = bUse1
        txtDati3.Enabled = bUse1

        cboBar0.Enabled = bUse1
        cboBar1.Enabled = bUse1

        ' Group 2 is the second beam set (datf 3, 4, 5 and 15, dati 4 to 6) and the last two bar
        ' combos.
        lblDatf3.Enabled = bUse2
        lblDatf4.Enabled = bUse2
        lblDatf5.Enabled = bUse2
        lblDatf11.Enabled = bUse2
        lblDati02.Enabled = bUse2
        lblDati4.Enabled = bUse2
        lblDati5.Enabled = bUse2
        lblDati6.Enabled = bUse2

        txtDatf3.Enabled = bUse2
        txtDatf4.Enabled = bUse2
        txtDatf5.Enabled = bUse2
        txtDatf11.Enabled = bUse2
        txtDati4.Enabled = bUse2
        txtDati5.Enabled = bUse2
        txtDati6.Enabled = bUse2

        cboBar2.Enabled = bUse2
        cboBar3.Enabled = bUse2

        ' Groups 3 and 4 are the two column and story-height sets. They map to datf 6, 7 and 17,
        ' and to datf 9, 10 and 19.
        lblDatf6.Enabled = bUse3
        lblDatf7.Enabled = bUse3
        lblDatf12.Enabled = bUse3

        txtDatf6.Enabled = bUse3
        txtDatf7.Enabled = bUse3
        txtDatf12.Enabled = bUse3

        lblDatf8.Enabled = bUse4
        lblDatf9.Enabled = bUse4
        lblDatf13.Enabled = bUse4

        txtDatf8.Enabled = bUse4
        txtDatf9.Enabled = bUse4
        txtDatf13.Enabled = bUse4

        Dim bDQ As Boolean

        ' cboQd index 0 enables txtDatf14 and disables txtDatf24. Any other index, including -1,
        ' does the opposite.
        If cboQd.SelectedIndex = 0 Then
            bDQ = True
        Else
            bDQ = False
        End If

        lblDatf14.Enabled = bDQ
        txtDatf14.Enabled = bDQ

        lblDatf24.Enabled = Not (bDQ)
        txtDatf24.Enabled = Not (bDQ)

        ' These run after the bUse1/bUse2 assignments above; the txtDati boxes and bar combos
        ' are enabled only when both cboQd and the panel type allow them.
        txtDati1.Enabled = bDQ And bUse1
        txtDati2.Enabled = bDQ And bUse1
        txtDati3.Enabled = bDQ And bUse1
        txtDati4.Enabled = bDQ And bUse2
        txtDati5.Enabled = bDQ And bUse2
        txtDati6.Enabled = bDQ And bUse2

        cboBar0.Enabled = bDQ And bUse1
        cboBar1.Enabled = bDQ And bUse1
        cboBar2.Enabled = bDQ And bUse2
        cboBar3.Enabled = bDQ And bUse2

        Dim BuseQ As Boolean

        ' chkQu decides whether chkBoth and txtDatf25 can be used. set_ctr only reads the current
        ' state, so it has to be called again after the check box changes.
        BuseQ = chkQu.Checked

        chkBoth.Enabled = BuseQ
        lblDatf25.Enabled = BuseQ
        txtDatf25.Enabled = BuseQ

    End Sub

    '-------------------------------------------------------------------------------
    '　ステータスの設定
    '-------------------------------------------------------------------------------
    Private Sub set_stat()
        ' Shows the position as, for example, "3 / 7" for record 3 of 7.
        lblCount.Text = CStr(current) + " / " + CStr(counter)

        ' Both navigation controls are first enabled and then disabled at the ends of the list.
        ' With one record, current = 1 = counter, so both are disabled.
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

    '-------------------------------------------------------------------------------
    '　前のデータ
    '-------------------------------------------------------------------------------
    Private Sub show_before()

        ' Navigation stops if the current record cannot be saved, so unsaved edits are not
        ' dropped. current changes only after the target record has been read and shown, so
        ' set_stat reports the record actually on screen.
        get_val()

        If do_write(current) <= 0 Then Exit Sub

        If do_read(current - 1) <= 0 Then Exit Sub

        Call show_dat()
        ' set_ctr runs after show_dat because it reads cboPanel, cboQd and chkQu, which show_dat
        ' has just set from the loaded record.
        Call set_ctr()
        Call show_res()

        current = current - 1
        Call set_stat()
    End Sub

    '-------------------------------------------------------------------------------
    '　次のデータ
    '-------------------------------------------------------------------------------
    Private Sub show_next()

        ' Same order as show_before, toward current + 1.
        get_val()

        If do_write(current) <= 0 Then Exit Sub

        If do_read(current + 1) <= 0 Then Exit Sub

        Call show_dat()
        Call set_ctr()
        Call show_res()

        current = current + 1
        Call set_stat()
    End Sub

    '-------------------------------------------------------------------------------
    '　フォーム上に入力データを表示
    '-------------------------------------------------------------------------------
    Private Sub show_dat()


        ' The flag covers every assignment below. Setting cboTitle.Text or the combos must not run
        ' cboTitle_SelectedIndexChanged while the form is being filled.
        frm_act = 1

        ' This is the reverse of the get_val mapping. Boxes 8 to 14 take datf 9, 10, 13, 15, 17,
        ' 19 and 22.
        txtDatf0.Text = float_to_str(datf(0), 0)
        txtDatf1.Text = float_to_str(datf(1), 0)
        txtDatf2.Text = float_to_str(datf(2), 0)
        txtDatf3.Text = float_to_str(datf(3), 0)
        txtDatf4.Text = float_to_str(datf(4), 0)
        txtDatf5.Text = float_to_str(datf(5), 0)
        txtDatf6.Text = float_to_str(datf(6), 0)
        txtDatf7.Text = float_to_str(datf(7), 0)
        txtDatf8.Text = float_to_str(datf(9), 0)
        txtDatf9.Text = float_to_str(datf(10), 0)
        txtDatf10.Text = float_to_str(datf(13), 0)
        txtDatf11.Text = float_to_str(datf(15), 0)
        txtDatf12.Text = float_to_str(datf(17), 0)
        txtDatf13.Text = float_to_str(datf(19), 0)
        txtDatf14.Text = float_to_str(datf(22), 0)

        cboFc.Text = float_to_str(datf(23), 0)

        ' The stored combo indices must be -1 or within each list's item count, because
        ' SelectedIndex throws for any other value.
        cboPanel.SelectedIndex = dati(0)
        txtDati1.Value = dati(1)
        txtDati2.Value = dati(2)
        txtDati3.Value = dati(3)
        txtDati4.Value = dati(4)
        txtDati5.Value = dati(5)
        txtDati6.Value = dati(6)

        cboBar0.SelectedIndex = dati(9)
        cboBar1.SelectedIndex = dati(10)
        cboBar2.SelectedIndex = dati(11)
        cboBar3.SelectedIndex = dati(12)
        chkBoth.Checked = int_to_bool(dati(16))
        chkGamma.Checked = int_to_bool(dati(18))
        ' cboQd and chkQu are set before the caller runs set_ctr, which reads both of them.
        cboQd.SelectedIndex = dati(19)
        chkQu.Checked = int_to_bool(dati(17))

        txtDatf24.Text = float_to_str(datf(24), 0)
        txtDatf25.Text = float_to_str(datf(25), 0)

        cboTitle.Text = title
        ' cur_title is synchronized with the loaded title, so a later get_val(1) writes this
        ' record's title back unchanged.
        cur_title = title

        frm_act = 0

    End Sub

    '-------------------------------------------------------------------------------
    '　フォーム上に結果を表示
    '-------------------------------------------------------------------------------
    Private Sub show_res()
        ' col(5) holds six elements, 0 to 5, one per lblResf label.
        Dim col(MAX_RESF) As Integer
        Dim i As Integer

        ' col gets one flag per result label, and a nonzero flag shows that result in red.
        panel_dsp(datf, dati, resf, col, MAX_RESF)

        ' The label text comes from m_dsp, and the colour comes from the col flag that panel_dsp
        ' filled for the same index.
        For i = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            If col(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next
    End Sub

    '-------------------------------------------------------------------------------
    '　表題コンボファイルを設定
    '-------------------------------------------------------------------------------
    Private Sub title_set()

        ' Items.Clear and the Add calls below fire combo events, so the frm_act guard keeps
        ' SelectedIndexChanged from treating them as user choices.
        frm_act = 1

        Dim stmp As String
        Dim i As Integer
        ' The current text is saved because clearing the list would lose it. It is restored after
        ' the list is rebuilt.
        Dim item As String = cboTitle.Text

        cboTitle.Items.Clear()

        ' Opens FilWrk read-only as file number 1 and reads one title per record. Record i starts
        ' at byte (i - 1) * datsize + 1, so record 3 starts at 2 * datsize + 1. The number of
        ' entries follows counter, so counter must match the records in the work file.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            Call title_fil(stmp, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(stmp)
        Next
        FileClose(1)

        cboTitle.Text = item

        frm_act = 0

    End Sub

    '-------------------------------------------------------------------------------
    '　パネルフォーム　読込処理
    '-------------------------------------------------------------------------------
    Private Sub frmUpdate_Load(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles MyBase.Load

        load0 = 1

        ' フォームの初期設定
        Me.Text = frm_caption()

        Me.Left = cur_left
        ' Places the form at the shared position cur_left and cur_top, shifted 30 pixels down.
        Me.Top = cur_top + 30

        ' Both data-file dialogs start in cur_dir and use the filter from get_ext_name. Open and
        ' Save As set cur_dir again after each successful choice.
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1

        ' The second dialog pair is used only for XML import and PDF export.
        OpenFileDialog2.Filter = _
         "XMLファイル(*.XML)|*.XML" & _
         "|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        SaveFileDialog2.Filter = _
         "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        Me.ShowInTaskbar = bTaskBar

        ' Collects the six result labels into lblResf, so show_res can fill them in a loop. This
        ' must happen before the first show_res, which Activated runs.
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4
        lblResf(5) = lblResf5

        Dim i As Integer

        For i = 0 To 5
            lblResf(i).Text = ""
        Next

        ' 説明を表示
        ToolTip1.SetToolTip(lblDatf0, "梁の幅")
        ToolTip1.SetToolTip(lblDatf1, "梁のせい")
        ToolTip1.SetToolTip(lblDatf2, "梁のコンクリート縁から引張鉄筋重心までの距離")
        ToolTip1.SetToolTip(lblDatf3, "梁の幅")
        ToolTip1.SetToolTip(lblDatf4, "梁のせい")
        ToolTip1.SetToolTip(lblDatf5, "梁のコンクリート縁から引張鉄筋重心までの距離")
        ToolTip1.SetToolTip(lblDatf6, "柱の幅")
        ToolTip1.SetToolTip(lblDatf7, "柱のせい")
        ToolTip1.SetToolTip(lblDatf8, "柱の幅")
        ToolTip1.SetToolTip(lblDatf9, "柱のせい")
        ToolTip1.SetToolTip(lblDatf10, "梁のスパン")
        ToolTip1.SetToolTip(lblDatf11, "梁のスパン")
        ToolTip1.SetToolTip(lblDatf12, "階高")
        ToolTip1.SetToolTip(lblDatf13, "階高")

        ' Fills all four bar combos with the same 11 entries from bar_d_c, indices 0 to 10.
        For i = 0 To 10
            cboBar0.Items.Add(bar_d_c(i))
            cboBar1.Items.Add(bar_d_c(i))
            cboBar2.Items.Add(bar_d_c(i))
            cboBar3.Items.Add(bar_d_c(i))
        Next

        ' Offers a fixed list of strength values with "21" as the default. Because get_val reads
        ' the text, typed values outside the list are also accepted.
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")

        cboFc.Text = "21"

        ' The menu text and the Ctrl+F shortcut for "next" are set in code here.
        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF

        '入力データコントロールの初期セット
        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = "60"
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = "60"
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = ""
        txtDatf9.Text = ""
        txtDatf10.Text = ""
        txtDatf11.Text = ""
        txtDatf12.Text = ""
        txtDatf13.Text = ""
        txtDatf14.Text = "1"

        txtDatf24.Text = ""
        txtDatf25.Text = ""

    End Sub

    '-------------------------------------------------------------------------------
    '　入力データ　モードになった場合
    '-------------------------------------------------------------------------------
    Private Sub frmUpdate_Activated(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles Me.Activated

        ' The body runs only when mode is not 1, so activations while mode stays 1 do nothing.
        If mode = 1 Then Exit Sub

        mode = 1

        ' フォームの表題を再表示
        Me.Text = frm_caption()

        ' current 0 means no record is loaded yet, which is the state New and single-record Erase
        ' leave behind. The form then jumps to the last record, counter. If that read fails, Close
        ' is called, and the Closing handler turns it into hiding the form.
        If current = 0 Then
            current = counter

            If do_read(current) > 0 Then
                Call show_dat()
                Call set_ctr()
                Call show_res()
            Else
                Me.Close()
            End If
        End If

        Call set_stat()
        ' The position label, the buttons and the title list are refreshed on every activation
        ' that gets past the mode check, even when a record was already loaded.
        Call title_set()

    End Sub

    '-------------------------------------------------------------------------------
    '　入力データフォームの終了ボタンの処理
    '-------------------------------------------------------------------------------
    Private Sub frmUpdate_Closing(ByVal sender As Object, _
                                ByVal e As System.ComponentModel.CancelEventArgs) _
                        Handles Me.Closing

        ' Cancelling and hiding keeps the form and its data alive. Every Me.Close call in this
        ' form therefore hides it instead of destroying it.
        e.Cancel = True

        Me.Visible = False

    End Sub

    '-------------------------------------------------------------------------------
    '　「新規作成」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click

        ' A nonzero t_count means calculations have been done, so inf_100(10) must return nonzero
        ' before the data is dropped. New also resets t_count to 0.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If

        ' Clearing counter and current makes the next activation start from the last record again.
        ' Clearing the name sends the next Save to Save As.
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""

        Me.Visible = False
    End Sub

    '-------------------------------------------------------------------------------
    '　「開く」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click

        ' Same confirmation as New, but t_count is left as it is here.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' cur_path, cur_name and cur_dir change only after read_data reports a positive
            ' result, so a failed open leaves the previous file as current.
            If read_data(OpenFileDialog1.FileName, 0) <= 0 Then Exit Sub

            cur_path = OpenFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()

            Me.Text = frm_caption()
            frmMain.Text = job_name + "（追加） - " + cur_name

            ' title_set reads counter titles from FilWrk, so it runs after read_data and before
            ' showing the last record.
            title_set()

            current = counter
            If do_read(current) = 0 Then Exit Sub
            show_dat()

            set_ctr()
            show_res()
            set_stat()

        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　「名前を付けて保存」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuName_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                        Handles mnuName.Click, mnuNameOld.Click

        Dim nBase As Integer = 0

        ' The old-format choice is detected by comparing the sender's caption text. If that menu
        ' caption changes, nBase silently stays 0.
        If sender.text = "旧版の形式で保存(&L)..." Then
            nBase = 1
        Else
            nBase = 0
        End If

        ' The screen is saved into the current record before the whole data set is written. The
        ' result of do_write is not checked here.
        get_val()

        do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' When nBase is 1, panel_old_file(1) runs before write_data and panel_old_file(2) runs
            ' after it, so the old-format write is bracketed by the two calls.
            If nBase = 1 Then
                panel_old_file(1)
            End If

            write_data(SaveFileDialog1.FileName, nBase, 2)

            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()

            If nBase = 1 Then
                panel_old_file(2)
            End If

            Me.Text = frm_caption()
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　「上書き保存」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        ' A data set that has never been saved has no cur_name, so Save falls back to Save As.
        If cur_name = "" Then
            Call mnuName_Click(sender, e)
            Exit Sub
        End If

        get_val()

        do_write(current)

        ' A normal path is written in place. For a ZIP path, the data is written to FilTmp and
        ' frmWriteZip repacks it into cur_path under cur_name.
        If QueryZip(cur_path) = False Then
            write_data(cur_path, 0, 2)
        Else
            write_data(FilTmp, 0, 2)
            Dim f As New frmWriteZip

            f.OverwriteZipFile(cur_path, cur_name)

            f.Dispose()
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　「ZIP圧縮ファイルを開く」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        ' When nStat is above zero, read_data loads the data from FilTmp. cur_path becomes the ZIP
        ' path, while cur_name comes from f.strFile.
        Dim f As New frmReadZip

        f.OpenZipFile()
        If f.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                cur_path = f.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(f.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()

                Me.Text = frm_caption()
                frmMain.Text = job_name + "（追加） - " + cur_name
                title_set()

                current = counter
                ' A failed read jumps to clean, so the temporary file is still deleted.
                If do_read(current) = 0 Then GoTo clean
                show_dat()

                set_ctr()
                show_res()
                set_stat()
            End If
clean:
            ' FilTmp is deleted whenever nStat > 0, whether or not read_data succeeded. The dialog
            ' form is disposed in every case.
            System.IO.File.Delete(FilTmp)
        End If
        f.Dispose()

    End Sub

    '-------------------------------------------------------------------------------
    '　「ZIP圧縮ファイルに保存」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click

        ' Saves the current edits and writes the whole data set to FilTmp. frmWriteZip.SaveZipFile
        ' then asks for the destination.
        get_val()
        do_write(current)

        write_data(FilTmp, 0, 2)

        Dim f As New frmWriteZip

        f.SaveZipFile()

        ' The current path and name change only when nStat is above zero.
        If f.nStat > 0 Then
            cur_path = f.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(f.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()

            Me.Text = frm_caption()
        End If

        f.Dispose()

    End Sub

    '-------------------------------------------------------------------------------
    '　PDF書出メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click

        ' When bTrial is set, err_100(99, 1) is shown instead of exporting. Printing uses the same
        ' check.
        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        ' The dialog starts in the folder of the last PDF. The first export uses the dialog's
        ' default folder.
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            ' do_calc runs first, so the current record is saved and its results are refreshed
            ' before panel_pdf writes the file.
            do_calc()
            panel_pdf()
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　「印刷」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        ' A new PrinterSettings is created each time, so the dialog starts from the default
        ' printer, not from the previous choice.
        PrintDialog1.PrinterSettings = New Printing.PrinterSettings
        If PrintDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' The record is recalculated only after the user confirms the print dialog.
        Call do_calc()

        ' Both print counters restart at 1 before every job. Preview sets them the same way.
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = cur_name
        PrintDocument1.Print()

    End Sub

    '-------------------------------------------------------------------------------
    '　「XMLファイルに書出し」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXML.Click

        ' With no records, err_100(12, 0) is shown and nothing is exported.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If

        If load_exp_xml() <= 0 Then Exit Sub

        Call panel_190(datf, dati, resf, title, kei_mat)

    End Sub

    '-------------------------------------------------------------------------------
    '　「XMLファイルから読込み」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXML.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' panel_200 returns the number of imported records, which becomes the new counter. If
            ' it returns zero or less, the current data is left as it was.
            Dim n As Integer = panel_200(datf, dati, resf, title, kei_mat)
            If n <= 0 Then Exit Sub
            counter = n

            ' An imported set has no file name, so the next Save goes to Save As.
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

    '-------------------------------------------------------------------------------
    '　印刷プレビューメニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click

        Dim f As New frmPreview

        ' The current record is recalculated and both counters are reset before the preview
        ' renders PrintDocument1.
        do_calc()

        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        f.PrintPreviewControl1.Document = PrintDocument1

        ' OK in the preview leads to mnuPrint_Click. That shows the print dialog and runs do_calc
        ' and the counter reset again.
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call mnuPrint_Click(sender, e)
        End If

        f.Dispose()

    End Sub

    '-------------------------------------------------------------------------------
    '　「一覧表印刷」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click

        ' 印刷範囲の取得
        job_flg = -1
        If load_print_data() > 0 Then

            pr_some_data = 1

            Select Case job_flg
                Case 1
                    Call mnuPrint_Click(sender, e)

                Case Else
                    Call mnuPreview_Click(sender, e)

            End Select

        End If

        ' pr_some_data is reset on every path, so a later single print or preview does not stay in
        ' list mode.
        pr_some_data = 0

    End Sub

    '-------------------------------------------------------------------------------
    '　「印刷設定」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click

        Call load_prn_style()

    End Sub

    '-------------------------------------------------------------------------------
    '　「閉じる」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click

        Me.Visible = False

    End Sub

    '-------------------------------------------------------------------------------
    '　「終了」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click

        ' Closes the main form, not this one.
        frmMain.Close()

    End Sub

    '-------------------------------------------------------------------------------
    '　「前へ」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click

        show_before()

    End Sub

    '-------------------------------------------------------------------------------
    '　「次へ」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click

        show_next()

    End Sub

    '-------------------------------------------------------------------------------
    '　「もとに戻す」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click

        ' Reloads the current record from storage without calling get_val or do_write first, so
        ' edits not yet written are discarded.
        If do_read(current) <= 0 Then Exit Sub

        Call show_dat()
        Call set_ctr()
        Call show_res()
    End Sub

    '-------------------------------------------------------------------------------
    '　「クリア」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click

        ' Erasing the only record needs inf_100(3) = 1. It then empties the list and hides the
        ' form, leaving current at 0 so the next activation starts fresh.
        If counter = 1 Then
            If inf_100(3) <> 1 Then Exit Sub
            counter = 0
            current = 0
            Me.Close()
            Exit Sub
        End If

        ' With more records, inf_100(6) = 1 confirms the erase, and delete_data must succeed
        ' before counter is reduced.
        If inf_100(6) <> 1 Then Exit Sub

        If delete_data(current) <= 0 Then Exit Sub

        counter = counter - 1

        ' If the last record was erased, current steps back. For example, with counter 5 and
        ' current 5, both become 4. If current was 2, it stays 2.
        If current > counter Then
            current = counter
        End If
        Call mnuReturn_Click(sender, e)
        Call set_stat()
        Call title_set()

    End Sub

    '-------------------------------------------------------------------------------
    '　「消去」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click

        ' 消去範囲の取得

        job_flg = -1
        ' job_flg is preset to -1. After a successful load_delete it holds the remaining record
        ' count, which becomes counter, and the last record is shown.
        If load_delete() <= 0 Then Exit Sub

        counter = job_flg
        current = counter

        If do_read(current) <= 0 Then Exit Sub

        Call show_dat()
        Call show_res()
        Call set_ctr()

        Call set_stat()
        Call title_set()

    End Sub

    '-------------------------------------------------------------------------------
    '　「入力順に並べ変える」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click

        ' ソート対象データのセット

        job_flg = -1
        ' load_sort leaves counter unchanged. The view jumps to the last record, and the titles
        ' are rebuilt in the new order.
        If load_sort() <= 0 Then Exit Sub

        current = counter

        If do_read(current) <= 0 Then Exit Sub

        Call show_dat()
        Call show_res()
        Call set_ctr()

        Call set_stat()
        Call title_set()

    End Sub

    '-------------------------------------------------------------------------------
    '　「データの追加入力」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click

        ' Brings the main form forward for entering more data.
        frmMain.Activate()

    End Sub

    '-------------------------------------------------------------------------------
    '　計算メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click

        do_calc()

    End Sub

    '-------------------------------------------------------------------------------
    '　「目次」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click

        ' Help is opened only when help_file is not empty.
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　「キーワード検索」メニュー処理
    '-------------------------------------------------------------------------------
    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click

        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　上段ツールバー処理
    '-------------------------------------------------------------------------------
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
                                Handles ToolBar1.ButtonClick

        ' Dispatches by button position, so the order of the ToolBar1 buttons must stay Open,
        ' Save, Print, Preview.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 : Call mnuOpen_Click(sender, e)
            Case 1 : Call mnuSave_Click(sender, e)
            Case 2 : Call mnuPrint_Click(sender, e)
            Case 3 : Call mnuPreview_Click(sender, e)
        End Select

    End Sub

    '-------------------------------------------------------------------------------
    '　下段ツールバー処理
    '-------------------------------------------------------------------------------
    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
                                    Handles ToolBar2.ButtonClick

        ' Buttons 1 and 2 are the ones set_stat disables at the ends of the list. Moving buttons
        ' would break both this mapping and that code.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0 : Call mnuAdd_Click(sender, e)
            Case 1 : Call mnuBefore_Click(sender, e)
            Case 2 : Call mnuNext_Click(sender, e)
        End Select

    End Sub

    '-------------------------------------------------------------------------------
    '　表題コンボ　表題選択処理
    '-------------------------------------------------------------------------------
    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown

        ' Saves the current record's title before a selection in the list replaces the combo text.
        ' get_val(1) uses this saved title.
        cur_title = cboTitle.Text

    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event as handled keeps the wheel from changing the title selection,
        ' which would switch records. err_100(98, 0) is shown instead.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged

        ' Ignores selection changes made by code, which always sets frm_act to 1.
        If frm_act = 1 Then Exit Sub

        get_val(1)

        ' If the current record cannot be saved, the selection goes back to its item, under the
        ' guard, and no switch happens.
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If

        Dim item As Integer
        ' The combo index is 0-based, so item 0 selects record 1.
        item = cboTitle.SelectedIndex + 1

        If do_read(item) <= 0 Then
            cboTitle.SelectedIndex = current - 1
            Exit Sub
        End If

        ' current is changed only after the chosen record has been read.
        current = item

        Call show_dat()
        Call set_ctr()
        Call show_res()
        Call set_stat()

    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click

        ' The button repeats the Calculate menu command.
        mnuCalc_Click(sender, e)

    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked

        ' Passes kei_mat, the same shared array that every record read and write uses.
        load_mat1(kei_mat)

    End Sub

End Class
