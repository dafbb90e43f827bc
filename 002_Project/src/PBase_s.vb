Option Strict Off
Option Explicit On
' S08 露出柱脚の設計: the printing of 050's Base_s.vb as a printer class
Public Class PBase_s
    ''' <summary>
    ''' Dn, Sn and Rn are the upper bounds of datf, dati and resf, and Dn2 is the upper bound of
    ''' datf2. DATA_BYTE and DATA_BYTE_OLD are the record lengths in bytes of the current and the
    ''' old work-file layout. The difference, 409 − 269 = 140 bytes, is exactly 5 + 30 Singles,
    ''' which is the space for datf2 and resf2.
    ''' </summary>
    Private Const Dn As Integer = 12, Sn As Integer = 18, Rn As Integer = 29, Dn2 As Integer = 4
    Private Const DnOld As Integer = 8, SnOld As Integer = 12, RnOld As Integer = 23
    Private Const MAX_RESF As Integer = 20, MAX_RESF2 As Integer = 16
    Private Const DATA_BYTE_OLD As Integer = 269, DATA_BYTE As Integer = 409
    Private m_dsp(MAX_RESF) As String

    ''' <summary>
    ''' Loads the steel name tables before anything else, because base_s_181 reads stl_c for the
    ''' column material; stl_def runs before stl_def_add. It then resets the record counters and
    ''' sets both record sizes, which base_s_ref and base_s_convert depend on.
    ''' </summary>
    Public Sub ext_def()
        Call stl_def()
        Call stl_def_add()
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        ' pr_xw is the width of the framed block in character columns and pr_yw its height in
        ' lines; pr_query_page measures one record as pr_yw lines.
        pr_xw = 98
        pr_yw = 22
    End Sub

    ''' <summary>
    ''' Reads record n in exactly the order base_s_170 writes it. It always returns 1, and a read
    ''' error surfaces as an exception.
    ''' </summary>
    Function base_s_ref(ByRef datf() As Single, ByRef dati() As Integer, _
                         ByRef resf() As Single, ByRef addi() As Integer, _
                         ByVal datf2() As Single, ByVal resf2() As Single, _
                         ByRef title As String, ByVal n As Integer) As Integer
        ' 計算書入力
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        ' Binary positions are 1-based, so record n starts at (n − 1)·datsize + 1; for example,
        ' record 3 starts at byte 2·409 + 1 = 819. title_fil is given file 1 and that start
        ' position.
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        Dim ig As Integer
        ' Fields come back in the old layout's order first: datf 0–8, resf 0–RnOld, dati 0–Dn. The
        ' fields added later (datf 9–Dn, resf 24–Rn, dati 13–18) follow, so datf, resf and dati
        ' are each filled in more than one pass.
        For ig = 0 To 8
            FileGet(1, datf(ig))
        Next ig
        ' 結果
        For ig = 0 To RnOld
            FileGet(1, resf(ig))
        Next ig
        ' 整数データ
        Dim ig2 As Short
        ' Each integer is stored as a 2-byte Short and widened into dati.
        For ig = 0 To Dn
            FileGet(1, ig2)
            dati(ig) = ig2
        Next ig
        For ig = 9 To Dn
            FileGet(1, datf(ig))
        Next ig
        For ig = 24 To Rn
            FileGet(1, resf(ig))
        Next ig
        For ig = 13 To 15
            FileGet(1, ig2)
            dati(ig) = ig2
        Next

        ' Unpacks the three flags written as 100·dati(18) + 10·dati(17) + dati(16).
        FileGet(1, ig2)
        ' A stored value of 101 gives dati(16) = 1, dati(17) = 0 and dati(18) = 1. dati(16) later
        ' chooses the default or the user α in get_alpha.
        dati(16) = ig2 Mod 10
        dati(17) = (ig2 Mod 100) \ 10
        dati(18) = ig2 \ 100

        For ig = 0 To 5
            FileGet(1, ig2)
            addi(ig) = ig2
        Next ig
        For ig = 0 To 4
            ' datf2 and resf2 are declared ByVal, but arrays are reference types, so these reads
            ' still fill the caller's arrays.
            FileGet(1, datf2(ig))
        Next ig
        For ig = 0 To Rn
            ' These are the second case's results; base_s_convert writes them as zeros for
            ' converted records.
            FileGet(1, resf2(ig))
        Next ig
        Dim ii(0) As Integer
        ' FileClose takes a list of file numbers, and a one-element array closes only file 1.
        ' Because the file is opened and closed on every call, handle 1 is free between records.
        ii(0) = 1 : FileClose(ii)
        Return 1
    End Function

    Function base_s_180(ByVal g As Graphics) As Integer
        ' Prints one page and returns the index of the first record for the next page, or 0 when
        ' everything is printed or a record cannot be read. pr_data_count is the starting record
        ' and pr_page_count the page number; the caption prints only on page 1.
        Dim ifile As Integer
        ' データ定義
        Dim datf(Dn) As Single, resf(Rn) As Single, dati(Sn) As Integer
        Dim datf2(Dn2) As Single, resf2(Rn) As Single, addi(5) As Integer
        Dim n1 As Integer, si As Integer, i As Integer, n3 As Integer
        Dim ymax As Integer, istart As Integer
        Dim title As String

        ' ymax holds the page number passed to pr_page, not a y extent.
        ymax = pr_page_count
        istart = pr_data_count
        cur_x = origin_x : cur_y = origin_y
        Call pr_page(g, ymax)

        If ymax = 1 Then Call pr_caption_print(g)

        n1 = 0 : n3 = 0
        ' With partial printing, only records whose onoff flag is 1 are printed, and the loop ends
        ' at the last selected one.
        If pr_some_data = 0 Then  ' 全部データ印刷の場合
            ' ifile is the last record index the loop visits. When printing everything, that is
            ' counter.
            ifile = counter
        Else                     ' 一部印刷の場合
            ifile = 0
            ' For example, with counter = 5 and onoff = 1,0,1,1,0, ifile becomes 4, and record 2
            ' is skipped below because i = 0.
            For si = 1 To counter
                If onoff(si) = 1 Then
                    ifile = si
                End If
            Next
        End If

        ' istart comes from pr_data_count, which base_s_pdf sets to the value this function
        ' returned for the previous page.
        For si = istart To ifile
            i = 1
            If pr_some_data = 1 Then
                i = onoff(si)
            End If
            If i <> 0 Then
                If base_s_ref(datf, dati, resf, addi, datf2, resf2, title, si) > 0 Then
                    Call base_s_181(g, datf, dati, resf, addi, datf2, resf2, title)
                    n3 += 1

                    ' pr_yn records fill a column; pr_xn = 1 means one column per page, any other
                    ' value two. A break happens only when records remain.
                    If si < counter And n3 = pr_yn Then
                        n3 = 0
                        ' With pr_yn = 2 and pr_xn = 2, records 1–2 fill column 0 and set n1 = 1.
                        ' Records 3–4 fill column 1, and after record 4 the function returns 5 as
                        ' the first record of the next page, provided more than 4 records exist.
                        If pr_xn = 1 Or n1 = 1 Then Return si + 1
                        n1 = 1
                    End If
                    ' pr_set_info is passed the current column n1 and the number of records placed
                    ' in it, n3, after every printed record.
                    Call pr_set_info(n1, n3)
                Else
                    Return 0
                End If
            End If
        Next si
        ' The loop has run out of records, so 0 tells base_s_pdf to stop.
        Return 0
    End Function

    Private Sub base_s_181(ByVal g As Graphics, _
                    ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
                    ByVal addi() As Integer, ByVal datf2() As Single, ByVal resf2() As Single, ByVal title As String)
        Dim f1 As Font, f1s As Font
        Dim si As Integer, i As Integer
        Dim str2(2) As String
        Dim py1 As Single
        Dim srd As Single, ssd As Single, fd As String, srdx As Single, k0i As Single
        Dim st As Single

        f1 = New Font(pr_font_name, pr_font_size1)
        f1s = New Font(pr_font_name, 0.7 * pr_font_size1)

        ' pr_scale_x and pr_scale_y are module state that base_s_182 left at its drawing scale for
        ' the previous record. They go back to 1 here because the frame and the table lines below
        ' are given in page units.
        pr_scale_x = 1.0 : pr_scale_y = 1.0

        Call pr_title_print(g, title, 0)
        ' 枠の印刷
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        ' py1 is the character column where the result table starts; srd and srdx are the columns
        ' for case 1 and case 2.
        py1 = 25    ' 枠のためのオフセット
        ' ssd is the line counter of the left block and is incremented before each line it prints.
        ssd = 9
        srd = 40 : srdx = 69
        ' When line height equals character height, the left block starts one line lower.
        If Math.Abs(line_h - chry) < 0.001 Then
            ssd = 10
        End If

        '断面寸法
        If dati(0) < 3 Then
            ' A dati(0) below 3 means an H section, and 3 or above a box (□) section; base_s_182
            ' draws the shape using the same split.
            str2(0) = "H-"
        Else
            str2(0) = "□-"
        End If
        ' addi(0..3) are the section sizes, and the first zero ends the list. For example,
        ' 300,150,6,9 gives "H-300x150x6x9", while addi(1) = 0 gives just "H-300".
        str2(0) = str2(0) & Format(addi(0), "####")
        For si = 1 To 3
            If addi(si) = 0 Then Exit For
            str2(0) = str2(0) & "x" & Format(addi(si), "####")
        Next
        Call pr_print1(g, f1, ssd, 2, "柱 " & str2(0))
        ssd = ssd + 1

        ' Box columns with material 0 or 2 print STKR names instead of the stl_c entry; the XML
        ' export follows the same rule.
        If dati(0) >= 3 And (dati(15) = 0 Or dati(15) = 2) Then
            If dati(15) = 0 Then
                str2(0) = "STKR400"
            Else
                str2(0) = "STKR490"
            End If
        Else
            ' Otherwise the name is the stl_c entry at the material index dati(15), from the
            ' tables loaded by ext_def.
            str2(0) = stl_c(dati(15))
        End If

        Call pr_print1(g, f1, ssd, 2, "柱の使用鋼材 " & str2(0))

        'アンカーボルト
        If dati(3) < 10 Then
            str2(0) = " " & Format(dati(3), "#")
        Else
            str2(0) = Format(dati(3), "##")
        End If

        ssd = ssd + 1
        Call pr_print1(g, f1, ssd, 2, "ｱﾝｶｰﾎﾞﾙﾄ")

        ' Under Option Strict Off the integer bolt diameter is assigned to the string directly.
        str2(0) = dati(3)
        ' ft and fb are printed from the stored input F, not from the converted values inside
        ' base_s_150.
        fd = Format(Int(0.75 * datf(0) + 0.001F), "#####")
        ' For example, with datf(0) = 235, 0.75·235 = 176.25, which Int truncates to 176, printing
        ' ", ft = 176". The +0.001 keeps a product that sits just below a whole number from
        ' dropping by one.
        str2(1) = ", ft = " & fd

        ssd = ssd + 1
        Call pr_print1(g, f1, ssd, 2, "φ" & str2(0) & str2(1))

        'ベースプレート
        ssd = ssd + 1
        Call pr_print1(g, f1, ssd, 2, "ﾍﾞｰｽﾌﾟﾚｰﾄ")

        str2(0) = dati(4)
        ' fb is 1.5·F/1.3, truncated; for example, F = 235 gives 271.15, which prints as 271.
        fd = Format(Int(1.5 * datf(1) / 1.3 + 0.001F), "#####")
        str2(1) = ", fb = " & fd

        ssd = ssd + 1
        Call pr_print1(g, f1, ssd, 2, "t = " & str2(0) & str2(1))


        'リブプレート
        If dati(9) > 0 Then
            ' This block prints only when dati(9) > 0, using dati(10) as the thickness and
            ' dati(11) as the height.
            ssd = ssd + 1
            Call pr_print1(g, f1, ssd, 2, "ﾘﾌﾞﾌﾟﾚｰﾄ")

            If dati(10) < 10 Then
                str2(0) = " " & Format(dati(10), "#")
            Else
                str2(0) = Format(dati(10), "##")
            End If

            str2(0) = dati(10)
            str2(1) = ", h = " & Format(dati(11), "####")

            ssd = ssd + 1
            Call pr_print1(g, f1, ssd, 2, "t = " & str2(0) & str2(1))
        End If

        'コンクリート
        ssd = ssd + 1
        Call pr_print1(g, f1, ssd, 2, "使用ｺﾝｸﾘｰﾄ")

        ' Fc comes from the input datf(2) and fc from the result resf(3) scaled by 0.1; for
        ' example, resf(3) = 80 prints "8.0".
        str2(0) = "Fc" & Format(Int(datf(2) + 0.001F), "####")
        str2(1) = ", fc = " & Format(0.1 * resf(3), "##0.0")
        ssd = ssd + 1
        Call pr_print1(g, f1, ssd, 2, str2(0) & str2(1))

        ' 回転剛性
        If addi(5) > 0 And resf(29) > 0.001 Then
            ssd = ssd + 1
            Call pr_print1(g, f1, ssd, 2, "回転剛性")
            ' The value printed is the mantissa 0.01·tcm_to_nm(resf(29)), followed by "x10" and
            ' the small "7" drawn below, so the page reads as mantissa × 10^7.
            Call num_out_42(0.01 * tcm_to_nm(resf(29)), fd)
            ssd = ssd + 1
            Call pr_print1(g, f1, ssd, 2, fd & "x10 N･m/rad")
            ' The "7" is a small exponent placed after "x10"; its x position differs between
            ' screen and PDF.
            If _pdf = 0 Then
                Call pr_print0(g, f1s, 12.5 * chrx, ssd * line_h - chry / 2, "7")
            Else
                Call pr_print0(g, f1s, 11 * chrx, ssd * line_h - chry / 2, "7")
            End If
        End If

        ' k0i = 27 is the label column, two columns right of the table start py1.
        k0i = py1 + 2

        ' Each case heading sits 11 columns into its column: column 51 for case 1 and column 80
        ' for case 2.
        Call pr_print2(g, f1, 1, srd + 11, "条件1", srdx + 11, "条件2")
        Call pr_print1(g, f1, 2, k0i, "設計応力")

        Call pr_print1(g, f1, 5, k0i, "ｺﾝｸﾘｰﾄ σc")

        Call pr_print1(g, f1, 6, k0i, "ｱﾝｶｰﾎﾞﾙﾄ T")
        Call pr_print1(g, f1, 7, k0i, "ﾍﾞｰｽﾌﾟﾚｰﾄ")
        Call pr_print1(g, f1, 8, k0i, "  圧縮側 M")

        Call pr_print1(g, f1, 10, k0i, "  引張側 M")
        Call pr_print1(g, f1, 11, k0i, "       σb")

        Call pr_print1(g, f1, 12, k0i, "ﾘﾌﾞﾌﾟﾚｰﾄ Q")

        Call pr_print1(g, f1, 13, k0i, "せん断耐力")
        Call pr_print1(g, f1, 14, k0i, "         R")

        ' Case 1 is always printed and passes py1 as x0, so its 終局耐力 lines start in the label
        ' column.
        Call base_s_183(g, datf, dati, resf, py1, srd, 1)

        ' This is the same test as in base_s_calc, so the second column appears exactly when resf2
        ' was computed. datf_tmp supplies the second case's N, M and Q to the header lines.
        If Math.Abs(datf2(0)) + Math.Abs(datf2(1)) + Math.Abs(datf2(2)) > 0.1 Then
            Dim datf_tmp(Dn) As Single
            For i = 0 To Dn
                datf_tmp(i) = datf(i)
                datf_tmp(10) = datf2(0)
                datf_tmp(4) = datf2(1)
                datf_tmp(5) = datf2(2)
            Next
            ' Case 2 uses nCase 2, so its 終局耐力 lines stay inside its own column at srdx.
            Call base_s_183(g, datf_tmp, dati, resf2, py1, srdx, 2)
        End If

        st = py1 + 1    ' タイトルとの区切り位置
        Call pr_line(g, st * chrx, line_h, st * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, st * chrx, 2 * line_h, pr_xw * chrx, 2 * line_h, 0, 1)
        Call pr_line(g, st * chrx, 5 * line_h, pr_xw * chrx, 5 * line_h, 0, 1)
        Call pr_line(g, st * chrx, 7 * line_h, pr_xw * chrx, 7 * line_h, 0, 1)
        Call pr_line(g, st * chrx, 12 * line_h, pr_xw * chrx, 12 * line_h, 0, 1)
        Call pr_line(g, st * chrx, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)
        Call pr_line(g, st * chrx, 15 * line_h, pr_xw * chrx, 15 * line_h, 0, 1)
        Call pr_line(g, (srd - 1) * chrx, line_h, (srd - 1) * chrx, 15 * line_h, 0, 1)

        Call pr_line(g, (srdx - 1) * chrx, line_h, (srdx - 1) * chrx, (pr_yw - 1) * line_h, 0, 1)

        ' 形状の印刷
        py1 = cur_y : pr_scale_x = 23 * chrx / 200.0 : pr_scale_y = pr_scale_x
        ' The plan uses 23 character widths for 200 units. cur_y is saved and restored so the
        ' drawing does not move the text position.
        cur_x = cur_x + chrx : cur_y = cur_y + line_h

        ' base_s_182 draws relative to cur_x and cur_y, which were moved one character right and
        ' one line down above.
        Call base_s_182(g, dati)

        ' Only cur_y is restored here to the value saved in py1.
        cur_y = py1
        f1.Dispose()
        f1s.Dispose()

    End Sub

    Sub base_s_182(ByRef g As Graphics, ByVal dati() As Integer)
        ' Printed counterpart of base_s_shape with the same scaling, drawn through pr_* calls from
        ' the origin (60, 40).
        Dim rs1 As Single, b1 As Single, ci As Single
        Dim a1 As Single
        Dim f_font As Font
        Dim rb1 As Single
        Dim as1 As String
        Dim m As Single, e1 As Single, c1 As Single, fhgt As Single, fwid As Single, a3 As Single, ds As Single
        Dim dx As Single
        Dim co As Single

        f_font = New Font(pr_font_name, pr_font_size2)

        ' fhgt is the character height scaled by the ratio of the small font to the normal one.
        ' fwid takes a character as half that height and is used to centre dimension text at
        ' centre − fwid·length/2.
        fhgt = chry * pr_font_size2 / pr_font_size1
        fwid = fhgt / 2
        ' ds is millimetres per drawing unit, chosen so that the governing outer size becomes 80
        ' units. For example, dati(5) = 400 gives ds = 5 and a1 = 80; an H section with dati(6) =
        ' 500 instead gives ds = 6.25, b1 = 80 and a1 = 64.
        a3 = 80
        ' 寸法 Dxが基準
        ds = dati(5) / a3
        If dati(0) < 3 And dati(6) > dati(5) Then ds = dati(6) / a3
        a1 = dati(5) / ds : c1 = dati(1) / ds
        ' An H section takes its two outer sizes from dati(5) and dati(6) and its inner sizes from
        ' dati(1) and dati(2). A box is drawn square, so b1 = a1 and e1 = c1.
        If dati(0) < 3 Then
            b1 = dati(6) / ds : e1 = dati(2) / ds
        Else
            b1 = a1 : e1 = c1
        End If

        ' 外枠
        Call pr_box(g, 60, 40, 60 + a1, 40 + b1, 1)
        ' 中空部
        dx = (a1 - c1) / 2
        ' dx and co are the margins between the plate edge and the column outline on each side.
        co = (b1 - e1) / 2
        ' An H section is drawn as two vertical flange lines and a web line at mid-height; a box
        ' is drawn as an inner square.
        If dati(0) < 3 Then
            Call pr_line(g, 60 + dx, 40 + co, 60 + dx, 40 + co + e1, 0, 3)
            Call pr_line(g, 60 + a1 - dx, 40 + co, 60 + a1 - dx, 40 + co + e1, 0, 3)
            Call pr_line(g, 60 + dx, 40 + b1 / 2, 60 + a1 - dx, 40 + b1 / 2, 0, 3)
        Else
            Call pr_box(g, 60 + dx, 40 + co, 60 + dx + c1, 40 + co + c1, 3)
        End If
        ' 柱寸法
        as1 = Format(dati(1), "####")
        ' Both size texts are centred under the plate, and each dimension line ends 16 or 30 units
        ' below it.
        Call pr_print0(g, f_font, 60 + a1 / 2 - fwid * Len(as1) / 2, 40 + b1 + 16 - fhgt, as1)
        Call pr_line(g, 60 + dx, 40 + b1 + 4, 60 + dx, 40 + b1 + 16, 0, 0)
        Call pr_line(g, 60 + a1 - dx, 40 + b1 + 4, 60 + a1 - dx, 40 + b1 + 16, 0, 0)
        Call pr_line(g, 60 + dx, 40 + b1 + 16, 60 + a1 - dx, 40 + b1 + 16, 0, 0)

        ' 外形寸法
        as1 = Format(dati(5), "####")
        Call pr_print0(g, f_font, 60 + a1 / 2 - fwid * Len(as1) / 2, 40 + b1 + 30 - fhgt, as1)
        Call pr_line(g, 60, 40 + b1 + 4, 60, 40 + b1 + 30, 0, 0)
        Call pr_line(g, 60 + a1, 40 + b1 + 4, 60 + a1, 40 + b1 + 30, 0, 0)
        Call pr_line(g, 60, 40 + b1 + 30, 60 + a1, 40 + b1 + 30, 0, 0)

        If dati(6) > 0 Then
            as1 = Format(dati(6), "####")
        End If
        ' The vertical size is written 16 units to the right of the plate, centred on its height.
        Call pr_print0(g, f_font, 60 + a1 + 16, CSng(40 + b1 / 2 - fhgt / 2.0), as1)
        Call pr_line(g, 60 + a1 + 4, 40, 60 + a1 + 12, 40, 0, 0)
        Call pr_line(g, 60 + a1 + 4, 40 + b1, 60 + a1 + 12, 40 + b1, 0, 0)
        Call pr_line(g, 60 + a1 + 12, 40, 60 + a1 + 12, 40 + b1, 0, 0)

        ' ボルト配置
        rs1 = dati(7) / ds
        ' The four corner bolts are always drawn, each rs1 in from the plate edges.
        Call pr_bolt_dsp(g, (60 + rs1), (40 + rs1))
        Call pr_bolt_dsp(g, (60 + rs1), (40 + b1 - rs1))
        Call pr_bolt_dsp(g, (60 + a1 - rs1), (40 + rs1))
        Call pr_bolt_dsp(g, (60 + a1 - rs1), (40 + b1 - rs1))
        ' dati(0) Mod 3 sets the bolts per side: 0 gives 2 (corners only), 1 adds a middle bolt,
        ' and 2 adds two bolts at the thirds. Box codes (dati(0) > 2) repeat the extra bolts on
        ' the top and bottom edges; for example, 4 gives middle bolts on all four sides.
        If dati(0) Mod 3 = 1 Then
            Call pr_bolt_dsp(g, (60 + rs1), (40 + b1 / 2))
            Call pr_bolt_dsp(g, (60 + a1 - rs1), (40 + b1 / 2))
            ' ボルト列数
            If dati(0) > 2 Then
                Call pr_bolt_dsp(g, (60 + a1 / 2), (40 + rs1))
                Call pr_bolt_dsp(g, (60 + a1 / 2), (40 + b1 - rs1))
            End If
        ElseIf dati(0) Mod 3 = 2 Then
            ' m splits the span between the corner bolts into thirds; for example, b1 = 80 and rs1
            ' = 10 give m = 20 and bolts at 10, 30, 50 and 70.
            m = (b1 - 2 * rs1) / 3
            Call pr_bolt_dsp(g, (60 + rs1), (40 + rs1 + m))
            Call pr_bolt_dsp(g, (60 + rs1), (40 + rs1 + m + m))
            Call pr_bolt_dsp(g, (60 + a1 - rs1), (40 + rs1 + m))
            Call pr_bolt_dsp(g, (60 + a1 - rs1), (40 + rs1 + m + m))
            ' ボルト列数
            If dati(0) > 2 Then
                Call pr_bolt_dsp(g, (60 + rs1 + m), (40 + rs1))
                Call pr_bolt_dsp(g, (60 + rs1 + m + m), (40 + rs1))
                Call pr_bolt_dsp(g, (60 + rs1 + m), (40 + b1 - rs1))
                Call pr_bolt_dsp(g, (60 + rs1 + m + m), (40 + b1 - rs1))
            End If
        End If
        ' The edge distance is dimensioned both above and to the left of the top-left bolt.
        as1 = Format(dati(7), "####")
        Call pr_print0(g, f_font, 60, 40 - 12 - fhgt, as1)
        Call pr_line(g, 60, 40 - 12, 60, 40 - 4, 0, 0)
        Call pr_line(g, 60 + rs1, 40 - 12, 60 + rs1, 40 - 4, 0, 0)
        Call pr_line(g, 60, 40 - 12, 60 + rs1, 40 - 12, 0, 0)
        Call pr_print0(g, f_font, 60 - 12 - (Len(as1) + 1) * fwid, 40 + rs1 / 2 - fhgt / 2, as1)
        Call pr_line(g, 60 - 12, 40, 60 - 4, 40, 0, 0)
        Call pr_line(g, 60 - 12, 40 + rs1, 60 - 4, 40 + rs1, 0, 0)
        Call pr_line(g, 60 - 12, 40, 60 - 12, 40 + rs1, 0, 0)

        ' リブプレート
        If dati(9) = 1 Then
            ci = dati(0)
            ' ci is the bolt-pattern code. A box with corner bolts only (3) becomes 4 when a rib
            ' offset dati(8) is given, so its ribs are drawn at that offset rather than on the
            ' centre lines.
            If ci = 3 And dati(8) > 0 Then ci += 1
            ' With Mod 3 = 0, the ribs lie on the plate centre lines. Otherwise they are offset
            ' rb1 beyond the corner bolts, and pattern 2 also adds centre ribs. Codes above 2 add
            ' the top and bottom ribs.
            If ci Mod 3 = 0 Then
                Call pr_line(g, 60, 40 + b1 / 2, 60 + dx, 40 + b1 / 2, 0, 1)
                Call pr_line(g, 60 + a1 - dx, 40 + b1 / 2, 60 + a1, 40 + b1 / 2, 0, 1)
                If ci > 2 Then
                    Call pr_line(g, 60 + a1 / 2, 40, 60 + a1 / 2, 40 + co, 0, 1)
                    Call pr_line(g, 60 + a1 / 2, 40 + b1 - co, 60 + a1 / 2, 40 + b1, 0, 1)
                End If
            Else
                rb1 = dati(8) / ds
                Call pr_line(g, 60, 40 + rs1 + rb1, 60 + dx, 40 + rs1 + rb1, 0, 1)
                Call pr_line(g, 60, 40 + b1 - rs1 - rb1, 60 + dx, 40 + b1 - rs1 - rb1, 0, 1)
                Call pr_line(g, 60 + a1 - dx, 40 + rs1 + rb1, 60 + a1, 40 + rs1 + rb1, 0, 1)
                Call pr_line(g, 60 + a1 - dx, 40 + b1 - rs1 - rb1, 60 + a1, 40 + b1 - rs1 - rb1, 0, 1)
                If ci > 2 Then
                    Call pr_line(g, 60 + rs1 + rb1, 40, 60 + rs1 + rb1, 40 + co, 0, 1)
                    Call pr_line(g, 60 + a1 - rs1 - rb1, 40, 60 + a1 - rs1 - rb1, 40 + co, 0, 1)
                    Call pr_line(g, 60 + rs1 + rb1, 40 + b1 - co, 60 + rs1 + rb1, 40 + b1, 0, 1)
                    Call pr_line(g, 60 + a1 - rs1 - rb1, 40 + b1 - co, 60 + a1 - rs1 - rb1, 40 + b1, 0, 1)
                End If
                If ci Mod 3 = 2 Then
                    Call pr_line(g, 60, 40 + b1 / 2, 60 + dx, 40 + b1 / 2, 0, 1)
                    Call pr_line(g, 60 + a1 - dx, 40 + b1 / 2, 60 + a1, 40 + b1 / 2, 0, 1)
                    If ci > 2 Then
                        Call pr_line(g, 60 + a1 / 2, 40, 60 + a1 / 2, 40 + co, 0, 1)
                        Call pr_line(g, 60 + a1 / 2, 40 + b1 - co, 60 + a1 / 2, 40 + b1, 0, 1)
                    End If
                End If
                ' The rib offset is dimensioned on the left side, measured from the bolt line.
                as1 = Format(dati(8), "####")
                Call pr_print0(g, f_font, 60 - 12 - (Len(as1) + 1) * fwid, 40 + rs1 + rb1 / 2 - fhgt / 2, as1)
                Call pr_line(g, 60 - 12, 40 + rs1 + rb1, 60 - 4, 40 + rs1 + rb1, 0, 0)
                Call pr_line(g, 60 - 12, 40 + rs1, 60 - 12, 40 + rs1 + rb1, 0, 0)
            End If
        End If
        f_font.Dispose()

    End Sub

    ''' <summary>
    ''' Prints one case's result column starting at column x2. nCase 1 also prints the method labels
    ''' at x0; nCase 2 prints values only.
    ''' </summary>
    Private Sub base_s_183(ByVal g As Graphics, _
                     ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
                     ByVal x0 As Integer, ByVal x2 As Integer, ByVal nCase As Integer)
        Dim nout As Integer
        Dim str2(2) As String
        Dim n As String, f_tmp As Single, alpha As Single
        Dim f1 As Font
        f1 = New Font(pr_font_name, pr_font_size1)

        ' -----< ベースプレート >

        x0 += 2
        ' 応力
        If Math.Abs(datf(3) + datf(10)) > 0.001F Then
            ' Values with a magnitude under 0.001 print as 0.
            str2(0) = float_to_str(datf(3) + datf(10), 0)
        Else
            ' N is datf(3) + datf(10). For case 2, base_s_181 places datf2(0) in slot 10 and keeps
            ' slot 3 from the first case.
            str2(0) = "0"
        End If
        ' M and Q come from datf(4) and datf(5); for case 2 these slots hold datf2(1) and
        ' datf2(2).
        For nout = 1 To 2
            If Math.Abs(datf(3 + nout)) > 0.001F Then
                str2(nout) = float_to_str(datf(3 + nout), 0)
            Else
                str2(nout) = "0"
            End If
        Next nout
        f_tmp = 2.0
        Call pr_print1(g, f1, f_tmp, x2 + 1, "N = " & str2(0) & "kN, " & _
                        "M = " & str2(1) & "kN･m")

        f_tmp = f_tmp + 1.0
        Call pr_print1(g, f1, f_tmp, x2 + 1, "Q = " & str2(2) & "kN")

        For nout = 0 To 1
            If Math.Abs(resf(nout)) > 0.001F Then
                ' e and xn are in cm, so ×10 prints them in mm.
                str2(nout) = Format(10.0 * resf(nout), "####0")
            Else
                str2(nout) = "0"
            End If
        Next nout
        f_tmp = f_tmp + 1.0
        Call pr_print1(g, f1, f_tmp, x2, "( → e = " & str2(0) & ", " & "xn = " & str2(1) & " )")

        ' Empty strings from the formatters become padded zeros so the columns stay aligned.
        Call num_out_41(kgcm2_to_nmm2(resf(2)), n)
        ' Row 5 is the concrete stress, converted from the stored units, followed by its ratio
        ' resf(4).
        If n = "" Then n = "   0.0"
        str2(0) = n
        Call num_out_22(resf(4), n)
        If n = "" Then n = " 0.00"
        str2(1) = n

        ' In every pr_print2 row, the second item starts 13 columns right of the value.
        Call pr_print2(g, f1, 5, x2, str2(0) & "N/mm2,", _
                                x2 + 13, "σc/fc =" & str2(1))

        Call num_out_60(t_to_kn(resf(5)), n)

        If n = "" Then n = "     0"
        str2(0) = n

        Call num_out_22(resf(8), n)
        If n = "" Then n = " 0.00"
        str2(1) = n

        Call pr_print2(g, f1, 6, x2, str2(0) & "kN,", x2 + 13, "σt/ft =" & str2(1))

        ' Rows 7–9 are the compression-side plate moments for the three support cases. Each prints
        ' on its fixed row only when nonzero, and the group is skipped when all three are about
        ' zero.
        If resf(9) + resf(10) + resf(11) > 0.001F Then
            For nout = 0 To 2
                f_tmp = 7 + nout
                If resf(9 + nout) > 0.001F Then
                    Call num_out_60(tcm_to_nm(resf(9 + nout)), n)
                    str2(0) = n & "N･m"
                    If nout = 0 Then
                        str2(1) = "(片持ち版)"
                    ElseIf nout = 1 Then
                        str2(1) = "(二辺固定)"
                    Else
                        str2(1) = "(三辺固定)"
                    End If

                    Call pr_print1(g, f1, f_tmp, x2, str2(0) & " " & str2(1))
                End If
            Next nout
        End If

        ' Row 10 is the tension-side moment with its width, 10·resf(13) mm. Left(n, 4) keeps the
        ' first four characters of the formatted width.
        If resf(12) > 0.001F Then
            Call num_out_60(tcm_to_nm(resf(12)), n)
            n = n & "N･m"
            str2(0) = n
            Call num_out_41(10.0 * resf(13), n)
            str2(1) = "(幅" & Left(n, 4) & "mm)"

            Call pr_print1(g, f1, 10, x2, str2(0) & " " & str2(1))
        End If
        ' σb is formatted from 1000·resf(14) and, unlike the rows above, has no padding when the
        ' formatter returns an empty string.
        Call num_out_50(kgcm2_to_nmm2(1000.0 * resf(14)), str2(0))
        Call num_out_22(resf(16), str2(1))
        Call pr_print2(g, f1, 11, x2, str2(0) & "N/mm2,", _
                                x2 + 13, "σb/fb =" & str2(1))

        ' リブプレート
        If dati(9) = 1 Then
            ' The rib shear row prints only when dati(9) = 1.
            Call num_out_50(t_to_kn(resf(17)), str2(0))
            Call num_out_22(resf(20), str2(1))
            Call pr_print2(g, f1, 12, x2, str2(0) & "kN,", _
                                x2 + 13, "τs/fs =" & str2(1))
        End If

        ' せん断耐力
        If nCase = 1 Then
            ' The method text on row 13 is printed only for case 1, so the case 2 column shows
            ' only its row 14 values. dati(12) = 0 selects friction, 1 bolt shear, and any other
            ' value a 根巻き column sized datf(7)×datf(8).
            If dati(12) = 0 Then
                str2(0) = "ﾍﾞｰｽﾌﾟﾚｰﾄ下面の摩擦による"
            ElseIf dati(12) = 1 Then
                str2(0) = "ｱﾝｶｰﾎﾞﾙﾄのせん断による"
            Else
                str2(0) = "根巻き柱(" & float_to_str(datf(7), 0) & "x" & float_to_str(datf(8), 0) & ")"
                str2(0) = str2(0) & "のせん断抵抗による"
            End If
            Call pr_print1(g, f1, 13, x2, str2(0))
        End If
        Call num_out_50(t_to_kn(resf(21)), str2(0))
        Call num_out_22(resf(22), str2(1))
        Call pr_print2(g, f1, 14, x2, str2(0) & "kN,", _
                                x2 + 13, "  Q/R  =" & str2(1))

        ' The 終局耐力 block starts at row 15, below the last ruled line.
        f_tmp = 15.0

        ' 終局耐力
        If dati(13) = 1 And dati(14) = 1 Then
            Call pr_print1(g, f1, f_tmp, x0, "終局耐力の検定 (ｱﾝｶｰﾎﾞﾙﾄの伸び能力あり)")
            n = float_to_str(t_to_kn(resf(24)), 1)
            n = "Mu = " & n & "kN･m"
            f_tmp = f_tmp + 1.0
            ' Case 1 writes at the label column x0, while case 2 indents inside its own column at
            ' x2 + 2.
            If nCase = 1 Then
                Call pr_print1(g, f1, f_tmp, x0, n)
            Else
                Call pr_print1(g, f1, f_tmp, x2 + 2, n)
            End If

            ' α comes from the packed flag dati(16), the material dati(15) and the user value
            ' datf(11). The comparison below uses the stored resf values, while the printed
            ' numbers are in kN.
            alpha = get_alpha(dati(16), dati(15), datf(11))
            Call num_out_22(alpha, n)
            str2(0) = n
            Call num_out_50(t_to_kn(resf(28)), n)
            str2(0) = str2(0) & "x" & n
            Call num_out_60(alpha * t_to_kn(resf(28)), n)
            str2(0) = str2(0) & " =" & n
            If resf(24) > alpha * resf(28) Then
                str2(0) = str2(0) & " < Mu"
            Else
                str2(0) = str2(0) & " > Mu"
            End If
            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print2(g, f1, f_tmp, x0, "塑性曲げのα倍", x0 + 15, str2(0))
            Else
                Call pr_print1(g, f1, f_tmp, x2 + 1, str2(0))
            End If

            Call num_out_22(datf(9), n)
            str2(0) = n
            Call num_out_50(datf(4), n)
            str2(0) = str2(0) & "x" & n
            Call num_out_60(datf(9) * datf(4), n)
            str2(0) = str2(0) & " =" & n
            ' Mu in kN is compared against γ·|M|, where γ is datf(9); the same pattern follows for
            ' Qu against γ·|Q|.
            If t_to_kn(resf(24)) > datf(9) * Math.Abs(datf(4)) Then
                str2(0) = str2(0) & " < Mu"
            Else
                str2(0) = str2(0) & " > Mu"
            End If
            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print2(g, f1, f_tmp, x0, "設計応力のγ倍", x0 + 15, str2(0))
            Else
                Call pr_print1(g, f1, f_tmp, x2 + 1, str2(0))
            End If

            n = float_to_str(t_to_kn(resf(25)), 1)
            n = "Qu = " & n & "kN"
            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print1(g, f1, f_tmp, x0, n)
            Else
                Call pr_print1(g, f1, f_tmp, x2 + 2, n)
            End If

            Call num_out_22(datf(9), n)
            str2(0) = n
            Call num_out_50(datf(5), n)
            str2(0) = str2(0) & "x" & n
            Call num_out_60(datf(9) * datf(5), n)
            str2(0) = str2(0) & " =" & n
            If t_to_kn(resf(25)) > datf(9) * Math.Abs(datf(5)) Then
                str2(0) = str2(0) & " < Qu"
            Else
                str2(0) = str2(0) & " > Qu"
            End If
            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print2(g, f1, f_tmp, x0, "設計応力のγ倍", x0 + 15, str2(0))
            Else
                Call pr_print1(g, f1, f_tmp, x2 + 1, str2(0))
            End If
        ElseIf dati(13) = 1 And dati(14) = 0 Then
            ' Non-ductile case: T per bolt is the total bolt tension over the bolt count, and
            ' σt/ft uses the stored F.
            Call pr_print1(g, f1, f_tmp, x0, "終局耐力の検定 (ｱﾝｶｰﾎﾞﾙﾄの伸び能力なし)")
            Call num_out_22(datf(9), n)
            f_tmp = f_tmp + 1.0
            Call pr_print1(g, f1, f_tmp, x0, "設計応力の割増し率 " & n)

            Call num_out_50(kgcm2_to_nmm2(resf(24)), str2(0))
            ' The ratio divides the converted stress by Fc, datf(2); for example, 6 N/mm2 with Fc
            ' 24 gives 0.25.
            Call num_out_22(kgcm2_to_nmm2(resf(24)) / datf(2), str2(1))
            If str2(0) = "" Then str2(0) = "      0"
            If str2(1) = "" Then str2(1) = " 0.00"
            str2(0) = str2(0) & "N/mm2,"
            str2(1) = "σc/fc =" & str2(1)
            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print2(g, f1, f_tmp, x0, "ｺﾝｸﾘｰﾄ  σc =" & str2(0), x0 + 13 * 2, str2(1))
            Else
                Call pr_print2(g, f1, f_tmp, x2, str2(0), x2 + 13, str2(1))
            End If

            ' The bolts on one side number 2 + dati(0) Mod 3, so pattern 2 divides the total
            ' tension by 4.
            Call num_out_50(t_to_kn(resf(25)) / (2 + dati(0) Mod 3), n)
            If n = "" Then n = "      0"
            str2(0) = n & "kN,"

            ' σt/ft divides 10·T by the stored F, datf(0).
            Call num_out_22(10.0 * t_to_kn(resf(26)) / datf(0), n)
            If n = "" Then n = " 0.00"
            str2(1) = "σt/ft =" & n

            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print2(g, f1, f_tmp, x0, "ｱﾝｶｰﾎﾞﾙﾄ  T =" & str2(0), x0 + 13 * 2, str2(1))
            Else
                Call pr_print2(g, f1, f_tmp, x2, str2(0), x2 + 13, str2(1))
            End If
            Call num_out_50(t_to_kn(resf(27)), n)

            n = n & "kN"
            str2(0) = n

            ' An R of 0 prints 99.99, as in base_s_150.
            If resf(27) > 0.001 Then
                ' Q/R is γ·|Q| divided by R in kN.
                Call num_out_22(datf(9) * Math.Abs(datf(5)) / t_to_kn(resf(27)), n)
            Else
                n = CStr(99.99)
            End If
            str2(1) = "  Q/R  =" & n
            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print2(g, f1, f_tmp, x0, "せん断力  R =" & str2(0), x0 + 13 * 2, str2(1))
            Else
                Call pr_print2(g, f1, f_tmp, x2, str2(0), x2 + 13, str2(1))
            End If
        End If
        f1.Dispose()
    End Sub

    Private Sub bolt_dsp(ByRef g As Graphics, _
                         ByVal x1 As Single, ByVal y1 As Single, ByVal col As Integer)
        Call Ncircle(g, x1, y1, 2, col)
    End Sub

    Private Sub pr_bolt_dsp(ByRef g As Graphics, _
                         ByVal x1 As Single, ByVal y1 As Single)
        ' Every bolt is a circle of radius 2 drawing units, whatever its diameter.
        Call pr_circle(g, x1, y1, 2, 0)
    End Sub

    Sub base_s_convert()

        ' Extends every record in FilWrk from datsize_old to datsize bytes. The 269 old bytes are
        ' copied one by one, then 5 zero Singles for datf2 and 30 for resf2 (140 bytes) bring it
        ' to 409. A zero datf2 means converted records have no second load case.
        Dim dati As Byte, ss As Integer, si As Integer

        Dim we As Single
        we = 0.0
        ' File 2 reads the existing FilWrk and file 1 writes FilTmp. counter must already hold the
        ' record count.
        FileOpen(2, FilWrk, OpenMode.Binary, OpenAccess.Read)
        FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.Write)

        For ss = 1 To counter
            ' The old bytes are copied unchanged, title included, so the old fields keep their
            ' positions at the start of each 409-byte record.
            For si = 1 To datsize_old
                FileGet(2, dati)
                FilePut(1, dati)
            Next
            For si = 0 To Dn2
                FilePut(1, we)
            Next
            For si = 0 To Rn
                FilePut(1, we)
            Next
        Next
        Dim ifile(0) As Integer
        ifile(0) = 1 : FileClose(ifile)
        ifile(0) = 2 : FileClose(ifile)

        ' The work file is replaced only after both handles are closed.
        System.IO.File.Delete(FilWrk)
        ' The temporary file becomes the new work file and is then removed.
        FileCopy(FilTmp, FilWrk)
        System.IO.File.Delete(FilTmp)

    End Sub
    Private Function get_alpha(ByVal use_def As Integer, ByVal use_mat As Integer, ByVal user_val As Single) As Single
        ' α for the plastic-moment check. use_def = 1 gives 1.3 for material indices below 2 or
        ' equal to 6 and 1.2 otherwise; any other use_def returns the user value.
        Dim resw As Single

        If use_def = 1 Then
            ' For example, materials 0, 1 and 6 give 1.3, while material 3 gives 1.2.
            If use_mat < 2 Or use_mat = 6 Then
                resw = 1.3
            Else
                resw = 1.2
            End If
        Else
            resw = user_val
        End If

        get_alpha = resw
    End Function

    ''' <summary>
    ''' Drives PDF output, starting from page 1 and record 1. Each pass calls base_s_180 without a
    ''' Graphics for one page, continuing from the record it returned.
    ''' </summary>
    Public Sub base_s_pdf()
        pr_page_count = 1
        pr_data_count = 1
        Do While True
            pr_data_count = base_s_180(Nothing)
            If pr_data_count = 0 Then Exit Do
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            ' A new PDF page is added only while records remain, so no blank page follows the last
            ' one.
            _c1pdf.NewPage()
        Loop
        ' pr_page_count is reset to 0 once all pages have been printed.
        pr_page_count = 0
    End Sub
End Class
