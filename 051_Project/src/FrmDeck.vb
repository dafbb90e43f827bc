' Main window of the deck floor design job: it copies values between the input controls and the
' arrays datf, dati and title, passes them to deck_150 for calculation, and shows the deck_dsp
' results in eight labels coloured by a flag per label. Input sets are stored one at a time with
' deck_170 under the shared counter and read back with deck_ref; the file, ZIP, XML, PDF and print
' commands work through shared routines and the shared state t_count, cur_name, cur_path and
' job_flg. frmMain_Load must run first because it fills the label and text box arrays that the
' other methods index. frm_act is raised while code sets controls so that the shape combo handler
' does not react to those changes.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Partial Public Class frmDeck
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created once together with this form and reused by show_update, which only shows or
    ''' reactivates it; frmMain_Closed disposes it.
    ''' </summary>
    Private frmUpdate As New frmDeck0   '入力・編集フォーム
    '---内部変数---
    Dim datf(17) As Single    '入力値2桁
    ''' <summary>
    ''' Passed to deck_150, deck_ref, deck_170 and deck_dsp; this form never reads it directly, and
    ''' results reach the labels through m_dsp.
    ''' </summary>
    Dim resf(22) As Single    '出力結果
    ''' <summary>
    ''' Slots 0 to 5 hold combo indexes and the spinner value, in the order get_val and show_dat
    ''' use.
    ''' </summary>
    Dim dati(5) As Integer   '入力値1桁
    ''' <summary>
    ''' Saved and restored with each input set and cleared after a successful write.
    ''' </summary>
    Dim title As String     'タイトル
    '---------------  
    Dim lblResf(7) As Label  '結果表示ラベル
    ''' <summary>
    ''' Filled in frmMain_Load; index 14 is the box that mnuWrite never clears and that Load seeds
    ''' with a default.
    ''' </summary>
    Dim txtDatf(15) As TextBox    '入力データボックス

#Region " コード モジュールが展開するコンポーネント "

    ''' <summary>
    ''' Result labels used by the form through the lblResf array rather than by name.
    ''' </summary>
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
#End Region


    '------------------------------------------------------------------------------------
    ' 計算処理
    '------------------------------------------------------------------------------------
    Private Function do_calc() As Integer
        ' Runs the calculation on the current screen values; returns 1 when deck_150 reports a
        ' positive result and 0 otherwise.
        Dim i As Integer

        ' The arrays must be refreshed from the controls first, because deck_150 works only on
        ' datf and dati.
        Call get_val()                              '計算用データの作成
        ' A positive return counts as success; zero or a negative value falls through to clearing
        ' the results.
        If deck_150(datf, dati, resf) > 0 Then  '計算実行
            Call show_res()                         '正常の場合の結果表示
            Return 1
        End If

        ' Results are blanked on failure so that values from an earlier run are not left beside
        ' the new inputs.
        For i = 0 To 7                              'エラーの場合結果表示クリア
            lblResf(i).Text = ""
        Next
        Return 0

    End Function

    '------------------------------------------------------------------------------------
    ' データの読み込み
    '------------------------------------------------------------------------------------
    Private Function do_read(ByVal n As Integer) As Integer

        Dim rt As Integer

        ' Item number n is passed straight to deck_ref, which fills datf, dati, resf and title; a
        ' positive return is treated by callers as success.
        rt = deck_ref(datf, dati, resf, title, n)   'データの読み込み

        Return rt
    End Function

    '------------------------------------------------------------------------------------
    ' データの書き込み
    '------------------------------------------------------------------------------------
    Private Function do_write(ByVal n As Integer) As Integer

        Dim rt As Integer

        ' Passes the current arrays and item number n to deck_170; mnuWrite passes counter + 1, so
        ' items are numbered from 1 and the newest item is number counter.
        rt = deck_170(datf, dati, resf, title, n, 0)    'データの書き込み

        Return rt
    End Function

    '------------------------------------------------------------------------------------
    ' ステータス更新処理
    '------------------------------------------------------------------------------------
    Private Sub set_stat()

        ' f is True only when at least one input set is stored; every command that needs stored
        ' data follows it.
        Dim f As Boolean
        ' With no stored items the current file name is cleared, so a later save goes through the
        ' Save As path in mnuSave_Click.
        If counter = 0 Then
            cur_name = ""
            f = False
        Else
            f = True
        End If
        lblCount.Text = CStr(counter)       '入力項目数
        mnuCopy1.Enabled = f                'データ呼び出し
        mnuCopy2.Enabled = f                'データ呼び出し
        mnuSort.Enabled = f                 'データ項目をソート
        mnuUpdate.Enabled = f               'データの編集・履歴参照
        mnuDelete.Enabled = f               'データの削除
        mnuPrint.Enabled = f                '印刷
        mnuDataPrint.Enabled = f            '計算書印刷
        mnuPreview.Enabled = f              '印刷プレビュー
        mnuName.Enabled = f                 '名前をつけて保存
        mnuSave.Enabled = f                 '上書き保存
        mnuSaveZip.Enabled = f              'ZIP形式で保存
        mnuExpXml.Enabled = f               'データエクスポート
        mnuNameOld.Enabled = f              '旧形式で保存
        mnuPdf.Enabled = f                  'PDF書き込み
        ' Toolbar button 0 (open) and ToolBar2 button 0 (write) are not tied to f and stay enabled
        ' while empty.
        ToolBar1.Buttons(1).Enabled = f     '上書保存 
        ToolBar1.Buttons(2).Enabled = f     '印刷 
        ToolBar1.Buttons(3).Enabled = f     '印刷プレビュー
        ToolBar1.Buttons(4).Enabled = f     'データ呼び出し
        ToolBar2.Buttons(1).Enabled = f     '編集

        '-----[2009.09.17]-----
        'フォームのタイトル表示
        Me.Text = frm_caption()
        '----------------------

    End Sub

    '------------------------------------------------------------------------------------
    ' 画面からのデータの取得
    '------------------------------------------------------------------------------------
    Private Sub get_val()

        Dim i As Integer

        ' Reads the screen into datf, dati and title; show_dat performs the same mapping in
        ' reverse, so the two must be changed together.
        dati(0) = cboDati0.SelectedIndex
        dati(1) = cboDati1.SelectedIndex
        For i = 0 To 10
            datf(i) = str_to_float(txtDatf(i).Text)
        Next

        ' Boxes 11 to 15 are shifted by two to leave datf(11) and datf(12) for txtFc and txtGamma:
        ' for example txtDatf(11) goes to datf(13) and txtDatf(15) to datf(17).
        For i = 11 To 15
            datf(i + 2) = str_to_float(txtDatf(i).Text)
        Next

        ' The spinner value is truncated to an Integer by CInt.
        dati(2) = CInt(txtDati.Value)
        dati(3) = cboBar.SelectedIndex
        dati(4) = cboFt.SelectedIndex
        dati(5) = cboBarMat.SelectedIndex
        datf(11) = str_to_float(txtFc.Text)
        datf(12) = str_to_float(txtGamma.Text)
        title = txtTitle.Text
    End Sub

    '------------------------------------------------------------------------------------
    ' コントロールセット処理
    '------------------------------------------------------------------------------------
    Private Sub set_ctr()

        Dim f As Boolean

        ' The controls below are enabled only when the first item of cboDati0 is not selected and
        ' its second item (index 1) is; any other index disables them.
        If cboDati0.SelectedIndex = 1 Then
            f = True
        Else
            f = False
        End If
        'コントロールセット処理
        LabelRD.Enabled = f
        ' txtDatf15 feeds datf(17), so that value is entered only in the index 1 case.
        txtDatf15.Enabled = f
        LabelBar.Enabled = f
        txtDati.Enabled = f
        cboBar.Enabled = f
        LabelBarMat.Enabled = f
        cboBarMat.Enabled = f

    End Sub


    '------------------------------------------------------------------------------------
    ' データの画面への反映
    '------------------------------------------------------------------------------------
    Private Sub show_dat()
        Dim i As Integer

        ' frm_act = 1 keeps cboDati0_SelectedIndexChanged from calling set_ctr while the combos
        ' are being set; callers run set_ctr after this method.
        frm_act = 1

        cboDati0.SelectedIndex = dati(0)
        cboDati1.SelectedIndex = dati(1)
        For i = 0 To 10
            txtDatf(i).Text = float_to_str(datf(i), 0)
        Next

        ' Same two slot shift as get_val: datf(13) to datf(17) go to boxes 11 to 15.
        For i = 11 To 15
            txtDatf(i).Text = float_to_str(datf(i + 2), 0)
        Next

        ' Setting a combo SelectedIndex outside its item range raises an exception, so the stored
        ' indexes must match the combo lists.
        txtDati.Value = dati(2)
        cboBar.SelectedIndex = dati(3)
        cboFt.SelectedIndex = dati(4)
        cboBarMat.SelectedIndex = dati(5)
        txtFc.Text = float_to_str(datf(11), 0)
        txtGamma.Text = float_to_str(datf(12), 0)
        txtTitle.Text = title

        ' Reset on the normal path only; an exception above would leave frm_act at 1.
        frm_act = 0
    End Sub

    '------------------------------------------------------------------------------------
    ' 正常終了の場合の結果表示
    '------------------------------------------------------------------------------------
    Private Sub show_res()

        ' One flag per result label, filled by deck_dsp together with the display strings in
        ' m_dsp.
        Dim czr(7) As Integer
        Dim i As Integer
        'エラーフラグの取得
        Call deck_dsp(datf, dati, resf, czr, 7)

        ' A label is drawn black when its flag is 0 and red for any other value.
        For i = 0 To 7
            lblResf(i).Text = m_dsp(i)
            If czr(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next

    End Sub

    '------------------------------------------------------------------------------------
    ' 編集フォームの表示
    '------------------------------------------------------------------------------------
    Private Sub show_update()

        ' The current window position is stored in cur_left and cur_top before the edit form
        ' opens; frmMain_Load also places this form from the same two values.
        cur_left = Me.Left
        cur_top = Me.Top
        ' load0 = 0 means the edit form has not been shown yet, so Show is used; after that the
        ' same instance is made visible and activated.
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' データ数の変更によるメニューの変更
    '------------------------------------------------------------------------------------
    Private Sub update_stat()

        ' Runs after any change to counter; when the last item is gone, an open edit form is
        ' hidden as well.
        Call set_stat()                             'ステータスの更新
        If counter = 0 And load0 <> 0 Then          'データ数が０で編集中の場合
            frmUpdate.Visible = False
        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' デッキ鋼板リストの更新
    '------------------------------------------------------------------------------------
    Private Sub update_deck_list()

        ' Holds one row of five values from deck_size formatted as text.
        Dim buf(4) As String
        Dim i, j As Integer
        Dim lstView As ListViewItem

        ' The list is rebuilt from scratch on each call, so a row removed from deck_size also
        ' leaves the view.
        lvDeckList.Items.Clear()
        For i = 0 To deck_count - 1
            For j = 0 To 4
                buf(j) = float_to_str(deck_size(i, j), 0)
            Next
            lstView = New ListViewItem(buf(0))
            lstView.SubItems.Add(buf(1))
            ' Columns are added in the order 0, 1, 3, 2, 4, so the third and fourth view columns
            ' hold deck_size columns 3 and 2; LinkSelect_LinkClicked reads deck_size by row and
            ' ignores this order.
            lstView.SubItems.Add(buf(3))
            lstView.SubItems.Add(buf(2))
            lstView.SubItems.Add(buf(4))
            lvDeckList.Items.AddRange(New System.Windows.Forms.ListViewItem() {lstView})
        Next

    End Sub

    '---------------------------------------------------------------------------------------
    'Form1イベント処理 
    '---------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------
    ' フォームのロード
    '------------------------------------------------------------------------------------
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer

        ' Sets the shared job identity and caption before ext_def and the file dialogs, which take
        ' their filters from get_ext_name.
        job_id = 9
        mode = 0
        job_name = "デッキ床の設計"
        pr_caption = job_name

        ' ext_def runs before set_stat so that the caption built by frm_caption uses the job
        ' settings.
        Call ext_def()

        Call set_stat()         'ステータススタート

        'フォームの位置
        Me.Left = cur_left
        Me.Top = cur_top
        ' Publishes this form through the shared frmMain reference.
        frmMain = Me

        'ディレクトリの設定
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir

        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1

        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1

        'XML用ダイアログ
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1

        'PDFファイル用ダイログ
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        ' The arrays must be filled before any code that loops over lblResf or txtDatf, including
        ' the ones reached from get_command_line below.
        lblResf(0) = lblResf0   '結果表示ラベル用配列の準備
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4
        lblResf(5) = lblResf5
        lblResf(6) = lblResf6
        lblResf(7) = lblResf7
        For i = 0 To 7
            lblResf(i).Text = ""
        Next

        txtDatf(0) = txtDatf0   '数値入力用テキストボックス配列の準備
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
        For i = 0 To 15
            txtDatf(i).Text = ""
        Next
        ' The example picture shows the first image of ImageList3.
        picEx.Image = ImageList3.Images.Item(0)

        '=====　ToolTipの設定　=====

        Call ToolTip1.SetToolTip(LabelA, "デッキプレートの断面積")
        Call ToolTip1.SetToolTip(LabelI, "デッキプレートの断面二次モーメント")
        Call ToolTip1.SetToolTip(LabelZe1, "デッキプレートの正曲げに対する有効断面係数")
        Call ToolTip1.SetToolTip(LabelZe2, "デッキプレートの負曲げに対する有効断面係数")
        Call ToolTip1.SetToolTip(LabelY, "デッキプレートの上端から重心位置までの距離")
        Call ToolTip1.SetToolTip(LabelS, "デッキプレート上のコンクリートの厚さ")
        Call ToolTip1.SetToolTip(LabelRD, "コンクリート上面から鉄筋重心位置まてせの距離")

        ' frm_act is raised so that setting cboDati0 below does not call set_ctr early; set_ctr is
        ' called once explicitly after all combos have their defaults.
        frm_act = 1             'フォームの更新中のセット
        ' txtDatf14 maps to datf(16) and is the one box that mnuWrite leaves filled between
        ' writes.
        txtDatf14.Text = "1.5"  'コンクリートの設計基準強度
        cboDati0.SelectedIndex = 0
        cboDati1.SelectedIndex = 0
        cboBar.SelectedIndex = 0
        cboFt.SelectedIndex = 0
        cboBarMat.SelectedIndex = 0

        Call set_ctr()          '各種コントロールの状態のセット。
        frm_act = 0

        ' get_deck_list fills deck_size and deck_count; the list view itself is built by
        ' update_deck_list when the form is activated.
        Call get_deck_list()    '一覧の作成

        ' When get_command_line returns True, the edit form is opened straight away.
        If get_command_line() Then '-----[2009.09.17]-----
            Call show_update()  '-----[2009.09.17]-----
        End If              '-----[2009.09.17]-----

    End Sub

    '------------------------------------------------------------------------------------
    ' フォームがアクティブ時の処理
    '------------------------------------------------------------------------------------
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Each activation, including the return from another form, refreshes menu states and
        ' rebuilds the deck list, so changes made elsewhere appear here.
        mode = 0
        Call update_stat()
        Call update_deck_list()

    End Sub

    '------------------------------------------------------------------------------------
    ' フォームのクロス処理 
    '------------------------------------------------------------------------------------
    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        ' Saves the window position, then releases the edit form created with this form.
        put_win_pos(Me.Left, Me.Top, 0)
        frmUpdate.Dispose()

    End Sub

    '------------------------------------------------------------------------------------
    ' フォームのクロシング処理
    '------------------------------------------------------------------------------------
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Holds the inf_100 reply: 0 leads to a save, -1 cancels the close, and any other value
        ' lets the form close without saving.
        Dim ynCancel As Integer

        ' t_count is raised by mnuWrite and is treated as an unsaved changes count.
        If t_count > 0 Then  'データに変更がある場合
            ynCancel = inf_100(9)
            If ynCancel = 0 Then        'はい -> 上書き保存
                Call mnuSave_Click(sender, e)
                ' If saving leaves cur_name empty (for example the Save As dialog was cancelled),
                ' closing is stopped so that the data is kept.
                If cur_name = "" Then e.Cancel = True
            ElseIf ynCancel = -1 Then   'キャンセル　-> 中止
                e.Cancel = True
            End If
        End If

    End Sub

    '---------------------------------------------------------------------------------------
    'メニューイベント処理 
    '---------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------
    ' ファイル->新規作成
    '------------------------------------------------------------------------------------
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click

        ' When there are unsaved changes, a 0 reply from inf_100 aborts; any other reply discards
        ' them by clearing t_count.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If

        ' Resetting counter and current empties the item set without touching the input boxes;
        ' update_stat then disables the data commands.
        counter = 0
        current = 0

        Call update_stat()

    End Sub

    '------------------------------------------------------------------------------------
    ' ファイル->開く
    '------------------------------------------------------------------------------------
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click

        If t_count > 0 Then         '未保存のデータがある場合
            ' Same prompt rule as mnuNew_Click, but t_count is not cleared here.
            If inf_100(10) = 0 Then Exit Sub           'はい　→【上書き保存】　キャンセル　→　【中止】
        End If

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The path, name and directory are updated only when read_data returns a positive
            ' value, so a failed read keeps the previous file as current.
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                Call put_recent_file()          '最近使ったファイルの保存
                Me.Text = frm_caption()     '[2009.09.17]
                Call show_update()
            End If
        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' ファイル->名前をつけて保存
    '------------------------------------------------------------------------------------
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuName.Click, mnuNameOld.Click

        ' t_mode 1 selects the older file format; the mode is chosen by comparing the clicked menu
        ' item's caption text, so this string must match the mnuNameOld caption exactly.
        Dim t_mode As Integer = 0

        If sender.text = "旧版の形式で保存(&L)..." Then
            t_mode = 1
        End If

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The return value of write_data is not checked; the new path becomes current once the
            ' dialog is confirmed.
            write_data(SaveFileDialog1.FileName, t_mode, 0)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            Call put_recent_file()          '最近使ったファイルの保存
            Me.Text = frm_caption()     '[2009.09.17]
        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' ファイル->PDFの作成
    '------------------------------------------------------------------------------------
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click

        ' In trial mode PDF output stops at the error message.
        If bTrial = True Then
            err_100(99, 1)   '試用版の場合
            Return
        End If
        ' The dialog opens in the folder of the last PDF written, when one exists.
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            Call deck_pdf()
        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' ファイル->上書き保存
    '------------------------------------------------------------------------------------
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        ' Three paths: a file never saved goes to Save As; a plain file is rewritten in place;
        ' when QueryZip reports cur_path as a ZIP archive the data is written to FilTmp and
        ' frmWriteZip replaces the entry named cur_name in that archive.
        If cur_name = "" Then                       '新規の場合
            Call mnuName_Click(sender, e)
        ElseIf Not QueryZip(cur_path) Then          '単体の場合はデータを書き込む
            Call write_data(cur_path, 0, 0)
        Else                                        '同一Zipの場合
            Call write_data(FilTmp, 0, 0)
            'ZipファイルにFilTmpを書き込む
            With New frmWriteZip
                Call .OverwriteZipFile(cur_path, cur_name)
                Call .Dispose()
            End With
        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' ファイル->開く(Zip)
    '------------------------------------------------------------------------------------
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click

        ' Same unsaved changes prompt as mnuOpen_Click.
        If t_count > 0 Then         '未保存のデータがある場合
            If inf_100(10) = 0 Then Exit Sub           'はい　→【上書き保存】　キャンセル　→　【中止】
        End If

        With New frmReadZip
            Call .OpenZipFile()
            ' nStat > 0 means an entry was extracted to FilTmp; the temporary file is deleted
            ' afterwards whether or not read_data accepted it.
            If .nStat > 0 Then
                If read_data(FilTmp, 0) > 0 Then
                    ' cur_path points to the ZIP archive while cur_name comes from the entry's own
                    ' file name, which mnuSave_Click later uses to overwrite that entry.
                    cur_path = .strZip
                    cur_name = System.IO.Path.GetFileNameWithoutExtension(.strFile)
                    cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                    Call put_recent_file()          '最近使ったファイルの保存
                    Me.Text = frm_caption()     '[2009.09.17]
                    Call show_update()
                End If
                File.Delete(FilTmp)
            End If
            Call .Dispose()
        End With

    End Sub

    '------------------------------------------------------------------------------------
    ' ファイル-> 名前を付けてZIP形式で保存
    '------------------------------------------------------------------------------------
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click

        ' The data is written to FilTmp before the ZIP dialog opens, so frmWriteZip has the file
        ' to pack.
        Call write_data(FilTmp, 0, 0)
        With New frmWriteZip
            Call .SaveZipFile()
            ' Current file details change only when frmWriteZip reports success through nStat.
            If .nStat > 0 Then
                cur_path = .strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                Call put_recent_file()          '最近使ったファイルの保存
                Me.Text = frm_caption()     '[2009.09.17]
            End If
            Call .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Exports the stored items to XML after load_exp_xml returns a positive value; with no items
    ''' it shows an error and stops.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        'データをエクスポート

        If counter = 0 Then
            Call err_100(12, 0)   'データがない場合
            Exit Sub
        End If

        If load_exp_xml() > 0 Then
            Call deck_190(datf, dati, resf, title)
        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' ファイル->XMLファイルのインポート
    '------------------------------------------------------------------------------------
    Private Sub mnuImpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click

        ' Number of items produced by the XML import; zero or less leaves the current set
        ' unchanged.
        Dim num_c As Integer
        'データの保存確認
        If t_count > 0 Then        'データに変更がある場合
            If inf_100(10) = 0 Then Exit Sub        'はい = > 上書き保存　キャンセル　-> 中止
        End If

        ' The import dialog starts in the folder of the last XML file used.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ''データの変換
            num_c = deck_200(datf, dati, resf, title)

            'ファイルの反映
            If num_c > 0 Then
                ' The imported set replaces the current one, and cur_name is cleared so the next
                ' save asks for a file name.
                counter = num_c
                current = 0
                cur_name = ""
                Me.Text = frm_caption()     '[2009.09.17]
                Call show_update()
            End If

        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' ファイル->印刷
    '------------------------------------------------------------------------------------
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        ' Blocked in trial mode, like PDF output.
        If bTrial = True Then
            err_100(99, 1)   '試用版の場合
            Return
        End If
        ' A fresh PrinterSettings is given to the dialog on each call, so it does not keep choices
        ' from a previous print.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()

        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Both counters start at 1 for PrintDocument1_PrintPage; a 0 in either one stops page
            ' output.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' ファイル->印刷プレビュー
    '------------------------------------------------------------------------------------
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click

        ' Preview dialog; confirming it with OK sends the same document to mnuPrint_Click, which
        ' resets the page counters again.
        Dim frmView As New frmPreview

        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.DocumentName = cur_name

        frmView.PrintPreviewControl1.Document = PrintDocument1
        If frmView.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Call mnuPrint_Click(sender, e)
        End If
        frmView.Dispose()

    End Sub

    '------------------------------------------------------------------------------------
    ' ファイル->計算書印刷
    '------------------------------------------------------------------------------------
    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click

        ' job_flg is set to -1 before the dialog; afterwards 1 selects direct printing and any
        ' other value selects preview.
        job_flg = -1
        If load_print_data() > 0 Then
            ' pr_some_data is 1 only while this print or preview runs and is always reset to 0
            ' afterwards.
            pr_some_data = 1
            If job_flg = 1 Then
                Call mnuPrint_Click(sender, e)
            Else
                Call mnuPreview_Click(sender, e)
            End If
        End If
        pr_some_data = 0

    End Sub

    '------------------------------------------------------------------------------------
    ' ファイル->印刷設定
    '------------------------------------------------------------------------------------
    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click

        Call load_prn_style()

    End Sub

    '------------------------------------------------------------------------------------
    ' ファイル->終了
    '------------------------------------------------------------------------------------
    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click

        Close()

    End Sub

    '------------------------------------------------------------------------------------
    ' 編集->データの呼び出し
    '------------------------------------------------------------------------------------
    Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click

        ' counter is the number of stored items and items are numbered from 1, so this reloads the
        ' newest one: after three writes, counter is 3 and item 3 is read.
        If do_read(counter) > 0 Then      '計算書データの呼び出し
            Call show_dat()         '計算書データの表示
            Call set_ctr()          '各種コントロールの状態のセット。
        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' タイトルキーによる編集
    '------------------------------------------------------------------------------------
    Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click

        ' load_title returns the chosen item number in job_flg, which is then passed to do_read.
        job_flg = -1
        If load_title() > 0 Then
            If do_read(job_flg) > 0 Then
                Call show_dat()
                Call set_ctr()          '各種コントロールの状態のセット。
            End If
        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' 編集->データの削除
    '------------------------------------------------------------------------------------
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click

        ' After a deletion the remaining item count is read back from job_flg.
        job_flg = -1
        If load_delete() > 0 Then
            counter = job_flg
            Call set_stat()
        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' 編集->データ項目のソート
    '------------------------------------------------------------------------------------
    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click

        job_flg = -1
        If load_sort() > 0 Then
            Call set_stat()
        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' 編集->データ項目の編集・履歴参照
    '------------------------------------------------------------------------------------
    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click

        Call show_update()  'データの編集用フォーム

    End Sub

    '------------------------------------------------------------------------------------
    ' 計算->計算実行
    '------------------------------------------------------------------------------------
    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click

        Dim rt As Integer
        ' The 1 or 0 result of do_calc is not used here; failures show through the cleared labels.
        rt = do_calc()

    End Sub

    '------------------------------------------------------------------------------------
    ' 計算->書き込み
    '------------------------------------------------------------------------------------
    Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click

        Dim i As Integer

        ' Takes the screen values, stores them as item counter + 1, and only when that write
        ' succeeds increases counter and clears the screen for the next entry.
        Call get_val()                  'データ入力

        If do_write(counter + 1) > 0 Then   '計算書データの登録
            counter = counter + 1           'データ数の加算
            title = ""                      'タイトル欄のクリア
            ' Every input box except index 14 is cleared, so that value carries over to the next
            ' entry; combos and the spinner keep their values.
            For i = 0 To 15                 '入力項目のクリア
                If i <> 14 Then
                    txtDatf(i).Text = ""
                End If
            Next

            For i = 0 To 7                  '結果項目のクリア
                lblResf(i).Text = ""
            Next
            txtTitle.Text = title

            ' Raising t_count marks the data as unsaved for the close, new, open and import
            ' prompts.
            t_count = t_count + 1           '【変更有】にする

            Call update_stat()              'ステータスの更新
        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' ヘルプ->目次
    '------------------------------------------------------------------------------------
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click

        ' With no help file configured, the help commands do nothing.
        If help_file <> "" Then
            Call Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If

    End Sub

    '------------------------------------------------------------------------------------
    ' ヘルプ->検索
    '------------------------------------------------------------------------------------
    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click

        If help_file <> "" Then
            Call Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If

    End Sub

    '---------------------------------------------------------------------------------------
    'ツールバーイベント処理
    '---------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------
    ' ファイル・印刷
    '------------------------------------------------------------------------------------
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Button positions must match the Case values: 0 open, 1 save, 2 print, 3 preview, 4
        ' recall the newest item.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0  '開く
                Call mnuOpen_Click(sender, e)
            Case 1  '保存
                Call mnuSave_Click(sender, e)
            Case 2  '印刷
                Call mnuPrint_Click(sender, e)
            Case 3  '印刷プレビュー
                Call mnuPreview_Click(sender, e)
            Case 4  'データ呼び出し
                Call mnuCopy1_Click(sender, e)
        End Select

    End Sub

    '------------------------------------------------------------------------------------
    ' 書き込み・編集
    '------------------------------------------------------------------------------------
    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

        ' Button 0 writes the current input and button 1 opens the edit form.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0  '書き込み
                Call mnuWrite_Click(sender, e)
            Case 1  '編集
                Call mnuUpdate_Click(sender, e)
        End Select

    End Sub
    '------------------------------------------------------------------------------------
    ' コントロールイベント処理
    '------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------
    ' ボタン->計算
    '------------------------------------------------------------------------------------
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click

        Call mnuCalc_Click(sender, e)

    End Sub

    '------------------------------------------------------------------------------------
    ' リストからデッキ鋼板を選択する
    '------------------------------------------------------------------------------------
    Private Sub LinkSelect_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkSelect.LinkClicked

        ' j keeps the index of the first selected row, or -1 when nothing is selected.
        Dim i, j As Integer
        j = -1
        With lvDeckList
            For i = 0 To .Items.Count - 1
                If .Items(i).Selected Then
                    j = i
                    Exit For
                End If
            Next
            If j = -1 Then
                Call err_200("リストを選択してください", 0)
            Else
                ' Copies deck_size columns 0 to 9 of that row into boxes 0 to 9; box 10 and the
                ' others are left as they are.
                For i = 0 To 9
                    txtDatf(i).Text = float_to_str(deck_size(j, i), 0)
                Next
            End If
        End With
    End Sub

    '------------------------------------------------------------------------------------
    ' データを登録する
    '------------------------------------------------------------------------------------
    Private Sub LinkRegist_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRegist.LinkClicked

        ' After a positive result the list view is rebuilt to include the newly registered size.
        If load_deck2() > 0 Then
            Call update_deck_list()
        End If


    End Sub
    'デッキプレート形状の決定
    Private Sub cboDati0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDati0.SelectedIndexChanged

        ' Control states follow user changes only; while frm_act is 1 the code that is setting the
        ' combos calls set_ctr itself.
        If frm_act = 0 Then
            Call set_ctr()
        End If

    End Sub
    'デッキプレート寸法設定
    Private Sub LinkShape_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShape.LinkClicked

        Call get_val()
        ' Drawing requires each of datf(0) to datf(3) to be at least 0.001, which rejects blank or
        ' zero boxes, since str_to_float results are compared directly.
        If datf(0) < 0.001 Or datf(1) < 0.001 Or datf(2) < 0.001 Or datf(3) < 0.001 Then
            Call err_200("データに誤りがあるため描画できません", 0)
            Exit Sub
        End If

        ' The current arrays are passed to load_deck1 for drawing.
        Call load_deck1(datf, dati)

    End Sub

    '--------------------------------------------------------------------------------
    'デッキ印刷
    '--------------------------------------------------------------------------------
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Called once per page; a zero counter means printing was stopped or has already finished.
        If pr_page_count = 0 Or pr_data_count = 0 Then Return

        If pr_page_count = 1 Then           'ページの初期化
            ' Only the first page sets up the layout; a zero pr_xn or pr_yn after pr_init ends the
            ' job without drawing.
            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' deck_180 draws one page and returns a count; zero means no data remains.
        pr_data_count = deck_180(e.Graphics)     'データの描画

        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            ' A nonzero count asks for another page, so pages repeat until deck_180 returns 0;
            ' max_page is increased only for pages that have another page after them.
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If

    End Sub

End Class
