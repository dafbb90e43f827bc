Option Strict Off
Option Explicit On
' S05 大梁の設計(S): the printing of 030's Beam_n.vb as a printer class
Public Class PBeam_n
    Private Const EPS As Single = 0.001
    ''' <summary>
    ''' Upper indices of the current record layout: beam_n_ref fills datf1 up to Dn and resf up to
    ''' Rn, and beam_n_180 sizes its datf1(22) and resf(62) to match.
    ''' </summary>
    Private Const Dn As Integer = 22, Sn As Integer = 12, Rn As Integer = 62
    ''' <summary>
    ''' Bounds of the leading block in the older layout: datf1(0..15), resf(0..55) and dati(0..10)
    ''' are read first, and the newer fields follow them.
    ''' </summary>
    Private Const DnOld As Integer = 15, SnOld As Integer = 10, RnOld As Integer = 55
    Private Const MAX_RESF As Integer = 27
    ''' <summary>
    ''' DATA_BYTE is the record stride, so record n starts at byte (n - 1) * datsize + 1. beam_n_ref
    ''' and shape_check both compute record offsets this way.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 505, DATA_BYTE As Integer = 535
    Private Const MAX_SHAPE As Integer = 5
    ''' <summary>
    ''' Maps piece kinds 0–5 to 0, 1, 2, 3, 9 and 15. beam_n_181 applies the same mapping inline
    ''' when it picks blha.
    ''' </summary>
    Private DATA_TO_SNUM() As Integer = New Integer() {0, 1, 2, 3, 9, 15}

    Public Sub ext_def()
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        ' datsize must be set before beam_n_ref or shape_check runs, because both locate records
        ' by multiples of it.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        pr_xw = 77
        pr_yw = 20
        stl_def()
        set_hp_shape(0)
    End Sub

    ''' <summary>
    ''' Uses file number 1 and opens and closes it within the call, so file 1 must not already be
    ''' open. The arrays must be at least as large as those declared in beam_n_180. Read errors are
    ''' not caught here, and a normal return is always 1.
    ''' </summary>
    Public Function beam_n_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String, ByVal n As Integer) As Integer
        ' Reads record n in beam_n_170's order; results are taken as stored.
        Dim i, j As Integer
        Dim int_temp As Short
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        ' Reads the title at the record's first byte. The FileGets that follow are unpositioned
        ' and continue from where this read leaves the file.
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        ' The first 16 Singles go to datf1(0..15).
        For i = 0 To DnOld
            FileGet(1, datf1(i))
        Next
        ' datf2 is read row by row: 3 pieces × 8 values, which is 24 Singles.
        For i = 0 To 2
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next
        Next
        ' 56 Singles, resf(0..55).
        For i = 0 To RnOld
            FileGet(1, resf(i))
        Next
        ' datf1(16) comes after the result block, not with datf1(0..15). That makes 16 + 24 + 56 +
        ' 1 = 97 Singles, the 388 bytes that shape_check skips.
        FileGet(1, datf1(16))
        ' Each field is stored as a Short and widened to Integer. Per shape_check, dati(0..2) are
        ' the piece kinds and dati(3..5) their size indices.
        For i = 0 To SnOld
            FileGet(1, int_temp) : dati(i) = int_temp
        Next
        ' resi(0..5) hold the grade codes that beam_n_181 prints as FA–FD.
        For i = 0 To 5
            FileGet(1, int_temp) : resi(i) = int_temp
        Next
        'ver3から
        FileGet(1, int_temp)
        ' Below 10 means one material for end and centre.
        If int_temp < SnOld Then
            ' Example: 23 gives opt(0) = 3 and opt(5) = 23 \ 10 - 1 = 1, while 4 gives opt(0) =
            ' opt(5) = 4.
            opt(0) = int_temp
            opt(5) = int_temp
        Else
            opt(0) = int_temp Mod SnOld
            opt(5) = int_temp \ SnOld - 1
        End If
        For i = 1 To 2
            FileGet(1, int_temp) : opt(i) = int_temp
        Next
        FileGet(1, int_temp) : opt(4) = int_temp
        ' One Short carries five decimal digits. Example: 12305 gives opt(3) = 5, dati(11) = 0,
        ' dati(12) = 3, opt(7) = 2 and opt(6) = 1. Because a Short tops out at 32767, opt(6) is at
        ' most 3.
        FileGet(1, int_temp)
        ' Unpacks the digits that beam_n_170 packed.
        opt(3) = int_temp Mod 10
        dati(11) = (int_temp Mod 100) \ 10
        dati(12) = (int_temp Mod 1000) \ 100
        opt(7) = (int_temp Mod 10000) \ 1000 'H17.1.12
        opt(6) = int_temp \ 10000
        ' The newer fields are stored in reverse order: datf1(22) down to datf1(17), then resf(62)
        ' down to resf(56). Reading them in ascending order would swap the values.
        For i = Dn To 17 Step -1
            FileGet(1, datf1(i))
        Next
        For i = Rn To 56 Step -1
            FileGet(1, resf(i))
        Next
        ' Closing here lets shape_check and the next beam_n_ref call reopen file 1.
        FileClose(1)
        beam_n_ref = 1
    End Function

    Public Sub shape_check()
        ' Resets out-of-range size indices in every record. Kind 4 beyond 114 + c_pat becomes 114;
        ' kind 5 beyond h_pat becomes h_pat. Only one branch runs per record. err_100(52) is
        ' reported when anything changed.
        Dim counter1 As Integer
        Dim i, j, jj, ij As Integer
        Dim sha(2) As Short
        Dim sze(2) As Short
        Dim s_c_h As Integer
        counter1 = 0
        ' Kind-4 sizes above this are out of range. Example: c_pat 3 gives 117, so a size of 120
        ' is reset to 114.
        s_c_h = 114 + c_pat
        ' ReadWrite is needed so corrected Shorts can be written back in place.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        ' With counter at 0 no record is touched and no error is reported.
        For i = 1 To counter
            j = 0
            ij = (i - 1) * datsize + 1
            ' The 388 bytes are the 97 Singles that beam_n_170 writes first: 16 of datf1, 24 of
            ' datf2, 56 of resf, then datf1(16). The 51 is the title area: a record is 535 bytes
            ' and the fields after the title take 484. The six Shorts read here are therefore
            ' dati(0..2), the piece kinds, and dati(3..5), their size indices.
            ij = ij + 51 + 388
            ' Only this first read is positioned; the other five Shorts follow it in sequence.
            FileGet(1, sha(0), ij)
            FileGet(1, sha(1))
            FileGet(1, sha(2))
            FileGet(1, sze(0))
            FileGet(1, sze(1))
            FileGet(1, sze(2))
            j = 0
            If (sha(0) = 4 And sze(0) > s_c_h) Or (sha(1) = 4 And sze(1) > s_c_h) Or (sha(2) = 4 And sze(2) > s_c_h) Then
                j = j + 1
                ' Every kind-4 piece over the limit gets 114, whatever c_pat is.
                For jj = 0 To 2
                    If sha(jj) = 4 And sze(jj) > s_c_h Then
                        sze(jj) = 114
                    End If
                Next
            ElseIf (sha(0) = 5 And sze(0) > h_pat) Or (sha(1) = 5 And sze(1) > h_pat) Or (sha(2) = 5 And sze(2) > h_pat) Then
                j = j + 1
                ' Applies only to the pieces at fault. With h_pat 0, each becomes kind 2,
                ' size 73.
                For jj = 0 To 2
                    If sha(jj) <> 5 Or sze(jj) <= h_pat Then Continue For
                    If h_pat = 0 Then
                        sha(jj) = 2 : sze(jj) = 73
                    Else
                        sze(jj) = h_pat
                    End If
                Next
            End If
            ' Only changed records are written, back at the same offset ij and in the same order
            ' they were read.
            If j > 0 Then
                FilePut(1, sha(0), ij)
                FilePut(1, sha(1))
                FilePut(1, sha(2))
                FilePut(1, sze(0))
                FilePut(1, sze(1))
                FilePut(1, sze(2))
            End If
            ' counter1 counts records changed, not pieces, since j is at most 1 per record.
            counter1 = counter1 + j
        Next
        FileClose(1)
        ' The error is reported once, after the file is closed.
        If counter1 > 0 Then
            err_100(52, 0)
        End If
    End Sub

    Public Function beam_n_180(ByVal g As System.Drawing.Graphics) As Integer
        ' Prints records from pr_data_count on page pr_page_count. Returns the record to resume
        ' from on the next page, or 0 when finished. A page holds at most two columns of pr_yn
        ' rows, and pr_cnt1 is the column.
        Dim i, j As Integer
        ' These sizes must cover every index that beam_n_ref writes.
        Dim datf1(22) As Single ' 15->22
        Dim datf2(2, 7) As Single
        Dim opt(7) As Integer
        Dim dati(12) As Integer
        Dim resf(62) As Single
        Dim resi(5) As Integer
        Dim title As String
        Dim page_num As Integer
        '-------------------------------
        '全件ﾃﾞｰﾀの場合の初期設定
        '-------------------------------
        page_num = pr_page_count
        ' j starts as the first record of this page; beam_n_pdf starts it at 1.
        j = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        '
        Call pr_page(g, page_num)
        ' Only page 1 carries the caption.
        If page_num = 1 Then
            Call pr_caption_print(g) ' H21.4.23
        End If
        '---
        Dim pr_cnt1, pr_cnt2 As Integer
        pr_cnt1 = 0
        pr_cnt2 = 0
        Dim k As Integer
        ' With a selection, the last record with onoff set bounds the loop.
        If pr_some_data = 0 Then
            ' Without a selection, the loop runs to the last record.
            i = counter
        Else
            ' If no record is selected, i stays 0, the loop from j ≥ 1 does not run, and the
            ' function returns 0.
            i = 0
            For k = 1 To counter
                If onoff(k) = 1 Then
                    i = k
                End If
            Next
        End If
        For k = j To i
            ' j is reused here as the print flag for record k.
            j = 1
            If pr_some_data = 1 Then
                j = onoff(k)
            End If
            If j <> 0 Then
                ' Each record is read afresh, overwriting the arrays from the previous one.
                If beam_n_ref(datf1, datf2, dati, opt, resf, resi, title, k) > 0 Then
                    Call beam_n_181(g, datf1, datf2, dati, opt, resf, resi, title)
                    pr_cnt2 = pr_cnt2 + 1
                    ' When a column is full, printing moves to the second column, or the page ends
                    ' if it has one column or the second is full.
                    If k < counter And pr_cnt2 = pr_yn Then
                        pr_cnt2 = 0
                        ' Example with pr_yn 3 and pr_xn 2: records 1–3 fill column 0 and 4–6
                        ' column 1, then the call returns 7 so the next page starts there.
                        If pr_xn = 1 Or pr_cnt1 = 1 Then
                            beam_n_180 = k + 1
                            Exit Function
                        End If
                        pr_cnt1 = 1
                    End If
                    ' Positions the next block by column and row.
                    Call pr_set_info(pr_cnt1, pr_cnt2)
                Else
                    beam_n_180 = 0
                    Exit Function
                End If
            End If
        Next
        ' Reaching the end of the loop means every record has been printed.
        beam_n_180 = 0
    End Function

    Public Sub beam_n_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String)
        Dim gcpt As String
        Dim hh As System.Drawing.Font
        Dim i, j, k As Integer
        Dim sect0(7) As Single
        Dim ccz(7) As Single
        Dim ccpt(5) As String
        ' The font is created per record and disposed at the end of this Sub.
        hh = New System.Drawing.Font(pr_font_name, pr_font_size1)
        ' Resets any scale left by earlier drawing before this record's text is printed.
        pr_scale_x = 1.0# : pr_scale_y = 1.0#
        Call pr_title_print(g, title, 0) 'H21.4.23
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        Dim blha As Integer
        For i = 0 To 2
            ' Maps kinds as DATA_TO_SNUM does: 0–3 stay the same, 4 becomes 9 and 5 becomes 15.
            If dati(i) < 4 Then
                blha = dati(i)
            ElseIf dati(i) = 5 Then
                blha = 15 'H16.08
            Else
                blha = 9 'H23.10.17
            End If
            ' A kind-3 piece keeps its stored dimensions. Other kinds get datf2(i, 4..7) from
            ' stl_shp's lookup of size index dati(3 + i).
            If dati(i) <> 3 Then
                Call stl_shp(dati(3 + i), ccz, sect0)
                For j = 0 To 3
                    ' ByVal passes the array reference, so this fills the caller's datf2 with
                    ' catalogue dimensions.
                    datf2(i, 4 + j) = ccz(j)
                Next
            End If
            For j = 0 To 7
                ccz(j) = datf2(i, j)
            Next
            ' ccz now holds all 8 stored values for the piece, and prn_stl writes its text into
            ' gcpt.
            Call prn_stl(blha, ccz, -1, gcpt)
            ccpt(i) = Trim(gcpt)
        Next
        ' Right-aligns ccpt(2). Example: pr_xw 77 and a 10-character text give column 65.
        k = pr_xw - Len(ccpt(2)) - 2
        Call pr_print3(g, hh, 1.0#, 2.0#, "部材", 13, ccpt(0), k, ccpt(2)) 'H21.4.23
        '
        For i = 0 To 1
            ' Joint lengths datf1(1) and datf1(2) become ccpt(4) and ccpt(5), printed only when
            ' above EPS.
            If datf1(1 + i) > EPS Then
                ccpt(4 + i) = "(継手長：" & Format(datf1(1 + i), "##0.00") & "m)" 'H16.11.8
            Else
                ccpt(4 + i) = ""
            End If
        Next
        k = pr_xw - Len(ccpt(5)) - 5
        Call pr_print3(g, hh, 2.0#, 12.0#, ccpt(4), 36, ccpt(1), k, ccpt(5)) 'H21.4.23
        '
        Call pr_print5(g, hh, 3.0#, 15.0#, "左  端", 28, "左継手", 41, "中  央", 54, "右継手", 67, "右  端")
        ' Ze for the five positions, from resf(43..47).
        For i = 0 To 4
            Call num_out_51(resf(43 + i), gcpt)
            ccpt(i) = gcpt
        Next
        Call pr_print4(g, hh, 4.0#, 2.0#, "Ze", 16, ccpt(0), 29, ccpt(1), 42, ccpt(2))
        Call pr_print2(g, hh, 4.0#, 55, ccpt(3), 68, ccpt(4))
        '
        For i = 0 To 4
            ' Moments resf(0..4) print as absolute values. The ratio from resf(21..25) is appended
            ' only when the moment text is not empty.
            ccpt(i) = beam_n_182(t_to_kn(resf(i)))
            If ccpt(i) <> "" Then
                Call num_out_22(resf(21 + i), gcpt)
                ccpt(i) = ccpt(i) & "(" & gcpt & ")"
            End If
        Next
        Call pr_print4(g, hh, 5.0#, 2.0#, "ML(検定)", 11, ccpt(0), 24, ccpt(1), 37, ccpt(2))
        Call pr_print2(g, hh, 5.0#, 50, ccpt(3), 63, ccpt(4))
        '
        For i = 0 To 4
            ' Per the comment below, k picks which of resf(38..40) serves each position. Example:
            ' i = 2 gives k = 1, the centre.
            If i <= 2 Then
                ' resf(38) serves the left end and left joint, resf(39) the centre, and resf(40)
                ' the right joint and end. The padding aligns three-character values.
                k = i \ 2
            Else
                k = 2
            End If
            ccpt(i) = num_out_f(resf(38 + k))
            If ccpt(i) <> "" Then
                If Len(ccpt(i)) = 3 Then
                    ccpt(i) = "  " & ccpt(i)
                Else
                    ccpt(i) = " " & ccpt(i)
                End If
                ' lb from datf1(3 + k) is appended only when it is above EPS.
                If datf1(3 + k) > EPS Then
                    Call num_out_22(datf1(3 + k), gcpt)
                    ccpt(i) = ccpt(i) & "(" & gcpt & ")"
                End If
            End If
        Next
        Call pr_print4(g, hh, 6.0#, 2.0#, "fb( lb )", 12, ccpt(0), 25, ccpt(1), 38, ccpt(2))
        Call pr_print2(g, hh, 6.0#, 51, ccpt(3), 64, ccpt(4))
        '
        For i = 0 To 3
            ' The ME row shows resf(5..8) with no ratio.
            ccpt(i) = beam_n_182(t_to_kn(resf(5 + i)))
        Next
        Call pr_print4(g, hh, 7.0#, 2.0#, "ME", 11, ccpt(0), 24, ccpt(1), 50, ccpt(2))
        Call pr_print1(g, hh, 7.0#, 63, ccpt(3))
        For i = 0 To 3
            ' The MS row shows resf(9..12) with ratios from resf(26..29).
            ccpt(i) = beam_n_182(t_to_kn(resf(9 + i)))
            If ccpt(i) <> "" Then
                Call num_out_22(resf(26 + i), gcpt)
                ccpt(i) = ccpt(i) & "(" & gcpt & ")" 'H16.11.8
            End If
        Next
        Call pr_print4(g, hh, 8.0#, 2.0#, "MS(検定)", 11, ccpt(0), 24, ccpt(1), 50, ccpt(2))
        Call pr_print1(g, hh, 8.0#, 63, ccpt(3))
        For i = 0 To 3
            ' resf(41) and lb datf1(3) apply on the left; resf(42) and datf1(5) apply on the
            ' right.
            ccpt(i) = num_out_f(resf(41 + i \ 2))
            If ccpt(i) <> "" Then
                If Len(ccpt(i)) = 3 Then
                    ccpt(i) = "  " & ccpt(i)
                Else
                    ccpt(i) = " " & ccpt(i)
                End If
                If datf1(3 + 2 * (i \ 2)) > EPS Then
                    Call num_out_22(datf1(3 + 2 * (i \ 2)), gcpt)
                    ccpt(i) = ccpt(i) & "(" & gcpt & ")"
                End If
            End If
        Next
        Call pr_print4(g, hh, 9.0#, 2.0#, "fb( lb )", 12, ccpt(0), 25, ccpt(1), 51, ccpt(2))
        Call pr_print1(g, hh, 9.0#, 64, ccpt(3))
        '
        For j = 0 To 1
            ' j = 0 gives QL from resf(13..16) with ratios resf(30..33); j = 1 gives QS from
            ' resf(17..20) with ratios resf(34..37).
            For i = 0 To 3
                ccpt(i) = beam_n_182(t_to_kn(resf(13 + 4 * j + i)))
                ' Unlike the moment rows, a ratio is appended only when it is above EPS.
                If ccpt(i) <> "" And resf(30 + 4 * j + i) > EPS Then
                    Call num_out_22(resf(30 + 4 * j + i), gcpt)
                    ccpt(i) = ccpt(i) & "(" & gcpt & ")"
                End If
            Next
            If j = 0 Then
                gcpt = "QL(検定)"
            Else
                gcpt = "QS(検定)"
            End If
            Call pr_print3(g, hh, 10 + j, 2.0#, gcpt, 11, ccpt(0), 24, ccpt(1))
            Call pr_print2(g, hh, 10 + j, 50, ccpt(2), 63, ccpt(3))
        Next
        ' The texts are cleared so that a kind-4 first piece prints an empty 幅厚比 row.
        For i = 0 To 2
            ccpt(i) = ""
        Next
        If dati(0) <> 4 Then 'H17.1.12
            For j = 0 To 2
                For i = 0 To 1
                    ' Two values per piece from resf(48..53), each followed by a grade from resi.
                    ' Codes 0–3 print FA–FD and any other code prints none. Example: j = 1 uses
                    ' resf(50) and resf(51) with resi(2) and resi(3).
                    Call num_out_31(resf(48 + 2 * j + i), gcpt)
                    ccpt(j) = ccpt(j) & gcpt
                    If resi(j * 2 + i) = 0 Then
                        gcpt = "(FA)"
                    ElseIf resi(j * 2 + i) = 1 Then
                        gcpt = "(FB)"
                    ElseIf resi(j * 2 + i) = 2 Then
                        gcpt = "(FC)"
                    ElseIf resi(j * 2 + i) = 3 Then
                        gcpt = "(FD)"
                    Else
                        gcpt = ""
                    End If
                    ccpt(j) = ccpt(j) & gcpt
                    If i = 0 Then
                        ccpt(j) = ccpt(j) & "/"
                    End If
                Next
            Next
        End If
        Call pr_print4(g, hh, 12.0#, 2.0#, "幅厚比", 12, ccpt(0), 33, ccpt(1), 54, ccpt(2))
        '
        If resf(54) > EPS Or resf(55) > EPS Then 'H19.4.17
            ' Row 13 is printed only when either combined ratio is above EPS; otherwise it stays
            ' blank.
            ccpt(0) = "曲げ・せん断の合成応力による検定比: " 'H24.11.10
            Call num_out_22(resf(54), gcpt)
            ccpt(0) = ccpt(0) & " 長期 " & Trim(gcpt)
            Call num_out_22(resf(55), gcpt)
            ccpt(0) = ccpt(0) & ", 短期 " & Trim(gcpt)
            pr_print1(g, hh, 13.0#, 2.0#, ccpt(0))
        End If
        'H23.11.9
        If resf(60) > 0.001 Then
            'H23.9.9
            ccpt(0) = "軸力の値と検定比: "
            ' The long-term N is datf1(17).
            ccpt(0) = ccpt(0) & " 長期 N = " & float_to_str(datf1(17), 0) 'H24.11.10
            Call num_out_22(resf(58), gcpt)
            ccpt(0) = ccpt(0) & "(" & gcpt
            gcpt = num_out_f(resf(60))
            ccpt(0) = ccpt(0) & ", fc = " & LTrim(gcpt) & ")"
            ' The short-term N adds datf1(18) to the long-term value.
            ccpt(0) = ccpt(0) & ", 短期 N = " & float_to_str(datf1(17) + datf1(18), 0) 'H24.11.10
            Call num_out_22(resf(59), gcpt)
            ccpt(0) = ccpt(0) & "(" & gcpt & ")"
        Else
            ccpt(0) = "軸力の考慮: なし"
        End If
        Call pr_print1(g, hh, 14.0#, 2.0#, ccpt(0))
        '
        'H19.1.3
        ccpt(0) = "長期変位量: "
        ' resf(56) is multiplied by 10 before "mm" is appended. The ratio resf(57) is added only
        ' when it is above 0.01.
        If resf(56) > 0.001 Then
            Call num_out_41(10.0# * resf(56), gcpt)
            ccpt(0) = ccpt(0) & Trim(gcpt) & "mm"
            If resf(57) > 0.01 Then
                ccpt(0) = ccpt(0) & " (1/" & float_to_str(resf(57), 1) & ")"
            End If
        Else
            ccpt(0) = ccpt(0) & "  -"
        End If
        Call pr_print1(g, hh, 15.0#, 2.0#, ccpt(0)) 'H21.4.23
        '
        Call num_out_22(datf1(0), gcpt)
        ccpt(0) = "スパン長: " & gcpt & "m, "
        ccpt(2) = "ウェブの曲げ耐力: "
        ' dati(9) = 0 means the web's bending capacity is considered.
        If dati(9) = 0 Then 'H16.11.8
            ccpt(3) = "考慮"
        Else
            ccpt(3) = "無視"
        End If
        ccpt(4) = ", 継手部の断面欠損: "
        ' dati(10) = 0 prints the bolt text from blt_c(opt(4)).
        If dati(10) = 0 Then
            ccpt(4) = ccpt(4) & "あり(" & blt_c(opt(4)) & ")"
        Else
            ccpt(4) = ccpt(4) & "なし"
        End If
        Call pr_print1(g, hh, 16.0#, 2.0#, ccpt(0) & ccpt(2) & ccpt(3) & ccpt(4)) 'H21.4.23
        '
        ccpt(0) = "ウェブの有効率:"
        ' When datf1(20) is below 1 the number datf1(14) is printed; otherwise the fixed scallop
        ' text is.
        If datf1(20) < 1.0# Then
            Call num_out_22(datf1(14), gcpt)
        Else
            gcpt = " 35mmのスカラップを考慮"
        End If
        ccpt(1) = gcpt & "(端部) "
        Call num_out_22(datf1(15), gcpt)
        ccpt(2) = gcpt & "(継手部)"
        pr_print1(g, hh, 17.0#, 2.0#, ccpt(0) & ccpt(1) & ccpt(2))
        ccpt(0) = "使用鋼材: "
        ccpt(1) = stl_c(opt(0))
        ' opt(7) is the digit unpacked in beam_n_ref.
        If opt(7) = 0 Then
            ccpt(3) = ""
        Else
            ccpt(3) = " 短期扱い"
        End If
        ' A kind-4 first piece prints one grade. Otherwise the end grade opt(0) and the centre
        ' grade opt(5) are printed, as split in beam_n_ref.
        If dati(0) = 4 Then
            pr_print1(g, hh, 18.0#, 2.0#, ccpt(0) & ccpt(1) & ccpt(3)) 'H16.1.12
        Else
            ccpt(1) = ccpt(1) & "(端部), "
            ccpt(2) = stl_c(opt(5)) & "(中央)"
            pr_print1(g, hh, 18.0#, 2.0#, ccpt(0) & ccpt(1) & ccpt(2) & ccpt(3)) 'H16.11.8
        End If
        ' The horizontal rules separate the row groups printed above.
        pr_line(g, 0, 4 * line_h, pr_xw * chrx, 4 * line_h, 0, 1) 'H21.4.23
        pr_line(g, 0, 5 * line_h, pr_xw * chrx, 5 * line_h, 0, 1)
        pr_line(g, 0, 7 * line_h, pr_xw * chrx, 7 * line_h, 0, 1)
        pr_line(g, 0, 10 * line_h, pr_xw * chrx, 10 * line_h, 0, 1)
        pr_line(g, 0, 12 * line_h, pr_xw * chrx, 12 * line_h, 0, 1)
        pr_line(g, 0, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)
        pr_line(g, 0, 16 * line_h, pr_xw * chrx, 16 * line_h, 0, 1)
        '
        pr_line(g, 12 * chrx, 3 * line_h, pr_xw * chrx, 3 * line_h, 0, 1)
        '
        pr_line(g, 12 * chrx, 1 * line_h, 12 * chrx, 13 * line_h, 0, 1)
        ' Vertical rules at columns 25, 38, 51 and 64, from row 3 to row 12, between the value
        ' columns.
        For j = 0 To 3
            pr_line(g, (25 + 13 * j) * chrx, 3 * line_h, (25 + 13 * j) * chrx, 12 * line_h, 0, 1)
        Next
        ' The font is released here because a new one is made for each record.
        hh.Dispose()
    End Sub

    ''' <summary>
    ''' The sign is dropped, so the magnitude is formatted by num_out_60.
    ''' </summary>
    Private Function beam_n_182(ByVal w As Single) As String
        Dim ccpt As String
        Call num_out_60(Math.Abs(w), ccpt)
        beam_n_182 = ccpt
    End Function

    ''' <summary>
    ''' Drives the pages for PDF output. Nothing is passed as the Graphics, and pages are added
    ''' until beam_n_180 returns 0.
    ''' </summary>
    Public Sub beam_n_pdf()
        pr_page_count = 1
        pr_data_count = 1
        Do While True
            pr_data_count = beam_n_180(Nothing)
            If pr_data_count = 0 Then Exit Do
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            ' A new page is added only when more records remain, so no blank page follows the last
            ' one.
            _c1pdf.NewPage()
        Loop
        ' pr_page_count returns to 0 once all pages are done.
        pr_page_count = 0
    End Sub
End Class
