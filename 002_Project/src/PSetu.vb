' Prints the standard member joint calculation sheet. setu_pdf drives the pages and calls setu_180
' once per page; setu_180 walks the stored records, reads each one from the binary work file
' FilWrk through setu_ref and draws it with setu_181. setu_180 returns the record number the next
' page must start from, or 0 when nothing is left, and setu_pdf feeds that value back through
' pr_data_count. ext_def must set datsize before any read, because every record is located at (n -
' 1) * datsize + 1. shape_check rewrites member-type and section-code pairs in place in the same
' file.
Option Strict Off
Option Explicit On

Imports System.Math
Public Class PSetu
	
	''' <summary>
	''' EPS is added before Int truncation so that a stored Single slightly below a whole number
	''' still lands on it: Int(39.9996 + 0.001) gives 40, not 39. It also pads the joint-length
	''' comparison in setu_181.
	''' </summary>
	Const EPS As Single = 0.001
	Const EPP As Single = 0.0001
	
	''' <summary>
	''' Dn - 3 bounds the member loop in setu_181 to indices 0 and 1, the end member and the centre
	''' member. Sn and SnOld are used directly as dati indices.
	''' </summary>
	Public Const Dn As Integer = 4
	Const Sn As Integer = 20
	''' <summary>
	''' Rn is the last index of the result block that setu_ref reads into resf, so resf holds 27
	''' values.
	''' </summary>
	Const Rn As Integer = 26
	
	Const DnOld As Integer = 3
	Const SnOld As Integer = 18
	
	Const MAX_RESF As Integer = 16
	Const DATA_BYTE_OLD As Integer = 291
	Const DATA_BYTE As Integer = 321
	Const KEISU_HEAD As Integer = 4028
	Const MAX_SHAPE As Integer = 4
	
    Dim DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 15}
		
	Public Sub ext_def()
		
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        ' datsize is the stride used for every record offset, so changing it shifts every read in
        ' setu_ref and every rewrite in shape_check.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
		
		'面付け
        pr_xw = 77
        ' The print box is pr_xw = 77 characters wide and MAX_RESF lines tall. setu_181 draws its
        ' frame and table rules from these two values.
        pr_yw = MAX_RESF
        stl_def()
        set_hp_shape(1)
		
	End Sub
	
	'標準部材算定印刷
    Function setu_180(ByVal g As System.Drawing.Graphics) As Integer
		
        ' Prints one page and returns where the next page must start. The result is 0 once every
        ' wanted record has been printed or a read reports 0. Otherwise it is the record number d
        ' or d + 1 that did not fit. flg1 marks that the first block of pr_yn records is full; a
        ' second full block ends the page, and so does any full block when pr_xn = 1.
        Dim id As Integer
        Dim FLG As Integer
        Dim i As Integer

        Dim dath(Dn) As Single 'Dim 0 -> n  から Dim 1 -> n+1
        Dim datd1(Dn) As Single
        Dim datd2(1, 7) As Single
        Dim datai1(20) As Integer
        Dim dati2(8) As Integer
        Dim dats1(7) As Single
        Dim dats2(7) As Single
        Dim cname(7) As String
        ' keis receives the resf results from setu_ref and is passed on as resf to setu_181, while
        ' dats1 takes the eight keisu values.
        Dim keis(26) As Single
        Dim page As Integer

        Dim p_sum As Integer

        Dim flg1, flg2 As Integer
        Dim cnt As Integer

        Dim sta_id, end_id As Integer
        Dim d, cnt0, cnt1 As Integer

        ' pr_page_count and pr_data_count carry the page number and the starting record between
        ' calls; setu_pdf seeds both with 1.
        page = pr_page_count
        id = pr_data_count
        cur_x = origin_x
        cur_y = origin_y

        pr_page(g, page)


        Dim g_data As String
        flg1 = 0
        cnt = 0
        ' Only page 1 carries the caption and detail lines. If pr_query_page then reports the
        ' first block used and only one block fits per page, the function returns 1, so record 1
        ' starts on the next page.
        If page = 1 Then
            pr_caption_print(g)
            write_detail(g, 1, "S12")
            write_detail(g, 2, "S12")

            If pr_query_page() = True Then
                If pr_xn = 1 Or flg1 = 1 Then
                    setu_180 = 1
                    Exit Function
                End If
                flg1 = 1
            End If
        End If


        ' With pr_some_data = 0, every record up to counter is printed. Otherwise only records
        ' with onoff = 1 are printed, and sta_id is the highest such index; with nothing selected
        ' it stays 0 and the loop never runs.
        If pr_some_data = 0 Then
            sta_id = counter
        Else
            sta_id = 0
            For i = 1 To counter
                If onoff(i) = 1 Then sta_id = i
            Next i
        End If

        For d = id To sta_id

            FLG = 1
            If pr_some_data = 1 Then FLG = onoff(d)

            If FLG Then

                ' setu_ref fills every array for record d. A result of 0 or less stops printing
                ' and returns 0.
                If setu_ref(dath, datd2, datai1, dati2, dats1, keis, g_data, d) > 0 Then
                    ' On page 1, if the current block is already full, the record moves to the
                    ' second block, or it is returned as d so that it prints first on the next
                    ' page.
                    If page = 1 And pr_query_page() = True Then
                        cnt = 0
                        If pr_xn = 1 Or flg1 = 1 Then
                            setu_180 = d
                            Exit Function
                        End If
                        flg1 = 1
                    End If

                    setu_181(g, dath, datd2, datai1, dati2, dats1, keis, g_data)
                    cnt = cnt + 1

                    ' The d < counter test keeps the last record from opening an empty page. On a
                    ' page without the caption, pr_yn = 3 and pr_xn = 2 put records 1 to 3 in the
                    ' first block and 4 to 6 in the second, and the call returns 7.
                    If d < counter And cnt = pr_yn Then
                        cnt = 0
                        If pr_xn = 1 Or flg1 = 1 Then
                            setu_180 = d + 1
                            Exit Function
                        End If
                        flg1 = 1
                    End If

                    pr_set_info(flg1, cnt)

                Else
                    setu_180 = 0
                    Exit Function
                End If
            End If
        Next d

        setu_180 = 0

    End Function
	
    ''' <summary>
    ''' Draws one record inside a framed box: member descriptions, steel grade and bolts, splice
    ''' plates, hinge and span data, then a table of ultimate moments and shear. sfk is the running
    ''' line number; it starts at 0, so the first printed line is row 1. The rules drawn at the end
    ''' sit at fixed rows tied to this line order.
    ''' </summary>
    Sub setu_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal keisu() As Single, ByVal resf() As Single, ByVal title As String)

        Dim fn As New System.Drawing.Font(pr_font_name, pr_font_size1)

        Dim i, j, k, ii, jj As Integer
        Dim ch, c As String
        Dim hs(7) As Single
        Dim shape(7) As Single
        Dim cname(7) As String

        Dim sfk As Single
        Dim plen As Single

        pr_scale_x = 1
        pr_scale_y = 1

        pr_title_print(g, title, 0)


        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        'お先に部材算定の部材情報の再計算

        For i = 0 To Dn - 3 '最初に部材ごとの断面名のコードから部材の種類、断面性能、耐力等を求める。
            ' 添板、梁、せん断力のみを受ける柱、はそれ以外は再計算
            If dati(1 + i) <> 3 Then
                ' For any member type other than 3, the section code dati(14 + i) is looked up
                ' again through stl_shp. Its first four values overwrite datf2(i, 4..7) before
                ' printing, while type 3 keeps the values read from the file.
                stl_shp(dati(14 + i), hs, shape)
                For j = 0 To 3
                    datf2(i, 4 + j) = hs(j)
                Next j
            End If
            For j = 0 To 7
                hs(j) = datf2(i, j)
            Next j
            ' Type 4 is described with code 15; every other type is passed through unchanged.
            If dati(1 + i) <> 4 Then
                prn_stl(dati(1 + i), hs, opt(6 * i), c)
            Else
                '片側充腹の柱
                prn_stl(15, hs, opt(6 * i), c)
            End If
            If i = 0 Then
                cname(0) = "端部部材: "
            Else
                cname(0) = "中央部材: "
            End If

            sfk = sfk + 1
            pr_print2(g, fn, sfk, 2, cname(0), 12, Trim(c))
        Next i

        ' opt(0) \ 2 is 0 for opt(0) of 0 or 1. Any larger value selects 490N; for example 3 \ 2 =
        ' 1.
        k = opt(0) \ 2
        If k = 0 Then
            cname(0) = "400N級"
        Else
            cname(0) = "490N級"
        End If
        sfk = sfk + 1
        pr_print1(g, fn, sfk, 2, "鋼材種別: " & cname(0) & ",  高力ボルト: " & htb_c(opt(2)))

        ' The flange bolt line uses the count dati(4), bolt kind opt(4), row layout dati(3) and
        ' edge distance resf(6). The web line below uses dati(10), opt(5), dati(9), pitch resf(7)
        ' and edge distance resf(8).
        cname(0) = setu_183(dati(4)) & "-" & blt_c(opt(4))
        Select Case dati(3)
            Case 0
                c = "(一列)"
            Case 1
                c = "(二列)"
            Case Else
                c = "(チドリ)"
        End Select
        cname(0) = cname(0) & c
        cname(1) = setu_183(Int(resf(6) + EPS))

        sfk = sfk + 1
        pr_print3(g, fn, sfk, 2, "ボルト本数", 13, "フランジ", 22, cname(0) & "  ハシアキ " & cname(1))

        cname(0) = setu_183(dati(10)) & "-" & blt_c(opt(5))
        Select Case dati(9)
            Case 0
                c = "(一列)"
            Case Else
                c = "(二列)"
        End Select
        cname(0) = cname(0) & c
        cname(1) = setu_183(Int(resf(7) + EPS))
        cname(2) = setu_183(Int(resf(8) + EPS))
        sfk = sfk + 1
        pr_print2(g, fn, sfk, 13, "ウェブ ", 22, cname(0) & "  ピッチ " & cname(1) & ", ハシアキ " & cname(2))

        cname(0) = setu_183(dati(6)) & "(厚) x " & setu_183(dati(SnOld)) & "(幅)"
        ' The lower flange plate prints as absent when either its thickness dati(7) or its width
        ' dati(8) is zero.
        If dati(7) = 0 Or dati(8) = 0 Then
            cname(1) = " なし"
        Else
            cname(1) = setu_183(dati(7)) & "(厚) x " & setu_183(dati(8)) & "(幅)"
        End If
        sfk = sfk + 1
        pr_print3(g, fn, sfk, 2, "添板形状", 13, "フランジ上", 23, cname(0) & ", フランジ下" & cname(1))

        ' setu_183 clips anything above 999, so a larger web plate depth is formatted directly;
        ' 1200 prints as 1200, not 999.
        If resf(26) > 999 Then
            c = Format(Int(resf(26) + EPS), "####")
        Else
            c = setu_183(Int(resf(26) + EPS))
        End If
        cname(0) = setu_183(dati(13)) & "(厚) x " & c & "(せい) x 2(面)"
        sfk = sfk + 1
        pr_print2(g, fn, sfk, 13, "ウェブ", 23, cname(0))

        Select Case dati(0)
            Case 0
                cname(0) = "両端"
            Case 1
                cname(0) = "左端"
            Case 2
                cname(0) = "右端"
            Case 3
                cname(0) = "なし"
        End Select

        ' Only hinges at both ends (dati(0) = 0) get the first-kind label. Left, right and none
        ' all print the second-kind label.
        If dati(0) = 0 Then
            cname(1) = " (第一種保有耐力接合部)"
        Else
            cname(1) = " (第二種保有耐力接合部)"
        End If
        sfk = sfk + 1
        pr_print1(g, fn, sfk, 2, "塑性ヒンジ: " & cname(0) & cname(1))

        num_out_32(datf1(0), c)
        cname(0) = Trim(c) & "m"
        num_out_32(datf1(1), c)
        cname(1) = Trim(c) & "m"

        ' For opt(7) of 0 or 1, the plastic region length starts at 0.002 times the depth. The
        ' depth is datf2(0, 0) for types 3 and 4, and otherwise the datf2(0, 4) value just set
        ' from stl_shp. It is then raised to span/10 when opt(7) = 0, or lowered to it when opt(7)
        ' = 1. Example: depth 400 gives 0.8 and span 6 gives 0.6; opt(7) = 0 keeps 0.8, and a
        ' joint length of 0.5 prints ≦.
        If opt(7) < 2 Then
            If dati(1) = 3 Or dati(1) = 4 Then
                plen = 0.002 * datf2(0, 0)
            Else
                plen = 0.002 * datf2(0, 4)
            End If
            If opt(7) = 0 Then
                If datf1(0) / 10 > plen Then
                    plen = datf1(0) / 10 'スパンの1/10と比較
                End If
            Else
                If datf1(0) / 10 < plen Then
                    plen = datf1(0) / 10 'スパンの1/10と比較
                End If
            End If

            If datf1(1) < plen + EPS Then
                cname(2) = " ≦ "
            Else
                cname(2) = " ＞ "
            End If
            num_out_32(plen, c)
            cname(2) = cname(2) & "塑性化領域長 = " & Trim(c) & "m"
        ElseIf opt(7) = 2 Then
            cname(2) = "  塑性化領域内にあるものとして計算"
        Else
            cname(2) = "  塑性化領域内にないものとして計算"
        End If

        sfk = sfk + 1
        pr_print1(g, fn, sfk, 2, "スパン長: " & cname(0) & ",  継手長: " & cname(1) & cname(2))

        ' The left and right end moments resf(1) and resf(2) are appended to the two header lines.
        num_out_60(resf(1), c)

        sfk = sfk + 1
        pr_print1(g, fn, sfk, 12, "母材")
        pr_print1(g, fn, sfk, 19, "添板")
        pr_print1(g, fn, sfk, 25, "ボルト")
        pr_print1(g, fn, sfk, 33, "母材")
        pr_print1(g, fn, sfk, 40, "添板")
        pr_print1(g, fn, sfk, 46, "採用値")
        pr_print1(g, fn, sfk, 54, "左端モーメント" & c)

        num_out_60(resf(2), c)

        sfk = sfk + 1
        pr_print1(g, fn, sfk, 33, "縁端")
        pr_print1(g, fn, sfk, 40, "縁端")
        pr_print1(g, fn, sfk, 54, "右端モーメント" & c)

        sfk = sfk + 1
        pr_print1(g, fn, sfk, 2, "Mu ( F )")
        ' Columns step by 7 characters from column 10, between the vertical rules drawn at 11 + 7
        ' * i. The Mu ( F ) row shows resf(9) to resf(13) followed by the full plastic moment
        ' resf(0).
        For i = 0 To 4
            num_out_60(resf(9 + i), c)
            pr_print1(g, fn, sfk, 10 + 7 * i, c)
        Next i
        num_out_60(resf(0), c)
        pr_print1(g, fn, sfk, 63, "(Mp =" & c & ")")

        sfk = sfk + 1
        pr_print1(g, fn, sfk, 2, "Mu ( W )")
        ' The sixth column is the adopted value resf(25), which is then compared with resf(4).
        ' Equal values print <, because only a strictly greater value prints >.
        For i = 0 To 5
            If i <= 4 Then
                num_out_60(resf(15 + i), c)
            Else
                num_out_60(resf(25), c)
            End If
            pr_print1(g, fn, sfk, 10 + 7 * i, c)
        Next i
        num_out_60(resf(25), c)
        cname(6) = c
        num_out_60(resf(4), c)
        cname(7) = c

        If resf(25) > resf(4) Then
            cname(6) = cname(6) & "  >"
        Else
            cname(6) = cname(6) & "  <"
        End If
        pr_print1(g, fn, sfk, 55, "Mu =" & cname(6) & cname(7))

        sfk = sfk + 1
        pr_print1(g, fn, sfk, 2, "Qu ( W )")
        ' Shear has only three computed columns, resf(21) to resf(23). Columns 4 and 5 are left
        ' blank, and the adopted value resf(24) is compared with resf(5) in the same way.
        For i = 0 To 5
            If i <= 2 Then
                num_out_60(resf(21 + i), c)
            Else
                If i <= 4 Then
                    c = ""
                Else
                    num_out_60(resf(24), c)
                End If
            End If
            pr_print1(g, fn, sfk, 10 + 7 * i, c)
        Next i
        num_out_60(resf(24), c)
        cname(6) = c
        num_out_60(resf(5), c)
        cname(7) = c

        If resf(24) > resf(5) Then
            cname(6) = cname(6) & "  >"
        Else
            cname(6) = cname(6) & "  <"
        End If
        pr_print1(g, fn, sfk, 55, "Qu =" & cname(6) & cname(7))


        ' Rows 8 and 10 span the full width, while row 12 stops at column 53, before the
        ' comparison text. The seven vertical rules run from row 10 to the bottom of the box.
        pr_line(g, 0, 8 * line_h, pr_xw * chrx, 8 * line_h, 0, 1)
        pr_line(g, 0, 10 * line_h, pr_xw * chrx, 10 * line_h, 0, 1)
        pr_line(g, 0, 12 * line_h, 53 * chrx, 12 * line_h, 0, 1)

        For i = 0 To 6
            pr_line(g, (11 + 7 * i) * chrx, 10 * line_h, (11 + 7 * i) * chrx, (pr_yw - 1) * line_h, 0, 1)
        Next i
        fn.Dispose()

    End Sub

    Private Function setu_182(ByVal s As Single) As String
        Dim c As String

        num_out_50(s, c)
        setu_182 = c

    End Function

    ''' <summary>
    ''' Right-aligns an integer in three characters: 0 or negatives give "  0", 7 gives "  7", 42
    ''' gives " 42", 123 gives "123", and anything above 999 gives "999".
    ''' </summary>
    Private Function setu_183(ByVal n As Integer) As String
        If n <= 0 Then
            setu_183 = "  0"
        ElseIf n <= 9 Then
            setu_183 = "  " & Format(n, "#")
        ElseIf n <= 99 Then
            setu_183 = " " & Format(n, "##")
        ElseIf n <= 999 Then
            setu_183 = Format(n, "###")
        Else
            setu_183 = "999"
        End If

    End Function

    ''' <summary>
    ''' Reads record n from FilWrk in a fixed order, and that order must match the file layout byte
    ''' for byte. title_fil is given the record start (n - 1) * datsize + 1. Then come Singles for
    ''' datf1(0..3), datf2 row by row, resf(0..Rn), keisu(0..7) and datf1(4), followed by Shorts for
    ''' dati(0..SnOld) and four packed option values. It opens and closes file 1 itself and returns
    ''' 1.
    ''' </summary>
    Private Function setu_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef keisu() As Single, ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer

        'データファイルの読み込み　                               mod.bpg

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        Dim i, j, iii As Integer
        Dim datr As Short


        title_fil(title, 1, (n - 1) * datsize + 1)
        'ヘッダーデータ読み込み
        For i = 0 To 3
            FileGet(1, datf1(i))
        Next i
        For j = 0 To 1
            For i = 0 To 7
                FileGet(1, datf2(j, i))
            Next i
        Next j
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i
        For i = 0 To 7
            FileGet(1, keisu(i))
        Next i

        FileGet(1, datf1(4))


        For i = 0 To SnOld
            FileGet(1, datr)
            dati(i) = datr
        Next i
        FileGet(1, datr)
        opt(7) = 0
        opt(8) = 0
        ' A value below 10 is the single-digit form and goes to both opt(0) and opt(6). Otherwise
        ' the digits are split: the thousands flag goes to opt(8), the hundreds digit to opt(7),
        ' the tens digit minus 1 to opt(6) and the units to opt(0). For example, 1325 gives opt(8)
        ' = 1, opt(7) = 3, opt(6) = 1 and opt(0) = 5.
        If datr < 10 Then
            opt(0) = datr
            opt(6) = datr 'old 0輪も全塑性化に変更
        Else
            If datr >= 1000 Then
                opt(8) = 1
                datr = datr Mod 1000
            End If
            opt(7) = datr \ 100
            opt(6) = (datr Mod 100) \ 10 - 1
            opt(0) = datr Mod 10
        End If

        FileGet(1, datr)
        opt(2) = datr
        FileGet(1, datr)
        opt(4) = datr
        ' The last Short packs three values: units go to opt(5), tens to dati(19) and hundreds to
        ' dati(Sn). For example, 213 gives 3, 1 and 2.
        FileGet(1, datr)
        opt(5) = datr Mod 10
        dati(19) = (datr Mod 100) \ 10
        dati(Sn) = datr \ 100

        FileClose(1)

        setu_ref = 1
    End Function

    ''' <summary>
    ''' Scans every record in place. Where a member of type 4 has a section code above h_pat, the
    ''' code is lowered to h_pat; when h_pat is 0, the member becomes type 2 with code 73. k counts
    ''' the records rewritten.
    ''' </summary>
    Sub shape_check()

        Dim i, j As Integer
        Dim k, seek As Integer
        Dim datr(1) As Short
        Dim resf(1) As Short

        '旧バージョンの540塑性化計算強制を436,450塑性計算に強制変更
        k = 0

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For i = 1 To counter

            seek = (i - 1) * datsize + 1
            ' 51 + 226 bytes past the record start are two consecutive Shorts. They lie 13 Shorts
            ' before dati(14) and dati(15), so they are dati(1) and dati(2), the member types that
            ' setu_181 tests.
            seek = seek + 51 + 226

            FileGet(1, datr(0), seek)
            FileGet(1, datr(1))

            ' 26 bytes further (13 Shorts) are dati(14) and dati(15), the section codes passed to
            ' stl_shp.
            FileGet(1, resf(0), seek + 26)
            FileGet(1, resf(1))
            ' Only the member that exceeds h_pat is rewritten.
            If (datr(0) = 4 And resf(0) > h_pat) Or (datr(1) = 4 And resf(1) > h_pat) Then
                k = k + 1
                For j = 0 To 1
                    If datr(j) <> 4 Or resf(j) <= h_pat Then Continue For
                    If h_pat = 0 Then
                        datr(j) = 2
                        resf(j) = 73
                    Else
                        resf(j) = CShort(h_pat)
                    End If
                Next j
                ' Both pairs are written back where they were read, so an unchanged member is
                ' rewritten with its own value.
                FilePut(1, datr(0), seek)
                FilePut(1, datr(1))
                FilePut(1, resf(0), seek + 26)
                FilePut(1, resf(1))
            End If
        Next i
        FileClose(1)

    End Sub

    ''' <summary>
    ''' Prints every page to the PDF, starting from page 1 and record 1. Each setu_180 call returns
    ''' the next starting record, after which the page counters advance and a new PDF page is
    ''' opened. A return of 0 resets pr_page_count to 0 and stops before another page is added.
    ''' </summary>
    Public Sub setu_pdf()

        pr_page_count = 1
        pr_data_count = 1

        Do
            pr_data_count = setu_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Sub
            End If
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            _c1pdf.NewPage()
        Loop While pr_data_count
    End Sub
End Class
