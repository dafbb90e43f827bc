' Runs the input and result screen for one beam design job. It copies values between the on-screen
' controls and the shared arrays datf and dati, runs the calculation and shows the results, and
' handles file, zip, XML, PDF and print commands from the menus and toolbars. Most handlers use a
' few helpers: get_val copies the controls into the arrays before any calculation or write,
' show_dat copies the arrays back, and set_stat enables commands according to counter, the number
' of stored data sets. The frm_act flag is 1 while code fills the controls. t_count goes up on
' each successful write and decides whether a confirmation comes before new, open, import or
' close.
Option Strict Off
Option Explicit On 
Imports System.IO
Partial Public Class frmBwall
    Inherits System.Windows.Forms.Form

#Region "メンバー変数の定義"
    '*** C API との互換性のため Dim で宣言した変数 ***
#End Region

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

    '**************************************************************************
    '	関数   名 : do_calc
    '   機能   　: 計算処理　
    '   返り値   : integer       :1=normal 0=error
    '**************************************************************************
    Private Function do_calc() As Integer
        Dim i As Integer
        ' get_val must run first so the calculation uses the values now in the controls, not the
        ' last data set that was loaded.
        get_val()
        ' A positive return from bwall_150 counts as success. Results are shown, and 1 is
        ' returned, only in that case.
        If bwall_150(datf, dati, resf, kei_mat) > 0 Then
            show_res()
            Return (1)
        End If

        ' On failure all 22 result labels are blanked, so figures from an earlier run do not stay
        ' beside the new inputs.
        For i = 0 To 21
            lblResf(i).Text = ""
        Next i
        Return (0)
    End Function
    '**************************************************************************
    '	関数   名 : do_read
    '   機能   　: データの読み込み
    '   返り値   : integer       :0=normal -1=error
    '   第１引数 : int           :入力ファイル中の入力データ位置（0～）
    '**************************************************************************
    Private Function do_read(ByVal n As Integer) As Integer
        ' n is the zero-based position of the data set in the file. Callers treat a positive
        ' return as success and then call show_dat, which displays datf, dati and title, so the
        ' read is expected to leave its data in those shared arrays.
        Return (bwall_ref(datf, dati, resf, title, kei_mat, n))
    End Function

    '**************************************************************************
    '	関数   名 : do_write
    '   機能   　: データの書き込み
    '   返り値   : integer       :0=normal -1=error
    '   第１引数 : int           :入力ファイル中の入力データ位置（0～）
    '**************************************************************************
    Private Function do_write(ByVal n As Integer) As Integer
        ' The same shared arrays are written at position n, and the last argument is a fixed 0.
        ' mnuWrite_Click passes counter + 1 and increments counter only when this returns a
        ' positive value.
        Return (bwall_170(datf, dati, resf, title, kei_mat, n, 0))
    End Function

    '**************************************************************************
    '	関数   名 : get_val
    '   機能   　: 入力データの読み込み
    '   返り値   : なし
    '   外部変数 : datf()         :入力データ実数項目
    '            : dati()         :入力データ整数項目
    '**************************************************************************
    Private Sub get_val()
        ' Index 5 of datf is not read here and keeps its previous value. The same holds for dati
        ' indexes 8, 9 and 12.
        datf(0) = str_to_float(txtDatf0.Text)			'断面寸法 B
        datf(1) = str_to_float(txtDatf1.Text)			' D
        datf(2) = str_to_float(txtDatf2.Text)			'かぶり厚さ 
        datf(3) = str_to_float(txtDatf3.Text)			'内法スパン
        datf(4) = str_to_float(txtDatf4.Text)			'主筋間隔
        datf(6) = str_to_float(txtDatf6.Text)			'Mu              kNm
        datf(7) = str_to_float(txtDatf7.Text)			'Qu              kN
        datf(8) = str_to_float(txtDatf8.Text)			'長期許容曲げ圧縮応力度 Fc
        datf(9) = str_to_float(txtDatf9.Text)			'長期許容曲げ引張応力度 ft
        datf(10) = str_to_float(txtDatf10.Text)			'判定しきい値
        ' Fc is taken from the combo box Text, not SelectedIndex, so the stored value is the
        ' strength itself, for example 21, and not its position in the list.
        datf(11) = str_to_float(cboFc.Text)				'Fc
        datf(12) = str_to_float(txtDatf12.Text)			'せん断試験/長期

        ' CInt rounds any fractional Value to the nearest integer, with halves going to the even
        ' number.
        dati(0) = CInt(txtDati0.Value)					'主筋本数
        dati(1) = CInt(txtDati1.Value)					'配置本数
        dati(2) = CInt(txtDati2.Value)					'主筋(配置)Index
        dati(3) = CInt(txtDati3.Value)					'フープ間隔
        ' Bar combos store SelectedIndex, the list position, so the meaning of dati(4) depends on
        ' the order in which frmMain_Load added the items. A combo with nothing selected gives -1.
        dati(4) = cboBar20.SelectedIndex				'フープ(配置)Index
        dati(5) = CInt(txtDati5.Value)					'あばら筋
        dati(6) = cboBar21.SelectedIndex				'あばら筋(配置)Index
        dati(7) = CInt(txtDati7.Value)					'主筋サイズ
        dati(10) = cboWBar2.SelectedIndex				'上部配筋Index
        dati(11) = CInt(txtDati11.Value)				' 幅
        ' Check boxes become integers through bool_to_int so the flags fit in the integer array,
        ' and int_to_bool reverses this in show_dat.
        dati(13) = bool_to_int(chkDati13.Checked)		'上筋引張り
        dati(14) = CInt(txtDati14.Value)				'腹筋間隔
        dati(15) = CInt(txtDati15.Value)				'腹筋段数
        dati(16) = cboBar22.SelectedIndex				'腹筋Index
        dati(17) = bool_to_int(chkDati17.Checked)		'せん断試験荷重フラグ
        dati(18) = bool_to_int(chkGamma.Checked)		'γf 考慮

        '---------
        title = txtTitle.Text							'タイトル

    End Sub

    '**************************************************************************
    '	関数   名 : set_ctr
    '   機能   　: 操作画面のコントロールの設定
    '   返り値   : なし
    '   外部変数 : なし
    '**************************************************************************
    Private Sub set_ctr()
        Dim b As Boolean
        ' When chkDati12 is checked, the top-bar combo and its width box are disabled. get_val
        ' still reads both controls, and chkDati12 itself is not stored in dati.
        b = Not chkDati12.Checked
        cboWBar2.Enabled = b
        txtDati11.Enabled = b
        ' The label prefix follows the top-bar tension box: "1-" when it is checked, "2-"
        ' otherwise. chkDati13_CheckedChanged calls this method so the label changes with the box.
        If chkDati13.Checked = True Then
            lblWBar2.Text = "1-"
        Else
            lblWBar2.Text = "2-"
        End If

    End Sub
    '**************************************************************************
    '	関数   名 : set_stat
    '   機能   　: メインフォームのコントロールの状態設定
    '   返り値   : なし
    '   外部変数 : cur_name      :処理対象入力データ名
    '            : counter       :入力データの組数
    '**************************************************************************
    Private Sub set_stat()
        Dim b As Boolean
        ' With no stored sets, the current name is cleared and b is False, which disables every
        ' command below. Any nonzero counter enables them all.
        If counter = 0 Then
            cur_name = ""
            b = False
        Else
            b = True
        End If
        '---- フレームの設定 ----
        lblCount.Text = CStr(counter)
        '---- メニューの設定 ----
        mnuCopy1.Enabled = b
        mnuCopy2.Enabled = b
        mnuSort.Enabled = b
        mnuUpdate.Enabled = b
        mnuDelete.Enabled = b
        mnuPrint.Enabled = b
        mnuDataPrint.Enabled = b
        mnuPreview.Enabled = b
        mnuName.Enabled = b
        mnuSave.Enabled = b
        mnuSaveZip.Enabled = b
        mnuExpXml.Enabled = b
        mnuNameOld.Enabled = b
        mnuPdf.Enabled = b
        '---- ツールバー ----
        ToolBar1.Buttons(1).Enabled = b
        ToolBar1.Buttons(2).Enabled = b
        ToolBar1.Buttons(3).Enabled = b
        ToolBar1.Buttons(4).Enabled = b
        ToolBar2.Buttons(1).Enabled = b

        '---- Caption -----
        Me.Text = frm_caption()
    End Sub

    '**************************************************************************
    '	関数   名 : show_dat
    '   機能   　: data の表示
    '   返り値   : なし
    '   外部変数 : datf()         :入力データ実数項目
    '            : dati()         :入力データ整数項目
    '**************************************************************************
    Private Sub show_dat()
        ' frm_act is 1 while the controls are filled and goes back to 0 at the end, the same
        ' bracketing that frmMain_Load uses around its default values.
        frm_act = 1
        ' Each float is formatted with float_to_str and a second argument of 0, mirroring the
        ' str_to_float calls in get_val. Index 5 is again skipped.
        txtDatf0.Text = float_to_str(datf(0), 0)		'断面寸法 B
        txtDatf1.Text = float_to_str(datf(1), 0)		' D
        txtDatf2.Text = float_to_str(datf(2), 0)		'かぶり厚さ 
        txtDatf3.Text = float_to_str(datf(3), 0)		'内法スパン
        txtDatf4.Text = float_to_str(datf(4), 0)		'主筋間隔
        txtDatf6.Text = float_to_str(datf(6), 0)		'Mu          kNm
        txtDatf7.Text = float_to_str(datf(7), 0)		'Qu          kN
        txtDatf8.Text = float_to_str(datf(8), 0)		'長期許容曲げ圧縮応力度 
        txtDatf9.Text = float_to_str(datf(9), 0)		'長期許容曲げ引張応力度
        txtDatf10.Text = float_to_str(datf(10), 0)		'判定係数
        cboFc.Text = float_to_str(datf(11), 0)			'fc
        txtDatf12.Text = float_to_str(datf(12), 0)		'せん断試験/長期

        txtDati0.Value = dati(0)						'主筋本数
        txtDati1.Value = dati(1)						'配置本数
        txtDati2.Value = dati(2)						'主筋(配置)Index
        txtDati3.Value = dati(3)						'フープ間隔
        ' Setting SelectedIndex throws an exception if the stored index is below -1 or not less
        ' than the combo's item count. The counts are set in frmMain_Load: 33 items for cboBar20
        ' and cboBar22, 34 for cboBar21 and 9 for cboWBar2.
        cboBar20.SelectedIndex = dati(4)				'フープ(配置)Index
        txtDati5.Value = dati(5)						'あばら筋
        cboBar21.SelectedIndex = dati(6)				'あばら筋(配置)Index
        txtDati7.Value = dati(7)						'主筋サイズ
        cboWBar2.SelectedIndex = dati(10)				'上部配筋Index
        txtDati11.Value = dati(11)						'幅

        ' Changing chkDati13.Checked raises chkDati13_CheckedChanged, which calls set_ctr.
        ' mnuCopy1_Click and mnuCopy2_Click also call set_ctr right after this method.
        chkDati13.Checked = int_to_bool(dati(13))		'上筋引張り
        txtDati14.Value = dati(14)						'腹筋間隔
        txtDati15.Value = dati(15)						'腹筋段数
        cboBar22.SelectedIndex = dati(16)				'腹筋Index
        chkDati17.Checked = int_to_bool(dati(17))		'せん断試験荷重フラグ
        chkGamma.Checked = int_to_bool(dati(18))		'γf 考慮

        '--------------

        txtTitle.Text = title							'タイトル

        frm_act = 0
    End Sub
    '**************************************************************************
    '	関数   名 : show_res
    '   機能   　: 結果表示 
    '   返り値   : なし
    '   外部変数 : datf()     :入力データ実数項目
    '   　　　　 : dati()     :入力データ整数項目
    '   　　　　 : resf()     :計算結果実数項目
    '**************************************************************************
    Private Sub show_res()
        ' b(21) holds 22 flags, one for each label 0 to 21. A nonzero flag paints that result
        ' red.
        Dim b(MAX_RESF) As Integer
        ' bwall_dsp fills the flag array b for indexes 0 to MAX_RESF. The loop below then takes
        ' each label's text from m_dsp at the same index.
        bwall_dsp(datf, dati, resf, b, MAX_RESF)

        ' --- 結果表示 -----
        Dim i As Integer
        ' lblResf holds only the 22 labels set in frmMain_Load (0 to 21), so this loop needs
        ' MAX_RESF to be at most 21.
        For i = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            ' A flag of 0 paints the label black and any other value paints it red. The colour is
            ' set on every call, so a label whose warning has gone returns to black.
            If b(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next i
    End Sub
    '**************************************************************************
    '	関数   名 : show_update
    '   機能   　: 更新フォームの表示
    '   返り値   : なし
    '   外部変数 : 
    '**************************************************************************
    Private Sub show_update()
        ' This form's position is copied to cur_left and cur_top before the update form is shown.
        cur_left = Me.Left
        cur_top = Me.Top
        ' While load0 is 0 the update form is opened with Show. Otherwise only its Visible
        ' property is set. In both cases Activate brings it to the front.
        If load0 = 0 Then
            frmUpdate.Show()
            frmUpdate.Activate()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub
    '**************************************************************************
    '	関数   名 : update_stat
    '   機能   　: ステータスの更新とフォームの表示
    '   返り値   : なし
    '   外部変数 : counter     :入力データの組数
    '**************************************************************************
    Private Sub update_stat()
        ' Refreshes the command states and, when no data sets remain and load0 is nonzero, hides
        ' the update form.
        set_stat()
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If
    End Sub
    '**************************************************************************
    '	関数   名 : frmMain_Load
    '   機能   　: フォームのロード
    '   返り値   : なし
    '**************************************************************************
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' The job identity globals are set before ext_def and the rest of the setup run.
        ' pr_caption takes the same text as job_name.
        job_id = 23
        mode = 0
        job_name = "壁付き梁の設計"
        pr_caption = job_name
        ext_def()
        '----- ステータスの設定 -----
        set_stat()
        '----- フォームの配置 -------
        Me.Left = cur_left
        Me.Top = cur_top
        '----- 
        frmMain = Me

        '--- OpenFileDialog1の設定 ---
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1

        '--- OpenFileDialog2の設定 ---
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1

        '--- SaveFileDialog2の設定 ---
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        '--- 表示ラベルコントロールの配列 ---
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
        For i = 0 To 21
            lblResf(i).Text = ""
        Next
        '----- ツールチップの設定 ---------
        ToolTip1.SetToolTip(lblDatf0, "梁の幅")
        ToolTip1.SetToolTip(lblDatf1, "梁のせい")
        ToolTip1.SetToolTip(lblDatf6, "曲げモーメント")
        ToolTip1.SetToolTip(lblDatf7, "せん断力")
        '----- 断面図の表示 -----
        PicEx1.Image = ImageListEx.Images(0)

        '----- コンボボックスの設定 -----
        For i = 0 To 8
            cboWBar1.Items.Add(kei(i))
            cboWBar2.Items.Add(kei(i))
        Next
        ' The outer loop adds the 11 bar_d_c entries three times, giving 33 items. For example,
        ' index 4 is bar_d_c(4) from the first pass and index 15 is bar_d_c(4) again from the
        ' second pass.
        For i = 0 To 2
            Dim j As Integer
            For j = 0 To 10
                cboBar20.Items.Add(bar_d_c(j))
                cboBar21.Items.Add(bar_d_c(j))
                cboBar22.Items.Add(bar_d_c(j))
            Next j
        Next i
        ' Only cboBar21 gets a 34th item, at index 33, so dati(6) can reach 33 while dati(4) and
        ' dati(16) stop at 32.
        cboBar21.Items.Add("高強度")

        '----設計基準強度
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"

        '----- データの表示 -------
        frm_act = 1
        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = ""
        txtDatf9.Text = ""
        txtDatf10.Text = "1"
        txtDatf12.Text = "40"
        ' Default picks are layout 0, hoop bar 4, stirrup 1 and web bar 1. All of these fall in
        ' the first pass of bar_d_c.
        cboWBar2.SelectedIndex = 0
        cboBar20.SelectedIndex = 4
        cboBar21.SelectedIndex = 1
        cboBar22.SelectedIndex = 1
        ' set_ctr makes the enabled states and the label prefix match the initial state of the
        ' check boxes.
        set_ctr()
        frm_act = 0
        '----- Zone 型定義------------------
        get_kei_mat(kei_mat)
        '--- コマンドラインによる起動 ---
        If get_command_line() Then
            show_update()
        End If

    End Sub
    '**************************************************************************
    '	関数   名 : frmMain_Activated
    '   機能   　: フォームのアクティブ化
    '   返り値   : なし
    '   外部変数 : mode          :動作モード
    '**************************************************************************
    Private Sub frmMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each time the form gets focus, mode is reset to 0 and the command states are refreshed
        ' from counter. This picks up any count changes made while another form was in front.
        mode = 0
        update_stat()

    End Sub
    '**************************************************************************
    '	関数   名 : frmMain_Closed
    '   機能   　: フォームのクローズ
    '   返り値   : なし
    '**************************************************************************
    Private Sub frmMain_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' The final left and top go to put_win_pos with two zeros. frmUpdate is then disposed so
        ' it does not outlive the main form.
        put_win_pos(Me.Left, Me.Top, 0, 0)
        frmUpdate.Dispose()

    End Sub
    '**************************************************************************
    '	関数   名 : frmMain_Closing
    '   機能   　: フォームのクロージング
    '   返り値   : なし
    '   第２引数 : System.ComponentModel.CancelEventArgs :
    '**************************************************************************
    Private Sub frmMain_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim ret As Integer

        ' The prompt appears only when t_count is positive. An answer of 0 saves through
        ' mnuSave_Click, -1 cancels the close, and any other value closes without saving.
        If t_count > 0 Then
            ret = inf_100(9)
            If ret = 0 Then
                mnuSave_Click(sender, e)
                ' If the save ends with no current name, as when the save-as dialog is cancelled,
                ' the close is cancelled too.
                If cur_name = "" Then e.Cancel = True
            ElseIf ret = -1 Then
                e.Cancel = True
                Return
            End If
        End If
    End Sub
    '**************************************************************************
    '	関数   名 : mnuNew_Click
    '   機能   　: 新規作成メニュー
    '   返り値   : なし
    '**************************************************************************
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' An answer of 0 from inf_100(10) stops the command. Otherwise t_count is reset. Setting
        ' counter to 0 then makes update_stat clear cur_name, disable the data commands and hide
        ' the update form.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Return
            t_count = 0
        End If
        counter = 0
        current = 0
        update_stat()
    End Sub
    '**************************************************************************
    '	関数   名 : mnuOpen_Click
    '   機能   　: データファイルを開く
    '   返り値   : なし
    '**************************************************************************
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Dim ret As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Return
        End If
        ' The dialog reopens in cur_dir, which a successful open changes to the chosen file's
        ' folder.
        OpenFileDialog1.InitialDirectory = cur_dir

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only a positive read_data result makes the file current. For a file beam1.dat,
            ' cur_name becomes beam1 and cur_dir becomes its folder. The recent list and caption
            ' are updated and the update form opens.
            ret = read_data(OpenFileDialog1.FileName, 0)
            If ret > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                Call put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub
    '**************************************************************************
    '	関数   名 : mnuName_Click
    '   機能   　: 名前を付けてデータファイルを保存
    '   返り値   : なし
    '**************************************************************************
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        ' Both save-as items share this handler, and the sender's caption selects the format.
        ' Changing the old-format item's text to anything else would make it save with ver_typ 0.
        Dim ver_typ As Integer = 0
        If sender.text = "旧版の形式で保存(&L)..." Then
            ver_typ = 1
        End If
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The format flag is the second argument and 2 the third. The chosen path then becomes
            ' current, the same way as in mnuOpen_Click.
            write_data(SaveFileDialog1.FileName, ver_typ, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub
    '**************************************************************************
    '	関数   名 : mnuSave_Click
    '   機能   　: データファイルを保存
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' With no current name there is no file to overwrite, so the command becomes save-as.
        If cur_name = "" Then
            Call mnuName_Click(sender, e)
            Return
        End If

        ' When QueryZip returns False, the file at cur_path is written directly. Otherwise the
        ' data goes to the temporary file FilTmp, and frmWriteZip overwrites the zip at cur_path
        ' using cur_name.
        If QueryZip(cur_path) = False Then
            Call write_data(cur_path, 0, 2)
        Else
            Call write_data(FilTmp, 0, 2)	'ユーザーが直接開いたデータの保存処理
            Dim fclass As New frmWriteZip
            fclass.OverwriteZipFile(cur_path, cur_name)
            fclass.Dispose()
        End If

    End Sub

    '**************************************************************************
    '	関数   名 : mnuOpenZip_Click
    '   機能   　: Zipファイルからデータを読み込む
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Return
        End If

        ' OpenZipFile sets nStat, strZip and strFile on the frmReadZip instance. Only a positive
        ' nStat leads to reading FilTmp.
        Dim fclass As New frmReadZip
        fclass.OpenZipFile()
        If fclass.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                ' cur_path becomes the zip itself, while cur_name comes from the inner file name
                ' strFile. A later mnuSave_Click therefore receives the zip path.
                cur_path = fclass.strZip
                cur_name = Path.GetFileNameWithoutExtension(fclass.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                Call put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
            ' FilTmp is deleted whether or not the read succeeded, but only when nStat was
            ' positive.
            File.Delete(FilTmp)
        End If
        fclass.Dispose()

    End Sub
    '**************************************************************************
    '	関数   名 : mnuSaveZip_Click
    '   機能   　: 保存されているファイルをZipファイルに包んで保存する
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        ' The data is written to FilTmp before SaveZipFile runs. A positive nStat then makes the
        ' zip the current file, named after strFile.
        Call write_data(FilTmp, 0, 2)	'名前を付けて保存

        Dim fclass As New frmWriteZip
        fclass.SaveZipFile()
        If fclass.nStat > 0 Then
            cur_path = fclass.strZip
            cur_name = Path.GetFileNameWithoutExtension(fclass.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = frm_caption()
        End If
        fclass.Dispose()
    End Sub
    '**************************************************************************
    '	関数   名 : mnuExpXML_Click
    '   機能   　: XMLを出力する
    '   返り値   : なし
    '**************************************************************************
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' With no stored sets, err_100(12, 0) is shown and nothing is exported.
        If counter = 0 Then
            Call err_100(12, 0)
            Return
        End If

        ' bwall_190 runs only when load_exp_xml returns a positive value.
        If load_exp_xml() > 0 Then
            Call bwall_190(datf, dati, resf, title, kei_mat)
        End If
    End Sub
    '**************************************************************************
    '	関数   名 : mnuImpXML_Click
    '   機能   　: XMLをインポートする
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim i As Integer
        If t_count > 0 Then
            If inf_100(10) = 0 Then Return
        End If

        ' The dialog starts in the folder of the last imported file, which is kept in XmlFileName.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' bwall_200 is called after XmlFileName is set. A positive return replaces counter as
            ' the set count. cur_name is cleared, so the next save through mnuSave_Click asks for
            ' a name.
            i = bwall_200(datf, dati, resf, title, kei_mat)
            If i > 0 Then
                counter = i
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If

    End Sub
    '**************************************************************************
    '	関数   名 : mnuPdf_Click
    '   機能   　: PDFを出力する
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' When bTrial is set, err_100(99, 1) is shown instead of the export.
        If bTrial Then
            Call err_100(99, 1)
            Return
        End If

        ' The dialog starts in the folder of the previous PDF, which is kept in PdfFileName.
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            bwall_pdf()
        End If

    End Sub
    '**************************************************************************
    '	関数   名 : mnuPrint_Click
    '   機能   　: 印刷
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            Call err_100(99, 1)
            Return
        End If
        ' A new PrinterSettings object is used each time, so the dialog opens on the default
        ' printer, not the last one chosen.
        Dim printSetting1 As New Drawing.Printing.PrinterSettings			'プリンタの設定
        PrintDialog1.PrinterSettings = printSetting1
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Both counters start at 1 so PrintDocument1_PrintPage runs pr_init on its first call.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If

    End Sub
    '**************************************************************************
    '	関数   名 : mnuPreview_Click
    '   機能   　: プレビュー
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim fp As New frmPreview()
        ' The counters are reset here too because the preview renders through the same PrintPage
        ' handler. Choosing OK in the preview then runs mnuPrint_Click, which resets them again.
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        fp.PrintPreviewControl1.Document = PrintDocument1
        If fp.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call mnuPrint_Click(sender, e)
        End If
        fp.Dispose()

    End Sub
    '**************************************************************************
    '	関数   名 : mnuDataPrint_Click
    '   機能   　: データの印刷指示
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        Dim ret As Integer
        ' job_flg starts at -1 before load_print_data, which may change it. A value of 1
        ' afterwards means print, and any other value means preview.
        job_flg = -1					'すべてのデータの印刷（デフォルト）
        ret = load_print_data()
        If ret > 0 Then
            ' pr_some_data is 1 only during the print or preview call and is set back to 0 on
            ' every path.
            pr_some_data = 1
            If job_flg = 1 Then	'印刷
                Call mnuPrint_Click(sender, e)
            Else		'プレビュー
                Call mnuPreview_Click(sender, e)
            End If
        End If
        pr_some_data = 0

    End Sub
    '**************************************************************************
    '	関数   名 : mnuPrnset_Click
    '   機能   　: プリンタの設定
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        Call load_prn_style()
    End Sub
    '**************************************************************************
    '	関数   名 : mnuEnd_Click
    '   機能   　: 終了
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        ' Me.Close raises frmMain_Closing, so the save prompt still applies.
        Me.Close()
    End Sub
    '**************************************************************************
    '	関数   名 : mnuCopy1_Click
    '   機能   　: 現在のデータのコピー
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
        ' mnuWrite_Click writes at counter + 1 and then increments counter, so counter is the
        ' position of the last set written. This reloads that set into the form.
        If do_read(counter) > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub
    '**************************************************************************
    '	関数   名 : mnuCopy2_Click
    '   機能   　: 任意のデータのコピー
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
        job_flg = -1
        ' When load_title returns a positive value, job_flg is used as the position of the set to
        ' read.
        If load_title() > 0 Then
            If do_read(job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If

    End Sub
    '**************************************************************************
    '	関数   名 : mnuDelete_Click
    '   機能   　: 任意のデータの削除
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        ' After load_delete succeeds, job_flg holds the new set count and becomes counter. A
        ' result of 0 disables the data commands through set_stat.
        If load_delete() > 0 Then
            counter = job_flg
            set_stat()
        End If

    End Sub
    '**************************************************************************
    '	関数   名 : mnuSort_Click
    '   機能   　: データをソートする
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        ' Only the command states are refreshed after a sort. counter is not changed.
        If load_sort() > 0 Then
            set_stat()
        End If
    End Sub
    '**************************************************************************
    '	関数   名 : mnuUpdate_Click
    '   機能   　: データ更新メニュー
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        show_update()

    End Sub
    '**************************************************************************
    '	関数   名 : mnuCalc_Click
    '   機能   　: 計算メニュー
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        ' The 1 or 0 result is ignored here. On failure do_calc has already blanked the result
        ' labels.
        Call do_calc()
    End Sub
    '**************************************************************************
    '	関数   名 : mnuWrite_Click
    '   機能   　: データの書き込み
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
        ' get_val captures the form first. On success only the cover, span, threshold and title
        ' are cleared, so the section and bar settings carry over to the next set.
        get_val()
        If do_write(counter + 1) > 0 Then
            counter = counter + 1
            title = ""
            txtDatf2.Text = ""
            txtDatf3.Text = ""
            txtDatf10.Text = ""
            txtTitle.Text = title
            ' t_count counts successful writes and triggers the confirmation before close, new,
            ' open, zip open and import.
            t_count = t_count + 1
            update_stat()
        End If

    End Sub
    '**************************************************************************
    '	関数   名 : mnuUserMat_Click
    '   機能   　: 使用材料の登録
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()

    End Sub

    '**************************************************************************
    '	関数   名 : mnuContents_Click
    '   機能   　: 目次
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' Help opens only when help_file is not empty.
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub
    '**************************************************************************
    '	関数   名 : mnuSearch_Click
    '   機能   　: 検索
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub
    '**************************************************************************
    '	関数   名 : ToolBar1_ButtonClick
    '   機能   　: ボタンクリックイベントの処理
    '   返り値   : なし
    '   第２引数 : ToolBarButtonClickEventArgs :
    '**************************************************************************
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Commands are chosen by the button's position, so reordering ToolBar1 changes which
        ' command runs. set_stat enables buttons by the same positions.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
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
    '**************************************************************************
    '	関数   名 : ToolBar2_ButtonClick
    '   機能   　: ボタンクリックイベントの処理
    '   返り値   : なし
    '   第２引数 : ToolBarButtonClickEventArgs :
    '**************************************************************************
    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

        ' Button 0 writes the current form as a new set, and button 1 opens the update form.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuWrite_Click(sender, e)
            Case 1
                mnuUpdate_Click(sender, e)
        End Select

    End Sub
    '**************************************************************************
    '	関数   名 : LinkBarMat_LinkClicked
    '   機能   　: 使用材料選択イベントの処理
    '   返り値   : なし
    '   第２引数 : LinkLabelLinkClickedEventArgs  :
    '**************************************************************************
    Private Sub LinkBarMat_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        ' The same kei_mat array that the calculation receives is passed to load_mat1.
        load_mat1(kei_mat)

    End Sub
    '**************************************************************************
    '	関数   名 : btnCalc_Click
    '   機能   　: 計算ボタンがクリックされたとき
    '   返り値   : なし
    '   第２引数 : System.EventArgs :
    '**************************************************************************
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Call mnuCalc_Click(sender, e)

    End Sub
    '**************************************************************************
    '	関数   名 : PrintDocument1_PrintPage
    '   機能   　: 印刷処理
    '   返り値   : なし
    '   第２引数 : PrintPageEventArgs           :
    '**************************************************************************
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' A zero in either counter means the job has ended or was not set up. Returning leaves
        ' HasMorePages at False, which ends printing.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Return
        End If
        ' On the first page pr_init lays out the page from its bounds. A zero pr_xn or pr_yn ends
        ' the job at once.
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False  'False になると印刷終了
                Return
            End If
        End If

        ' Each nonzero return from bwall_180 requests another page and increments pr_page_count
        ' and max_page. For example, returns of 1, 1 and 0 print three pages, and pr_page_count
        ' ends at 0.
        pr_data_count = bwall_180(e.Graphics)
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

    ''' <summary>
    ''' Keeps the lblWBar2 prefix matched to the box, including when show_dat sets the box from
    ''' dati(13).
    ''' </summary>
    Private Sub chkDati13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDati13.CheckedChanged
        set_ctr()
    End Sub
End Class
