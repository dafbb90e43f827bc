' Form code that edits a series of records held in the shared arrays datf, dati, title and
' kei_mat, stepping through them with a 1-based index current out of counter. Stepping to a
' neighbour or picking a title runs in a fixed order: get_val copies the controls into the arrays,
' do_write stores them at current, and do_read loads the target index. Then show_dat, set_ctr,
' show_res and set_stat refresh the screen from the arrays. The flag frm_act is raised around
' programmatic changes to controls so that the title combo and check box handlers ignore them.
' Menu and toolbar handlers wrap this cycle with file, ZIP, XML, print, delete and sort commands;
' while t_count is positive, the new, open and import commands go on only if inf_100(10) returns
' nonzero.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.ComponentModel

Partial Public Class frmSWall0
    Inherits System.Windows.Forms.Form

    '計算を行う
    Private Function do_calc() As Integer
        ' Reads the screen, stores it at current and, on success, redraws the results and returns
        ' 1. On failure it returns 0 and leaves the display and t_count as they were. The print,
        ' preview, PDF and Calc callers ignore the return value.
        Dim n_ans As Integer

        '画面上の数値を取り込む
        get_val()

        '保存
        n_ans = do_write(current)
        ' A positive do_write result is taken as success; zero or a negative result skips the
        ' display.
        If n_ans > 0 Then
            show_res()
            '　仮データあり
            t_count = t_count + 1
            do_calc = 1
        Else
            do_calc = 0
        End If

    End Function

    ''' <summary>
    ''' Loads record n into the shared arrays through swall_ref. Most callers test for a result
    ''' above 0, but the open, ZIP open and import handlers use it as a Boolean, so any nonzero
    ''' value counts as success there.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        do_read = swall_ref(datf, dati, resf, title, kei_mat, n)
    End Function

    Private Function do_write(ByVal n As Integer) As Integer
        ' Stores the shared arrays as record n, passing a trailing 0 to swall_170. Callers run
        ' get_val first so that the arrays hold what the screen shows.
        do_write = swall_170(datf, dati, resf, title, kei_mat, n, 0)
    End Function

    ''' <summary>
    ''' nStat = 1 takes the title from cur_title instead of cboTitle.Text. When the title list's
    ''' selection changes, the box already shows the newly picked title, so the title kept as shown
    ''' or on DropDown is the one that belongs to the record being saved.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        'データの読み込み
        Dim i As Integer

        ''場所
        For i = 0 To 17
            ' The first 18 boxes map straight onto datf(0..17), while the second group is offset
            ' to datf(21..38); for example, txtDatf2(5) goes to datf(26). Of the slots in between,
            ' only datf(18) is used in this file, for Fc.
            datf(i) = str_to_float(txtDatf(i).Text)
        Next i
        For i = 0 To 17
            datf(21 + i) = str_to_float(txtDatf2(i).Text)
        Next i
        'データ
        For i = 0 To 6
            ' dati_ind maps each of the seven numeric boxes to its own slot in dati, so the order
            ' of the boxes need not follow the order of the array.
            dati(dati_ind(i)) = txtDati(i).Value
        Next i
        'コンボ
        dati(0) = cboBar1.SelectedIndex
        For i = 0 To 1
            ' cboBar2(0) and cboBar2(1) go to dati(3) and dati(5); show_dat uses the same formulas
            ' in reverse, so the two must change together.
            dati(3 + 2 * i) = cboBar2(i).SelectedIndex
        Next i
        For i = 2 To 5
            ' cboBar2(2..5) go to every third slot from 9: i=2 gives dati(9), then 12, 15 and 18
            ' for i=5.
            dati(9 + 3 * (i - 2)) = cboBar2(i).SelectedIndex
        Next i
        '種別
        If radWall0.Checked = True Then
            ' dati(21) is 0 for radWall0 and 1 for anything else; show_dat checks radWall1 for any
            ' nonzero value.
            dati(21) = 0
        Else
            dati(21) = 1
        End If
        dati(25) = bool_to_int(chkSameCol.Checked)
        dati(26) = bool_to_int(chkSameBeam.Checked)
        dati(22) = bool_to_int(chkR3.Checked)
        dati(27) = cboMethod.SelectedIndex
        ' Reads the combo's text rather than its index, so an Fc typed in that is not in the list
        ' is kept as well.
        datf(18) = str_to_float(cboFc.Text)
        dati(20) = bool_to_int(chkCon.Checked)
        dati(23) = cboSteelMat0.SelectedIndex
        dati(24) = cboSteelMat1.SelectedIndex
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        ' While the list item is replaced, frm_act = 1 makes cboTitle_SelectedIndexChanged return
        ' at once instead of saving and loading.
        frm_act = 1
        Try
            ' The list is 0-based while current is 1-based, so record 3 is item 2. Any exception
            ' here, such as an index past the end of the list, is ignored so that get_val still
            ' finishes.
            cboTitle.Items(current - 1) = title
        Catch ex As System.Exception

        End Try
        frm_act = 0

    End Sub

    '制御の設定
    Private Sub set_ctr()
        ' When a "same as" box is checked, the matching column or beam inputs are disabled;
        ' disabled controls keep their values, and get_val still reads them.
        Dim stat As Boolean, i As Integer

        'スパン
        stat = Not (chkSameCol.Checked)
        ' The column group is txtDatf(8..9), txtDatf2(4..7), txtDatf2(17), cboBar2(3) and
        ' txtDati(4).
        For i = 8 To 9
            txtDatf(i).Enabled = stat
        Next i
        For i = 4 To 7
            txtDatf2(i).Enabled = stat
        Next i
        txtDatf2(17).Enabled = stat
        cboBar2(3).Enabled = stat
        txtDati(4).Enabled = stat
        ' The beam group is txtDatf(14..15), txtDatf2(12..15), cboBar2(5) and txtDati(6).
        stat = Not (chkSameBeam.Checked)
        For i = 14 To 15
            txtDatf(i).Enabled = stat
        Next i
        For i = 12 To 15
            txtDatf2(i).Enabled = stat
        Next i
        cboBar2(5).Enabled = stat
        txtDati(6).Enabled = stat
    End Sub

    'データの状態を表示
    Private Sub set_stat()
        ' Shown as "current / counter", for example "3 / 7".
        lblCount.Text = current & " / " & counter

        ' Both moves are enabled first and then disabled at the ends. With counter = 1, current
        ' equals both 1 and counter, so both are disabled.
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

    Private Sub show_before()
        ' The current screen is saved before the move; if either the save or the read fails,
        ' current and the display stay as they were.
        get_val()
        ' AndAlso skips the read when the save fails. Nothing here checks for current = 1;
        ' set_stat disables the Previous button and menu at that point.
        If do_write(current) > 0 AndAlso do_read(current - 1) > 0 Then
            Call show_dat()
            Call set_ctr()
            Call show_res()
            ' current changes only after the new record is on screen, so set_stat then counts from
            ' the new position.
            current = current - 1
            set_stat()
        End If
    End Sub

    Private Sub show_next()
        ' Works like show_before, but in the other direction; at current = counter, set_stat
        ' disables the Next button and menu.
        get_val()
        If do_write(current) > 0 AndAlso _
        do_read(current + 1) > 0 Then
            Call show_dat()
            Call set_ctr()
            Call show_res()
            current = current + 1
            set_stat()
        End If
    End Sub

    Private Sub show_dat()
        Dim i As Integer = 0

        ' The inverse of get_val, using the same index mappings. frm_act = 1 stops the check box
        ' and title handlers from reacting to these assignments, which is why callers run set_ctr
        ' on their own afterwards.
        frm_act = 1
        ''場所
        For i = 0 To 17
            txtDatf(i).Text = float_to_str(datf(i), 0)
        Next i
        For i = 0 To 17
            txtDatf2(i).Text = float_to_str(datf(21 + i), 0)
        Next i
        'データ
        For i = 0 To 6
            txtDati(i).Value = dati(dati_ind(i))
        Next i
        'コンボ
        cboBar1.SelectedIndex = dati(0)
        For i = 0 To 1
            cboBar2(i).SelectedIndex = dati(3 + 2 * i)
        Next i
        For i = 2 To 5
            cboBar2(i).SelectedIndex = dati(9 + 3 * (i - 2))
        Next i
        '種別
        If (dati(21) = 0) Then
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
        ' Keeping cur_title equal to the loaded title means a later get_val(1) saves this record
        ' under the right name.
        cboTitle.Text = title
        cur_title = title
        frm_act = 0
    End Sub

    '検討結果の表示
    Private Sub show_res()
        ' stat has 24 entries, 0 to 23, one for each result label. After swall_dsp runs, each
        ' label takes its text from m_dsp(i) and turns red when stat(i) is nonzero.
        Dim stat(23) As Integer, i As Integer

        '表示
        Call swall_dsp(datf, resf, stat, 23)
        For i = 0 To 23
            lblResf(i).Text = m_dsp(i)
            If (stat(i) = 0) Then
                'normal
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next i
    End Sub

    'タイトル欄の設定
    Private Sub title_set()
        ' Rebuilds the title list from the work file FilWrk, one entry per record from 1 to
        ' counter.
        Dim k As Integer, x As String, tmp As String

        frm_act = 1
        ' The typed title is kept in tmp and put back after the list is cleared and refilled.
        tmp = cboTitle.Text
        cboTitle.Items.Clear()
        ' Uses file number 1 and closes it before returning, so that number must not already be
        ' open when this runs.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For k = 1 To counter
            ' Record k starts at byte (k-1)*datsize+1; with a datsize of 100, record 3 would start
            ' at byte 201.
            title_fil(x, 1, (k - 1) * datsize + 1)
            cboTitle.Items.Add(x)
        Next k
        FileClose(1)
        cboTitle.Text = tmp
        frm_act = 0

    End Sub

    Private Sub frmUpdate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer, j As Integer

        load0 = 1
        Me.Text = frm_caption() '2/21
        Me.Left = cur_left
        ' Placed 30 pixels lower than the stored cur_top.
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

        Me.ShowInTaskbar = bTaskBar

        'フォームコントロールの配列化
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

        For i = 0 To 23
            lblResf(i).Text = ""
        Next i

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
        txtDatf(15) = txtDatf115
        txtDatf(16) = txtDatf116
        txtDatf(17) = txtDatf117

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

        'ツールチップの設定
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


        'コンボ設定
        'シンボル・材種
        For i = 0 To 8
            ' cboBar1 gets nine entries, kei(0..8), and each cboBar2 gets eleven, bar_d_c(0..10);
            ' the dati values that show_dat assigns as SelectedIndex must fall in these ranges.
            cboBar1.Items.Add(kei(i))
        Next i

        For i = 0 To 5
            For j = 0 To 10
                cboBar2(i).Items.Add(bar_d_c(j))
            Next j
        Next i
        cboFc.Items.Clear()
        ' A fixed list from 18 to 36 in steps of 3, with 21 shown by default.
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"


        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF
    End Sub
    Private Sub frmUpdate_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' mode is set to 1 on the first activation and is not reset anywhere in this file, so
        ' later activations return here.
        If mode = 1 Then Exit Sub
        mode = 1
        Me.Text = frm_caption()

        ' current = 0 means no record is selected yet, so the form opens on the last record. If
        ' that read fails, Close becomes a hide through the Closing handler.
        If current = 0 Then
            current = counter
            '読んで表示する
            If do_read(current) > 0 Then
                Call show_dat()
                Call set_ctr()
                Call show_res()
            Else
                Call Me.Close()
            End If
        End If
        Call set_stat()
        '題名の欄の設定
        Call title_set()
    End Sub

    Private Sub frmUpdate_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing is always cancelled and the form only hidden, so the form object and its state
        ' survive; Me.Close elsewhere in this file therefore hides as well.
        eventArgs.Cancel = True
        Me.Visible = False
    End Sub
    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        ' Clears the record count, position and file names, then hides. When t_count is positive,
        ' it goes on only if inf_100(10) is nonzero, and then resets t_count.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""
        Me.Visible = False
    End Sub

    'NOTE:「開く」の初期表示設定
    '　　　求められる機能がバラバラなのでこの形にしました。
    '開く
    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' After a successful read, the title list is rebuilt before the last record (current =
            ' counter) is loaded and shown.
            If read_data(OpenFileDialog1.FileName) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)

                Call put_recent_file()
                Me.Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name
                '題名の欄の設定
                Call title_set()
                current = counter
                If do_read(current) Then
                    Call show_dat()
                    Call set_ctr()
                    Call show_res()
                    Call set_stat()
                End If
            End If
        End If
    End Sub
    '名前をつけ保存 & 名前をつける(上書き保存できない場合)
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        'NOTE:終了時の処理で変数ver_flgを使用するとうまくいかないので
        'この部分だけver_flgの書き込みの動作を直接書いています。（以下同様）
        Dim ver_flg As Integer

        ' The format is chosen by comparing the sender's caption with the old-format menu text, so
        ' renaming that menu item changes which format is written.
        If eventSender.Text = "旧版の形式で保存(&L)..." Then
            ver_flg = 1
        Else
            ver_flg = 0
        End If

        ' The screen is saved into the working store first, so the written file includes unsaved
        ' edits; the result of do_write is not checked.
        get_val()
        Call do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            write_data(SaveFileDialog1.FileName, ver_flg)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub
    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
        ' In trial mode the command stops after err_100(99, 1).
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        ' When a PDF has been written before, the dialog opens in that file's folder.
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            ' do_calc runs before swall_pdf so that the stored record and results match the
            ' screen.
            Call do_calc()
            swall_pdf()
        End If
    End Sub
    '上書き保存
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        Dim bZip As Boolean

        ' With no file name yet, Save falls through to Save As.
        If cur_name = "" Then
            Call mnuName_Click(eventSender, eventArgs)
        Else
            get_val()
            Call do_write(current)
            '保存
            bZip = QueryZip(cur_path)
            If bZip = False Then
                Call write_data(cur_path, 0)
            Else
                Call write_data(FilTmp, 0)
                Dim dlg As New frmWriteZip
                dlg.OverwriteZipFile(cur_path, cur_name)
                dlg.Dispose()
            End If
        End If
    End Sub
    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
        'NOTE:形状、ZIPファイル共通で開いた時の更新情報を保持するようにしました。

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        ' After the dialog reports nStat > 0, the data is read from FilTmp. cur_path becomes the
        ' ZIP path, while cur_name comes from the inner file name strFile.
        Dim dlg As New frmReadZip
        dlg.OpenZipFile()
        If dlg.nStat > 0 Then
            '読み込み
            If read_data(FilTmp) > 0 Then
                cur_path = dlg.strZip
                cur_name = Path.GetFileNameWithoutExtension(dlg.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)

                Call put_recent_file()
                Me.Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name
                '題名の欄の設定
                Call title_set()
                current = counter
                If do_read(current) Then
                    Call show_dat()
                    Call set_ctr()
                    Call show_res()
                    Call set_stat()
                End If
            End If
            ' FilTmp is deleted whenever the dialog succeeded, even if read_data failed.
            File.Delete(FilTmp)
        End If
        dlg.Dispose()
    End Sub
    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click

        ' Saves the screen and writes FilTmp before the ZIP dialog runs; the file names change
        ' only if the dialog reports nStat > 0.
        get_val()
        Call do_write(current)
        '保存
        Call write_data(FilTmp, 0)
        Dim dlg As New frmWriteZip
        dlg.SaveZipFile()
        If dlg.nStat > 0 Then
            cur_path = dlg.strZip
            cur_name = Path.GetFileNameWithoutExtension(dlg.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = frm_caption()
        End If
        dlg.Dispose()
    End Sub

    '３次元用XML出力
    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        ' With no records, export stops after err_100(12, 0).
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then
            swall_190(datf, dati, resf, title, kei_mat)
        End If
    End Sub
    '３次元用XML入力
    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        Dim n_count As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        '開くダイアログの設定
        If XmlMod.XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlMod.XmlFileName)
        End If

        'ダイアログの表示
        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            XmlMod.XmlFileName = OpenFileDialog2.FileName

            ' swall_200 returns the number of records it loaded, and this becomes counter.
            ' Clearing cur_name makes the next Save go to Save As.
            n_count = swall_200(datf, dati, resf, title, kei_mat)
            If n_count > 0 Then
                '読み込み
                counter = n_count
                cur_name = ""

                'タイトルバー
                Me.Text = frm_caption() '2/21

                '題名の欄の設定
                Call title_set()
                current = counter
                If do_read(current) Then
                    Call show_dat()
                    Call set_ctr()
                    Call show_res()
                    Call set_stat()
                End If
            End If
        End If

    End Sub
    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        ' A fresh PrinterSettings each time means the dialog starts from the defaults rather than
        ' from the last choice.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            '結果を得る
            Call do_calc()
            ' Both print counters start again at 1 for each run.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub
    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
        Dim dlg As New frmPreview

        '結果を得る
        Call do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        dlg.PrintPreviewControl1.Document = PrintDocument1
        If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Call mnuPrint_Click(eventSender, eventArgs)
        End If
        dlg.Dispose()
    End Sub
    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
        '必要な条件を得る
        job_flg = -1
        If load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                '一括印刷
                Call mnuPrint_Click(eventSender, eventArgs)
            Else
                Call mnuPreview_Click(eventSender, eventArgs)
            End If
        End If
        pr_some_data = 0  'やらないと一般印刷もデータを絞ってしまう
    End Sub
    Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click
        Call load_prn_style()
    End Sub
    Private Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
        Me.Visible = False
    End Sub
    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        frmMain.Close()
    End Sub
    Private Sub mnuBefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub
    Private Sub mnuNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub
    '元へ戻す
    Private Sub mnuReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReturn.Click
        ' Reloads the stored copy of current, dropping edits not yet written. set_stat is not
        ' needed because the index does not change.
        If do_read(current) > 0 Then
            Call show_dat()
            Call set_ctr()
            Call show_res()
        End If
    End Sub
    Private Sub mnuErase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuErase.Click
        ' With a single record, confirming inf_100(3) clears the count and position and hides the
        ' form instead of deleting.
        If counter = 1 Then
            '一つデータ
            If inf_100(3) = 1 Then '1/31
                counter = 0
                current = 0
                Call Me.Close()
            End If
        Else
            If inf_100(6) = 1 Then
                If delete_data(current) > 0 Then
                    '再表示
                    counter = counter - 1
                    If current > counter Then current = counter
                    Call mnuReturn_Click(eventSender, eventArgs)
                    Call set_stat()
                    Call title_set()
                End If
            End If
        End If
    End Sub
    '選択
    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        ' load_delete hands back the new record count through job_flg, and the form then shows the
        ' last record.
        job_flg = -1
        If load_delete() > 0 Then
            counter = job_flg
            current = counter
            If (do_read(current) > 0) Then
                Call show_dat()
                Call show_res()
                Call set_ctr()
                Call set_stat()
                '題名の欄の設定
                Call title_set()
            End If
        End If
    End Sub
    Private Sub mnuSort_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
        '必要な条件を得る
        job_flg = -1
        ' After a sort, counter is unchanged and the form reloads the last record, because the
        ' order in storage has changed.
        If load_sort() > 0 Then
            '選択した場合はcurrent(保持している更新後のデータの配列)の中身が変わっているので読み込み処理を行う
            current = counter
            '該当する先頭の更新データを読み込む
            If (do_read(current) > 0) Then
                Call show_dat()
                Call show_res()
                Call set_ctr()
                Call set_stat()
                '題名の欄の設定
                Call title_set()
            End If
        End If
    End Sub
    '追加
    Private Sub mnuAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdd.Click
        '第一画面に戻る
        frmMain.Activate()
    End Sub
    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        Call do_calc()
    End Sub
    '材料　ユーザー定義
    Private Sub mnuUserMat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub
    '目次
    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub
    '索引
    Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        '標準ToolBar
        Select Case ToolBar1.Buttons.IndexOf(eventArgs.Button)
            Case 0
                mnuOpen_Click(eventSender, eventArgs)
            Case 1
                mnuSave_Click(eventSender, eventArgs)
            Case 2
                mnuPrint_Click(eventSender, eventArgs)
            Case 3
                mnuPreview_Click(eventSender, eventArgs)
        End Select
    End Sub
    Private Sub ToolBar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        '追加・移動ToolBar
        Select Case ToolBar2.Buttons.IndexOf(eventArgs.Button)
            Case 0
                mnuAdd_Click(eventSender, eventArgs)
            Case 1
                mnuBefore_Click(eventSender, eventArgs)
            Case 2
                mnuNext_Click(eventSender, eventArgs)
        End Select
    End Sub
    Private Sub cboTitle_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.DropDown
        ' Captures the title on display before the user picks another. The following get_val(1)
        ' saves the old record under this title rather than under the newly selected text.
        cur_title = cboTitle.Text
    End Sub
    Private Sub cboTitle_MouseWheel(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event as handled stops the wheel from changing the selection, which
        ' would switch records; err_100(98, 0) is called instead.
        If TypeOf eventArgs Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(eventArgs, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        ' Programmatic changes made with frm_act = 1 are ignored. For a user pick, the current
        ' record is saved first; if the save fails, the selection goes back to current without
        ' re-entering this handler.
        If frm_act = 1 Then Exit Sub
        get_val(1)
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        Dim new_cur As Integer
        ' The list index is 0-based, so item 2 loads record 3.
        new_cur = cboTitle.SelectedIndex + 1
        If do_read(new_cur) > 0 Then
            current = new_cur
            Call show_dat()
            Call set_ctr()
            Call show_res()
            Call set_stat()
        Else
            ' This revert is not wrapped in frm_act, so it re-enters this handler, which saves
            ' current again and reloads it.
            cboTitle.SelectedIndex = current - 1
        End If
    End Sub
    Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
        Call mnuCalc_Click(eventSender, eventArgs)
    End Sub
    Private Sub LinkBarMat_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        Call load_mat1(kei_mat)
    End Sub
    Private Sub chkSameBeam_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSameBeam.CheckedChanged
        ' set_ctr runs only for user clicks; show_dat changes the box with frm_act = 1, and its
        ' callers run set_ctr themselves.
        If frm_act = 0 Then
            Call set_ctr()
        End If
    End Sub
    Private Sub chkSameCol_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSameCol.CheckedChanged
        If frm_act = 0 Then
            Call set_ctr()
        End If
    End Sub

End Class
