' Edits a numbered list of deck calculation cases one case at a time. get_val copies the input
' controls into the shared datf, dati and title, and show_dat copies them back. do_write and
' do_read store and fetch case n through deck_170 and deck_ref, and show_res shows the results.
' current (1-based) and counter track the shown case and the case count. frm_act = 1 makes the
' selection handlers return at once while code changes controls. The navigation handlers write the
' shown case before reading another and move current only after a successful read.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Partial Public Class frmDeck0
    Inherits System.Windows.Forms.Form

#Region "宣言"
#End Region

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

#Region "計算．入出力"
    ''' <summary>
    ''' Reads the controls and stores them as the current case. Only when that write returns more
    ''' than zero does it refresh the result labels, add one to t_count and return 1; otherwise it
    ''' returns 0. mnuNew, mnuOpen, mnuOpenZip and mnuImpXML check t_count before asking
    ''' inf_100(10), and only mnuNew resets it. Print, preview and PDF output call this first so the
    ''' output matches the screen.
    ''' </summary>
    Private Function do_calc() As Integer
        Dim cur As Integer

        get_val()
        cur = current

        If do_write(cur) > 0 Then
            show_res()
            t_count += 1
            do_calc = 1
        Else
            do_calc = 0
        End If
    End Function

    Private Function do_read(ByVal n As Integer) As Integer
        ' Loads case n into the shared datf, dati, resf and title. Callers treat a result above
        ' zero as success and leave current unchanged otherwise.
        do_read = deck_ref(datf, dati, resf, title, n)
    End Function

    Private Function do_write(ByVal n As Integer) As Integer
        ' Stores the shared arrays as case n, with the last argument fixed at 0. Callers check for
        ' a result above zero before moving to another case.
        do_write = deck_170(datf, dati, resf, title, n, 0)
    End Function
#End Region

#Region "値の取得．表示"
    ''' <summary>
    ''' nStat selects where the title comes from. Every other value in datf and dati is read from
    ''' its control on each call, so any calculation or write sees exactly what is on screen.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        Dim i As Integer

        dati(0) = cboDati0.SelectedIndex
        dati(1) = cboDati1.SelectedIndex
        ' Text boxes 0 to 10 map one to one onto datf(0) to datf(10).
        For i = 0 To 10
            datf(i) = str_to_float(txtDatf(i).Text)
        Next
        ' Boxes 11 to 15 shift up by two because datf(11) and datf(12) are filled from txtFc and
        ' txtGamma below. For example, txtDatf(11) goes to datf(13) and txtDatf(15) to datf(17).
        ' show_dat uses the same mapping in reverse, so change both together.
        For i = 11 To 15
            datf(i + 2) = str_to_float(txtDatf(i).Text)
        Next
        dati(2) = txtDati.Value
        dati(3) = cboBar.SelectedIndex
        dati(4) = cboFt.SelectedIndex
        dati(5) = cboBarMat.SelectedIndex
        datf(11) = str_to_float(txtFc.Text)
        datf(12) = str_to_float(txtGamma.Text)

        ' nStat = 0 takes the title from the combo text. Any other value uses cur_title, the title
        ' of the case shown (or the text captured before the drop-down opened).
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        ' frm_act = 1 keeps cboTitle_SelectedIndexChanged from saving and navigating while the
        ' item is replaced. Replacing item current - 1 keeps the drop-down in step with the edited
        ' title. When current is 0 or past the item count, the index is out of range and the
        ' exception is caught, leaving the list as it was.
        frm_act = 1
        Try
            cboTitle.Items.Item(current - 1) = title
        Catch ex As Exception
        End Try
        frm_act = 0
    End Sub

    ''' <summary>
    ''' The seven controls below are enabled only when cboDati0 has index 1 selected. Any other
    ''' index, including -1 for no selection, disables them. Callers run this after show_dat because
    ''' frm_act blocks cboDati0's own handler during loading.
    ''' </summary>
    Private Sub set_ctr()
        Dim bEnable As Boolean

        If cboDati0.SelectedIndex = 1 Then
            bEnable = True
        Else
            bEnable = False
        End If

        LabelRD.Enabled = bEnable
        txtDatf15.Enabled = bEnable
        LabelBar.Enabled = bEnable
        txtDati.Enabled = bEnable
        cboBar.Enabled = bEnable
        LabelBarMat.Enabled = bEnable
        cboBarMat.Enabled = bEnable

    End Sub

    Private Sub set_stat()
        ' Shows the position as "current / counter", for example "3 / 5".
        lblCount.Text = current & " / " & counter
        ' Both directions are re-enabled first, then each end is checked on its own. With a single
        ' case, current = counter = 1, so previous and next are both disabled.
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
    ''' Saves the shown case, then reads the one before it. A failed write or read leaves the form
    ''' on the same case with its inputs untouched. The decrement comes only after the read
    ''' succeeds, and set_stat must run after it because it reads current for the label and buttons.
    ''' Nothing here stops current - 1 reaching 0; only the controls disabled by set_stat at case 1
    ''' do.
    ''' </summary>
    Private Sub show_before()
        get_val()
        If do_write(current) > 0 Then
            If do_read(current - 1) > 0 Then
                show_dat()
                set_ctr()
                show_res()
                current -= 1
                set_stat()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of show_before: the shown case is written, then case current + 1 is read, and current
    ''' and the status change only on success. The end of the list is guarded by set_stat disabling
    ''' next at current = counter.
    ''' </summary>
    Private Sub show_next()
        get_val()
        If do_write(current) > 0 Then
            If do_read(current + 1) > 0 Then
                show_dat()
                set_ctr()
                show_res()
                current += 1
                set_stat()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reverse of get_val. frm_act = 1 while setting cboDati0 and cboTitle stops their change
    ''' handlers from firing, so callers must run set_ctr themselves.
    ''' </summary>
    Private Sub show_dat()
        Dim i As Integer

        frm_act = 1
        cboDati0.SelectedIndex = dati(0)
        cboDati1.SelectedIndex = dati(1)
        For i = 0 To 10
            txtDatf(i).Text = float_to_str(datf(i), 0)
        Next
        For i = 11 To 15
            txtDatf(i).Text = float_to_str(datf(i + 2), 0)
        Next
        txtDati.Value = dati(2)
        cboBar.SelectedIndex = dati(3)
        cboFt.SelectedIndex = dati(4)
        cboBarMat.SelectedIndex = dati(5)
        txtFc.Text = float_to_str(datf(11), 0)
        txtGamma.Text = float_to_str(datf(12), 0)
        cboTitle.Text = title
        ' Resetting cur_title to the loaded title lets a later get_val(1) save this case under its
        ' own name.
        cur_title = title
        frm_act = 0
    End Sub

    ''' <summary>
    ''' deck_dsp fills the eight status flags from the current arrays. The 7 passed matches the
    ''' upper bound of stat and of the loop. Label text comes from m_dsp. A zero flag shows black
    ''' and any other value shows red.
    ''' </summary>
    Private Sub show_res()
        Dim i, stat(7) As Integer

        deck_dsp(datf, dati, resf, stat, 7)
        For i = 0 To 7
            lblResf(i).Text = m_dsp(i)
            If stat(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the title list from the work file FilWrk. For each of the counter records,
    ''' title_fil fills s from file number 1 at offset (i - 1) * datsize + 1, so record 1 starts at
    ''' byte 1 and record 3 at 2 * datsize + 1. File number 1 is opened and closed here, so it must
    ''' be free when this runs. The typed text is saved before clearing and put back afterwards, and
    ''' frm_act blocks the selection handler throughout.
    ''' </summary>
    Private Sub title_set()
        Dim s As String
        Dim cmb_txt As String
        Dim i As Integer
        frm_act = 1
        cmb_txt = cboTitle.Text
        cboTitle.Items.Clear()
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            title_fil(s, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(s)
        Next i
        FileClose(1)
        cboTitle.Text = cmb_txt
        frm_act = 0
    End Sub

    ''' <summary>
    ''' Lists one row per deck_size row from 0 to deck_count - 1, using its first five columns.
    ''' Columns 2 and 3 are added in swapped order, so the list's third column shows deck_size(i, 3)
    ''' and its fourth shows deck_size(i, 2). With deck_count 0 the list is left empty.
    ''' </summary>
    Private Sub update_deck_list()
        Dim i, j As Integer
        Dim lstitem As ListViewItem
        Dim txt(4) As String

        lvDeckList.Items.Clear()
        For i = 0 To deck_count - 1
            For j = 0 To 4
                txt(j) = float_to_str(deck_size(i, j), 0)
            Next
            lstitem = New ListViewItem(txt(0))
            lstitem.SubItems.Add(txt(1))
            lstitem.SubItems.Add(txt(3))
            lstitem.SubItems.Add(txt(2))
            lstitem.SubItems.Add(txt(4))
            lvDeckList.Items.AddRange(New ListViewItem() {lstitem})
        Next
    End Sub
#End Region

#Region "イベント"
    ''' <summary>
    ''' Sets the caption, positions the form 30 pixels below cur_top, and sets the dialog filters.
    ''' It then fills the control arrays lblResf and txtDatf from the designer controls and blanks
    ''' them. Those arrays must be filled before get_val, show_dat or show_res run. No case is read
    ''' here; Activated does that.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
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
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1
        Me.ShowInTaskbar = bTaskBar

        lblResf(0) = lblResf0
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

        txtDatf(0) = txtDatf0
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

        picEx.Image = ImageList3.Images.Item(0)

        ToolTip1.SetToolTip(LabelA, "デッキプレートの断面積")
        ToolTip1.SetToolTip(LabelI, "デッキプレートの断面二次モーメント")
        ToolTip1.SetToolTip(LabelZe1, _
            "デッキプレートの正曲げに対する有効断面係数")
        ToolTip1.SetToolTip(LabelZe2, _
            "デッキプレートの負曲げに対する有効断面係数")
        ToolTip1.SetToolTip(LabelY, _
            "デッキプレートの上端から重心位置までの距離")
        ToolTip1.SetToolTip(LabelS, _
            "デッキプレート上のコンクリートの厚さ")
        ToolTip1.SetToolTip(LabelRD, _
            "コンクリート上面から鉄筋重心位置まてせの距離")

        mnuNext.Text = "次のデータを表示(&F)"
        ' The Next menu's caption and Ctrl+F shortcut are set here in code.
        mnuNext.Shortcut = Shortcut.CtrlF

    End Sub

    ''' <summary>
    ''' mode works as a latch. Once set to 1, later activations return at once until other code
    ''' changes it. On the first pass, current = 0 means no case is shown yet, so the last case is
    ''' read. If that read fails, Close is called, which the Closing handler turns into hiding, and
    ''' the refresh below still runs.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Me.Activated

        If mode = 1 Then Exit Sub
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

        set_stat()
        title_set()
        update_deck_list()

    End Sub

    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As _
        System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Cancelling and hiding keeps this form instance, with current and counter, alive so it
        ' can be shown again. mnuEnd ends the program by closing frmMain instead.
        e.Cancel = True
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' A zero from inf_100(10) aborts while t_count is above zero. Otherwise it clears the case
    ''' count, position and file name and hides the form. Setting current to 0 puts the form in the
    ''' state Activated checks for on its next run.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As _
        System.EventArgs) Handles mnuNew.Click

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

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As _
        System.EventArgs) Handles mnuOpen.Click

        Dim strFile As String

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir

        If OpenFileDialog1.ShowDialog() = _
            Windows.Forms.DialogResult.OK Then

            strFile = OpenFileDialog1.FileName
            ' Only a positive read_data result updates the path, name, directory, recent-file list
            ' and captions. current is set to counter after read_data, so the last case is the one
            ' displayed.
            If read_data(strFile, 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                Call put_recent_file()
                Me.Text = frm_caption()
                Deck.frmMain.Text = job_name & "（追加） - " & cur_name
                Call title_set()
                current = counter
                If do_read(current) = 0 Then Exit Sub
                show_dat()
                set_ctr()
                show_res()
                set_stat()
            End If
        End If

    End Sub

    Private Sub mnuName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    mnuName.Click, mnuNameOld.Click

        ' This local mode shadows the mode that Activated uses as a latch, so saving never changes
        ' that latch. Mode 1 goes to write_data only when the sender's text matches the caption
        ' below exactly.
        Dim mode As Integer

        mode = 0
        If sender.text = "旧版の形式で保存(&L)..." Then mode = 1
        ' The shown case is written before the dialog opens so the saved file includes on-screen
        ' edits.
        get_val()
        do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            write_data(SaveFileDialog1.FileName, mode, 0)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = frm_caption()
        End If

    End Sub

    Private Sub mnuPdf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' In trial mode err_100(99, 1) is shown and nothing is written. The dialog starts in the
        ' folder of the last PDF, and do_calc runs before deck_pdf so the results match the
        ' inputs.
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        If SaveFileDialog2.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            do_calc()
            deck_pdf()
        End If
    End Sub


    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        ' With no file name yet, this behaves as Save As.
        If cur_name = "" Then
            mnuName_Click(sender, e)
            Exit Sub
        End If

        get_val()
        do_write(current)
        ' If QueryZip reports cur_path as an archive, the data goes to FilTmp and frmWriteZip
        ' overwrites the archive with it. Otherwise the data is written straight to cur_path.
        If QueryZip(cur_path) = False Then
            write_data(cur_path, 0, 0)
        Else
            write_data(FilTmp, 0, 0)
            Dim f As New frmWriteZip
            f.OverwriteZipFile(cur_path, cur_name)
            f.Dispose()
        End If

    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        ' After f.OpenZipFile reports nStat above zero, the data is read from FilTmp. cur_path
        ' becomes the archive and cur_name comes from f.strFile. FilTmp is deleted whether or not
        ' read_data succeeds.
        Dim f As New frmReadZip

        f.OpenZipFile()
        If f.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                cur_path = f.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(f.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                Call put_recent_file()
                Me.Text = frm_caption()
                Deck.frmMain.Text = job_name & "（追加） - " & cur_name
                Call title_set()
                current = counter
                If do_read(current) <> 0 Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If

            System.IO.File.Delete(FilTmp)
        End If
        f.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        ' The shown case is written, then the whole data set goes to FilTmp before frmWriteZip
        ' packs it. Path and name change only when nStat is above zero.
        get_val()
        do_write(current)
        write_data(FilTmp, 0, 0)

        Dim f As New frmWriteZip
        f.SaveZipFile()
        If f.nStat > 0 Then
            cur_path = f.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(f.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = frm_caption()
        End If
        f.Dispose()
    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' With no cases err_100(12, 0) is shown. Otherwise deck_190 runs only when load_exp_xml
        ' returns more than zero.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If

        If load_exp_xml() > 0 Then deck_190(datf, dati, resf, title)

    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim buf As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        If OpenFileDialog2.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' A cancelled dialog leaves buf at 0, which skips the update below. On success buf
            ' becomes the new case count. cur_name is cleared, so the next plain Save goes through
            ' Save As.
            buf = deck_200(datf, dati, resf, title)
        Else
            buf = 0
        End If

        If buf > 0 Then
            counter = buf
            cur_name = ""
            Me.Text = frm_caption()
            title_set()
            current = counter
            If do_read(current) = 0 Then Exit Sub
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        End If

    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        ' Each print starts from fresh PrinterSettings. Resetting pr_page_count and pr_data_count
        ' to 1 makes PrintPage call pr_init on the first page.
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        PrintDialog1.PrinterSettings = New PrinterSettings
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            do_calc()
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        ' The counters are reset before the preview control renders through PrintPage. OK in the
        ' preview calls mnuPrint_Click, which resets them again before real printing.
        Dim f As New frmPreview

        do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        f.PrintPreviewControl1.Document = PrintDocument1

        If f.ShowDialog = System.Windows.Forms.DialogResult.OK Then _
        mnuPrint_Click(sender, e)
        f.Dispose()

    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg = -1 is set before load_print_data, which sets it to choose the output: 1 prints
        ' and any other value previews. pr_some_data is 1 only while that output runs.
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

    Private Sub mnuPrnset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Deck.frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        ' Reloads the stored copy of the current case, dropping unsaved on-screen edits. A read
        ' result of zero or less leaves the screen as it is.
        If do_read(current) <= 0 Then Exit Sub
        show_dat()
        set_ctr()
        show_res()
    End Sub

    Private Sub mnuErase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        ' Erasing the only case asks inf_100(3) and, on 1, empties the list and closes, which
        ' hides the form. Otherwise inf_100(6) must return 1 and delete_data must succeed. current
        ' is kept unless it now exceeds counter; for example, erasing case 5 of 5 leaves counter 4
        ' and current 4.
        If counter = 1 Then
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
        Else
            If inf_100(6) = 1 Then
                If delete_data(current) <= 0 Then Exit Sub
                counter -= 1
                If current > counter Then
                    current = counter
                End If

                mnuReturn_Click(sender, e)

                set_stat()
                title_set()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        ' job_flg starts at -1 and carries the new case count back from load_delete. The last
        ' remaining case is then shown.
        job_flg = -1
        If load_delete() > 0 Then
            counter = job_flg
            current = counter
            If do_read(current) <= 0 Then Exit Sub
            show_dat()
            show_res()
            set_ctr()
            set_stat()
            title_set()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        ' After a successful sort the last case is shown and the title list is rebuilt in the new
        ' order.
        If load_sort() > 0 Then
            current = counter
            If do_read(current) <= 0 Then Exit Sub
            show_dat()
            show_res()
            set_ctr()
            set_stat()
            title_set()
        End If
    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        Deck.frmMain.Activate()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then _
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then _
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles _
        ToolBar1.ButtonClick

        ' Dispatches by the clicked button's position: open, save, print, preview.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                mnuOpen_Click(sender, e)
            Case 1
                mnuSave_Click(sender, e)
            Case 2
                mnuPrint_Click(sender, e)
            Case 3
                mnuPreview_Click(sender, e)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles _
        ToolBar2.ButtonClick

        ' Position 0 activates the main form; positions 1 and 2 step back and forward. set_stat
        ' enables and disables positions 1 and 2.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuAdd_Click(sender, e)
            Case 1
                mnuBefore_Click(sender, e)
            Case 2
                mnuNext_Click(sender, e)
        End Select
    End Sub

    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        ' Records the title before the list opens so get_val(1) can save the case being left under
        ' its unedited-by-selection name.
        cur_title = cboTitle.Text
    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        cboTitle.MouseWheel

        ' Turning the mouse wheel over the title list does not navigate; it shows err_100(98, 0).
        err_100(98, 0)

    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        If frm_act = 1 Then Exit Sub
        ' By now cboTitle.Text already shows the newly picked item, so the title kept in cur_title
        ' is used to save the case being left.
        get_val(1)
        Dim nCur As Integer

        ' If the shown case cannot be stored, the old item is reselected with frm_act = 1 so this
        ' handler does not run again.
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        ' List items are 0-based and cases 1-based; picking the third item reads case 3.
        nCur = cboTitle.SelectedIndex + 1
        If do_read(nCur) > 0 Then
            current = nCur
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        Else
            cboTitle.SelectedIndex = current - 1
        End If
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    Private Sub LinkSelect_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkSelect.LinkClicked
        Dim sel_no As Integer
        Dim i As Integer

        ' sel_no stays -1 when no row is selected, which triggers the message below. Otherwise the
        ' first selected row is used.
        sel_no = -1
        For i = 0 To lvDeckList.Items.Count - 1
            If lvDeckList.Items.Item(i).Selected Then
                sel_no = i
                Exit For
            End If
        Next
        If sel_no = -1 Then
            err_200("リストを選択してください", 0)
            Exit Sub
        End If

        ' Columns 0 to 9 of the chosen deck_size row fill text boxes 0 to 9 on screen only. They
        ' are stored with the case at the next write.
        For i = 0 To 9
            txtDatf(i).Text = float_to_str(deck_size(sel_no, i), 0)
        Next
    End Sub

    Private Sub LinkRegist_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRegist.LinkClicked
        ' The list is rebuilt only when load_deck2 returns more than zero.
        If load_deck2() <= 0 Then Exit Sub
        Call update_deck_list()
    End Sub

    Private Sub cboDati0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDati0.SelectedIndexChanged
        ' Skipped while code is loading controls. show_dat's callers run set_ctr after loading.
        If frm_act <> 0 Then Exit Sub
        set_ctr()
    End Sub

    Private Sub LinkShape_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShape.LinkClicked
        ' get_val runs first so the check uses the on-screen values. The shape is drawn only when
        ' datf(0) to datf(3) are each at least 0.001.
        get_val()
        If datf(0) < 0.001 Or datf(1) < 0.001 Or _
             datf(2) < 0.001 Or datf(3) < 0.001 Then
            err_200("データに誤りがあるため描画できません", 0)
        Else
            load_deck1(datf, dati)
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _
        PrintDocument1.PrintPage

        ' Both counters are zero once a job has ended, so any further page events do nothing.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        ' Page 1 sets up pr_init with the page size. A zero pr_xn or pr_yn after that ends the job
        ' before anything is drawn.
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' deck_180 draws one page and returns the data counter. Zero ends the job; any other value
        ' asks for another page and adds one to pr_page_count and max_page.
        pr_data_count = deck_180(e.Graphics)

        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count += 1
            max_page += 1
            e.HasMorePages = True
        End If
    End Sub

#End Region

End Class
