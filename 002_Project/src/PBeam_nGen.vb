' Prints beam check results stored as fixed-size binary records in the work file FilWrk, either
' onto a Graphics surface or, through beam_n_pdf, page by page into the _c1pdf document.
' beam_n_pdf calls beam_n_180 repeatedly. Each call lays out one page starting at record
' pr_data_count, reading each record with beam_n_ref and drawing it with beam_n_181. It returns
' the record where the next page must begin, or 0 when nothing is left. ext_def resets the shared
' counters and layout sizes before printing, and shape_check rewrites the shape fields of stored
' records in place.
Imports System.Drawing.Drawing2D
Imports VB = Microsoft.VisualBasic

Public Class PBeam_nGen
    Const EPS As Single = 0.001
    Const EPP As Single = 0.0001
    Const Dn As Integer = 14
    Const Sn As Integer = 14
    Const Rn As Integer = 24         '結果領域
    Const MAX_RESF As Integer = 13
    Const DATA_BYTE_OLD As Integer = 283
    ''' <summary>
    ''' Record stride in bytes: record n starts at (n - 1) * 283 + 1, so record 3 starts at byte
    ''' 567.
    ''' </summary>
    Const DATA_BYTE As Integer = 283
    Const MAX_SHAPE As Integer = 4

    Dim DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 15}
    ''' <summary>
    ''' Indexed by dati(2) in beam_n_181, so that value must be 0 to 3; KUBUN2 is indexed by dati(3)
    ''' and needs 0 to 2.
    ''' </summary>
    Dim KUBUN1() As String = {"P-Ⅰ-1", "P-Ⅰ-2", "P-Ⅱ", "P-Ⅲ"}
    Dim KUBUN2() As String = {"L-Ⅰ", "L-Ⅱ", "L-Ⅲ"}
    Dim eramdab As Single = 1.291
    Sub ext_def()
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        ' Each printed block is pr_xw characters wide, and beam_n_181 frames pr_yw - 1 lines below
        ' its title.
        pr_xw = 77
        pr_yw = 12
        Call stl_def()
        Call set_hp_shape(1)
    End Sub
    ''' <summary>
    ''' Returns the record that starts the next page, 1 when the page-1 caption and details already
    ''' fill the page, or 0 when all records are printed. page_end records that the page has been
    ''' filled once; unless pr_xn is 1, a second fill is allowed before returning.
    ''' </summary>
    Function beam_n_180(g As Graphics) As Integer

        Dim datf1(14) As Single
        Dim datf2(7) As Single
        Dim dati(14) As Integer
        Dim resf(24) As Single
        Dim resi(4) As Integer

        Dim page_num, sel As Integer
        Dim i As Integer
        Dim j, n As Integer, k As Integer
        Dim title As String
        Dim page_end As Integer = False
        Dim pageup As Integer = 0


        page_num = pr_page_count
        sel = pr_data_count

        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, page_num)

        If page_num = 1 Then
            Call pr_caption_print(g)
            Call write_detail(g, 1, "S17")
            Call write_detail(g, 2, "S17")
            If pr_query_page() Then
                If pr_xn = 1 Or page_end = 1 Then
                    Return 1
                Else
                    page_end = 1
                End If
            End If

        End If

        ' Sets the last record to print: all counter records, or in selected mode the highest
        ' index whose onoff flag is 1, so flags 1,0,1,0 give j = 3. With nothing selected, j = 0
        ' and the loop does not run.
        If pr_some_data = 0 Then
            j = counter
        Else
            j = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    j = i
                End If
            Next
        End If

        n = 0

        For k = sel To j
            i = 1
            ' In selected mode, records whose onoff flag is 0 are skipped.
            If pr_some_data = 1 Then
                i = onoff(k)
            End If
            If i Then
                If beam_n_ref(datf1, datf2, dati, resf, resi, title, k) > 0 Then
                    ' On page 1 the caption may already have used the space, so record k is
                    ' returned and printed first on the next page.
                    If page_num = 1 And pr_query_page() = True Then
                        n = 0
                        If pr_xn = 1 Or page_end = 1 Then
                            Return k
                        Else
                            page_end = 1
                        End If
                    End If

                    Call beam_n_181(g, datf1, datf2, dati, resf, resi, title)
                    n = n + 1
                    ' A break happens only when another record follows. With pr_yn = 4, after the
                    ' fourth block n resets and k + 1 becomes the next start.
                    If k < counter Then        'if next data exists
                        If n = pr_yn Then
                            n = 0
                            If pr_xn = 1 Or page_end = 1 Then
                                Return k + 1
                            Else
                                page_end = 1
                            End If
                        End If
                    End If
                    Call pr_set_info(page_end, n)
                Else
                    Return 0
                End If
            End If
        Next
        Return 0

    End Function
    ''' <summary>
    ''' Draws one record as a framed block of text lines. i is the line index handed to pr_print1
    ''' and grows by one per printed line.
    ''' </summary>
    Private Sub beam_n_181(g As Graphics, datf1() As Single, datf2() As Single, dati() As Integer, resf() As Single, resi() As Integer, title As String)

        Dim luj(7) As Single
        Dim ii As Integer, shp(7) As Single
        Dim f As Font
        Dim ss(5) As String
        Dim i As Single
        Dim j As Integer
        Dim strst As String, xloc As Integer

        f = New Font(pr_font_name, pr_font_size1)
        pr_scale_x = 1
        pr_scale_y = 1
        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        i = 0

        ' For shape codes below 3, the dimensions for size number dati(1) are looked up and copied
        ' into datf2(4) to datf2(7) before prn_stl formats them.
        If dati(0) < 3 Then
            Call stl_shp(dati(1), luj, shp)
            For ii = 0 To 3
                datf2(4 + ii) = luj(ii)
            Next
        End If
        ' dati(4) selects the prn_stl argument: 0 gives 1, 1 gives MAX_SHAPE - 1 = 3, and any
        ' other value gives MAX_SHAPE + 1 = 5.
        If dati(4) = 0 Then
            j = 1
        ElseIf dati(4) = 1 Then
            j = MAX_SHAPE - 1
        Else
            j = MAX_SHAPE + 1
        End If
        If dati(0) < 4 Then
            Call prn_stl(dati(0), datf2, j, strst)
        Else
            Call prn_stl(15, datf2, j, strst)
        End If
        i = i + 1

        Call pr_print1(g, f, i, 2, "部材: " & Trim(strst))

        ss(0) = "スパン長 L = " & Format(datf1(0), "##0.00") & "m"
        ss(1) = ", 補剛間長さ lb = " & Format(datf1(1), "##0.00") & "m"
        ss(2) = ", 横座屈長さ klb = " & Format(datf1(2), "##0.00") & "･lb"
        i = i + 1
        Call pr_print1(g, f, i, 2, ss(0) & ss(1) & ss(2))

        ss(0) = "限界時の曲げモーメント(kN･m)"
        ss(1) = " 左端: " & float_to_str(datf1(3), 0)
        ss(2) = ", 中央: " & float_to_str(datf1(4), 0)
        ss(3) = ", 右端: " & float_to_str(datf1(5), 0)
        i = i + 1
        Call pr_print1(g, f, i, 2, ss(0) & ss(1) & ss(2) & ss(3))

        i = i + 1
        Call pr_print1(g, f, i, 2, "板要素の幅厚比区分の検証")
        ss(0) = "b/tf = " & Format(resf(0), "###0.0")
        ss(1) = ", d/tw = " & Format(resf(1), "###0.0")
        ' The judging value is printed only for classes 0 to 2, not for P-Ⅲ.
        If dati(2) < 3 Then
            ss(2) = ", 判定値 " & Format(resf(3), "###0.00")
            If resf(3) < 1 Then
                ss(2) = ss(2) & " < 1.0"
            Else
                ss(2) = ss(2) & " > 1.0"
            End If
        Else
            ss(2) = ""
        End If
        ss(3) = " → 区分 " & KUBUN1(dati(2))
        If resi(0) = 1 Then
            ss(3) = ss(3) & " に適合する"
        Else
            ss(3) = ss(3) & " に適合しない"
        End If
        i = i + 1
        Call pr_print1(g, f, i, 2, ss(0) & ss(1) & ss(2) & ss(3))

        i = i + 1
        Call pr_print1(g, f, i, 2, "曲げ材の細長比区分の検証")
        ss(0) = "λb = " & Format(resf(7), "###0.000")
        ss(1) = ", pλb = " & Format(resf(8), "###0.000")
        ' The comparison text depends on the class and the pass flag resi(1). Class 0 compares
        ' with 0.75･pλb and class 1 with pλb. For class 2 the sense is reversed, so a pass prints
        ' λb > pλb.
        If dati(3) = 0 Then
            If resi(1) = 1 Then
                ss(2) = ", λb < 0.75･pλb"
            Else
                ss(2) = ", λb > 0.75･pλb"
            End If
        ElseIf dati(3) = 1 Then
            If resi(1) = 1 Then
                ss(2) = ", λb < pλb"
            Else
                ss(2) = ", λb > pλb"
            End If
        Else
            If resi(1) = 1 Then
                ss(2) = ", λb > pλb"
            Else
                ss(2) = ", λb < pλb"
            End If
        End If
        ss(3) = " → 区分 " & KUBUN2(dati(3))
        If resi(1) = 1 Then
            ss(3) = ss(3) & " に適合する"
        Else
            ss(3) = ss(3) & " に適合しない"
        End If
        i = i + 1
        Call pr_print1(g, f, i, 2, ss(0) & ss(1) & ss(2) & ss(3))

        ss(0) = "横座屈限界の公称耐力 Mc = " & Format(resf(11), "######0") & "kN･m"
        ' resi(2) chooses the slenderness range shown beside Mc, and any value other than 0 or 1
        ' means above eλb.
        If resi(2) = 0 Then
            ss(1) = " ( λb < pλb )"
        ElseIf resi(2) = 1 Then
            ss(1) = " ( pλb < λb < eλb )"
        Else
            ss(1) = " ( λb > eλb )"
        End If
        i = i + 1
        Call pr_print1(g, f, i, 2, ss(0) & ss(1))

        ss(0) = "( Mp = " & Format(resf(9), "######0")
        ss(1) = ", Me = " & Format(resf(10), "######0")
        ss(2) = ", Cb = " & Format(resf(6), "###0.000") & " )"
        i = i + 1
        Call pr_print1(g, f, i, 2, ss(0) & ss(1) & ss(2))

        ' A stored value of 0.001 or less suppresses the cumulative plastic deformation line.
        If resf(16) > 0.001 Then
            ss(0) = "累積塑性変形性能 mηu = " & Format(resf(16), "##0.00")
            ss(1) = " ( αf = " & Format(resf(12), "##0.00")
            ss(1) = ss(1) & ", αw = " & Format(resf(13), "##0.00")
            ss(1) = ss(1) & ", s = " & Format(resf(15), "##0.00") & " )"
            i = i + 1
            Call pr_print1(g, f, i, 2, ss(0) & ss(1))
        End If
        f.Dispose()

    End Sub
    ''' <summary>
    ''' Reads record n (1-based). title_fil reads the title, and then the values follow in fixed
    ''' order: 15 Singles, 8 Singles, 15 Shorts, 25 Singles and 5 Shorts, which is 232 bytes. It
    ''' always returns 1.
    ''' </summary>
    Private Function beam_n_ref(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String, n As Integer) As Integer
        Dim i As Integer

        ' Must be opened as file number 1 because title_fil is given that number.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        ' Rn - 10 = 14, so datf1(0) to datf1(14) are read.
        For i = 0 To Rn - 10
            FileGet(1, datf1(i))
        Next
        For i = 0 To 7
            FileGet(1, datf2(i))
        Next
        ' Stored as 2-byte Shorts and widened to Integer.
        For i = 0 To Dn
            Dim temp As Short
            FileGet(1, temp)
            dati(i) = temp
        Next
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next
        For i = 0 To 4
            Dim temp As Short
            FileGet(1, temp)
            resi(i) = temp
        Next
        FileClose(1)
        Return 1
    End Function
    ''' <summary>
    ''' For every record with shape code dati(0) = 4 and a size dati(1) above h_pat, lowers the size
    ''' to h_pat. When h_pat is 0, it instead sets code 2 with size 73. Only changed records are
    ''' written back.
    ''' </summary>
    Public Sub shape_check()
        Dim result As Integer = 0
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)

        For i As Integer = 1 To counter
            Dim cnt As Integer = 0
            Dim n As Integer = (i - 1) * datsize + 1

            ' Offset of dati(0): the record start, plus the 51 bytes left before the 232 numeric
            ' bytes, plus 92 bytes for the 23 Singles of datf1 and datf2. For record 2 this gives
            ' 284 + 143 = 427.
            Dim p As Integer = n + 51 + 92
            Dim s As Short
            Dim w As Short
            'ファイルを読む
            FileGet(1, s, p)
            ' Record number -1 reads at the current position, i.e. the Short right after s, which
            ' is dati(1).
            FileGet(1, w, -1)

            If s = 4 And w > h_pat Then
                cnt = cnt + 1
                For k As Integer = 0 To 2
                    If h_pat = 0 Then
                        s = 2
                        w = 73
                    Else
                        w = h_pat
                    End If
                Next k
            End If
            If cnt > 0 Then
                ' Writes to the same two positions, overwriting only dati(0) and dati(1).
                FilePut(1, s, p)
                FilePut(1, w, -1)

            End If
            result = result + cnt
        Next i
        FileClose(1)

    End Sub
    ''' <summary>
    ''' Starts at page 1 and record 1 with no Graphics. After each page that yields a next record,
    ''' it advances both page counters and opens a new PDF page. A return of 0 ends the loop and
    ''' resets pr_page_count to 0.
    ''' </summary>
    Public Sub beam_n_pdf()

        pr_page_count = 1
        pr_data_count = 1
        Do
            pr_data_count = beam_n_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            _c1pdf.NewPage()
        Loop

    End Sub


End Class
