' Prints beam crack-width check records, read from a binary work file, as boxed text blocks on
' pages laid out in a grid of pr_xn columns by pr_yn rows. beam_pdf drives the pages; beam_180
' fills one page and returns the next record to print. beam_180 gets each record from beam_ref and
' draws it with beam_181. The shared fields pr_page_count and pr_data_count carry the page number
' and the first record index between calls. ext_def must run first, because it sets datsize (the
' record stride) and the bar-name tables that beam_181 indexes into.
Option Strict Off
Option Explicit On

Imports C1.C1Pdf

Public Class PBeamCr
    ''' <summary>
    ''' Dn, Sn and Rn are upper bounds, not counts: each array holds Dn+1, Sn+1 and Rn+1 elements,
    ''' and each is filled from index 0.
    ''' </summary>
    Private Const Dn As Integer = 14 'datf()
    Private Const Sn As Integer = 9  'dati()
    Private Const Rn As Integer = 19 'resf()
    Private Const MAX_RESF As Integer = 7 'sizeof(ResStr)/sizeof(float)
    ''' <summary>
    ''' Byte length of one record in the work file; beam_ref uses it as the stride between records.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 291

    ''' <summary>
    ''' Sets up the lookup tables and resets the record and page state; bar_d_c is indexed by
    ''' dati(0) and dati(1) when a record is printed.
    ''' </summary>
    Public Sub ext_def()
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_d_c(0) = "D10"
        bar_d_c(1) = "D13"
        bar_d_c(2) = "D16"
        bar_d_c(3) = "D19"
        bar_d_c(4) = "D22"
        bar_d_c(5) = "D25"
        bar_d_c(6) = "D29"
        bar_d_c(7) = "D32"
        bar_d_c(8) = "D35"
        bar_d_c(9) = "D38"
        bar_d_c(10) = "D41"

        ' Initial Variables
        bar_at(0) = 0.71F : bar_at(1) = 1.27F : bar_at(2) = 1.99F
        bar_at(3) = 2.87F : bar_at(4) = 3.87F : bar_at(5) = 5.07F
        bar_at(6) = 6.42F : bar_at(7) = 7.94F
        bar_at(8) = 9.57F
        bar_at(9) = 11.4F
        bar_at(10) = 13.4F
        con_use = 21.0F
        con_g = 24.0F
        con_mat = 0
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        cur_name = ""
        cur_path = ""
        pr_xw = 82 : pr_yw = 12
    End Sub

    Public Function beam_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim n As Integer
        Dim nstart As Integer
        Dim onoffFlag As Integer
        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer
        Dim resf(Rn) As Double
        Dim title As String
        Dim ppage_count As Integer
        Dim pyn As Integer
        Dim pxn As Integer

        ' Local copy of the page number, so page-1 handling stays fixed while this call fills the
        ' page.
        ppage_count = pr_page_count
        nstart = pr_data_count
        cur_x = origin_x : cur_y = origin_y
        pr_page(g, ppage_count)
        pxn = 0
        pyn = 0

        ' Page 1 also carries the caption and the detail lines. If the page is already full and
        ' only one column is allowed, it returns 1 so that record 1 starts the next page.
        If ppage_count = 1 Then
            'Print Caption only page 1
            pr_caption_print(g)
            write_detail(g, 1, "P10")
            write_detail(g, 2, "P10")
            If pr_query_page() Then
                If pr_xn = 1 Or pxn = 1 Then
                    beam_180 = 1
                    Exit Function
                End If
                pxn = 1
            End If
        End If

        ' With pr_some_data = 0, records 1 to counter are all printed; otherwise the loop stops at
        ' the last record whose onoff flag is 1, and unflagged records are skipped.
        If pr_some_data = 0 Then
            n = counter
        Else
            n = 0 : For i As Integer = 1 To counter
                If onoff(i) = 1 Then n = i
            Next
        End If
        For i As Integer = nstart To n
            onoffFlag = 1
            If pr_some_data = 1 Then onoffFlag = onoff(i)
            If onoffFlag = 0 Then Continue For
            ' A failed read ends printing by returning 0, the same value as normal completion.
            If beam_ref(datf, dati, resf, title, i) > 0 Then
                If ppage_count = 1 And pr_query_page() Then
                    pyn = 0
                    If pr_xn = 1 Or pxn = 1 Then
                        beam_180 = i
                        Exit Function
                    End If
                    pxn = 1
                End If
                beam_181(g, datf, dati, resf, title)
                pyn = pyn + 1
                ' pxn is the column and pyn the row. When a column fills and a second column is
                ' used or allowed, the next record starts the following page; with pr_yn = 3 and
                ' pr_xn = 2, records 1–6 fit and 7 is returned.
                If i < counter And pyn = pr_yn Then
                    pyn = 0
                    If pr_xn = 1 Or pxn = 1 Then
                        beam_180 = i + 1
                        Exit Function
                    End If
                    pxn = 1
                End If
                pr_set_info(pxn, pyn)
            Else
                beam_180 = 0
                Exit Function
            End If
        Next i
        beam_180 = 0
    End Function

    ''' <summary>
    ''' Draws one record as a title and a box of formatted lines; the row positions are fixed, from
    ''' 1 to 10.
    ''' </summary>
    Private Sub beam_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal title As String)
        Dim fnt As New System.Drawing.Font(pr_font_name, pr_font_size1)
        Dim st, bar As String

        pr_scale_x = 1.0F
        pr_scale_y = 1.0F
        '// Print Title
        pr_title_print(g, title, 0)

        pr_box(g, 0.0F, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        Dim xx As Single = 12.0F
        pr_print1(g, fnt, 1.0F, 2.0F, "計算条件")
        st = "梁断面(mm) " & Format(datf(0), "####0") & "x" & Format(datf(1), "####0")
        st = st & ", 鉄筋のかぶり厚(mm) " & Format(datf(2), "####0")
        st = st & ", 作用曲げ(kN･m) " & float_to_str(datf(3), 0)
        pr_print1(g, fnt, 1.0F, xx, st)
        ' A nonzero second count prints as "count/count", e.g. dati(2)=4, dati(3)=2 gives
        ' "4/2-D19" when dati(0)=3.
        If dati(3) = 0 Then
            bar = CStr(dati(2))
        Else
            bar = CStr(dati(2)) & "/" & CStr(dati(3))
        End If
        bar = bar & "-" & bar_d_c(dati(0))
        st = "引張側配筋 " & bar
        ' A nonzero dati(6) drops the compression-bar details and prints a note instead.
        If dati(6) = 0 Then
            If dati(5) = 0 Then
                bar = CStr(dati(4))
            Else
                bar = CStr(dati(4)) & "/" & CStr(dati(5))
            End If
            bar = bar & "-" & bar_d_c(dati(0))
            st = st & ", 圧縮側配筋 " & bar
        Else
            st = st & " ( 圧縮側配筋は考慮しない )"
        End If
        st = st & ", ST.径 " & bar_d_c(dati(1))
        pr_print1(g, fnt, 2.0F, xx, st)
        st = "コンクリート Fc" & Format(datf(7), "####0")
        st = st & ", 乾燥収縮ひずみεsh = " & Format(datf(4), "####0.00") & " x1.0E-4"
        pr_print1(g, fnt, 3.0F, xx, st)

        pr_print1(g, fnt, 4.0F, 2.0F, "計算結果")
        st = "平均ひび割れ間隔 lav(mm) = " & Format(resf(5), "####0.0")
        st = st & " ( c = " & Format(resf(15), "####0") & ", s = " & Format(resf(14), "####0")
        st = st & ", pe = " & Format(resf(3), "####0.0000") & " )"
        pr_print1(g, fnt, 4.0F, xx, st)
        st = "鉄筋の応力σt(N/mm2) = " & Format(resf(4), "####0.0")
        ' resf(6) is scaled by 10000 so it prints in the same x1.0E-4 units as the label.
        st = st & ", 鉄筋の平均ひずみεtav = " & Format(10000 * resf(6), "####0.00") & " x1.0E-4"
        pr_print1(g, fnt, 5.0F, xx, st)
        st = "平均ひび割れ幅(mm) " & Format(resf(8), "####0.00")
        pr_print1(g, fnt, 6.0F, xx, st)
        st = "最大ひび割れ幅(mm) " & Format(resf(10), "####0.00")
        pr_print1(g, fnt, 7.0F, xx, st)
        st = "目標ひび割れ幅 " & Format(datf(5), "####0.00") & "mm "
        ' The pass/fail wording turns on resf(11) being strictly greater than 1.0; a value of
        ' exactly 1.0 reports failure.
        If resf(11) > 1.0 Then
            st = st & "を満足している"
        Else
            st = st & "を満足していない"
        End If
        pr_print2(g, fnt, 8.0F, 2.0F, "性能検証", xx, st)
        pr_print2(g, fnt, 9.0F, 2.0F, "参考値", xx, "目標ひび割れ幅に達する時の鉄筋の応力(σt) と作用曲げ(M)")
        st = "σt(N/mm2) = " & Format(resf(12), "####0.0")
        st = st & ", M(kN･m) = " & Format(resf(13), "####0.0")
        pr_print1(g, fnt, 10.0F, xx, st)
        fnt.Dispose()

    End Sub

    ''' <summary>
    ''' Increments the caller's variable in place and returns the new value.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1.0F
        pp = k
    End Function

    ''' <summary>
    ''' Reads record n from FilWrk: title_fil first reads the title at byte (n-1)*datsize+1, and
    ''' sequential reads then follow it. These are 15 Singles, 10 Shorts widened to Integer, and 20
    ''' Doubles.
    ''' </summary>
    Private Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Double, ByRef title As String, ByVal n As Integer) As Integer
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        title_fil(title, 1, (n - 1) * datsize + 1)
        For i As Integer = 0 To Dn
            FileGet(1, datf(i))
        Next
        For i As Integer = 0 To Sn
            Dim m As Short
            FileGet(1, m)
            dati(i) = m
        Next
        For i As Integer = 0 To Rn
            FileGet(1, resf(i))
        Next
        FileClose(1)
        beam_ref = 1
    End Function

    ''' <summary>
    ''' Starts at page 1 and record 1, then calls beam_180 once per page until it returns 0.
    ''' </summary>
    Public Sub beam_pdf()
        'Page count init
        pr_page_count = 1
        pr_data_count = 1

        While True
            ' No Graphics object is passed, so page output goes through the print routines' own
            ' target.
            pr_data_count = beam_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit While
            End If
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1

            ' A new PDF page is opened only when more records remain, so no trailing blank page is
            ' added.
            With _c1pdf
                .NewPage()
            End With
        End While

    End Sub

End Class
