' Screen logic for an SRC shear-wall design job. Input controls are copied into the shared arrays
' datf, dati, title and kei_mat, and those arrays are passed to the swall_ routines. Those
' routines calculate, read and write records, import and export XML, print, and write PDF files;
' results appear in 24 result labels. get_val and show_dat copy in opposite directions using the
' same index layout, so a change to one must be mirrored in the other. counter holds the number of
' stored records and drives which menus and buttons are enabled, while t_count counts records
' written since the last save. frm_act is set to 1 while controls are filled by code, so the
' checkbox handlers skip set_ctr until it is back at 0.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports C1.C1Pdf
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Runtime

Partial Public Class frmSWall
    Inherits System.Windows.Forms.Form

    '================================================================================================
    'フォームの内容

    '----------------------------------------------------
    ' 共通手続き部
    '----------------------------------------------------

    ' データ処理関数
    Private Function do_calc() As Integer
        ' Always reads the controls first, so the calculation uses exactly what is on screen. When
        ' swall_150 returns a positive value the results are shown and 1 is returned; otherwise
        ' all result labels are blanked and 0 is returned.
        Dim i_ret As Integer

        get_val()

        i_ret = swall_150(datf, dati, resf, kei_mat)

        If i_ret > 0 Then
            show_res()
            do_calc = 1
        Else
            ' i_ret is reused as the loop index because the calculation result is no longer
            ' needed; 0 to 23 covers every entry of lblResf.
            For i_ret = 0 To 23
                lblResf(i_ret).Text = ""
            Next
            do_calc = 0
        End If

    End Function

    Private Function do_read(n As Integer) As Integer
        ' Passes swall_ref's result through unchanged; callers treat a positive value as success
        ' and only then call show_dat and set_ctr.
        do_read = swall_ref(datf, dati, resf, title, kei_mat, n)
    End Function

    ''' <summary>
    ''' mnuWrite passes counter + 1, so each successful call adds a record after the last one; the
    ''' final argument is fixed at 0 here.
    ''' </summary>
    Private Function do_write(n As Integer) As Integer
        'on_file = 0: カレントレコードにデータを書く
        'on_file = 1: 指定レコードにデータを書く

        do_write = swall_170(datf, dati, resf, title, kei_mat, n, 0)
    End Function

    'スパンド内の情報を配列に移す
    Private Sub get_val()
        ' Fills the arrays from every input, including disabled ones. The datf layout is 0–17 from
        ' txtDatf, 18 from the concrete-strength combo, and 21–38 from txtDatf2. datf(19) and
        ' datf(20) are not written here.
        Dim i As Integer

        '配列データ datf
        For i = 0 To 17 '柱梁フェース間距離
            datf(i) = str_to_float(txtDatf(i).Text) '1
        Next i
        For i = 0 To 17 '開口の高さと幅
            ' Offset mapping: txtDatf2 item 0 goes to datf(21) and item 17 to datf(38).
            datf(21 + i) = str_to_float(txtDatf2(i).Text) '1
        Next i

        'データ dati
        For i = 0 To 6
            ' The dati_ind table chooses the dati slot for each of the seven numeric boxes;
            ' show_dat uses the same table, so reading and displaying stay symmetric.
            dati(dati_ind(i)) = txtDati(i).Value
        Next i

        '断面様式
        dati(0) = cboBar1.SelectedIndex

        '主筋
        For i = 0 To 5
            ' Bar-size slots are interleaved: i = 0 goes to dati(3), 1 to dati(5), 2 to dati(9), 3
            ' to dati(12), 4 to dati(15) and 5 to dati(18). The slots in between are not written
            ' by this loop.
            If i <= 1 Then
                dati(3 + 2 * i) = cboBar2(i).SelectedIndex
            Else
                dati(9 + 3 * (i - 2)) = cboBar2(i).SelectedIndex
            End If
        Next i

        ' Stored as 0 for radWall0 and 1 otherwise; show_dat treats any nonzero value as radWall1.
        If radWall0.Checked Then
            '片筋(上・下)
            dati(21) = 0
        Else
            '複筋(上・下)
            dati(21) = 1
        End If
        ' Checkbox states become integers here and return to checkboxes through int_to_bool at the
        ' same indices in show_dat.
        dati(25) = bool_to_int(chkSameCol.Checked)
        dati(26) = bool_to_int(chkSameBeam.Checked)
        dati(22) = bool_to_int(chkR3.Checked)
        dati(27) = cboMethod.SelectedIndex
        ' The combo text is parsed rather than its selected item, so a strength typed outside the
        ' list is accepted.
        datf(18) = str_to_float(cboFc.Text)
        dati(20) = bool_to_int(chkCon.Checked)
        dati(23) = cboSteelMat0.SelectedIndex
        dati(24) = cboSteelMat1.SelectedIndex
        title = txtTitle.Text

    End Sub

    '原則的にデータの使用する部分だけを使用可能にする
    Private Sub set_ctr()
        ' Enables or disables only the inputs made redundant by the "same column" and "same beam"
        ' options. Disabling keeps the old text, and get_val still copies it into the arrays.
        Dim is_enable As Boolean
        Dim i As Integer

        '柱と梁の幅高さおよび主筋太さを同じにする場合
        is_enable = Not chkSameCol.Checked
        ' With chkSameCol checked, txtDatf 8–9, txtDatf2 4–7 and 17, bar combo 3 and numeric box 4
        ' are locked.
        For i = 8 To 9
            txtDatf(i).Enabled = is_enable
        Next
        For i = 4 To 7
            txtDatf2(i).Enabled = is_enable
        Next
        txtDatf2(17).Enabled = is_enable
        cboBar2(3).Enabled = is_enable
        txtDati(4).Enabled = is_enable

        '梁の幅高さおよび主筋太さを同じにする場合
        is_enable = Not chkSameBeam.Checked
        ' With chkSameBeam checked, txtDatf 14–15, txtDatf2 12–15, bar combo 5 and numeric box 6
        ' are locked.
        For i = 14 To 15
            txtDatf(i).Enabled = is_enable
        Next
        For i = 12 To 15
            txtDatf2(i).Enabled = is_enable
        Next
        cboBar2(5).Enabled = is_enable
        txtDati(6).Enabled = is_enable

    End Sub

    'ステータスバーの表示を更新する
    Private Sub set_stat()
        ' A counter of 0 means no stored records. In that case the current file name is cleared
        ' and every data-dependent menu and button below is disabled; the caption is then rebuilt
        ' from frm_caption.
        Dim is_enable As Boolean

        'カウンタ
        If counter = 0 Then
            cur_name = ""
            is_enable = False
        Else
            is_enable = True
        End If

        ' Under Option Strict Off the integer counter is converted to text implicitly.
        lblCount.Text = counter

        'メニューとツールバーボタンを更新する
        mnuCopy1.Enabled = is_enable
        mnuCopy2.Enabled = is_enable
        mnuSort.Enabled = is_enable
        mnuUpdate.Enabled = is_enable
        mnuDelete.Enabled = is_enable
        mnuPrint.Enabled = is_enable
        mnuDataPrint.Enabled = is_enable
        mnuPreview.Enabled = is_enable
        mnuName.Enabled = is_enable
        mnuSave.Enabled = is_enable
        mnuSaveZip.Enabled = is_enable
        mnuExpXml.Enabled = is_enable
        mnuNameOld.Enabled = is_enable
        mnuPdf.Enabled = is_enable

        ' These indices match ToolBar1_ButtonClick (1 save, 2 print, 3 preview, 4 copy) and
        ' ToolBar2_ButtonClick (1 update table). Button 0 on each toolbar stays enabled.
        ToolBar1.Buttons(1).Enabled = is_enable
        ToolBar1.Buttons(2).Enabled = is_enable
        ToolBar1.Buttons(3).Enabled = is_enable
        ToolBar1.Buttons(4).Enabled = is_enable
        ToolBar2.Buttons(1).Enabled = is_enable

        'キャプション
        Me.Text = frm_caption()

    End Sub

    'スパンドに情報を表示する
    Private Sub show_dat()
        ' Inverse of get_val, using the same indices. frm_act stays 1 during the assignments, so
        ' checkbox events do not run set_ctr part way through; callers run set_ctr afterwards.
        Dim i As Integer

        '一部を更新中（インジケータの更新は行わない）
        frm_act = 1

        '配列データ datf
        For i = 0 To 17 '柱梁フェース間距離
            txtDatf(i).Text = float_to_str(datf(i), 0)
        Next i

        For i = 0 To 17 '開口の高さと幅
            txtDatf2(i).Text = float_to_str(datf(21 + i), 0)
        Next i


        'データ dati
        For i = 0 To 6
            ' The stored values must fall within each box's allowed range, because they are
            ' assigned to Value directly.
            txtDati(i).Value = dati(dati_ind(i))
        Next i

        '断面様式
        cboBar1.SelectedIndex = dati(0)

        '主筋
        For i = 0 To 5
            If i <= 1 Then
                cboBar2(i).SelectedIndex = dati(3 + 2 * i)
            Else
                cboBar2(i).SelectedIndex = dati(9 + 3 * (i - 2))
            End If
        Next i

        If dati(21) = 0 Then
            radWall0.Checked = True
        Else
            radWall1.Checked = True
        End If

        chkSameCol.Checked = int_to_bool(dati(25))
        chkSameBeam.Checked = int_to_bool(dati(26))
        chkR3.Checked = int_to_bool(dati(22))
        cboMethod.SelectedIndex = dati(27)
        cboFc.Text = float_to_str(datf(18), 0)
        chkCon.Checked = int_to_bool(dati(20))
        cboSteelMat0.SelectedIndex = dati(23)
        cboSteelMat1.SelectedIndex = dati(24)
        txtTitle.Text = title

        frm_act = 0

    End Sub

    '計算結果の表示
    Private Sub show_res()
        ' flag is declared with upper bound 23, so it has 24 entries, one per label. swall_dsp
        ' fills it along with the display strings in m_dsp; a nonzero flag turns that label red.
        Dim i As Integer
        Dim flag(23) As Integer

        swall_dsp(datf, resf, flag, 23) '表示文字列を作成

        For i = 0 To 23
            lblResf(i).Text = m_dsp(i)
            If flag(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next i

    End Sub

    ' 更新表を表示
    Private Sub show_update()
        ' Stores the current form position in cur_left and cur_top before showing the update
        ' table. If load0 is 0, frmUpdate is shown normally; otherwise the existing window is made
        ' visible and brought to the front.
        Dim nCurStatLoad As Integer

        cur_left = Me.Left
        cur_top = Me.Top

        nCurStatLoad = load0
        If nCurStatLoad = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If

    End Sub

    ' データ更新表の表示を更新
    Private Sub update_stat()

        ' Runs on every activation. After refreshing the status it hides frmUpdate when no records
        ' remain and load0 is nonzero.
        Dim nCounter As Integer

        'ステータスバーの表示を更新する
        set_stat()

        nCounter = counter
        If nCounter = 0 And Not load0 = 0 Then
            frmUpdate.Visible = False
        End If

    End Sub

    '================================================
    ' フォームの制御
    '================================================

    Private Sub frmMain_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Order matters here: the control arrays must be filled before any code that indexes them
        ' (set_ctr, show_dat, get_val). The defaults are then set under frm_act = 1, set_ctr is
        ' run once, and the material list is loaded before any command-line file is read.
        Dim i As Integer '汎用

        'メインフォームを設定
        job_id = JOB_WALL_SR
        mode = 0
        job_name = "SRC耐震壁の設計"
        pr_caption = job_name

        'データファイルの拡張子を定める
        ext_def()

        'ステータスバーの表示を更新する
        set_stat()

        'ウィンドウ位置の初期値
        Me.Left = cur_left
        ' Restores the window to the position held in cur_left and cur_top.
        Me.Top = cur_top

        ' メインフォーム上にコントロールのイベントを実行する関数を設定
        frmMain = Me

        '共通ダイアログのフィルタの設定
        'オープン
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        ' Both file dialogs get the same filter from get_ext_name, which is built after ext_def
        ' sets the data file extension.
        OpenFileDialog1.Filter = get_ext_name()     ' ファイルの種類
        OpenFileDialog1.FilterIndex = 1     ' 選択する「ファイルの種類」フィルタインデックス
        SaveFileDialog1.Filter = get_ext_name()     ' ファイルの種類
        SaveFileDialog1.FilterIndex = 1     ' 選択する「ファイルの種類」フィルタインデックス
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*" ' ファイルの位置と種類
        OpenFileDialog2.FilterIndex = 1     ' 選択する「ファイルの種類」フィルタインデックス

        'セーブ
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"     ' ファイルの種類
        SaveFileDialog2.FilterIndex = 1     ' 選択する「ファイルの種類」フィルタインデックス

        'ラベル配列の設定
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

        ' Blank results until the first calculation.
        For i = 0 To 23
            lblResf(i).Text = ""
        Next i

        'テキストボックスの設定
        txtDatf(0) = txtDatf10 '0 柱梁フェース間距離Lo 
        txtDatf(1) = txtDatf11 '1 柱全せい             
        txtDatf(2) = txtDatf12 '2 壁下部梁せい         
        txtDatf(3) = txtDatf13 '3 壁並行材のせい       
        txtDatf(4) = txtDatf14 '4 壁中柱高さ           
        txtDatf(5) = txtDatf15 '5 階高                 
        txtDatf(6) = txtDatf16 '6 柱内のり幅           
        txtDatf(7) = txtDatf17 '7 梁内のり高さ         
        txtDatf(8) = txtDatf18 '8 上柱Bc2or柱幅        
        txtDatf(9) = txtDatf19 '9 上柱Dc2or柱せい     
        txtDatf(10) = txtDatf110 '0  上側梁幅           
        txtDatf(11) = txtDatf111 '1  かぶり厚           
        txtDatf(12) = txtDatf112 '2  帯筋間隔           
        txtDatf(13) = txtDatf113 '3  主筋断面積計算用径
        txtDatf(14) = txtDatf114 '4  下側梁幅           
        txtDatf(15) = txtDatf115 '5  梁せい             
        txtDatf(16) = txtDatf116 '6  コンクリートかぶり厚
        txtDatf(17) = txtDatf117 '7  コンクリートかぶり厚
        ' All inputs start blank; the cover field txtDatf(11) is given its default further down.
        For i = 0 To 17
            txtDatf(i).Text = ""
        Next i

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
        For i = 0 To 17
            txtDatf2(i).Text = ""
        Next i

        txtDati(0) = txtDati0
        txtDati(1) = txtDati1
        txtDati(2) = txtDati2
        txtDati(3) = txtDati3
        txtDati(4) = txtDati4
        txtDati(5) = txtDati5
        txtDati(6) = txtDati6

        cboBar2(0) = cboBar20
        cboBar2(1) = cboBar21
        cboBar2(2) = cboBar22
        cboBar2(3) = cboBar23
        cboBar2(4) = cboBar24
        cboBar2(5) = cboBar25

        'コントロール・ヘルプ
        ToolTip1.SetToolTip(LabelL, "壁のスパン長")
        ToolTip1.SetToolTip(LabelH, "階高")
        ToolTip1.SetToolTip(LabelH1, "壁の内のり高さ")
        ToolTip1.SetToolTip(LabelOpL, "壁の開口の幅")
        ToolTip1.SetToolTip(LabelOpH, "壁の開口の高さ")
        ToolTip1.SetToolTip(LabelQE, "地震時のせん断力")
        ToolTip1.SetToolTip(LabelBC1, "柱の幅")
        ToolTip1.SetToolTip(LabelDC1, "柱のせい")
        ToolTip1.SetToolTip(LabelBC2, "柱の幅")
        ToolTip1.SetToolTip(LabelDC2, "柱のせい")
        ToolTip1.SetToolTip(LabelBG1, "梁の幅")
        ToolTip1.SetToolTip(LabelDG1, "梁のせい")
        ToolTip1.SetToolTip(LabelBG2, "梁の幅")
        ToolTip1.SetToolTip(LabelDG2, "梁のせい")

        ' cboBar1 gets nine items from kei and each cboBar2 gets eleven from bar_d_c; these counts
        ' set the valid range for the stored dati indices.
        For i = 0 To 8
            cboBar1.Items.Add(kei(i))
        Next i
        For i = 0 To 5
            For j As Integer = 0 To 10
                cboBar2(i).Items.Add(bar_d_c(j))
            Next
        Next i

        With cboFc
            .Items.Clear()
            .Items.Add("18")
            .Items.Add("21")
            .Items.Add("24")
            .Items.Add("27")
            .Items.Add("30")
            .Items.Add("33")
            .Items.Add("36")
            ' Only Text is set, not SelectedIndex; get_val later parses this text into datf(18).
            .Text = "21"
        End With

        'データのリセット
        frm_act = 1

        '片・両筋  片筋配筋
        radWall0.Checked = True

        'かぶり
        txtDatf(11).Text = "1.5"

        '断面形状   [0]
        cboBar1.SelectedIndex = 0

        '設計法
        cboMethod.SelectedIndex = 0

        '3章、5章
        chkR3.Checked = True

        '主筋
        For i = 0 To 5
            cboBar2(i).SelectedIndex = 1 'D19
        Next i

        '壁内部層間梁主筋
        cboSteelMat0.SelectedIndex = 0
        'スリットの鉄骨材質
        cboSteelMat1.SelectedIndex = 0


        ' The assignments above ran with frm_act = 1, so the checkbox handlers skipped set_ctr; it
        ' is called once here instead.
        set_ctr()
        frm_act = 0

        '鋼材リスト 
        get_kei_mat(kei_mat)

        '読み込み処理
        If get_command_line() Then
            '更新表を表示
            show_update()
        End If

    End Sub


    Private Sub frmMain_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        'パラメータ処理
        mode = 0

        'データ更新表示
        update_stat()

    End Sub


    Private Sub frmMain_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed

        'ウィンドウ位置を保存
        put_win_pos(Me.Left, Me.Top, 0)

        'データ更新表示
        frmUpdate.Dispose()

    End Sub

    Private Sub frmMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        'セーブしたかどうかを確認する
        If (t_count > 0) Then
            Select Case inf_100(9)
                Case 0
                    mnuSave_Click(sender, e)
                    If cur_name = "" Then e.Cancel = True
                Case -1
                    e.Cancel = True
                    Return
            End Select
        End If

    End Sub

    Private Sub mnuNew_Click(sender As Object, e As System.EventArgs) Handles mnuNew.Click
        'データ状態のリセット

        'セーブしたかどうかを確認する
        If (t_count > 0) Then
            If (inf_100(10) = 0) Then
                Return
            Else
                t_count = 0
            End If
        End If

        counter = 0
        current = 0

        update_stat()
    End Sub

    Private Sub mnuOpen_Click(sender As Object, e As System.EventArgs) Handles mnuOpen.Click
        'セーブしたかどうかを確認する
        If t_count > 0 AndAlso inf_100(10) = 0 Then
            Return
        End If

        'ファイル選択ダイアログの表示
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            'ファイル情報の読み込み
            If 0 < read_data(OpenFileDialog1.FileName) Then

                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)

                '最近使ったファイル
                put_recent_file()

                'キャプション
                Me.Text = frm_caption()

                'データ更新表示
                show_update()

            End If

        End If

    End Sub

    Private Sub mnuName_Click(sender As Object, e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click

        Dim old As Integer

        old = 0
        ' Old-format saving is chosen by comparing the clicked item's caption text through late
        ' binding, so renaming that menu caption would silently switch it to the normal format.
        If sender.text = "旧版の形式で保存(&L)..." Then old = 1


        'ファイル選択ダイアログの表示
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            'ファイル情報の書き込み
            write_data(SaveFileDialog1.FileName, old)

            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)

            '最近使ったファイル
            put_recent_file()

            'キャプション
            Me.Text = frm_caption()

        End If

    End Sub

    Private Sub mnuPdf_Click(sender As Object, e As System.EventArgs) Handles mnuPdf.Click

        'PDF出力
        If bTrial Then
            err_100(99, 1)
            Return
        End If

        'ファイルダイアログの生成
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            PdfFileName = SaveFileDialog2.FileName

            'PDF出力処理
            swall_pdf()

        End If

    End Sub



    Private Sub mnuSave_Click(sender As Object, e As System.EventArgs) Handles mnuSave.Click

        ' With no current name, Save falls back to Save As. For a zip target, the data is first
        ' written to FilTmp and then packed into cur_path under cur_name.
        If cur_name = "" Then
            mnuName_Click(sender, e)
            Return
        End If

        If Not QueryZip(cur_path) Then
            write_data(cur_path, 0)
        Else
            write_data(FilTmp, 0)
            Dim FrmWriteZip1 As New frmWriteZip

            FrmWriteZip1.OverwriteZipFile(cur_path, cur_name)
            FrmWriteZip1.Dispose()

        End If

    End Sub

    Private Sub mnuOpenZip_Click(sender As Object, e As System.EventArgs) Handles mnuOpenZip.Click

        'セーブしたかどうかを確認する
        If t_count > 0 AndAlso inf_100(10) = 0 Then
            Return
        End If

        Dim FrmReadZip1 As New frmReadZip

        ' frmReadZip reports success through nStat > 0; only then is FilTmp read. FilTmp is
        ' deleted whenever nStat > 0, even if reading it fails.
        FrmReadZip1.OpenZipFile()

        If FrmReadZip1.nStat > 0 Then

            'ファイル情報の読み込み
            If 0 < read_data(FilTmp) Then

                cur_path = FrmReadZip1.strZip
                cur_name = Path.GetFileNameWithoutExtension(FrmReadZip1.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)

                '最近使ったファイル
                put_recent_file()

                'キャプション
                Me.Text = frm_caption()

                'データ更新表示
                show_update()

            End If

            Call File.Delete(FilTmp)

        End If

        FrmReadZip1.Dispose()

    End Sub

    Private Sub mnuSaveZip_Click(sender As Object, e As System.EventArgs) Handles mnuSaveZip.Click

        ' The data is written to FilTmp before the zip dialog opens. The current path and name
        ' change only if frmWriteZip reports nStat > 0.
        write_data(FilTmp, 0)
        Dim FrmWriteZip1 As New frmWriteZip
        FrmWriteZip1.SaveZipFile()

        If FrmWriteZip1.nStat > 0 Then

            cur_path = FrmWriteZip1.strZip
            cur_name = Path.GetFileNameWithoutExtension(FrmWriteZip1.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)

            '最近使ったファイル
            put_recent_file()

            'キャプション
            Me.Text = frm_caption()

        End If

        FrmWriteZip1.Dispose()

    End Sub

    Private Sub mnuExpXML_Click(sender As Object, e As System.EventArgs) Handles mnuExpXml.Click
        'XML形式のデータエクスポート

        If counter = 0 Then
            err_100(12, 0) 'データがない
            Return
        End If

        If load_exp_xml() > 0 Then
            'データの書き出し
            swall_190(datf, dati, resf, title, kei_mat)
        End If

    End Sub

    Private Sub mnuImpXML_Click(sender As Object, e As System.EventArgs) Handles mnuImpXml.Click
        'XML形式のデータインポート

        'セーブしたかどうかを確認する
        If t_count > 0 AndAlso inf_100(10) = 0 Then
            Return
        End If

        'ファイル選択ダイアログの表示
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If

        Dim i_ret As Integer   'データ件数

        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            'ファイル情報の読み込み
            XmlFileName = OpenFileDialog2.FileName

            i_ret = swall_200(datf, dati, resf, title, kei_mat)

            If i_ret > 0 Then

                'カウンタ
                counter = i_ret
                current = 0
                cur_name = ""

                'キャプション
                Me.Text = frm_caption()

                'データ更新表示
                show_update()

            End If

        End If

    End Sub

    Private Sub mnuPrint_Click(sender As Object, e As System.EventArgs) Handles mnuPrint.Click
        ' Trial mode blocks printing.
        If bTrial Then

            err_100(99, 1)

            Return
        End If
        ' A new PrinterSettings object is created each time, so choices from an earlier dialog are
        ' not carried over.
        PrintDialog1.PrinterSettings = New PrinterSettings
        If (PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' Both counters must be 1 here, because PrintDocument1_PrintPage treats 1 as the first
            ' page and 0 as stopped.
            pr_page_count = 1   'グローバルインデックス初期化
            pr_data_count = 1   'グローバルインデックス初期化

            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name     'ヘッダに印刷するファイル名
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(sender As Object, e As System.EventArgs) Handles mnuPreview.Click
        Dim FrmPreview1 As New frmPreview

        ' The counters are reset before previewing. If the user chooses to print from the preview,
        ' mnuPrint_Click resets them again, so printing also starts at page 1.
        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.DocumentName = cur_name

        FrmPreview1.PrintPreviewControl1.Document = PrintDocument1

        If FrmPreview1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' 印刷を選択
            mnuPrint_Click(sender, e)
        End If
        FrmPreview1.Dispose()
    End Sub


    Private Sub mnuDataPrint_Click(sender As Object, e As System.EventArgs) Handles mnuDataPrint.Click

        'データ印刷条件を読み込む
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

    Private Sub mnuPrnset_Click(sender As Object, e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(sender As Object, e As System.EventArgs) Handles mnuEnd.Click

        Me.Close()

    End Sub

    Private Sub mnuCopy1_Click(sender As Object, e As System.EventArgs) Handles mnuCopy1.Click
        '同じデータの読み込み
        Dim i_ret As Integer   'データ件数

        ' counter is the number of the most recent record, so this reloads the last record
        ' written. set_ctr follows because show_dat suppresses the checkbox handlers.
        i_ret = do_read(counter)
        If i_ret > 0 Then

            'データをスパンドに表示
            show_dat()

            set_ctr()

        End If

    End Sub

    Private Sub mnuCopy2_Click(sender As Object, e As System.EventArgs) Handles mnuCopy2.Click

        'データの読み込み
        Dim i_ret As Integer   'データ件数
        Dim i_id As Integer    '読み込むデータ番号

        ' After load_title succeeds, job_flg holds the chosen record number.
        job_flg = -1   'すべて選択
        If load_title() > 0 Then

            i_id = job_flg '選択されたデータの中のデータ番号
            i_ret = do_read(i_id)

            If i_ret > 0 Then

                'データをスパンドに表示
                show_dat()

                set_ctr()

            End If
        End If

    End Sub

    Private Sub mnuDelete_Click(sender As Object, e As System.EventArgs) Handles mnuDelete.Click

        'データの削除処理
        job_flg = -1
        ' After a deletion, job_flg holds the new record count.
        If load_delete() > 0 Then
            counter = job_flg

            'ステータスバーの表示を更新する
            set_stat()
        End If

    End Sub

    Private Sub mnuSort_Click(sender As Object, e As System.EventArgs) Handles mnuSort.Click

        'データの入れ換え処理
        job_flg = -1
        ' Sorting reorders records without changing their number, so only the status display is
        ' refreshed.
        If load_sort() > 0 Then
            'ステータスバーの表示を更新する
            set_stat()
        End If

    End Sub

    Private Sub mnuUpdate_Click(sender As Object, e As System.EventArgs) Handles mnuUpdate.Click

        show_update()

    End Sub

    Private Sub mnuCalc_Click(sender As Object, e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuWrite_Click(sender As Object, e As System.EventArgs) Handles mnuWrite.Click
        Dim i_ret As Integer   'データ件数
        Dim i As Integer

        ' Appends the screen data as record counter + 1. Example: with counter = 3 it writes
        ' record 4 and counter becomes 4. On success the inputs are cleared except the cover
        ' txtDatf(11), and the combos, checkboxes and numeric boxes keep their values. t_count
        ' then counts the unsaved write for the close, new and open prompts.
        get_val()
        i_ret = do_write(counter + 1)

        If i_ret > 0 Then
            counter = counter + 1
            title = ""
            For i = 0 To 17
                If i <> 11 Then txtDatf(i).Text = ""
            Next i
            For i = 0 To 17
                txtDatf2(i).Text = ""
            Next i
            For i = 0 To 23
                lblResf(i).Text = ""
            Next i
            txtTitle.Text = title
            t_count += 1
            'ステータスバーの表示を更新する
            update_stat()
        End If
    End Sub


    Private Sub mnuUserMat_Click(sender As Object, e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    'ヘルプメニュー
    Private Sub mnuContents_Click(sender As Object, e As System.EventArgs) Handles mnuContents.Click
        ' Does nothing when no help file is configured.
        If help_file <> "" Then Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuSearch_Click(sender As Object, e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.KeywordIndex)
    End Sub

    Private Sub ToolBar1_ButtonClick(sender As Object, e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim s As ToolBarButton = Nothing
        s = e.Button
        ' Buttons are dispatched by their position in the toolbar, so reordering the buttons
        ' changes which command each one runs.
        Select Case ToolBar1.Buttons.IndexOf(s)
            Case 0
                mnuOpen_Click(sender, e)
            Case 1
                mnuSave_Click(sender, e)
            Case 2
                mnuPrint_Click(sender, e)
            Case 3
                mnuPreview_Click(sender, e)
            Case 4
                mnuCopy1_Click(sender, e)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(sender As Object, e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Dim s As ToolBarButton = Nothing
        s = e.Button
        Select Case ToolBar2.Buttons.IndexOf(s)
            Case 0
                mnuWrite_Click(sender, e)
            Case 1
                mnuUpdate_Click(sender, e)
        End Select
    End Sub


    Private Sub btnCalc_Click(sender As Object, e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    Private Sub LinkBarMat_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        load_mat1(kei_mat)
    End Sub


    Private Sub chkSameBeam_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkSameBeam.CheckedChanged
        ' Skipped while frm_act is 1, that is, while show_dat or form loading is filling controls.
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub chkSameCol_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkSameCol.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub


    ''' <summary>
    ''' Counter-driven page loop. A value of 0 in either counter means stopped. A page count of 1
    ''' makes pr_init set up the page from its bounds, and the job is aborted if that yields pr_xn
    ''' or pr_yn of 0. swall_180 draws onto e.Graphics and returns 0 once the last page is done;
    ''' otherwise the page count and max_page advance and another page is requested.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        'ページループを管理(印刷・プレビュー時1度目に呼ばれる)
        '戻り値がtrueの時に表示・印刷され、falseでページループを終了
        If pr_page_count = 0 Or pr_data_count = 0 Then Return

        '初回ページのみグローバル変数の初期化を行う
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Return
            End If
        End If

        pr_data_count = swall_180(e.Graphics)

        If pr_data_count = 0 Then '最終ページに達した
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count += 1
            max_page += 1
            e.HasMorePages = True
        End If

    End Sub

End Class
