' Runs the main input form for a pile calculation. It handles setup, file handling, XML import and
' export, PDF output, printing and recalculation, and it shares program-wide state with the other
' modules: the current file (cur_path, cur_name, cur_dir), the change counter t_count, the option
' array opt and the print counters. Every path that reads a file runs the same steps in the same
' order: do_read, a tab chosen from opt(2), clear_data(0), show_dat, set_ctr, and show_res except
' after XML import. Every save or PDF path calls do_write before it writes. The frm_act flag stops
' the option handlers from calling set_ctr while the form assigns values itself.
Option Strict Off
Option Explicit On

Imports System.Math
Imports C1.C1Pdf
Imports C1.C1Zip
Imports System.IO
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic

Partial Public Class frmPile_q
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets job_id and mode before get_user_info runs. If get_user_info returns False, the
    ''' application exits before any control, dialog or registry value is touched.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        job_id = 7 : mode = 0
        If get_user_info() = False Then Application.Exit() : Exit Sub

        job_name = "杭の地震時応力"
        pr_caption = job_name

        ext_def()
        Me.Left = cur_left
        Me.Top = cur_top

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

        ' Fills the twelve-slot txtDatq and lblDatq arrays with the designer controls, so other
        ' code can loop over them by index. mnuNew_Click, for example, clears them with For i = 0
        ' To 11.
        txtDatq(0) = txtDatq0 : txtDatq(1) = txtDatq1 : txtDatq(2) = txtDatq2
        txtDatq(3) = txtDatq3 : txtDatq(4) = txtDatq4 : txtDatq(5) = txtDatq5
        txtDatq(6) = txtDatq6 : txtDatq(7) = txtDatq7 : txtDatq(8) = txtDatq8
        txtDatq(9) = txtDatq9 : txtDatq(10) = txtDatq10 : txtDatq(11) = txtDatq11

        lblDatq(0) = lblDatq0 : lblDatq(1) = lblDatq1 : lblDatq(2) = lblDatq2
        lblDatq(3) = lblDatq3 : lblDatq(4) = lblDatq4 : lblDatq(5) = lblDatq5
        lblDatq(6) = lblDatq6 : lblDatq(7) = lblDatq7 : lblDatq(8) = lblDatq8
        lblDatq(9) = lblDatq9 : lblDatq(10) = lblDatq10 : lblDatq(11) = lblDatq11

        ToolTip1.SetToolTip(lblDatq7, "地盤の変形係数")

        lblRes10.Text = "" : lblRes11.Text = "" : lblRes12.Text = ""
        lblRes20.Text = "" : lblRes21.Text = "" : lblRes22.Text = ""

        Dim ms_reg As RegistryKey
        ' Reads the three e_young defaults from the same key and value names that frmPile_q1
        ' writes. GetValue returns the literal default when a value is missing.
        ms_reg = Registry.CurrentUser.OpenSubKey("Software\Structure\RCS7\Startup3", True)
        e_young(0) = ms_reg.GetValue("DefPile1", 2.1)
        e_young(1) = ms_reg.GetValue("DefPile2", 4.0)
        e_young(2) = ms_reg.GetValue("DefPile3", 20.5)
        ms_reg.Close()

        ' While frm_act is 1, the CheckedChanged handlers skip set_ctr, so the default radio,
        ' check and combo settings below do not trigger it many times. set_ctr is then called once
        ' directly before the flag returns to 0.
        frm_act = 1

        txtDatq0.Text = "" : txtDatq1.Text = "" : txtDatq2.Text = "" : txtDatq3.Text = "0.1"
        txtDatq4.Text = "" : txtDatq5.Text = "" : txtDatq6.Text = "" : txtDatq7.Text = "" : txtDatq8.Text = ""
        txtDatq9.Text = "" : txtDatq10.Text = "" : txtDatq11.Text = ""
        txtAdd0.Text = "80"
        radOpt01.Checked = True : radOpt20.Checked = True : radKh1.Checked = True
        cboOpt3.SelectedIndex = 0 : cboOpt4.SelectedIndex = 0
        chkOpt6.Checked = True

        set_ctr()
        frm_act = 0

        InitGrid1()
        InitGrid2()

        ' When get_command_line returns True, it runs the same load sequence as mnuOpen_Click, but
        ' it skips read_data and put_recent_file.
        If get_command_line() = True Then
            Me.Text = job_name & "-" & LCase(cur_name)
            do_read()
            ' When opt(2) is 0, the input tab at index 1 is shown; any other value shows index 2.
            If opt(2) = 0 Then TabInp.SelectedIndex = 1 Else TabInp.SelectedIndex = 2
            clear_data(0)
            show_dat()
            set_ctr()
            show_res()
        End If

    End Sub

    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        put_win_pos(Me.Left, Me.Top, 0, 0)
    End Sub

    ''' <summary>
    ''' Only checks when t_count is above 0. If inf_100(9) returns 0, the form saves through
    ''' mnuSave_Click. If it returns -1, closing is cancelled. Any other result lets the form close
    ''' without saving.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If t_count > 0 Then
            Select Case inf_100(9)
                Case 0
                    mnuSave_Click(sender, e)
                Case -1
                    e.Cancel = True : Exit Sub
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when t_count is above 0, and an inf_200 result of 0 aborts. The
    ''' form then empties all twelve inputs and restores txtDatq3 to "0.1", the same default that
    ''' Load sets.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        Dim i As Integer
        If t_count > 0 Then
            If inf_200("現在のデータが失われますがよろしいですか") = 0 Then Exit Sub
            t_count = 0
        End If
        For i = 0 To 11 : txtDatq(i).Text = "" : Next i
        txtDatq3.Text = "0.1"
        clear_data(0)
        cur_name = "" : cur_path = ""
        Me.Text = job_name
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            ' An inf_100(10) result of 0 abandons the open before the dialog appears.
            If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The current path, name, title and data change only when read_data returns a positive
            ' value. On failure the previous file stays current.
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = job_name & "-" & LCase(cur_name)
                do_read()
                If opt(2) = 0 Then TabInp.SelectedIndex = 1 Else TabInp.SelectedIndex = 2
                clear_data(0)
                show_dat()
                set_ctr()
                show_res()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Serves both menu items. The old-format branch (s_type = 1) is chosen by comparing the
    ''' sender's caption text with a fixed string, so changing that caption silently turns it into a
    ''' normal save.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim s_type As Integer = 0
        If sender.text = "旧版の形式で保存(&L)..." Then s_type = 1

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            do_write()
            write_data(SaveFileDialog1.FileName, s_type, 0)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = job_name & "-" & LCase(cur_name)
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' An empty cur_name means no file has been named yet, so Save falls through to Save As.
        If cur_name = "" Then mnuName_Click(sender, e) : Exit Sub

        ' When QueryZip reports that cur_path is an archive, the data is written to FilTmp and
        ' frmWriteZip repacks it into cur_path under cur_name. Otherwise the file is written in
        ' place.
        If QueryZip(cur_path) = False Then
            do_write()
            write_data(cur_path, 0, 0)
        Else
            do_write()
            write_data(FilTmp, 0, 0)
            Dim objZip As New frmWriteZip
            objZip.OverwriteZipFile(cur_path, cur_name)
            objZip.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' frmReadZip leaves the extracted data in FilTmp, which read_data then loads. FilTmp is
    ''' deleted whenever nStat is positive, even if read_data fails. cur_path becomes the archive
    ''' path, while cur_name comes from the inner file name.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim objZip As New frmReadZip
        objZip.OpenZipFile()

        If objZip.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                cur_path = objZip.strZip
                cur_name = Path.GetFileNameWithoutExtension(objZip.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = job_name & "-" & LCase(cur_name)
                do_read()
                If opt(2) = 0 Then TabInp.SelectedIndex = 1 Else TabInp.SelectedIndex = 2
                clear_data(0)
                show_dat()
                set_ctr()
                show_res()
            End If
            File.Delete(FilTmp)
        End If
        objZip.Dispose()

    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        ' FilTmp is written before the archive dialog appears, so it is written even if the user
        ' cancels. The current file state changes only when nStat is positive.
        do_write()
        write_data(FilTmp, 0, 0)
        Dim objZip As New frmWriteZip
        objZip.SaveZipFile()

        If objZip.nStat > 0 Then
            cur_path = objZip.strZip
            cur_name = Path.GetFileNameWithoutExtension(objZip.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = job_name & "-" & LCase(cur_name)
        End If
        objZip.Dispose()
    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click

        ' Runs do_calc and pile_q_190 only when load_exp_xml returns a positive value.
        If load_exp_xml() > 0 Then
            do_calc()
            pile_q_190()
        End If

    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        ' The dialog reopens in the folder of the last XML file used. After a successful
        ' pile_q_200, cur_name is cleared so the next Save goes through Save As, and show_res is
        ' not called.
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            If pile_q_200() > 0 Then
                cur_name = "" : Me.Text = job_name
                If opt(2) = 0 Then TabInp.SelectedIndex = 1 Else TabInp.SelectedIndex = 2
                clear_data(0)
                show_dat()
                set_ctr()
            End If
        End If
    End Sub

    Private Sub mnuPdf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' When bTrial is True, err_100(99, 1) runs and no dialog is shown. Printing below uses the
        ' same check.
        If bTrial = True Then err_100(99, 1) : Exit Sub

        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            do_write()
            pile_q_pdf()
        End If

    End Sub

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial = True Then err_100(99, 1) : Exit Sub

        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' Runs do_calc, then resets both print counters to 1. PrintPage does nothing when
            ' either counter is 0, and it sets pr_page_count to 0 after drawing, so without the
            ' reset a second print would come out blank.
            do_calc()
            pr_page_count = 1 : pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        ' Resets the counters as printing does before the preview control renders. If the preview
        ' dialog returns OK, mnuPrint_Click runs, which shows the printer dialog, recalculates and
        ' resets the counters again.
        Dim frmPr As New frmPreview
        do_calc()
        pr_page_count = 1 : pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frmPr.PrintPreviewControl1.Document = PrintDocument1
        If frmPr.ShowDialog() = DialogResult.OK Then mnuPrint_Click(sender, e)
        frmPr.Dispose()

    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        ' Results are shown only when do_calc returns a positive value.
        If do_calc() > 0 Then show_res()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The actions are bound to button positions 0 to 3, so reordering the toolbar buttons
        ' changes which action each one runs.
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

    Private Sub LinkClear1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkClear1.LinkClicked
        clear_data(1)
    End Sub

    Private Sub LinkClear2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkClear2.LinkClicked
        clear_data(2)
    End Sub

    Private Sub btnCalc1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc1.Click, btnCalc2.Click
        mnuCalc_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Each option group's CheckedChanged handler calls set_ctr only when frm_act is 0, so changes
    ''' made by the form during Load are ignored.
    ''' </summary>
    Private Sub radOpt00_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radOpt00.CheckedChanged, radOpt01.CheckedChanged, radOpt02.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub radOpt20_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radOpt20.CheckedChanged, radOpt21.CheckedChanged, radOpt22.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub radKh0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radKh2.CheckedChanged, radKh1.CheckedChanged, radKh0.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub chkOpt6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOpt6.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub chkOpt1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOpt1.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub LinkYoung_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkYoung.LinkClicked
        Dim frmY As New frmPile_q1
        cur_left = Me.Left : cur_top = Me.Top
        frmY.ShowDialog()
        frmY.Dispose()
    End Sub

    ''' <summary>
    ''' Discards keystrokes in DataGrid1 column 5 unless chkOpt1 is checked, and in column 4 unless
    ''' radKh2 is checked. Setting e.Handled to True drops the key.
    ''' </summary>
    Private Sub tb1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim myPos As DataGridCell = DataGrid1.CurrentCell
        Dim ncol As Integer = myPos.ColumnNumber
        If chkOpt1.Checked = False And ncol = 5 Then e.Handled = True : Exit Sub
        If radKh2.Checked = False And ncol = 4 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Applies the same rule as tb1_KeyPress to DataGrid2, with the columns shifted by one: column
    ''' 6 depends on chkOpt1 and column 5 on radKh2.
    ''' </summary>
    Private Sub tb2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim myPos As DataGridCell = DataGrid2.CurrentCell
        Dim ncol As Integer = myPos.ColumnNumber
        If chkOpt1.Checked = False And ncol = 6 Then e.Handled = True : Exit Sub
        If radKh2.Checked = False And ncol = 5 Then e.Handled = True
    End Sub

#Region "印刷"
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        ' On the first call it sizes the layout: pr_xw is 80 and pr_yw is 2 * pile_q_np() + 27, so
        ' pile_q_np() = 5 gives 37. If pr_init leaves pr_xn or pr_yn at 0, printing stops with no
        ' output.
        If pr_page_count = 1 Then

            pr_xw = 80 : pr_yw = 2 * pile_q_np() + 27
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then pr_page_count = 0 : pr_data_count = 0 : e.HasMorePages = False : Exit Sub

        End If

        ' The whole result is drawn on one page, then both the counter and HasMorePages end the
        ' job.
        pile_q_180(e.Graphics)
        pr_page_count = 0
        e.HasMorePages = False

    End Sub
#End Region

End Class
