' Moves one data record at a time between the form's controls and shared arrays, and between those
' arrays and a numbered record store. get_val copies the controls into datf1, datf2, dati1, dati2,
' dat_name and title, do_write stores them under a record number, and do_read refills the same
' arrays before show_dat, set_ctr and show_res repaint the form. Navigation, saving, export and
' printing first store the current record with get_val and then do_write, and only after that read
' another record or write a file. current and counter hold the 1-based position and the record
' count, which set_stat displays and uses to enable the previous and next commands. frm_act is
' raised to 1 around control changes made by code, and Closing only hides the form, so its state
' survives between showings.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Public Class frmCmq00
    Inherits System.Windows.Forms.Form
#Region "･･･ 宣言部 ･･･"
#End Region

#Region "･･･ フォーム動作 ･･･"
#End Region

#Region "･･･ ローカル関数 ･･･"
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  数値計算の実行と結果のファイル格納 
    '［備考］  （数値領域：datf1,datf2,dati1,dati2）－＞（計算）－＞（結果領域：resf） 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Function do_calc() As Integer
        ' The form contents are stored into the current record first. Results are shown, t_count
        ' is incremented and 1 is returned only when do_write gives a positive value; otherwise
        ' the function returns 0.
        get_val()
        If do_write(current) > 0 Then
            show_res()
            ' t_count is what New, Open, Open ZIP and Import XML test before asking inf_100(10),
            ' and New resets it to 0.
            t_count = t_count + 1
            Return 1
        End If
        Return 0
    End Function
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  指定されたデータの読み込み 
    '［引数］  n     : データ番号 
    '［戻値］  Integer  0:正常終了     -1:エラー終了 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Function do_read(ByVal n As Integer) As Integer
        Dim Ret As Integer
        ' cmq0_ref overwrites every shared data area in one call, so anything not yet stored with
        ' do_write is lost. show_before, show_next and the Activated handler go on only on a
        ' return above zero, while the open and import handlers go on on any non-zero return.
        Ret = cmq0_ref(datf1, datf2, dati1, dati2, resf, dat_name, title, n)
        Return Ret
    End Function
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  数値データの格納 
    '［引数］  n     : データ番号 
    '［戻値］  Integer  0:正常終了     -1:エラー終了 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Function do_write(ByVal n As Integer) As Integer
        Dim Ret As Integer
        ' Stores the same areas under record n, with 0 passed as a fixed last argument. Every
        ' caller in this form runs get_val first so that the arrays match the controls, and
        ' callers treat a positive return as success.
        Ret = cmq0_170(datf1, datf2, dati1, dati2, resf, dat_name, title, n, 0)
        Return Ret
    End Function
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  要素の状態を設定する 
    '［備考］   
    '------------------------------------------------------------------------------------------------------------------- 
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        Dim i As Integer, j As Integer
        Dim n As Integer

        '仮数部の数値を取り出す 
        If radDati10.Checked = True Then
            dati1(5) = 0
        Else
            dati1(5) = 1
        End If
        dati1(6) = cboM0.SelectedIndex
        dati1(7) = cboQ0.SelectedIndex
        datf1(0) = str_to_float(txtDatf10.Text)
        datf1(1) = str_to_float(txtDatf11.Text)

        'コマンドを取り出す 
        For i = 0 To 4
            ' All five rows are cleared first. A row whose combo is at index 0 is therefore stored
            ' as command 0 with zero values and the name "-", rather than keeping the values of a
            ' previously read record.
            dati1(i) = 0
            dati2(i) = 0
            For j = 0 To 4
                datf2(i, j) = 0
            Next j
            dat_name(i) = "-"
        Next i

        For i = 0 To 4
            ' Combo index 0 is the empty entry. In the second group the combo lists only entries
            ' above MAX_CMQ_NORMAL, so the index is shifted into the full cmq_list range; if
            ' MAX_CMQ_NORMAL were 10, combo index 2 would become list position 12.
            n = cboCmqNum(i).SelectedIndex
            If n > 0 Then
                If radDati11.Checked = True Then
                    n = n + MAX_CMQ_NORMAL
                End If
                ' dati1(i) stores the command code taken from cmq_list, not the combo position;
                ' show_dat maps it back with get_cmq_index.
                dati1(i) = cmq_list(n)
                dati2(i) = bool_to_int(chkDati2(i).Checked)
                For j = 0 To 4
                    ' For command code 13 the second value (j = 1) goes through str_to_int, and
                    ' any result below 0.1, meaning zero or negative, is forced to 1; an entry of
                    ' 0 or -3 is stored as 1. Every other value is read as a float.
                    If dati1(i) = 13 And j = 1 Then
                        datf2(i, j) = str_to_int(txtDatf2(i, j).Text, 0)
                        If datf2(i, j) < 0.1 Then
                            datf2(i, j) = 1
                        End If
                    Else
                        datf2(i, j) = str_to_float(txtDatf2(i, j).Text)
                    End If
                Next j
                dat_name(i) = lblName(i).Text
            End If
        Next i

        ' Every call in this form uses the default nStat = 0, which takes the title from the combo
        ' text and remembers it in cur_title. Any other value reuses cur_title.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        '表題コンボボックスの表示更新 
        frm_act = 1
        ' The combo item at index current - 1 is the current record's entry, because title_set
        ' lists record i at index i - 1. If the assignment throws, for example when current is 0,
        ' the exception is swallowed and get_val still completes.
        Try
            cboTitle.Items.Item(current - 1) = CType(title, Object)
        Catch ex As Exception

        End Try
        frm_act = 0

    End Sub
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  コントロールの設定 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Sub set_ctr()
        Dim bFlg, bFlg2 As Boolean
        Dim i, j As Integer

        '考慮する場合荷重はその他の荷重による 
        bFlg = radDati10.Checked
        lblDatw2.Enabled = bFlg
        lblDatw3.Enabled = bFlg
        cboM0.Enabled = bFlg
        cboQ0.Enabled = bFlg

        'コマンドの設定 
        For i = 0 To 4
            ' In each row, combo index 0 disables the five inputs, the check box and both picture
            ' radios, and blanks their texts. Otherwise an input whose prompt label lblInp1 is
            ' empty stays disabled and blank, so only the inputs that show_cmq_label gave a prompt
            ' can be edited.
            If cboCmqNum(i).SelectedIndex = 0 Then
                bFlg = False
            Else
                bFlg = True
            End If
            For j = 0 To 4
                txtDatf2(i, j).Enabled = bFlg
                chkDati2(i).Enabled = bFlg
                radCmqPic(i, 0).Enabled = bFlg
                radCmqPic(i, 1).Enabled = bFlg
                If bFlg = False Then
                    txtDatf2(i, j).Text = ""
                    lblInp1(i, j).Text = ""
                    lblInp2(i, j).Text = ""
                Else
                    If lblInp1(i, j).Text = "" Then
                        txtDatf2(i, j).Enabled = False
                        txtDatf2(i, j).Text = ""
                    End If
                End If
            Next j
            ' A disabled row also goes back to the first picture radio and an unchecked box, so it
            ' starts from defaults when a command is chosen again.
            If bFlg = False Then
                radCmqPic(i, 0).Checked = True
                chkDati2(i).Checked = False
            End If
        Next i
    End Sub
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  ステータスの表示 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Sub set_stat()
        Dim cap As String

        ' Shows the position as current / counter, for example 3 / 5. Previous is disabled at
        ' record 1 and next at record counter, so with a single record both are disabled.
        lblCount.Text = CStr(current) & " / " & CStr(counter)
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

        cap = frm_caption()
        Me.Text = cap
    End Sub
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  前のデータを表示 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Sub show_before()
        ' The current record is stored before moving. If the write or the read of record current -
        ' 1 fails, current stays unchanged. The decrement happens after the display and before
        ' set_stat, so the status shows the new position. The lower bound relies on set_stat
        ' disabling previous at record 1.
        get_val()
        If do_write(current) > 0 Then
            If do_read(current - 1) > 0 Then
                show_dat()
                set_ctr()
                show_res()
                current = current - 1
                set_stat()
            End If
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  次のデータを表示 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Sub show_next()
        ' Same sequence as show_before, but for record current + 1; the upper bound relies on
        ' set_stat disabling next at record counter.
        get_val()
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
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  データの表示 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Sub show_dat()
        Dim m As Integer, n As Integer, i As Integer
        Dim sTmp As String

        frm_act = 1

        ' The group radio is restored before init_cmq, because init_cmq fills the command combos
        ' from whichever group radDati10 selects.
        If dati1(5) = 0 Then
            radDati10.Checked = True
        Else
            radDati11.Checked = True
        End If
        '大梁及小梁の選択 
        cboM0.SelectedIndex = dati1(6)
        cboQ0.SelectedIndex = dati1(7)
        '仮数部の表示 
        txtDatf10.Text = float_to_str(datf1(0), 0)
        txtDatf11.Text = float_to_str(datf1(1), 0)

        '各コマンドの選択 
        init_cmq()
        set_ctr()
        ' init_cmq ends by setting frm_act to 0, so the flag is raised again before the rows are
        ' filled.
        frm_act = 1
        For m = 0 To 4
            If dati1(m) > 0 Then
                ' get_cmq_index turns the stored command code back into a full list index, and a
                ' negative result stops the loop, leaving this row and all later ones empty. In
                ' the second group the index is shifted down by MAX_CMQ_NORMAL to the combo
                ' position, which reverses the shift in get_val.
                n = get_cmq_index(dati1(m))
                If n < 0 Then
                    Exit For
                End If
                If dati1(5) > 0 Then
                    n = n - MAX_CMQ_NORMAL
                End If
                cboCmqNum(m).SelectedIndex = n
                chkDati2(m).Checked = int_to_bool(dati2(m))
                ' show_cmq_label blanks all five input texts, so the stored values must be written
                ' after it.
                show_cmq_label(m)
                show_cmq_pic(m)
                For i = 0 To 4
                    txtDatf2(m, i).Text = float_to_str(datf2(m, i), 0)
                Next i
                ' pic_cmq_index keeps the row's combo position; init_cmq sets it to 0 for every
                ' row.
                pic_cmq_index(m) = n
                lblName(m).Text = dat_name(m)
            End If
        Next m
        '表題の設定 
        cboTitle.Text = title
        cur_title = title

        frm_act = 0
    End Sub
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  計算結果の表示 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Sub show_res()
        Dim i As Integer
        Dim jud(MAX_RESF) As Integer

        ' cmq0_dsp is given resf and jud, which is dimensioned 0 To MAX_RESF. Each result label
        ' then takes its text from m_dsp and turns red when its jud entry is non-zero, black when
        ' it is zero.
        cmq0_dsp(resf, jud, MAX_RESF)
        For i = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            If jud(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next i

    End Sub
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  コンボボックスに表題の設定 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Sub title_set()
        Dim t_buff As String
        Dim s As String
        Dim i As Integer

        frm_act = 1

        ' The typed combo text is saved before the list is rebuilt and put back afterwards.
        s = cboTitle.Text

        cboTitle.Items.Clear()
        ' Each of the counter titles is read straight from the work file FilWrk through file
        ' number 1. Record i starts at byte (i - 1) * datsize + 1, so record 3 starts at 2 *
        ' datsize + 1. Combo index i - 1 therefore matches record i, which get_val relies on.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            Call title_fil(t_buff, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(t_buff)
        Next i
        FileClose(1)

        cboTitle.Text = s

        frm_act = 0
    End Sub
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  図のクリア 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Sub pic_clear(ByVal nTarget As Integer)
        Dim ig As Graphics

        ' Paints the picture box white through a temporary Graphics object that is disposed here.
        ' Drawing made through CreateGraphics is not retained, so a later repaint of the control
        ' can replace it.
        ig = picCmq(nTarget).CreateGraphics()
        ig.Clear(Color.White)
        ig.Dispose()
    End Sub
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  ラベル等の更新 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Sub show_cmq_label(ByVal nTarget As Integer)
        Dim i As Integer
        Dim nLoad As Integer

        ' Index 0 means no command, and the row's labels and inputs are left as they are.
        nLoad = cboCmqNum(nTarget).SelectedIndex
        If nLoad = 0 Then
            Exit Sub
        End If

        ' Same group shift as in get_val, so nLoad indexes load_def by full list position.
        If radDati11.Checked = True Then
            nLoad = nLoad + MAX_CMQ_NORMAL
        End If
        ' load_def(nLoad, 0) is the count of prompted entries, and load_def(nLoad, 1) onward
        ' select the prompt texts from dis_inp1 and dis_inp2. A count of 3 fills prompts for
        ' inputs 0 to 2 and blanks inputs 3 and 4. Every input text is cleared, with or without a
        ' prompt.
        For i = 1 To 5
            If i <= load_def(nLoad, 0) Then
                lblInp1(nTarget, i - 1).Text = dis_inp1(load_def(nLoad, i))
                lblInp2(nTarget, i - 1).Text = dis_inp2(load_def(nLoad, i))
            Else
                lblInp1(nTarget, i - 1).Text = ""
                lblInp2(nTarget, i - 1).Text = ""
            End If
            txtDatf2(nTarget, i - 1).Text = ""
        Next i
    End Sub
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  図の更新 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Sub show_cmq_pic(ByVal nTarget As Integer)
        ' The redraw link is visible only when the second picture radio is selected. An empty row
        ' is not refreshed. The Select Case refreshes the picture box named for the row index, and
        ' an index outside 0 to 4 refreshes nothing.
        If radCmqPic(nTarget, 0).Checked = True Then
            LinkRedraw(nTarget).Visible = False
        Else
            LinkRedraw(nTarget).Visible = True
        End If
        If cboCmqNum(nTarget).SelectedIndex = 0 Then
            Exit Sub
        End If
        Select Case nTarget
            Case 0
                picCmq0.Refresh()
            Case 1
                picCmq1.Refresh()
            Case 2
                picCmq2.Refresh()
            Case 3
                picCmq3.Refresh()
            Case 4
                picCmq4.Refresh()
        End Select

    End Sub
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  荷重コンボの初期化 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Sub init_cmq()
        Dim i As Integer, j As Integer

        ' Each combo is rebuilt with the empty entry cmq_name(0) followed by either entries 1 to
        ' MAX_CMQ_NORMAL or MAX_CMQ_NORMAL + 1 to MAX_CMQ_TYPE. The combo position therefore
        ' equals the cmq_name index in the first group and is MAX_CMQ_NORMAL lower in the second,
        ' an offset that get_val, show_dat, show_cmq_label and get_pic_stat all depend on.
        frm_act = 1
        For i = 0 To 4
            cboCmqNum(i).Items.Clear()
            cboCmqNum(i).Items.Add(cmq_name(0))
            '*ここにコマンドリストを書く*************************************** 
            If radDati10.Checked = True Then
                For j = 1 To MAX_CMQ_NORMAL
                    cboCmqNum(i).Items.Add(cmq_name(j))
                Next j
            Else
                For j = MAX_CMQ_NORMAL + 1 To MAX_CMQ_TYPE
                    cboCmqNum(i).Items.Add(cmq_name(j))
                Next j
            End If
            '******************************************************************* 
            cboCmqNum(i).SelectedIndex = 0
            LinkRedraw(i).Visible = False
            pic_clear(i)
            pic_cmq_index(i) = 0
            lblName(i).Text = "-"
        Next i
        frm_act = 0
    End Sub
    '------------------------------------------------------------------------------------------------------------------- 
    '［機能］  図の表示状態の取得 
    '［引数］  nTarget      Integer :   図の番号 <-- 
    '          nLoad         Integer   :   荷重指標 <-- 
    '［戻値］  Integer    -1    : 該当する図はない 
    '                    0    : 空図(クリアされないゴースト) 
    '                     1    : 図が表示できた 
    '------------------------------------------------------------------------------------------------------------------- 
    Private Function get_pic_stat(ByVal nTarget As Integer, ByRef nLoad As Integer) As Integer
        Dim i As Integer, n As Integer
        Dim nStat As Integer = -1
        Dim fTmp As Single

        ' nLoad is returned by reference as the full list index, shifted as in get_val. The result
        ' is -1 for an empty row and 0 when the first picture radio is chosen. Otherwise it is 1
        ' only if txtDatf10 exceeds 0.001 and at least one row input has magnitude above 0.001:
        ' txtDatf10 = 6 with inputs 0, 0, 2.5, 0, 0 gives a count of 1 and a result of 1, while
        ' txtDatf10 = 0 gives -1.
        nLoad = cboCmqNum(nTarget).SelectedIndex
        If nLoad > 0 Then
            If radDati11.Checked = True Then
                nLoad = nLoad + MAX_CMQ_NORMAL
            End If
            If radCmqPic(nTarget, 0).Checked = True Then
                nStat = 0
            Else
                ' wk_cmq(0) is written whenever the second radio is chosen, but wk_cmq(1) to
                ' wk_cmq(5) are refilled from the row only when wk_cmq(0) exceeds 0.001.
                wk_cmq(0) = str_to_float(txtDatf10.Text)
                If wk_cmq(0) > 0.001F Then
                    n = 0
                    For i = 0 To 4
                        wk_cmq(i + 1) = str_to_float(txtDatf2(nTarget, i).Text)
                        If System.Math.Abs(wk_cmq(i + 1)) > 0.001 Then
                            n = n + 1
                        End If
                    Next i
                    If n > 0 Then
                        nStat = 1
                    End If
                End If
            End If
        End If

        get_pic_stat = nStat
    End Function
#End Region

#Region "･･･ メニューの機能 ･･･"

    Private Sub frmUpdate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        load0 = 1
        Me.Text = frm_caption()

        ' The form opens at cur_left and 30 pixels below cur_top, and both file dialogs start in
        ' cur_dir.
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
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        ShowInTaskbar = bTaskBar
        ' The designer controls are gathered into indexable arrays so that the rest of the code
        ' can address a row and column by number. This must happen before init_cmq and set_ctr at
        ' the end of the handler, because both work through these arrays.
        picCmq(0) = picCmq0
        picCmq(1) = picCmq1
        picCmq(2) = picCmq2
        picCmq(3) = picCmq3
        picCmq(4) = picCmq4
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
        txtDatf2(4, 0) = txtDatf4_0
        txtDatf2(4, 1) = txtDatf4_1
        txtDatf2(4, 2) = txtDatf4_2
        txtDatf2(4, 3) = txtDatf4_3
        txtDatf2(4, 4) = txtDatf4_4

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
        lblInp1(4, 0) = lblInp14_0
        lblInp1(4, 1) = lblInp14_1
        lblInp1(4, 2) = lblInp14_2
        lblInp1(4, 3) = lblInp14_3
        lblInp1(4, 4) = lblInp14_4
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
        lblInp2(4, 0) = lblInp24_0
        lblInp2(4, 1) = lblInp24_1
        lblInp2(4, 2) = lblInp24_2
        lblInp2(4, 3) = lblInp24_3
        lblInp2(4, 4) = lblInp24_4

        cboCmqNum(0) = cboCmqNum0
        cboCmqNum(1) = cboCmqNum1
        cboCmqNum(2) = cboCmqNum2
        cboCmqNum(3) = cboCmqNum3
        cboCmqNum(4) = cboCmqNum4
        chkDati2(0) = chkDati20
        chkDati2(1) = chkDati21
        chkDati2(2) = chkDati22
        chkDati2(3) = chkDati23
        chkDati2(4) = chkDati24
        radCmqPic(0, 0) = radPic0_0
        radCmqPic(0, 1) = radPic0_1
        radCmqPic(1, 0) = radPic1_0
        radCmqPic(1, 1) = radPic1_1
        radCmqPic(2, 0) = radPic2_0
        radCmqPic(2, 1) = radPic2_1
        radCmqPic(3, 0) = radPic3_0
        radCmqPic(3, 1) = radPic3_1
        radCmqPic(4, 0) = radPic4_0
        radCmqPic(4, 1) = radPic4_1
        LinkRedraw(0) = LinkRedraw0
        LinkRedraw(1) = LinkRedraw1
        LinkRedraw(2) = LinkRedraw2
        LinkRedraw(3) = LinkRedraw3
        LinkRedraw(4) = LinkRedraw4
        ' show_res indexes lblResf up to MAX_RESF, which therefore has to stay within the five
        ' entries set here.
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4

        Dim i As Integer, j As Integer
        For i = 0 To 4
            lblResf(i).Text = ""
        Next i
        txtDatf10.Text = ""
        txtDatf11.Text = ""
        For i = 0 To 4
            For j = 0 To 4
                ' All 25 input boxes are made single-line with a fixed height of 19.
                txtDatf2(i, j).Multiline = False
                txtDatf2(i, j).Height = 19
            Next j
        Next i
        lblName(0) = lblName0
        lblName(1) = lblName1
        lblName(2) = lblName2
        lblName(3) = lblName3
        lblName(4) = lblName4
        For i = 0 To 4
            lblName(i).Text = "-"
        Next i


        '次のデータを表示 
        mnuNext.Text = "次のデータを表示(&F)"
        ' The next-record menu gets its caption and its Ctrl+F shortcut here in code.
        mnuNext.Shortcut = Shortcut.CtrlF
        init_cmq()
        set_ctr()
    End Sub

    Private Sub frmUpdate_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' mode is set to 1 on entry, and the handler returns at once while it stays 1. When
        ' current is 0 the last record is read and shown. A failed read closes the form, which the
        ' Closing handler turns into hiding.
        If mode = 1 Then
            Exit Sub
        End If
        mode = 1
        Me.Text = frm_caption()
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
        ' The status and the title list are refreshed on every activation that passes the mode
        ' test, including when the record was already loaded.
        set_stat()
        title_set()

    End Sub

    Private Sub frmUpdate_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing is always cancelled and the form hidden, so each Me.Close in this form only
        ' hides it, and the arrays, counter and current survive.
        eventArgs.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        ' When t_count is positive, a 0 from inf_100(10) cancels and any other return clears
        ' t_count. counter and current are then zeroed, so the Activated handler's current = 0
        ' branch reloads on its next run.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
            t_count = 0
        End If
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""
        Me.Visible = False
    End Sub

    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        Dim n As Integer

        ' Same inf_100(10) check as New, but t_count is not cleared here.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' A return of 1 is followed by cmq0_convert, and any positive return is treated as
            ' loaded. The paths, recent-file list and both captions are then updated, the title
            ' list is rebuilt from the work file, and the last record is shown.
            n = read_data(OpenFileDialog1.FileName, 1)
            If n = 1 Then
                cmq0_convert()
            End If
            If n > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                Cmq0.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()
                ' current = counter selects the last record; any non-zero read result is enough to
                ' display it.
                current = counter
                If do_read(current) <> 0 Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
        End If
    End Sub

    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim n As Integer = 0

        ' Save As and the old-format menu share this handler, and the sender's caption decides.
        ' Only the exact caption of the old-format item selects format 2 for write_data, otherwise
        ' 0 is used, so renaming that menu item changes the format written.
        If eventSender.text = "旧版の形式で保存(&L)..." Then
            n = 2
        End If

        ' The current record is stored first so that the written file includes the on-screen
        ' edits.
        get_val()
        Call do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The file names and the recent-file list change only when the dialog is confirmed,
            ' and the return of write_data is not tested.
            Call write_data(SaveFileDialog1.FileName, n, 1)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        ' Without a current name, saving falls back to Save As.
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
            Exit Sub
        End If

        get_val()
        Call do_write(current)

        ' QueryZip on cur_path decides the route. A plain file is rewritten directly; otherwise
        ' the data goes to the temporary FilTmp and frmWriteZip overwrites the archive at
        ' cur_path, given cur_name.
        If Not QueryZip(cur_path) Then
            Call write_data(cur_path, 0, 1)
        Else
            Call write_data(FilTmp, 0, 1)
            Dim frmWrite As New frmWriteZip()
            frmWrite.OverwriteZipFile(cur_path, cur_name)
            frmWrite.Dispose()
        End If
    End Sub

    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
        Dim nErr As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        ' When frmReadZip reports nStat above 0, FilTmp is read like an ordinary file. cur_path
        ' becomes the archive path strZip while cur_name comes from strFile. FilTmp is deleted
        ' afterwards whether or not read_data succeeded.
        Dim frmRead As New frmReadZip()
        frmRead.OpenZipFile()
        If frmRead.nStat > 0 Then
            nErr = read_data(FilTmp, 1)
            If nErr = 1 Then
                cmq0_convert()
            End If
            If nErr > 0 Then
                cur_path = frmRead.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frmRead.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                Cmq0.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()
                current = counter
                If do_read(current) <> 0 Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
            File.Delete(FilTmp)
        End If
        frmRead.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
        ' The data is written to FilTmp before the ZIP dialog appears, and the names change only
        ' when nStat is positive.
        get_val()
        Call do_write(current)
        Call write_data(FilTmp, 0, 1)

        Dim frmWrite As New frmWriteZip()
        frmWrite.SaveZipFile()
        If frmWrite.nStat > 0 Then
            cur_path = frmWrite.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frmWrite.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frmWrite.Dispose()

    End Sub

    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        ' err_100(12, 0) is raised when there are no records. cmq0_190 runs only on a positive
        ' return from load_exp_xml.
        If counter = 0 Then
            Call err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then
            cmq0_190(datf1, datf2, dati1, dati2, resf, title)
        End If
    End Sub

    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        ' The dialog opens in the folder of the last XML file. A positive count from cmq0_200
        ' replaces counter and clears cur_name, so a later Save asks for a name. The title list is
        ' then rebuilt and the last record shown.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            Dim n As Integer = cmq0_200(datf1, datf2, dati1, dati2, resf, title)
            If n > 0 Then
                counter = n
                cur_name = ""
                Me.Text = frm_caption()
                title_set()
                current = counter
                If do_read(current) <> 0 Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
        End If
    End Sub

    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
        ' While bTrial is set, err_100(99, 1) is raised and no PDF is made. do_calc stores the
        ' current record before cmq0_pdf runs.
        If bTrial = True Then
            Call err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            do_calc()
            cmq0_pdf()
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        If bTrial = True Then
            Call err_100(99, 1)
            Exit Sub
        End If
        ' The dialog receives a fresh PrinterSettings each time. pr_page_count and pr_data_count
        ' are reset to 1 before Print starts the document's print events.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            do_calc()
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If

    End Sub

    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
        ' Preview runs do_calc and resets the same counters. The bTrial check is not made here but
        ' applies when the user confirms and mnuPrint_Click runs.
        Dim frmPrev As New frmPreview()
        do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frmPrev.PrintPreviewControl1.Document = PrintDocument1
        If frmPrev.ShowDialog() = DialogResult.OK Then
            Call mnuPrint_Click(eventSender, eventArgs)
        End If
        frmPrev.Dispose()

    End Sub

    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg is set to -1 before load_print_data so that its value afterwards can be read: 1
        ' leads to printing and any other value to preview. pr_some_data is 1 only during that
        ' call and is reset to 0 on every path.
        job_flg = -1
        If load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                Call mnuPrint_Click(eventSender, eventArgs)
            Else
                Call mnuPreview_Click(eventSender, eventArgs)
            End If
        End If
        pr_some_data = 0

    End Sub

    Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        '終わる 
        Cmq0.frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    Private Sub mnuReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReturn.Click
        ' Rereads the current record without calling get_val, so unsaved edits on the form are
        ' discarded.
        If do_read(current) > 0 Then
            show_dat()
            set_ctr()
            show_res()
        End If
    End Sub


    Private Sub mnuErase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuErase.Click
        ' With one record, confirming inf_100(3) zeroes counter and current and hides the form.
        ' Otherwise, after inf_100(6), delete_data removes record current, counter drops by one
        ' and current is clamped: deleting record 5 of 5 leaves record 4 of 4 current, while
        ' deleting record 2 of 5 keeps current at 2.
        If counter = 1 Then
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
        Else
            If inf_100(6) = 1 Then
                If delete_data(current) > 0 Then
                    counter = counter - 1
                    If current > counter Then
                        current = counter
                    End If
                    Call mnuReturn_Click(eventSender, eventArgs)
                    set_stat()
                    title_set()
                End If
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        '次以降のデータの消去 
        job_flg = -1
        If load_delete() > 0 Then
            counter = job_flg
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                show_res()
                set_ctr()
                set_stat()
                title_set()
            End If
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
        ' Only the return of load_sort is tested; counter is left as it is and the last record is
        ' shown.
        job_flg = -1
        If load_sort() > 0 Then
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                show_res()
                set_ctr()
                set_stat()
                title_set()
            End If
        End If
    End Sub

    Private Sub mnuAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdd.Click
        ' Adding a record is done from Cmq0.frmMain, which is brought to the front.
        Cmq0.frmMain.Activate()
    End Sub

    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        Call do_calc()
    End Sub

#End Region

End Class
