' Prints one boxed result table for each stored record of a fixed-length binary work file, drawing
' through a Graphics object, or with Nothing when beam_g_pdf drives PDF pages. beam_g_pdf calls
' beam_g_180 over and over with the record number to resume from. beam_g_180 reads each selected
' record through beam_g_ref into flat arrays and passes them to beam_g_181, which formats and
' draws them. Record n starts at byte (n-1)*datsize+1, and shape_check rewrites six short fields
' of every record in place. ext_def must run first, because it sets datsize and the page width and
' height these routines rely on.
Option Strict Off
Option Explicit On
Public Class PBeam_g
	
	''' <summary>
	''' Threshold below which a joint length or a shear ratio counts as zero and is left off the
	''' sheet.
	''' </summary>
	Const EPS As Single = 0.001
	Const EPP As Single = 0.0001
	
    Const Dn As Integer = 17 'データ数
    Const Sn As Integer = 17 '鉄筋断面データ数
    ''' <summary>
    ''' resf is dimensioned 0 to Rn, so beam_g_ref reads 55 result values per record.
    ''' </summary>
    Const Rn As Integer = 54 '結果数

    ''' <summary>
    ''' beam_g_ref reads datf1(0) to datf1(DnOld), which is 17 Singles, before the 3×8 block.
    ''' </summary>
    Const DnOld As Integer = 16 'データ数
    ''' <summary>
    ''' Used as an index limit: dati(0) to dati(15) are read as Shorts, and index 15 also holds the
    ''' stud count shown on the sheet.
    ''' </summary>
    Const SnOld As Integer = 15 '鉄筋断面データ数

    ''' <summary>
    ''' First resf index of the four MS check ratios, which follow the ML ratios in resf(21) to
    ''' resf(25).
    ''' </summary>
    Const MAX_RESF As Integer = 26
    Const DATA_BYTE_OLD As Integer = 451
    ''' <summary>
    ''' Record length in bytes: a 51-byte lead-in, then 97 Singles (388 bytes) and 21 Shorts (42
    ''' bytes), giving 51+388+42 = 481.
    ''' </summary>
    Const DATA_BYTE As Integer = 481

    Const MAX_SHAPE As Integer = 4

    Dim DATA_TO_SNUM() As Integer = {0, 1, 2, 3, SnOld}
	''' <summary>
	''' Bar names indexed by dati(11); filled on every call to beam_g_180, before any record is
	''' drawn.
	''' </summary>
	Dim bar_c(5) As String
	
	'-- P段梁 出力初期設定 --------------
    Sub ext_def()
        ' Resets the record and paging state shared with the rest of the program and selects the
        ' current record length.
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        cur_name = ""
        cur_path = ""

        ' Page grid size in characters and lines; beam_g_181 draws its frame pr_xw wide and
        ' pr_yw-1 lines tall.
        pr_xw = 77
        pr_yw = 17

        bar_si(0) = 195
        bar_si(1) = 295
        bar_si(2) = 215
        bar_si(3) = 345
        bar_si(4) = 215
        bar_si(5) = 395
        bar_si(6) = 195
        bar_si(7) = 195
        bar_si(8) = 295

        ' 標準杭定義

        stl_def()

        ' 杭断面指定

        set_hp_shape(1) 'H400

    End Sub
	
    '-----------------------------------------------------------------------------
    'Function name beam_g_180
    'Function type integer
    '  処理内容　　：　P段スラブ筋配筋  計算出力 (A4)
    '-----------------------------------------------------------------------------
    Function beam_g_180(ByVal g As System.Drawing.Graphics) As Integer
        ' Returns 0 when every selected record has been drawn, or when a read fails; otherwise
        ' returns the record number the next call should start from.
        Dim k As Integer

        Dim i As Integer

        Dim datf1(Dn) As Single 'データ
        Dim datf2(2, 7) As Single 'データ
        Dim id1() As Integer
        Dim id2() As Integer
        Dim resf(Rn) As Single '結果
        Dim title As String
        ' id1 runs 0 to 17 and id2 0 to 6, because beam_g_ref writes dati(17) and opt(6).
        ReDim id1(Dn), id2(6)

        bar_c(0) = "D10"
        bar_c(1) = "D13"
        bar_c(2) = "D16"
        bar_c(3) = "D19"
        bar_c(4) = "D22"
        bar_c(5) = "D25"

        '----------------------------------------------------------------------------
        '   標題（スラブ断面：  他）の出力
        '----------------------------------------------------------------------------

        'データ数、ページ数の初期設定
        Dim n_data_c As Integer = pr_page_count
        Dim pr_data_top As Integer = pr_data_count

        cur_x = origin_x : cur_y = origin_y

        pr_page(g, n_data_c)

        Dim ESC_sw As Integer = 0
        Dim cur_n As Integer = 0
        ' The caption and the two S06 detail blocks appear only on the first page.
        If n_data_c = 1 Then
            pr_caption_print(g)

            write_detail(g, 1, "S06")
            write_detail(g, 2, "S06")

            ' ESC_sw marks that one page area is already full; when it fills a second time, or
            ' when pr_xn is 1, the call ends so the caller can start a new page.
            If pr_query_page() Then
                If pr_xn = 1 Or ESC_sw = 1 Then Return 1
                ESC_sw = 1
            End If
        End If

        Dim n_sel As Integer
        ' With no selection every record up to counter is printed; otherwise the loop stops at the
        ' highest record whose onoff flag is 1, and n_sel stays 0 when none is set, so nothing is
        ' drawn.
        If pr_some_data = 0 Then
            n_sel = counter
        Else
            n_sel = 0
            For k = 1 To counter
                If onoff(k) = 1 Then n_sel = k
            Next k
        End If

        '----------------------------------------------------------------------------
        '   ファイルから１レコード分のデータを読み込む
        '----------------------------------------------------------------------------
        Dim sw As Integer

        For k = pr_data_top To n_sel
            sw = 1
            If pr_some_data = 1 Then sw = onoff(k)
            If sw <> 0 Then
                If beam_g_ref(datf1, datf2, id1, id2, resf, title, k) > 0 Then

                    ' Returning k rather than k+1 means this record, not yet drawn, is the first
                    ' one on the next page.
                    If n_data_c = 1 And pr_query_page() Then
                        cur_n = 0
                        If pr_xn = 1 Or ESC_sw = 1 Then Return k
                        ESC_sw = 1
                    End If

                    '----------------------------------------------------------------------------
                    '   データ出力
                    '----------------------------------------------------------------------------

                    beam_g_181(g, datf1, datf2, id1, id2, resf, title)

                    cur_n = cur_n + 1
                    ' After pr_yn records the area is full; the k < counter test stops a page
                    ' break from following the last record.
                    If k < counter And cur_n = pr_yn Then
                        cur_n = 0
                        ' k+1 becomes pr_data_count, so the next call resumes with the following
                        ' record.
                        If pr_xn = 1 Or ESC_sw = 1 Then Return k + 1
                        ESC_sw = 1
                    End If

                    pr_set_info(ESC_sw, cur_n)

                Else
                    Return 0
                End If
            End If
        Next k

        Return 0

    End Function
	
    '-------------------------------------------------------------------
    '  P段スラブ筋配筋  計算出力データ別 beam_g_181
    '-------------------------------------------------------------------

    Private Sub beam_g_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal title As String)
        Dim i As Integer
        Dim j As Integer
        Dim outt(5) As String
        Dim jt As Integer

        Dim savef As String
        Dim si As Integer
        Dim s_mtl(7) As Single
        Dim s_wk(6) As Single

        Dim fnt_9 As New System.Drawing.Font(pr_font_name, pr_font_size1)

        'スラブ断面
        pr_scale_x = 1 : pr_scale_y = 1
        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        For i = 0 To 2
            ' Codes 4 and above all use section layout SnOld in prn_stl.
            If dati(i) < 4 Then
                si = dati(i)
            Else
                si = SnOld
            End If

            '上端配筋径を整理にて設定
            If dati(i) < 3 Then
                ' For codes 0 to 2, stl_shp derives four values from the shape number dati(3+i)
                ' and overwrites datf2(i,4..7); since arrays are reference types, the caller's
                ' datf2 changes as well.
                stl_shp(dati(3 + i), s_mtl, s_wk)
                For j = 0 To 3
                    datf2(i, 4 + j) = s_mtl(j)
                Next j
            End If

            For j = 0 To 7
                s_mtl(j) = datf2(i, j)
            Next j

            prn_stl(si, s_mtl, -1, savef)
            outt(i) = Trim(savef)
        Next i

        ' Right-aligns the third section text: with pr_xw 77 and a 20-character string, it starts
        ' at column 55.
        jt = pr_xw - Len(outt(2)) - 2
        pr_print3(g, fnt_9, 1, 2, "部材", 13, outt(0), jt, outt(2))

        '継手長
        For i = 0 To 1
            ' A joint length at or below EPS leaves its label empty.
            If datf1(1 + i) > EPS Then
                outt(4 + i) = "(継手長：" & Format(datf1(1 + i), "##0.00") & "m)"
            Else
                outt(4 + i) = ""
            End If
        Next i

        jt = pr_xw - Len(outt(5)) - 5
        pr_print3(g, fnt_9, 2, 12, outt(4), 36, outt(1), jt, outt(5))
        pr_print5(g, fnt_9, 3, 15, "左  端", 28, "左継手", 41, "中  央", 54, "右継手", 67, "右  端")

        Dim itc As Integer
        For i = 0 To 1
            For j = 0 To 4
                ' resf(38..42) hold Zc and resf(43..47) hold Zt for the five columns; values above
                ' 99999 use float_to_str and the rest num_out_51 with a leading space.
                If resf(38 + i * 5 + j) > 99999 Then savef = float_to_str(resf(38 + i * 5 + j), 1) Else num_out_51(resf(38 + 5 * i + j), savef) : savef = " " & savef

                outt(j) = savef
            Next j
            If i = 0 Then savef = "Zc" Else savef = "Zt"

            pr_print4(g, fnt_9, 4 + i, 2, savef, 15, outt(0), 28, outt(1), 41, outt(2))
            pr_print2(g, fnt_9, 4 + i, 54, outt(3), 67, outt(4))
        Next i

        '検定
        For i = 0 To 4
            ' ML values resf(0..4) are shown as magnitudes; a ratio from resf(21..25) is appended
            ' only when the formatted value is non-empty.
            outt(i) = beam_g_182(t_to_kn(resf(i)))
            If outt(i) <> "" Then
                num_out_22(resf(21 + i), savef)
                outt(i) = outt(i) & "(" & savef & ")"
            End If
        Next i

        pr_print4(g, fnt_9, 6, 2, "ML(検定)", 11, outt(0), 24, outt(1), 37, outt(2))
        pr_print2(g, fnt_9, 6, 50, outt(3), 63, outt(4))

        For i = 0 To 3
            outt(i) = beam_g_182(t_to_kn(resf(5 + i)))
        Next i

        ' Four values go to the left end, left joint, right joint and right end columns; the
        ' centre column at 37 stays blank.
        pr_print4(g, fnt_9, 7, 2, "ME", 11, outt(0), 24, outt(1), 50, outt(2))
        pr_print1(g, fnt_9, 7, 63, outt(3))

        For i = 0 To 3
            outt(i) = beam_g_182(t_to_kn(resf(9 + i)))
            If outt(i) <> "" Then
                ' MS ratios come from resf(26..29).
                num_out_22(resf(MAX_RESF + i), savef)
                outt(i) = outt(i) & "(" & savef & ")"
            End If
        Next i

        pr_print4(g, fnt_9, 8, 2, "MS(検定)", 11, outt(0), 24, outt(1), 50, outt(2))
        pr_print1(g, fnt_9, 8, 63, outt(3))

        For i = 0 To 1
            For j = 0 To 3
                If j < 2 Then
                    jt = j
                Else
                    jt = j + 1
                End If
                outt(j) = beam_g_182(t_to_kn(resf(13 + 4 * i + j)))
                ' QL uses resf(13..16) with ratios resf(30..33) and QS uses resf(17..20) with
                ' ratios resf(34..37); a ratio at or below EPS is omitted.
                If outt(j) <> "" And resf(30 + 4 * i + j) > EPS Then
                    num_out_22(resf(30 + 4 * i + j), savef)
                    outt(j) = outt(j) & "(" & savef & ")"
                End If
            Next j
            If i = 0 Then savef = "QL(検定)" Else savef = "QS(検定)"

            pr_print4(g, fnt_9, 9 + i, 2, savef, 11, outt(0), 24, outt(1), 50, outt(2))
            pr_print1(g, fnt_9, 9 + i, 63, outt(3))
        Next i

        outt(0) = "スラブ断面: "
        outt(1) = "B = " & float_to_str(datf1(3), 0) & "mm"
        outt(2) = ", t = " & float_to_str(datf1(4), 0) & "mm"

        If datf1(5) > 0.01 Then outt(3) = ", t' = " & float_to_str(datf1(5), 0) & "mm" Else outt(3) = ""
		' Adding EPS before Int keeps a value stored as 23.9995 from printing as 23.
		outt(4) = " (Fc" & Format(Int(datf1(DnOld) + EPS), "####") & ")"
		pr_print1(g, fnt_9, 11, 2, outt(0) + outt(1) + outt(2) + outt(3) + outt(4))
		
		outt(0) = "鉄筋: " & Format(dati(12), "###") & "-" & bar_c(dati(11))
		
        ' Grade codes other than 0, 1 and 2 add no grade text.
        Select Case dati(14)
            Case 0
                outt(0) = outt(0) & "(SD295)"
            Case 1
                outt(0) = outt(0) & "(SD345)"
            Case 2
                outt(0) = outt(0) & "(SD390)"
        End Select

        ' resf(48) is printed as a percentage, so 0.0123 shows as 1.2.
        outt(0) = outt(0) & " → ra = " & float_to_str(100.0 * resf(48), 1)

        outt(1) = ", 必要スタッド本数 " & Format(dati(SnOld), "####") & "-" & Format(dati(13), "##") & "φ"

        num_out_41(t_to_kn(resf(49)), savef)
        outt(1) = outt(1) & " (qs = " & Trim(savef) & ")"

        pr_print1(g, fnt_9, 12, 2, outt(0) & outt(1))

        num_out_22(datf1(0), savef)
        outt(0) = "スパン長: " & Trim(savef) & "m, "

        outt(2) = "ウェブの曲げ耐力："
        If dati(9) = 0 Then
            outt(3) = "考慮"
        Else
            outt(3) = "無視"
        End If

        outt(4) = ", 継手部の断面欠損: "

        If dati(10) = 0 Then
            outt(4) = outt(4) & "あり(" & blt_c(opt(4)) & ")"
        Else
            outt(4) = outt(4) & "なし"
        End If

        pr_print1(g, fnt_9, 13, 2, outt(0) & outt(2) & outt(3) & outt(4))

        outt(0) = "ウェブの有効率:"
        ' A value in datf1(13) below 2 prints the stored end ratio datf1(14); otherwise the fixed
        ' scallop text replaces it.
        If datf1(13) < 2 Then
            num_out_22(datf1(14), savef)
        Else
            savef = " 35mmのスカラップを考慮"
        End If
        outt(1) = savef & "(端部) "

        num_out_22(datf1(SnOld), savef)
        outt(2) = savef & "(継手部)"

        pr_print1(g, fnt_9, 14, 2, outt(0) & outt(1) & outt(2))

        outt(0) = "使用鋼材: "
        outt(1) = stl_c(opt(0))
        If opt(6) = 0 Then
            outt(3) = ""
        Else
            outt(3) = " 短期扱い"
        End If
        ' Only code 4 prints a single steel grade; other codes print the end grade opt(0) and the
        ' centre grade opt(5).
        If dati(0) = 4 Then '弱軸柱の場合２行にならない
            pr_print1(g, fnt_9, 15, 2, outt(0) & outt(1) & outt(3))
        Else
            outt(1) = outt(1) & "(端部), "
            outt(2) = stl_c(opt(5)) & "(中央)"
            pr_print1(g, fnt_9, 15, 2, outt(0) & outt(1) & outt(2) & outt(3))
        End If

        ' The horizontal rules separate the header, Z, check and data blocks, and the verticals at
        ' columns 12, 25, 38, 51 and 64 divide the five value columns.
        pr_line(g, 0, 4 * line_h, pr_xw * chrx, 4 * line_h, 0, 1)

        '検定の時 4L -》 6L (ML検定を4Lに入れるため)
        pr_line(g, 0, 6 * line_h, pr_xw * chrx, 6 * line_h, 0, 1)
        pr_line(g, 0, 7 * line_h, pr_xw * chrx, 7 * line_h, 0, 1)

        pr_line(g, 0, 9 * line_h, pr_xw * chrx, 9 * line_h, 0, 1)
        pr_line(g, 0, 11 * line_h, pr_xw * chrx, 11 * line_h, 0, 1)

        pr_line(g, 0, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)

        pr_line(g, 12 * chrx, 3 * line_h, pr_xw * chrx, 3 * line_h, 0, 1)

        pr_line(g, 12 * chrx, line_h, 12 * chrx, 11 * line_h, 0, 1)

        For i = 0 To 3
            pr_line(g, (25 + 13 * i) * chrx, 3 * line_h, (25 + 13 * i) * chrx, 11 * line_h, 0, 1)
        Next i

        ' The font is created on every call, so it is disposed here.
        fnt_9.Dispose()

    End Sub

    ''' <summary>
    ''' Formats the absolute value, so negative forces print without their sign.
    ''' </summary>
    Private Function beam_g_182(ByVal w As Single) As String
        Dim wc As String
        num_out_60(System.Math.Abs(w), wc)
        beam_g_182 = wc
    End Function
    '-------------------------------------------------------------------
    '  P段スラブ筋配筋  計算書ファイル参照 beam_g_ref
    '  継手部スラブ筋配筋  計算書ファイル参照
    '-------------------------------------------------------------------
    Private Function beam_g_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer
        Dim i As Integer
        Dim j As Integer
        Dim save_f As Short
        Dim idp As Integer

        ' The file is opened and closed on every call, so each record read is self-contained.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        ' title_fil reads the title starting at the record's first byte; the FileGet calls that
        ' follow continue from where it stops.
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        '数値データ読込 (REAL)
        For i = 0 To DnOld
            FileGet(1, datf1(i))
        Next i

        '数値データ読込 (REAL) (3*8)
        For i = 0 To 2
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next j
        Next i

        '出力用リザルトデータ読込 (REAL)
        For i = 0 To Rn
            ' After the 55 results, one more Single goes into datf1(Dn), the last element of
            ' datf1.
            FileGet(1, resf(i))
        Next i

        ' ADD 2005/8/5  Ｆｃの読み込み
        FileGet(1, datf1(Dn))

        ' 鉄筋際寸法 (u1,u2,d1,d2)
        For i = 0 To SnOld
            ' These Shorts are read in file order into dati(0..15); shape_check rewrites the first
            ' six of them in place.
            FileGet(1, save_f)
            dati(i) = save_f
        Next i

        ' 使用鋼材1 (element 0)

        FileGet(1, save_f)
        ' Codes of 10 or more pack two grades: 32 gives opt(0)=2 and opt(5)=32\10-1=2; a code of 3
        ' sets both to 3.
        If save_f < 10 Then
            opt(0) = save_f '内部の鉄骨長期
            opt(5) = save_f '終局時の鉄骨断面
        Else
            opt(0) = save_f Mod 10 '内部の鉄骨長期
            opt(5) = save_f \ 10 - 1 '終局時の鉄骨断面
        End If

        ' 使用鋼材2 (element 1,2)
        For i = 1 To 2
            FileGet(1, save_f)
            opt(i) = save_f
        Next

        ' タイプフラグ (element 4)
        FileGet(1, save_f)
        opt(4) = save_f

        ' 計算タイプ (element 8)
        FileGet(1, save_f)
        ' Four digits are packed into one Short: 1234 gives opt(3)=4, dati(16)=3, dati(17)=2 and
        ' opt(6)=1.
        opt(3) = save_f Mod 10 '内部の鉄骨長期
        dati(DnOld) = (save_f Mod 100) \ 10 '内部の鉄骨長期

        dati(17) = (save_f Mod 1000) \ 100

        opt(6) = save_f \ 1000

        ' Close file.

        FileClose(1)

        ' No read outcome is checked, so beam_g_180 always sees success here.
        beam_g_ref = 1

    End Function
    '-------------------------------------------------------------------
    'Sub name shape_check
    ' 処理概要：　計算書中に　符号４　があったら、データをセットゼロへ変換
    '-------------------------------------------------------------------
    Public Sub shape_check()

        Dim addr As Integer
        Dim i, j As Integer
        Dim k As Integer

        Dim st(2), sh(2) As Short

        k = 0

        ' Opened for read and write so matching fields can be overwritten in place, record by
        ' record, up to counter.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)

        For i = 1 To counter
            addr = (i - 1) * datsize + 1

            ' The 97 Singles that beam_g_ref reads after the title take 388 bytes, so with a
            ' 51-byte title this lands on the Shorts that beam_g_ref loads into dati(0) to
            ' dati(5).
            addr = addr + 51 + 388

            FileGet(1, st(0), addr)
            FileGet(1, st(1))
            FileGet(1, st(2))

            FileGet(1, sh(0))
            FileGet(1, sh(1))
            FileGet(1, sh(2))

            ' If any of the three has code 4 with a shape above h_pat, the ones at fault are
            ' rewritten. With h_pat 0 their st becomes 2 and sh 73; otherwise only sh is set and st is
            ' left as it was.
            If (st(0) = 4 And sh(0) > h_pat) Or (st(1) = 4 And sh(1) > h_pat) Or (st(2) = 4 And sh(2) > h_pat) Then
                k = k + 1
                For j = 0 To 2
                    ' Entries that are not code 4, or whose shape is within h_pat, keep their
                    ' values.
                    If st(j) <> 4 Or sh(j) <= h_pat Then Continue For
                    If h_pat = 0 Then
                        st(j) = 2 : sh(j) = 73
                    Else
                        sh(j) = h_pat
                    End If
                Next j

                ' All six fields are written back from addr, so the unchanged entries are
                ' rewritten with their own values.
                FilePut(1, st(0), addr)
                FilePut(1, st(1))
                FilePut(1, st(2))
                FilePut(1, sh(0))
                FilePut(1, sh(1))
                FilePut(1, sh(2))

            End If
        Next i
        FileClose(1)

    End Sub

    '-----------------------------------------------------------------------------
    'Sub name beam_g_pdf
    '  処理内容　　：　P段スラブ筋配筋  計算　印刷 (A4)
    '-----------------------------------------------------------------------------
    Public Sub beam_g_pdf()
        ' Printing starts on page 1 with record 1; beam_g_180 decides the first-page layout from
        ' pr_page_count.
        pr_page_count = 1
        pr_data_count = 1

        While (1)

            pr_data_count = beam_g_180(Nothing)
            ' 0 means every record is done, so the page count is reset and no empty page is added.
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Sub
            End If

            ' Any other result is the record to resume from, so a new PDF page is opened before
            ' the next pass.
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            _c1pdf.NewPage()

        End While

    End Sub

End Class
