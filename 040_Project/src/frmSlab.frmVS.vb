' Drives a slab-editing window over numbered records kept in shared arrays (datf, opt, bar_pla,
' resf, title, bound), where counter is the record count and current is the 1-based record on
' screen. Form input reaches the arrays through get_val and is stored with do_write; a record is
' shown through show_dat, set_ctr, show_res and set_stat. Stepping to the previous, next or
' title-picked record writes the current one first and reads the target only if that write
' succeeds. frm_act is raised around code-driven combo changes so their change handlers skip.
' Closing only hides the form, so its controls and the shared state outlive each showing.
Partial Public Class frmSlab0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the form into the shared arrays, stores them as record current and redraws the
    ''' results on success. Each success adds one to t_count, which the new, open, zip-open and
    ''' import commands read as unsaved work. Returns 1 on success and 0 otherwise.
    ''' </summary>
    Private Function do_calc() As Integer
        Dim i4 As Integer
        get_val()
        i4 = do_write(current)
        If i4 > 0 Then
            show_res()
            t_count = t_count + 1
            Return 1
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Loads record n into the same shared arrays that do_write stores from. Callers treat a
    ''' positive result as success; the open, zip-open and import handlers test only for nonzero.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        Return slab_ref(datf, resf, bar_pla, opt, title, kei_mat, bound, n)
    End Function

    ''' <summary>
    ''' Stores the shared arrays as record n. Nearly every navigation and save path calls get_val
    ''' just before this, so the stored record matches what is on screen.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        Return slab_170(datf, resf, bar_pla, opt, title, kei_mat, bound, n, 0)
    End Function

    ''' <summary>
    ''' The text boxes do not map to datf in order: txtDatf2 and txtDatf3 go to datf(5) and datf(6),
    ''' txtDatf4 to datf(2), txtDatf5 to datf(4) and txtDatf6 to datf(7). show_dat must mirror this
    ''' mapping exactly, or values move between fields on each save and reload.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        With Me
            datf(0) = str_to_float(txtDatf0.Text)
            datf(1) = str_to_float(txtDatf1.Text)
            datf(5) = str_to_float(txtDatf2.Text)
            datf(6) = str_to_float(txtDatf3.Text)
            datf(2) = str_to_float(txtDatf4.Text)
            datf(4) = str_to_float(txtDatf5.Text)
            datf(7) = str_to_float(txtDatf6.Text)
            opt(15) = str_to_int(txtDatf7.Text, 0)
            bound = .cboBound.SelectedIndex
            ' Combo index 3 is stored as opt(13) = 0 and the other indexes as index + 1, so index
            ' 0 gives 1 and index 2 gives 3. show_dat turns 0 back into index 3.
            If .cboChuo.SelectedIndex = 3 Then
                opt(13) = 0
            Else
                opt(13) = .cboChuo.SelectedIndex + 1
            End If
            ' The combo index is stored one-based, so index 0 becomes opt(12) = 1. show_dat
            ' subtracts the 1 again.
            opt(12) = .cboTanbu.SelectedIndex + 1
            opt(14) = .cboLoad.SelectedIndex
            datf(8) = str_to_float(.cboFc.Text)
            datf(11) = str_to_float(.cboGamma.Text)
            ' With the default nStat = 0 the visible combo text becomes the title, and cur_title
            ' is updated to match.
            If nStat = 0 Then
                title = .cboTitle.Text
                cur_title = title
            Else
                ' With nStat = 1 the combo text already shows the newly picked title. cur_title,
                ' which follows the shown case, is the title of the case being left.
                title = cur_title
            End If
            ' Renaming an item of cboTitle can raise its SelectedIndexChanged event, so frm_act is
            ' held at 1 to make that handler return at once.
            frm_act = 1
            Try
                ' Writes the title back into the list entry for the current record, so the
                ' drop-down stays in step with edits. An index that the list does not yet have is
                ' ignored by the empty Catch.
                .cboTitle.Items(current - 1) = title
            Catch ex As Exception
            End Try
            frm_act = 0
        End With
    End Sub

    ''' <summary>
    ''' Enables fields according to the support type in cboBound. txtDatf5 (datf(4)) is used only
    ''' when the index is 2. txtDatf1 (datf(1)) is blanked and locked when the index is 2 or 3. Text
    ''' is cleared when a field is disabled, so the next get_val reads the empty box.
    ''' </summary>
    Private Sub set_ctr()
        Dim i2 As Integer
        i2 = cboBound.SelectedIndex
        If (i2 = 2) Then
            Me.lblDatf5.Enabled = True
            Me.txtDatf5.Enabled = True
        Else
            Me.lblDatf5.Enabled = False
            Me.txtDatf5.Text = ""
            Me.txtDatf5.Enabled = False
        End If
        Select Case cboBound.SelectedIndex
            Case 2, 3
                lblDatf1.Enabled = False
                txtDatf1.Text = ""
                txtDatf1.Enabled = False
            Case Else
                lblDatf1.Enabled = True
                txtDatf1.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Refreshes the "current / counter" label, the previous/next toolbar buttons and menus, and
    ''' the caption. The navigation code does not check bounds itself. Disabling previous at record
    ''' 1 and next at record counter is what keeps it in range, so this must run after every change
    ''' to current or counter.
    ''' </summary>
    Private Sub set_stat()
        lblCount.Text = CStr(current) & " / " & CStr(counter)
        Me.ToolBar2.Buttons(1).Enabled = True
        Me.ToolBar2.Buttons(2).Enabled = True
        Me.mnuBefore.Enabled = True
        Me.mnuNext.Enabled = True
        ' With counter = 1, both checks below are true and both directions end up disabled.
        If current = 1 Then
            Me.ToolBar2.Buttons(1).Enabled = False
            Me.mnuBefore.Enabled = False
        End If
        If (current = counter) Then
            Me.ToolBar2.Buttons(2).Enabled = False
            Me.mnuNext.Enabled = False
        End If
        Me.Text = frm_caption()
    End Sub

    ''' <summary>
    ''' Fills the screen first and only then decrements current, then calls set_stat, which reads
    ''' the new value. If either the write or the read fails, current and the screen are left as
    ''' they were.
    ''' </summary>
    Private Sub show_before()
        Dim i2 As Integer
        get_val()
        i2 = do_write(current)
        If i2 > 0 Then
            i2 = do_read(current - 1)
            If i2 > 0 Then
                show_dat()
                set_ctr()
                show_res()
                current = current - 1
                set_stat()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors show_before with current + 1. Only the disabled next button and menu keep this from
    ''' reading past counter.
    ''' </summary>
    Private Sub show_next()
        Dim i2 As Integer
        get_val()
        i2 = do_write(current)
        If i2 > 0 Then
            i2 = do_read(current + 1)
            If i2 > 0 Then
                show_dat()
                set_ctr()
                show_res()
                current = current + 1
                set_stat()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reverse of get_val using the same field mapping. frm_act is raised so that setting cboBound
    ''' and cboTitle does not fire set_ctr or a record switch. cur_title is reset here so that a
    ''' later get_val(1) saves this record under its own title.
    ''' </summary>
    Private Sub show_dat()
        With Me
            frm_act = 1
            .txtDatf0.Text = float_to_str(datf(0), 0)
            .txtDatf1.Text = float_to_str(datf(1), 0)
            .txtDatf2.Text = float_to_str(datf(5), 0)
            .txtDatf3.Text = float_to_str(datf(6), 0)
            .txtDatf4.Text = float_to_str(datf(2), 0)
            .txtDatf5.Text = float_to_str(datf(4), 0)
            .txtDatf6.Text = float_to_str(datf(7), 0)
            .txtDatf7.Text = CStr(opt(15))
            .cboFc.Text = float_to_str(datf(8), 0)
            .cboGamma.Text = float_to_str(datf(11), 0)
            .cboBound.SelectedIndex = bound
            ' opt(12) is one-based, so a stored 0 would give index -1.
            .cboTanbu.SelectedIndex = opt(12) - 1
            If opt(13) > 0 Then
                .cboChuo.SelectedIndex = opt(13) - 1
            Else
                .cboChuo.SelectedIndex = 3
            End If
            .cboLoad.SelectedIndex = opt(14)
            .cboTitle.Text = title
            cur_title = title
            frm_act = 0
        End With
    End Sub

    ''' <summary>
    ''' slab_dsp fills col and the module array m_dsp with the 28 result strings. A nonzero col
    ''' entry draws that label in red.
    ''' </summary>
    Private Sub show_res()
        Dim str() As String, col() As Integer, i As Integer
        Dim nStat As Integer = 0
        ReDim str(27)
        ReDim col(27)
        slab_dsp(datf, resf, bar_pla, opt, bound, col, 27, 0)
        For i = 0 To 27
            str(i) = m_dsp(i)
        Next
        For i = 0 To 27
            lblResf(i).Text = str(i)
            If col(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next
        ' A negative datf(2) selects the second bar set in bar_pla. The layout is flag at i +
        ' 4*nStat, diameter index at 8 + i + 4*nStat and pitch index at 16 + i + 4*nStat. For
        ' example, with nStat = 1 and i = 2 these are slots 6, 14 and 22.
        If datf(2) < 0 Then nStat = nStat + 1

        With Me
            For i = 0 To 3

                ' A flag of 0 or less shows the blank entries added in frmUpdate_Load: index 9 for
                ' diameter and 11 for pitch. A pitch above 11 is clamped to the blank entry, so it
                ' never overflows the list.
                If bar_pla(i + nStat * 4) <= 0 Then
                    cboBarKei(i).SelectedIndex = 9
                    cboBarPitch(i).SelectedIndex = 11
                Else
                    cboBarKei(i).SelectedIndex = bar_pla(8 + i + nStat * 4)
                    cboBarPitch(i).SelectedIndex = Math.Min(bar_pla(16 + i + nStat * 4), 11)
                End If
            Next i
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds the title drop-down from the work file. Record i's title is read at byte offset (i
    ''' - 1) * datsize + 1 through file number 1. The typed text is saved before Clear and put back
    ''' afterwards. frm_act suppresses the change events that Clear and Add would raise.
    ''' </summary>
    Private Sub title_set()
        Dim str As String, i As Integer
        Dim s2 As String
        frm_act = 1
        s2 = cboTitle.Text
        cboTitle.Items.Clear()
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            title_fil(str, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(str)
        Next i
        Dim intW2(0) As Integer
        intW2(0) = 1

        ' FileClose takes a list of file numbers, so this array closes file number 1 opened above.
        FileClose(intW2)

        cboTitle.Text = s2
        frm_act = 0
    End Sub

    ''' <summary>
    ''' Sets up dialogs, labels and combo contents once per form instance. Because Closing only
    ''' hides the form, this does not run again on later showings.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RC6Mod.load0 = 1
        Me.Text = frm_caption()
        Me.Left = cur_left
        Me.Top = cur_top + 30

        OpenFileDialog1.InitialDirectory = RC6Mod.cur_dir
        SaveFileDialog1.InitialDirectory = RC6Mod.cur_dir
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1
        'ファイルダイアログの設定ここまで
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        Me.ShowInTaskbar = bTaskBar
        ' The designer labels are gathered into lblResf so that show_res can fill all 28 results
        ' with a loop.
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

        Dim j As Integer
        For j = 0 To 27
            lblResf(j).Text = ""
        Next j
        For j = 0 To 14
            cboBound.Items.Add(bound_name(j))
        Next j

        ToolTip1.SetToolTip(lblDatf0, "短辺方向の長さ")
        ToolTip1.SetToolTip(lblDatf1, "長辺方向の長さ")
        ToolTip1.SetToolTip(lblDatf2, "スラブの厚さ")
        ToolTip1.SetToolTip(lblDatf3, "コンクリート縁から引張鉄筋重心までの距離")
        ToolTip1.SetToolTip(lblDatf4, "全荷重")
        ToolTip1.SetToolTip(lblDatf5, "片持床の先端荷重")


        cboBarKei(0) = cboBarKei0
        cboBarKei(1) = Me.cboBarKei1
        cboBarKei(2) = Me.cboBarKei2
        cboBarKei(3) = Me.cboBarKei3
        cboBarPitch(0) = Me.cboBarPitch0
        cboBarPitch(1) = Me.cboBarPitch1
        cboBarPitch(2) = Me.cboBarPitch2
        cboBarPitch(3) = Me.cboBarPitch3

        ' Each diameter combo gets nine real entries plus a blank at index 9. Each pitch combo
        ' gets eleven plus a blank at index 11. show_res, LinkBarOK and LinkBarClose all use 9 and
        ' 11 as "no bar".
        For j = 0 To 3
            Dim k As Integer
            For k = 0 To 8
                cboBarKei(j).Items.Add(kei(k))
            Next k
            cboBarKei(j).Items.Add("      ")
            cboBarKei(j).SelectedIndex = 9
            For k = 0 To 10
                cboBarPitch(j).Items.Add(at_n(k))
            Next k
            cboBarPitch(j).Items.Add("    ")
            cboBarPitch(j).SelectedIndex = 11
        Next j

        Me.cboFc.Items.Clear()
        Me.cboFc.Items.Add("18")
        Me.cboFc.Items.Add("21")
        Me.cboFc.Items.Add("24")
        Me.cboFc.Items.Add("27")
        Me.cboFc.Items.Add("30")
        Me.cboFc.Items.Add("33")
        Me.cboFc.Items.Add("36")
        Me.cboFc.Text = "21"

        ' The bar-entry panel sits on top of PanelResult2 at the same position and stays hidden
        ' until LinkBar2 is clicked.
        Me.PanelBar.BringToFront()

        Me.PanelBar.Left = Me.PanelResult2.Left
        Me.PanelBar.Top = Me.PanelResult2.Top

        Me.PanelBar.Visible = False

        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF

        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = "40"
        txtDatf4.Text = ""
        txtDatf5.Text = ""
        txtDatf6.Text = "1"
        txtDatf7.Text = "16"
    End Sub

    ''' <summary>
    ''' Once RC6Mod.mode is 1, later activations return at once. current = 0 marks a form with no
    ''' record on screen, so the last record (counter) is loaded. If that read fails, the form is
    ''' closed, which only hides it.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If RC6Mod.mode = 1 Then
            Exit Sub
        End If

        RC6Mod.mode = 1
        Me.Text = frm_caption()

        If current = 0 Then
            current = counter
            If (do_read(current) > 0) Then
                Me.show_dat()
                Me.set_ctr()
                Me.show_res()
            Else
                Me.Close()
            End If
        End If

        ' set_stat and title_set run after the possible change to current, so the label and list
        ' reflect it.
        Me.set_stat()
        Me.title_set()
    End Sub

    ''' <summary>
    ''' Cancelling the close and hiding instead keeps this instance and its controls alive. Close
    ''' calls elsewhere in the form therefore act as hide.
    ''' </summary>
    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' If there is unsaved work, inf_100(10) returning 0 cancels. Otherwise the counts and file
    ''' identity are cleared and the form is hidden, with current = 0 marking that no record is
    ''' shown.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
            t_count = 0
        End If

        counter = 0
        cur_name = ""
        cur_path = ""
        current = 0
        Me.Visible = False
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Wrapping the file name in parentheses passes a copy, so read_data cannot change the
            ' dialog's value. After loading, the last record becomes current.
            If read_data((OpenFileDialog1.FileName), 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                Slab.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()
                current = counter
                If (do_read(current) <> 0) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' One handler serves both save-as menus. The old format is chosen only when the sender's
    ''' caption matches this exact text, so changing that caption changes the behaviour.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim i4 As Integer

        Dim readver As Integer = 0
        If sender.text = "旧版の形式で保存(&L)..." Then
            readver = 1
        End If
        ' The current form values are written to their record before the whole data set is saved.
        ' The write result is not checked.
        get_val()
        i4 = do_write(current)
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' slab_old_file(1) before the write and slab_old_file(2) after it bracket an
            ' old-format save. Both run only when readver = 1.
            If (readver = 1) Then
                slab_old_file(1)
            End If
            write_data(SaveFileDialog1.FileName, readver, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            If (readver = 1) Then
                slab_old_file(2)
            End If
            Me.Text = frm_caption()
        End If
    End Sub

    ''' <summary>
    ''' An unnamed document goes to save-as. The parentheses pass a copy of cur_path to QueryZip.
    ''' When it reports a zip, the data is written to FilTmp and frmWriteZip places it into the
    ''' archive at cur_path.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        Dim i4 As Integer
        If cur_name = "" Then
            mnuName_Click(sender, e)
            Exit Sub
        End If
        get_val()
        i4 = do_write(current)
        If QueryZip((cur_path)) = False Then
            write_data(cur_path, 0, 2)
            Exit Sub
        End If
        write_data(FilTmp, 0, 2)

        Dim fmdlg As New Project.frmWriteZip
        fmdlg.OverwriteZipFile(cur_path, cur_name)
        fmdlg.Dispose()
    End Sub

    ''' <summary>
    ''' The archive dialog extracts to FilTmp. That file is deleted after the read attempt whether
    ''' or not read_data succeeded, but only when the dialog reports success. cur_path keeps the
    ''' archive path while cur_name comes from the inner file name.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        'ZIP形式で圧縮されたファイルを開く
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim fmdlg As New Project.frmReadZip
        fmdlg.OpenZipFile()
        If (fmdlg.nStat > 0) Then
            'データファイルの読み込み
            If read_data(FilTmp, 0) > 0 Then
                cur_path = fmdlg.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(fmdlg.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                Slab.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()
                current = counter
                If (do_read(current) <> 0) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
            System.IO.File.Delete(FilTmp)
        End If

        fmdlg.Dispose()
    End Sub

    ''' <summary>
    ''' The data is written to FilTmp before the archive dialog opens, so the dialog has something
    ''' to compress. A cancelled dialog leaves cur_path and cur_name unchanged.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        Dim i4 As Integer
        get_val()
        i4 = do_write(current)
        write_data(FilTmp, 0, 2)

        Dim fmdlg As New Project.frmWriteZip
        fmdlg.SaveZipFile()
        If (fmdlg.nStat <= 0) Then
            fmdlg.Dispose()
            Exit Sub
        End If
        cur_path = fmdlg.strZip
        cur_name = System.IO.Path.GetFileNameWithoutExtension(fmdlg.strFile)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = frm_caption()
        fmdlg.Dispose()
    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' Exporting needs at least one record. slab_190 runs only when the export setup dialog
        ' returns a positive result.
        If counter = 0 Then
            Err_100(12, 0)
            Exit Sub
        End If
        If (load_exp_xml() > 0) Then slab_190()
    End Sub

    ''' <summary>
    ''' slab_200 returns the number of imported records, which becomes counter. cur_name is cleared
    ''' so the next plain save goes through save-as.
    ''' </summary>
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If (XmlFileName <> "") Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        If OpenFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            Dim i4 As Integer = slab_200()
            If (i4 <= 0) Then Exit Sub
            counter = i4
            cur_name = ""
            Me.Text = frm_caption()
            title_set()
            current = counter
            If (do_read(current) <> 0) Then
                show_dat()
                set_ctr()
                show_res()
                set_stat()
            End If
        End If
    End Sub

    ''' <summary>
    ''' do_calc runs before slab_pdf so the output reflects what is typed on screen, even if it was
    ''' never calculated.
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        If (bTrial = True) Then
            Err_100(99, 1)
            Exit Sub
        End If
        If (PdfFileName <> "") Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        If SaveFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            Call do_calc()
            Call slab_pdf()
        End If
    End Sub

    ''' <summary>
    ''' The page and record counters are reset to 1 before each preview, because PrintDocument1
    ''' starts from them on every run. Confirming the preview goes on to a real print.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim fmprv As New Project.frmPreview()
        Call do_calc()

        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        fmprv.PrintPreviewControl1.Document = PrintDocument1
        If fmprv.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        fmprv.Dispose()

    End Sub

    ''' <summary>
    ''' The counters are reset after do_calc and just before Print, for the same reason as in the
    ''' preview.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            Err_100(99, 1)
            Exit Sub
        End If
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call do_calc()

            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        Call load_prn_style()
    End Sub

    ''' <summary>
    ''' job_flg is set to -1 before the dialog. A returned 1 prints and any other value previews.
    ''' pr_some_data is reset to 0 whichever path is taken, including a cancelled dialog.
    ''' </summary>
    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        job_flg = -1
        If load_print_data() > 0 Then
            pr_some_data = 1
            If (job_flg = 1) Then    '印刷
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)      'プレビュー
            End If
        End If
        pr_some_data = 0
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Slab.frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    ''' <summary>
    ''' Reloads the current record and discards unsaved edits on screen, without writing. set_stat
    ''' is not called, because current does not change.
    ''' </summary>
    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        Dim i4 As Integer
        i4 = do_read(current)
        If (i4 <= 0) Then Exit Sub
        show_dat()
        set_ctr()
        show_res()
    End Sub

    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        ' Deleting the only record is a separate case. After confirmation the counts drop to zero
        ' and the form is hidden instead of showing an empty record.
        If counter = 1 Then
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
            Exit Sub
        End If
        ' Only an answer of 1 from confirmation message 6 goes on to delete.
        If (inf_100(6) <> 1) Then Exit Sub
        '削除実行
        If delete_data(current) <= 0 Then Exit Sub
        'データの件数を減らす
        counter = counter - 1
        '最後のデータを削除した場合は、カレントデータの表示を変更
        If (current > counter) Then current = counter
        '画面の表示に利用している対策の値を更新
        mnuReturn_Click(sender, e)
        '再計算は行わない．
        set_stat()
        ' The title list is rebuilt because the deletion shifted the records that follow.
        title_set()
    End Sub

    ''' <summary>
    ''' load_delete reports the new record count back through job_flg, which becomes counter. The
    ''' last record is then shown.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Dim i As Integer
        job_flg = -1
        i = load_delete()
        If i <= 0 Then Exit Sub
        counter = job_flg
        current = counter
        If do_read(current) <= 0 Then Exit Sub
        show_dat()
        show_res()
        set_ctr()
        set_stat()
        title_set()
    End Sub

    ''' <summary>
    ''' Sorting keeps the count, so only current moves to the last record before it is reloaded.
    ''' </summary>
    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        Dim i As Integer
        job_flg = -1
        i = load_sort()
        If i <= 0 Then Exit Sub
        current = counter
        If do_read(current) <= 0 Then Exit Sub
        show_dat()
        show_res()
        set_ctr()
        set_stat()
        title_set()
    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        Slab.frmMain.Activate()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        Call do_calc()
    End Sub

    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        Call load_mat2()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then
            Call Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Call Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    ''' <summary>
    ''' Buttons 0 to 3 map to open, save, print and preview.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim Btn As Integer = ToolBar1.Buttons.IndexOf(e.Button)

        Select Case Btn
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

    ''' <summary>
    ''' Button 0 adds a record through the main form. Buttons 1 and 2 are the previous and next
    ''' buttons that set_stat enables and disables.
    ''' </summary>
    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Dim Btn As Integer = ToolBar2.Buttons.IndexOf(e.Button)

        Select Case Btn
            Case 0
                mnuAdd_Click(sender, e)
            Case 1
                mnuBefore_Click(sender, e)
            Case 2
                mnuNext_Click(sender, e)
        End Select
    End Sub


    Private Sub LinkBarMat_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        load_mat1(kei_mat)
    End Sub

    Private Sub LinkBar2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBar2.LinkClicked

        Me.PanelBar.Visible = True

    End Sub

    ''' <summary>
    ''' Nothing is stored unless all four rows have both a diameter and a pitch, meaning neither is
    ''' the blank at 9 or 11. On success each row's flag becomes 1 in the bar set chosen by the sign
    ''' of datf(2), and the slab is recalculated.
    ''' </summary>
    Private Sub LinkBarOK_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarOK.LinkClicked
        Dim i As Integer, nStat As Integer = 0
        With Me
            For i = 0 To 3
                If .cboBarKei(i).SelectedIndex = 9 Then Exit Sub
                If .cboBarPitch(i).SelectedIndex = 11 Then Exit Sub
            Next

            If datf(2) < 0 Then nStat = nStat + 1
            For i = 0 To 3
                bar_pla(i + nStat * 4) = 1
                bar_pla(8 + i + nStat * 4) = .cboBarKei(i).SelectedIndex
                bar_pla(16 + i + nStat * 4) = .cboBarPitch(i).SelectedIndex
            Next i
            mnuCalc_Click(sender, e)
        End With
    End Sub

    ''' <summary>
    ''' Hides the panel and puts the combos back to the values stored in bar_pla, the same way
    ''' show_res does. Picks that were never confirmed with LinkBarOK are discarded.
    ''' </summary>
    Private Sub LinkBarClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarClose.LinkClicked
        Dim i As Integer, nStat As Integer = 0
        Me.PanelBar.Visible = False
        If datf(2) < 0 Then nStat = nStat + 1

        With Me
            For i = 0 To 3
                If bar_pla(i + nStat * 4) <= 0 Then
                    .cboBarKei(i).SelectedIndex = 9
                    .cboBarPitch(i).SelectedIndex = 11
                Else
                    .cboBarKei(i).SelectedIndex = bar_pla(8 + i + nStat * 4)
                    .cboBarPitch(i).SelectedIndex = Math.Min(bar_pla(16 + i + nStat * 4), 11)
                End If
            Next i
        End With
    End Sub

    Private Sub LinkBar1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBar1.LinkClicked
        Dim nStat As Integer, i As Integer, j As Integer

        ' This picks the bar set with the same test as show_res, which uses datf(2) < 0. Keep
        ' both tests in mind when changing either one.
        If datf(2) >= 0 Then
            nStat = 0
        Else
            nStat = 1
        End If

        ' Copies the chosen bar set into svi1, three entries per row: flag, diameter index, pitch
        ' index. For example, with i = 1 and nStat = 0, svi1(3), svi1(4) and svi1(5) take
        ' bar_pla(1), bar_pla(9) and bar_pla(17). Results resf(4..7), resf(12..15) and
        ' resf(16..19) go to svf1, svf2 and svf3.
        For i = 0 To 3
            For j = 0 To 2
                svi1(3 * i + j) = bar_pla(8 * j + i + 4 * nStat)
            Next
            svf1(i) = resf(4 + i)
            svf2(i) = resf(12 + i)
            svf3(i) = resf(16 + i)
        Next

        ' When the first two values taken from resf(4) and resf(5) are both below 0.001, error 31
        ' is shown and nothing else happens.
        If (svf1(0) < 0.001F And svf1(1) < 0.001F) Then
            Call err_100(31, 0)
            Exit Sub
        End If

        load_case = opt(14)
        Call set_bar_ft1(bar_ft, 0)

        Slab.bar_310(kei_mat)

        If (load_bar1() <= 0) Then Exit Sub

        ' Runs only when load_bar1 succeeds. Whatever svi1 and svf3 then hold is copied back with
        ' the same index formula, and the slab is recalculated.
        For i = 0 To 3
            For j = 0 To 2
                bar_pla(8 * j + i + 4 * nStat) = svi1(3 * i + j)
            Next
            resf(16 + i) = svf3(i)
        Next
        mnuCalc_Click(sender, e)

    End Sub

    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Code-driven index changes from show_dat are skipped because frm_act is 1. set_ctr is called
    ''' directly after them instead.
    ''' </summary>
    Private Sub cboBound_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBound.SelectedIndexChanged
        If frm_act = 0 Then
            set_ctr()
        End If
    End Sub

    ''' <summary>
    ''' Records the title shown before the list opens. A pick from the list then saves the record
    ''' being left under that title through get_val(1).
    ''' </summary>
    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        cur_title = Me.cboTitle.Text
    End Sub

    ''' <summary>
    ''' Marking the wheel event handled keeps scrolling from switching records, and error 98 is
    ''' shown instead.
    ''' </summary>
    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        Call err_100(98, 0)
    End Sub

    ''' <summary>
    ''' The record being left is saved first. If the write fails, the selection is put back under
    ''' frm_act. The new index + 1 is the record number to read, so index 0 loads record 1.
    ''' </summary>
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        If frm_act = 1 Then
            Exit Sub
        End If
        get_val(1)
        If do_write(current) <= 0 Then
            frm_act = 1
            Me.cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        Dim i2 As Integer = Me.cboTitle.SelectedIndex + 1
        If (do_read(i2) > 0) Then
            current = i2
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        Else
            Me.cboTitle.SelectedIndex = current - 1
        End If
    End Sub

End Class
