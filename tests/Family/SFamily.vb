
''' <summary>
''' The state that S6Mod.get_user_info leaves once the start (licence) check has passed: steel
''' files (RC_S 1), the product's SC7W.TBL copied to the user folder as SC7USR.TBL and its user
''' shapes read, the window position, no trial, the unit, steel and bolt defaults and the PDF
''' document. Tests of steel programs begin here, behind the check. The start key is a test key
''' of its own (put_win_pos writes to strKeyStart): MONO_REGISTRY_PATH moves only the machine
''' store, so a made start key would land in the user's registry.
''' </summary>
Public Module SFamily
    Public ReadOnly Work As String = IO.Path.Combine(IO.Path.GetTempPath(), "stest" & Process.GetCurrentProcess().Id)

    Public Sub Start()
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        IO.Directory.CreateDirectory(Work)
        ' a work file is named by job and second: an earlier test's, of the same second, is not this start's
        For Each wrk In IO.Directory.GetFiles(IO.Path.GetTempPath(), "*.WRK")
            IO.File.Delete(wrk)
        Next
        RC_S = 1
        bTrial = False
        bTaskBar = False
        strKeyStart = "Software\Structure\RCS7\Test" & Process.GetCurrentProcess().Id
        Registry.CurrentUser.CreateSubKey(strKeyStart).Close()
        cur_left = 50
        cur_top = 50
        user_mat_def = 0
        hi_bar_def = 0
        help_file = ""
        sc_tbl = IO.Path.Combine(dir, "SC7W.TBL")
        sc_usr = IO.Path.Combine(Work, "SC7USR.TBL")
        IO.File.Copy(sc_tbl, sc_usr, True)
        read_user_shape()
        xsl_path = IO.Path.Combine(dir, XSL_SAMPLE)
        unit_si = 1
        unit_conv = 1
        Dim si() As Integer = {195, 295, 215, 345, 215, 390, 195, 195, 295, 215, 490}
        For i As Integer = 0 To 10
            S6Mod.bar_si(i) = 10 * si(i)       ' 031's module has a bar_si of its own
        Next
        new_jis = 1
        new_fb = 1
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
