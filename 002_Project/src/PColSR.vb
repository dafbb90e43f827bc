''' <summary>
''' Prints the column calculation sheet one page at a time. col_pdf calls col_180 once per page and
''' passes the record index to resume at through RC6Mod.pr_data_count, stopping when col_180 returns
''' 0. col_180 walks the stored records and skips those switched off when selective printing is on.
''' For each record, col_ref reads the binary data from RC6Mod.FilWrk into local arrays, and col_181
''' lays them out as an X/Y two-column table with a shear-formula and materials panel. ext_def seeds
''' the shared RC6Mod tables and counters, including the record stride datsize that col_ref uses to
''' find records.
''' </summary>
Public Class PColSR
    '
    Const Dn1 As Integer = 14
    ''' <summary>
    ''' Highest index of datf1; col_ref reads indices Dn1max down to 28 first, then 0 to 27, so a
    ''' record holds 38 singles for datf1.
    ''' </summary>
    Const Dn1max As Integer = 27 + 10
    Const Dn1maxOld As Integer = 27 'Ver4以前
    ''' <summary>
    ''' Stride between the X and Y blocks of dati1; col_181 also writes this stride as the literal
    ''' 6.
    ''' </summary>
    Const Sn1 As Integer = 6
    ''' <summary>
    ''' Highest index of dati1; Sn1max - 1 = 10 is also the top index of kei_mat, one slot per entry
    ''' of bar_d_c, and col_181 uses it as an offset into datf1 for h'.
    ''' </summary>
    Const Sn1max As Integer = 11
    Const Sn2 As Integer = 5
    ''' <summary>
    ''' Highest index of opt; col_181 also uses it as a datf1 index (15 = Dn1 + 1) when preparing
    ''' the Y-direction section size.
    ''' </summary>
    Const Optmax As Integer = 15
    ''' <summary>
    ''' Highest second index of resf, so each direction holds 36 result values.
    ''' </summary>
    Const Rn As Integer = 35
    Const MAX_RESF As Integer = 27
    Const DATA_BYTE_OLD As Integer = 619 '大梁の最大サイズのため
    Const DATA_BYTE As Integer = 649   '大梁の最大サイズのため
    ''' <summary>
    ''' Threshold at or below which the sQd and rQd rows of a direction are left blank.
    ''' </summary>
    Const UNT1 As Single = 0.001
    Const UNT2 As Single = 0.00001
    '
    Sub ext_def()
        '
        ' ----- setting default values for arguments -----
        ' material DATA
        RC6Mod.bar_m_c(0) = "SD295"
        RC6Mod.bar_m_c(1) = "SD345"
        RC6Mod.bar_m_c(2) = "SD390"
        '
        RC6Mod.bar_d_c(0) = "D10"
        RC6Mod.bar_d_c(1) = "D13"
        RC6Mod.bar_d_c(2) = "D16"
        RC6Mod.bar_d_c(3) = "D19"
        RC6Mod.bar_d_c(4) = "D22"
        RC6Mod.bar_d_c(5) = "D25"
        RC6Mod.bar_d_c(6) = "D29"
        RC6Mod.bar_d_c(7) = "D32"
        RC6Mod.bar_d_c(8) = "D35"
        RC6Mod.bar_d_c(9) = "D38"
        RC6Mod.bar_d_c(10) = "D41"
        '
        RC6Mod.bar_at(0) = 0.71
        RC6Mod.bar_at(1) = 1.27
        RC6Mod.bar_at(2) = 1.99
        RC6Mod.bar_at(3) = 2.87
        RC6Mod.bar_at(4) = 3.87
        RC6Mod.bar_at(5) = 5.07
        RC6Mod.bar_at(6) = 6.42
        RC6Mod.bar_at(7) = 7.94
        RC6Mod.bar_at(8) = 9.57
        RC6Mod.bar_at(9) = 11.4
        RC6Mod.bar_at(10) = 13.4
        '
        RC6Mod.stl_def()
        RC6Mod.stl_def_add()
        '
        ' ----- setting default values for arguments -----
        RC6Mod.set_hp_shape(1)
        RC6Mod.con_use = 21
        RC6Mod.con_g = 24
        RC6Mod.con_mat = 0
        '
        RC6Mod.counter = 0
        RC6Mod.current = 0
        RC6Mod.mode = 0
        RC6Mod.t_count = 0
        RC6Mod.datsize = DATA_BYTE
        RC6Mod.datsize_old = DATA_BYTE_OLD
        RC6Mod.cur_name = ""
        RC6Mod.cur_path = ""
        RC6Mod.pr_xw = 82
        RC6Mod.pr_yw = 24
        '
    End Sub
    '
    Function col_180(ByVal g As System.Drawing.Graphics) As Integer
        ' 柱計算書（鉄骨最初頁）
        ' pc_ok = 1 if print start ok, otherwise pc_ok = 0
        Dim wtl As Integer
        Dim i_wtl As Integer
        Dim datf1(Dn1max) As Single
        Dim datf2(1, 7) As Single
        Dim dati1(Sn1max) As Integer
        Dim dati2(5) As Integer
        Dim data_use(1) As Integer
        Dim data_use_io As Integer
        Dim i As Integer
        Dim opt(Optmax) As Integer
        Dim resf(1, Rn) As Single
        Dim caption As String
        Dim kei_mat() As Integer
        ' Eleven entries, indices 0 to 10, matching the bar diameter table; col_ref fills each
        ' one.
        ReDim kei_mat(Sn1max - 1)
        '
        wtl = RC6Mod.pr_page_count
        i_wtl = RC6Mod.pr_data_count
        '
        RC6Mod.cur_x = RC6Mod.origin_x
        RC6Mod.cur_y = RC6Mod.origin_y
        RC6Mod.pr_page(g, wtl)
        Dim pc_ok As Integer = 0
        Dim pr_nn As Integer = 0
        ' When pr_detail3 is set, every record is read once up front so the main bar (opt(6)) and
        ' hoop (opt(7)) diameters, with their material map kei_mat, are in the bar list before the
        ' detail blocks below are written.
        If RC6Mod.pr_detail3 > 0 Then
            RC6Mod.init_bar_list()
            For i = 1 To RC6Mod.counter
                data_use_io = col_ref(datf1, datf2, dati1, dati2, resf, opt, data_use, caption, kei_mat, i)
                If data_use_io > 0 Then
                    RC6Mod.set_bar_list(0, opt(6), kei_mat)
                    RC6Mod.set_bar_list(0, opt(7), kei_mat)
                End If
            Next
        End If
        '
        If wtl = 1 Then
            RC6Mod.pr_caption_print(g)
            RC6Mod.write_detail(g, 1, "P02")
            RC6Mod.write_detail(g, 2, "P02")
            RC6Mod.write_detail(g, 3, "P02")
            If RC6Mod.pr_query_page() Then
                If RC6Mod.pr_xn = 1 Or pc_ok = 1 Then
                    Return (1)
                End If
                pc_ok = 1
            End If
        End If
        '
        Dim max_data As Integer
        ' With selective printing the loop stops at the highest switched-on index, e.g. counter =
        ' 5 and onoff = 1,0,1,0,0 gives max_data = 3, and record 2 is skipped below.
        If RC6Mod.pr_some_data = 0 Then
            max_data = RC6Mod.counter
        Else 'onoff=1
            max_data = 0
            For i = 1 To RC6Mod.counter
                If RC6Mod.onoff(i) = 1 Then
                    max_data = i
                End If
            Next
        End If

        Dim ben As Integer
        For i = i_wtl To max_data
            'data printing
            ben = 1
            If RC6Mod.pr_some_data = 1 Then
                ben = RC6Mod.onoff(i)
            End If
            If ben = 0 Then
                Continue For
            End If
            ' Rereads record i into the local arrays that col_181 prints.
            data_use_io = col_ref(datf1, datf2, dati1, dati2, resf, opt, data_use, caption, kei_mat, i)
            If data_use_io > 0 Then
                ' On page 1 the detail blocks may have left no room, so the check repeats before
                ' each record; returning i makes the next page begin with this same record.
                If wtl = 1 And RC6Mod.pr_query_page() Then
                    pr_nn = 0
                    If RC6Mod.pr_xn = 1 Or pc_ok = 1 Then
                        Return (i)
                    End If
                    pc_ok = 1
                End If
                col_181(g, datf1, datf2, dati1, dati2, resf, opt, data_use, caption, kei_mat)
                pr_nn = pr_nn + 1
                '
                If i < RC6Mod.counter And pr_nn = RC6Mod.pr_yn Then
                    'if page change,and print one more page
                    pr_nn = 0
                    ' Worked case with pr_yn = 1, pr_xn = 1, counter = 3, starting at record 1 and
                    ' no early break: record 1 prints, pr_nn reaches 1 and the call returns 2; the
                    ' next call prints record 2 and returns 3; the last prints record 3, where i <
                    ' counter fails, and falls through to return 0.
                    If RC6Mod.pr_xn = 1 Or pc_ok = 1 Then
                        Return (i + 1)
                    End If
                    pc_ok = 1
                End If
                ' Hands the break flag and the row count on the current page back to RC6Mod.
                RC6Mod.pr_set_info(pc_ok, pr_nn)
            Else
                Return (0)
            End If
        Next
        ' Reached when the record range is exhausted, which makes col_pdf stop.
        Return (0)
    End Function
    '
    Private Sub col_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf(,) As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer)
        'column rate printer
        Dim wc As String
        Dim bar(6) As Single
        Dim wstr(3) As String
        Dim gfont As System.Drawing.Font
        Dim k, l As Integer
        Dim stl(7) As Single
        '
        gfont = New System.Drawing.Font(RC6Mod.pr_font_name, RC6Mod.pr_font_size1)
        RC6Mod.pr_scale_x = 1
        RC6Mod.pr_scale_y = 1
        RC6Mod.pr_title_print(g, title, 0)
        RC6Mod.pr_box(g, 0, RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 1)
        ' Horizontal offset from the X column to the Y column, in characters.
        Dim dy As Integer = 16
        Dim xet As Single = 4
        'caption
        RC6Mod.pr_print1(g, gfont, 1, 22, "X方向")
        RC6Mod.pr_print1(g, gfont, 1, 38, "Y方向")
        RC6Mod.pr_print1(g, gfont, 2, 2, "断面")
        RC6Mod.pr_print1(g, gfont, 3, 2, "主筋")
        RC6Mod.pr_print1(g, gfont, 4, 2, "HOOP")
        RC6Mod.pr_print1(g, gfont, 5, 2, "鉄骨部材")
        '
        RC6Mod.pr_print1(g, gfont, 7, 0, "長期 NL")
        RC6Mod.pr_print1(g, gfont, 8, xet, "sMo")
        RC6Mod.pr_print1(g, gfont, 9, xet, "rNc, rNt")
        RC6Mod.pr_print1(g, gfont, 10, xet, " ML  (検定)")
        RC6Mod.pr_print1(g, gfont, 11, xet, " QL  (検定)")
        RC6Mod.pr_print1(g, gfont, 12, 0, "短期 NE")
        RC6Mod.pr_print1(g, gfont, 13, xet, " ME")
        RC6Mod.pr_print1(g, gfont, 14, xet, " NS+, NS-")
        RC6Mod.pr_print1(g, gfont, 15, xet, "sMo")
        RC6Mod.pr_print1(g, gfont, 16, xet, "rNc, rNt")
        RC6Mod.pr_print1(g, gfont, 17, xet, " MS+ (検定)")
        RC6Mod.pr_print1(g, gfont, 18, xet, " MS- (検定)")
        RC6Mod.pr_print1(g, gfont, 19, 0, "短期 QS,  QE")
        RC6Mod.pr_print1(g, gfont, 20, xet, "sQa, rQa")
        RC6Mod.pr_print1(g, gfont, 21, xet, "sQd  (検定)")
        RC6Mod.pr_print1(g, gfont, 22, xet, "rQd  (検定)")
        If opt(0) = 0 Then
            ' Writes into the caller's datf1 (an array passed ByVal is still the same array), so
            ' the Y column at indices 14 and 15 shows the section: for opt(0) = 0 the two X
            ' dimensions swapped, otherwise the single X dimension again. col_ref refills these
            ' indices before the next record.
            datf1(Dn1) = datf1(1) : datf1(Optmax) = datf1(0)
        Else
            datf1(Optmax) = datf1(1)
        End If

        Dim csg As Single = 1
        Dim csp As Single = 18
        Dim xd As Integer
        For k = 0 To 1
            ' opt(0) = 0 prints two dimensions joined by " x ", any other value one dimension
            ' followed by φ.
            If ud(k) = -1 Then
                wstr(k) = ""
            Else
                If opt(0) = 0 Then
                    wstr(k) = Format(datf1(k * Dn1), "#####0") & " x " & Format(datf1(k * Dn1 + 1), "#####0")
                Else
                    wstr(k) = Format(datf1(k * Dn1 + 1), "#####0") & "φ"
                End If
            End If
        Next
        RC6Mod.pr_print2(g, gfont, pp(csg), csp, wstr(0), csp + dy, wstr(1))
        '
        For k = 0 To 1
            ' For opt(0) other than 0 both columns show the larger of the X and Y bar counts
            ' dati1(0) and dati1(6), e.g. 8 and 12 print 12 with the diameter name in both.
            If opt(0) = 0 Then
                wstr(k) = CStr(dati1(k * (Sn1))) & "-" & RC6Mod.bar_d_c(opt(6))
            Else
                If dati1(0) > dati1(6) Then
                    xd = dati1(0)
                Else
                    xd = dati1(6)
                End If
                wstr(k) = CStr(xd) & "-" & RC6Mod.bar_d_c(opt(6))
            End If
        Next
        RC6Mod.pr_print2(g, gfont, pp(csg), csp, wstr(0), csp + dy, wstr(1))
        '
        For k = 0 To 1
            ' Hoop text is count-diameter@pitch, read from dati1 offsets 1 and 2 of each
            ' direction.
            If ud(k) <> -1 Then
                wstr(k) = CStr(dati1(k * Sn1 + 1))
                wstr(k) = wstr(k) & "-" & RC6Mod.bar_d_c(opt(7))
                wstr(k) = wstr(k) & "@" & CStr(dati1(k * Sn1 + 2))
            Else
                wstr(k) = ""
            End If
        Next
        RC6Mod.pr_print2(g, gfont, pp(csg), csp, wstr(0), csp + dy, wstr(1))
        'steel
        Dim kd, kd2 As Integer
        kd = 0 : kd2 = 1
        ' opt(4) 5 or 6 selects a box section (kd = 1), 7 or 8 a round one (kd = 2), and the lower
        ' code of each pair the 被覆型 caption (kd2 = 0); every other code keeps kd = 0 and prints H
        ' or T shapes per direction.
        If opt(4) = 5 Or opt(4) = 6 Then
            kd = 1
            If opt(4) = 5 Then kd2 = 0
        ElseIf opt(4) = 7 Or opt(4) = 8 Then
            kd = 2
            If opt(4) = 7 Then kd2 = 0
        End If
        '
        For k = 0 To 3 : wstr(k) = "" : Next k
        If kd = 0 Then
            For k = 0 To 1
                ' opt(4) = 4 leaves X blank and opt(4) = 3 leaves Y blank. Types below 3 take
                ' dimensions from stl_shp for the section number in dati2(2 + k), types above 3
                ' from datf2, and type 3 gets the BH/BT prefix. The T prefix goes to Y when opt(4)
                ' is 1 and to X when it is 2.
                If k = 0 And opt(4) = 4 Then
                    'ok
                    Continue For
                ElseIf k = 1 And opt(4) = 3 Then
                    Exit For
                    'end
                ElseIf dati2(k) <> 3 Then
                    '<>H
                    If dati2(k) < 3 Then
                        RC6Mod.stl_shp(dati2(2 + k), stl, bar) 'zero shape 
                    Else
                        For l = 0 To 3 : stl(l) = datf2(k, l) : Next l
                    End If
                    If (opt(4) = 1 And k = 1) Or (opt(4) = 2 And k = 0) Then
                        wc = "T-"
                    Else
                        wc = "H-"
                    End If
                Else
                    For l = 0 To 3 : stl(l) = datf2(k, l) : Next l
                    If (opt(4) = 1 And k = 1) Or (opt(4) = 2 And k = 0) Then
                        wc = "BT-"
                    Else
                        wc = "BH-"
                    End If
                End If
                ' Each shape is split over two rows: prefix with the first two dimensions, then
                ' the last two.
                wstr(2 * k) = wc & RC6Mod.float_to_str(stl(0), 0) & "x" & RC6Mod.float_to_str(stl(1), 0)
                wstr(2 * k + 1) = "x" & RC6Mod.float_to_str(stl(2), 0) & "x" & RC6Mod.float_to_str(stl(3), 0)
            Next k
            RC6Mod.pr_print2(g, gfont, pp(csg), csp, wstr(0), csp + dy, wstr(2))
            RC6Mod.pr_print2(g, gfont, pp(csg), csp, wstr(1), csp + dy, wstr(3))
        Else
            If kd = 1 Then
                wstr(0) = "□-" & RC6Mod.float_to_str(datf2(0, 0), 0) & "x" & RC6Mod.float_to_str(datf2(0, 1), 0) & _
                           "x" & RC6Mod.float_to_str(datf2(0, 2), 0)
                ' The fourth box dimension is appended only when it exceeds 0.01, so a zero prints
                ' three dimensions.
                If datf2(0, 3) > 0.01 Then wstr(0) = wstr(0) & "x" & RC6Mod.float_to_str(datf2(0, 3), 0)
            Else
                wstr(0) = "○-" & RC6Mod.float_to_str(datf2(0, 0), 0) & "x" & RC6Mod.float_to_str(datf2(0, 1), 0)
            End If
            If kd2 = 0 Then
                wstr(1) = "( 被覆型 )"
            Else
                wstr(1) = "( 充填被覆型 )"
            End If
            RC6Mod.pr_print1(g, gfont, pp(csg), csp, wstr(0))
            RC6Mod.pr_print1(g, gfont, pp(csg), csp, wstr(1))
        End If
        'long
        csp = 16
        csg = csg + 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                wstr(k) = col_182(resf(k, 0))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        '
        csg = csg + 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                wstr(k) = col_182(resf(k, 10))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        '
        csg = csg + 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                ' resf(k, 15) is printed with its sign reversed.
                wstr(k) = col_182(resf(k, 16)) & "," & col_182(-resf(k, 15))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        '
        csg = csg + 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                ' col_183 appends the check ratio in parentheses after the force.
                wstr(k) = col_182(resf(k, 3)) & col_183(resf(k, 22))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        '
        csg = csg + 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                wstr(k) = col_182(resf(k, 5)) & col_183(resf(k, 25))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        csg = csg + 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                ' NE and ME come from the input block datf1, not from resf.
                wstr(k) = col_182(datf1(k * Dn1 + 4))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        '
        csg = csg + 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                wstr(k) = col_182(datf1(k * Dn1 + 6))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        'short
        csg = csg + 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                wstr(k) = col_182(resf(k, 1)) & "," & col_182(resf(k, 2))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        '
        csg = csg + 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                wstr(k) = col_182(resf(k, 11))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        '
        csg = csg + 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                wstr(k) = col_182(resf(k, 19)) & "," & col_182(-resf(k, 18))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        '
        csg = csg + 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                wstr(k) = col_182(resf(k, 4)) & col_183(resf(k, 23))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        '
        csg = csg + 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                ' The MS- row carries only its ratio, padded to line up under the MS+ values.
                wstr(k) = "       " & col_183(resf(k, 24))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        '
        csg = csg + 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                ' QS is the sum of resf 6 and 7; QE is datf1 offset 8 of the direction.
                wstr(k) = col_182(resf(k, 6) + resf(k, 7)) & "," & col_182(datf1(k * Dn1 + 8))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        '
        csg = csg + 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                ' Allowable shear is recovered as demand divided by its check ratio, e.g. resf 6 =
                ' 50 with ratio resf 26 = 0.5 prints 100. A ratio of 0.001 or less prints 0, or
                ' omits the rQa part, instead of dividing.
                If resf(k, 26) > 0.001 Then
                    wstr(k) = col_182(resf(k, 6) / resf(k, 26))
                Else
                    wstr(k) = "      0"
                End If
                If resf(k, 27) > 0.001 Then wstr(k) = wstr(k) & "," & col_182(resf(k, 7) / resf(k, 27))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        '
        csg = csg + 1
        For k = 0 To 1
            ' The sQd and rQd rows appear only for a direction whose shear part exceeds UNT1.
            If (ud(k) <> -1) And (resf(k, 6) > UNT1) Then
                wstr(k) = col_182(resf(k, 6)) & col_183(resf(k, 26))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        csg = csg + 1
        For k = 0 To 1
            If (ud(k) <> -1) And (resf(k, 7) > UNT1) Then
                wstr(k) = col_182(resf(k, 7)) & col_183(resf(k, 27))
                RC6Mod.pr_print1(g, gfont, csg, csp + dy * k, wstr(k))
            End If
        Next
        '
        ' rQdの計算式
        csg = 1
        csp = 50
        RC6Mod.pr_print1(g, gfont, pp(csg), csp, "短期設計せん断力rQdの計算式")
        For k = 0 To 1
            If ud(k) <> -1 Then
                If k = 0 Then
                    wstr(0) = "X方向:"
                Else
                    wstr(0) = "Y方向:"
                End If
                ' dati1 offset 3 of each direction picks the formula: 0 for the ratio times Qd,
                ' and 1 for the sum of yield moments over h' with a top and a bottom line. Any
                ' other value gives the amplified QE form whose factor is datf1 offset 12.
                If dati1(k * 6 + 3) = 0 Then
                    wstr(1) = "(rMd/M)･Qd"
                    RC6Mod.pr_print2(g, gfont, pp(csg), csp + 2, wstr(0), csp + 10, wstr(1))
                ElseIf dati1(k * 6 + 3) = 1 Then
                    wstr(1) = "ΣrMy/h'"
                    wstr(1) = wstr(1) & " (h' = " & _
                    Format(datf1(k * Dn1 + Sn1max), "##0.00") & ")"
                    RC6Mod.pr_print2(g, gfont, pp(csg), csp + 2, wstr(0), csp + 10, wstr(1))
                    For l = 0 To 1
                        If l = 0 Then
                            wstr(l) = "柱頭: "
                        Else
                            wstr(l) = "柱脚: "
                        End If
                        ' Offsets 4 and 5 choose column or beam yield for top and bottom; the
                        ' column My is resf 28, the beam My datf1 offsets 9 and 10. wstr(1) is
                        ' printed before l = 1 reuses it as the bottom label.
                        If dati1(k * 6 + 4 + l) = 0 Then
                            wstr(l + 1) = "柱降伏"
                            wstr(l + 1) = wstr(l + 1) & " (My = " & _
                            Trim(col_182(resf(k, 28))) & ")"
                        Else
                            wstr(l + 1) = "梁降伏"
                            wstr(l + 1) = wstr(l + 1) & " (My = " & _
                            Trim(col_182(datf1(k * Dn1 + 9 + l))) & ")"
                        End If
                        RC6Mod.pr_print2(g, gfont, pp(csg), csp + 3, wstr(l), csp + 10, wstr(l + 1))
                    Next l
                Else
                    wstr(1) = "(rMd/M)･(QL+" & Format(datf1(k * Dn1 + 12), "0.00") & "QE)"
                    RC6Mod.pr_print2(g, gfont, pp(csg), csp + 2, wstr(0), csp + 10, wstr(1))
                End If
            End If
        Next
        'ウェブ効き
        csg = csg + 1
        wstr(1) = "ウェブの曲げ耐力: "
        If opt(9) = 1 Then
            wstr(1) = wstr(1) & "考慮"
        Else
            wstr(1) = wstr(1) & "無視"
        End If
        RC6Mod.pr_print1(g, gfont, pp(csg), csp, wstr(1))
        ' num_out_22 fills wc by reference with the formatted effective web ratio from datf1(31).
        RC6Mod.num_out_22(datf1(31), wc)
        wstr(2) = "ウェブの有効率: " & wc
        RC6Mod.pr_print1(g, gfont, pp(csg), csp, wstr(2))

        '
        ' material DATA
        csg = csg + 1
        RC6Mod.pr_print1(g, gfont, pp(csg), csp, "使用材料")
        ' The steel grade comes from the stl_c table unless a box or round section has opt(5) 0 or
        ' 2, which print fixed tube grades instead.
        wc = RC6Mod.stl_c(opt(5))
        If kd = 1 Then
            If opt(5) = 0 Then
                wc = "STKR400"
            ElseIf opt(5) = 2 Then
                wc = "STKR400"
            End If
        ElseIf kd = 2 Then
            If opt(5) = 0 Then
                wc = "STK400"
            ElseIf opt(5) = 2 Then
                wc = "STK400"
            End If
        End If
        wstr(0) = "鉄骨: " & wc
        If opt(8) = 0 Then
            wstr(1) = "Fc"
        Else
            wstr(1) = "Lc"
        End If
        wstr(1) = "コンクリート: " & wstr(1) & Format(datf1(28), "#####")
        ' kei_mat maps a bar diameter index to its material index in bar_m_c, so the main bar and
        ' hoop grades follow their own diameters.
        wstr(2) = "鉄筋: " & RC6Mod.bar_m_c(kei_mat(opt(6))) & "(主筋)・" & _
                    RC6Mod.bar_m_c(kei_mat(opt(7))) & "(HOOP)"
        For k = 0 To 2
            RC6Mod.pr_print1(g, gfont, pp(csg), csp, wstr(k))
        Next
        'draw box line
        csp = 49
        RC6Mod.pr_line(g, 0, 2 * RC6Mod.line_h, csp * RC6Mod.chrx, 2 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 0, 5 * RC6Mod.line_h, csp * RC6Mod.chrx, 5 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 0, 7 * RC6Mod.line_h, csp * RC6Mod.chrx, 7 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 0, 12 * RC6Mod.line_h, csp * RC6Mod.chrx, 12 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 0, 19 * RC6Mod.line_h, csp * RC6Mod.chrx, 19 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 17 * RC6Mod.chrx, RC6Mod.line_h, 17 * RC6Mod.chrx, 23 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 33 * RC6Mod.chrx, RC6Mod.line_h, 33 * RC6Mod.chrx, 23 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, csp * RC6Mod.chrx, RC6Mod.line_h, csp * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 0, 1)
        gfont.Dispose()
    End Sub
    '
    Private Function col_182(ByVal s As Single) As String
        ' Formats a value with num_out_70; an empty result is replaced by a right-aligned 0 of
        ' seven characters so the columns stay aligned.
        Dim a As String
        RC6Mod.num_out_70(s, a)
        If a = "" Then a = "      0"
        col_182 = a
    End Function
    '
    Private Function col_183(ByVal s As Single) As String
        ' Formats a check ratio with num_out_22 and wraps it as two spaces plus the value in
        ' parentheses.
        Dim a As String
        RC6Mod.num_out_22(s, a)
        col_183 = "  (" & a & ")"
    End Function
    '
    Private Function pp(ByRef k As Single) As Single
        ' Increments the caller's row counter in place and returns the new value, so each pp(csg)
        ' used as an argument moves printing down one row; e.g. csg = 1 gives row 2.
        k = k + 1
        pp = k
    End Function
    '
    Private Function col_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        ' Reads record n from the work file into the caller's arrays in a fixed order that must
        ' match the file layout, and always returns 1.
        Dim i, j As Integer
        Dim dat_s As Short
        '
        FileOpen(1, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read, OpenShare.Default, -1)
        ' Records are fixed-size and 1-based: record n starts at byte (n - 1) * datsize + 1, e.g.
        ' n = 3 with datsize 649 starts at 1299. title_fil is given that position and the title;
        ' the FileGet calls below continue from the current file position.
        RC6Mod.title_fil(title, 1, (n - 1) * RC6Mod.datsize + 1)
        ' The ten values at datf1 indices 37 down to 28 are stored first and in descending order,
        ' ahead of the 28-value block 0 to 27.
        For i = Dn1max To 28 Step -1
            FileGet(1, datf1(i))
        Next i
        For i = 0 To 27
            FileGet(1, datf1(i))
        Next i
        For i = 0 To 1
            For j = 0 To 7 : FileGet(1, datf2(i, j)) : Next
        Next i
        For i = 0 To 1
            For j = 0 To Rn : FileGet(1, resf(i, j)) : Next
        Next i
        ' Integer fields are stored as 2-byte Shorts and widened on read.
        For i = 0 To Sn1max
            FileGet(1, dat_s) : dati1(i) = dat_s
        Next i
        For i = 0 To 5
            FileGet(1, dat_s) : dati2(i) = dat_s
        Next i
        For i = 0 To Optmax
            FileGet(1, dat_s) : opt(i) = dat_s
        Next i
        For i = 0 To 1
            FileGet(1, dat_s) : ud(i) = dat_s
        Next i
        ' Eleven material indices, one per bar diameter.
        For i = 0 To 10
            FileGet(1, dat_s) : kei_mat(i) = dat_s
        Next i
        FileClose(1)
        Return (1)
    End Function
    '
    Sub col_pdf()
        '
        RC6Mod.pr_page_count = 1
        RC6Mod.pr_data_count = 1
        Do While True
            RC6Mod.pr_data_count = col_180(Nothing)
            If RC6Mod.pr_data_count = 0 Then
                RC6Mod.pr_page_count = 0
                Exit Do
            Else
                RC6Mod.pr_page_count = RC6Mod.pr_page_count + 1
                RC6Mod.pr_global_page = RC6Mod.pr_global_page + 1
                RC6Mod._c1pdf.NewPage()
            End If
        Loop
        '
    End Sub
    '
End Class
