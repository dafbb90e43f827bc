''' <summary>
''' Form for browsing and updating the stored beam data sets. SRC6Mod.current is the 1-based record
''' on screen and SRC6Mod.counter is the record count.
''' </summary>
Public Class frmBeamEx0

    '共通設定値
    Dim datf(24) As Single
    ''' <summary>
    ''' datf(0)-(14) come from the text boxes and datf(16)-(17) from cboFc and cboGamma; dati(0)-(5)
    ''' hold the combo indexes and the check state.
    ''' </summary>
    Dim dati(14) As Integer
    ''' <summary>
    ''' resf holds the result values that beam_ref reads and beam_170 writes with each record.
    ''' show_res passes it to beam_dsp, and picGraph_Paint passes it to beam_draw, so the labels and
    ''' the graph show whatever these arrays held at the last read or calculation.
    ''' </summary>
    Dim resf(14) As Double
    ''' <summary>
    ''' title is the record title that is read and written together with datf, dati and resf.
    ''' Get_Val fills it from cboTitle.Text or from cur_title, and show_dat puts it back into
    ''' cboTitle.
    ''' </summary>
    Dim title As String

    '内部変数
    Dim lblResf(3) As Label                 '結果数値用ラベル配列
    ''' <summary>
    ''' txtDatf(i) is the text box for datf(i). The links are made in frmUpdate_Load, so any loop
    ''' over txtDatf works only after Load has run.
    ''' </summary>
    Dim txtDatf(14) As TextBox               'テキストボックス用配列
    ''' <summary>
    ''' The title of the shown case, taken again on DropDown before a pick replaces the text.
    ''' </summary>
    Dim cur_title As String                 'タイトル変更用

    ''' <summary>
    ''' The constructor only builds the designer controls. The lblResf and txtDatf arrays stay empty
    ''' until frmUpdate_Load fills them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化処理をInitializeComponent() 呼び出しの後で追加します。

    End Sub

    '----------------------------------------------------------------------
    '　機能：データ計算
    '
    '　引数：
    '
    '　戻値：1:正常終了
    '
    '　備考：p_write()は失敗する事はありえないハズ
    '----------------------------------------------------------------------
    Private Function do_calc() As Integer
        ' Reading the screen first means beam_170 stores and computes the values being edited, not
        ' the ones from the last read. With nStat 0, the title typed in cboTitle becomes the
        ' record title.
        Get_Val(0)
        ' The result is shown only when the write returns more than 0. Raising t_count marks
        ' unsaved work, and mnuNew, mnuOpen, mnuOpenZip and mnuImpXML check it before asking
        ' inf_100(10). mnuPdf, mnuPrint and mnuPreview ignore the 0 or 1 returned here and carry
        ' on either way.
        If do_write(SRC6Mod.current) > 0 Then
            show_res()
            SRC6Mod.t_count = SRC6Mod.t_count + 1
            Return 1
        End If
        Return 0
    End Function
    '----------------------------------------------------------------------
    '　機能：データの読み込み（計算用）
    '
    '　引数：n As Integer      I/ データ番号
    '
    '　戻値： 1=正常
    '         0=データなし
    '
    '　備考：
    '----------------------------------------------------------------------
    Private Function do_read(ByVal n As Integer) As Integer
        ' beam_ref fills all four form fields for record n, and its return value is passed
        ' straight back. Callers count only a value above 0 (mnuOpenZip: not 0) as success, and
        ' change the screen or SRC6Mod.current only after that.
        do_read = beam_ref(datf, dati, resf, title, n)
    End Function
    '----------------------------------------------------------------------
    '　機能：計算結果の書き込み
    '
    '　引数：current As Integer      I/ 現在のデータ番号
    '
    '　戻値：正常時 = 1
    '
    '　備考：
    '----------------------------------------------------------------------
    Private Function do_write(ByVal current As Integer) As Integer
        ' The arrays must already hold the screen values, so every caller runs Get_Val just before
        ' this. do_calc, show_before, show_next and cboTitle_SelectedIndexChanged test the return
        ' value. The save handlers call this with Call and go on whatever it returns.
        do_write = beam_170(datf, dati, resf, title, current, 0)
    End Function
    '----------------------------------------------------------------------
    '　機能：データを内部変数にセットする
    '
    '　引数：nStat 0:コンボボックスのテキストをタイトルとする
    '              1:cur_titleをタイトルとする
    '
    '　戻値：
    '
    '　備考：
    '----------------------------------------------------------------------
    Private Sub Get_Val(Optional ByVal nStat As Integer = 0)
        ' nStat 1 is used by cboTitle_SelectedIndexChanged. At that point cboTitle.Text already
        ' shows the newly picked item, so the record being left must keep the title held in
        ' cur_title.
        Dim i As Integer

        ' str_to_float turns each box's text into datf(0)-(14). datf(15) is not touched here, so
        ' it keeps the value beam_ref last read for this record.
        For i = 0 To 14
            datf(i) = SRC6Mod.str_to_float(txtDatf(i).Text)
        Next
        datf(16) = SRC6Mod.str_to_float(cboFc.Text)
        datf(17) = SRC6Mod.str_to_float(cboGamma.Text)

        ' SelectedIndex is -1 when a combo has no selection, and that value is stored unchanged.
        ' show_dat later sets the same index back.
        dati(0) = cboKind.SelectedIndex
        dati(1) = cboFreq.SelectedIndex
        dati(2) = cboGuide.SelectedIndex
        dati(3) = cboLevel1.SelectedIndex
        dati(4) = cboLevel2.SelectedIndex
        ' The check state is kept as an integer in dati(5), and show_dat turns it back with
        ' int_to_bool.
        dati(5) = SRC6Mod.bool_to_int(chkTeigen.Checked)

        ' With nStat 0, cur_title follows the typed text, so a later Get_Val(1) repeats this same
        ' title.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        ' frm_act 1 makes cboTitle_SelectedIndexChanged exit at once. Replacing the list entry
        ' therefore cannot start another save-and-read cycle.
        SRC6Mod.frm_act = 1
        Try
            ' List items are 0-based and records 1-based, so record 3 is item 2. If current - 1 is
            ' outside the list (current 0, or the list not yet filled by title_set), the exception
            ' is caught and the list stays as it was.
            cboTitle.Items(SRC6Mod.current - 1) = title
        Catch ex As Exception
        End Try
        SRC6Mod.frm_act = 0
    End Sub
    '----------------------------------------------------------------------
    '　機能：項目の入力状況を設定する
    '
    '　引数：
    '
    '　戻値：
    '
    '　備考：
    '----------------------------------------------------------------------
    Private Sub set_ctr()
        Dim i As Integer
        Dim b1 As Boolean

        ' A reinforced-concrete beam takes B, D, Fc and unit weight, a steel one the H section
        ' (boxes 2-6).
        b1 = cboKind.SelectedIndex = 0
        ' Selecting kind 0 enables boxes 0-1, cboFc and cboGamma and disables boxes 2-6; any other
        ' kind does the reverse. Get_Val still reads every box, enabled or not.
        txtDatf(0).Enabled = b1
        txtDatf(1).Enabled = b1
        cboFc.Enabled = b1
        cboGamma.Enabled = b1
        For i = 2 To 6
            txtDatf(i).Enabled = Not b1
        Next

        ' The static deflection (box 11) serves frequency method 0, the given frequency (box 12)
        ' method 2.
        txtDatf(11).Enabled = cboFreq.SelectedIndex = 0
        ' With frequency method 1, box 11 and box 12 are both disabled.
        txtDatf(12).Enabled = cboFreq.SelectedIndex = 2

        ' Guide index 0 enables cboLevel1 and disables cboLevel2; any other index does the
        ' reverse. So only one level combo can be edited at a time, though dati stores both
        ' indexes.
        b1 = cboGuide.SelectedIndex = 0

        cboLevel1.Enabled = b1
        cboLevel2.Enabled = Not b1
    End Sub
    '----------------------------------------------------------------------
    '　機能：現在のデータの状況を表示する
    '
    '　引数：
    '
    '　戻値：
    '
    '　備考：
    '----------------------------------------------------------------------
    Private Sub set_stat()
        ' With record 3 of 5, the label reads "3 / 5".
        lblCount.Text = CStr(SRC6Mod.current) & " / " & CStr(SRC6Mod.counter)

        ' ToolBar2 buttons 1 and 2 are previous and next, as in ToolBar2_ButtonClick. All four
        ' controls are enabled first and then switched off at the ends, so leaving an end turns
        ' them back on. With counter 1, previous and next are both disabled.
        ToolBar2.Buttons(1).Enabled = True
        ToolBar2.Buttons(2).Enabled = True
        mnuBefore.Enabled = True
        mnuNext.Enabled = True

        If SRC6Mod.current = 1 Then
            ToolBar2.Buttons(1).Enabled = False
            mnuBefore.Enabled = False
        End If

        If SRC6Mod.current = SRC6Mod.counter Then
            ToolBar2.Buttons(2).Enabled = False
            mnuNext.Enabled = False
        End If
        Me.Text = frm_caption()
    End Sub
    '----------------------------------------------------------------------
    '　機能：前のデータを表示
    '
    '　引数：
    '
    '　戻値：
    '
    '　備考：
    '----------------------------------------------------------------------
    Private Sub show_before()
        ' The shown record is written back before the move. If the write fails, nothing changes.
        ' If it succeeds but record current - 1 can't be read, the old record stays on screen with
        ' current unchanged.
        Get_Val(0)
        If do_write(SRC6Mod.current) > 0 Then
            If do_read(SRC6Mod.current - 1) > 0 Then
                show_dat()
                set_ctr()
                show_res()
                ' current is lowered only after the new record is on screen. set_stat then shows
                ' the new number and decides which buttons stay enabled.
                SRC6Mod.current = SRC6Mod.current - 1
                set_stat()
            End If
        End If
    End Sub
    '----------------------------------------------------------------------
    '　機能：次のデータを表示
    '
    '　引数：
    '
    '　戻値：
    '
    '　備考：
    '----------------------------------------------------------------------
    Private Sub show_next()
        ' Same order as show_before: save the shown record, then read current + 1. The number
        ' moves only when both steps succeed.
        Get_Val(0)
        If do_write(SRC6Mod.current) > 0 Then
            If do_read(SRC6Mod.current + 1) > 0 Then
                show_dat()
                set_ctr()
                show_res()
                SRC6Mod.current = SRC6Mod.current + 1
                set_stat()
            End If
        End If
    End Sub
    '----------------------------------------------------------------------
    '　機能：データの表示
    '
    '　引数：
    '
    '　戻値：
    '
    '　備考：do_read() の後に呼ぶ
    '----------------------------------------------------------------------
    Private Sub show_dat()
        Dim i As Integer

        ' frm_act = 1 stops the cboKind, cboFreq and cboGuide handlers from calling set_ctr for each
        ' control set here, so every caller runs set_ctr itself afterwards.
        SRC6Mod.frm_act = 1
        ' show_dat must follow a successful do_read, because it copies the form arrays into the
        ' controls. float_to_str takes 0 as its second argument for every value here.
        For i = 0 To 14
            txtDatf(i).Text = SRC6Mod.float_to_str(datf(i), 0)
        Next
        cboFc.Text = SRC6Mod.float_to_str(datf(16), 0)
        cboGamma.Text = SRC6Mod.float_to_str(datf(17), 0)

        ' Setting SelectedIndex raises the handlers of these combos. While frm_act is 1 they skip
        ' set_ctr, so the enabled states are set once by the caller after all values are in place.
        cboKind.SelectedIndex = dati(0)
        cboFreq.SelectedIndex = dati(1)
        cboGuide.SelectedIndex = dati(2)
        cboLevel1.SelectedIndex = dati(3)
        cboLevel2.SelectedIndex = dati(4)
        chkTeigen.Checked = SRC6Mod.int_to_bool(dati(5))

        ' cur_title is reset to the loaded title so that a later Get_Val(1) writes this record's
        ' title back. Setting cboTitle.Text runs while frm_act is 1, so it cannot trigger a record
        ' switch.
        cboTitle.Text = title
        cur_title = title
        SRC6Mod.frm_act = 0
    End Sub
    '----------------------------------------------------------------------
    '　機能：結果の表示
    '
    '　引数：
    '
    '　戻値：
    '
    '　備考：
    '----------------------------------------------------------------------
    Private Sub show_res()
        ' There is one flag per result label (indexes 0-3), and beam_dsp is called with 3 as its
        ' last argument.
        Dim nStat(3) As Integer
        Dim i As Integer

        ' beam_dsp fills m_dsp with the result texts and nStat with one flag per line; a nonzero
        ' flag shows that line in red.
        beam_dsp(datf, dati, resf, nStat, 3)
        For i = 0 To 3
            lblResf(i).Text = m_dsp(i)
            If nStat(i) = 0 Then
                lblResf(i).ForeColor = Drawing.Color.Black
            Else
                lblResf(i).ForeColor = Drawing.Color.Red
            End If
        Next
        ' pic_clear wipes the box at once, and Refresh forces an immediate repaint. In that
        ' repaint picGraph_Paint draws the new dati and resf through beam_draw.
        pic_clear()
        picGraph.Refresh()
    End Sub
    '----------------------------------------------------------------------
    '　機能：Tilte ComboBoxの設定
    '
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub title_set()
        ' The title list is rebuilt from the work file SRC6Mod.FilWrk. Record i's title starts at
        ' byte (i - 1) * datsize + 1 (binary file positions are 1-based), so with a record size D,
        ' record 3 starts at 2D + 1. title_fil reads through file number 1, which is why the file
        ' is opened as number 1.
        Dim i As Integer
        Dim a As String
        Dim tmp As String

        ' frm_act 1 covers the Clear and Add calls, so cboTitle_SelectedIndexChanged does no save
        ' or read while the list is rebuilt.
        SRC6Mod.frm_act = 1

        ' The shown text is kept and put back after the rebuild, so clearing the items does not
        ' change the title on screen.
        tmp = cboTitle.Text

        cboTitle.Items.Clear()
        FileOpen(1, SRC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To SRC6Mod.counter
            SRC6Mod.title_fil(a, 1, ((i - 1) * SRC6Mod.datsize) + 1)
            cboTitle.Items.Add(a)
        Next
        FileClose(1)

        cboTitle.Text = tmp
        SRC6Mod.frm_act = 0
    End Sub
    '----------------------------------------------------------------------
    '　機能：PictureBoxのクリア
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub pic_clear()
        Dim g As Graphics

        ' The box is painted white directly through a Graphics object made for it, and that object
        ' is disposed at once. The real drawing happens in picGraph_Paint.
        g = picGraph.CreateGraphics()
        g.Clear(Color.White)
        g.Dispose()
    End Sub
    '----------------------------------------------------------------------
    '　機能：ロード時イベント処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SRC6Mod.load0 = 1

        Me.Text = SRC6Mod.frm_caption()
        ' The form opens at the shared position cur_left / cur_top, moved 30 pixels down.
        Me.Left = SRC6Mod.cur_left
        Me.Top = SRC6Mod.cur_top + 30

        OpenFileDialog1.InitialDirectory = SRC6Mod.cur_dir
        SaveFileDialog1.InitialDirectory = SRC6Mod.cur_dir
        OpenFileDialog1.Filter = SRC6Mod.get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = SRC6Mod.get_ext_name()
        SaveFileDialog1.FilterIndex = 1

        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1
        Me.ShowInTaskbar = SRC6Mod.bTaskBar

        Dim i As Integer
        ' The result labels are gathered into an array so show_res can fill them in one loop by
        ' index.
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        For i = 0 To 3
            lblResf(i).Text = ""
        Next

        ' Array index i maps to the designer box named txtDatf1 followed by i. For example,
        ' txtDatf(10) is txtDatf110. Get_Val, show_dat and set_ctr all rely on this order.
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
        For i = 0 To 14
            txtDatf(i).Text = ""
        Next

        ' cboFc offers seven fixed values and starts at 21. Get_Val reads its Text, not
        ' SelectedIndex, so a typed value is also taken.
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"

        'ツールチップ設定
        ToolTip1.SetToolTip(LabelH, "H形鋼のせい")
        ToolTip1.SetToolTip(LabelB2, "H形鋼のフランジ幅")

        ' The graph box gets a fixed size of 336 by 436 pixels.
        picGraph.Width = 336
        picGraph.Height = 436

        ' The text and Ctrl+F shortcut of the Next menu item are set in code.
        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = System.Windows.Forms.Shortcut.CtrlF
    End Sub

    '----------------------------------------------------------------------
    '　機能：アクティベイト時イベント
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub frmUpdate_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires each time the form gets focus. Once mode is 1, the rest runs only after
        ' mode has been changed elsewhere.
        If SRC6Mod.mode = 1 Then Exit Sub

        SRC6Mod.mode = 1

        Me.Text = SRC6Mod.frm_caption()

        ' current 0 means no record is shown yet; mnuNew and mnuErase set it to 0. The last record
        ' (counter) is shown. If it can't be read, Close runs, and frmUpdate_Closing turns that
        ' into hiding.
        If SRC6Mod.current = 0 Then     '初回はカレントデータを表示
            SRC6Mod.current = SRC6Mod.counter
            If do_read(SRC6Mod.current) > 0 Then
                show_dat()
                set_ctr()
                show_res()
            Else
                Close()
            End If
        End If

        ' These run on each first activation, including when current was already set, so the
        ' counter label, buttons and title list match the shared state.
        set_stat()
        title_set()
    End Sub

    '----------------------------------------------------------------------
    '　機能：フォームを閉じる時のイベント処理
    '　引数：なし
    '　戻値：なし
    '　備考：フォームは削除せずに不可視とする
    '----------------------------------------------------------------------
    Private Sub frmUpdate_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancelling keeps the form object and its fields alive, so every close request (Close()
        ' calls and the window's close box) only hides it.
        e.Cancel = True
        Me.Visible = False
    End Sub

    '=========================================================================
    '       メニューイベント処理
    '=========================================================================

    '----------------------------------------------------------------------
    '　機能：「新規作成」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click

        '変更確認
        If SRC6Mod.t_count > 0 Then
            ' A 0 from inf_100(10) cancels the new file. Otherwise t_count is reset here. The open
            ' handlers leave t_count as it is.
            If SRC6Mod.inf_100(10) = 0 Then Exit Sub
            SRC6Mod.t_count = 0
        End If

        'カウンタ・カレントデータをクリア
        SRC6Mod.counter = 0
        ' With current at 0, the next Activated takes its first-show branch.
        SRC6Mod.current = 0

        SRC6Mod.cur_name = ""
        SRC6Mod.cur_path = ""
        ' The form is hidden, not closed, so it can be shown again later.
        Me.Visible = False
    End Sub
    '----------------------------------------------------------------------
    '　機能：「開く」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Dim d_count As Integer

        '変更確認
        If SRC6Mod.t_count > 0 Then
            If SRC6Mod.inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = SRC6Mod.cur_dir
        ' Cancelling the dialog leaves the data and all file names unchanged.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' read_data gets the file name and returns a count. The code below then uses
        ' SRC6Mod.counter as the record count without setting it itself.
        d_count = SRC6Mod.read_data(OpenFileDialog1.FileName)

        ' A count of 0 or less stops here, before any path or name is changed.
        If d_count <= 0 Then Exit Sub

        '各種名称、パス等をセット
        SRC6Mod.cur_path = OpenFileDialog1.FileName
        SRC6Mod.cur_name = System.IO.Path.GetFileNameWithoutExtension(SRC6Mod.cur_path)
        SRC6Mod.cur_dir = System.IO.Path.GetDirectoryName(SRC6Mod.cur_path)
        ' The path, name and folder are updated before put_recent_file and frm_caption, which both
        ' use these shared values.
        SRC6Mod.put_recent_file()

        Me.Text = SRC6Mod.frm_caption()

        ' The main form's caption becomes job_name, then "（追加） - ", then the file name without
        ' extension.
        Beam.frmMain.Text = SRC6Mod.job_name + "（追加） - " + SRC6Mod.cur_name

        'タイトルセット
        title_set()

        ' After opening, the last record is shown. The title list is filled first, so Get_Val can
        ' later rename item current - 1.
        SRC6Mod.current = SRC6Mod.counter
        If do_read(SRC6Mod.current) = 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()
        set_stat()
    End Sub
    '----------------------------------------------------------------------
    '　機能：「名前をつけて保存」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, _
        mnuNameOld.Click
        ' mnuName and mnuNameOld share this handler, and only the sender's exact text sets nVer to
        ' 1. sender is an Object, so .text is looked up at run time.
        Dim nVer As Integer

        '旧版形式保存時はフラグをセット
        nVer = 0
        If sender.text = "旧版の形式で保存(&L)..." Then
            nVer = 1
        End If

        Get_Val(0)
        ' The shown record is stored in the work data before the whole file is written, so edits
        ' on screen are saved. The return value is not checked.
        Call do_write(SRC6Mod.current)

        SaveFileDialog1.InitialDirectory = SRC6Mod.cur_dir
        ' Cancelling here still leaves the shown record stored by do_write above; only the file
        ' write is skipped.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' nVer 1 is passed as the format flag for the old-version save.
        SRC6Mod.write_data(SaveFileDialog1.FileName, nVer)

        SRC6Mod.cur_path = SaveFileDialog1.FileName
        SRC6Mod.cur_name = System.IO.Path.GetFileNameWithoutExtension(SRC6Mod.cur_path)
        SRC6Mod.cur_dir = System.IO.Path.GetDirectoryName(SRC6Mod.cur_path)
        SRC6Mod.put_recent_file()

        Me.Text = SRC6Mod.frm_caption()
    End Sub
    '----------------------------------------------------------------------
    '　機能：「PDF文書の作成」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' When bTrial is set, err_100(99, 1) is called and nothing is exported.
        If SRC6Mod.bTrial Then
            SRC6Mod.err_100(99, 1)
            Exit Sub
        End If
        'デフォルトのファイル名
        If SRC6Mod.PdfFileName <> "" Then
            ' The folder of the last PDF, kept in PdfFileName, becomes the dialog's starting
            ' folder.
            SaveFileDialog2.InitialDirectory = _
                System.IO.Path.GetDirectoryName(SRC6Mod.PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() <> DialogResult.OK Then Exit Sub
        SRC6Mod.PdfFileName = SaveFileDialog2.FileName
        ' The record is stored and recalculated before beam_Pdf builds the document. The result of
        ' do_calc is not checked.
        do_calc()
        beam_Pdf()
    End Sub
    '----------------------------------------------------------------------
    '　機能：「上書き保存」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        'ファイルが決定していない時は名前をつけて保存
        If SRC6Mod.cur_name = "" Then
            ' cur_name is empty after mnuNew and after an XML import, so the first save asks for a
            ' file name.
            Call mnuName_Click(sender, e)
            Exit Sub
        End If

        Get_Val(0)
        Call do_write(SRC6Mod.current)

        ' When QueryZip says cur_path is not an archive, the data goes straight to cur_path.
        ' Otherwise it goes to FilTmp first, and frmWriteZip.OverwriteZipFile updates the archive
        ' at cur_path under cur_name.
        If SRC6Mod.QueryZip(SRC6Mod.cur_path) = False Then  '通常の上書き保存
            SRC6Mod.write_data(SRC6Mod.cur_path, 0)
        Else        '書庫ファイルの圧縮ファイルを更新
            SRC6Mod.write_data(SRC6Mod.FilTmp, 0)
            Dim frmF As New frmWriteZip
            frmF.OverwriteZipFile(SRC6Mod.cur_path, SRC6Mod.cur_name)
            frmF.Dispose()
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：「書庫ファイルを開く」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        '変更確認
        If SRC6Mod.t_count > 0 Then
            If SRC6Mod.inf_100(10) = 0 Then Exit Sub
        End If

        ' OpenZipFile runs the archive selection. An nStat of 0 or less means nothing was taken,
        ' and the form is disposed without reading.
        Dim frmF As New frmReadZip          'ZIPファイル選択フォーム
        Dim d_count As Integer

        frmF.OpenZipFile()  'ファイルダイアログ
        If frmF.nStat <= 0 Then
            frmF.Dispose()
            Exit Sub
        End If

        ' The extracted data in FilTmp is read as if it were a normal data file.
        d_count = SRC6Mod.read_data(SRC6Mod.FilTmp) '下位モジュールでエラー処理
        If d_count > 0 Then
            ' cur_path becomes the archive itself, while cur_name comes from the file chosen
            ' inside it (strFile). This lets mnuSave detect the archive and overwrite it.
            SRC6Mod.cur_path = frmF.strZip
            SRC6Mod.cur_name = System.IO.Path.GetFileNameWithoutExtension(frmF.strFile)
            SRC6Mod.cur_dir = System.IO.Path.GetDirectoryName(SRC6Mod.cur_path)
            SRC6Mod.put_recent_file()
            Me.Text = SRC6Mod.frm_caption()

            Beam.frmMain.Text = SRC6Mod.job_name + "（追加） - " + SRC6Mod.cur_name

            'タイトルセット
            title_set()
            SRC6Mod.current = SRC6Mod.counter
            If do_read(SRC6Mod.current) <> 0 Then
                show_dat()

                set_ctr()

                show_res()
                set_stat()
            End If
        End If

        ' The temporary file is deleted whether or not the read found records. The early exit at
        ' nStat <= 0 returns before this point.
        System.IO.File.Delete(SRC6Mod.FilTmp)       '一時ファイルの削除
        frmF.Dispose()
    End Sub
    '----------------------------------------------------------------------
    '　機能：「書庫ファイルに保存」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        ' The shown record is stored and the data written to FilTmp before the archive location is
        ' chosen. The names change only when SaveZipFile reports nStat above 0.
        Get_Val(0)
        Call do_write(SRC6Mod.current)
        SRC6Mod.write_data(SRC6Mod.FilTmp, 0)      'データを一時ファイルに書き込む

        Dim frmF As New frmWriteZip
        frmF.SaveZipFile()      'フォルダ選択
        If frmF.nStat > 0 Then
            SRC6Mod.cur_path = frmF.strZip      '各種名
            SRC6Mod.cur_name = System.IO.Path.GetFileNameWithoutExtension(frmF.strFile)
            SRC6Mod.cur_dir = System.IO.Path.GetDirectoryName(SRC6Mod.cur_path)
            SRC6Mod.put_recent_file()
            Me.Text = SRC6Mod.frm_caption()
        End If

        frmF.Dispose()
    End Sub

    '----------------------------------------------------------------------
    '　機能：「XML/HTML文書の作成」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click

        'XML出力用のサブルーチン呼び出し

        'データが存在しない場合
        If SRC6Mod.counter = 0 Then
            ' With no records, err_100(12, 0) is called and no export is done.
            SRC6Mod.err_100(12, 0)
            Exit Sub
        End If
        ' A return of 0 or less from load_exp_xml stops before beam_190 gets the form's arrays.
        If Beam.load_exp_xml() <= 0 Then Exit Sub

        Call beam_190(datf, dati, resf, title)

    End Sub
    '----------------------------------------------------------------------
    '　機能：「XML文書の読込み」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles mnuImpXml.Click
        '変更確認
        If SRC6Mod.t_count > 0 Then
            If SRC6Mod.inf_100(10) = 0 Then Exit Sub
        End If

        '前回のファイル位置をデフォルトに設定
        If XmlMod.XmlFileName <> "" Then
            ' The folder of the last XML file becomes the dialog's starting folder.
            OpenFileDialog2.InitialDirectory = _
                System.IO.Path.GetDirectoryName(XmlMod.XmlFileName)
        End If
        'ダイアログでファイル名格納
        If OpenFileDialog2.ShowDialog() <> DialogResult.OK Then Exit Sub
        XmlMod.XmlFileName = OpenFileDialog2.FileName

        'ファイル状態を初期化
        Dim d_count As Integer
        ' beam_200 returns the imported record count; unlike read_data, counter is set here by the
        ' caller.
        d_count = Beam.beam_200(datf, dati, resf, title)

        '入力データが1件以上あればファイル状態をセット
        If d_count <= 0 Then Exit Sub
        ' cur_name is cleared so the next mnuSave goes to Save As, not to a file on disk.
        SRC6Mod.counter = d_count
        SRC6Mod.cur_name = ""
        Me.Text = SRC6Mod.frm_caption()

        'タイトルセット
        title_set()

        'データを表示
        SRC6Mod.current = SRC6Mod.counter
        ' As after a file open, the last imported record is shown.
        If do_read(SRC6Mod.current) = 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()
        set_stat()
    End Sub

    '----------------------------------------------------------------------
    '　機能：「印刷」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        ' The trial check matches mnuPdf: err_100(99, 1) and no printing.
        If SRC6Mod.bTrial Then
            SRC6Mod.err_100(99, 1)
            Exit Sub
        End If
        ' New PrinterSettings are made on each print, so the dialog does not start from the
        ' previous choice.
        PrintDialog1.PrinterSettings = New Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' The shown record is stored and recalculated before the pages are made.
        Call do_calc()

        ' Both counters must be 1. PrintDocument1_PrintPage stops at once if either is 0, and runs
        ' pr_init only when the page count is 1.
        SRC6Mod.pr_page_count = 1           '印刷頁制御のリセット
        SRC6Mod.pr_data_count = 1
        ' The printer chosen in the dialog is passed to the document before Print starts the
        ' PrintPage events.
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = SRC6Mod.cur_name
        PrintDocument1.Print()

    End Sub
    '----------------------------------------------------------------------
    '　機能：「印刷プレビュー」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim frm As New frmPreview

        ' The preview works from freshly calculated data, with the same counter reset as printing.
        Call do_calc()

        SRC6Mod.pr_page_count = 1           '印刷頁制御のリセット
        SRC6Mod.pr_data_count = 1
        PrintDocument1.DocumentName = SRC6Mod.cur_name
        frm.PrintPreviewControl1.Document = PrintDocument1
        ' An OK result from the preview form runs mnuPrint_Click. That handler again checks
        ' bTrial, recalculates and resets the counters before printing.
        If frm.ShowDialog() = DialogResult.OK Then
            Call mnuPrint_Click(sender, e)
        End If
        frm.Dispose()
    End Sub

    '----------------------------------------------------------------------
    '　機能：「データを選択して印刷」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuDataPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg is set to -1 before load_print_data. A value of 1 afterwards means print
        ' directly, and anything else opens the preview. pr_some_data is 1 only while that print
        ' or preview runs, and is reset to 0 whatever the path.
        SRC6Mod.job_flg = -1
        If Beam.load_print_data() > 0 Then

            SRC6Mod.pr_some_data = 1            '印刷データ取得済みフラグ

            If SRC6Mod.job_flg = 1 Then
                Call mnuPrint_Click(sender, e)  'すぐに印刷の場合
            Else
                Call mnuPreview_Click(sender, e)    'プレビュー表示の場合
            End If
        End If

        SRC6Mod.pr_some_data = 0            '初期化
    End Sub

    '----------------------------------------------------------------------
    '　機能：「データを印刷書式の設定」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click

        '一覧表を呼び出し
        Call Beam.load_prn_style()

    End Sub

    '----------------------------------------------------------------------
    '　機能：「閉じる」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        ' Closing from the menu only hides the form, like the close box.
        Me.Visible = False
    End Sub

    '----------------------------------------------------------------------
    '　機能：「終了」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        ' Closing the main form is how the whole program ends from here.
        Beam.frmMain.Close()
    End Sub
    '----------------------------------------------------------------------
    '　機能：前のデータを表示
    '
    '　引数：なし
    '
    '　戻値：なし
    '
    '　備考：ToolBar 及び Menu のイベント処理ルーチン
    '----------------------------------------------------------------------
    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        ' Toolbar button 1 also reaches this through ToolBar2_ButtonClick.
        show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    '----------------------------------------------------------------------
    '　機能：現在のデータを元に戻す
    '
    '　引数：なし
    '
    '　戻値：なし
    '
    '　備考：ToolBar 及び Menu のイベント処理ルーチン
    '----------------------------------------------------------------------
    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        ' Undo rereads the stored record without Get_Val or do_write, so edits on screen are
        ' thrown away.
        If do_read(SRC6Mod.current) <= 0 Then Exit Sub              '現在のデータを読み込み

        show_dat()
        set_ctr()
        show_res()
    End Sub
    '----------------------------------------------------------------------
    '　機能：現在のデータを削除
    '
    '　引数：なし
    '
    '　戻値：なし
    '
    '　備考：ToolBar 及び Menu のイベント処理ルーチン
    '        ここで削除したデータは books.wrk に残る（確定するには
    '        メニュー [上書き保存] を実行する必要がある）
    '----------------------------------------------------------------------
    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        Dim s As Integer

        ' With a single record, only the whole data set can be deleted. An answer of 1 from
        ' inf_100(3) clears counter and current and calls Close, which hides the form.
        If SRC6Mod.counter = 1 Then   '最後の１データは削除できない
            s = SRC6Mod.inf_100(3)
            If s = 1 Then   '全データの削除
                SRC6Mod.counter = 0
                SRC6Mod.current = 0
                Me.Close()
            End If
            Exit Sub
        End If
        ' Deleting needs a 1 from inf_100(6) and a result above 0 from delete_data for record
        ' current.
        s = SRC6Mod.inf_100(6)
        If s <> 1 Then Exit Sub
        If SRC6Mod.delete_data(SRC6Mod.current) <= 0 Then Exit Sub

        SRC6Mod.counter = SRC6Mod.counter - 1               '削除処理成功
        ' current is clamped to the new count. For example, deleting record 5 of 5 leaves counter
        ' 4 and current 4; deleting record 2 of 5 leaves current at 2.
        If SRC6Mod.current > SRC6Mod.counter Then SRC6Mod.current = SRC6Mod.counter
        ' mnuReturn_Click reads and shows record current without saving the screen. set_stat and
        ' title_set then update the count and the title list.
        mnuReturn_Click(sender, e)
        set_stat()
        title_set()
    End Sub
    '----------------------------------------------------------------------
    '　機能：任意のデータの削除
    '　引数：なし
    '　戻値：なし
    '  備考：メニューのみで実行（[上書き保存] を同時に実行しないと確定
    '        されない点は同じ
    '----------------------------------------------------------------------
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        ' load_delete returns the new record count in job_flg, and that becomes counter. The last
        ' record is then shown.
        SRC6Mod.job_flg = -1
        If Beam.load_delete() <= 0 Then Exit Sub
        SRC6Mod.counter = SRC6Mod.job_flg
        SRC6Mod.current = SRC6Mod.counter

        If do_read(SRC6Mod.current) <= 0 Then Exit Sub

        ' Here set_ctr runs after show_res. set_ctr only changes Enabled states, so the order does
        ' not change what is shown.
        show_dat()
        show_res()
        set_ctr()
        set_stat()
        title_set()
    End Sub

    '----------------------------------------------------------------------
    '　機能：データの並べ替え
    '---------------------------------------------------------------------
    Private Sub mnuSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        ' After sorting, counter is kept and the last record is shown. title_set lists the titles
        ' in their new order.
        SRC6Mod.job_flg = -1
        If Beam.load_sort() <= 0 Then Exit Sub

        SRC6Mod.current = SRC6Mod.counter

        If do_read(SRC6Mod.current) <= 0 Then Exit Sub

        show_dat()
        show_res()
        set_ctr()
        set_stat()
        title_set()
    End Sub
    '----------------------------------------------------------------------
    '　機能：「データの追加」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        ' Adding data is done on the main form, so this only brings it to the front.
        Beam.frmMain.Activate()
    End Sub
    '----------------------------------------------------------------------
    '　機能：「計算」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    '----------------------------------------------------------------------
    '　機能：「ヘルプ」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' With no help file set, the menu does nothing.
        If SRC6Mod.help_file <> "" Then
            Help.ShowHelp(Me, SRC6Mod.help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：「インデックス」メニューの処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If SRC6Mod.help_file <> "" Then
            Help.ShowHelp(Me, SRC6Mod.help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：ToolBar1のイベント処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Toolbar buttons 0-3 map to open, save, print and preview; any other button does nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                mnuOpen_Click(sender, e)
            Case 1
                mnuSave_Click(sender, e)
            Case 2
                mnuPrint_Click(sender, e)
            Case 3
                mnuPreview_Click(sender, e)
            Case Else
                '処理無し
        End Select
    End Sub

    '----------------------------------------------------------------------
    '　機能：ToolBar2イベント処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' Button 0 adds data, and buttons 1 and 2 move to the previous and next record, the same
        ' buttons set_stat turns on and off.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuAdd_Click(sender, e)
            Case 1
                mnuBefore_Click(sender, e)
            Case 2
                mnuNext_Click(sender, e)
        End Select
    End Sub

    '----------------------------------------------------------------------
    '　機能：タイトルコンボボックスドロップ時の処理
    '　引数：なし
    '　戻値：なし
    '----------------------------------------------------------------------
    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        ' The title shown before the list opens is kept. If a pick then replaces the text,
        ' cboTitle_SelectedIndexChanged still saves the record being left under this title.
        cur_title = cboTitle.Text
    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event handled stops the wheel from changing the selection, which would
        ' save and switch records. err_100(98, 0) is called instead.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        SRC6Mod.err_100(98, 0)
    End Sub

    '----------------------------------------------------------------------
    '　機能：タイトルコンボボックスのイベント処理
    '  備考：マウススクロール操作を許可するイベントに値変更を記述
    '        DropDownStyle = ドロップダウンの分類設定ON にする
    '----------------------------------------------------------------------
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim i As Integer
        ' While frm_act is 1, list changes come from code (title_set, show_dat, Get_Val) and must
        ' not switch records.
        If SRC6Mod.frm_act = 1 Then Exit Sub

        ' By now cboTitle.Text already shows the newly picked item, so the title of the record
        ' being left is taken from cur_title, which follows the shown case.
        Get_Val(1)              '現在のデータを保存（名称を変更しようとしている）
        ' If the record being left can't be stored, the list selection goes back to item current -
        ' 1. frm_act is 1 during that, so this handler does not run again.
        If do_write(SRC6Mod.current) <= 0 Then
            SRC6Mod.frm_act = 1
            cboTitle.SelectedIndex = SRC6Mod.current - 1
            SRC6Mod.frm_act = 0
            Exit Sub
        End If

        ' The picked item's index gives the record number; item 0 is record 1.
        i = cboTitle.SelectedIndex + 1
        If do_read(i) <= 0 Then
            ' When the picked record can't be read, the list goes back to the shown record's item.
            cboTitle.SelectedIndex = SRC6Mod.current - 1
            Exit Sub
        End If

        ' current changes only after the read succeeds, just before the record is shown.
        SRC6Mod.current = i
        show_dat()
        set_ctr()
        show_res()
        set_stat()
    End Sub

    '----------------------------------------------------------------------
    '　機能：「計算」ボタン
    '  備考：ボタンを押すとき再計算するだけである。
    '----------------------------------------------------------------------
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Call mnuCalc_Click(sender, e)
    End Sub

    '----------------------------------------------------------------------
    '　機能：コンボボックスのイベント処理
    '  備考：マウススクロール操作を許可するイベントに値変更を記述
    '        DropDownStyle = ドロップダウンの分類設定ON にする
    '----------------------------------------------------------------------
    Private Sub cboGuide_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGuide.SelectedIndexChanged
        ' Changing the guide switches which level combo can be edited, except while show_dat is
        ' filling the form.
        If SRC6Mod.frm_act = 0 Then set_ctr()
    End Sub

    ''' <summary>
    ''' Kind and frequency method share this handler, because set_ctr handles the boxes of both.
    ''' </summary>
    Private Sub cboKind_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKind.SelectedIndexChanged, cboFreq.SelectedIndexChanged
        If SRC6Mod.frm_act = 0 Then set_ctr()
    End Sub

    '----------------------------------------------------------------------
    '　機能：描画イベント処理
    '　備考：グラフの描画
    '----------------------------------------------------------------------
    Private Sub picGraph_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picGraph.Paint
        ' The graph is redrawn from the form's current dati and resf on each paint, including the
        ' one forced by show_res.
        beam_draw(e.Graphics, dati, resf)
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' A counter at 0 means printing has ended or was never set up, so no page is drawn.
        If SRC6Mod.pr_page_count = 0 Or SRC6Mod.pr_data_count = 0 Then Exit Sub

        ' On the first page, pr_init sets the print area from the page size. If it leaves pr_xn or
        ' pr_yn at 0, both counters are cleared and the job ends with no pages.
        If SRC6Mod.pr_page_count = 1 Then
            '印刷範囲の初期設定と座標変換
            SRC6Mod.pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If SRC6Mod.pr_xn = 0 Or SRC6Mod.pr_yn = 0 Then
                SRC6Mod.pr_page_count = 0
                SRC6Mod.pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' beam_180 returns the next data number to print, or 0 when nothing is left.
        SRC6Mod.pr_data_count = beam_180(e.Graphics)

        'V6.1.7 最後のデータを印刷した時に空白ページを作成する不具合の修正
        If SRC6Mod.pr_data_count = 0 Then
            ' A 0 from beam_180 ends the job on this page. Otherwise the page count and max_page
            ' go up and HasMorePages makes the next page call PrintPage again.
            SRC6Mod.pr_page_count = 0
            e.HasMorePages = False
        Else
            SRC6Mod.pr_page_count = SRC6Mod.pr_page_count + 1
            SRC6Mod.max_page = SRC6Mod.max_page + 1
            e.HasMorePages = True
        End If
    End Sub
End Class
