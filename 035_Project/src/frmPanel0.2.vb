' Backs a window for paging through a numbered set of stored input cases, editing the shown case,
' calculating it, and saving, exporting or printing the set. Shared module state links the steps.
' CURRENT is the 1-based number of the shown case, COUNTER is the case count, and the arrays
' datf1, datf2, dati1, dati2, opt, resf, title and kei_mat hold one case at a time. To move
' between cases, get_val copies controls into the arrays, do_write stores them at CURRENT, do_read
' loads another case into the arrays, then show_dat, set_ctr, show_res and set_stat rebuild the
' display. FRM_ACT is set to 1 around programmatic control changes so that
' cboTitle_SelectedIndexChanged returns without loading a case.
Option Strict Off
Option Explicit On
Imports System.IO
Partial Public Class frmPanel0
    Inherits System.Windows.Forms.Form

#Region "メソッド"
    ''' <summary>
    ''' Copies the form into the arrays and passes them to do_write for case CURRENT. On failure it
    ''' returns 0 without showing results or counting. On success it shows the results, adds one to
    ''' T_COUNT and returns 1.
    ''' </summary>
    Private Function do_calc() As Integer
        '(概要)計算を行う

        Call get_val()          '値の取得

        '読込データ
        If do_write(CURRENT) <= 0 Then
            ' Leaving here skips the T_COUNT increment, so a failed calculation does not trigger
            ' the unsaved-results prompt.
            Return 0
        End If

        Call show_res()         '検討結果を表示する
        ' T_COUNT above zero makes mnuNew, mnuOpen, mnuOpenZip and mnuImpXML ask through
        ' inf_100(10) before discarding data; mnuNew sets it back to 0.
        T_COUNT = T_COUNT + 1
        do_calc = 1
    End Function

    ''' <summary>
    ''' Loads case n into the shared arrays and returns panel_ref's result unchanged. Most callers
    ''' treat a value of 0 or less as failure, but the open and import handlers test it directly in
    ''' an If, where any nonzero value is true.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        '(概要)n番目入力データを読み込む

        'n番目データセット
        do_read = panel_ref(datf1, datf2, dati1, dati2, resf, opt, title, kei_mat, n)
    End Function

    ''' <summary>
    ''' Passes the shared arrays, n and a trailing 0 to panel_170 and returns its result unchanged.
    ''' do_calc, show_before, show_next and the title handler all stop when it is 0 or less.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        '(概要)入力データをn番目にした後にn番目を計算する

        'n番目にセットして計算
        do_write = panel_170(datf1, datf2, dati1, dati2, resf, opt, title, kei_mat, n, 0)
    End Function

    ''' <summary>
    ''' Copies every input control into the shared arrays, the reverse of show_dat. nStat = 0 takes
    ''' the title from cboTitle.Text; any other value reuses cur_title.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        '(概要)フォームの入力データから変数の値を読込む

        Dim i As Integer

        ' txtDatf(0..12) fill datf1(0..12). Index 13 is not set here, 14 comes from cboFc, and 15
        ' and 16 come from their own boxes.
        For i = 0 To 12
            datf1(i) = str_to_float(txtDatf(i).Text)
        Next i
        datf1(15) = str_to_float(txtDatf115.Text)
        datf1(16) = str_to_float(txtDatf116.Text)
        opt(4) = cboBar2.SelectedIndex        '帯鉄筋
        dati1(0) = CInt(txtHoop.Value)        '帯筋間隔
        opt(0) = bool_to_int(chkOpt0.Checked) 'ｸﾘｰﾌﾟ係数
        opt(1) = bool_to_int(chkOpt1.Checked) '主筋付着
        opt(2) = bool_to_int(chkOpt2.Checked) '接合面付着
        opt(6) = bool_to_int(chkSbeam.Checked)
        ' With the S-beam box checked, datf1(3) and datf1(4) are stored as 0 whatever the boxes
        ' hold; set_ctr disables those boxes in the same state.
        If opt(6) = 1 Then
            datf1(3) = 0         '梁開口幅
            datf1(4) = 0         '梁開口高さ
        End If
        opt(7) = bool_to_int(chkMu.Checked)
        ' Unchecking chkMu stores both Mu values as 0, so text left in the disabled boxes never
        ' reaches the case.
        If opt(7) = 0 Then
            datf1(15) = 0 '曲げモーメント Mu
            datf1(16) = 0 '曲げモーメント Mu
        End If
        ' opt(8) is 0 for RadPanel0 and 1 otherwise. With 0, datf1(12) is zeroed; set_ctr enables
        ' txtDatf112, which is txtDatf(12), only for RadPanel1.
        If RadPanel0.Checked Then              '設計軸力タイプ
            opt(8) = 0
        Else
            opt(8) = 1
        End If
        If opt(8) = 0 Then
            datf1(12) = 0
        End If
        ' Reads the combo text, so a typed value is taken as well as one of the listed values 18
        ' to 36.
        datf1(14) = str_to_float(cboFc.Text)
        opt(5) = bool_to_int(chkCon.Checked) 'ｺﾝｸﾘｰﾄ強度
        opt(3) = cboSteelMat0.SelectedIndex   '鋼材（主筋）
        ' dati2(i) holds the shape index and dati2(2+i) a global member index, shp_num(shape) +
        ' member combo index - 1. For example, if shp_num gives 24 and the third entry (index 2)
        ' is chosen, the result is 25; show_dat reverses this formula.
        For i = 0 To 1
            dati2(i) = cboShape(i).SelectedIndex
            dati2(2 + i) = shp_num(dati2(i)) + cboMem(i).SelectedIndex - 1
        Next i

        '柱・梁形状
        For i = 0 To 1
            ' The whole row is zeroed first, so shapes other than 3 and 4 store five zeros.
            For j As Integer = 0 To 4
                datf2(i, j) = 0
            Next j
            ' Shape 3 takes four typed dimensions, and shape 4 copies five values from row
            ' dati2(2+i) of hp_shape. Column 4 stays 0 for shape 3.
            If dati2(i) = 3 Then
                'ユーザー定義
                For j As Integer = 0 To 3
                    datf2(i, j) = str_to_float(txtDatf2(i, j).Text)
                Next j
            ElseIf dati2(i) = 4 Then
                'H-形状
                For j As Integer = 0 To 4
                    datf2(i, j) = hp_shape(dati2(2 + i), j)
                Next j
            End If
        Next i

        'タイトル文字列
        If nStat = 0 Then
            ' With nStat 1, called from cboTitle_SelectedIndexChanged, cboTitle.Text already shows
            ' the newly chosen entry. The title kept in cur_title as shown or at the drop-down is
            ' the one saved.
            title = cboTitle.Text
            ' Keeps cur_title in step so a later get_val(1) reuses this title.
            cur_title = title
        Else
            title = cur_title
        End If
        '現在データの表を更新
        FRM_ACT = 1
        ' Item CURRENT - 1 matches the 0-based list to the 1-based case number. FRM_ACT = 1 keeps
        ' the item replacement from loading a case. If the index is out of range, the exception is
        ' caught and the list entry is left unchanged.
        Try
            cboTitle.Items(CURRENT - 1) = title
        Catch ex As Exception
        End Try

        FRM_ACT = 0
    End Sub

    ''' <summary>
    ''' Enables or disables inputs from the current check boxes, radio buttons and shape() values;
    ''' it does not change any stored data.
    ''' </summary>
    Private Sub set_ctr()
        '(概要)フォームの表示を整える
        '(1)総曲げの入力の可/不可

        Dim i As Integer
        Dim c_flg As Boolean  'Control.Enabled=c_flg

        '総曲げ
        For i = 3 To 9
            ' Each box from 3 to 9 starts enabled. Boxes 3–5 turn off with an S-beam, 6 and 8 need
            ' chkOpt1, and 7 and 9 need chkOpt2.
            c_flg = True
            If i < 6 And chkSbeam.Checked Then
                'S梁
                c_flg = False
            ElseIf (i = 6 Or i = 8) And Not chkOpt1.Checked Then
                c_flg = False
            ElseIf (i = 7 Or i = 9) And Not chkOpt2.Checked Then
                c_flg = False
            End If

            txtDatf(i).Enabled = c_flg
        Next i

        '梁形状，柱形状
        For i = 0 To 1
            ' Uses shape(), which show_dat sets from dati2. Only the user-defined shape 3 enables
            ' the four dimension boxes that get_val reads for it.
            If shape(i) <> 3 Then
                c_flg = False
            Else
                c_flg = True
            End If
            For j As Integer = 0 To 3
                txtDatf2(i, j).Enabled = c_flg
            Next j
        Next i

        '優良配筋時の帯筋量
        txtDatf112.Enabled = RadPanel1.Checked

        '限界時の曲げ
        LabelMm.Enabled = chkMu.Checked
        ' Follows chkMu, matching get_val, which zeroes these values when the box is unchecked.
        txtDatf115.Enabled = chkMu.Checked
        txtDatf116.Enabled = chkMu.Checked

    End Sub

    ''' <summary>
    ''' Shows "CURRENT / COUNTER", for example "2 / 5". It enables the back and forward buttons and
    ''' menus, then disables back at case 1 and forward at the last case; with one case, both are
    ''' disabled.
    ''' </summary>
    Private Sub set_stat()
        '(概要)フォームの表示を整える
        '(1)ステータスバー：「現在データ/総数」
        '(2)[<<],[>>]ボタン，[前へ]，[次へ]メニューの可/不可

        lblCount.Text = CStr(CURRENT) & " / " & CStr(COUNTER)
        ToolBar2.Buttons(1).Enabled = True
        ToolBar2.Buttons(2).Enabled = True
        mnuBefore.Enabled = True
        mnuNext.Enabled = True
        If CURRENT = 1 Then
            ToolBar2.Buttons(1).Enabled = False '[<<]
            mnuBefore.Enabled = False
        End If
        If CURRENT = COUNTER Then
            ToolBar2.Buttons(2).Enabled = False '[>>]
            mnuNext.Enabled = False
        End If

        '新規追加ケース
        Me.Text = frm_caption()
    End Sub

    ''' <summary>
    ''' Saves the shown case, then loads case CURRENT - 1. If the save fails, nothing moves. If the
    ''' load fails, the save has already happened but the form and CURRENT stay unchanged.
    ''' </summary>
    Private Sub show_before()
        '(概要)前データの読込
        '１．作業中データの退避
        '２．その前データの読込
        'V1.20

        Call get_val()          '値の取得
        If do_write(CURRENT) <= 0 Then
            Exit Sub
        End If

        If do_read(CURRENT - 1) <= 0 Then
            Exit Sub
        End If

        '表示
        Call show_dat()
        Call set_ctr()
        Call show_res()

        ' CURRENT changes only after a successful load, so the next do_write targets the case now
        ' on screen.
        CURRENT = CURRENT - 1               '書込み先の変更
        Call set_stat()

    End Sub

    ''' <summary>
    ''' Mirror of show_before going forward; set_stat disables this path when CURRENT equals
    ''' COUNTER.
    ''' </summary>
    Private Sub show_next()
        '(概要)次データの読込
        '１．作業中データの退避
        '２．次のデータの読込
        'V1.20

        Call get_val()          '値の取得
        If do_write(CURRENT) <= 0 Then
            Exit Sub
        End If

        If do_read(CURRENT + 1) <= 0 Then
            Exit Sub
        End If

        '表示
        Call show_dat()
        Call set_ctr()
        Call show_res()

        CURRENT = CURRENT + 1               '書込み先の変更
        Call set_stat()

    End Sub

    ''' <summary>
    ''' Writes the shared arrays back into the controls, the reverse of get_val. FRM_ACT stays 1
    ''' throughout so that setting cboTitle.Text does not load a case.
    ''' </summary>
    Private Sub show_dat()
        '入力データのフォーム表示
        '配列dat_f1,dat_f2からフォーム上に表示

        Dim i As Integer               '作業変数
        Dim j As Integer               '作業変数

        FRM_ACT = 1

        For i = 0 To 12
            txtDatf(i).Text = float_to_str(datf1(i), 0)
        Next i
        txtDatf115.Text = float_to_str(datf1(15), 0)
        txtDatf116.Text = float_to_str(datf1(16), 0)
        cboBar2.SelectedIndex = opt(4)     '帯鉄筋
        txtHoop.Value = dati1(0)           '帯筋間隔
        chkOpt0.Checked = int_to_bool(opt(0))     'ｸﾘｰﾌﾟ係数
        chkOpt1.Checked = int_to_bool(opt(1))     '主筋付着
        chkOpt2.Checked = int_to_bool(opt(2))     '接合面付着
        chkSbeam.Checked = int_to_bool(opt(6))    'S梁
        cboFc.Text = float_to_str(datf1(14), 0)
        chkCon.Checked = int_to_bool(opt(5))      'ｺﾝｸﾘｰﾄ断面検討
        cboSteelMat0.SelectedIndex = opt(3) '鋼材材質（主筋）
        chkMu.Checked = int_to_bool(opt(7))     '限界時の曲げ

        If opt(8) = 0 Then
            RadPanel0.Checked = True            '設計軸力(入力)の場合
        Else
            RadPanel1.Checked = True            '設計軸力(けた行き)の場合
        End If

        '柱梁形状
        For i = 0 To 1
            ' When the data holds shape 4 but Load added no fifth "H-特殊" entry (h_pat = 0), shape
            ' 3 is used so that SelectedIndex stays within the four items.
            If dati2(i) = 4 And cboShape(i).Items.Count = 4 Then
                '独立柱優良配筋の場合の対策
                '旧版データの形状追加対策
                dati2(i) = 3
            End If
            cboShape(i).SelectedIndex = dati2(i)   '形状
            shape(i) = dati2(i)
            ' set_memb_list refills the member list and clears FRM_ACT on exit, which is why the
            ' flag is set to 1 again right after.
            set_memb_list(i)                  '部材名一覧をセット
            FRM_ACT = 1                        '2006/02/15 追加
            '部材名
            If dati2(i) <> 3 Then
                ' Reverses get_val's member formula. For example, a member index of 25 with
                ' shp_num of 24 selects combo index 2, which is the third entry.
                cboMem(i).SelectedIndex = dati2(2 + i) - shp_num(dati2(i)) + 1
                For j = 0 To 3
                    txtDatf2(i, j).Text = ""        'ユーザー定義形状の値は削除
                Next j
            Else
                ' For shape 3, the four stored dimensions are shown; for other shapes, the boxes
                ' are cleared.
                For j = 0 To 3
                    txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                Next j
            End If
        Next i

        'タイトル文字列
        cboTitle.Text = title
        ' Resets cur_title to the loaded title, so get_val(1) after a switch keeps the title as it
        ' was on screen.
        cur_title = title
        FRM_ACT = 0
    End Sub

    ''' <summary>
    ''' Calls panel_dsp, then shows m_dsp(0..3) in the four result labels, in black where ans(i) is
    ''' 0 and in red otherwise.
    ''' </summary>
    Private Sub show_res()
        '結果表示
        'Values of the form control
        Dim i As Integer        ' Work
        ' VB bounds are inclusive, so ans has four elements, 0 to 3, one per result label.
        Dim ans(3) As Integer   ' color des.


        Call panel_dsp(opt, resf, ans, 3)

        For i = 0 To 3
            lblResf(i).Text = m_dsp(i)
            If ans(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Fills member combo n for shape(n). The first item is shp_list(0), followed by a range of
    ''' shp_list: 1–23 for shape 0, 24–48 for shape 1, 49–73 for shape 2, and h_pat entries from
    ''' shp_num(6) for shape 4. Index 0 is then selected.
    ''' </summary>
    Private Sub set_memb_list(ByVal n As Integer)
        '指定された形状の部材名一覧をセットする
        '柱(梁)の形状を選択できるコンボボックス用

        Dim i As Integer        '作業変数
        Dim s_num As Integer    '指定された形状の開始インデックス
        Dim e_num As Integer    '指定された形状の終了インデックス

        FRM_ACT = 1
        cboMem(n).Items.Clear()
        ' A user-defined shape gets one blank item. FRM_ACT is cleared before the early exit as
        ' well.
        If shape(n) = 3 Then
            '形状：ユーザー定義
            cboMem(n).Items.Add(" ")
            FRM_ACT = 0
            Exit Sub
        Else
            cboMem(n).Items.Add(shp_list(0))
        End If

        Select Case shape(n)
            Case 0
                'H形鋼
                s_num = 1
                e_num = 23
            Case 1
                '円形鋼管
                s_num = 24
                e_num = 48
            Case 2
                '角形鋼管
                s_num = 49
                e_num = 73
            Case 4
                'H-特殊
                s_num = shp_num(6)
                ' For example, h_pat = 5 gives s_num to s_num + 4, which is five entries.
                e_num = s_num + h_pat - 1
        End Select

        For i = s_num To e_num
            cboMem(n).Items.Add(shp_list(i))
        Next i

        ' Resets the selection to the first item, so show_dat must set the member index after
        ' calling this.
        cboMem(n).SelectedIndex = 0
        FRM_ACT = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the title list from the work file FilWrk, one title per stored case, while keeping
    ''' the text currently shown. FRM_ACT = 1 stops the list changes from loading a case.
    ''' </summary>
    Private Sub title_set()
        'タイトル文字列をコンボボックスにセットする

        Dim title_str As String
        Dim i As Integer
        Dim ss As String

        FRM_ACT = 1
        ss = cboTitle.Text          ' 現在選択中のデータを保存する

        cboTitle.Items.Clear()
        '全データのタイトルを表示する
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To COUNTER
            ' Binary file positions are 1-based, so case i starts at (i - 1) * datsize + 1; case 3
            ' starts at 2 * datsize + 1.
            Call title_fil(title_str, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(CStr(title_str))
        Next i
        FileClose(1)
        ' Clearing the items may also clear the text, so the saved text is put back afterwards.
        cboTitle.Text = ss       ' 選択中のデータを選択する

        FRM_ACT = 0
    End Sub
#End Region

#Region "イベント処理"
    ''' <summary>
    ''' Sets up the control arrays, dialogs, tooltips and list contents. Every other method indexes
    ''' lblResf, txtDatf, txtDatf2, cboShape and cboMem, so those arrays must be filled here before
    ''' any data is shown.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォームロード処理
        '*V2002.5.10 Ver.2.00へのコメント追加
        Dim i As Integer

        LOAD0 = 1

        '*V2002.5.10
        Me.Text = frm_caption()

        Me.Left = CUR_LEFT
        Me.Top = CUR_TOP + 30

        'カレントフォルダ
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


        'TaskBarに表示するかの設定
        ShowInTaskbar = bTaskBar

        'フォームコントロール配列初期化
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        For i = 0 To 3
            lblResf(i).Text = ""
        Next i
        ' txtDatf(i) maps to the designer boxes in order, with index 12 being txtDatf112, the box
        ' tied to RadPanel1.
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
        For i = 0 To 12
            txtDatf(i).Text = ""
        Next i

        txtDatf115.Text = ""
        txtDatf116.Text = ""

        ' Row 0 uses txtDatf20–23 and row 1 uses txtDatf24–27, matching datf2(i, j) in get_val and
        ' show_dat.
        txtDatf2(0, 0) = txtDatf20
        txtDatf2(0, 1) = txtDatf21
        txtDatf2(0, 2) = txtDatf22
        txtDatf2(0, 3) = txtDatf23
        txtDatf2(1, 0) = txtDatf24
        txtDatf2(1, 1) = txtDatf25
        txtDatf2(1, 2) = txtDatf26
        txtDatf2(1, 3) = txtDatf27
        For i = 0 To 1
            For j As Integer = 0 To 3
                txtDatf2(i, j).Text = ""
            Next j
        Next i

        cboShape(0) = cboShape0
        cboShape(1) = cboShape1
        cboMem(0) = cboMem0
        cboMem(1) = cboMem1
        'H-特殊形状の追加
        For i = 0 To 1
            ' The fifth shape entry exists only when h_pat > 0; show_dat checks the item count of
            ' 4 to detect its absence.
            If h_pat > 0 Then
                cboShape(i).Items.Add("H-特殊")  'V1.23
            End If
        Next i

        ToolTip1.SetToolTip(LabelBC, "柱の幅")
        ToolTip1.SetToolTip(LabelDC, "柱のせい")
        ToolTip1.SetToolTip(LabelDtC, "柱のコンクリート縁から引張鉄筋重心まで")
        ToolTip1.SetToolTip(LabelBG, "梁の幅")
        ToolTip1.SetToolTip(LabelDG, "梁のせい")
        ToolTip1.SetToolTip(LabelDtG, "梁のコンクリート縁から引張鉄筋重心まで")
        ToolTip1.SetToolTip(LabelML, "長期の曲げ")
        ToolTip1.SetToolTip(LabelME, "地震時の曲げ")
        ToolTip1.SetToolTip(LabelMm, "限界時の曲げ")

        'cbo
        For i = 0 To 10
            ' Eleven bar entries, bar_d_c(0..10). opt(4) stores the selected index.
            cboBar2.Items.Add(bar_d_c(i))     '帯鉄筋
        Next i

        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        ' Seven strengths from 18 to 36 in steps of 3, with 21 as the starting text.
        cboFc.Text = "21"

        '移動キーの設定
        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF
    End Sub

    ''' <summary>
    ''' Once MODE is 1, later activations return at once while it stays 1. When CURRENT is 0, as
    ''' after mnuNew or when the last case is erased, the last case COUNTER is loaded.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'アクティブな時に、最後に表示されていたデータをロード（frmMainから呼ばれることがある）

        If MODE = 1 Then Exit Sub          '再入対策
        MODE = 1
        Me.Text = frm_caption()
        If CURRENT = 0 Then
            CURRENT = COUNTER

            If do_read(CURRENT) > 0 Then
                '作業中データの表示
                Call show_dat()
                Call set_ctr()
                Call show_res()
            Else
                ' A failed load closes the form, which the Closing handler turns into hiding it.
                Me.Close()
            End If
        End If

        Call set_stat()
        Call title_set()
    End Sub

    ''' <summary>
    ''' Cancelling the close and hiding the form keeps its controls and state for the next
    ''' activation.
    ''' </summary>
    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'フォームのクローズ

        e.Cancel = True
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' If results were calculated, inf_100(10) must not return 0, or the action stops. The case
    ''' counters and the file name are then cleared, and the form is hidden.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        '新規作成

        If T_COUNT > 0 Then
            If inf_100(10) = 0 Then Exit Sub    '計算結果が保存されていない
            T_COUNT = 0
        End If
        COUNTER = 0
        CURRENT = 0
        cur_name = ""
        cur_path = ""
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Opens a data file through read_data. On success it records the path, name and folder,
    ''' refreshes captions and titles, and shows the last case.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        '*V2002.4.25
        '開く(フル)

        '操作確認
        If T_COUNT > 0 Then
            If inf_100(10) = 0 Then Exit Sub    '計算結果が保存されていない
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            If read_data(OpenFileDialog1.FileName) > 0 Then    'フル
                cur_path = OpenFileDialog1.FileName            '(現在のパス) 
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path) '(現在の名称)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path) '(現在のフォルダ)
                put_recent_file()
                Me.Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name
                Call title_set()
                CURRENT = COUNTER
                If do_read(CURRENT) Then
                    Call show_dat()         '再度データ表示
                    Call set_ctr()
                    Call show_res()
                    Call set_stat()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles both save-as menus. The menu text picks the file format, 1 for the old-format item
    ''' and 0 otherwise. With Option Strict Off, sender.text is resolved at run time.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        '新しい名前で保存

        Dim [Type] As Integer = 0    'ファイル形式

        If sender.text = "旧版の形式で保存(&L)..." Then
            [Type] = 1
        End If

        Call get_val()           '値の取得
        ' Stores the shown case first so the written file includes the current edits.
        Call do_write(CURRENT)

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            write_data(SaveFileDialog1.FileName, [Type])
            cur_path = SaveFileDialog1.FileName '(現在のパス) 
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path) '(現在の名称)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path) '(現在のフォルダ)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    ''' <summary>
    ''' Trial mode stops here. The dialog opens in the folder of the last PDF, and the shown case is
    ''' calculated before panel_pdf writes the output.
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        '*2008.09.02 PDF出力開始

        'PDFダイアログ
        If bTrial Then
            err_100(99, 1)  'Trial
            Exit Sub
        End If

        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If
        PdfFileName = SaveFileDialog2.FileName

        'PDF計算＋PDF出力
        Call do_calc()
        panel_pdf()

    End Sub

    ''' <summary>
    ''' Without a current name, this falls back to Save As. For a compressed file, the data is
    ''' written to FilTmp and frmWriteZip overwrites the archive at cur_path.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        '上書き保存

        If cur_name = "" Then
            mnuName_Click(sender, e)
            Exit Sub
        End If

        Call get_val()           '値の取得
        Call do_write(CURRENT)

        Dim [Type] As Integer = 0    'ファイル形式

        If Not QueryZip(cur_path) Then
            '通常データの上書き
            write_data(cur_path, [Type])
        Else
            '圧縮データファイルの上書き
            write_data(FilTmp, [Type])
            Dim frm As New frmWriteZip
            frm.OverwriteZipFile(cur_path, cur_name)
            frm.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' frmReadZip extracts to FilTmp, and nStat &gt; 0 means a file was chosen. cur_path becomes
    ''' the archive path, but cur_name comes from the inner file. FilTmp is deleted whenever nStat
    ''' &gt; 0, whether or not the read succeeded.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        'V3.8
        '開く(圧縮)

        '操作確認
        If T_COUNT > 0 Then
            If inf_100(10) = 0 Then Exit Sub    '計算結果が保存されていない
        End If

        Dim frm As New frmReadZip
        frm.OpenZipFile()

        If frm.nStat > 0 Then

            If (read_data(FilTmp) > 0) Then   'フル
                cur_path = frm.strZip                  '(現在のパス) 
                cur_name = Path.GetFileNameWithoutExtension(frm.strFile) '(現在の名称)
                cur_dir = Path.GetDirectoryName(cur_path) '(現在のフォルダ)
                put_recent_file()
                Me.Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name
                Call title_set()
                CURRENT = COUNTER
                If do_read(CURRENT) Then
                    Call show_dat()         '再度データ表示
                    Call set_ctr()
                    Call show_res()
                    Call set_stat()
                End If
            End If

            'TEMP ZIPファイル解凍ファイルの削除
            System.IO.File.Delete(FilTmp)
        End If

        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The data goes to FilTmp before the archive dialog. Path and name change only when
    ''' frmWriteZip reports nStat &gt; 0.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        '*V3.8
        '圧縮ファイル名を付けて保存

        Call get_val()           '値の取得
        Call do_write(CURRENT)

        Dim [Type] As Integer = 0    'ファイル形式

        '圧縮ファイル名を付けての保存
        write_data(FilTmp, [Type])
        Dim frm As New frmWriteZip
        frm.SaveZipFile()

        If frm.nStat > 0 Then
            cur_path = frm.strZip                  '(現在のパス) 
            cur_name = Path.GetFileNameWithoutExtension(frm.strFile) '(現在の名称)
            cur_dir = Path.GetDirectoryName(cur_path) '(現在のフォルダ)
            put_recent_file()
            Me.Text = frm_caption()
        End If

        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Refuses to export when there are no cases, and exports only when load_exp_xml returns a
    ''' positive value.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        'XMLエクスポート V1.20

        'データが無い時は実行不可
        If COUNTER = 0 Then
            err_100(12, 0)        '該当するデータがない
            Exit Sub
        End If

        If load_exp_xml() > 0 Then      'ファイル選択ダイアログ

            '読込データ用構造体に格納された計算データをXMLファイル出力
            Call panel_190(datf1, datf2, dati1, dati2, resf, opt, title, kei_mat)
        End If
    End Sub

    ''' <summary>
    ''' panel_200 returns the imported case count, and 0 or less changes nothing. cur_name is
    ''' cleared, so a later overwrite save goes to Save As.
    ''' </summary>
    Private Sub mnuImpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        'XMLインポート V1.20

        '操作確認
        If T_COUNT > 0 Then
            If inf_100(10) = 0 Then Exit Sub    '計算結果が保存されていない
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If
        XmlFileName = OpenFileDialog2.FileName

        'XMLファイルからのデータを作業用DBへ保存
        Dim SAVE_COUNTER As Integer = panel_200(datf1, datf2, dati1, dati2, resf, opt, title, kei_mat)

        If SAVE_COUNTER > 0 Then
            COUNTER = SAVE_COUNTER
            cur_name = ""
            Me.Text = frm_caption()
            Call title_set()
            CURRENT = COUNTER
            If do_read(CURRENT) Then
                Call show_dat()         '再度データ表示
                Call set_ctr()
                Call show_res()
                Call set_stat()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Trial mode stops here. Fresh PrinterSettings are created each time, and the shown case is
    ''' calculated and the page and data counters reset to 1 before printing.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        '印刷

        If bTrial Then
            err_100(99, 1)  'Trial
            Exit Sub
        End If

        '基本設定を設定して印刷するようにする
        ' V3.5 チェック項目対策

        'ダイアログの設定
        PrintDialog1.PrinterSettings = New _
            System.Drawing.Printing.PrinterSettings()

        'ダイアログ表示
        If PrintDialog1.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If

        Call do_calc()
        pr_page_count = 1        'ページカウンタをクリア
        pr_data_count = 1        'データカウンタをクリア

        'プリンタの設定とドキュメント名の設定
        PrintDocument1.PrinterSettings = _
            PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = cur_name '(現在の名称)

        PrintDocument1.Print()      '印刷の実行

    End Sub

    ''' <summary>
    ''' Calculates, resets the counters and shows the preview. Choosing OK there runs
    ''' mnuPrint_Click, which calculates and resets again.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        'プレビュー
        '基本設定を設定して印刷するようにする
        ' V3.5 チェック項目対策

        Dim fr As New frmPreview

        Call do_calc()
        pr_page_count = 1        'ページカウンタをクリア
        pr_data_count = 1        'データカウンタをクリア

        PrintDocument1.DocumentName = cur_name '(現在の名称)
        fr.PrintPreviewControl1.Document = PrintDocument1

        If fr.ShowDialog = DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        fr.Dispose()

    End Sub

    ''' <summary>
    ''' JOB_FLG is set to -1 before the range dialog; a value of 1 afterwards means print, and any
    ''' other value means preview. pr_some_data is cleared on every path out.
    ''' </summary>
    Private Sub mnuDataPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        '部分印刷 V1.23

        '描画パターンの設定が必要
        JOB_FLG = -1
        If load_print_data() > 0 Then '開始データ〜終了データの設定取得

            pr_some_data = 1   '部分印刷対象設定

            If JOB_FLG = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        pr_some_data = 0
    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        '印刷設定 V1.23
        load_prn_style()        '印刷の印刷詳細設定
    End Sub

    Private Sub mnuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        '終了
        frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        Call show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        Call show_next()
    End Sub

    ''' <summary>
    ''' Reloads case CURRENT without calling get_val, discarding unsaved edits on the form.
    ''' </summary>
    Private Sub mnuReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        '最後に計算したデータに戻す

        If do_read(CURRENT) <= 0 Then
            Exit Sub
        End If

        '再度データ表示
        Call show_dat()         '再度データ表示
        Call set_ctr()
        Call show_res()
    End Sub

    ''' <summary>
    ''' With one case, confirmation through inf_100(3) empties the set and closes the form.
    ''' Otherwise inf_100(6) confirms and delete_data removes the case; CURRENT is then limited to
    ''' the new count, so deleting case 5 of 5 moves to case 4.
    ''' </summary>
    Private Sub mnuErase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        '現データ削除

        If COUNTER = 1 Then
            If inf_100(3) = 1 Then
                COUNTER = 0
                CURRENT = 0
                Me.Close()
            End If
        Else
            If inf_100(6) = 1 Then
                If delete_data(CURRENT) <= 0 Then
                    Exit Sub
                End If

                COUNTER = COUNTER - 1
                If CURRENT > COUNTER Then
                    CURRENT = COUNTER
                End If

                '再度データ表示
                Call mnuReturn_Click(sender, e)
                Call set_stat()
                Call title_set()
            End If
        End If
    End Sub

    ''' <summary>
    ''' JOB_FLG carries the remaining case count out of load_delete; the last case is then shown.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        'データを削除
        JOB_FLG = -1
        If load_delete() <= 0 Then
            Exit Sub            '処理キャンセル時
        End If

        'COUNTERは削除後のデータ数
        COUNTER = JOB_FLG
        CURRENT = COUNTER

        If do_read(CURRENT) <= 0 Then
            Exit Sub
        End If

        '再度データ表示
        Call show_dat()         '再度データ表示
        Call show_res()
        Call set_ctr()
        Call set_stat()
        Call title_set()

    End Sub

    ''' <summary>
    ''' After a sort, the last case is shown and the titles are rebuilt in the new order.
    ''' </summary>
    Private Sub mnuSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        'データを並べ替え
        JOB_FLG = -1
        If load_sort() <= 0 Then
            Exit Sub                     '処理キャンセル時
        End If

        CURRENT = COUNTER

        If do_read(CURRENT) <= 0 Then
            Exit Sub
        End If

        '再度データ表示
        Call show_dat()         '再度データ表示
        Call show_res()
        Call set_ctr()
        Call set_stat()
        Call title_set()
    End Sub

    Private Sub mnuAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        frmMain.Activate()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        Call do_calc()
    End Sub

    Private Sub mnuUserMat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()             'V1.22
    End Sub

    Private Sub mnuContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' Help opens only when a help file name is set.
        If help_file <> "" Then
            Call Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Call Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    ''' <summary>
    ''' Button positions 0–3 map to open, save, print and preview.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        'ツールバーが使われた時

        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                mnuOpen_Click(sender, e)                    '開く
            Case 1
                mnuSave_Click(sender, e)                    '上書き保存
            Case 2
                mnuPrint_Click(sender, e)                   '印刷
            Case 3
                mnuPreview_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Button positions 0–2 map to add, back and forward; set_stat enables 1 and 2.
    ''' </summary>
    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        'ツールバーが使われた時

        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuAdd_Click(sender, e)                     '追加
            Case 1
                mnuBefore_Click(sender, e)                  '前へ
            Case 2
                mnuNext_Click(sender, e)                    '次へ
        End Select
    End Sub
#End Region

#Region "スクロールイベント処理"
    ''' <summary>
    ''' Captures the typed title before the list opens, so that get_val(1) in the selection handler
    ''' stores this title instead of the newly picked entry.
    ''' </summary>
    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        cur_title = cboTitle.Text
    End Sub

    ''' <summary>
    ''' Marks the wheel event as handled so scrolling cannot switch cases, then shows message 98.
    ''' </summary>
    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        Call err_100(98, 0)
    End Sub

    ''' <summary>
    ''' Saves the shown case, then loads the chosen one. The list is 0-based, so picking the third
    ''' entry gives Target 3. On either failure the selection is set back to CURRENT - 1; after a
    ''' failed save FRM_ACT is raised for that reset.
    ''' </summary>
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        'タイトルコンボボックスが変更される時
        '変更されるたびに現在データを保存し、新しいデータを読み込む

        Dim Target As Integer

        If FRM_ACT = 1 Then Exit Sub

        '値の取得
        Call get_val(1)

        '現在データの設定
        If do_write(CURRENT) <= 0 Then
            FRM_ACT = 1
            cboTitle.SelectedIndex = CURRENT - 1
            FRM_ACT = 0
            Exit Sub
        End If

        'ターゲットデータの読込み
        Target = cboTitle.SelectedIndex + 1 'コンボのインデックスは0から始まることに注意
        If do_read(Target) > 0 Then
            '読込み成功、データの表示
            CURRENT = Target
            Call show_dat()         '再度データ表示
            Call set_ctr()
            Call show_res()
            Call set_stat()
        Else
            '読込み失敗
            cboTitle.SelectedIndex = CURRENT - 1
        End If
    End Sub
#End Region

#Region "その他"
    ''' <summary>
    ''' Same as the calculate menu.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        ' Opens the material settings for kei_mat.
        load_mat1(kei_mat) '材料の設定
    End Sub
#End Region
End Class
