Option Strict Off
Option Explicit On

Imports System.Math
''' <summary>
''' Prints one welded beam-end check record per box: member, weld method, end moment and ultimate
''' moment.
''' </summary>
Public Class PSig

	Const EPS As Single = 0.001
	Const EPP As Single = 0.0001
	
	''' <summary>
	''' Dn sizes the nine-element datf buffer (indices 0 to 8), and Rn bounds the six result
	''' Singles, indices 0 to 5, that sig_ref reads into resf.
	''' </summary>
	Const Dn As Integer = 8
	Const Sn As Integer = 9
	Const Rn As Integer = 5
	
	''' <summary>
	''' sig_ref reads nine Shorts (indices 0 to SnOld) into dati, and dati(9) is then derived from
	''' dati(8).
	''' </summary>
	Const SnOld As Integer = 8
	
	Const MAX_RESF As Integer = 4
	Const DATA_BYTE_OLD As Integer = 107
	''' <summary>
	''' DATA_BYTE becomes datsize, the record stride that both sig_ref and shape_check use to find a
	''' record's first byte.
	''' </summary>
	Const DATA_BYTE As Integer = 137
	Const KEISU_HEAD As Integer = 4020
	Const MAX_SHAPE As Integer = 4
	
    Dim DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 15}
		
	''' <summary>
	''' Resets the record counters and print state, sets the record sizes and the box layout, then
	''' loads the steel table, the section shape and the file name.
	''' </summary>
	Public Sub ext_def()
		
		counter = 0
		
		current = 0
		mode = 0
		t_count = 0
        ' A 137-byte record holds a 51-byte title area, 17 Singles (68 bytes) and 9 Shorts (18
        ' bytes).
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
		cur_path = ""
		
		'面付け
		pr_xw = 77
		' With pr_xw = 77 and pr_yw = 8, sig_181 draws each box 77 characters wide and seven lines
		' tall (pr_yw − 1), starting one line below the title.
		pr_yw = 8
		stl_def()
        set_hp_shape(1)
        get_file_name()
	End Sub

	
	'標準部材算定印刷
    Function sig_180(ByVal g As System.Drawing.Graphics) As Integer
		
        ' sig_180 returns 0 when there is nothing left to print; otherwise it returns the record
        ' number where the next page must start.
        Dim id As Integer
        Dim FLG As Integer
        Dim i As Integer


        Dim dath(Dn) As Single
        Dim datai1(9) As Integer
        Dim dats1(1) As Single
        Dim dats2(5) As Single
        Dim keis(1) As Single
        Dim cname(5) As String
        Dim page As Integer

        Dim p_sum As Integer

        Dim flg1, flg2 As Integer
        Dim cnt As Integer

        Dim sta_id, end_id As Integer
        Dim d, cnt0, cnt1 As Integer

        ' pr_page_count and pr_data_count come from sig_pdf, and every call restarts drawing at
        ' the page origin.
        page = pr_page_count
        id = pr_data_count
        cur_x = origin_x
        cur_y = origin_y

        pr_page(g, page)


        Dim g_data As String
        flg1 = 0
        cnt = 0
        ' Page 1 prints the caption and two detail lines first. If that already fills the area and
        ' pr_xn is 1, returning 1 restarts the records on the next page; otherwise flg1 moves
        ' printing to the second fill.
        If page = 1 Then
            pr_caption_print(g)
            write_detail(g, 1, "S11")
            write_detail(g, 2, "S11")

            If pr_query_page() = True Then
                If pr_xn = 1 Or flg1 = 1 Then
                    sig_180 = 1
                    Exit Function
                End If
                flg1 = 1
            End If
        End If


        ' sta_id is the last record to print. When records are selected, it is the highest index
        ' with onoff = 1; for example, with counter = 5 and flags 0,1,0,1,0 it is 4. With none
        ' selected it is 0, the loop is skipped, and the result is 0.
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
            ' In selection mode a record is skipped when its onoff flag is 0.
            If pr_some_data = 1 Then FLG = onoff(d)

            If FLG Then

                If sig_ref(dath, datai1, dats1, dats2, g_data, d) > 0 Then
                    ' On page 1 the caption may have used up space, so fullness is rechecked
                    ' before each record; returning d makes this record the first one on the next
                    ' page.
                    If page = 1 And pr_query_page() = True Then
                        cnt = 0
                        If pr_xn = 1 Or flg1 = 1 Then
                            sig_180 = d
                            Exit Function
                        End If
                        flg1 = 1
                    End If

                    sig_181(g, dath, datai1, dats1, dats2, g_data)
                    cnt = cnt + 1

                    ' The first fill moves on only when pr_xn is not 1; the second fill ends the
                    ' page.
                    If d < counter And cnt = pr_yn Then
                        ' Example: with pr_xn = 2 and pr_yn = 3, the third record sets flg1 and
                        ' restarts cnt, and the sixth returns d + 1. The d < counter test keeps
                        ' the last record from opening an empty page.
                        cnt = 0
                        If pr_xn = 1 Or flg1 = 1 Then
                            sig_180 = d + 1
                            Exit Function
                        End If
                        flg1 = 1
                    End If

                    pr_set_info(flg1, cnt)

                Else
                    sig_180 = 0
                    Exit Function
                End If
            End If
        Next d

        sig_180 = 0

    End Function

    ''' <summary>
    ''' Draws one record's box: the title, the frame, then six text rows placed by the sfk counter.
    ''' The last row labels the flange and web terms under the Mu line.
    ''' </summary>
    Private Sub sig_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal keisu() As Single, ByVal resf() As Single, ByVal title As String)

        Dim fn As New System.Drawing.Font(pr_font_name, pr_font_size1)

        Dim i, j, k, It As Integer
        Dim ch, c As String
        Dim hs(7) As Single
        Dim shape(7) As Single
        Dim cname(5) As String
        Dim sfk, nn As Single

        pr_scale_x = 1
        pr_scale_y = 1

        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)


        nn = 34
        sfk = 0
        ' Types below 3 take flange dimensions 4..7 from the section table via code dati(7).
        If dati(1) < 3 Then
            ' Arrays are references, so writing datf(4..7) here also changes the caller's dath.
            stl_shp(dati(7), hs, shape)
            For j = 0 To 3
                datf(4 + j) = hs(j)
            Next j
        End If
        ' Any type of 4 or above is passed to prn_stl as type code 15.
        If dati(1) < 4 Then
            prn_stl(dati(1), datf, dati(0), c)
        Else
            prn_stl(15, datf, dati(0), c)
        End If

        sfk = sfk + 1
        pr_print1(g, fn, sfk, 2, "端部部材: " & Trim(c))

        ' Integer division by 2 maps dati(0) values 0 and 1 to 400N級 and 2 or 3 to 490N級. For
        ' example, 3 \ 2 = 1 gives 490N級.
        k = dati(0) \ 2
        If k = 0 Then
            cname(0) = "400N級"
        Else
            cname(0) = "490N級"
        End If
        sfk = sfk + 1
        pr_print1(g, fn, sfk, 2, "鋼材種別: " & cname(0))
        ' cname(0) and cname(1) are reused here as the flange and web prefixes, and the loop
        ' appends each weld description.
        cname(0) = "溶接方法  フランジ: "
        cname(1) = ",  ウェブ: "
        For i = 0 To 1
            ' dati(3) and dati(5) give the flange and web weld method; dati(4) and dati(6) give
            ' the fillet size.
            If dati(3 + 2 * i) = 0 Then
                cname(i) = cname(i) & "突合せ"
            Else
                cname(i) = cname(i) & "すみ肉 (サイズ " & Format(dati(4 + 2 * i), "###") & "mm)"
            End If

        Next i
        sfk = sfk + 1
        pr_print1(g, fn, sfk, 2, cname(0) & cname(1))

        ' Type-2 joints print the stored end moment datf(8); type-1 joints print Mp (resf(0)).
        If dati(9) = 1 Then
            num_out_60(datf(8), c)
            cname(1) = " (第二種保有耐力接合)"
        Else
            num_out_60(resf(0), c)
            cname(1) = " ( = Mp. 第一種保有耐力接合)"
        End If
        cname(0) = c & "kN･m"
        sfk = sfk + 1
        pr_print1(g, fn, sfk, 2, "材端モーメント  " & Trim(cname(0)) & cname(1))

        ' resf(4) and resf(5) are the flange and web terms of Mu, and the row printed at column 15
        ' labels them.
        num_out_60(resf(4), c)
        cname(0) = c
        num_out_60(resf(5), c)
        cname(1) = c
        num_out_60(resf(3), c)
        cname(2) = Trim(c) & "kN･m"
        ' Mu = flange + web (resf(3)), compared with resf(2) = resf(1) × M or Mp. A tie prints
        ' "<".
        If resf(3) > resf(2) Then
            cname(3) = " > "
        Else
            cname(3) = " < "
        End If
        ' The factor resf(1) is followed by "M" for type-2 joints and by "Mp" for type-1 joints,
        ' matching the end moment printed above.
        num_out_22(resf(1), c)
        cname(3) = cname(3) & c & "M"
        If dati(9) = 0 Then
            cname(3) = cname(3) & "p"
        End If
        cname(4) = float_to_str(resf(2), 1)

        sfk = sfk + 1
        pr_print1(g, fn, sfk, 2, "最大耐力 Mu =" & cname(0) & "   +" & cname(1) & "   = " & cname(2) & cname(3) & " = " & cname(4))
        sfk = sfk + 1
        pr_print1(g, fn, sfk, 15, "(フランジ)  (ウェブ)")
        ' A new Font is created for each box, so it is disposed here.
        fn.Dispose()

    End Sub

    ''' <summary>
    ''' Reads record n from FilWrk. The title starts at byte (n − 1) × datsize + 1, so n = 3 starts
    ''' at byte 275. The unpositioned FileGet calls that follow continue in sequence: 9 + 6 + 2
    ''' Singles and 9 Shorts, which with the title area fill the 137 bytes.
    ''' </summary>
    Public Function sig_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef keisu() As Single, ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer

        'データファイルの読み込み

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        Dim sfk As Single
        Dim i, j As Integer
        Dim dat_s(8) As Short

        title_fil(title, 1, (n - 1) * datsize + 1)
        'ヘッダーデータ読み込み
        For i = 0 To 8
            FileGet(1, datf(i))
        Next i
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i
        For i = 0 To 1
            FileGet(1, keisu(i))
        Next i

        For i = 0 To SnOld
            FileGet(1, dat_s(i))
            dati(i) = dat_s(i)
        Next i

        '最終データの更新
        dati(9) = dati(8) \ 10
        dati(8) = dati(8) Mod 10
        FileClose(1)
        If dati(9) > 1 Then
            dati(9) = 1
        End If
        sig_ref = 1

    End Function

    ''' <summary>
    ''' Updates FilWrk in place. Each record with member type 4 whose section code exceeds h_pat is
    ''' changed: when h_pat is 0 it becomes type 2 with code 73, otherwise the code is lowered to
    ''' h_pat.
    ''' </summary>
    Sub shape_check()

        Dim i, j As Integer
        Dim k, seek As Integer
        Dim datr0, datr1 As Short

        '旧バージョンの540塑性化計算強制を436,450塑性計算に強制変更
        k = 0

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For i = 1 To counter

            ' Byte positions are 1-based, so record i begins at (i − 1) × datsize + 1.
            seek = (i - 1) * datsize + 1
            ' 51 + 70 skips the title area, nine Singles of datf, six resf, two keisu and dati(0),
            ' landing on dati(1), the member type.
            seek = seek + 51 + 70

            FileGet(1, datr0, seek)
            ' 12 bytes further (six Shorts) is dati(7), the section code used by stl_shp.
            FileGet(1, datr1, seek + 12)
            If datr0 = 4 And datr1 > h_pat Then
                k = k + 1

                If h_pat = 0 Then
                    datr0 = 2
                    datr1 = 73
                Else
                    datr1 = CShort(h_pat)
                End If
                ' The file is opened ReadWrite so the changed Shorts can be written back at the
                ' same positions they were read from.
                FilePut(1, datr0, seek)
                FilePut(1, datr1, seek + 12)
            End If
        Next i
        FileClose(1)

    End Sub

    ''' <summary>
    ''' Starts at page 1 and record 1. Each sig_180 result is the first record of the next PDF page;
    ''' a result of 0 resets pr_page_count and stops.
    ''' </summary>
    Public Sub sig_pdf()

        pr_page_count = 1
        pr_data_count = 1

        Do
            ' Nothing is passed because PDF output goes through _c1pdf. A nonzero result is the
            ' record that starts the next page.
            pr_data_count = sig_180(Nothing)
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
