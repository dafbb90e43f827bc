' Code-behind for the pile foundation design window. get_val copies the input controls into the
' shared arrays datf, dati1 and dati2 and the string title. The base_c_* routines use these arrays
' to calculate, to read and write numbered records, to import and export XML, and to draw.
' show_dat and show_res then copy stored values and results back to the controls. The record count
' is kept in counter and the count of unsaved edits in t_count, and set_stat turns menus and
' toolbar buttons on or off from counter. After a record is loaded, show_dat must run before
' set_ctr, because the enabled states depend on the restored check boxes and pile style.
Imports System.ComponentModel
Imports System.IO

Partial Public Class frmBase
    Inherits System.Windows.Forms.Form

    '/* mode 0:通常(select) mode 1:新規(insert) mode 2:更新(update) */
    '/* counter:ファイル内の現在のデータ数 t_count:今回の編集でのファイル変更数 */

    Private Function do_calc() As Integer
        ' Reads the controls first, so the calculation uses what is on screen and not values left
        ' from the last read or write. Returns 1 when the calculation succeeds and 0 when it
        ' fails.
        get_val()
        ' A positive return counts as success. The results land in resf and resi, and show_res
        ' formats them for display.
        If base_c_150(datf, dati1, dati2, resf, resi, ls, kei_mat) > 0 Then
            show_res()
            ' When the shape view is active, Paint draws from datf. Clearing and then calling
            ' Refresh makes Paint redraw with the values just read.
            If pic_flag = 1 Then
                pic_clear()
                picShape.Refresh()
            End If
            do_calc = 1
        Else
            ' On failure all 36 result labels are blanked, so results from an earlier run are not
            ' left beside new inputs.
            For i As Integer = 0 To 35
                lblResf(i).Text = ""
            Next
            ' On failure the picture is only cleared, with no Refresh, so it stays blank until the
            ' next Paint.
            If pic_flag = 1 Then pic_clear()
            do_calc = 0
        End If
    End Function

    '/* ファイルの読込み */

    Private Function do_read(ByVal n As Integer) As Integer
        ' Fills the shared arrays and title from record n and returns the routine's count. Callers
        ' must call show_dat afterwards, or the screen keeps its old values.
        do_read = base_c_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n)
    End Function

    '/* ファイルへの書込み */

    Private Function do_write(ByVal n As Integer) As Integer
        ' Writes the shared arrays as record n. mnuWrite passes counter + 1, which appends a new
        ' record after the last one.
        do_write = base_c_170(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n, 0)
    End Function

    '/* 画面から基礎データを読み込み */

    Private Sub get_val()
        ' From txtDatf1 onward, box N maps to datf(N + 1), and datf(1) is not set here. show_dat
        ' uses the same mapping in reverse, so the two methods must be changed together. Boxes
        ' that set_ctr has disabled are still parsed.
        datf(0) = str_to_float(txtDatf0.Text)
        datf(2) = str_to_float(txtDatf1.Text)
        datf(3) = str_to_float(txtDatf2.Text)
        datf(4) = str_to_float(txtDatf3.Text)
        datf(5) = str_to_float(txtDatf4.Text)
        datf(6) = str_to_float(txtDatf5.Text)
        datf(7) = str_to_float(txtDatf6.Text)
        datf(8) = str_to_float(txtDatf7.Text)
        datf(9) = str_to_float(txtDatf8.Text)
        datf(10) = str_to_float(txtDatf9.Text)
        datf(11) = str_to_float(txtDatf10.Text)
        datf(12) = str_to_float(txtDatf11.Text)
        datf(13) = str_to_float(txtDatf12.Text)
        datf(14) = str_to_float(txtDatf13.Text)
        datf(15) = str_to_float(txtDatf14.Text)
        datf(16) = str_to_float(txtDatf15.Text)
        datf(17) = str_to_float(txtDatf16.Text)
        datf(18) = str_to_float(txtDatf17.Text)
        datf(19) = str_to_float(txtDatf18.Text)
        ' The combo is read through its Text, so the stored value is the number itself and not the
        ' list position.
        datf(20) = str_to_float(cboFc.Text)
        '/* v6.6.0 最新06年版対応 */
        datf(21) = str_to_float(cboGamma.Text)

        ' CInt rounds a fractional Value to the nearest integer, and halves go to the even
        ' neighbour.
        dati1(0) = CInt(txtDati0.Value)
        dati1(1) = CInt(txtDati1.Value)
        '/* v6.4.0 増打ち考慮用にデータ追加 */
        dati2(1) = cboBar0.SelectedIndex
        ' Bar choices are stored as list positions. Both lists are filled from bar_d_c(0) to
        ' bar_d_c(10) in Load, so reordering that source would change the meaning of records
        ' already saved.
        dati2(2) = cboBar1.SelectedIndex
        ' Check boxes are stored as integers through bool_to_int, and show_dat reverses this with
        ' int_to_bool.
        dati2(3) = bool_to_int(chkHenshin.Checked)
        dati2(5) = bool_to_int(chkXY.Checked)
        dati2(6) = bool_to_int(chkHook.Checked)
        '/* v5.1.2 杭配置による反力計算を追加 */
        dati2(7) = bool_to_int(chkWeight1.Checked)
        dati2(8) = bool_to_int(chkWeight2.Checked)
        '/* v6.2.0 杭配置による反力計算を追加 */
        dati2(9) = cboXY.SelectedIndex
        '/* v6.5.0 フーチングせん断検討用に追加 */
        dati2(12) = bool_to_int(chkFuchaku.Checked)

        ' With chkXY checked, the second bar position is forced to equal the first. For example,
        ' cboBar0 at 3 and cboBar1 at 5 store 3 and 3. This matches set_ctr, which disables
        ' cboBar1 in that case.
        If dati2(5) > 0 Then dati2(2) = dati2(1)

        ' dati2(4) holds the style code returned by get_base_style, not the list position.
        ' show_dat converts the code back to a list position.
        dati2(4) = get_base_style(cboPile.SelectedIndex)

        title = txtTitle.Text
    End Sub

    '/* コントロールの設定 */

    Private Sub set_ctr()
        '/* v4.5.0 フーチングの伏せ時を追加 */
        Dim flg As Boolean
        Dim pile_style As Integer
        ' One style code drives every enable rule below.
        pile_style = get_base_style(cboPile.SelectedIndex)

        ' The four moment inputs (txtDatf13 to txtDatf16, going by their label tooltips) are
        ' enabled only when chkHenshin is checked and the style is not 0.
        If chkHenshin.Checked = False Or
            pile_style = 0 Then '/* v4.5.0 フーチングの伏せ時を追加 */
            flg = False
        Else
            flg = True
        End If
        txtDatf13.Enabled = flg
        txtDatf14.Enabled = flg
        ' Styles 1 and 3 also disable the two Y-direction moment boxes. For example, with
        ' chkHenshin checked and style 3, boxes 13 and 14 are enabled and 15 and 16 are disabled.
        If flg = True AndAlso (pile_style = 1 Or
            pile_style = 3) Then '/* v5.0.0 テーパーと内テーパーが別になり追加 */
            flg = False
        End If
        txtDatf15.Enabled = flg
        txtDatf16.Enabled = flg
        ' Each label copies the state of its box, so these lines must come after the box states
        ' are set.
        lblDatf13.Enabled = txtDatf13.Enabled
        lblDatf14.Enabled = txtDatf14.Enabled
        lblDatf15.Enabled = txtDatf15.Enabled
        lblDatf16.Enabled = txtDatf16.Enabled

        ' Style 0 disables the X pile spacing box, and styles 0, 1 and 3 disable the Y pile
        ' spacing box.
        If pile_style = 0 Then
            flg = False
        Else
            flg = True
        End If
        txtDatf3.Enabled = flg
        If pile_style = 0 Or
            pile_style = 1 Or
            pile_style = 3 Then '/* v5.0.0 テーパーと内テーパーが別になり追加 */
            flg = False
        Else
            flg = True
        End If
        txtDatf5.Enabled = flg

        lblDatf3.Enabled = txtDatf3.Enabled
        lblDatf5.Enabled = txtDatf5.Enabled

        ' Keeps the enabled state of cboBar1 in step with the copy made in get_val.
        cboBar1.Enabled = Not chkXY.Checked
    End Sub

    '/* タイトルの状態設定 */

    Private Sub set_stat()
        Dim flg As Boolean
        ' With no records, cur_name is cleared, so the caption shows no file name and mnuSave
        ' falls through to Save As.
        If counter = 0 Then
            cur_name = ""
            flg = False
        Else
            flg = True
        End If
        lblCount.Text = CStr(counter)
        ' Every command that needs at least one record follows the same flag.
        mnuCopy1.Enabled = flg
        mnuCopy2.Enabled = flg
        mnuSort.Enabled = flg
        mnuUpdate.Enabled = flg
        mnuDelete.Enabled = flg
        mnuPrint.Enabled = flg
        mnuDataPrint.Enabled = flg
        mnuPreview.Enabled = flg
        mnuName.Enabled = flg
        mnuSave.Enabled = flg
        mnuSaveZip.Enabled = flg
        mnuExpXml.Enabled = flg
        mnuNameOld.Enabled = flg
        mnuPdf.Enabled = flg
        ' Buttons 1 to 4 are save, print, preview and load, going by the index mapping in
        ' ToolBar1_ButtonClick. Button 0 (open) stays enabled.
        ToolBar1.Buttons.Item(1).Enabled = flg
        ToolBar1.Buttons.Item(2).Enabled = flg
        ToolBar1.Buttons.Item(3).Enabled = flg
        ToolBar1.Buttons.Item(4).Enabled = flg

        ' Only the data list button is disabled. Button 0 (write) stays enabled so that the first
        ' record can be added.
        ToolBar2.Buttons.Item(1).Enabled = flg

        ' The caption is built after cur_name may have been cleared above.
        Me.Text = frm_caption()
    End Sub

    '/* データの表示 */

    Private Sub show_dat()
        ' frm_act is 1 while the controls are filled and is set back to 0 at the end. Load and
        ' mnuWrite bracket their control changes the same way.
        frm_act = 1
        ' Reverses the get_val mapping: box N shows datf(N + 1).
        txtDatf0.Text = float_to_str(datf(0), 0)
        txtDatf1.Text = float_to_str(datf(2), 0)
        txtDatf2.Text = float_to_str(datf(3), 0)
        txtDatf3.Text = float_to_str(datf(4), 0)
        txtDatf4.Text = float_to_str(datf(5), 0)
        txtDatf5.Text = float_to_str(datf(6), 0)
        txtDatf6.Text = float_to_str(datf(7), 0)
        txtDatf7.Text = float_to_str(datf(8), 0)
        txtDatf8.Text = float_to_str(datf(9), 0)
        txtDatf9.Text = float_to_str(datf(10), 0)
        txtDatf10.Text = float_to_str(datf(11), 0)
        txtDatf11.Text = float_to_str(datf(12), 0)
        txtDatf12.Text = float_to_str(datf(13), 0)
        txtDatf13.Text = float_to_str(datf(14), 0)
        txtDatf14.Text = float_to_str(datf(15), 0)
        txtDatf15.Text = float_to_str(datf(16), 0)
        txtDatf16.Text = float_to_str(datf(17), 0)
        txtDatf17.Text = float_to_str(datf(18), 0)
        txtDatf18.Text = float_to_str(datf(19), 0)

        cboFc.Text = float_to_str(datf(20), 0)
        '/* v6.6.0 最新06年版対応 */
        cboGamma.Text = float_to_str(datf(21), 0)

        txtDati0.Value = dati1(0)
        txtDati1.Value = dati1(1)

        ' Setting SelectedIndex outside -1 to 10 on these 11-item lists throws
        ' ArgumentOutOfRangeException, so stored positions must stay in that range.
        cboBar0.SelectedIndex = dati2(1)
        cboBar1.SelectedIndex = dati2(2)
        chkHenshin.Checked = int_to_bool(dati2(3))
        chkXY.Checked = int_to_bool(dati2(5))
        chkHook.Checked = int_to_bool(dati2(6))
        '/* v5.1.2 杭配置による反力計算を追加 */
        chkWeight1.Checked = int_to_bool(dati2(7))
        chkWeight2.Checked = int_to_bool(dati2(8))
        '/* v6.5.0 フーチング引張側面せん断検討用に追加 */
        chkFuchaku.Checked = int_to_bool(dati2(12))
        '/* v6.2.0 杭配置による反力計算を追加 */
        cboXY.SelectedIndex = dati2(9)
        ' Turns the style code back into a list position. Codes 0 to 8 map to the same position,
        ' code 10 maps to position 9, and any other code maps to position 10. For example, code 9
        ' or 11 gives 10. This must stay the inverse of get_base_style.
        If dati2(4) <= 8 Then
            cboPile.SelectedIndex = dati2(4)
        ElseIf dati2(4) = 10 Then
            cboPile.SelectedIndex = 9
        Else
            cboPile.SelectedIndex = 10
        End If
        txtTitle.Text = title
        frm_act = 0
    End Sub

    '/* 計算結果の表示 */

    Private Sub show_res()
        ' flag(35) has 36 entries, 0 to 35, one for each result label.
        Dim flag(35) As Integer
        base_c_dsp(datf, dati2, resf, resi, ls, flag, 35)
        For i As Integer = 0 To 35
            ' Each label takes its text from m_dsp, and a non-zero flag entry turns the label red.
            lblResf(i).Text = m_dsp(i)
            If flag(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next
        ' The headers follow dati2(12), not the live check box, so they match the inputs the shown
        ' results were calculated from.
        If dati2(12) = 0 Then
            LabelTauA1.Text = "τa1"
            LabelTauA2.Text = "τa1"
            LabelFa1.Text = "fa"
            LabelFa2.Text = "fa"
        Else
            LabelTauA1.Text = "τa2"
            LabelTauA2.Text = "τa2"
            LabelFa1.Text = "0.8fa"
            LabelFa2.Text = "0.8fa"
        End If
    End Sub

    '/* データ一覧の表示 */

    Private Sub show_update()
        ' Stores this form's position in cur_left and cur_top before the list form is shown.
        cur_left = Me.Left
        cur_top = Me.Top
        ' While load0 is 0 the list form is shown for the first time. Otherwise it is made visible
        ' again and brought to the front.
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub

    '/* データ一覧を閉じる */

    Private Sub update_stat()
        ' Also hides the list form once the last record is gone, but only if that form has been
        ' loaded.
        set_stat()
        If counter = 0 And load0 <> 0 Then
            '/* v6.0.1 データがなくなれば更新を隠す */
            frmUpdate.Visible = False
        End If
    End Sub

    '/* 画面の初期化 */

    Private Sub pic_clear()
        ' Draws directly onto the control. The next Paint event replaces this white fill.
        Dim grp As Graphics = picShape.CreateGraphics
        grp.Clear(Color.White)
        ' Releases the Graphics object obtained from CreateGraphics.
        grp.Dispose()
    End Sub

    '/* 初期化 */

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim get_str As String = Nothing
        job_id = 12
        mode = 0
        job_name = "杭基礎の設計"
        pr_caption = job_name
        ' ext_def runs before get_ext_name is used for the dialog filters below.
        ext_def()
        ' counter has not been set yet in this method, so the menus take the state of whatever
        ' value it already holds.
        set_stat()
        Me.Left = cur_left
        Me.Top = cur_top

        ' Publishes this form through the shared frmMain reference.
        frmMain = Me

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

        '/* 計算結果のlabelをまとめる  */

        lblResf(0) = lblResf0
        ' Groups the 36 result labels into an array so that other methods can loop over them by
        ' index.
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
        lblResf(28) = lblResf28
        lblResf(29) = lblResf29
        lblResf(30) = lblResf30
        lblResf(31) = lblResf31
        lblResf(32) = lblResf32
        lblResf(33) = lblResf33
        lblResf(34) = lblResf34
        lblResf(35) = lblResf35
        For i = 0 To 35
            lblResf(i).Text = ""
        Next

        ToolTip1.SetToolTip(lblDatf1, "長期軸力")
        ToolTip1.SetToolTip(lblDatf2, "地震時の軸力")
        ToolTip1.SetToolTip(lblDatf3, "X方向の杭間隔")
        ToolTip1.SetToolTip(lblDatf4, "X方向の杭のヘリアキ")
        ToolTip1.SetToolTip(lblDatf5, "Y方向の杭間隔")
        ToolTip1.SetToolTip(lblDatf6, "Y方向の杭のヘリアキ")
        ToolTip1.SetToolTip(lblDatf7, "柱のX方向辺長")
        ToolTip1.SetToolTip(lblDatf8, "柱のY方向辺長")
        ToolTip1.SetToolTip(lblDatf9, "基礎スラブの基端のせい")
        ToolTip1.SetToolTip(lblDatf10, "基礎スラブの先端のせい")
        ToolTip1.SetToolTip(lblDatf11, "コンクリート縁から引張鉄筋重心までの距離")
        ToolTip1.SetToolTip(lblDatf12, "基礎スラブの根入れ長")
        ToolTip1.SetToolTip(lblDatf13, "X方向断面に作用する長期の曲げ")
        ToolTip1.SetToolTip(lblDatf14, "X方向断面に作用する地震時の曲げ")
        ToolTip1.SetToolTip(lblDatf15, "Y方向断面に作用する長期の曲げ")
        ToolTip1.SetToolTip(lblDatf16, "Y方向断面に作用する地震時の曲げ")
        ToolTip1.SetToolTip(lblDatf17, "柱のX方向の偏心距離")
        ToolTip1.SetToolTip(lblDatf18, "柱のY方向の偏心距離")
        ' Both bar lists get the same 11 entries, which gives positions 0 to 10.
        For i = 0 To 10
            cboBar0.Items.Add(bar_d_c(i))
            cboBar1.Items.Add(bar_d_c(i))
        Next

        '/* 06年版 */
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"
        ' Defaults are set inside the frm_act bracket. txtDatf11 is the only box that gets a
        ' non-empty default.
        frm_act = 1
        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = ""
        txtDatf9.Text = ""
        txtDatf10.Text = ""
        txtDatf11.Text = "80"
        txtDatf12.Text = ""
        txtDatf13.Text = ""
        txtDatf14.Text = ""
        txtDatf15.Text = ""
        txtDatf16.Text = ""
        txtDatf17.Text = ""
        txtDatf18.Text = ""

        ' Default pile style list position 1 and both bar lists at position 1.
        cboPile.SelectedIndex = 1
        cboBar0.SelectedIndex = 1
        cboBar1.SelectedIndex = 1

        cboXY.SelectedIndex = 0
        chkHenshin.Checked = True
        ' With chkXY checked, the set_ctr call below disables cboBar1.
        chkXY.Checked = True
        picDirX1.Image = ImageList3.Images.Item(0)
        picDirY1.Image = ImageList3.Images.Item(1)
        radPic0.Checked = True
        ' Runs after all defaults are set, so the enabled states match them.
        set_ctr()

        frm_act = 0
        get_kei_mat(kei_mat)

        ' An XML file named on the command line is imported first. Otherwise get_command_line is
        ' asked to open a data file. The list form opens only on success.
        If get_command_line_xml(get_str) Then
            ' base_c_200 takes no file name argument, so XmlFileName must be set before the call.
            XmlFileName = get_str
            i = base_c_200(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
            If i > 0 Then
                ' A positive return becomes the record count, and the data is left unnamed, so the
                ' first save asks for a name.
                counter = i
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        Else
            If get_command_line() Then show_update()
        End If
    End Sub

    Private Sub frmMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each time the window is activated, mode returns to 0 and the menus and caption are
        ' refreshed from counter. This picks up changes made while another window was active.
        mode = 0
        update_stat()
    End Sub

    Private Sub frmMain_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        put_win_pos(Me.Left, Me.Top, 0, 0)
        ' The list form is disposed together with this window.
        frmUpdate.Dispose()
    End Sub

    Private Sub frmMain_Closing(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Dim w As Integer

        ' A positive t_count means unsaved edits. An answer of 0 tries to save and cancels closing
        ' if the data is still unnamed, for example when Save As was cancelled. An answer of -1
        ' cancels closing. Any other answer closes without saving.
        If t_count > 0 Then
            w = inf_100(9)
            If w = 0 Then
                mnuSave_Click(sender, e)
                If cur_name = "" Then e.Cancel = True
            ElseIf w = -1 Then
                e.Cancel = True
            End If
        End If
    End Sub

    '/* 新規作成 */

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        Dim get_str As Integer

        ' An answer of 0 aborts. Any other answer discards the edits and empties the record set.
        If t_count > 0 Then
            get_str = inf_100(10)
            If get_str = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        current = 0
        update_stat()
    End Sub

    '/* 開く */

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Dim get_str As Integer

        ' Same check as mnuNew: an answer of 0 leaves the current data in place.
        If t_count > 0 Then
            get_str = inf_100(10)
            If get_str = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
            get_str = read_data(OpenFileDialog1.FileName, 0)
            ' Path, name and folder are updated only when read_data returns a positive count.
            If get_str > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    '/* 名前を付けて保存 */

    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNameOld.Click, mnuName.Click
        Dim get_str, flag As Integer

        flag = 0
        ' The save format is chosen by comparing the clicked menu item's caption with the
        ' old-format caption. That caption text and this literal must stay identical.
        If sender.text = "旧版の形式で保存(&L)..." Then flag = 1

        SaveFileDialog1.InitialDirectory = cur_dir

        If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then

            ' For the old format, the write is bracketed by base_c_old_file(1) and
            ' base_c_old_file(2).
            If flag = 1 Then base_c_old_file(1)

            write_data(SaveFileDialog1.FileName, flag, 2)

            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            If flag = 1 Then base_c_old_file(2)
            Me.Text = frm_caption()
        End If
    End Sub

    '/*上書き保存 */

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        ' Unnamed data goes through Save As instead.
        If cur_name = "" Then
            mnuName_Click(sender, e)
            Exit Sub
        End If
        ' For an archive path, the data is written to FilTmp first and then placed into the
        ' archive at cur_path.
        If QueryZip(cur_path) = False Then
            write_data(cur_path, 0, 2)
        Else
            write_data(FilTmp, 0, 2)
            Dim work As New frmWriteZip
            work.OverwriteZipFile(cur_path, cur_name)
            work.Dispose()
        End If
    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        Dim w As Integer
        If t_count > 0 Then
            w = inf_100(10)
            If w = 0 Then Exit Sub
        End If
        Dim work As New frmReadZip
        work.OpenZipFile()
        ' A positive nStat means the archive step succeeded. FilTmp is then read and afterwards
        ' deleted, whether or not the read succeeded.
        If work.nStat > 0 Then
            w = read_data(FilTmp, 0)
            If w > 0 Then
                ' cur_path is the archive, while cur_name comes from the file name inside it.
                cur_path = work.strZip
                cur_name = Path.GetFileNameWithoutExtension(work.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
            File.Delete(FilTmp)
        End If
        work.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        ' FilTmp is written before the archive dialog, so it holds the current records when
        ' SaveZipFile runs.
        write_data(FilTmp, 0, 2)
        Dim work As New frmWriteZip
        work.SaveZipFile()
        If work.nStat > 0 Then
            cur_path = work.strZip
            cur_name = Path.GetFileNameWithoutExtension(work.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        work.Dispose()
    End Sub

    '/* XML出力 */

    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        Dim w As Integer

        ' Export needs at least one record. Otherwise the error is reported and nothing is
        ' written.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        w = load_exp_xml()
        If w > 0 Then base_c_190(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
    End Sub

    '/* XML読込み */

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim get_str As Integer

        If t_count > 0 Then
            get_str = inf_100(10)
            If get_str = 0 Then Exit Sub
        End If

        ' The dialog starts in the folder of the last XML file used.
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        If (OpenFileDialog2.ShowDialog() = DialogResult.OK) Then

            XmlFileName = OpenFileDialog2.FileName
            ' As at start-up, the import reads the file named by XmlFileName and replaces counter
            ' with the imported count.
            get_str = base_c_200(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
            If get_str > 0 Then
                counter = get_str
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    '/* PDF出力 */

    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click

        ' Trial mode blocks PDF output with an error.
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        If (SaveFileDialog2.ShowDialog() = DialogResult.OK) Then
            ' base_c_pdf takes no arguments, so the target path is passed through PdfFileName,
            ' which must be set first.
            PdfFileName = SaveFileDialog2.FileName
            base_c_pdf()
        End If
    End Sub

    '/* 印刷 */

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        ' A fresh PrinterSettings object is used each time, so printer choices are not carried
        ' over from the last print.
        PrintDialog1.PrinterSettings = New Printing.PrinterSettings

        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' Both print counters restart at 1 for every run.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    '/* 印刷プレビュー */

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim work As New frmPreview

        ' Same counter reset as mnuPrint. Choosing OK in the preview calls mnuPrint_Click, which
        ' resets them again and shows the print dialog.
        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.DocumentName = cur_name

        work.PrintPreviewControl1.Document = PrintDocument1
        If work.ShowDialog() = DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        work.Dispose()
    End Sub

    '/* 一部印刷 */

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        Dim w As Integer

        ' job_flg is set to -1 before the selection dialog. Afterwards, 1 means print directly and
        ' any other value means preview.
        job_flg = -1
        w = load_print_data()
        If w > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        ' pr_some_data is reset on every path, so a later full print is not limited to the
        ' selected part.
        pr_some_data = 0
    End Sub

    '/* プリンタセット */

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    '/* 終了 */

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    '/* データの読込み */

    Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
        Dim get_cnt As Integer

        ' Loads the last record, number counter, back into the controls.
        get_cnt = do_read(counter)
        If get_cnt > 0 Then
            Call show_dat()
            ' Runs after show_dat because the enable rules read the restored check boxes and pile
            ' style.
            Call set_ctr()
        End If
    End Sub

    '/* データの読込み(一覧から) */

    Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
        Dim get_cnt As Integer

        job_flg = -1
        If load_title() > 0 Then
            ' After load_title succeeds, job_flg holds the number of the chosen record.
            get_cnt = do_read(job_flg)
            If get_cnt > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
    End Sub

    '/* データの削除 */

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Dim get_cnt As Integer

        job_flg = -1
        get_cnt = load_delete()
        If get_cnt > 0 Then
            ' After a delete, job_flg holds the new record count.
            counter = job_flg
            set_stat()
        End If
    End Sub

    '/* データの並び替え */

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        Dim get_cnt As Integer

        job_flg = -1
        get_cnt = load_sort()
        If get_cnt > 0 Then
            set_stat()
        End If
    End Sub

    '/* データ一覧 */

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub


    '/* 計算の実行 */

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        Dim get_cnt As Integer
        ' The result of do_calc is not used here.
        get_cnt = do_calc()
    End Sub

    '/* データの書込み */

    Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
        Dim put_cnt As Integer

        ' Reads the controls first, then appends them as record counter + 1.
        get_val()
        put_cnt = do_write(counter + 1)

        If put_cnt > 0 Then
            ' Only the listed boxes are blanked. Every other box keeps its text for the next
            ' record, while all 22 datf entries are zeroed.
            counter += 1
            title = ""
            txtDatf1.Text = ""
            txtDatf2.Text = ""
            txtDatf9.Text = ""
            txtDatf10.Text = ""
            txtDatf13.Text = ""
            txtDatf14.Text = ""
            txtDatf15.Text = ""
            txtDatf16.Text = ""

            txtDatf17.Text = ""
            txtDatf18.Text = ""
            txtDati0.Value = 0
            txtDati1.Value = 0

            For i As Integer = 0 To 21
                datf(i) = 0.0
            Next
            For i As Integer = 0 To 35
                lblResf(i).Text = ""
            Next
            txtTitle.Text = title
            ' The write counts as an unsaved edit, which the close and new prompts check.
            t_count += 1
            update_stat()
            ' Switches back to the explanation view inside the frm_act bracket and repaints it,
            ' because datf has just been zeroed.
            If pic_flag = 1 Then
                frm_act = 1
                pic_flag = 0
                radPic0.Checked = True
                frm_act = 0
                pic_clear()
                picShape.Refresh()
            End If
        End If
    End Sub

    '/* 鉄筋、鋼材選択 */

    '/* 06年版 */
    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    '/* ヘルプ */

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' Help is opened only when a help file name is set.
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    '/* ツールバーの処理 */

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        '/* 023 --------------------------------------------------------------- */
        '/* EVENT: ToolBar1_ButtonClick()
        '   機能 :  「データ処理ツールバー」のクリックイベント処理 */
        '/* -------------------------------------------------------------------- */

        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            ' Button positions map to menu handlers. This mapping must match the buttons disabled
            ' in set_stat.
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

    '/* 計算処理ツールバー */

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

        '/* 040 --------------------------------------------------------------- */
        '/* EVENT: ToolBar2_ButtonClick()
        '   機能 :  「計算処理ツールバー」のクリックイベント処理 */
        '/* -------------------------------------------------------------------- */

        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            ' Button 0 writes a record and button 1 opens the data list.
            Case 0
                mnuWrite_Click(sender, e)
            Case 1
                mnuUpdate_Click(sender, e)
        End Select
        '/* 040 End */
    End Sub

    '/* 計算の実行 */

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        ' The button runs the same path as the Calculate menu.
        mnuCalc_Click(sender, e)
    End Sub

    '/* 材料リンク */

    Private Sub LinkBarMat_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        ' Passes kei_mat to load_mat1.
        load_mat1(kei_mat)
    End Sub

    '/* 杭の形状 */

    Private Sub picShape_Paint(ByVal sender As System.Object, ByVal e As PaintEventArgs) Handles picShape.Paint
        Dim grp As Graphics
        ' With pic_flag 0, only the style code is drawn. Otherwise the shape is drawn from datf,
        ' which holds the values from the last get_val, read or zeroing, not necessarily the
        ' current box text.
        If pic_flag = 0 Then
            grp = e.Graphics
            base_c_draw_exp(grp, get_base_style(cboPile.SelectedIndex))
        Else
            grp = e.Graphics
            base_c_draw_shape(grp, datf, get_base_style(cboPile.SelectedIndex))
        End If
    End Sub

End Class
