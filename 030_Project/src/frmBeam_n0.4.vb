' Edits a list of beam-check records one at a time, with current as the 1-based position among
' counter records; every record passes through the shared buffers datf1, datf2, dati, opt, resf,
' resi and title. get_val copies the controls into those buffers, and do_write stores them as
' record current. do_read loads a record back into the buffers, show_dat pushes them into the
' controls, set_ctr enables or disables controls from the joint selections and shape(), and
' show_res paints the results. Navigation, save, print and PDF handlers always run get_val and
' do_write first, so unsaved edits reach storage before anything else happens. Option Strict Off
' lets the save handler read eventSender.text late-bound.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.ComponentModel
Imports System.Drawing.Printing


Partial Public Class frmBeam_n0
    Inherits System.Windows.Forms.Form

    '計算
    Private Function do_calc() As Integer
        '入力データの書込
        get_val(0)
        ' A positive result from do_write counts as success here; only then are results shown, 1
        ' returned and t_count raised, which later makes New, Open and the import handlers ask
        ' inf_100(10) before discarding data.
        If do_write(current) > 0 Then
            show_res()
            t_count = t_count + 1
            Return 1
        End If
        Return 0
    End Function

    'データ読込
    Private Function do_read(ByVal n As Integer) As Integer
        ' Passes every shared buffer and the record index n to beam_n_ref and returns its result
        ' unchanged; show_before and show_next need a positive result, while the open and import
        ' handlers proceed on any nonzero result.
        Return beam_n_ref(datf1, datf2, dati, opt, resf, resi, title, n)
    End Function

    'データ書込
    Private Function do_write(ByVal n As Integer) As Integer
        ' Writes the shared buffers as record n through beam_n_170, always with a final argument
        ' of 0, and returns that result.
        Return beam_n_170(datf1, datf2, dati, opt, resf, resi, title, n, 0)
    End Function

    'データ取得
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        ' Fills the shared buffers from the controls, in the order do_write expects them. With
        ' nStat 0 the title comes from cboTitle and is remembered in cur_title; any other value
        ' reuses cur_title instead.
        Dim i As Integer
        Dim j As Integer
        Dim n As Integer

        '材料入力情報

        '内法スパン長(m) - datf1(0)
        '支点間距離(m) - datf1(1)
        '長期曲げモーメント(kNm) - datf1(2)
        '地震時曲げモーメント(kNm) - datf1(3)
        '長期せん断力(kN) - datf1(4)
        '地震時せん断力(kN) - datf1(5)
        '材長 (m)- datf1(6)
        '垂木本数 (本) - datf1(7)
        '垂木間隔 (m) - datf1(8)
        'Ｆ (kN/m2) - datf1(9)
        '垂木等の自重 (kN/m2) - datf1(10)
        '取り扱う面積 (m2) - datf1(11)
        '検討する面まで雪が積もる割合 - datf1(12)

        For i = 0 To 12
            ' The 13 boxes txtDatf1(0..12) map one-to-one onto datf1(0..12); show_dat writes them
            ' back with the same indices.
            datf1(i) = str_to_float(txtDatf1(i).Text)
        Next i

        '無し - datf1(13)
        'ボルト孔径 (cm)
        datf1(16) = str_to_float(txtSvf10.Text)
        'スカラップ距離 (cm)
        datf1(14) = str_to_float(txtSvf12.Text)
        '下フランジ補剛間隔 (m)
        datf1(15) = str_to_float(txtSvf13.Text)
        '短期軸力(長期) (kN)
        datf1(17) = str_to_float(txtSvf14.Text)
        '短期軸力(地震) (kN)
        datf1(18) = str_to_float(txtSvf15.Text)
        'ボルト孔径 (cm)
        datf1(19) = str_to_float(txtSvf16.Text)

        '梁諸元
        '梁上側接合部形状 - dati(11)
        '梁下側接合部形状 - dati(12)
        dati(11) = cboInpShape.SelectedIndex
        dati(12) = cboInpSize.SelectedIndex

        '部材(梁)の補剛 - dati(9)
        dati(9) = bool_to_int(Not chkWeb.Checked)
        '接合部の補剛 - dati(10)
        dati(10) = bool_to_int(Not chkJoint.Checked)

        '梁使用ボルト本数 - opt(6)
        opt(6) = cboBoltNum.SelectedIndex
        '積雪荷重を考慮する - opt(7)
        opt(7) = bool_to_int(chkSnow.Checked)
        '梁の材料 - opt(0)
        '曲げ終局強度用梁材料 (opt(5))
        opt(0) = cboSteelMat0.SelectedIndex
        opt(5) = cboSteelMat1.SelectedIndex
        '梁用ボルト - opt(4)
        '割増し係数 (datf1(20))
        opt(4) = cboBolt.SelectedIndex
        If (chkScallop.Checked) Then
            ' The factor is the flag show_dat reads back: it ticks chkScallop only when datf1(20)
            ' > 1, so 1.1 restores the box as checked and 0 as unchecked.
            datf1(20) = 1.1F
        Else
            datf1(20) = 0.0F
        End If

        For i = 0 To 2
            '種別 - dati(i)
            dati(i) = cboShape(i).SelectedIndex
            ' Turns the position in cboMem into a global member index; show_dat inverts it. For
            ' example, if shp_num(dati(i)) is 10 and item 3 is selected, dati(3+i) is 12, and
            ' show_dat selects 12 - 10 + 1 = 3.
            dati(3 + i) = shp_num(dati(i)) + cboMem(i).SelectedIndex - 1
        Next i

        ' Upper joint index 2 disables cboShape(1) and cboShape(2) in set_ctr, and index 1
        ' disables cboShape(2), so those disabled slots take the type of slot 0 rather than a
        ' stale selection.
        If dati(11) = 2 Or dati(12) = 2 Then
            '梁中間部
            dati(1) = dati(0)
            dati(2) = dati(0)
        ElseIf dati(11) = 1 Or dati(12) = 1 Then
            '梁端
            dati(2) = dati(0)
        End If
        ' Same idea for the lower joint: index 1 copies member 3 into slot 5, and index 2 copies
        ' it into slots 4 and 5, matching the cboMem boxes set_ctr disables.
        If dati(12) = 1 Then
            '梁中間部
            dati(5) = dati(3)
        ElseIf dati(12) = 2 Then
            '梁端
            dati(4) = dati(3)
            dati(5) = dati(3)
        End If
        ' Each datf2 row is zeroed first, so rows whose type is neither 3 nor 5 are stored as
        ' zeros.
        For i = 0 To 2
            For j = 0 To 4
                datf2(i, j) = 0
            Next j
            '梁上側接合部および下側接合部形状:梁端である 0,1 に
            '特殊2の値を設定
            n = i
            ' n selects the input row: with lower joint index 1 only row 2 borrows row 0, and with
            ' index 2 every row uses row 0. For example, dati(12) = 2 and dati(2) = 3 fill
            ' datf2(2, 0..3) from txtDatf2(0, 0..3).
            If dati(12) = 1 And i = 2 Then
                n = 0
            ElseIf dati(12) = 2 Then
                n = 0
            End If
            ' Type 3 takes four typed values from the text boxes; type 5 takes five values from
            ' hp_shape for the selected member.
            If dati(i) = 3 Then
                For j = 0 To 3
                    datf2(i, j) = str_to_float(txtDatf2(n, j).Text)
                Next j
            ElseIf dati(i) = 5 Then
                For j = 0 To 4
                    datf2(i, j) = hp_shape(dati(3 + n), j)
                Next j
            End If
        Next i
        If (nStat = 0) Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If
        ' frm_act stays 1 only while the title list entry is replaced. An out-of-range index, for
        ' example when current is 0, raises an exception that is swallowed so the stored data is
        ' unaffected.
        frm_act = 1
        Try
            cboTitle.Items(current - 1) = title
        Catch ex As Exception
            Exit Try
        End Try
        frm_act = 0
    End Sub

    'データコントロール
    Private Sub set_ctr(Optional ByVal nStat As Integer = 0)

        ' Works only from cboInpShape, cboInpSize, shape() and chkScallop; nStat is not read. bEnb
        ' drives the cboShape boxes and bEnb2 drives the cboMem boxes and the matching txtDatf2
        ' rows.
        Dim i As Integer
        Dim j As Integer
        Dim bEnb(2) As Boolean
        Dim bEnb2(2) As Boolean
        Dim bEnb3 As Boolean

        '梁端種別
        For i = 0 To 2
            bEnb(i) = True
            bEnb2(i) = True
        Next i

        ' A shape(0) of 4 disables the end slots just as joint index 2 does.
        If cboInpShape.SelectedIndex = 2 Or shape(0) = 4 Then
            '梁上側接合部使用なし
            bEnb(1) = False
            bEnb(2) = False
        ElseIf cboInpShape.SelectedIndex = 1 Then
            '使用なし
            bEnb(2) = False
        End If

        If cboInpSize.SelectedIndex = 2 Or shape(0) = 4 Then
            '梁下側接合部使用なし
            bEnb2(1) = False
            bEnb2(2) = False
        ElseIf cboInpSize.SelectedIndex = 1 Then
            '使用なし
            bEnb2(2) = False
        End If

        For i = 0 To 2
            '梁接合部種別
            cboShape(i).Enabled = bEnb(i)
            cboMem(i).Enabled = bEnb2(i)
            bEnb3 = bEnb2(i)
            ' A txtDatf2 row is editable only when its cboMem is enabled and its shape is 3;
            ' otherwise its text is cleared, so no leftover values appear for that row.
            If (bEnb3 = True) Then
                If (shape(i) <> 3) Then bEnb3 = False
            End If
            For j = 0 To 3
                txtDatf2(i, j).Enabled = bEnb3
                If bEnb3 = False Then
                    txtDatf2(i, j).Text = ""
                End If
            Next j
        Next i

        ' Shape 4 forces both joint boxes to index 2 and locks them. frm_act is raised around the
        ' change because these selections are made from code.
        If shape(0) = 4 Then
            frm_act = 1
            cboInpShape.SelectedIndex = 2
            cboInpSize.SelectedIndex = 2
            cboInpShape.Enabled = False
            cboInpSize.Enabled = False
            frm_act = 0
        Else
            cboInpShape.Enabled = True
            cboInpSize.Enabled = True
        End If

        ' bEnb3 is reused here as one switch for the whole group of detail inputs below.
        If shape(0) <> 4 Then
            bEnb3 = True
        Else
            bEnb3 = False
        End If

        txtDatf11.Enabled = bEnb3
        txtDatf12.Enabled = bEnb3
        LabelLj1.Enabled = bEnb3
        LabelLj2.Enabled = bEnb3
        cboSteelMat1.Enabled = bEnb3
        LabelSteelMat1.Enabled = bEnb3
        cboBolt.Enabled = bEnb3
        LabelBolt.Enabled = bEnb3
        txtSvf10.Enabled = bEnb3
        LabelBoltHole.Enabled = bEnb3
        txtSvf12.Enabled = bEnb3
        LabelSvf12.Enabled = bEnb3
        txtSvf13.Enabled = bEnb3
        LabelSvf13.Enabled = bEnb3
        txtSvf14.Enabled = bEnb3
        LabelNL.Enabled = bEnb3
        txtSvf15.Enabled = bEnb3
        LabelNE.Enabled = bEnb3
        txtSvf16.Enabled = bEnb3
        LabelSvf16.Enabled = bEnb3
        LabelComment.Enabled = bEnb3
        chkWeb.Enabled = bEnb3
        chkJoint.Enabled = bEnb3
        cboBoltNum.Enabled = bEnb3
        LabelBoltNum.Enabled = bEnb3

        ' Runs after the group switch, so the scallop box alone decides txtSvf12. A checked box
        ' disables it even when bEnb3 is True, and an unchecked box enables it even when shape(0)
        ' is 4.
        If chkScallop.Checked = True Then
            txtSvf12.Enabled = False
        Else
            txtSvf12.Enabled = True
        End If

    End Sub

    '現在の状態表示
    Private Sub set_stat()

        '現在のステータスを表示
        lblCount.Text = current & " / " & counter
        ' Both directions are enabled first, then the ends are turned off. With counter 1 and
        ' current 1, both Before and Next end up disabled.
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

    '前データ表示
    Private Sub show_before()
        '入力データの書込
        get_val(0)
        ' The shown record is stored before the neighbour is read, so edits are kept. If the write
        ' or the read fails, the display and current stay unchanged.
        If do_write(current) <= 0 Then Exit Sub
        '前データ読込
        If do_read(current - 1) <= 0 Then Exit Sub
        show_dat()
        set_ctr(0)
        show_res()
        ' current changes only after the new record is displayed. No bound is checked here;
        ' set_stat disables Before at record 1.
        current = current - 1
        set_stat()
    End Sub

    '次データ表示
    Private Sub show_next()
        '入力データの書込
        get_val(0)
        ' Mirrors show_before: store first, then read current + 1, and advance current only on
        ' success. set_stat disables Next at the last record.
        If do_write(current) <= 0 Then Exit Sub
        '次データ読込
        If do_read(current + 1) <= 0 Then Exit Sub
        show_dat()
        set_ctr(0)
        show_res()
        current = current + 1
        set_stat()
    End Sub

    'データ表示
    Private Sub show_dat()

        Dim i As Integer
        Dim j As Integer

        ' frm_act is held at 1 while controls are filled from the buffers.
        frm_act = 1

        '材料入力値
        For i = 0 To 12
            txtDatf1(i).Text = float_to_str(datf1(i), 0)
        Next i
        '無し - datf1(13)
        '補剛間隔 (m) - datf1(15)
        'ボルト孔径
        txtSvf10.Text = float_to_str(datf1(16), 0)
        'スカラップ距離
        txtSvf12.Text = float_to_str(datf1(14), 0)
        txtSvf13.Text = float_to_str(datf1(15), 0)
        '短期軸力(長期) (kN)
        txtSvf14.Text = float_to_str(datf1(17), 0)
        '短期軸力(地震) (kN)
        txtSvf15.Text = float_to_str(datf1(18), 0)
        'ボルト孔径 (cm)
        txtSvf16.Text = float_to_str(datf1(19), 0)

        '梁諸元
        cboInpShape.SelectedIndex = dati(11)
        cboInpSize.SelectedIndex = dati(12)
        '部材(梁)の補剛
        chkWeb.Checked = Not int_to_bool(dati(9))
        '接合部の補剛
        chkJoint.Checked = Not int_to_bool(dati(10))
        cboBoltNum.SelectedIndex = opt(6)
        chkSnow.Checked = int_to_bool(opt(7))
        cboSteelMat0.SelectedIndex = opt(0)
        cboSteelMat1.SelectedIndex = opt(5)
        cboBolt.SelectedIndex = opt(4)
        ' Any factor above 1 counts as checked; 0 or 1 leaves the box clear.
        If (datf1(20) > 1) Then
            chkScallop.Checked = True
        Else
            chkScallop.Checked = False
        End If

        For i = 0 To 2
            cboShape(i).SelectedIndex = dati(i)
            ' shape(i) must be set before set_memb_list, because the member list is built from
            ' shape(n).
            shape(i) = dati(i)
            set_memb_list(i)
            ' set_memb_list resets frm_act to 0 when it ends, so it is raised again before cboMem
            ' is set.
            frm_act = 1
            If dati(i) <> 3 Then
                ' Inverse of the index mapping in get_val: a global member index becomes a list
                ' position, where position 0 is shp_list(0).
                cboMem(i).SelectedIndex = dati(3 + i) - shp_num(dati(i)) + 1
                For j = 0 To 3
                    txtDatf2(i, j).Text = ""
                Next j
            Else
                For j = 0 To 3
                    ' Only type 3 rows show datf2 values; type 5 values come from hp_shape in
                    ' get_val, so their boxes stay empty.
                    txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                Next j
            End If
        Next i

        frm_act = 1
        cboTitle.Text = title
        cur_title = title
        frm_act = 0

    End Sub

    '計算結果表示
    Private Sub show_res()

        Dim i As Integer
        Dim blNg(MAX_RESF) As Integer

        ' beam_n_dsp fills blNg with a flag per result index, and the text is read from m_dsp; a
        ' nonzero flag paints the label red.
        Call beam_n_dsp(resf, resi, blNg, MAX_RESF)
        For i = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            If blNg(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Rebuilds cboMem(n) for shape(n). Shape 3 gets one blank item; other shapes get shp_list(0)
    ''' first, then the shp_list range j..k. For example, shape 1 adds items 24 to 48, 26 entries in
    ''' all. Shape 4 ends just before shp_num(6), and shape 5 starts there and covers h_pat entries.
    ''' frm_act is reset to 0 on both exits.
    ''' </summary>
    Private Sub set_memb_list(ByVal n As Integer)

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        '部材種別リスト作成
        frm_act = 1
        cboMem(n).Items.Clear()
        '梁上側接合部形状
        If shape(n) = 3 Then
            cboMem(n).Items.Add(" ")
            frm_act = 0
            Exit Sub
        End If
        '部材選択(その他)
        cboMem(n).Items.Add(shp_list(0))
        Select Case shape(n)
            Case 0
                j = 1 'H-150x75~H-400x200
                k = 23
            Case 1
                j = 24 'H-150x150~H-400x400
                k = 48
            Case 2
                j = 49 'H-198x99~H-400x300
                k = 73
            Case 4
                j = 74 'H-150x100~
                k = shp_num(6) - 1
            Case 5
                j = shp_num(6) 'SS
                k = j + h_pat - 1
        End Select
        For i = j To k
            cboMem(n).Items.Add(shp_list(i))
        Next i
        cboMem(n).SelectedIndex = 0
        frm_act = 0
    End Sub

    '工事名
    Private Sub title_set()
        ' Rebuilds the title list by reading the title of each of the counter records straight
        ' from FilWrk, keeping the text currently typed in cboTitle.
        Dim i As Integer
        Dim tt As String = Nothing

        frm_act = 1
        Dim cur_tt As String = cboTitle.Text
        cboTitle.Items.Clear()
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            ' Binary file positions start at 1 and records are datsize long, so record i begins at
            ' (i - 1) * datsize + 1; record 3, for example, starts at 2 * datsize + 1.
            title_fil(tt, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(tt)
        Next i
        FileClose(1)
        cboTitle.Text = cur_tt
        frm_act = 0
    End Sub

#Region "フォーム関連イベント"

    '初期化
    Private Sub frmUpdate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        Dim j As Integer

        ' Loading wires the designer controls into the indexed arrays used by every other method,
        ' then clears or defaults their contents.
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

        OpenFileDialog3.Filter = "テクストファイル(*.TXT)|*.TXT|すべてのファイル(*.*)|*.*"
        OpenFileDialog3.FilterIndex = 1

        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        ShowInTaskbar = bTaskBar

        '結果表示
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
        For i = 0 To 27
            lblResf(i).Text = ""
        Next i

        '材料入力値
        txtDatf1(0) = txtDatf10
        txtDatf1(1) = txtDatf11
        txtDatf1(2) = txtDatf12
        txtDatf1(3) = txtDatf13
        txtDatf1(4) = txtDatf14
        txtDatf1(5) = txtDatf15
        txtDatf1(6) = txtDatf16
        txtDatf1(7) = txtDatf17
        txtDatf1(8) = txtDatf18
        txtDatf1(9) = txtDatf19
        txtDatf1(10) = txtDatf110
        txtDatf1(11) = txtDatf111
        txtDatf1(12) = txtDatf112
        For i = 0 To 12
            txtDatf1(i).Text = ""
        Next i

        '梁中間部種別
        txtDatf2(0, 0) = txtDatf20
        txtDatf2(0, 1) = txtDatf21
        txtDatf2(0, 2) = txtDatf22
        txtDatf2(0, 3) = txtDatf23
        txtDatf2(1, 0) = txtDatf24
        txtDatf2(1, 1) = txtDatf25
        txtDatf2(1, 2) = txtDatf26
        txtDatf2(1, 3) = txtDatf27
        txtDatf2(2, 0) = txtDatf28
        txtDatf2(2, 1) = txtDatf29
        txtDatf2(2, 2) = txtDatf210
        txtDatf2(2, 3) = txtDatf211

        For i = 0 To 2
            For j = 0 To 3
                txtDatf2(i, j).Text = ""
            Next j
        Next i

        '壁際 - datf1(13)
        '補剛間隔 (m) - datf1(15)
        'ボルト孔径
        txtSvf10.Text = "2"
        'スカラップ距離
        txtSvf12.Text = "1"
        txtSvf13.Text = "1"
        '短期軸力(長期) (kN) - datf1(17)
        txtSvf14.Text = ""
        '短期軸力(地震) (kN) - datf1(18)
        txtSvf15.Text = ""
        'ボルト孔径 (cm) - datf1(19)
        txtSvf16.Text = ""

        '梁種別
        cboShape(0) = cboShape0
        cboShape(1) = cboShape1
        cboShape(2) = cboShape2
        cboMem(0) = cboMem0
        cboMem(1) = cboMem1
        cboMem(2) = cboMem2

        For i = 0 To 2
            ' Appended after any items already in the designer lists, and selected whenever a
            ' stored type index points at it.
            cboShape(i).Items.Add("H-特殊")
        Next i

        ' The save handler compares the sender's text with this exact string to decide whether
        ' shape lists are included, so both must stay identical.
        mnuSaveMat.Text = "形鋼リストを含めて保存(&T)..."
        '梁用ボルト
        For i = 0 To 4
            cboBolt.Items.Add(blt_c(i))
        Next i

        '梁端種別
        For i = 13 To 15
            ' Initial values only; get_val overwrites datf1(14) and datf1(15) from txtSvf12 and
            ' txtSvf13.
            datf1(i) = 1.0F
        Next i

        ToolTip1.SetToolTip(LabelL, "スパン長")
        ToolTip1.SetToolTip(LabelLb, "圧縮フランジの支点間距離")
        ToolTip1.SetToolTip(LabelML, "長期の曲げモーメント")
        ToolTip1.SetToolTip(LabelME, "地震時の曲げモーメント")
        ToolTip1.SetToolTip(LabelQL, "長期のせん断力")
        ToolTip1.SetToolTip(LabelNL, "長期の軸力")
        ToolTip1.SetToolTip(LabelNE, "地震時の軸力")

        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF

    End Sub

    'フォームアクティベイテッド
    Private Sub frmUpdate_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        ' The body runs only while mode is not 1, and sets it to 1 on entry.
        If mode = 1 Then Exit Sub
        mode = 1

        Me.Text = frm_caption()

        ' current 0 means no record is shown yet, so the last record is loaded. If the read fails,
        ' the form closes, which the Closing handler turns into hiding.
        If current = 0 Then '前データ有り
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                set_ctr(0)
                show_res()
            Else
                Me.Close()
            End If
        End If
        set_stat()

        title_set()

    End Sub

    'フォームクロージング
    Private Sub frmUpdate_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Closing is always cancelled and the form hidden, so the same instance and its data
        ' survive to the next show.
        eventArgs.Cancel = True
        Me.Visible = False

    End Sub

#End Region

#Region "メニュー処理"

    'ファイル＞新規
    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click

        ' When calculations have run since the last reset (t_count > 0), inf_100(10) returning 0
        ' aborts. Otherwise the counters and file identity are cleared, shape tables reloaded and
        ' the form hidden.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            Else
                t_count = 0
            End If
        End If
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""
        new_jis = 1
        new_fb = 1
        Call read_user_shape()
        Call set_hp_shape()
        Call set_h_list()
        Me.Visible = False

    End Sub

    'ファイル＞開く
    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' On a positive read the shape list is rebuilt and checked, the path is recorded, and
            ' the last record (current = counter) is displayed.
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                Call set_h_list()
                shape_check()
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name
                Call title_set()
                current = counter
                If do_read(current) <> 0 Then
                    show_dat()
                    set_ctr(0)
                    show_res()
                    set_stat()
                End If
            End If
        End If

    End Sub

    'ファイル＞保存@形鋼リスト含む@旧版形式
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveMat.Click, mnuName.Click, mnuNameOld.Click

        Dim bAll As Integer
        Dim file1 As Integer

        file1 = 0
        ' One handler serves three menu items and tells them apart by caption: file1 becomes 1
        ' only for the old-format caption, and bAll is set only for the caption given to
        ' mnuSaveMat in Load.
        If eventSender.text = "旧版の形式で保存(&L)..." Then file1 = 1
        '入力データの書込
        get_val(0)
        ' The result of do_write is not checked; saving goes ahead either way.
        do_write(current)
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            bAll = 0
            If eventSender.text = "形鋼リストを含めて保存(&T)..." Then
                bAll = get_user_shape()
            End If
            write_data(SaveFileDialog1.FileName, file1, 0, bAll)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If

    End Sub

    'ファイル>上書き保存
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        ' Without a current name there is nowhere to overwrite, so it falls back to the Save As
        ' path.
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
            Exit Sub
        End If
        '入力データの書込
        get_val(0)
        do_write(current)
        ' A zip target is written to FilTmp first and then placed into the archive by frmWriteZip;
        ' a plain file is written in place.
        If Not QueryZip(cur_path) Then
            '通常ファイル
            Call write_data(cur_path, 0, 0, 0)
        Else
            'zipファイル
            write_data(FilTmp, 0, 0, 0)
            Dim zipw As New frmWriteZip
            zipw.OverwriteZipFile(cur_path, cur_name)
            zipw.Dispose()
        End If

    End Sub

    'ファイル>ZIPファイル読み込み
    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        Dim zipr As New frmReadZip
        zipr.OpenZipFile()
        ' A non-positive nStat means extraction did not succeed, so nothing is read.
        If zipr.nStat <= 0 Then
            '失敗
            zipr.Dispose()
            Exit Sub
        End If
        If read_data(FilTmp, 0) > 0 Then
            shape_check()
            'ファイル読み込み成功
            cur_path = zipr.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(zipr.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
            frmMain.Text = job_name & "（追加） - " & cur_name
            Call title_set()
            current = counter
            If do_read(current) <> 0 Then
                show_dat()
                set_ctr(0)
                show_res()
                set_stat()
            End If
        End If
        ' After a successful extraction, FilTmp is deleted whether or not read_data accepted it.
        System.IO.File.Delete(FilTmp)
        zipr.Dispose()

    End Sub

    'ファイル>ZIPファイル書き込み
    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click

        '入力データの書込
        get_val(0)
        do_write(current)
        ' The data goes to FilTmp first, and frmWriteZip packs it. Name, path and recent list
        ' change only when nStat is positive.
        write_data(FilTmp, 0, 0, 0)
        Dim zipw As New frmWriteZip
        zipw.SaveZipFile()
        If zipw.nStat > 0 Then
            'ファイル名が変わった
            cur_path = zipw.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(zipw.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        zipw.Dispose()

    End Sub

    'ファイル>印刷
    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click

        ' Trial mode blocks printing with err_100(99, 1).
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' do_calc stores and recalculates the shown record, and the page and data counters
            ' restart at 1 for each job.
            do_calc()
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If

    End Sub

    'ファイル>XMLファイル出力
    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click

        ' With no records there is nothing to export, so err_100(12, 0) is shown.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then
            Call beam_n_190()
        End If

    End Sub

    'ファイル>XMLファイル入力
    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click

        Dim nc As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        XmlFileName = OpenFileDialog2.FileName
        ' beam_n_200 returns the number of imported records. counter is replaced and cur_name
        ' cleared, so a later Save goes through the Save As dialog.
        nc = beam_n_200()
        If nc <= 0 Then Exit Sub
        counter = nc
        cur_name = ""
        Me.Text = frm_caption()
        Call title_set()
        current = counter
        If do_read(current) <> 0 Then
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        End If

    End Sub

    'ファイル>テクスト入力
    Private Sub mnuByText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuByText.Click

        Dim nc As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If OpenFileDialog3.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        TxtFileName = OpenFileDialog3.FileName '読み込むファイルのパス
        ' Reads TxtFileName into the shared buffers. A positive return is taken as the new record
        ' count, and the last record is shown.
        nc = beam_n_300(datf1, datf2, dati, opt, resf, resi, title)
        If nc <= 0 Then Exit Sub
        counter = nc
        cur_name = ""
        Me.Text = frm_caption()
        Call title_set()
        current = counter
        If do_read(current) <> 0 Then
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        End If

    End Sub

    'ファイル>XMLファイル入力(テクスト出力)
    Private Sub mnuByXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuByXml.Click

        Dim nc As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim txt1 As String
        ' TxtFileName is pointed at FilTmp so beam_n_300 reads the text that XmlToText produced.
        ' It is restored and FilTmp deleted on every path after the dialog is accepted.
        txt1 = TxtFileName 'テクストファイル名の設定
        TxtFileName = FilTmp

        XmlFileName = OpenFileDialog2.FileName
        If XmlToText(0) > 0 Then

            nc = beam_n_300(datf1, datf2, dati, opt, resf, resi, title) 'textファイルの読み込み
            If nc > 0 Then

                counter = nc
                cur_name = ""
                Me.Text = frm_caption()
                Call title_set()
                current = counter
                If do_read(current) <> 0 Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
        End If

        TxtFileName = txt1 'テクストファイル名の設定
        System.IO.File.Delete(FilTmp)
    End Sub

    'ファイル＞PDF出力
    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click

        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        PdfFileName = SaveFileDialog2.FileName
        ' Same trial check as printing; the shown record is recalculated before beam_n_pdf writes
        ' PdfFileName.
        do_calc()
        beam_n_pdf()

    End Sub

    'ファイル>印刷イメージ
    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click

        Dim frmPrev As New frmPreview
        ' Recalculates and resets the print counters before previewing. Confirming with OK goes on
        ' to mnuPrint_Click, which recalculates again and shows the printer dialog.
        do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frmPrev.PrintPreviewControl1.Document = PrintDocument1
        Dim prevRet As Windows.Forms.DialogResult = frmPrev.ShowDialog
        frmPrev.Dispose()
        If prevRet <> Windows.Forms.DialogResult.OK Then Exit Sub
        mnuPrint_Click(eventSender, eventArgs)

    End Sub

    'ファイル＞データ印刷
    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click

        ' job_flg starts at -1, and only a value of 1 after load_print_data prints directly; any
        ' other value previews. pr_some_data is 1 only during that call and is reset to 0
        ' afterwards.
        job_flg = -1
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

    'ファイル＞プリンタセットアップ
    Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click

        load_prn_style()

    End Sub

    'ファイル＞閉じる
    Private Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click

        '非表示
        Me.Visible = False

    End Sub

    'ファイル＞終了
    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click

        '終了
        frmMain.Close()

    End Sub

    '表示>前ページデータ
    Private Sub mnuBefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBefore.Click

        show_before()

    End Sub

    '表示>次ページデータ
    Private Sub mnuNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNext.Click

        show_next()

    End Sub

    '表示>データ修正
    Private Sub mnuReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReturn.Click

        ' Reloads the stored copy of the current record without get_val or do_write, so unsaved
        ' edits in the controls are discarded.
        If do_read(current) <= 0 Then Exit Sub
        show_dat()
        set_ctr(0)
        show_res()

    End Sub

#End Region

End Class
