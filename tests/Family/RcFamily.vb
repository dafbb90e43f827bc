''' <summary>
''' The state that RC6Mod.get_user_info leaves once the start (licence) check has passed: the table
''' and user-table paths, the window position, no trial, the unit and bar defaults and the PDF
''' document. Tests of RC programs begin here, behind the check.
''' </summary>
Public Module RcFamily
    Public ReadOnly Work As String = IO.Path.Combine(IO.Path.GetTempPath(), "rctest" & Process.GetCurrentProcess().Id)

    Public Sub Start()
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        IO.Directory.CreateDirectory(Work)
        ' a work file is named by job and second: an earlier test's, of the same second, is not this start's
        For Each wrk In IO.Directory.GetFiles(IO.Path.GetTempPath(), "*.WRK")
            IO.File.Delete(wrk)
        Next
        RC_S = 0
        bTrial = False
        bTaskBar = False
        cur_left = 50
        cur_top = 50
        rc_tbl = IO.Path.Combine(dir, "RC7W.TBL")
        rc_usr = IO.Path.Combine(Work, "RC7USR.TBL")
        IO.File.Copy(rc_tbl, rc_usr, True)
        help_file = ""
        xsl_path = IO.Path.Combine(dir, XSL_SAMPLE)
        unit_si = 1
        user_mat = 0
        user_mat_def = 0
        hi_bar_def = 0
        unit_conv = 1
        Dim si() As Integer = {195, 295, 215, 345, 215, 390, 195, 195, 295, 215, 490}
        For i As Integer = 0 To 10
            bar_si(i) = 10 * si(i)
        Next
        _c1pdf = New C1.C1Pdf.C1PdfDocument
        cur_dir = Work
        ' The start key that the check opened, as new (test.sh keeps the registry in a folder of its own).
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(KEY_START, False)
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KEY_START).Close()
    End Sub
End Module
