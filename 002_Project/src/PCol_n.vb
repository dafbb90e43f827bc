''' <summary>
''' Prints the per-member column calculation sheets. col_n_pdf asks col_n_180 for one page per pass.
''' col_n_180 picks the records to show (all of them, or up to the last one flagged in onoff), reads
''' each fixed-size record from the binary work file FilWrk through col_n_ref, and draws it with
''' col_n_181 in a grid of pr_xn by pr_yn slots. Page state passes between calls through shared
''' fields: pr_page_count marks the cover page and pr_data_count holds the record to resume from.
''' ext_def sets the record stride used to locate records, and shape_check pulls stored section
''' numbers back within the current table limits.
''' </summary>
Public Class PCol_n

    ''' <summary>
    ''' Tolerance below which the buckling length lb and the fill-concrete strength count as not
    ''' given.
    ''' </summary>
    Const EPS As Single = 0.001
    Const EPP As Single = 0.0001
    ''' <summary>
    ''' Highest indices of datf1, dati and resf in the current record layout; col_n_ref fills the
    ''' slots above the old bounds below from an extension block at the end of each record.
    ''' </summary>
    Const Dn = 25, Sn = 12, Rn = 57
    Const DnOld = 21, SnOld = 8, RnOld = 53
    ''' <summary>
    ''' Lowest datf1 index of that extension block, so datf1(22) to datf1(25) are read from it.
    ''' </summary>
    Const MAX_RESF = 22
    ''' <summary>
    ''' Record strides: record n begins at byte (n - 1) * datsize + 1 of FilWrk.
    ''' </summary>
    Const DATA_BYTE_OLD = 421, DATA_BYTE = 451
    Const MAX_SHAPE = 7
    ''' <summary>
    ''' Maps member type codes 0 to 7 to section indices; col_n_181 applies the same mapping in its
    ''' Select Case.
    ''' </summary>
    Dim DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 13, 14, 9, 15}

    ''' <summary>
    ''' Resets the record counters and current file name, sets the record strides and the printable
    ''' area, then loads the steel section tables.
    ''' </summary>
    Public Sub ext_def()
        Dim i As Integer

        counter = 0
        current = 0
        mode = 0
        t_count = 0

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""

        '   リスト文gは 77字、表文字換算行数 16
        pr_xw = 77
        pr_yw = 16

        Call stl_def()
        Call stl_def_add()
        set_hp_shape(1) '一般H形鋼

    End Sub


    ''' <summary>
    ''' Draws one page and returns the record number the next page must start from, or 0 when
    ''' nothing is left. For example, with pr_xn = 2 and pr_yn = 2, records 1 and 2 fill the first
    ''' column. Records 3 and 4 then fill the second column, and 5 is returned.
    ''' </summary>
    Public Function col_n_180(ByVal g As Graphics) As Integer

        Dim n1(), n5(), n3(), i, j, k As Integer
        Dim datf1(Dn), datf2(7), sin, cos, resf(Rn) As Single
        Dim ct As String
        Dim pcount, ec, ret As Integer
        Dim title As String

        ReDim n1(Sn)
        ReDim n5(4)
        ReDim n3(1)
        pcount = pr_page_count
        k = pr_data_count
        cur_x = origin_x
        cur_y = origin_y

        Call pr_page(g, pcount)
        title = ""
        Dim px As Integer = 0
        Dim py As Integer = 0
        ' Only the first page carries the cover caption and details. px is still 0 at this point,
        ' so only pr_xn = 1 ends the page here. Returning 1 restarts the records on page 2.
        If pcount = 1 Then
            '   表紙を印刷

            Call pr_caption_print(g)
            '   表紙に印刷するデータの部分を印刷
            Call write_detail(g, 1, "S07")
            Call write_detail(g, 2, "S07")

            If pr_query_page() = True Then '頁内照会
                If pr_xn = 1 Or px = 1 Then
                    col_n_180 = 1
                    Exit Function
                End If
                px = 1
            End If

        End If

        ' ec is the last record to visit. With a selection active it is the highest j whose onoff
        ' flag is 1, so unflagged records after it are never scanned.
        If pr_some_data = 0 Then
            ec = counter
        Else
            ec = 0
            For j = 1 To counter
                If onoff(j) = 1 Then
                    ec = j
                End If
            Next
        End If

        For j = k To ec

            ret = 1

            ' In selection mode an onoff value of 0 skips the record without using a grid slot.
            If pr_some_data = 1 Then
                ret = onoff(j)
            End If

            If ret <> 0 Then
                'datsizeバイト目から1データ読み出し
                If col_n_ref(datf1, datf2, n1, n5, resf, n3, title, j) > 0 Then
                    ' On the cover page the record is deferred instead of drawn once no free
                    ' column is left. Returning j makes the next page start with this same record.
                    If pcount = 1 And pr_query_page() = True Then '頁内照会
                        py = 0
                        If pr_xn = 1 Or px = 1 Then
                            col_n_180 = j
                            Exit Function
                        End If
                        px = 1
                    End If

                    '計算書の印刷
                    Call col_n_181(g, datf1, datf2, n1, n5, resf, n3, title)

                    py = py + 1
                    ' When a column fills and records remain, the page either ends, returning j +
                    ' 1, or moves to the second column. The j < counter test keeps the last record
                    ' from forcing an empty extra page.
                    If j < counter And py = pr_yn Then
                        py = 0
                        If pr_xn = 1 Or px = 1 Then
                            col_n_180 = j + 1
                            Exit Function
                        End If
                        px = 1
                    End If
                    ' Passes the grid slot for the next record to the print layer.
                    Call pr_set_info(px, py)

                Else
                    ' A failed read ends the whole report, because a return of 0 stops col_n_pdf.
                    col_n_180 = 0
                    Exit Function
                End If

            End If
        Next

        col_n_180 = 0

    End Function

    ''' <summary>
    ''' Draws one member sheet. A left table holds X and Y columns of section properties, forces and
    ''' stresses with their check ratios. A right panel holds lengths, slenderness, width-thickness
    ''' ranks and options, starting at character column 48. prof classifies the section: 1 for type
    ''' 4, 2 for type 5, 3 for type 6, 0 otherwise.
    ''' </summary>
    Private Sub col_n_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String)
        Dim com(), ct As String
        Dim sp(4), x(), sin, cos As Single
        Dim k, row As Single
        Dim i, j, prof As Integer

        Dim myFont As Font
        '   定数の初期化
        ReDim x(7)
        ReDim com(5)
        myFont = New System.Drawing.Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1.0
        pr_scale_y = 1.0

        '   タイトルの印刷
        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        '   部材データ
        k = 29 + 18
        prof = 0
        ' Type codes 4 and 5 get no strong/weak axis labels and type 6 gets no width-thickness
        ' lines.
        Select Case dati(0)
            Case 0 To 3
                i = dati(0)
            Case 4
                i = 13
                prof = 1
            Case 5
                i = 14
                prof = 2
            Case 6
                i = 9
                prof = 3
            Case 7
                i = 15
            Case Else
        End Select

        ' For types 0 to 2 and 6, the section dimensions are looked up from section number dati(3)
        ' and copied into datf2(4) to datf2(7) before prn_stl formats the member name.
        If dati(0) < 3 Or dati(0) = 6 Then
            Call stl_shp(dati(3), sp, x)
            For j = 0 To 3
                datf2(4 + j) = sp(j)
            Next j
        End If

        Call prn_stl(i, datf2, -1, ct)
        Call pr_print2(g, myFont, 1, 5, "部材", 15, ct)
        com(1) = "X方向"
        com(2) = "Y方向"
        ' dati(1) = 0 marks X as the strong axis and Y as the weak one; any other value marks
        ' neither as strong.
        If prof <> 1 And prof <> 2 Then
            For i = 0 To 1
                If i = dati(1) Then
                    com(i + 1) = com(i + 1) & "(強軸)"
                Else
                    com(i + 1) = com(i + 1) & "(弱軸)"
                End If
            Next

        Else
            com(1) = "  " + com(1)
            com(2) = "  " + com(2)
        End If
        Call pr_print2(g, myFont, 2, 18, com(1), 34, com(2))

        ' The area resf(45) is shown under both directions, and the section moduli resf(46) and
        ' resf(47) are shown under X and Y respectively.
        Call num_out_51(resf(45), ct)
        com(0) = ct
        com(2) = ct

        For i = 0 To 1
            Call num_out_51(resf(i + 46), ct)
            com(1 + 2 * i) = ct
        Next i

        Call pr_print4(g, myFont, 3, 2, "Ae", 9, "Ze", 14, com(0), 22, com(1))
        Call pr_print2(g, myFont, 3, 30, com(2), 38, com(3))

        For i = 0 To 1
            Call num_out_60(t_to_kn(resf(i)), ct)
            com(i) = " " + ct
        Next i

        Call pr_print3(g, myFont, 4, 2, "NL", 14, com(0), 30, com(1))

        ' Printed in the order com(0), com(2), com(1), com(3), so the X column gets datf1(7) for
        ' the top and datf1(9) for the bottom, and the Y column gets datf1(8) and datf1(10).
        For i = 0 To 3
            Call num_out_60(datf1(7 + i), ct)
            com(i) = " " + ct
        Next i

        Call pr_print2(g, myFont, 5, 2, "ML上", 9, "ML下")
        Call pr_print4(g, myFont, 5, 14, com(0), 22, com(2), 30, com(1), 38, com(3))

        ' A 3-character result gets three leading spaces and any other length gets two, which
        ' shifts shorter values right.
        ct = num_out_f(resf(35))
        If Len(ct) = 3 Then ct = "   " & ct Else ct = "  " & ct

        com(0) = ct
        com(1) = ct

        For i = 0 To 1
            ct = num_out_f(resf(i + 37))
            If Len(ct) = 3 Then ct = "   " & ct Else ct = "  " & ct

            com(i + 2) = ct

        Next i
        Call pr_print2(g, myFont, 6, 2, "fc", 9, "fb")
        Call pr_print4(g, myFont, 6, 15, com(0), 23, com(2), 31, com(1), 39, com(3))

        ' An empty ratio string leaves the cell blank instead of printing empty parentheses.
        For i = 0 To 1
            com(i) = ""
            Call num_out_22(resf(i + 18), ct)
            If ct <> "" Then com(i) = "(" & ct & ")"
        Next i
        Call pr_print3(g, myFont, 7, 8, "(検定)", 23, com(0), 39, com(1))

        For i = 0 To 1
            Call num_out_60(datf1(5 + i), ct)
            com(i) = " " + ct
        Next i
        Call pr_print3(g, myFont, 8, 2, "NE", 14, com(0), 30, com(1))

        For i = 0 To 3
            Call num_out_60(datf1(11 + i), ct)
            com(i) = " " + ct
        Next i
        Call pr_print2(g, myFont, 9, 2, "ME上", 9, "ME下")
        Call pr_print4(g, myFont, 9, 14, com(0), 22, com(2), 30, com(1), 38, com(3))

        ' Forces go through t_to_kn before formatting, while the datf1 moments above are printed
        ' as stored.
        For i = 0 To 1

            Call num_out_60(t_to_kn(resf(i + 8)), ct)
            com(i) = " " + ct
            com(2 + i) = "   " & num_out_f(resf(i + 39))
        Next i
        Call pr_print2(g, myFont, 10, 2, "MS", 9, "fb")

        Call pr_print4(g, myFont, 10, 14, com(0), 23, com(2), 30, com(1), 39, com(3))

        ' Row NS+ uses forces resf(2) and resf(3) with ratios resf(24) and resf(25). Row NS- uses
        ' forces resf(4) and resf(5) with ratios resf(28) and resf(29).
        For i = 0 To 1

            For j = 0 To 1
                Call num_out_60(t_to_kn(resf(i * 2 + j + 2)), ct) 'NS
                com(j) = " " + ct
                Call num_out_22(resf(i * 4 + j + 24), ct) 'NS
                com(2 + j) = ""
                If ct <> "" Then com(2 + j) = "(" & ct & ")"
            Next j
            If i = 0 Then
                ct = "NS+"
            Else
                ct = "NS-"
            End If
            Call pr_print2(g, myFont, 11 + i, 2, ct, 8, "(検定)")
            Call pr_print4(g, myFont, 11 + i, 14, com(0), 23, com(2), 30, com(1), 39, com(3))
        Next i

        ' Row QL uses forces resf(10) and resf(11) with ratios resf(30) and resf(31). Row QS uses
        ' forces resf(12) and resf(13) with ratios resf(32) and resf(33).
        For i = 0 To 1
            For j = 0 To 1
                Call num_out_60(t_to_kn(resf(i * 2 + j + 10)), ct) 'QL
                com(j) = " " + ct
                Call num_out_22(resf(i * 2 + j + 30), ct) 'QL
                com(2 + j) = ""
                If ct <> "" Then com(2 + j) = "(" & ct & ")"
            Next j
            If i = 0 Then
                ct = "QL"
            Else
                ct = "QS"
            End If
            Call pr_print2(g, myFont, 13 + i, 2, ct, 8, "(検定)")
            Call pr_print4(g, myFont, 13 + i, 14, com(0), 23, com(2), 30, com(1), 39, com(3))
        Next i

        '   材長、塑性限界細長比
        k = k + 1
        ' row is incremented before each print, so the panel starts on row 2, and each optional
        ' line below moves later lines down.
        row = 1
        com(0) = "lkx = "
        com(1) = ", lky = "
        For i = 0 To 1 'lkx
            com(i) = com(i) & Format(datf1(i), "##0.00") & "m"
        Next i

        row = row + 1
        Call pr_print1(g, myFont, row, k, com(0) & com(1))

        com(0) = "λx = "
        com(1) = ", λy = "

        For i = 0 To 1
            com(i) = com(i) & Format(resf(i + 41), "###0.0")
        Next i

        row = row + 1
        Call pr_print1(g, myFont, row, k, com(0) & com(1))

        ' lb and fill concrete exclude each other. The concrete line appears only when lb is not
        ' printed, either for types 4 and 5 or when lb is at or below EPS.
        If prof <> 1 And prof <> 2 And datf1(2) > EPS Then
            com(0) = "lb = "
            com(0) = com(0) & Format(datf1(2), "##0.00") & "m"
            row = row + 1
            Call pr_print1(g, myFont, row, k, com(0))
        ElseIf dati(2) = 1 And datf1(19) > EPS Then
            ' Adding EPS before Int keeps a strength stored as, say, 23.9999 from printing as 23.
            com(0) = "充填コンクリート Fc" + Format(Int(datf1(19) + EPS), "####")
            row = row + 1
            Call pr_print1(g, myFont, row, k, com(0))
        End If

        If prof <> 3 Then

            ' Code 3 prints as (FD) and -1 (no rank, as in a case imported but not computed)
            ' prints none. com(1) follows resi(0) for the first row, and com(2) follows resi(1)
            ' for the web row, which is printed only when prof is 0.
            For i = 0 To 1
                If resi(i) = 0 Then
                    com(i + 1) = "(FA)"
                ElseIf resi(i) = 1 Then
                    com(i + 1) = "(FB)"
                ElseIf resi(i) = 2 Then
                    com(i + 1) = "(FC)"
                ElseIf resi(i) = 3 Then
                    com(i + 1) = "(FD)"
                Else
                    com(i + 1) = ""
                End If
            Next i
            com(0) = "幅厚比 "

            If prof = 0 Then
                com(0) = com(0) + "フランジ"
            End If

            Call num_out_41(resf(43), ct)
            com(0) = com(0) & ct & com(1)
            row = row + 1
            Call pr_print1(g, myFont, row, k, com(0))

            If prof = 0 Then
                com(0) = "       ウェブ  "
                Call num_out_41(resf(44), ct)
                com(0) = com(0) & ct & com(2)
                row = row + 1
                Call pr_print1(g, myFont, row, k, com(0))
            End If
        End If
        ' For types 4 and 5, grade codes 0 and 2 are named here. Every other case takes its name
        ' from the stl_c table.
        If dati(0) = 4 And (opt(0) = 0 Or opt(0) = 2) Then
            If opt(0) = 0 Then
                com(0) = "STKR400"
            Else
                com(0) = "STKR490"
            End If
        ElseIf dati(0) = 5 And (opt(0) = 0 Or opt(0) = 2) Then
            If opt(0) = 0 Then
                com(0) = "STK400"
            Else
                com(0) = "STK490"
            End If
        Else
            com(0) = stl_c(opt(0))
        End If

        If dati(10) = 0 Then
            row = row + 1
            Call pr_print1(g, myFont, row, k, "使用鋼材: " + com(0))
        Else
            row = row + 1
            Call pr_print1(g, myFont, row, k, "使用鋼材: " + com(0) + " 短期扱い")
        End If

        ' This increment leaves an empty row before the options.
        row = row + 1
        If prof = 0 Then
            com(0) = "ウェブの曲げ耐力: "
            If dati(7) = 0 Then
                com(1) = "考慮"
            Else
                com(1) = "無視"
            End If
            row = row + 1
            Call pr_print1(g, myFont, row, k, com(0) + com(1))

            Call num_out_22(datf1(21), ct)
            com(0) = "ウェブの有効率: " & ct
            row = row + 1
            Call pr_print1(g, myFont, row, k, com(0))
        End If
        com(0) = "長期の二軸曲げ: "
        If dati(8) = 0 Then
            com(1) = "考慮"
        Else
            com(1) = "無視"
        End If

        row = row + 1
        Call pr_print1(g, myFont, row, k, com(0) + com(1))

        If dati(0) = 4 And dati(9) = 1 Then
            com(0) = "冷間成形角形鋼管の"
            row = row + 1
            Call pr_print1(g, myFont, row, k, com(0))
            Call num_out_22(datf1(22), ct)
            com(0) = "地震時応力割増し率: " + ct

            row = row + 1
            Call pr_print1(g, myFont, row, k, com(0))
        End If

        ' k returns to 47, the right edge of the left table used by the ruling lines below.
        k = k - 1

        ' Horizontal rules separate the groups that start at rows 4, 5, 9 and 14 of the table.
        Call pr_line(g, 0, 3 * line_h, k * chrx, 3 * line_h, 0, 1)
        Call pr_line(g, 0, 4 * line_h, k * chrx, 4 * line_h, 0, 1)
        Call pr_line(g, 0, 8 * line_h, k * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 0, 13 * line_h, k * chrx, 13 * line_h, 0, 1)
        '行列線、横
        Call pr_line(g, 15 * chrx, 2 * line_h, k * chrx, 2 * line_h, 0, 1)
        ' 行列線、縦

        Call pr_line(g, k * chrx, line_h, k * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, 15 * chrx, line_h, 15 * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, 31 * chrx, 2 * line_h, 31 * chrx, (pr_yw - 1) * line_h, 0, 1)
        myFont.Dispose()

    End Sub

    ''' <summary>
    ''' Reads record n into the caller's arrays, using the same channel 1 that shape_check uses. The
    ''' title is read at the record start, and each later FileGet continues from the current file
    ''' position, so the order of the reads defines the layout.
    ''' </summary>
    Private Function col_n_ref(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String, ByVal n As Integer) As Integer
        'データベース内容の照会を行う
        'input   : n  => データ番号
        'output  : data(1..Dn) : 入力データ
        'output  : result(1..Rn) : 出力データ(結果)
        'return  : 0   : 読み込みエラー
        '          1   : 正常終了

        Dim i As Integer
        Dim s As Short
        Dim pow As Integer
        Dim p As Integer

        '   結果ファイルのオープン
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        '   タイトルの読み出し
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        '   入力データの読み出し(float)
        For i = 0 To DnOld
            ' Layout after the title: 22 Singles for datf1, 8 for datf2 and 54 for resf, then
            ' Shorts for dati(0) to dati(8), resi(0), resi(1) and opt(0).
            FileGet(1, datf1(i))
        Next i
        For i = 0 To 7
            FileGet(1, datf2(i))
        Next i

        '   結果データの読み出し(float)
        For i = 0 To RnOld
            FileGet(1, resf(i))
        Next i
        '   入力データの読み出し(int)
        For i = 0 To SnOld
            FileGet(1, s)
            dati(i) = s
        Next i

        '   結果データの読み出し(int)
        For i = 0 To 1
            FileGet(1, s)
            resi(i) = s
        Next i

        FileGet(1, s)
        opt(0) = s

        ' The extension block is stored in reverse index order: datf1(25) down to datf1(22),
        ' resf(57) down to resf(54), then dati(12) down to dati(9).
        For i = Dn To MAX_RESF Step -1
            FileGet(1, datf1(i))
        Next i

        For i = Rn To RnOld + 1 Step -1
            FileGet(1, resf(i))
        Next i
        For i = Sn To SnOld + 1 Step -1
            FileGet(1, s)
            dati(i) = s
        Next i

        Dim filnum(0) As Integer : filnum(0) = 1
        FileClose(filnum)

        ' The result is 1 whenever the reads complete.
        col_n_ref = 1

    End Function

    ''' <summary>
    ''' For every record, the type code dati(0) and the section number dati(3) are checked against
    ''' the current section table sizes. Any changed pair is written back into FilWrk.
    ''' </summary>
    Public Sub shape_check()

        Dim i As Integer = 0, cnt As Integer
        Dim s, d As Short
        Dim at_limit As Integer
        Dim p As Integer
        Dim max_shape_num As Integer = 114 + c_pat

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)


        For cnt = 1 To counter
            at_limit = 0
            p = (cnt - 1) * datsize + 1

            ' Skips 51 bytes plus the 336 bytes of the 84 leading Singles (22 + 8 + 54, four bytes
            ' each), landing on the Short dati(0).
            p = p + 51 + 336

            FileGet(1, s, p)
            ' After three further reads, d holds the fourth Short, which col_n_ref loads into
            ' dati(3) and which is written back at p + 6.
            FileGet(1, d)    'dati(3)

            FileGet(1, d)    'opt(0)
            FileGet(1, d)    'opt(1)

            at_limit = 0

            ' For example, with c_pat = 6, type 6 allows section numbers up to 120, and larger
            ' ones become 114.
            If s = 6 And d > max_shape_num Then
                at_limit = at_limit + 1
                d = 114
            ElseIf s = 7 And d > h_pat Then
                at_limit = at_limit + 1
                If h_pat = 0 Then
                    s = 2
                    d = 73
                Else
                    d = h_pat
                End If

            End If

            ' Only records that changed are rewritten, leaving the others untouched.
            If at_limit > 0 Then


                FilePut(1, s, p)
                FilePut(1, d, p + 6)
            End If

            i = i + at_limit

        Next

        Dim filnum(0) As Integer : filnum(0) = 1
        FileClose(filnum)


    End Sub

    ''' <summary>
    ''' Starts at page 1 and record 1, then calls col_n_180 until it returns 0. Each nonzero return
    ''' is the record the next page resumes from and adds a page to the PDF.
    ''' </summary>
    Public Sub col_n_pdf()

        pr_page_count = 1 '頁数のカウント値
        pr_data_count = 1 '最終データ/入力部材データbyte数

        Do While True

            ' Nothing is passed as the Graphics; the drawing calls receive this value.
            pr_data_count = col_n_180(Nothing) '帳票の印刷(１頁)

            If pr_data_count = 0 Then '空白行で終了のとき
                pr_page_count = 0
            End If

            Select Case pr_page_count
                Case 0  '印刷する項目がない場合
                    Exit Do
                Case Else
                    pr_page_count = pr_page_count + 1
                    pr_global_page = pr_global_page + 1
                    ' The new page is added before the next call, so that call draws on it.
                    _c1pdf.NewPage()
            End Select
        Loop
    End Sub


End Class
