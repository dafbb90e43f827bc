''' <summary>
''' The state that SRC6Mod.get_user_info leaves once the start (licence) check has passed: the table
''' and user-table paths, the window position, no trial, no user steel shapes, the unit, bar, steel
''' and bolt defaults and the PDF document. Tests of SRC programs begin here, behind the check.
''' The start key is a test key of its own (put_win_pos and put_kei_mat write to strKeyStart), so
''' the product's start key is never made.
''' </summary>
Public Module SrcFamily
    Public ReadOnly Work As String = IO.Path.Combine(IO.Path.GetTempPath(), "srctest" & Process.GetCurrentProcess().Id)

    Public Sub Start()
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        IO.Directory.CreateDirectory(Work)
        ' a work file is named by job and second: an earlier test's, of the same second, is not this start's
        For Each wrk In IO.Directory.GetFiles(IO.Path.GetTempPath(), "*.WRK")
            IO.File.Delete(wrk)
        Next
        RC_S = 2
        bTrial = False
        bTaskBar = False
        strKeyStart = "Software\Structure\RCS7\Test" & Process.GetCurrentProcess().Id
        Registry.CurrentUser.DeleteSubKeyTree(strKeyStart, False)
        Registry.CurrentUser.CreateSubKey(strKeyStart).Close()
        cur_left = 50
        cur_top = 50
        rc_tbl = IO.Path.Combine(dir, "RCP4.TBL")
        rc_usr = IO.Path.Combine(Work, "RCP4USR.TBL")
        IO.File.Copy(rc_tbl, rc_usr, True)
        user_mat_def = 0 : user_mat = 0
        hi_bar_def = 0 : hi_bar = 0
        help_file = ""
        sc_usr = ""
        h_pat = 0 : w_pat = 0 : c_pat = 0 : l_pat = 0
        xsl_path = IO.Path.Combine(dir, XSL_SAMPLE)
        unit_si = 1
        unit_conv = 1
        Dim si() As Integer = {195, 295, 215, 345, 215, 390, 195, 195, 295, 215, 490}
        For i As Integer = 0 To 10
            bar_si(i) = 10 * si(i)
        Next
        new_jis = 1
        unit_disp = 0
        steel_si = {235, 325, 355, 440}
        steel40_si = {215, 295, 335, 440}
        bolt_si = {70, 120, 150, 160, 800, 1000, 1100}
        deck_si = {135, 155}
        steel_mat = 2.05
        _c1pdf = New C1.C1Pdf.C1PdfDocument
        cur_dir = Work
    End Sub
End Module
