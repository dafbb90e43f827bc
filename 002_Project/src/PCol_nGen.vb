' Prints a column-member check report, one page at a time, from fixed-size records in the binary
' work file FilWrk. col_n_pdf calls col_n_180 repeatedly; each call starts at record
' pr_data_count, reads each selected record through col_n_ref, draws it with col_n_181, and
' returns the record that should start the next page, or 0 when finished. Record offsets come from
' datsize, which ext_def sets to DATA_BYTE, and the record count comes from counter. shape_check
' reads and rewrites two shape fields of every record in the same file.
Option Strict Off
Option Explicit On

Imports C1.C1Pdf
Public Class PCol_nGen 'Generated

    Const EPS As Single = 0.001 'ÌÚÙµ͸´°­­Ù
    Const EPP As Single = 0.0001 'ÌÚÙµ͸´°­­Ù


    '======== ¶ÅÁ GoSub Áµ°Þ×ÚÝÄß¸ÏÝÄ ========================
    Dim DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 13, 14, 15}
    'DATA_TO_SNUM= 0:³ŒÏÉÆ
    '              1:³Ž¸±ÆÓ
    '              2:Òî¸³
    '              3:Ý°Ìß
    '              13:¸Þ¸/ºÀ­Ý³Ý /°´Ý»Ý
    '              14:®ÝÌ§Ý  '14,15 2002/6/15

    'ÀÞ±ÄÞ­³ ÉÆ¯Ìß
    Const Dn As Integer = 14 'µ°Ï̾Ɩ{Êݲıﾀމ¸øº°ÞÙÕÀݲ
    ''' <summary>
    ''' Also used as the section code when dati(0) is 5.
    ''' </summary>
    Const Sn As Integer = 14 '·½°ÝÒî¸³Ì§²Ù°ÌÞ ±­³Ï³ÇÔŒÉÆÕÀݲ
    ''' <summary>
    ''' Sizes resf as 0 to 29, so col_n_ref reads 30 Singles per record.
    ''' </summary>
    Const Rn As Integer = 29 '¸²Ã°Ìß÷ÝÄÞ
    ''' <summary>
    ''' Upper bound for both dati and resi, so each gets 15 values, stored in the file as 2-byte
    ''' Shorts.
    ''' </summary>
    Const Rin As Integer = 14 '»²Äݲ²Ð÷ÝÄÞ
    Const MAX_RESF As Integer = 17 '¸²Ã°Ìß÷ÝÄÞÏÞ°½Þ
    Const NS_BH As Integer = 3 '¶ÝØÊÞ²ÔÀ×ÚÝÄß
    ''' <summary>
    ''' Also used as a resf index in col_n_181, where resf(13) is printed as ny.
    ''' </summary>
    Const NS_BOX As Integer = 13 '¸Þ¸ÀÀÛ¼ÞÝÀ×ÚÝÄß
    Const NS_PIPE As Integer = 14     '′°ÌÀ×ÚÝÄß2005.11.6
    Const DATA_BYTE_OLD As Integer = 323
    ''' <summary>
    ''' Record length in bytes: record n starts at (n-1)*323+1, so record 3 starts at byte 647.
    ''' After the title, col_n_ref reads 272 bytes (15*4 + 8*4 + 15*2 + 30*4 + 15*2).
    ''' </summary>
    Const DATA_BYTE As Integer = 323 '2004
    Const MAX_SHAPE As Integer = 6
    '   nmcl00 = 3 ( 0:ÌÚ­ÞÇÏ, 1: ÒÝ²×ÚÚÚÝÄß, 2:Ë×²Ìß )
    Dim KUBUN1() As String = {"P-Ⅰ-1", "P-Ⅰ-2", "P-Ⅱ", "P-Ⅲ"} 'Ǝ6.3.1
    Dim KUBUN2() As String = {"C-Ⅰ", "C-Ⅱ", "C-Ⅲ"} 'Ǝ6.4.1

    '======== GoSub Áµ°Þ×ÚÝÄß¸ÏÝÄ ========================
    Dim MAT_NAME() As String = {"SN400", "SN490", "SA440", "BCP235", "BCP325"}

    Dim eramdab As Single = 1.291
    Dim eramdac As Single = 1.291
    Dim pramdac As Single = 0.15

    Sub New()

    End Sub

    ''' <summary>
    ''' Resets the record count, cursor and file name, then fixes the print frame at 77 columns by
    ''' 14 lines; col_n_181 sizes its box from these.
    ''' </summary>
    Sub ext_def()

        'ÌÚÙ²Ä×ØÞ In 2000
        counter = 0    'Î²ÌÞ³²ÄÀÞ°À
        current = 0   'ÆüÉ×ØÀ
        mode = 0
        t_count = 0  'SS or WE    2004
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD  '2004
        cur_name = ""
        cur_path = ""
        pr_xw = 77
        pr_yw = 14
        stl_def()

        stl_def_add()  '2011/12/10
        set_hp_shape(1)     '2011/12 ·ÂŞ R1.0
    End Sub

    ''' <summary>
    ''' g is Nothing when the PDF driver calls this. The result is the next page's starting record,
    ''' or 0 after the last record or after a failed read.
    ''' </summary>
    Function col_n_180(ByVal g As Graphics) As Integer
        Dim datf1(14) As Single '¸²Ã°ÀÞ°À`            K15/5/25
        Dim datf2(7) As Single  '¸²Ã°ÀÞ°À`2          K15/5/25
        Dim dati(14) As Integer '¸²Ã°ÀÞ°À`iŠ®Ø²       K15/5/25
        Dim resf(Rn) As Single '¸²­Ã°ÀÞ°À
        Dim resi(14) As Integer   '¸²­Ã°ÀÞ°À
        Dim pn, p1, n1 As Integer
        Dim title As String

        'ÀÞ°À±²Ä

        pn = pr_page_count
        p1 = pr_data_count

        cur_x = origin_x
        cur_y = origin_y

        ''' ======== ¶Ø°ºÞÀÞ°À
        pr_page(g, pn) '°Ðˬ×³·ÝŽw

        Dim cut_flg As Integer = 0
        Dim last_end As Integer = 0
        ' Only the first page carries the caption and two detail blocks. If the page is then full,
        ' a single-column layout (pr_xn = 1) returns 1; otherwise cut_flg is set, so the next
        ' break ends the page.
        If (pn = 1) Then                      'Kon1
            pr_caption_print(g) 'ÊÞÔÆ­³š°ÀÞ°À       Kon1
            write_detail(g, 1, "S18")
            write_detail(g, 2, "S18")
            If pr_query_page() Then
                If pr_xn = 1 Or cut_flg = 1 Then
                    col_n_180 = 1
                    Exit Function
                Else
                    cut_flg = 1
                End If
            End If
        End If

        Dim s1 As Integer, n2 As Integer, onoff As Integer
        ' s1 is the last record to print. In selective mode it is the highest record flagged on,
        ' e.g. flags 1,0,1,0 give 3. With no flags it is 0, so the loop never runs.
        If pr_some_data = 0 Then
            s1 = counter
        Else
            s1 = 0
            For n1 = 1 To counter
                If (RC6Mod.onoff(n1) = 1) Then s1 = n1
            Next
        End If
        For n1 = p1 To s1

            onoff = 1
            If pr_some_data = 1 Then onoff = RC6Mod.onoff(n1)
            ' Records flagged off are skipped and do not count toward last_end.
            If (onoff) Then
                n2 = col_n_ref(datf1, datf2, dati, resf, resi, title, n1)
                ' A non-positive read result ends the whole report with 0.
                If n2 > 0 Then
                    If pn = 1 And pr_query_page() Then
                        last_end = 0
                        If pr_xn = 1 Or cut_flg = 1 Then
                            col_n_180 = n1
                            Exit Function
                        End If
                        cut_flg = 1
                    End If
                    col_n_181(g, datf1, datf2, dati, resf, resi, title) '°Á­Ø°Ìß¼®Ý(BHÀÞ°À)
                    last_end = last_end + 1
                    ' Breaks after pr_yn printed records. With pr_yn = 2 and a page starting at
                    ' record 5, single-column mode returns 7 after records 5 and 6. The n1 <
                    ' counter test keeps the last record from returning counter+1.
                    If n1 < counter And last_end = pr_yn Then
                        last_end = 0
                        If pr_xn = 1 Or cut_flg = 1 Then
                            col_n_180 = n1 + 1
                            Exit Function
                        End If
                        cut_flg = 1
                    End If
                    pr_set_info(cut_flg, last_end)
                Else
                    col_n_180 = 0
                    Exit Function
                End If
            End If
        Next n1
        ' Every selected record up to s1 has been printed.
        col_n_180 = 0
        Exit Function

    End Function

    '®ÝÌ§ÝÃÞ°À
    Sub col_n_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2() As Single, _
    ByVal dati() As Integer, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String)

        ' Draws one record as text lines numbered by stp; the label set depends on the section
        ' kind chosen from dati(0).
        Dim pf As Font
        Dim hp(7), ss(7) As Single
        Dim n, kaku As Integer
        Dim s As String
        Dim stp As Single
        Dim ksi As Integer

        Dim cod As Integer
        Dim mess2(5) As String
        pf = New Font(pr_font_name, pr_font_size1)

        '''' '==== ½Ä®Ý³ˆ°¼®Ý
        pr_scale_x = 1
        pr_scale_y = 1

        '==== §Ù¼Ï³Ê ======
        pr_title_print(g, title, 0) 'K14

        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)  'K14
        stp = 0

        ksi = 0
        ' Maps dati(0) to a section code: 0 to 3 pass through, 4 becomes NS_BOX (ksi 1), 5 becomes
        ' Sn (ksi 2), and 6 becomes 15. Only ksi 0 prints the lateral-buckling lines; any other
        ' dati(0) leaves cod at 0.
        Select Case dati(0)
            Case 0, 1, 2, 3
                cod = dati(0)
            Case 4
                cod = NS_BOX
                ksi = 1
            Case 5
                cod = Sn
                ksi = 2
            Case 6
                cod = 15
        End Select

        '199/2/10
        If dati(0) < 3 Then
            stl_shp(dati(1), hp, ss)
            For n = 0 To 3
                datf2(4 + n) = hp(n)
            Next n
        End If


        ' Material index to grade code: 0→1, 1→3, 2→5, 3→6, anything else→7.
        Select Case dati(4)
            Case 0
                kaku = 1 'SN400
            Case 1
                kaku = 3 'SN490
            Case 2
                kaku = 5 'SA440
            Case 3
                kaku = 6 '2005.11.6
            Case Else
                kaku = 7
        End Select

        prn_stl(cod, datf2, kaku, s)

        ' Box sections get a forming-method note, chosen by dati(5) = 1 or any other value.
        If ksi = 1 Then
            If dati(5) = 1 Then
                s = s & " (冷間成形材)"
            Else
                s = s & " (熱間成形または溶接集成材)"
            End If
        End If
        stp = stp + 1
        pr_print1(g, pf, stp, 2, "部材: " + Trim(s))  'K14


        mess2(0) = "節点間長さ lc = " & Format(datf1(0), "##0.00") & "m"
        mess2(1) = ", 曲げ座屈長さ klc = " & Format(datf1(1), "##0.00") & "･lc"
        ' The axial force is the sum of two values rounded to a whole number, e.g. 1200.4 + 300.3
        ' prints 1501.
        mess2(2) = ", 軸力 N = " & Format(datf1(6) + datf1(7), "########0") & "kN"
        stp = stp + 1
        pr_print1(g, pf, stp, 2, mess2(0) & mess2(1) & mess2(2))  'K14

        ' stp advances even when the lateral-buckling line is not printed, leaving that row blank
        ' for other section kinds.
        stp = stp + 1
        If ksi = 0 Then
            mess2(0) = "補剛間長さ lb = " & Format(datf1(2), "##0.00") & "m"
            mess2(1) = ", 横座屈長さ klb = " & Format(datf1(3), "##0.00") & "･lb"
            pr_print1(g, pf, stp, 2, mess2(0) & mess2(1)) 'K14
        End If


        stp = stp + 1
        pr_print1(g, pf, stp, 2, "板要素の幅厚比区分の検証") 'K14

        mess2(1) = ""
        ' ksi 0 prints both ratios plus, for class index below 3, the judgment value against 1.0;
        ' exactly 1.0 prints "> 1.0". Box sections print B/t and pipe sections print D/t.
        If ksi = 0 Then
            mess2(0) = "b/tf = " & Format(resf(0), "###0.0")
            mess2(0) = mess2(0) & ", d/tw = " & Format(resf(1), "###0.0")
            If dati(2) < 3 Then
                mess2(1) = ", 判定値 " & Format(resf(3), "###0.00")
                If resf(3) < 1.0# Then
                    mess2(1) = mess2(1) & " < 1.0"
                Else
                    mess2(1) = mess2(1) & " > 1.0"
                End If
            End If
        ElseIf ksi = 1 Then
            mess2(0) = "B/t = " & Format(resf(0), "###0.0")
        Else
            mess2(0) = "D/t = " & Format(resf(0), "###0.0")
        End If
        mess2(2) = " → 区分 " & KUBUN1(dati(2))

        If resi(0) = 1 Then
            mess2(2) = mess2(2) & " に適合する"
        Else
            mess2(2) = mess2(2) & " に適合しない"
        End If
        stp = stp + 1
        pr_print1(g, pf, stp, 2, mess2(0) + mess2(1) + mess2(2))  'K14

        stp = stp + 1
        pr_print1(g, pf, stp, 2, "軸力比と細長比区分の検証") 'K14

        ' resf(15) and resf(17) are printed for every kind; λb and pλb (resf 7 and 8) only for ksi
        ' 0.
        mess2(0) = "ny = " & Format(resf(NS_BOX), "###0.000")
        mess2(1) = ", fλc = " & Format(resf(15), "###0.000")
        mess2(2) = ", fNc = " & Format(resf(17), "#######0")
        If ksi = 0 Then
            mess2(3) = ", λb = " & Format(resf(7), "###0.000")
            mess2(4) = ", pλb = " & Format(resf(8), "###0.000")
        Else
            mess2(3) = ""
            mess2(4) = ""
        End If

        stp = stp + 1
        pr_print1(g, pf, stp, 2, mess2(0) & mess2(1) & mess2(2) & mess2(3) & mess2(4)) 'K14

        mess2(1) = "" : mess2(2) = ""
        ' dati(3) chooses the criteria shown: 0 uses resi 4, 5 and 6 against 0.75 and 0.25; 1 uses
        ' resi 7 and 8; any other value shows only N/fNc.
        If dati(3) = 0 Then
            If resi(4) = 1 Then
                mess2(0) = "ny < 0.75"
            Else
                mess2(0) = "ny > 0.75"
            End If

            If ksi = 0 Then
                If resi(5) = 1 Then
                    mess2(1) = ", λb < 0.75･pλb"
                Else
                    mess2(1) = ", λb > 0.75pλb"
                End If
            End If

            ' s is reused here as a scratch string; it no longer holds the member name printed
            ' above.
            s = ", ny･fλc･fλc = " & Format(resf(18), "###0.000")
            If resi(6) = 1 Then
                mess2(2) = s & " < 0.25"
            Else
                mess2(2) = s & " > 0.25"
            End If
        ElseIf dati(3) = 1 Then
            s = "N/fNc = " & Format(resf(19), "###0.000")
            If resi(7) = 1 Then
                mess2(0) = s & " < 1.0"
            Else
                mess2(0) = s & " > 1.0"
            End If
            If ksi = 0 Then
                If resi(8) = 1 Then
                    mess2(1) = ", λb < pλb"
                Else
                    mess2(1) = ", λb > pλb"
                End If
            End If
        Else         '2005.11.6
            s = "N/fNc = " & Format(resf(19), "###0.000")
            If resi(7) = 1 Then
                mess2(0) = s & " < 1.0"
            Else
                mess2(0) = s & " > 1.0"
            End If
        End If
        stp = stp + 1
        pr_print1(g, pf, stp, 2, mess2(0) & mess2(1) & mess2(2)) 'KAI

        mess2(0) = " → 区分 " & KUBUN2(dati(3))
        If resi(1) = 1 Then
            mess2(0) = mess2(0) & " に適合する"
        Else
            mess2(0) = mess2(0) & " に適合しない"
        End If
        stp = stp + 1
        pr_print1(g, pf, stp, 2, mess2(0))   'KAI

        ' resf(17) is shown again, here as the buckling strength Nc.
        mess2(0) = "曲げ座屈限界の公称耐力 Nc = " & Format(resf(17), "######0") & "kN"
        mess2(1) = " ( Ny = " & Format(resf(12), "######0")

        ' resi(3) selects the slenderness range: 0, 1, or anything else for the elastic range.
        If resi(3) = 0 Then
            mess2(1) = mess2(1) & ", λc < pλc )"
        ElseIf resi(3) = 1 Then
            mess2(1) = mess2(1) & ", pλc < λc < eλc )"
        Else
            mess2(1) = mess2(1) & ", λc > eλc )"
        End If
        stp = stp + 1
        pr_print1(g, pf, stp, 2, mess2(0) & mess2(1)) 'K14

        If ksi = 0 Then
            mess2(0) = "横座屈限界の公称耐力 Mc = " & Format(resf(11), "######0") & "kN･m"
            mess2(1) = " ( Mp = " & Format(resf(9), "######0")
            If resi(2) = 0 Then
                mess2(1) = mess2(1) & ", λb < pλb )"
            ElseIf resi(2) = 1 Then
                mess2(1) = mess2(1) & ", pλb < λb < eλb )"
            Else
                mess2(1) = mess2(1) & ", λb > eλb )"
            End If
            stp = stp + 1
            pr_print1(g, pf, stp, 2, mess2(0) & mess2(1))   'K14
        End If

        ' The plastic-deformation line appears only when resf(16) exceeds 0.001.
        If resf(16) > 0.001 Then
            mess2(0) = "累積塑性変形性能 mηu = " & Format(resf(22), "##0.00")
            mess2(1) = " ( s = " & Format(resf(21), "##0.00") & " )"
            stp = stp + 1
            pr_print1(g, pf, stp, 2, mess2(0) & mess2(1))  'K14
        End If

        pf.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the caller's arrays from record n in file order: title, datf1, datf2, dati, resf, then
    ''' resi. Returns 1 once every read completes.
    ''' </summary>
    Private Function col_n_ref(ByRef datf1() As Single, ByRef datf2() As Single, _
    ByRef dati() As Integer, ByRef resf() As Single, ByRef resi() As Integer, _
    ByRef title As String, ByVal n As Integer) As Integer

        Dim dati0 As Short
        Dim i As Integer

        ' Uses fixed file number 1, so no other file may be open on that number during the call.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        '''' '⼂ê³°ÄÞÚ°À
        title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To Dn 'K15/4/6
            FileGet(1, datf1(i)) 'K15/4/22
        Next
        For i = 0 To 7
            FileGet(1, datf2(i)) '¾¬©²à°ÀÞ°À 2004
        Next
        For i = 0 To Rin             '×ÚÝÄß  2003.2.12
            FileGet(1, dati0)                '×ÚÝÄß  2003.2.12
            dati(i) = dati0                  '×ÚÝÄß  2003.2.12
        Next i                                         '×ÚÝÄß  2003.2.12
        For i = 0 To Rn '»²Äݲ²Ð÷ÝÄÞ
            FileGet(1, resf(i)) 'K15/4/22
        Next
        For i = 0 To Rin                  '2003.2.12
            FileGet(1, dati0)                     '2003.2.12
            resi(i) = dati0                       '2003.2.12
        Next i                                               '2003.2.12
        FileClose(1)
        col_n_ref = 1 'K15/5/30

    End Function

    ''' <summary>
    ''' For each record, reads two Shorts at byte 143 of the record. When the code is 6 and the
    ''' pattern exceeds h_pat, it rewrites them in place: code 2 and pattern 73 if h_pat is 0,
    ''' otherwise pattern h_pat.
    ''' </summary>
    Public Sub shape_check()
        Dim ret As Integer, hp_pat As Integer
        Dim i As Integer, n1 As Integer, p1 As Integer
        Dim cod As Short, pat As Short

        ret = 0
        FileOpen(1, FilWrk, OpenMode.Binary, _
            OpenAccess.ReadWrite)

        For p1 = 1 To counter 'K15/4/2
            hp_pat = 0
            ' Record 2 gives 323 + 1 + 143 = 467.
            n1 = (p1 - 1) * datsize + 1
            n1 = n1 + 51 + 92
            FileGet(1, cod, n1)
            FileGet(1, pat)
            If cod = 6 And pat > h_pat Then
                hp_pat = hp_pat + 1
                For i = 0 To 2
                    If h_pat = 0 Then
                        cod = 2
                        pat = 73
                    Else
                        pat = h_pat
                    End If
                Next i
            End If

            If hp_pat > 0 Then
                FilePut(1, cod, n1)
                FilePut(1, pat)
            End If
            ret = ret + hp_pat
        Next p1

        FileClose(1)
    End Sub

    '*-- PDF --*

    Public Sub col_n_pdf()
        ' Starts at page 1, record 1. Each non-zero return becomes the next start record and opens
        ' a new PDF page; a zero return resets pr_page_count to 0 and ends the loop.
        pr_page_count = 1
        pr_data_count = 1
        Do
            pr_data_count = col_n_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            Else
                pr_page_count = pr_page_count + 1
                pr_global_page = pr_global_page + 1
                _c1pdf.NewPage()
            End If
        Loop
    End Sub

End Class
