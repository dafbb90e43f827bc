' Prints lateral-bracing check results for steel members, one block per record, reading each
' record from the binary work file FilWrk and drawing it through the shared pr_* print helpers.
' hogo_pdf drives paging by calling hogo_180 repeatedly. hogo_180 chooses which records go on a
' page, hogo_ref loads one record into arrays, hogo_181 lays out its text and check table, and
' hogo_183 sketches the beam with brace positions and end moments. The page state lives in
' pr_page_count and pr_data_count: hogo_180 reads them, and hogo_pdf updates them from its return
' value. ext_def sets the record size datsize, which hogo_ref and shape_check use to find each
' record; shape_check rewrites shape codes in place in the same file.
Option Strict Off
Option Explicit On

Public Class PHogo

    Const EPS As Single = 0.001
    Const EPP As Single = 0.0001 '// 79.4.5
    Const Dn As Integer = 15                   '  鋼材断面個数       114.9.18
    Const Sn As Integer = 14                   '  鋼材断面個数
    ''' <summary>
    ''' resf holds Rn+1 = 56 Singles. Slots 0..7 are single values, and slots 8, 20, 32 and 44 start
    ''' four groups of Mn+1 = 12 values, one value per table row in hogo_181.
    ''' </summary>
    Const Rn As Integer = 55                   '  応力度個数
    ''' <summary>
    ''' resi holds Mn+1 = 12 result codes. Its last slot also carries packed digits, which hogo_ref
    ''' splits into dati(11..13).
    ''' </summary>
    Const Mn As Integer = 11                   '  結果個数
    ''' <summary>
    ''' SnOld is also the decimal base hogo_ref uses to split packed codes, so changing it changes
    ''' how stored values decode.
    ''' </summary>
    Const SnOld As Integer = 10                '  断面のコードの数
    Const MAX_RESF As Integer = 3              '  窓の最大個数
    Const STR_OK As String = "○"
    Const STR_NO As String = "△"

    '//109.12.26
    Const DATA_BYTE_OLD As Integer = 435           ' １データ byte数   106.4.2
    ''' <summary>
    ''' Record n starts at byte (n-1)*datsize+1, the 1-based position FileGet and FilePut expect.
    ''' </summary>
    Const DATA_BYTE As Integer = 465              ' １データ byte数   106.4.2

    Const KEISU_HEAD As Integer = 4004         ' 限界細長比先頭 //108.6.12

    Const MAX_SHAPE As Integer = 4             '  3 -> 4  // 99.1.18

    Dim DATA_TO_SNUM() As Integer = New Integer() {0, 1, 2, 3, Dn} ' system  //114.3.22

    ''' <summary>
    ''' Resets the record counters and the print geometry of 80 characters by 16 lines per block,
    ''' which hogo_181 uses for its frame. It also sets datsize, which must be set before any record
    ''' offset is computed.
    ''' </summary>
    Public Sub ext_def()
        counter = 0                    ' データ寄数  // 99.2.9
        current = 0                    ' 現在のデータ位置
        mode = 0                       ' 処理モード
        t_count = 0                    ' 現在のデータ寄数
        datsize = DATA_BYTE               ' １データ byte数   //109.12.26
        datsize_old = DATA_BYTE_OLD       ' １データ byte数旧　//109.12.26

        cur_name = ""
        cur_path = ""
        pr_xw = 80
        pr_yw = 16

        stl_def()
        Call set_hp_shape(1) '//34.3.4
    End Sub

    ''' <summary>
    ''' Prints one page starting at record pr_data_count. It returns the record number to resume
    ''' from on the next page, 1 if output is cancelled at the very start, or 0 once every selected
    ''' record is done.
    ''' </summary>
    Public Function hogo_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim ir, ic, oc, onf, oXn As Integer
        Dim ds(15) As Single
        Dim dtf(1, 7) As Single
        Dim dti() As Integer
        Dim s As String
        Dim f As Integer
        Dim pro() As Single
        Dim m, c As Integer
        Dim resf(55) As Single
        Dim resi() As Integer
        Dim npage As Integer
        Dim ndata As Integer

        ReDim pro(MAX_RESF)
        ReDim dti(Sn)
        ReDim resi(Mn)

        npage = pr_page_count           ' ワークピクチャーが留まる場合
        ndata = pr_data_count           ' //106.4.6
        cur_x = origin_x                ' 計算書原点にリセット
        cur_y = origin_y
        pr_page(g, npage)

        oc = 0
        ' Only the first page gets the caption and the two heading lines. A cancel flag in pr_xn
        ' after the page query stops output here.
        If (npage = 1) Then              ' 継続頁　//108.10.19
            pr_caption_print(g)
            write_detail(g, 1, "S10")
            write_detail(g, 2, "S10")
            If (pr_query_page()) Then    ' 確認
                If (pr_xn = 1 Or oc = 1) Then    ' キャンセル押下 //10.10.18
                    Return (1)
                End If
                oc = 1
            End If
        End If

        ' m is the last record to visit: all records, or the highest index whose onoff flag is 1.
        ' Example: counter=5 and onoff = 0,1,0,1,0 give m=4.
        If (pr_some_data = 0) Then       ' 全データ出力 // 97.5.22
            m = counter
        Else
            m = 0
            For c = 1 To counter
                If (onoff(c) = 1) Then
                    m = c
                End If
            Next c
        End If

        For ir = ndata To m                 ' データは一行に６個まで
            f = 1
            If (pr_some_data = 1) Then
                ' Any nonzero onoff value counts as true in If (f).
                f = onoff(ir)            ' 選られたデータを出力  // 97.5.22
            End If
            If (f) Then
                If (hogo_ref(ds, dtf, dti, pro, resf, resi, s, ir) > 0) Then '//26.1.10

                    If (npage = 1 And pr_query_page()) Then ' 継続頁　//105.10.17 //107.6.12 '//'101.7.7
                        onf = 0
                        If (pr_xn = 1 Or oc = 1) Then       ' キャンセル押下 //10.10.18
                            Return (ir)
                        End If
                        oc = 1
                    End If
                    hogo_181(g, ds, dtf, dti, pro, resf, resi, s)
                    ' onf counts the blocks on this page. When it reaches pr_yn and records
                    ' remain, the page is full and ir+1 is returned as the next start, provided
                    ' pr_xn or oc is set.
                    onf = onf + 1
                    If (ir < counter And onf = pr_yn) Then
                        onf = 0
                        If (pr_xn = 1 Or oc = 1) Then       ' キャンセル押下 //10.10.18
                            Return (ir + 1)
                        End If
                        oc = 1
                    End If
                    pr_set_info(oc, onf)
                Else
                    Return (0)
                End If
            End If
        Next ir
        Return (0)

    End Function

    ''' <summary>
    ''' Lays out one record: the title, a frame box, the end and center section lines, grade and
    ''' joint length, and the arrangement. It then prints either a slenderness check (uniform
    ''' arrangement) or plastic-hinge data with a segment table, and finally calls hogo_183 for the
    ''' sketch at a reduced scale.
    ''' </summary>
    Private Sub hogo_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal keisu() As Single, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String)
        Dim st As String
        Dim tl(), ts() As Single
        Dim str() As String
        Dim ft As Font

        Dim i, j, k As Integer
        Dim h, smdl, mdl0, s As Single
        Dim lb() As Single
        Dim oc As Single

        ReDim tl(MAX_SHAPE * 2 - 1)
        ReDim ts(MAX_SHAPE * 2 - 1)
        ReDim lb(MAX_RESF * 4 - 1)
        ReDim str(5)

        ft = New Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1 '//  107.2.24
        pr_scale_y = 1
        pr_title_print(g, title, 0)

        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        Dim xpos1 As Single
        xpos1 = 34
        Dim ypos As Single
        ypos = 7 ' base
        ' i=0 describes the end section with grade code dati(2), and i=1 the center section with
        ' dati(Sn), which hogo_ref derived.
        For i = 0 To 1               ' c -> i
            If (i = 0) Then           ' //103.6.15 tohri
                str(0) = "端部" '//114.3.22
                str(1) = stl_c(dati(2))
            Else
                str(0) = "中央"
                str(1) = stl_c(dati(Sn))
            End If

            ' For shape codes below 3, stl_shp supplies the dimensions of shape number dati(6+i).
            ' Its first four values overwrite datf2 columns 4..7 before the row is printed.
            If (dati(3 + i) < 3) Then
                stl_shp(dati(6 + i), tl, ts)  ' //99.2.9 // 99.2.23
                For j = 0 To 3   ' MAX_SHAPE -1
                    datf2(i, 4 + j) = tl(j)
                Next j
            End If

            For j = 0 To 7
                tl(j) = datf2(i, j)
            Next j
            ' Shape codes 4 and above are printed as shape kind Dn.
            If (dati(3 + i) < 4) Then
                prn_stl(dati(3 + i), tl, -1, st)
            Else
                prn_stl(Dn, tl, -1, st)
            End If
            st = Trim(st) & "(" & str(1) & ")"
            ypos = ypos + 1
            pr_print2(g, ft, ypos, 2, str(0), 7, st)
        Next i

        Dim gradeCode As Integer
        ' Integer division pairs the codes: dati(2) of 0 or 1 gives the 400N class, and 2 or more
        ' gives the 490N class.
        gradeCode = dati(2) \ 2
        If (gradeCode = 0) Then
            str(0) = "400N級"
        Else
            str(0) = "490N級"
        End If

        ' The joint length is printed only when it exceeds EPS, so a zero length is left out.
        If (datf1(1) > EPS) Then
            str(1) = ", 継手長: "
            num_out_22(datf1(1), st)
            str(1) = str(1) & st & "m"
        Else
            str(1) = ""
        End If
        ypos = ypos + 1
        pr_print1(g, ft, ypos, 2, "鋼材種別: " & str(0) & str(1))

        If (dati(0) = 0) Then
            str(0) = "均等配置"
        Else
            str(0) = "主として端部に配置"
        End If
        ypos = ypos + 1
        pr_print1(g, ft, ypos, 2, "配置方法: " & str(0))

        ' The brace count k comes from dati(5) when it is positive, otherwise from dati(SnOld).
        ' The sketch segments below use k as well.
        If (dati(5) > 0) Then ' 不等配置
            k = dati(5)           ' 不等配置数  //114.2.15
        Else
            k = dati(SnOld)       ' 不等配置数
        End If
        If (dati(0) = 0) Then  ' 均等配置
            ypos = ypos + 1
            ' The smaller of resf(0) and resf(1) is printed as iy.
            If (resf(0) > resf(1)) Then
                h = resf(1)
            Else
                h = resf(0)
            End If
            num_out_32(h, st)
            str(0) = "iy = " & Trim(st)

            num_out_42(resf(2), st)
            str(1) = ", λy = " & Trim(st)

            ' The limit is resi(0)+20k. Example: resi(0)=170 and k=2 give 210, so λy=180 prints "
            ' < 170 + 20n = 210". A λy equal to the limit prints ">".
            h = resi(0) + 20.0 * k                 ' 限界細長比 '//107.2.24
            If (resf(2) < h) Then
                str(2) = "  < "
            Else
                str(2) = "  > "
            End If

            str(2) = str(2) & Format$(resi(0), "####") & " + 20n = " & Format$(resi(0) + 20 * k, "####")
            ypos = ypos + 1
            pr_print1(g, ft, ypos, 2, str(0) & str(1) & str(2))
        Else
            Select Case dati(1)
                Case 0
                    str(0) = "両端"
                Case 1
                    str(0) = "左端"
                Case 2
                    str(0) = "右端"
                Case 3
                    str(0) = "なし"
            End Select

            ' Only dati(1)=0 (both ends) gets the first-type label; every other value gets the
            ' second-type label.
            If (dati(1) = 0) Then          ' //102.7.9
                str(1) = " (第一種横補剛)"
            Else
                str(1) = " (第二種横補剛)"
            End If
            ypos = ypos + 1
            pr_print1(g, ft, ypos, 2, "塑性ヒンジ: " & str(0) & str(1))

            ' Mp' My

            str(0) = "Mp = " & Trim(hogo_182(resf(3)))
            num_out_32(resf(0), st)
            str(1) = ",  iy = " & Trim(st)
            ypos = ypos + 1
            pr_print1(g, ft, ypos, 4, str(0) & str(1))

            str(0) = "My = " & Trim(hogo_182(resf(4))) & "(端部)"
            str(1) = "  " & Trim(hogo_182(resf(5))) & "(中央)"
            ypos = ypos + 1
            pr_print1(g, ft, ypos, 4, str(0) & str(1))
            ' The segment table goes to the right of the text: ypos restarts at the top row, and
            ' columns are offset from xpos1=35.
            ypos = 0
            xpos1 = xpos1 + 1 '//109.3.3
            ypos = ypos + 1
            pr_print1(g, ft, ypos, xpos1 + 7, "lb")
            pr_print1(g, ft, ypos, xpos1 + 12, "最大曲げ")
            pr_print1(g, ft, ypos, xpos1 + 22, "許容lb")
            pr_print1(g, ft, ypos, xpos1 + 31, "許容曲げ")

            ypos = ypos + 1
            pr_print1(g, ft, ypos, xpos1, "区間")
            pr_print1(g, ft, ypos, xpos1 + 7, "(m)")
            pr_print1(g, ft, ypos, xpos1 + 13, "M(kN･m)")
            pr_print1(g, ft, ypos, xpos1 + 27, "(m)")
            pr_print1(g, ft, ypos, xpos1 + 33, "(kN･m)")
            pr_print1(g, ft, ypos, xpos1 + 40, "判定")

            xpos1 = xpos1 + 1
            ' One table row per result slot. The loop stops at the first slot with a zero code or
            ' an lb below EPS, so rows must be filled contiguously from slot 0.
            For i = 0 To Mn
                If (resi(i) = 0 Or resf(8 + i) < EPS) Then
                    Exit For
                End If
                str(0) = Format$(i + 1, "##") & " "
                ' Indices below 9 get an extra leading space so one- and two-digit row numbers
                ' line up.
                If (i < 9) Then
                    str(0) = " " & str(0)
                End If

                num_out_32(resf(8 + i), st) ' lb
                str(1) = st

                str(2) = hogo_182(resf(20 + i))
                ' A code of magnitude 1 prints ">My" and is checked against the allowable lb in
                ' resf(32+i); any other code is checked against the allowable moment in
                ' resf(44+i). The sign of resi(i) selects the comparison sign and the mark.
                If (Math.Abs(resi(i)) = 1) Then
                    st = ">"
                Else
                    st = "<"
                End If
                str(2) = str(2) & st & "My"

                str(3) = "         "
                str(4) = "          "
                If (Math.Abs(resi(i)) = 1) Then
                    num_out_32(resf(32 + i), st) ' lb
                    str(3) = st
                    If (resi(i) > 0) Then
                        st = ">"
                    Else
                        st = "<"
                    End If
                    str(3) = str(3) & st & "lb"
                Else
                    str(4) = hogo_182(resf(44 + i))
                    If (resi(i) > 0) Then
                        st = ">"
                    Else
                        st = "<"
                    End If
                    str(4) = str(4) & st & "M "
                End If
                If (resi(i) > 0) Then
                    str(5) = STR_OK
                Else
                    str(5) = STR_NO
                End If

                ypos = ypos + 1
                pr_print1(g, ft, ypos, xpos1, str(0)) '//114.3.22
                pr_print1(g, ft, ypos, xpos1 + 3, str(1))
                pr_print1(g, ft, ypos, xpos1 + 9, str(2))
                pr_print1(g, ft, ypos, xpos1 + 19, str(3))
                pr_print1(g, ft, ypos, xpos1 + 29, str(4))
                pr_print1(g, ft, ypos, xpos1 + 40, str(5))
            Next i
            ' Undoing the increment places the vertical rules at columns 35, 40, 46, 56, 66 and
            ' 75, with a horizontal rule under the two heading rows.
            xpos1 = xpos1 - 1
            pr_line(g, xpos1 * chrx, 1 * line_h, xpos1 * chrx, (pr_yw - 1) * line_h, 0, 1)
            pr_line(g, (xpos1 + 5) * chrx, 1 * line_h, (xpos1 + 5) * chrx, (pr_yw - 1) * line_h, 0, 1)
            pr_line(g, (xpos1 + 11) * chrx, 1 * line_h, (xpos1 + 11) * chrx, (pr_yw - 1) * line_h, 0, 1)
            pr_line(g, (xpos1 + 21) * chrx, 1 * line_h, (xpos1 + 21) * chrx, (pr_yw - 1) * line_h, 0, 1)
            pr_line(g, (xpos1 + 31) * chrx, 1 * line_h, (xpos1 + 31) * chrx, (pr_yw - 1) * line_h, 0, 1)
            pr_line(g, (xpos1 + 40) * chrx, 1 * line_h, (xpos1 + 40) * chrx, (pr_yw - 1) * line_h, 0, 1)
            pr_line(g, (xpos1) * chrx, 3 * line_h, (pr_xw) * chrx, 3 * line_h, 0, 1)
        End If

        ' With uniform arrangement, k braces split span datf1(0) into k+1 equal segments; for
        ' example 6 m with k=2 gives 2.0 each. Both end moments are zero, so hogo_183 draws no
        ' moment diagram.
        If (dati(0) = 0) Then
            ReDim lb(k)
            For i = 0 To k          '  M/l一段
                lb(i) = datf1(0) / (k + 1)  '  均等配置
            Next i
            mdl0 = 0
            smdl = 0
        Else
            ' Explicit segment lengths come from datf1(4..). The first length below EPS cuts k
            ' short, and the last segment takes the remainder. Example: a 6 m span with entries
            ' 1.5 and 2.0 and dati(5)=2 gives 1.5, 2.0, 2.5.
            If (dati(5) > 0) Then    '  不等配置  // 99.2.23
                s = 0
                For i = 0 To dati(5) - 1
                    If (datf1(4 + i) < EPS) Then
                        k = i
                        Exit For
                    Else
                        lb(i) = datf1(4 + i)
                        s = s + lb(i)
                    End If
                Next i
                lb(k) = datf1(0) - s
            Else                            ' 均等配置
                ' Otherwise the segment lengths come from the lb column of the result table.
                For i = 0 To k
                    lb(i) = resf(8 + i)     ' lb
                Next i
            End If
            mdl0 = resf(6) '  M/l
            smdl = resf(7) '   Ml
        End If

        ' cur_y is saved because the sketch offsets the cursor. The scale maps 250 sketch units
        ' onto 30 character widths.
        oc = cur_y
        pr_scale_x = 30 * chrx / 250
        pr_scale_y = pr_scale_x

        cur_x = cur_x + chrx           ' 字数は45  114.2.10
        cur_y = cur_y + line_h
        hogo_183(g, k, datf1(0), mdl0, smdl, lb)
        cur_y = oc
        ft.Dispose()
    End Sub

    ''' <summary>
    ''' Formats a moment value. Blank output is replaced by a padded zero so table columns stay
    ''' aligned.
    ''' </summary>
    Private Function hogo_182(ByVal s As Single) As String
        ' //99.1.18

        Dim t As String
        num_out_60(s, t)
        If (t = "") Then
            t = "     0"
        End If
        hogo_182 = t
    End Function

    ''' <summary>
    ''' Draws, in sketch units, a beam 120 long from x=80 at y=70 with end ticks, the total span
    ''' dimensioned above it, and brace marks placed in proportion to the segment lengths in
    ''' lb(0..n). It labels each segment below the beam and draws the end-moment diagram.
    ''' </summary>
    Private Sub hogo_183(ByRef g As System.Drawing.Graphics, ByVal n As Integer, ByVal l As Single, ByVal ml As Single, ByVal mr As Single, ByVal lb() As Single) '//105.5.26
        Dim ft As Font
        Dim i As Single
        Dim st As String
        Dim sz, ss, mm, w, h As Single
        Dim xo As Single = 80
        Dim xx As Single
        Dim mlb() As Single
        Dim yo As Single = 70
        Dim x, y, lbs As Single
        ReDim mlb(n + 1)
        ft = New Font(pr_font_name, pr_font_size2)

        ' ss is the line height of the smaller font, and mm (half of it) serves as the character
        ' width estimate for centering labels.
        ss = chry * pr_font_size2 / pr_font_size1
        mm = ss / 2
        h = 120

        pr_line(g, xo - 1, yo, xo + h + 1, yo, 0, 1)
        pr_line(g, xo - 1, yo - 5, xo - 1, yo + 5, 0, 1)
        pr_line(g, xo + h + 1, yo - 5, xo + h + 1, yo + 5, 0, 1)

        lbs = 20 ' 矢印の高さ
        y = yo - lbs - 14
        pr_line(g, xo, y, xo, y + 8, 0, 0)
        pr_line(g, xo + h, y, xo + h, y + 8, 0, 0)
        pr_line(g, xo, y, xo + h, y, 0, 0) ' 上バー
        num_out_22(l, st)
        pr_print0(g, ft, xo + h / 2 - Len(st) * mm / 2, y - 4 - ss, st)

        ' 曲げモーメント図
        If (n = 0) Then
            ' With no braces, only the beam and its total length are drawn.
            ft.Dispose()
            Exit Sub
        End If

        w = h
        sz = 4
        mlb(0) = xo
        mlb(n + 1) = xo + h
        ' l --> w  // 97.2.4

        For i = 1 To (n)

            ' Positions are proportional to segment length. Example: l=6 and lb=2,2,2 give 80,
            ' 120, 160, with mlb(n+1)=200 as the right end.
            mlb(i) = mlb(i - 1) + w * lb(i - 1) / l '  // l --> w //96.11.28
            ' Each brace is marked by two diagonals plus the top and bottom edges of an 8-unit
            ' square.
            pr_line(g, mlb(i) - sz, yo - sz, mlb(i) + sz, yo + sz, 0, 0)
            pr_line(g, mlb(i) + sz, yo - sz, mlb(i) - sz, yo + sz, 0, 0)
            pr_line(g, mlb(i) - sz, yo - sz, mlb(i) + sz, yo - sz, 0, 0)
            pr_line(g, mlb(i) - sz, yo + sz, mlb(i) + sz, yo + sz, 0, 0)

        Next i
        ' 下線
        y = yo + lbs + 6
        For i = 0 To (n)

            num_out_22(lb(i), st)

            xx = (mlb(i) + mlb(i + 1)) / 2 - Len(st) * mm / 2
            ' Labels alternate below and above the dimension line so that short neighbouring
            ' segments do not overprint.
            If (i Mod 2 = 0) Then ' // 97.10.14
                pr_print0(g, ft, xx, y + 8, st)
            Else
                pr_print0(g, ft, xx, y + 4 - ss, st) ' // 97.10.14
            End If
            If (i > 0) Then
                pr_line(g, mlb(i), y, mlb(i), y + 8, 0, 0)
            End If
        Next i

        pr_line(g, xo, y, xo, y + 8, 0, 0)
        pr_line(g, xo + h, y, xo + h, y + 8, 0, 0)
        pr_line(g, xo, y + 8, xo + h, y + 8, 0, 0)
        ' When both end moments are below EPS, as in the uniform case, the moment diagram is
        ' skipped.
        If (ml < EPS And mr < EPS) Then
            ft.Dispose()
            Exit Sub
        End If

        ' The larger end moment gets the full height of 20 and the other is scaled to it; ml=100
        ' and mr=50 give y=20 and x=10. The left moment is drawn below the beam and the right one
        ' above it, joined by a straight line.
        If (ml > mr) Then
            y = lbs
            x = y * (mr / ml)
        Else
            x = lbs
            y = x * (ml / mr)
        End If
        ' 字数の修正   //102.7.9
        st = float_to_int_to_str(ml) '//104.6.11
        pr_print0(g, ft, xo - (Len(st) + 2) * mm, yo + y / 2 - ss / 2, st)
        st = float_to_int_to_str(mr) '//104.6.11

        ' 字数の修正  // 97.9.24
        pr_print0(g, ft, xo + h + 4, yo - x / 2 - ss / 2, st)
        pr_line(g, xo, yo, xo, yo + y, 0, 0)
        pr_line(g, xo + h, yo - x, xo + h, yo, 0, 0)
        pr_line(g, xo, yo + y, xo + h, yo - x, 0, 0)
        ft.Dispose()

    End Sub

    ''' <summary>
    ''' Reads record n: the title is read at the record start, then every value is read at the
    ''' current file position in a fixed order that must match the file layout. Afterwards it
    ''' unpacks the combined codes.
    ''' </summary>
    Private Function hogo_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef keisu() As Single, ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String, ByVal n As Integer) As Integer
        '  //102.4.6 旧　CHHWRK
        Dim i, j As Integer
        Dim d As Short '//103.5.22 data type
        '  現在のデータ  //102.4.6 OPEN 追加
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read) ' read mode //27.8.4
        title_fil(title, 1, (n - 1) * datsize + 1)

        For i = 0 To Dn                          ' 許容応力:   //102.4.6　ir=0->i=0
            FileGet(1, datf1(i), -1)
        Next i
        For i = 0 To 1
            For j = 0 To 7
                FileGet(1, datf2(i, j), -1)
            Next j
        Next i

        For i = 0 To Rn                          ' 本数、断面性能:   //102.4.6　ir=0->i=0
            FileGet(1, resf(i), -1)
        Next i
        For i = 0 To 3                               '   計算結果の係数:   //102.4.6　ir=0->i=0
            FileGet(1, keisu(i), -1)
        Next i

        For i = 0 To SnOld                          ' 断面のコードの数
            FileGet(1, d, -1) '//34.9.18 d -> dati(i)
            dati(i) = d
        Next i

        For i = 0 To Mn                          ' 結果個数 //102.4.6　ir=0->i=0
            FileGet(1, d, -1)
            resi(i) = d
        Next i

        ' Example: resi(Mn) = -2357 gives dati(11)=5, dati(12)=3 and dati(13)=2, and resi(Mn)
        ' keeps only the units digit with its sign, -7.
        d = Math.Abs(resi(Mn))
        dati(Mn) = (d Mod 100) \ SnOld
        dati(12) = (d Mod 1000) \ 100
        dati(13) = d \ 1000

        ' A dati(2) of 10 or more holds two codes. Example: 23 gives center code dati(Sn)=1 and
        ' end code dati(2)=3. Below 10, both sections use the same code.
        If (dati(2) < SnOld) Then              ' 54.12.16
            dati(Sn) = dati(2)
        Else
            dati(Sn) = dati(2) \ SnOld - 1 ' 中央断面は１〜  115.12.16
            dati(2) = dati(2) Mod SnOld ' 端部断面は0〜
        End If

        If (resi(Mn) >= 0) Then        ' //108.12.14
            resi(Mn) = d Mod SnOld
        Else
            resi(Mn) = -(d Mod SnOld)
        End If

        ' File number 1 is opened and closed on every call, so each record read starts from a
        ' fresh handle.
        FileClose(1)

        Return 1 '// 2017.11.30
    End Function

    ''' <summary>
    ''' Scans every record and rewrites out-of-range shape codes in place, for pairs of Shorts at
    ''' the record start and 6 bytes later.
    ''' </summary>
    Public Sub shape_check()
        Dim i, j, irt, ip As Integer
        Dim s(1) As Short, t(1) As Short '//102.5.24 S1->S-> s(0), t(0)
        irt = 0
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite) '//99.9.30
        ' ファイルの最後まで繰り返し
        For i = 1 To (counter)                                  ' // 99.2.6
            ' s(0) and s(1) are read from the record start and t(0) and t(1) from ip+6. A FileGet
            ' without a position continues right after the previous value.
            ip = (i - 1) * datsize + 1
            FileGet(1, s(0), ip)
            FileGet(1, s(1))     ' 99.9.30
            FileGet(1, t(0), ip + 6) '//102.5.24
            FileGet(1, t(1))  '.99.9.30

            ' s(0) 第一位コード  s(1) // 99.9.30
            ' ４種または D13種
            If (s(0) = 4 And t(0) > h_pat Or _
                s(1) = 4 And t(1) > h_pat) Then      ' //4.2.9
                irt = irt + 1

                For j = 0 To 1 '// 99.9.30
                    ' Shape code 4 with a value above h_pat is changed. If h_pat is 0, it becomes
                    ' code 2 with value 73; otherwise the value is clamped to h_pat. All four
                    ' values are written back only when something changed.
                    If (s(j) = 4 And t(j) > h_pat) Then
                    If (h_pat = 0) Then
                        s(j) = 2
                        t(j) = 73

                    Else                  ' A4 to A3

                        t(j) = h_pat
                    End If
                    End If
                Next j
                ' ファイルの更新    // 99.9.30
                FilePut(1, s(0), ip)
                FilePut(1, s(1))
                FilePut(1, t(0), ip + 6)
                FilePut(1, t(1))
            End If
        Next i
        FileClose(1) '//99.9.30
    End Sub

    ''' <summary>
    ''' Drives PDF output from the first page and first record. Each nonzero return from hogo_180 is
    ''' the record to resume from, so a new page is opened and printing repeats until hogo_180
    ''' returns 0.
    ''' </summary>
    Public Sub hogo_pdf()
        pr_page_count = 1
        pr_data_count = 1
Line1:
        ' No Graphics object is passed here; Nothing goes to the pr_* helpers.
        pr_data_count = hogo_180(Nothing)
        If (pr_data_count = 0) Then
            pr_page_count = 0
        Else

            pr_page_count = pr_page_count + 1           ' 頁数 +  //106.12.16
            pr_global_page = pr_global_page + 1

            _c1pdf.NewPage()

            GoTo Line1                                 ' 次の頁を出力

        End If ' // 79.4.5

    End Sub

End Class
