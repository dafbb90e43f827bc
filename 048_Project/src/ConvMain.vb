''' <summary>
''' Converts each file named on the command line from an old result format to the new one. The
''' upper-cased extension selects a converter; `.R` files go through `read_data_rc`/`write_data_rc`
''' and `.S` files through the `_s` pair. The read step must return 1 before anything else happens.
''' The converter then runs with `FilWrk` open for reading as file 1 and `FilTmp` open for writing
''' as file 2. Both are closed, and the result is written to `dest_file` in a `new` folder beside
''' the source.
''' </summary>
Public Module ConvMain
    ' 起動: Project.exe 旧結果ファイル... を1ファイルずつ新形式に変換し、元のファイルのフォルダの
    ' new フォルダへ同じ名前で書く（dest_file）。対象外の拡張子、旧形式でないファイルは報告して残す。
    Public Sub Main(ByVal args() As String)
        For Each f As String In args
            ' `UCase` makes the match case-insensitive, so "a.r01" gives ".R01". Each lambda only
            ' builds its object when called, and `conv` stays Nothing for any extension not
            ' listed.
            Dim ext As String = UCase(IO.Path.GetExtension(f)), conv As Func(Of Integer) = Nothing
            Select Case ext
                Case ".R01" : conv = Function() New PSlab().slab_180()
                Case ".R02" : conv = Function() New PBeam().beam_180()
                Case ".R03" : conv = Function() New PCol().col_180()
                Case ".R04" : conv = Function() New PPile().pile_180()
                Case ".R05" : conv = Function() New PPhc().phc_180()
                Case ".R08" : conv = Function() New PSwall().swall_180()
                Case ".R09" : conv = Function() New PWall().wall_180()
                Case ".R10" : conv = Function() New PBase_a().base_a_180()
                Case ".R11" : conv = Function() New PBase_b().base_b_180()
                Case ".R12" : conv = Function() New PBase_c().base_c_180()
                Case ".R13" : conv = Function() New PKai().kai_180()
                Case ".R14" : conv = Function() New PYoh().yoh_180()
                Case ".R15" : conv = Function() New PCmq0().cmq0_180()
                Case ".R17" : conv = Function() New PBeam_r().beam_r_180()
                Case ".R18" : conv = Function() New PPanel().panel_180()
                Case ".S01" : conv = Function() New PBeam_s().beam_s_180()
                Case ".S02" : conv = Function() New PCol_s().col_s_180()
                Case ".S03" : conv = Function() New PBeam_t().beam_t_180()
                Case ".S04" : conv = Function() New PDoh().doh_180()
                Case ".S05" : conv = Function() New PBeam_n().beam_n_180()
                Case ".S06" : conv = Function() New PBeam_g().beam_g_180()
                Case ".S07" : conv = Function() New PCol_n().col_n_180()
                Case ".S08" : conv = Function() New PBase_s().base_s_180()
                Case ".S09" : conv = Function() New PDeck().deck_180()
                Case ".S10" : conv = Function() New PHogo().hogo_180()
                Case ".S11" : conv = Function() New PSig().sig_180()
                Case ".S12" : conv = Function() New PSetu().setu_180()
                Case ".S13" : conv = Function() New PBase_n().base_n_180()
                Case ".S14" : conv = Function() New PPanel_s().panel_s_180()
            End Select
            If conv Is Nothing Then
                Console.WriteLine(f & ": 変換できない種類のファイルです")
                Continue For
            End If
            Dim rc As Boolean = ext.StartsWith(".R")
            ' Both temp names are new on every pass and are deleted at the end of the pass,
            ' whether or not the read succeeded.
            FilWrk = IO.Path.GetTempFileName()
            FilTmp = IO.Path.GetTempFileName()
            ' Only a return of exactly 1 counts as the old format; any other value is reported and
            ' nothing is converted.
            If If(rc, read_data_rc(f), read_data_s(f)) = 1 Then
                FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
                FileOpen(2, FilTmp, OpenMode.Binary, OpenAccess.Write)
                conv()
                FileClose(1, 2)
                ' `GetFullPath` resolves relative names against the current directory, so
                ' "data\a.R01" becomes "<current>\data\new\a.R01".
                dest_file = IO.Path.Combine(IO.Path.GetDirectoryName(IO.Path.GetFullPath(f)), "new", IO.Path.GetFileName(f))
                ' Does nothing if the folder already exists.
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(dest_file))
                If rc Then write_data_rc(dest_file) Else write_data_s(dest_file)
                Console.WriteLine(f & " -> " & dest_file)
            Else
                Console.WriteLine(f & ": 旧形式の結果ファイルではありません")
            End If
            IO.File.Delete(FilWrk)
            IO.File.Delete(FilTmp)
        Next
    End Sub
End Module
