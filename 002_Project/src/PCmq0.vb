''' <summary>
''' Prints a fixed-end-moment (CMQ) load sheet for each record in the work file, and upgrades
''' old-format work files to the current record layout. ext_def resets the shared RC6Mod state and
''' record sizes, and cmq0_pdf drives page output through cmq0_180. For each record, cmq0_180 calls
''' cmq0_ref to read it, then cmq0_181 to print its text lines, which hands the load diagrams to
''' cmq0_182. Paging state passes through RC6Mod fields: pr_page_count, pr_data_count, pr_xn and
''' pr_yn. cmq0_convert appends five placeholder names to each 201-byte record, giving the 306-byte
''' layout that cmq0_ref reads.
''' </summary>
Public Class PCmq0

    ''' <summary>
    ''' Self weights at or below EPS are treated as zero and left off the printed line.
    ''' </summary>
    Const EPS As Single = 0.001
    Const EPP As Single = 0.0001

    Private Const DATA_BYTE_OLD As Integer = 201

    ''' <summary>
    ''' The 201-byte old layout plus five 21-wide name fields (105 bytes) gives the 306 bytes per
    ''' current record, so record n starts at byte (n-1)*306+1.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 306

    ''' <summary>
    ''' Bounds are inclusive, so Rn = 4 gives five load slots (indices 0 to 4) in every per-record
    ''' array.
    ''' </summary>
    Public Const Rn As Integer = 4

    Public Const MAX_RESF As Integer = 4

    Public Const MAX_PIC As Integer = 4

    Sub ext_def()

        RC6Mod.counter = 0
        RC6Mod.current = 0
        RC6Mod.mode = 0
        RC6Mod.t_count = 0

        RC6Mod.datsize = DATA_BYTE
        RC6Mod.datsize_old = DATA_BYTE_OLD

        RC6Mod.cur_name = ""
        RC6Mod.cur_path = ""
        RC6Mod.pr_xw = 76
        RC6Mod.pr_yw = 10
        ' Resets the counters before the record sizes and print area are set, and must run before
        ' any print or convert call reads them.
        ext_def_cmq()

    End Sub

    ''' <summary>
    ''' Lays out one page starting at record pr_data_count, filling up to pr_xn columns of pr_yn
    ''' records each. Returns the record to resume at on the next page, or 0 when every record has
    ''' been printed.
    ''' </summary>
    Function cmq0_180(ByVal g As Graphics) As Integer

        Dim dat_name(Rn) As String
        Dim title As String
        Dim n1 As Integer
        Dim gf As Integer
        Dim xf As Integer
        Dim n2 As Integer
        Dim i As Integer
        Dim j As Integer

        Dim datf(1) As Single
        Dim res_datf(Rn, Rn) As Single
        Dim datfk(7) As Integer
        Dim datfj(Rn) As Integer
        Dim datfg(Rn) As Single

        n1 = RC6Mod.pr_page_count
        n2 = RC6Mod.pr_data_count
        RC6Mod.cur_x = RC6Mod.origin_x
        RC6Mod.cur_y = RC6Mod.origin_y

        Call RC6Mod.pr_page(g, n1)

        gf = 0
        xf = 0
        ' Only the first page carries the caption. If the caption alone fills a one-column page, 1
        ' is returned so record 1 starts the next page.
        If n1 = 1 Then
            Call RC6Mod.pr_caption_print(g)
            Call RC6Mod.write_detail(g, 1, "R15")
            Call RC6Mod.write_detail(g, 2, "R15")
            If RC6Mod.pr_query_page() Then
                If RC6Mod.pr_xn = 1 Or gf = 1 Then
                    cmq0_180 = 1
                    Exit Function
                Else
                    gf = 1
                End If
            End If
        End If

        Dim n3 As Integer
        ' When only selected records print (pr_some_data = 1), the loop stops at the last record
        ' whose onoff flag is 1.
        If RC6Mod.pr_some_data = 0 Then
            n3 = RC6Mod.counter
        Else
            n3 = 0
            For j = 1 To RC6Mod.counter
                If RC6Mod.onoff(j) = 1 Then n3 = j
            Next j
        End If
        For j = n2 To n3
            i = 1
            If RC6Mod.pr_some_data = 1 Then i = RC6Mod.onoff(j)
            If i <> 0 Then

                If cmq0_ref(datf, res_datf, datfk, datfj, datfg, dat_name, title, j) > 0 Then
                    If n1 = 1 And RC6Mod.pr_query_page() Then
                        xf = 0
                        If RC6Mod.pr_xn = 1 Or gf = 1 Then
                            cmq0_180 = j
                            Exit Function
                        Else
                            gf = 1
                        End If
                    End If
                    Call cmq0_181(g, datf, res_datf, datfk, datfj, datfg, dat_name, title)
                    xf += 1
                    ' When a column holds pr_yn records and more remain, the first full column
                    ' only moves printing to a second column (gf = 1). A later full column, or any
                    ' full column when pr_xn = 1, ends the page and returns j+1. Example: with
                    ' pr_yn = 3 and pr_xn = 2, after records 1 to 6 the function returns 7.
                    If j < RC6Mod.counter And xf = RC6Mod.pr_yn Then
                        xf = 0
                        If RC6Mod.pr_xn = 1 Or gf = 1 Then
                            cmq0_180 = j + 1
                            Exit Function
                        Else
                            gf = 1
                        End If
                    End If
                    Call RC6Mod.pr_set_info(gf, xf)
                Else
                    cmq0_180 = 0
                    Exit Function
                End If
            End If
        Next j
        cmq0_180 = 0
    End Function

    ''' <summary>
    ''' Prints the record title and frame, a line with span or overhang length and self weight, then
    ''' the results line. It then draws the load diagrams.
    ''' </summary>
    Private Sub cmq0_181(ByVal g As Graphics, _
    ByVal datf1() As Single, ByVal datf2(,) As Single, _
    ByVal dati1() As Integer, ByVal dati2() As Integer, _
    ByVal resf() As Single, ByVal dat_name() As String, _
    ByVal title As String)

        Dim res_name(MAX_RESF) As String
        Dim ft1 As New Font(RC6Mod.pr_font_name, RC6Mod.pr_font_size1)
        Dim st As String
        Dim i As Integer

        RC6Mod.pr_scale_x = 1
        RC6Mod.pr_scale_y = 1

        RC6Mod.pr_title_print(g, title, 0)
        RC6Mod.pr_box(g, 0, RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 1)
        ' dati1(5) = 0 selects the span layout with CL, CR, M0, QL and QR. Any other value selects
        ' the overhang layout, which prints only resf(0) as M and resf(3) as Q.
        If dati1(5) = 0 Then
            res_name(0) = "スパン長 "
        Else
            res_name(0) = "出の長さ "
        End If
        Call num_out_32(datf1(0), st)
        res_name(0) = res_name(0) & float_to_str(datf1(0), 0) & "m"
        If datf1(1) > EPS Then
            res_name(1) = ",  梁自重 " & float_to_str(datf1(1), 0) & "kN/m"
        Else
            res_name(1) = ""
        End If
        Call RC6Mod.pr_print1(g, ft1, 1, 2, res_name(0) & res_name(1))
        For i = 0 To MAX_RESF
            Call num_out_51(resf(i), st)
            ' A result that formats to an empty string prints as "0.0", so every slot shows a
            ' value.
            If st = "" Then st = "0.0"
            res_name(i) = Trim(st)
        Next i
        If dati1(5) = 0 Then
            RC6Mod.pr_print1(g, ft1, 8, 2, _
            "CL = " & res_name(0) & ", CR = " & res_name(1) & _
            ", M0 = " & res_name(2) & ", QL = " & res_name(3) & _
            ", QR = " & res_name(4))
        Else
            RC6Mod.pr_print1(g, ft1, 8, 2, _
            "M = " & res_name(0) & ", Q = " & res_name(3))
        End If
        Call cmq0_182(g, datf1, datf2, dati1, dati2, dat_name)
        ft1.Dispose()
    End Sub

    ''' <summary>
    ''' Draws each load slot whose type maps to a nonzero cmq index side by side. The spacing,
    ''' radius and scale shrink as the number of active slots grows: three or fewer use 160, four
    ''' use 130, five use 100.
    ''' </summary>
    Private Sub cmq0_182(ByVal g As Graphics, _
    ByVal datf1() As Single, ByVal datf2(,) As Single, _
    ByVal dati1() As Integer, ByVal dati2() As Integer, _
    ByVal dat_name() As String)

        Dim datfx(5) As Single
        Dim ft2 As New Font(RC6Mod.pr_font_name, RC6Mod.pr_font_size2)
        Dim w_tp As Integer
        Dim i, j As Integer
        Dim ks As Integer
        Dim ws As Integer
        Dim chrx_t As Integer
        Dim ln As Integer = 23
        Dim scale_x As Single
        Dim ri As Single

        j = 0
        For i = 0 To Rn
            w_tp = get_cmq_index(dati1(i))
            If w_tp > 0 Then j += 1
        Next i
        If j <= 3 Then
            chrx_t = 160
            ri = 35
            scale_x = 50
            l_g = 70
        ElseIf j = 4 Then
            chrx_t = 130
            ri = 25
            scale_x = 30
            l_g = 50
        Else
            chrx_t = 100
            ri = 20
            scale_x = 25
            l_g = 40
        End If
        ' ws is the number of characters a name may take, computed from the slot width and the
        ' font size ratio. It uses pr_scale_x before the reassignment below, which is 1 as set in
        ' cmq0_181.
        ws = Int(RC6Mod.pr_scale_x * chrx_t / (RC6Mod.chrx * RC6Mod.pr_font_size2 / RC6Mod.pr_font_size1)) - 3
        RC6Mod.pr_scale_x = ln * RC6Mod.chrx / 160
        RC6Mod.pr_scale_y = RC6Mod.pr_scale_x

        RC6Mod.cur_x = RC6Mod.cur_x + 3 * RC6Mod.chrx
        RC6Mod.cur_y = RC6Mod.cur_y + RC6Mod.line_h
        ' datfx(0) carries the length, and datfx(1..5) carries that slot's row of datf2, for
        ' pr_shape_r.
        datfx(0) = datf1(0)
        j = 0
        For i = 0 To Rn
            w_tp = get_cmq_index(dati1(i))
            If w_tp > 0 Then
                If j > 0 Then
                    RC6Mod.cur_x += RC6Mod.pr_scale_x * chrx_t
                End If
                j = j + 1
                For ks = 0 To Rn
                    datfx(ks + 1) = datf2(i, ks)
                Next ks
                Call pr_shape_r(g, w_tp, datfx, ri, 80)
                ' A name of "-" marks an unnamed slot, which is what cmq0_convert writes. "（両側）"
                ' (both sides) is shown when dati2 is 1, and moves down one line when a name is
                ' printed above it.
                If dat_name(i) <> "-" Then
                    Call RC6Mod.pr_print0(g, ft2, ri, 20, RC6Mod.get_short_str(dat_name(i), ws))
                    If dati2(i) = 1 Then
                        Call RC6Mod.pr_print0(g, ft2, ri, 20 + RC6Mod.chry, "（両側）")
                    End If
                ElseIf dati2(i) = 1 Then
                    Call RC6Mod.pr_print0(g, ft2, ri, 20, "（両側）")
                End If
            End If
        Next i
        ft2.Dispose()

    End Sub

    ''' <summary>
    ''' Reads record n (1-based) with sequential FileGet calls, so the order of reads must match the
    ''' file layout exactly. It reads the title, two lengths and weights, a 5x5 load table, five
    ''' results, a packed code, five load types, five side flags and five names.
    ''' </summary>
    Private Function cmq0_ref(ByRef datf1() As Single, ByRef datf2(,) As Single,
    ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf() As Single,
    ByRef dat_name() As String, ByRef title As String, ByVal n As Integer) As Integer

        FileOpen(1, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call RC6Mod.title_fil(title, 1, (n - 1) * RC6Mod.datsize + 1)
        For i As Integer = 0 To 1
            FileGet(1, datf1(i))
        Next i
        For i As Integer = 0 To Rn
            For j As Integer = 0 To Rn
                FileGet(1, datf2(i, j))
            Next j
        Next i
        For i As Integer = 0 To Rn
            FileGet(1, resf(i))
        Next i
        Dim im As Short
        ' The packed code splits by decimal digits: im = 123 gives dati1(5) = 3, dati1(6) = 2 and
        ' dati1(7) = 1.
        FileGet(1, im)
        dati1(5) = im Mod 10
        dati1(6) = (im Mod 100) \ 10
        dati1(7) = im \ 100
        For i As Integer = 0 To Rn
            FileGet(1, im)
            dati1(i) = im
        Next i
        For i As Integer = 0 To Rn
            FileGet(1, im)
            dati2(i) = im
        Next i
        For i As Integer = 0 To Rn
            Call RC6Mod.name_fil(dat_name(i), 1, 21)
        Next i
        FileClose(1)
        cmq0_ref = 1
    End Function

    ''' <summary>
    ''' Prints pages with no Graphics, which sends output to the PDF document. Each nonzero return
    ''' from cmq0_180 becomes the next page's starting record and opens a new page, and 0 stops the
    ''' loop and resets pr_page_count.
    ''' </summary>
    Sub cmq0_pdf()

        RC6Mod.pr_page_count = 1
        RC6Mod.pr_data_count = 1
        Do
            RC6Mod.pr_data_count = cmq0_180(Nothing)
            If RC6Mod.pr_data_count = 0 Then
                RC6Mod.pr_page_count = 0
                Exit Do
            Else
                RC6Mod.pr_page_count += 1
                RC6Mod.pr_global_page += 1
                RC6Mod._c1pdf.NewPage()
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Rewrites every old-format record by copying its 201 bytes unchanged, then adding five
    ''' 21-wide name fields set to "-". The temporary file then replaces the work file.
    ''' </summary>
    Sub cmq0_convert()
        Dim dati As Byte
        Dim datn(Rn) As String

        For i As Integer = 0 To Rn
            datn(i) = "-"
        Next i
        FileOpen(2, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read)
        FileOpen(1, RC6Mod.FilTmp, OpenMode.Binary, OpenAccess.Write)
        For j As Integer = 1 To RC6Mod.counter
            For i As Integer = 1 To RC6Mod.datsize_old
                FileGet(2, dati)
                FilePut(1, dati)
            Next i
            For i As Integer = 0 To Rn
                Call name_fil(datn(i), 0, 21)
            Next i
        Next j
        FileClose(1)
        FileClose(2)
        ' The work file must be closed before it is deleted and overwritten by the temporary copy.
        System.IO.File.Delete(RC6Mod.FilWrk)
        FileCopy(RC6Mod.FilTmp, RC6Mod.FilWrk)
        System.IO.File.Delete(RC6Mod.FilTmp)
    End Sub
End Class
