' Prints steel member check results, one record per entry, reading each record from the binary
' work file RC6Mod.FilWrk and writing it out through RC6Mod's print helpers. col_s_pdf drives the
' pages. It calls col_s_180 once per page, and each call prints a header plus as many records as
' fit, then returns the record to resume at, or 0 when finished. For each record, col_s_ref reads
' the fixed-layout fields into arrays, col_s_181 formats them as text rows, and col_s_182 draws up
' to three load diagrams through modCmq. All state is shared through RC6Mod fields such as
' counters, cursor, scale and datsize, and ext_def sets the record sizes that col_s_ref and
' shape_check use for their byte offsets.
Imports C1.C1Pdf

Public Class PCol_s

    ''' <summary>
    ''' Index-to-shape-number table filled by the constructor: entries 0 to 11 map to themselves and
    ''' 12 to 14 map to 13 to 15, so 12 is never produced.
    ''' </summary>
    Dim DATA_TO_SNUM(14) As Integer

    ''' <summary>
    ''' Threshold for treating a Single as nonzero in the printout; for example, an M of 0.0005
    ''' counts as zero, so the load direction is left out.
    ''' </summary>
    Const EPS As Single = 0.001
    Const EPP As Single = 0.0001
    Const Dn As Integer = 8
    ''' <summary>
    ''' Last index of the result array: col_s_ref fills resf(0) through resf(16), and col_s_181
    ''' reads resf(Rn) as the deflection ratio.
    ''' </summary>
    Const Rn As Integer = 16
    Const MAX_RESF As Integer = 12
    Const MAX_PIC As Integer = 2
    Const MAX_SHAPE As Integer = 14

    ''' <summary>
    ''' Record sizes in bytes; ext_def stores them in RC6Mod.datsize and datsize_old, and record n
    ''' starts at byte (n-1)*datsize+1.
    ''' </summary>
    Const DATA_BYTE_OLD As Integer = 257
    Const DATA_BYTE As Integer = 287

    Sub New()
        DATA_TO_SNUM(0) = 0
        DATA_TO_SNUM(1) = 1
        DATA_TO_SNUM(2) = 2
        DATA_TO_SNUM(3) = 3
        DATA_TO_SNUM(4) = 4
        DATA_TO_SNUM(5) = 5
        DATA_TO_SNUM(6) = 6
        DATA_TO_SNUM(7) = 7
        DATA_TO_SNUM(8) = 8
        DATA_TO_SNUM(9) = 9
        DATA_TO_SNUM(10) = 10
        DATA_TO_SNUM(11) = 11
        DATA_TO_SNUM(12) = 13
        DATA_TO_SNUM(13) = 14
        DATA_TO_SNUM(14) = 15
    End Sub
    ''' <summary>
    ''' Resets the shared RC6Mod counters and names, sets the record sizes and the 82 by 16 print
    ''' area that col_s_181 frames with pr_box, then loads the shape tables, user shapes and
    ''' load-diagram defaults.
    ''' </summary>
    Public Sub ext_def()
        RC6Mod.counter = 0
        RC6Mod.current = 0
        RC6Mod.mode = 0
        RC6Mod.t_count = 0
        RC6Mod.datsize = DATA_BYTE
        RC6Mod.datsize_old = DATA_BYTE_OLD
        RC6Mod.cur_name = ""

        RC6Mod.cur_path = ""
        RC6Mod.pr_xw = 82
        RC6Mod.pr_yw = 16

        RC6Mod.stl_def()
        RC6Mod.stl_def_add()
        RC6Mod.read_user_shape()
        RC6Mod.set_hp_shape(0)

        modCmq.ext_def_cmq()

    End Sub

    Public Function col_s_180(ByVal g As Graphics) As Integer
        Dim n_data, ix, kcmq As Integer
        Dim datf1(8) As Single
        Dim datf2(2, 4) As Single
        Dim datf3(7) As Single
        Dim dati1() As Integer
        Dim dati2() As Integer
        Dim i As Integer
        Dim dati3() As Integer
        Dim opt() As Integer
        Dim i_page, i_flag, i_line As Integer
        Dim res_f(16) As Single
        Dim title As String = Nothing

        ReDim dati1(2)
        ReDim dati2(2)
        ReDim dati3(11)
        ReDim opt(4)

        ' pr_data_count is the 1-based record this page starts with: 1 on the first page, and
        ' afterwards whatever the previous call returned.
        i_page = RC6Mod.pr_page_count
        n_data = RC6Mod.pr_data_count

        RC6Mod.cur_x = RC6Mod.origin_x
        RC6Mod.cur_y = RC6Mod.origin_y

        RC6Mod.pr_page(g, i_page)      'page_head
        i_flag = 0
        i_line = 0

        ' Page 1 carries the caption and two detail blocks first; i_flag is still 0 here, so a
        ' full page returns 1 when pr_xn is 1 and otherwise only sets i_flag.
        If i_page = 1 Then      'title
            RC6Mod.pr_caption_print(g)
            RC6Mod.write_detail(g, 1, "S02")
            RC6Mod.write_detail(g, 2, "S02")
            If RC6Mod.pr_query_page() Then
                If RC6Mod.pr_xn = 1 Or i_flag = 1 Then
                    Return 1
                Else
                    i_flag = 1
                End If
            End If
        End If

        ' ix is the last record to print: counter when printing everything, or the highest record
        ' with onoff 1 in selection mode, which stays 0 if none is selected so the loop never
        ' runs.
        If RC6Mod.pr_some_data = 0 Then
            ix = RC6Mod.counter
        Else
            ix = 0
            For kcmq = 1 To RC6Mod.counter
                If RC6Mod.onoff(kcmq) = 1 Then ix = kcmq
            Next
        End If

        For kcmq = n_data To ix
            i = 1
            If RC6Mod.pr_some_data = 1 Then
                i = RC6Mod.onoff(kcmq)
            End If

            If i <> 0 Then
                If col_s_ref(datf1, datf2, datf3, dati1, dati2, dati3, opt, res_f, title, kcmq) > 0 Then

                    ' On page 1 the space check runs before each record because of the caption;
                    ' returning kcmq makes the next page start with this same record.
                    If i_page = 1 And RC6Mod.pr_query_page() Then
                        i_line = 0
                        If RC6Mod.pr_xn = 1 Or i_flag = 1 Then Return kcmq
                        i_flag = 1
                    End If

                    col_s_181(g, datf1, datf2, datf3, dati1, dati2, dati3, opt, res_f, title)

                    ' Example: with pr_yn 4 and pr_xn 2, the fourth record resets i_line and sets
                    ' i_flag, and the eighth returns kcmq+1 so the next page starts at the ninth;
                    ' on the last record nothing is returned early.
                    i_line = i_line + 1
                    If kcmq < RC6Mod.counter And i_line = RC6Mod.pr_yn Then
                        i_line = 0
                        If RC6Mod.pr_xn = 1 Or i_flag = 1 Then Return kcmq + 1
                        i_flag = 1
                    End If
                    ' The updated i_flag and i_line are handed to RC6Mod after every printed
                    ' record, including right after a wrap.
                    RC6Mod.pr_set_info(i_flag, i_line)
                Else
                    ' As shown, col_s_ref always returns 1, so this branch is reached only if that
                    ' changes.
                    Return 0
                End If
            End If
        Next
        Return 0

    End Function
    ''' <summary>
    ''' Prints one record as a framed block using pr_print1 rows 1 to 14, with dati3 indices
    ''' meaning: 0 shape code, 2 bolt count, 4 bolts shown when 0, 5 check-ratio form, 7 long or
    ''' short term, 8 axis, 10 direct stress input.
    ''' </summary>
    Private Sub col_s_181(ByVal g As Graphics, ByVal datf1() As System.Single, ByVal datf2(,) As System.Single, ByVal datf3() As System.Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal dati3() As Integer, ByVal opt() As Integer, ByVal resf() As System.Single, ByVal title As String)
        Dim s1 As String = Nothing
        Dim s2 As String
        Dim num_f As Single
        Dim f1 As New Font(RC6Mod.pr_font_name, RC6Mod.pr_font_size1)
        Dim igetac As Integer

        ' Scales go back to 1 because col_s_182 changes them for the diagrams of the previous
        ' record.
        RC6Mod.pr_scale_x = 1.0
        RC6Mod.pr_scale_y = 1.0
        RC6Mod.pr_title_print(g, title, 0)

        RC6Mod.pr_box(g, 0, RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 1)

        RC6Mod.num_out_32(datf1(0), s1)

        s2 = "部材長: " & Trim(s1) & "m"

        s2 = s2 & ", 荷重種別: "
        If dati3(7) = 0 Then
            s2 = s2 & "長期"
        Else
            s2 = s2 & "短期"
        End If

        ' The axis text is added only when M or Q exceeds EPS.
        If resf(0) > EPS Or resf(1) > EPS Then
            s2 = s2 & ", 荷重の作用方向: "
            If dati3(8) = 0 Then
                s2 = s2 & "強軸回り"
            Else
                s2 = s2 & "弱軸回り"
            End If
        End If

        RC6Mod.pr_print1(g, f1, 1, 2, s2)

        If dati3(10) <> 0 Then
            RC6Mod.pr_print1(g, f1, 5, 9, "応力は直接入力による")
        End If

        ' An empty result from num_out_51 becomes "0.0" so that no value label ends blank.
        RC6Mod.num_out_51(resf(0), s1)

        If s1 = "" Then
            s1 = "0.0"
        End If
        s2 = "応力   M = " & Trim(s1)


        RC6Mod.num_out_51(resf(1), s1)

        If s1 = "" Then
            s1 = "0.0"
        End If
        s2 = s2 & ", Q = " & Trim(s1)

        ' N uses num_out_32 with fallback "0.00" when unit_si is 0, and num_out_51 with fallback
        ' "0.0" otherwise.
        If RC6Mod.unit_si = 0 Then
            RC6Mod.num_out_32(datf1(5), s1)
            If s1 = "" Then s1 = "0.00"
        Else
            RC6Mod.num_out_51(datf1(5), s1)
            If s1 = "" Then s1 = "0.0"
        End If
        s2 = s2 & ", N = " & Trim(s1)
        RC6Mod.pr_print1(g, f1, 8, 2, s2)

        s2 = "部材 "

        ' Shape codes of 12 and above shift up by one, so 12 becomes 13 and 14 becomes 15, the same
        ' gap as in DATA_TO_SNUM.
        If dati3(0) < 12 Then
            igetac = dati3(0)
        Else
            igetac = dati3(0) + 1
        End If

        RC6Mod.prn_stl(igetac, datf3, opt(0), s1)
        s2 = s2 & s1

        ' Bolt text only when dati3(4) is 0: count, blt_c(opt(4)), then the H.T.B. grade or
        ' ordinary bolt, and one-face when the ones digit of opt(3) is 0, two-face otherwise.
        If dati3(4) = 0 Then
            s2 = s2 & ", 端部ボルト "
            s2 = s2 & Format(dati3(2), "###") & "-" & RC6Mod.blt_c(opt(4))
            If opt(1) = 0 Then
                s2 = s2 & " (H.T.B. " & RC6Mod.htb_c(opt(2))
            Else
                s2 = s2 & " (中ボルト"
            End If
            If opt(3) Mod 10 = 0 Then
                s2 = s2 & " 一面)"
            Else
                s2 = s2 & " 二面)"
            End If
        End If

        RC6Mod.pr_print1(g, f1, 9, 2, s2)

        If resf(13) > 100000.0 Then
            s2 = "A = " & RC6Mod.float_to_str(resf(13), 1)
        Else
            s2 = "A = " & Format(resf(13), "#####.0")
        End If

        ' For shape code 6 the same resf(11) and resf(12) slots print as Iu and Iv, always in
        ' fixed format.
        If dati3(0) <> 6 Then
            If resf(11) > 10000000.0 Then
                s2 = s2 & ", I = " & RC6Mod.float_to_str(resf(11), 1)
            Else
                s2 = s2 & ", I = " & Format(resf(11), "#######.0")
            End If

            If resf(12) > 1000000.0 Then
                s2 = s2 & ", Z = " & RC6Mod.float_to_str(resf(12), 1)
            Else
                s2 = s2 & ", Z = " & Format(resf(12), "######.0")
            End If
        Else
            s2 = s2 & ", Iu = " & Format(resf(11), "#######.0")
            s2 = s2 & ", Iv = " & Format(resf(12), "#######.0")
        End If

        ' lkx and lky are printed only when datf1(1) exceeds EPS; datf1(2) has no test of its own.
        If datf1(1) > EPS Then
            RC6Mod.num_out_32(datf1(1), s1)
            s2 = s2 & ", lkx = " & Trim(s1)

            RC6Mod.num_out_32(datf1(2), s1)
            s2 = s2 & ", lky = " & Trim(s1) & "m"
        End If

        RC6Mod.pr_print1(g, f1, 10, 9, s2)

        s2 = ""

        ' λx and λy need N (datf1(5)) above EPS; the separator comma is added only when λ1
        ' follows, so the row never ends in ", ".
        If datf1(5) > EPS Then
            RC6Mod.num_out_41(resf(8), s1)

            s2 = "λx = " & Trim(s1)

            RC6Mod.num_out_41(resf(9), s1)

            s2 = s2 & ", λy = " & Trim(s1)

            If resf(10) > EPS Then
                s2 = s2 & ", "
            End If

        End If

        ' λ1 comes with l1 from datf1(6), plus t from datf1(7) when above EPS, closed with "mm)".
        If resf(10) > EPS Then

            RC6Mod.num_out_41(resf(10), s1)
            s2 = s2 & "λ1 = " & Trim(s1)

            RC6Mod.num_out_41(datf1(6), s1)
            s2 = s2 & " (l1 = " & Trim(s1)


            If datf1(7) > EPS Then
                s2 = s2 & ", t = " & RC6Mod.float_to_str(datf1(7), 0)
            End If

            s2 = s2 & "mm)"

        End If

        RC6Mod.pr_print1(g, f1, 11, 9, s2)


        ' num_f is 1, so the allowable stresses print unscaled; ft is always printed, fb and fc
        ' only above EPS.
        num_f = 1.0

        s2 = "許容応力度"
        If dati3(7) = 1 Then
            s2 = s2 & "(短期)"
        End If

        s2 = s2 & "  ft = " & RC6Mod.num_out_f(resf(2) / num_f)
        If resf(3) > EPS Then
            s2 = s2 & ", fb = " & RC6Mod.num_out_f(resf(3) / num_f)
        End If
        If resf(4) > EPS Then
            s2 = s2 & ", fc = " & RC6Mod.num_out_f(resf(4) / num_f)
        End If

        RC6Mod.pr_print1(g, f1, 12, 2, s2)

        s2 = "曲げ検定比 "
        RC6Mod.prn_arg(dati3(5), s1)
        s2 = s2 & s1
        ' Ratio forms 0, 5, 6 and 7 print only the total; others print both terms, e.g. resf(5)
        ' 0.35 and resf(6) 0.20 give "0.35 + 0.20 = 0.55", after the prefix from prn_arg.
        If dati3(5) = 0 Or dati3(5) = 5 Or dati3(5) = 6 Or dati3(5) = 7 Then
            RC6Mod.num_out_22(resf(5) + resf(6), s1)
            s2 = s2 & s1
        Else
            RC6Mod.num_out_22(resf(5), s1)
            s2 = s2 & s1 & " +"
            RC6Mod.num_out_22(resf(6), s1)
            s2 = s2 & s1 & " ="
            RC6Mod.num_out_22(resf(5) + resf(6), s1)
            s2 = s2 & s1
        End If

        If dati3(4) = 0 And resf(7) > EPS Then
            RC6Mod.num_out_22(resf(7), s1)
            s2 = s2 & ", 端部ボルトの検定比" & s1
        End If
        RC6Mod.pr_print1(g, f1, 13, 2, s2)

        ' Deflection is printed only for resf(15) between 0.00001 and 1000, times 10 for mm (0.25
        ' prints 2.5); the ratio resf(16) is truncated and capped at 9999.
        If resf(15) > 0.00001 And resf(15) < 1000.0 Then
            RC6Mod.num_out_41(CSng(10.0 * resf(15)), s1)
            s2 = "変位量 δ = " & Trim(s1) & "mm = 1/ "
            If resf(Rn) > 9999.0 Then
                s2 = s2 & "9999"
            Else
                s2 = s2 & Format(Int(resf(Rn)), "####")
            End If
            RC6Mod.pr_print1(g, f1, 14, 2, s2)
        End If


        ' Horizontal rules at rows 9 and 13 across the full box width of pr_xw*chrx.
        RC6Mod.pr_line(g, 0, 9 * RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, 9 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 0, 13 * RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, 13 * RC6Mod.line_h, 0, 1)

        col_s_182(g, datf1, datf2, dati1, dati2)
        f1.Dispose()

    End Sub
    ''' <summary>
    ''' Draws up to three load diagrams for one record side by side, below the record's top line and
    ''' indented 5 characters.
    ''' </summary>
    Private Sub col_s_182(ByVal g As Graphics, ByVal wk0() As System.Single, ByVal wkf(,) As Single, ByVal wki0() As Integer, ByVal wki1() As Integer)
        Dim f1 As Font
        Dim i, j, ix, lcnt As Integer
        Dim wk(5) As Single
        Dim pwidth As Single
        Dim scalewidth As Integer

        scalewidth = 23
        f1 = New Font(RC6Mod.pr_font_name, RC6Mod.pr_font_size2)

        ' pr_scale_x = 23*chrx/160, so each 160-unit diagram spans 23 character widths; with chrx
        ' 8 the scale is 1.15.
        modCmq.l_g = 50.0
        pwidth = 160.0

        Dim save_y As Single

        ' cur_y is saved and restored so that the diagram offset does not move the cursor row for
        ' what follows.
        save_y = RC6Mod.cur_y
        RC6Mod.pr_scale_x = scalewidth * RC6Mod.chrx / pwidth
        RC6Mod.pr_scale_y = RC6Mod.pr_scale_x
        RC6Mod.cur_x = RC6Mod.cur_x + 5 * RC6Mod.chrx
        RC6Mod.cur_y = RC6Mod.cur_y + RC6Mod.line_h

        ' wk(0) is the member length from datf1(0), and wk(1) to wk(5) take row i of datf2 before
        ' each diagram.
        wk(0) = wk0(0)
        lcnt = 0

        For i = 0 To 2
            ' A cmq index of 0 means the slot is empty and is skipped; only diagrams after the
            ' first drawn one shift right by pr_scale_x*pwidth, so empty slots leave no gap.
            ix = modCmq.get_cmq_index(wki0(i))
            If ix > 0 Then
                If lcnt > 0 Then
                    RC6Mod.cur_x = RC6Mod.cur_x + RC6Mod.pr_scale_x * pwidth
                End If
                lcnt = lcnt + 1
                For j = 0 To 4
                    wk(j + 1) = wkf(i, j)
                Next

                modCmq.pr_shape_r1(g, ix, wk, 30.0)

                ' A flag of 1 in dati2 for the slot adds the "（両側）" label next to that diagram.
                If wki1(i) = 1 Then
                    RC6Mod.pr_print0(g, f1, 10, 20, "（両側）")
                End If
            End If
        Next
        RC6Mod.cur_y = save_y
        f1.Dispose()

    End Sub
    ''' <summary>
    ''' Reads record n through fixed file number 1; FileGet advances the position, so these reads
    ''' must stay in file order, and the ByRef arrays must already have the sizes col_s_180 gives
    ''' them.
    ''' </summary>
    Private Function col_s_ref(ByRef datf1() As System.Single, ByRef datf2(,) As System.Single, ByRef datf3() As System.Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef dati3() As Integer, ByRef opt() As Integer, ByRef resf() As System.Single, ByRef title As String, ByVal n As Integer) As Integer
        Dim i, j As Integer
        Dim wki As Short
        FileSystem.FileOpen(1, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read)

        ' title_fil reads the title starting at the record's first byte; for n 3 and datsize 287
        ' that is byte 575.
        RC6Mod.title_fil(title, 1, (n - 1) * RC6Mod.datsize + 1)

        ' After the title come 49 Singles (datf1(0..7), datf2 row by row, datf3, resf(0..16),
        ' datf1(8)), then 20 Shorts.
        For i = 0 To 7
            FileSystem.FileGet(1, datf1(i))
        Next

        For i = 0 To 2
            For j = 0 To 4
                FileSystem.FileGet(1, datf2(i, j))
            Next
        Next

        For i = 0 To 7
            FileSystem.FileGet(1, datf3(i))
        Next

        For i = 0 To Rn
            FileSystem.FileGet(1, resf(i))
        Next

        FileSystem.FileGet(1, datf1(8))
        For i = 0 To 2
            FileSystem.FileGet(1, wki)
            dati1(i) = wki
        Next

        For i = 0 To 2
            FileSystem.FileGet(1, wki)
            dati2(i) = wki
        Next

        For i = 0 To 6
            FileSystem.FileGet(1, wki)
            dati3(i) = wki
        Next

        For i = 7 To 8
            FileSystem.FileGet(1, wki)
            dati3(i) = wki
        Next


        For i = 0 To 2
            FileSystem.FileGet(1, wki)
            opt(i) = wki
        Next
        FileSystem.FileGet(1, wki)
        opt(4) = wki

        ' The last Short packs four decimal digits: 1213 gives opt(3) 3, dati3(9) 1, dati3(10) 2
        ' and dati3(11) 1.
        FileSystem.FileGet(1, wki)
        opt(3) = wki Mod 10
        dati3(9) = (wki Mod 100) \ 10
        dati3(10) = (wki \ 100) Mod 10
        dati3(11) = wki \ 1000

        FileSystem.FileClose(1)

        ' dati3(3) is not stored in the file; it is a copy of the shape code.
        dati3(3) = dati3(0)
        col_s_ref = 1
    End Function
    ''' <summary>
    ''' Scans every record in the work file and rewrites the shape code and size pair when the size
    ''' exceeds the available patterns, or when the code is 14.
    ''' </summary>
    Sub shape_check()
        Dim icnt As Integer
        Dim wki, w1 As Short
        Dim i, j, k As Integer
        icnt = 0

        FileSystem.FileOpen(1, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)

        For i = 1 To RC6Mod.counter
            j = 0
            k = (i - 1) * RC6Mod.datsize + 1
            ' The pair sits 51+129+79 = 259 bytes past the record start as two consecutive Shorts,
            ' read and written in place.
            k = k + 51 + 129 + 79
            FileSystem.FileGet(1, wki, k)
            FileSystem.FileGet(1, w1)
            ' Example: code 4 with w_pat 3 and a stored size of 90 exceeds 88, so the size is
            ' reset to 85; code 14 is always rewritten, to h_pat when positive, otherwise to code
            ' 2 with size 73.
            If wki = 4 Or wki = 8 Then
                If w1 > 85 + RC6Mod.w_pat Then
                    j = 1
                    w1 = 85
                End If
            ElseIf wki = 5 Or wki = 9 Then
                If w1 > 114 + RC6Mod.c_pat Then
                    j = 1
                    w1 = 114
                End If
            ElseIf wki = 6 Or wki = 10 Then
                If w1 > 141 + RC6Mod.l_pat Then
                    j = 1
                    w1 = 141
                End If
            ElseIf wki = 14 Then
                If RC6Mod.h_pat > 0 Then
                    j = 1
                    w1 = CShort(RC6Mod.h_pat)
                Else
                    j = 1
                    wki = 2
                    w1 = 73
                End If
            End If

            ' Only changed pairs are written back, at the same position k.
            icnt = icnt + j
            If j = 1 Then
                FileSystem.FilePut(1, wki, k)
                FileSystem.FilePut(1, w1)
            End If

        Next

        FileSystem.FileClose(1)

    End Sub
    ''' <summary>
    ''' Each col_s_180 call returns the next start record; 0 ends the loop and resets pr_page_count,
    ''' otherwise the counters advance and NewPage is called on _c1pdf before the next page, so no
    ''' extra page follows the last.
    ''' </summary>
    Public Sub col_s_pdf()
        RC6Mod.pr_page_count = 1
        RC6Mod.pr_data_count = 1
        Do
            RC6Mod.pr_data_count = col_s_180(Nothing)
            If RC6Mod.pr_data_count = 0 Then
                RC6Mod.pr_page_count = 0
                Exit Do
            End If
            RC6Mod.pr_page_count = RC6Mod.pr_page_count + 1
            RC6Mod.pr_global_page = RC6Mod.pr_global_page + 1
            RC6Mod._c1pdf.NewPage()
        Loop
    End Sub

End Class
