' Runs a data-entry form for a list of two-span beam calculations, where each record is a numbered
' entry in a work file, current is the shown position and counter is the record count. get_val
' copies the controls into the shared arrays datf1, datf2, datf3, dati1, dati2, dati3, opt, resf
' and title. do_write and do_read store or fetch one record, and after every read the code calls
' show_dat, set_ctr(0), show_res and show_section in that order. Navigation, save and PDF/print
' commands store the shown record before they move or output. frm_act is 1 while code fills
' controls and 0 afterwards, which marks those changes as not made by the user.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports C1.C1Pdf

Partial Public Class frmBeam_t0
    Inherits System.Windows.Forms.Form
    '算定リストの作成（２連梁）

    Private Function do_calc() As Integer
        '計算実行
        get_val(0)
        ' The results, the section label and t_count change only when do_write returns above 0,
        ' and only then does the function return 1. On a failed write it returns 0 and leaves the
        ' displayed results as they were.
        If do_write(current) > 0 Then
            show_res()
            show_section()
            ' t_count counts successful calculations. While it is above 0, the New, Open, Open Zip
            ' and XML import commands ask inf_100(10) before they continue.
            t_count = t_count + 1
            Return 1
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Loads record n into the shared arrays through beam_t_ref. Callers treat a result of 0, or of
    ''' 0 or less, as failure and then skip the redisplay.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        '計算書データの読込
        Return beam_t_ref(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title, n)
    End Function
    ''' <summary>
    ''' Stores the shared arrays as record n through beam_t_170 with a last argument of 0.
    ''' Navigation and do_calc stop when this returns 0 or less.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        '計算書データの書込
        Return beam_t_170(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title, n, 0)
    End Function
    ''' <summary>
    ''' With nStat 0 the title comes from the combo box text, and any other value reuses cur_title.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        'フォームの値をカレントデータに代入

        datf1(0) = str_to_float(txtDatf10.Text)
        datf1(1) = str_to_float(txtDatf11.Text)
        dati3(8) = cboLoad1.SelectedIndex    'SS/FS
        dati3(9) = cboLoad2.SelectedIndex    'SS/FS
        dati3(3) = cboJiju.SelectedIndex     '支持条件
        dati3(0) = cboShape.SelectedIndex     '断面形状
        dati3(2) = CType(txtDati30.Value, Integer)    '公称断面の選択回数
        opt(4) = cboBolt.SelectedIndex       'ボルトの径
        Dim i As Integer
        ' Typed dimensions are read only for shapes 3, 8 and 9. For other shapes datf3 keeps its
        ' earlier contents, which show_section uses for the nominal-section text.
        If dati3(0) = 8 Or dati3(0) = 9 Or dati3(0) = 3 Then
            For i = 0 To 3
                datf3(i) = str_to_float(txtDatf3(i).Text)
            Next
        End If
        dati3(10) = cboM0.SelectedIndex         'M0
        dati3(11) = cboSup.SelectedIndex      '補剛
        dati3(7) = bool_to_int(chkZakutsu.Checked) 'C-置き

        opt(0) = cboSteelMat.SelectedIndex      '鋼材材質
        opt(1) = cboBoltMat.SelectedIndex       'ボルト材質
        opt(2) = cboHTB.SelectedIndex           'HTBすべり係数
        opt(3) = cboMasatsu.SelectedIndex       '摩擦接合条件
        datf1(2) = str_to_float(txtSvf10.Text)         'iw
        Dim j As Integer
        ' All four load cases are zeroed first. A case whose combo is at index 0 then ends with
        ' type 0, flag 0 and five zero values instead of values left from the previous record.
        For i = 0 To 3
            dati1(i) = 0
            dati2(i) = 0
            For j = 0 To 4
                datf2(i, j) = 0
            Next
        Next
        Dim nSelect As Integer
        For i = 0 To 3
            nSelect = cboCmqNum(i).SelectedIndex
            If nSelect > 0 Then
                ' The combo index is mapped through cmq_list to the stored load type, so the
                ' stored number need not match the list position. show_dat maps it back with
                ' get_cmq_index.
                dati1(i) = cmq_list(nSelect)
                dati2(i) = bool_to_int(chkDati2(i).Checked)
                For j = 0 To 4
                    ' For load type 13 the second value is read as an integer, and anything under
                    ' 0.1 becomes 1. For example, text "3" stays 3, while a blank or "0" gives 1.
                    If dati1(i) = 13 And j = 1 Then
                        datf2(i, j) = str_to_int(txtDatf2(i, j).Text, 0)
                        If datf2(i, j) < 0.1 Then datf2(i, j) = 1
                    Else
                        datf2(i, j) = str_to_float(txtDatf2(i, j).Text)
                    End If
                Next
            End If
        Next

        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        ' Replacing the combo item at current-1 keeps the title list in step with the edited
        ' record. frm_act marks this change as code-made. When current is 0 or out of range, the
        ' exception is swallowed and the record data set above is kept.
        frm_act = 1
        Try
            cboTitle.Items(current - 1) = title
        Catch ex As Exception
        End Try
        frm_act = 0

    End Sub
    ''' <summary>
    ''' Shapes 3 and 8 enable all four typed dimensions, shape 9 only the first two, and any other
    ''' shape none, picking a listed section through LinkMembShow instead. The placeholder text
    ''' appears only when dati3(1) is 0. Any nonzero nStat stops before the load-case controls are
    ''' refreshed.
    ''' </summary>
    Private Sub set_ctr(Optional ByVal nStat As Integer = 0)
        '部材の形状によってコントロールの入力可否を設定
        Dim i As Integer
        Select Case cboShape.SelectedIndex

            Case 3, 8   '組立箱形、組立H形
                For i = 0 To 3
                    txtDatf3(i).Enabled = True
                Next
                If cboShape.SelectedIndex = 3 Then
                    lblSection.Text = "せい x 幅 x ウェブ厚 x フランジ厚"
                Else
                    lblSection.Text = "せい x 幅 x 板厚 x ｒ"
                End If
                LinkMembShow.Enabled = False
            Case 9   'C
                For i = 0 To 1
                    txtDatf3(i).Enabled = True
                Next
                For i = 2 To 3
                    txtDatf3(i).Enabled = False
                Next
                lblSection.Text = "直径 x 板厚"
                LinkMembShow.Enabled = False
            Case Else
                For i = 0 To 3
                    txtDatf3(i).Enabled = False
                Next
                If dati3(1) = 0 Then
                    lblSection.Text = "（部材一覧から選択してください）"
                End If
                LinkMembShow.Enabled = True
        End Select
        If nStat <> 0 Then Exit Sub
        set_ctr_cmq()

    End Sub
    ''' <summary>
    ''' A combo at index 0 disables and empties that case's five inputs, both label rows, the flag
    ''' and the picture options, and resets them to the first radio and unchecked. With a load
    ''' chosen, an input stays enabled only where show_cmq_label gave it a label, so fields past the
    ''' load's parameter count are disabled and blanked.
    ''' </summary>
    Private Sub set_ctr_cmq()
        '荷重ケースの状態に応じた表示設定
        Dim bStat As Boolean
        For i As Integer = 0 To 3
            If cboCmqNum(i).SelectedIndex = 0 Then
                bStat = False
            Else
                bStat = True
            End If
            For j As Integer = 0 To 4
                txtDatf2(i, j).Enabled = bStat
                chkDati2(i).Enabled = bStat
                radCmqPic(i, 0).Enabled = bStat
                radCmqPic(i, 1).Enabled = bStat
                If bStat = False Then
                    txtDatf2(i, j).Text = ""
                    lblInp1(i, j).Text = ""
                    lblInp2(i, j).Text = ""
                Else
                    If lblInp1(i, j).Text = "" Then
                        txtDatf2(i, j).Enabled = False
                        txtDatf2(i, j).Text = ""
                    End If
                End If
            Next
            If bStat = False Then
                radCmqPic(i, 0).Checked = True
                chkDati2(i).Checked = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Previous is disabled at record 1 and Next at record counter. With a single record both are
    ''' disabled and the label reads "1 / 1".
    ''' </summary>
    Private Sub set_stat()
        '前後ボタンの状態設定
        lblCount.Text = CType(current, String) & " / " & CType(counter, String)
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
    ''' The shown record is stored before the previous one is read, and a failure in either step
    ''' leaves everything unchanged. current is lowered only after the display is done. For example,
    ''' from 3 of 5 it reads record 2 and then shows "2 / 5".
    ''' </summary>
    Private Sub show_before()
        get_val(0)
        If do_write(current) <= 0 Then Exit Sub
        If do_read(current - 1) <= 0 Then Exit Sub
        show_dat()
        set_ctr(0)
        show_res()
        show_section()

        current = current - 1
        set_stat()
    End Sub
    ''' <summary>
    ''' Works like show_before but reads current+1. When the new position reaches counter, set_stat
    ''' disables Next.
    ''' </summary>
    Private Sub show_next()
        get_val(0)
        If do_write(current) <= 0 Then Exit Sub
        If do_read(current + 1) <= 0 Then Exit Sub
        show_dat()
        set_ctr(0)
        show_res()
        show_section()

        current = current + 1
        set_stat()
    End Sub
    ''' <summary>
    ''' Besides the controls, this also keeps shape in step with dati3(0). The typed dimension boxes
    ''' are filled only for shapes 3, 8 and 9 and are emptied otherwise.
    ''' </summary>
    Private Sub show_dat()
        Dim i As Integer
        frm_act = 1 '値設定中はイベント処理を禁止
        txtDatf10.Text = float_to_str(datf1(0), 0)
        txtDatf11.Text = float_to_str(datf1(1), 0)
        cboLoad1.SelectedIndex = dati3(8)
        cboLoad2.SelectedIndex = dati3(9)
        cboJiju.SelectedIndex = dati3(3)
        cboShape.SelectedIndex = dati3(0)
        shape = dati3(0)
        txtDati30.Value = CType(dati3(2), Decimal)
        cboBolt.SelectedIndex = opt(4)
        If dati3(0) = 8 Or dati3(0) = 9 Or dati3(0) = 3 Then
            For i = 0 To 3
                txtDatf3(i).Text = float_to_str(datf3(i), 0)
            Next
        Else
            For i = 0 To 3
                txtDatf3(i).Text = ""
            Next
        End If
        cboM0.SelectedIndex = dati3(10)
        cboSup.SelectedIndex = dati3(11)
        chkZakutsu.Checked = int_to_bool(dati3(7))

        cboSteelMat.SelectedIndex = opt(0)
        cboBoltMat.SelectedIndex = opt(1)
        cboHTB.SelectedIndex = opt(2)
        cboMasatsu.SelectedIndex = opt(3)
        txtSvf10.Text = float_to_str(datf1(2), 0)

        ' init_cmq resets the four load combos to index 0 and set_ctr_cmq then clears their
        ' inputs, so each stored case below is rebuilt from scratch.
        init_cmq()
        set_ctr_cmq()

        ' init_cmq ends by setting frm_act to 0, so it is raised again before the load combos are
        ' set from the data.
        frm_act = 1 '値設定中はイベント処理を禁止
        Dim j As Integer
        Dim nSelect As Integer
        For i = 0 To 3
            ' A case of type 0 is left empty. If a stored type has no list index (get_cmq_index
            ' below 0), the loop stops and the later cases stay empty.
            If dati1(i) > 0 Then
                nSelect = get_cmq_index(dati1(i))
                If nSelect < 0 Then Exit For
                cboCmqNum(i).SelectedIndex = nSelect
                chkDati2(i).Checked = int_to_bool(dati2(i))
                ' show_cmq_label blanks all five inputs, so the stored values must be written
                ' after it.
                show_cmq_label(i)
                show_cmq_pic(i)
                For j = 0 To 4
                    txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                Next
                pic_cmq_index(i) = nSelect
            End If
        Next
        frm_act = 1
        cboTitle.Text = title
        ' cur_title keeps the title so that get_val with a nonzero nStat can put it back.
        cur_title = title
        frm_act = 0
    End Sub
    ''' <summary>
    ''' beam_t_dsp fills the strings in m_dsp and one flag per result in dsp_onbox, and flagged
    ''' results are shown in red. The array has MAX_RESF+1 slots because VB array bounds are
    ''' inclusive. lblResf holds indices 0 to 14, so MAX_RESF above 14 would index past it.
    ''' </summary>
    Private Sub show_res()
        Dim dsp_onbox(MAX_RESF) As Integer
        beam_t_dsp(datf1, dati3, resf, dsp_onbox, MAX_RESF)
        Dim i As Integer
        For i = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            If dsp_onbox(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next
    End Sub
    Private Sub show_section()
        '断面の選択回数および公称断面の設定

        txtDati30.Value = CType(dati3(2), Decimal)

        ' Shapes 3, 8 and 9 return after the count is set, and the other shapes change the label
        ' only when dati3(1) is above 0.
        If dati3(0) = 3 Or dati3(0) = 8 Or dati3(0) = 9 Then Exit Sub

        If dati3(1) > 0 Then '公称断面

            Dim ss As String
            Select Case dati3(0)
                Case 4
                    ss = "[ - "
                Case 5
                    ss = "C - "
                Case 6
                    ss = "2[ - "
                Case 7
                    ss = "2C - "
                Case Else
                    ss = "H - "
            End Select

            Dim ii As Integer
            Dim j As Integer
            ' Shape 10 reads its dimensions from datf3(0) onward, and every other shape from
            ' datf3(4) onward.
            If dati3(0) = 10 Then
                j = 0
            Else
                j = 4
            End If
            ss = ss & float_to_str(datf3(j), 0)
            ' Up to three more dimensions are appended, stopping at the first one below 0.001. For
            ' example, values 200, 100, 0 give the prefix followed by the first two values joined
            ' by " x ", and nothing after the zero.
            For ii = 1 To 3
                If datf3(j + ii) < 0.001 Then Exit For
                ss = ss & " x " & float_to_str(datf3(j + ii), 0)
            Next

            lblSection.Text = ss

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the title combo from FilWrk. Record i's title is read at byte position
    ''' (i-1)*datsize+1, so record 3 starts at 2*datsize+1. The combo text is saved before
    ''' Items.Clear and restored afterwards. File number 1 is opened read-only and closed through a
    ''' one-element array.
    ''' </summary>
    Private Sub title_set()
        '題名リストをコンボボックスにセット
        frm_act = 1
        Dim i As Integer
        Dim wk As String
        Dim ss As String
        ss = cboTitle.Text
        cboTitle.Items.Clear()
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read, OpenShare.Default, -1)
        For i = 1 To counter
            title_fil(wk, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(wk)
        Next
        Dim afile(0) As Integer
        afile(0) = 1
        FileClose(afile)
        cboTitle.Text = ss
        frm_act = 0
    End Sub
    ''' <summary>
    ''' Paints the picture box white through a temporary Graphics object, which is disposed straight
    ''' away.
    ''' </summary>
    Private Sub pic_clear(ByVal nTarget As Integer)
        '荷重図クリア
        Dim g As Graphics
        g = picCmq(nTarget).CreateGraphics
        g.Clear(Color.White)
        g.Dispose()
    End Sub
    ''' <summary>
    ''' Column 0 of load_def holds how many parameters the load type uses, and columns 1 to 5 hold
    ''' the label index for each parameter. With a count of 2, the first two inputs get labels and
    ''' the other three are blanked. All five input texts are cleared either way.
    ''' </summary>
    Private Sub show_cmq_label(ByVal nTarget As Integer)
        Dim j, nLoadNo As Integer
        nLoadNo = cboCmqNum(nTarget).SelectedIndex
        If nLoadNo = 0 Then Exit Sub
        For j = 1 To 5
            If j <= load_def(nLoadNo, 0) Then
                lblInp1(nTarget, j - 1).Text = dis_inp1(load_def(nLoadNo, j))
                lblInp2(nTarget, j - 1).Text = dis_inp2(load_def(nLoadNo, j))
            Else
                lblInp1(nTarget, j - 1).Text = ""
                lblInp2(nTarget, j - 1).Text = ""
            End If
            txtDatf2(nTarget, j - 1).Text = ""
        Next
    End Sub
    ''' <summary>
    ''' The redraw link is shown only when the second picture option is checked. A repaint of the
    ''' matching picture box is forced only when a load is chosen.
    ''' </summary>
    Private Sub show_cmq_pic(ByVal nTarget As Integer)
        If radCmqPic(nTarget, 0).Checked Then
            LinkRedraw(nTarget).Visible = False
        Else
            LinkRedraw(nTarget).Visible = True
        End If
        If cboCmqNum(nTarget).SelectedIndex = 0 Then Exit Sub

        Select Case nTarget
            Case 0
                picCmq0.Refresh()
            Case 1
                picCmq1.Refresh()
            Case 2
                picCmq2.Refresh()
            Case 3
                picCmq3.Refresh()
        End Select
    End Sub
    ''' <summary>
    ''' Each load combo gets cmq_name(0) to cmq_name(16), seventeen entries in which index 0 means
    ''' no load. It is set to index 0, and its picture and stored picture index are cleared.
    ''' </summary>
    Private Sub init_cmq()
        '荷重ケース設定パラメータ初期化
        frm_act = 1
        Dim i, j As Integer
        For i = 0 To 3
            cboCmqNum(i).Items.Clear()
            cboCmqNum(i).Items.Add(cmq_name(0))
            For j = 1 To 16
                cboCmqNum(i).Items.Add(cmq_name(j))
            Next
            cboCmqNum(i).SelectedIndex = 0
            LinkRedraw(i).Visible = False
            pic_clear(i)
            pic_cmq_index(i) = 0
        Next
        frm_act = 0
    End Sub
    ''' <summary>
    ''' The result is also -1 when the second option is chosen but the span in txtDatf10 is 0.001 or
    ''' less, or when all five inputs are within 0.001 of zero. The span and the five values are
    ''' left in wk_cmq(0..5). For example, a span of 6000 with one value of 10 gives 1. nLoad
    ''' receives the combo index in every case.
    ''' </summary>
    Private Function get_pic_stat(ByVal nTarget As Integer, ByRef nLoad As Integer) As Integer
        '作図の可否をチェック  選択なし：-1   正規表示:0  任意表示:1
        Dim i As Integer
        Dim n_val As Integer
        get_pic_stat = -1
        nLoad = cboCmqNum(nTarget).SelectedIndex
        If nLoad <= 0 Then Exit Function

        If radCmqPic(nTarget, 0).Checked Then   'すべて正規表示
            get_pic_stat = 0
            Exit Function
        End If
        wk_cmq(0) = str_to_float(txtDatf10.Text)
        If wk_cmq(0) <= 0.001F Then Exit Function      'スパン入力なし

        n_val = 0
        For i = 0 To 4
            wk_cmq(i + 1) = str_to_float(txtDatf2(nTarget, i).Text)
            If Math.Abs(wk_cmq(i + 1)) > 0.001 Then n_val = n_val + 1
        Next
        If n_val > 0 Then get_pic_stat = 1

    End Function

#Region "ファイル操作"
    '------------------------------------------------------------
    '   新規データ
    '------------------------------------------------------------
    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click

        ' This is the only place where t_count goes back to 0 after the user confirms.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub '終了　キャンセル
            t_count = 0
        End If

        ' current 0 is the state the Activated handler treats as new data to load from counter.
        ' The form is then hidden, not closed.
        counter = 0
        current = 0

        cur_name = ""   'フルパス
        cur_path = ""   '拡張子付ファイル名
        new_jis = 1     '作図基準
        new_fb = 1

        read_user_shape()       '2006/09 組立箱形引継
        set_hp_shape()

        Me.Visible = False

    End Sub
    '------------------------------------------------------------
    '   ファイルを開く
    '------------------------------------------------------------
    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click

        ' Unlike New, this handler does not reset t_count after the user confirms.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub '終了　キャンセル
        End If

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' A read_data result of 0 or less leaves the path, caption and display unchanged.
        If read_data(OpenFileDialog1.FileName, 0) <= 0 Then Exit Sub

        shape_check()
        cur_path = OpenFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()       '「最近使ったファイル」を開く

        Me.Text = frm_caption()
        frmMain.Text = job_name & "（追加） - " & cur_name

        title_set()
        current = counter

        If do_read(current) = 0 Then Exit Sub '計算書データの読込


        show_dat()      '画面にデータをセット
        set_ctr(0)         'コントロール設定
        show_res()      '結果表示
        show_section()      '公称断面

        set_stat()

    End Sub
    '------------------------------------------------------------
    '   名前をつけて保存
    '------------------------------------------------------------
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveMat.Click, mnuName.Click, mnuNameOld.Click

        Dim n_old As Integer = 0
        ' The save format is chosen by comparing the sender's menu caption, so renaming these
        ' items changes behaviour. n_old is 1 only for the old-format item.
        If eventSender.text = "旧版の形式で保存(&L)..." Then n_old = 1

        get_val(0)
        ' The shown record is written before the dialog opens, so it is stored even if the dialog
        ' is cancelled.
        do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim n_mat As Integer = 0

        ' Only the item whose caption is set in the Load handler passes get_user_shape's result to
        ' write_data. The other items pass 0.
        If eventSender.text = "形鋼リストを含めて保存(&T)..." Then
            n_mat = get_user_shape()
        End If

        write_data(SaveFileDialog1.FileName, n_old, 0, n_mat)
        cur_path = SaveFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()       '「最近使ったファイル」を開く

        Me.Text = frm_caption()

    End Sub
    '------------------------------------------------------------
    '   上書き保存
    '------------------------------------------------------------
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        ' Without a file name, saving falls back to Save As.
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
            Exit Sub
        End If

        get_val(0)
        do_write(current)

        ' When cur_path is a zip file, the data goes to FilTmp first. cur_path and cur_name are
        ' then handed to frmWriteZip.OverwriteZipFile.
        If QueryZip(cur_path) = False Then

            write_data(cur_path, 0, 0, 0)

        Else
            'Zipファイル内に上書き
            write_data(FilTmp, 0, 0, 0)

            Dim w As New frmWriteZip
            w.OverwriteZipFile(cur_path, cur_name)
            w.Dispose()

        End If

    End Sub
    '------------------------------------------------------------
    '   Zipファイルを開く
    '------------------------------------------------------------
    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub '終了　キャンセル
        End If

        Dim r As New frmReadZip
        r.OpenZipFile()
        ' nStat above 0 means a file was extracted to FilTmp. That temp file is deleted afterwards
        ' whether or not read_data succeeds.
        If r.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then

                shape_check()
                cur_path = r.strZip
                ' cur_path keeps the zip path while cur_name comes from the entry file. mnuSave's
                ' zip branch uses these two values.
                cur_name = System.IO.Path.GetFileNameWithoutExtension(r.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()       '「最近使ったファイル」を開く

                Me.Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name

                title_set()
                current = counter

                If do_read(current) <> 0 Then
                    show_dat()      '画面にデータをセット
                    set_ctr(0)         'コントロール設定
                    show_res()      '結果表示
                    show_section()      '公称断面

                    set_stat()
                End If
            End If

            System.IO.File.Delete(FilTmp)       'テンポラリは削除

        End If
        r.Dispose()
    End Sub
    '------------------------------------------------------------
    '   Zipファイルで保存
    '------------------------------------------------------------
    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click

        get_val(0)
        do_write(current)
        ' All data is written to FilTmp before the dialog opens. The path, name and caption change
        ' only when nStat is above 0.
        write_data(FilTmp, 0, 0, 0)

        Dim w As New frmWriteZip
        w.SaveZipFile()
        If w.nStat > 0 Then
            cur_path = w.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(w.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)

            put_recent_file()       '「最近使ったファイル」を開く
            Me.Text = frm_caption()
        End If

        w.Dispose()

    End Sub

#End Region

#Region "XMLファイル"

    '------------------------------------------------------------
    'XMLファイルで出力
    '------------------------------------------------------------
    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        ' With no records, err_100(12, 0) is shown and nothing is exported. beam_t_190 runs only
        ' when load_exp_xml returns above 0.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If

        If load_exp_xml() > 0 Then
            beam_t_190()
        End If

    End Sub
    '------------------------------------------------------------
    'XMLファイルを取り込む
    '------------------------------------------------------------
    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        Dim ans As Integer

        If t_count > 0 Then
            ans = inf_100(10)
            If ans = 0 Then Exit Sub '終了　キャンセル
        End If

        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        If OpenFileDialog2.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        XmlFileName = OpenFileDialog2.FileName

        ' beam_t_200 returns the imported record count. A result of 0 or less leaves counter and
        ' the display unchanged.
        Dim TmpCount As Integer = beam_t_200()
        If TmpCount <= 0 Then Exit Sub
        counter = TmpCount

        ' cur_name is cleared so that the next overwrite save asks for a file name.
        cur_name = ""
        Me.Text = frm_caption()
        title_set()

        current = counter

        If do_read(current) = 0 Then Exit Sub '計算書データの読込

        show_dat()      '画面にデータをセット
        set_ctr(0)         'コントロール設定
        show_res()      '結果表示
        show_section()      '公称断面

        set_stat()

    End Sub

#End Region

#Region "PDFで保存"
    '------------------------------------------------------------
    '   PDFで保存
    '------------------------------------------------------------
    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click

        ' While bTrial is set, output stops at err_100(99, 1).
        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        If SaveFileDialog2.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        PdfFileName = SaveFileDialog2.FileName

        ' do_calc stores and recalculates the shown record first, so the output reflects the form.
        do_calc()
        beam_t_pdf()    'Pdf作成

    End Sub
#End Region

#Region "印刷"
    '------------------------------------------------------------
    '   印刷実行
    '------------------------------------------------------------
    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click

        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        ' A new PrinterSettings object is given to the dialog each time it opens.
        PrintDialog1.PrinterSettings = New PrinterSettings
        If PrintDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        do_calc()

        ' Both counters start at 1 before Print raises the page events.
        pr_page_count = 1       '印刷ページ
        pr_data_count = 1
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = cur_name
        PrintDocument1.Print()

    End Sub
#End Region

    '------------------------------------------------------------
    '   フォームロード
    '------------------------------------------------------------
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' load0 is set to 1 and the window is placed at cur_left and 30 pixels below cur_top. The
        ' dialogs start in cur_dir and use the filters from get_ext_name.
        load0 = 1

        Me.Text = frm_caption()
        Me.Left = cur_left
        Me.Top = cur_top + 30

        '初期フォルダの設定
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

        If bTaskBar = True Then
            Me.ShowInTaskbar = True
        Else
            Me.ShowInTaskbar = False
        End If

        '以下その他の初期化
        'コントロール配列再設定
        picCmq(0) = picCmq0
        picCmq(1) = picCmq1
        picCmq(2) = picCmq2
        picCmq(3) = picCmq3

        ' The designer controls are gathered into indexed arrays so the methods above can address
        ' load case i and field j. These arrays must be filled before init_cmq and set_ctr_cmq run
        ' at the end of this handler.
        txtDatf2(0, 0) = txtDatf0_0
        txtDatf2(0, 1) = txtDatf0_1
        txtDatf2(0, 2) = txtDatf0_2
        txtDatf2(0, 3) = txtDatf0_3
        txtDatf2(0, 4) = txtDatf0_4
        txtDatf2(1, 0) = txtDatf1_0
        txtDatf2(1, 1) = txtDatf1_1
        txtDatf2(1, 2) = txtDatf1_2
        txtDatf2(1, 3) = txtDatf1_3
        txtDatf2(1, 4) = txtDatf1_4
        txtDatf2(2, 0) = txtDatf2_0
        txtDatf2(2, 1) = txtDatf2_1
        txtDatf2(2, 2) = txtDatf2_2
        txtDatf2(2, 3) = txtDatf2_3
        txtDatf2(2, 4) = txtDatf2_4
        txtDatf2(3, 0) = txtDatf3_0
        txtDatf2(3, 1) = txtDatf3_1
        txtDatf2(3, 2) = txtDatf3_2
        txtDatf2(3, 3) = txtDatf3_3
        txtDatf2(3, 4) = txtDatf3_4

        lblInp1(0, 0) = lblInp10_0
        lblInp1(0, 1) = lblInp10_1
        lblInp1(0, 2) = lblInp10_2
        lblInp1(0, 3) = lblInp10_3
        lblInp1(0, 4) = lblInp10_4
        lblInp1(1, 0) = lblInp11_0
        lblInp1(1, 1) = lblInp11_1
        lblInp1(1, 2) = lblInp11_2
        lblInp1(1, 3) = lblInp11_3
        lblInp1(1, 4) = lblInp11_4
        lblInp1(2, 0) = lblInp12_0
        lblInp1(2, 1) = lblInp12_1
        lblInp1(2, 2) = lblInp12_2
        lblInp1(2, 3) = lblInp12_3
        lblInp1(2, 4) = lblInp12_4
        lblInp1(3, 0) = lblInp13_0
        lblInp1(3, 1) = lblInp13_1
        lblInp1(3, 2) = lblInp13_2
        lblInp1(3, 3) = lblInp13_3
        lblInp1(3, 4) = lblInp13_4

        lblInp2(0, 0) = lblInp20_0
        lblInp2(0, 1) = lblInp20_1
        lblInp2(0, 2) = lblInp20_2
        lblInp2(0, 3) = lblInp20_3
        lblInp2(0, 4) = lblInp20_4
        lblInp2(1, 0) = lblInp21_0
        lblInp2(1, 1) = lblInp21_1
        lblInp2(1, 2) = lblInp21_2
        lblInp2(1, 3) = lblInp21_3
        lblInp2(1, 4) = lblInp21_4
        lblInp2(2, 0) = lblInp22_0
        lblInp2(2, 1) = lblInp22_1
        lblInp2(2, 2) = lblInp22_2
        lblInp2(2, 3) = lblInp22_3
        lblInp2(2, 4) = lblInp22_4
        lblInp2(3, 0) = lblInp23_0
        lblInp2(3, 1) = lblInp23_1
        lblInp2(3, 2) = lblInp23_2
        lblInp2(3, 3) = lblInp23_3
        lblInp2(3, 4) = lblInp23_4

        cboCmqNum(0) = cboCmqNum0
        cboCmqNum(1) = cboCmqNum1
        cboCmqNum(2) = cboCmqNum2
        cboCmqNum(3) = cboCmqNum3

        chkDati2(0) = chkDati20
        chkDati2(1) = chkDati21
        chkDati2(2) = chkDati22
        chkDati2(3) = chkDati23

        radCmqPic(0, 0) = radPic0_0
        radCmqPic(0, 1) = radPic0_1
        radCmqPic(1, 0) = radPic1_0
        radCmqPic(1, 1) = radPic1_1
        radCmqPic(2, 0) = radPic2_0
        radCmqPic(2, 1) = radPic2_1
        radCmqPic(3, 0) = radPic3_0
        radCmqPic(3, 1) = radPic3_1

        LinkRedraw(0) = LinkRedraw0
        LinkRedraw(1) = LinkRedraw1
        LinkRedraw(2) = LinkRedraw2
        LinkRedraw(3) = LinkRedraw3

        lblResf(0) = lblResf0                  'Mu
        lblResf(1) = lblResf1                  'Vu
        lblResf(2) = lblResf2                  'λ
        lblResf(3) = lblResf3                  'λb
        lblResf(4) = lblResf4                  'ηb
        lblResf(5) = lblResf5                  'Mmax
        lblResf(6) = lblResf6                  'fb
        lblResf(7) = lblResf7                  'fs
        lblResf(8) = lblResf8                  'fc
        lblResf(9) = lblResf9                  'δ1
        lblResf(10) = lblResf10                'δ2
        lblResf(11) = lblResf11                'δb
        lblResf(12) = lblResf12                'ｆs0
        lblResf(13) = lblResf13                'Zxc
        lblResf(14) = lblResf14                'Zxt

        ' lblResf holds fifteen labels, indices 0 to 14, and the comments above name each result
        ' shown in them.
        For i As Integer = 0 To 14
            lblResf(i).Text = ""
        Next
        txtDatf3(0) = txtDatf30
        txtDatf3(1) = txtDatf31
        txtDatf3(2) = txtDatf32
        txtDatf3(3) = txtDatf33

        ' Five bolt entries come from blt_c(0) to blt_c(4). An opt(4) outside -1 to 4 would make
        ' show_dat throw when it sets SelectedIndex.
        For i As Integer = 0 To 4
            cboBolt.Items.Add(blt_c(i))
        Next

        For i As Integer = 0 To 3
            For j As Integer = 0 To 4
                txtDatf2(i, j).Multiline = False
                txtDatf2(i, j).Height = 19
            Next
        Next
        cboShape.Items.Add("H-特殊")
        ' This caption is the exact text mnuName_Click compares against to include the section
        ' list.
        mnuSaveMat.Text = "形鋼リストを含めて保存(&T)..."
        ToolTip1.SetToolTip(LabelL, "スパン長")
        ToolTip1.SetToolTip(LabelLb, "圧縮フランジの支点間距離")
        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = System.Windows.Forms.Shortcut.CtrlF

        '下記以外はコントロール初期値で設定
        txtDatf10.Text = ""
        txtDatf11.Text = ""
        txtDatf30.Text = ""
        txtDatf31.Text = ""
        txtDatf32.Text = ""
        txtDatf33.Text = ""
        lblSection.Text = ""

        init_cmq()
        set_ctr_cmq()

    End Sub
    '------------------------------------------------------------
    '   フォームが表示された時
    '------------------------------------------------------------
    Private Sub frmUpdate_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Once mode is 1, later activations return at once. The record load below runs only while
        ' mode is not 1.
        If mode = 1 Then Exit Sub

        mode = 1
        Me.Text = frm_caption()

        ' When current is 0, the last record is read and shown. If the read fails the form is
        ' closed, and the Closing handler turns that into hiding.
        If current = 0 Then         '初期値　または　新規にデータがセットされた時
            current = counter
            If do_read(current) > 0 Then    '最後のデータを読込
                show_dat()      '画面にデータをセット
                set_ctr(0)         'コントロール設定
                show_res()      '結果表示
                show_section()      '公称断面
            Else
                Me.Close()
            End If
        End If

        set_stat()      '前後ボタンの状態設定

        title_set()

    End Sub

    ''' <summary>
    ''' Closing is cancelled every time and the form is only hidden, so the instance and its shared
    ''' data stay available for the next showing.
    ''' </summary>
    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        'フォームを閉じる場合

        e.Cancel = True
        Me.Visible = False

    End Sub
End Class
