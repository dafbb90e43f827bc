' Prints the brace-connection check results for each stored record, page by page. brace_pdf calls
' brace_180 repeatedly; each call prints one page and returns the record number where the next
' page must start. brace_180 reads each record from the binary work file with brace_ref and draws
' it with brace_181. All page geometry, counters and the work file path live in RC6Mod, so ext_def
' must set that state before any printing. shape_check separately rewrites out-of-range size
' numbers in the work file.
Imports System.Math
Imports System.Windows.Forms
Public Class PBrace
    Private Const EPS As Single = 0.001
    Private Const EPP As Single = 0.0001
    Private Const Dn As Integer = 9
    Private Const Sn As Integer = 19
    Private Const Rn As Integer = 24
    Private Const MAX_RESF As Integer = 12
    Private Const DATA_BYTE_OLD As Integer = 231
    ''' <summary>
    ''' Same value that ext_def assigns to RC6Mod.datsize, the byte length of one record in the work
    ''' file.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 231
    Private Const MAX_SHAPE As Integer = 3

    '/* グローバル変数の定義 *////////////////////////////////////////////////////
    Dim DATA_TO_SNUM() As Integer = {6, 10, 4, 8} '/* データタイプに対応する鋼材指定数 */

    ''' <summary>
    ''' Upper limits for the stored size number, set by shape_check from RC6Mod.l_pat and
    ''' RC6Mod.w_pat.
    ''' </summary>
    Dim max_l As Integer
    Dim max_w As Integer

    ''' <summary>
    ''' Resets RC6Mod counters and record sizes, then sets a print area of 76 characters by 15
    ''' lines. The fields are assigned before stl_def and set_other_shape are called.
    ''' </summary>
    Public Sub ext_def()
        RC6Mod.counter = 0
        RC6Mod.current = 0
        RC6Mod.mode = 0
        RC6Mod.t_count = 0
        RC6Mod.datsize = 231
        RC6Mod.datsize_old = 231
        RC6Mod.cur_name = ""
        RC6Mod.cur_path = "" '/* 仮 */
        RC6Mod.pr_xw = 76
        RC6Mod.pr_yw = 15
        Call RC6Mod.stl_def()
        Call RC6Mod.set_other_shape()
    End Sub

    ''' <summary>
    ''' Prints one page starting at record RC6Mod.pr_data_count. It returns the 1-based record
    ''' number that the next page must begin with, or 0 once the last wanted record has been
    ''' printed. put_flg marks that the page has already been filled once. While pr_xn is not 1, the
    ''' first fill only sets the flag and printing carries on; the second fill ends the page.
    ''' </summary>
    Public Function brace_180(g As System.Drawing.Graphics) As Integer

        Dim i, n As Integer
        Dim datf(9) As Single
        Dim dati(19) As Integer
        Dim resf(24) As Single
        Dim put_flg As Integer
        Dim out_flg As Integer
        Dim title As String
        Dim page_cnt As Integer
        Dim line_cnt As Integer

        page_cnt = RC6Mod.pr_page_count '/*  印刷の時，余白があるか?     */
        n = RC6Mod.pr_data_count
        RC6Mod.cur_x = RC6Mod.origin_x
        RC6Mod.cur_y = RC6Mod.origin_y
        RC6Mod.pr_page(g, page_cnt) '/*  改頁処理                     */
        put_flg = 0
        line_cnt = 0
        ' Only the first page carries the caption and detail headers. If they leave no room, the
        ' function returns 1 so that record 1 starts on page two.
        If page_cnt = 1 Then '/*  次ページに印刷時に固有情報をだす場合  */
            RC6Mod.pr_caption_print(g) '/*  フォーマット列のタイトル印刷 */

            RC6Mod.write_detail(g, 1, "S16")
            RC6Mod.write_detail(g, 2, "S16")

            If RC6Mod.pr_query_page() = True Then '/*  次ページに印刷時に情報を続ける  */ '/*    １ページがオーバーする一個前のデータを印刷 */
                ' put_flg is still 0 at this point, so only pr_xn = 1 decides whether the page
                ' ends here.
                If RC6Mod.pr_xn = 1 Or put_flg = 1 Then
                    Return 1
                Else
                    put_flg = 1
                End If
            End If

        End If
        Dim m As Integer
        ' m is the last record to visit. It is the full count unless only selected records print,
        ' in which case it is the highest index whose onoff flag is 1. When none are selected, m
        ' stays 0 and the loop does not run.
        If RC6Mod.pr_some_data = 0 Then
            m = RC6Mod.counter
        Else
            m = 0
            For i = 1 To RC6Mod.counter '/* 指定されたデータの最後がいくつめにあるのか */
                If RC6Mod.onoff(i) = 1 Then
                    m = i
                End If
            Next
        End If

        For i = n To m

            out_flg = 1
            If RC6Mod.pr_some_data = 1 Then
                out_flg = RC6Mod.onoff(i) '/*  on/off用  */
            End If

            If out_flg = 0 Then Continue For

            ' brace_ref fills the three arrays and the title for record i.
            If brace_ref(datf, dati, resf, title, i) > 0 Then
                If page_cnt = 1 And RC6Mod.pr_query_page() = True Then
                    line_cnt = 0
                    If RC6Mod.pr_xn = 1 Or put_flg = 1 Then
                        Return i
                    Else
                        put_flg = 1
                    End If
                End If
                Call brace_181(g, datf, dati, resf, title)
                line_cnt = line_cnt + 1

                ' Worked example with pr_yn = 3, pr_xn = 1, n = 1 and counter = 10: records 1 to 3
                ' print, line_cnt reaches 3 at i = 3, and the function returns 4. The check is
                ' skipped for the final record, so a full last page still returns 0.
                If i < RC6Mod.counter And line_cnt = RC6Mod.pr_yn Then
                    line_cnt = 0
                    If RC6Mod.pr_xn = 1 Or put_flg = 1 Then
                        Return i + 1
                    Else
                        put_flg = 1
                    End If
                End If
                RC6Mod.pr_set_info(put_flg, line_cnt)
            Else
                Return 0
            End If
        Next

        Return 0
    End Function
    ''' <summary>
    ''' Draws one record inside a framed box: the member, joint and gusset data, the required
    ''' strength resf(0), and each partial fracture strength resf(1)-resf(6). Every strength is
    ''' marked " &gt; " or " &lt; " against resf(0).
    ''' </summary>
    Private Sub brace_181(g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String)

        Dim tex, tex1 As String
        Dim ft As System.Drawing.Font

        ft = New System.Drawing.Font(RC6Mod.pr_font_name, CType(RC6Mod.pr_font_size1, Single))

        Dim bufff(4) As Single

        Dim buff2(7) As Single
        Dim td, th As String

        RC6Mod.pr_scale_x = 1.0
        RC6Mod.pr_scale_y = 1.0

        RC6Mod.pr_title_print(g, title, 0)
        RC6Mod.pr_box(g, 0.0, RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 1)

        Dim buff1 As Single = 0.0

        ' dati(8) selects the section: 0 and 1 are single and double angles, and every other value
        ' is treated as a channel.
        Select Case dati(8)
            Case 0
                tex = "L-"
            Case 1
                tex = "2L-"
            Case 2
                tex = "[-"
            Case Else
                tex = "2[-"
        End Select

        ' The angle and channel tables in stl_shp start at different offsets (125 and 74), and
        ' dati(9) is a 1-based position within that table. Angles print three dimensions and
        ' channels print four.
        If (dati(8) < 2) Then
            RC6Mod.stl_shp(125 + dati(9) - 1, bufff, buff2) '/*  鋼材名と断面積のhenkann */
            tex = tex + RC6Mod.float_to_str(bufff(0), 0) + "x" + RC6Mod.float_to_str(bufff(1), 0)
            tex = tex + "x" + RC6Mod.float_to_str(bufff(2), 0)
        Else
            RC6Mod.stl_shp(74 + dati(9) - 1, bufff, buff2) '/*  鋼材名と断面積のhenkann */
            tex = tex + RC6Mod.float_to_str(bufff(0), 0) + "x" + RC6Mod.float_to_str(bufff(1), 0)
            tex = tex + "x" + RC6Mod.float_to_str(bufff(2), 0) + "x" + RC6Mod.float_to_str(bufff(3), 0)
        End If
        tex = tex + " ("
        If (dati(12) = 0) Then
            tex = tex + "400N級"
        Else
            tex = tex + "490N級"
        End If
        tex = tex + ", F = " + Format(resf(17), "####0") + ")"
        RC6Mod.pr_print1(g, ft, pp(buff1), 2.0!, "ブレース材  " + tex)
        tex = Str(dati(3)) + "-" + RC6Mod.blt_c(dati(10))
        tex = tex + " (" + RC6Mod.htb_c(dati(13))
        tex = tex + ")"
        tex = tex + Str(dati(11) + 1) + "列"
        RC6Mod.pr_print1(g, ft, pp(buff1), 2.0!, "接合部 " + tex)
        tex = "t =" + Str(dati(0))
        tex = tex + ", L1 =" + Str(dati(1)) + ", L2 =" + Str(dati(2))
        tex = tex + ", s =" + Str(dati(7))
        RC6Mod.pr_print1(g, ft, pp(buff1), 2.0!, "ガセットプレート  " + tex)
        Dim bf As Single = 24.0
        ' Skips one line to separate the header lines from the strength section.
        buff1 = buff1 + 1
        tex1 = Format(resf(0), "######0")
        ' Equality falls into the else branches below, so a strength exactly equal to the required
        ' value is printed with " < ".
        th = " > " + tex1
        td = " < " + tex1
        tex = Format(datf(0), "##0.00") + "･Ag･F = " + tex1
        tex = tex + " ( Ag = " + Format(resf(7), "######0") + " )"
        RC6Mod.pr_print1(g, ft, pp(buff1), 2.0!, "必要強度(kN)  " + tex)

        RC6Mod.pr_print1(g, ft, pp(buff1), 2.0!, ("各部の破断強度(kN) Aj･σu"))
        RC6Mod.num_out_60(resf(1), tex)

        If (resf(1) > resf(0)) Then
            tex = tex + th
        Else
            tex = tex + td
        End If
        tex = tex + " ( A1 = " + Format(resf(9), "######0") + " )"
        RC6Mod.pr_print2(g, ft, pp(buff1), 2.0!, "1.ブレース端部", bf, tex)

        RC6Mod.num_out_60(resf(2), tex)
        If (resf(2) > resf(0)) Then
            tex = tex + th
        Else
            tex = tex + td
        End If
        tex = tex + " ( A2 = " + Format(resf(10), "######0") + " )"
        RC6Mod.pr_print2(g, ft, pp(buff1), 2.0!, "2.接合部ボルト", bf, tex)

        RC6Mod.pr_print1(g, ft, pp(buff1), 2.0!, ("3.ボルトのはしあき部"))
        RC6Mod.num_out_60(resf(3), tex)
        If (resf(3) > resf(0)) Then
            tex = tex + th
        Else
            tex = tex + td
        End If
        tex = tex + " ( be =" + Str(dati(5))
        tex = tex + ", 1A3 = " + Format(resf(11), "######0") + " )"
        RC6Mod.pr_print2(g, ft, pp(buff1), 4.0!, "ブレース側", bf, tex)

        RC6Mod.num_out_60(resf(4), tex)
        If (resf(4) > resf(0)) Then
            tex = tex + th
        Else
            tex = tex + td
        End If
        tex = tex + " ( ge =" + Str(dati(6))
        tex = tex + ", 2A3 = " + Format(resf(12), "######0") + " )"
        RC6Mod.pr_print2(g, ft, pp(buff1), 4.0!, "ガセットプレート側", bf, tex)

        RC6Mod.num_out_60(resf(5), tex)
        If (resf(5) > resf(0)) Then
            tex = tex + th
        Else
            tex = tex + td
        End If
        tex = tex + " ( l1 = " + Format(resf(13), "######0")
        tex = tex + ", A4 = " + Format(resf(14), "######0") + " )"
        RC6Mod.pr_print2(g, ft, pp(buff1), 2.0!, "4.ガセットプレート", bf, tex)

        RC6Mod.num_out_60(resf(6), tex)
        If (resf(6) > resf(0)) Then
            tex = tex + th
        Else
            tex = tex + td
        End If
        tex = tex + " ( le = " + Format(resf(15), "######0")
        tex = tex + ", A5 = " + Format(resf(16), "######0") + " )"
        RC6Mod.pr_print2(g, ft, pp(buff1), 2.0!, "5.溶接部", bf, tex)
        ft.Dispose()
    End Sub

    ''' <summary>
    ''' Increments the caller's counter through ByRef and returns the new value, which serves as the
    ''' next line position.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1.0
        Return k
    End Function
    ''' <summary>
    ''' Reads record n from the work file. The record starts at byte (n - 1) * datsize + 1, with a
    ''' 1-based position as FileGet expects. title_fil positions the file and reads the title, then
    ''' 10 Singles, 20 Shorts and 25 Singles follow in sequence. The caller's arrays must hold at
    ''' least 10, 20 and 25 elements.
    ''' </summary>
    Private Function brace_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer

        Dim i As Integer
        ' Uses fixed file number 1, so no other file may be open on number 1 while this runs.
        FileOpen(1, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call RC6Mod.title_fil(title, 1, (n - 1) * RC6Mod.datsize + 1)

        For i = 0 To 9
            FileGet(1, datf(i))
        Next
        Dim buff As Short
        ' The integers are stored as 2-byte Shorts and are widened into the Integer array.
        For i = 0 To 19
            FileGet(1, buff)
            dati(i) = buff
        Next
        For i = 0 To 24
            FileGet(1, resf(i))
        Next

        FileClose(1)
        brace_ref = 1

    End Function

    ''' <summary>
    ''' Opens the work file for update and, for each record, reads the two Shorts stored 107 bytes
    ''' past the record start: a shape type code and a size number. A size above the limit for its
    ''' type is reset to 17 for types below 2, or to 12 otherwise, and written back in place.
    ''' </summary>
    Public Sub shape_check()

        Dim put_cnt As Integer
        Dim i, j As Integer
        Dim buffd, buffd2 As Short

        max_l = 14 + 3 + RC6Mod.l_pat
        max_w = 12 + RC6Mod.w_pat
        put_cnt = 0

        FileOpen(1, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For i = 1 To RC6Mod.counter
            ' Example with datsize = 231: record 3 starts at byte 463, so the pair is read at byte
            ' 570.
            j = (i - 1) * RC6Mod.datsize + 1
            j = j + 107

            FileGet(1, buffd, j)
            FileGet(1, buffd2)
            ' And binds tighter than Or, so the test reads (type < 2 and size > max_l) or (type >=
            ' 2 and size > max_w). With l_pat = 2, max_l = 19, and a type 0 record with size 21 is
            ' reset to 17.
            If buffd < 2 And buffd2 > max_l Or buffd >= 2 And buffd2 > max_w Then
                put_cnt = put_cnt + 1
                If buffd < 2 Then
                    buffd2 = 14 + 3
                Else
                    buffd2 = 12
                End If
                FilePut(1, buffd, j)
                FilePut(1, buffd2)
            End If
        Next

        FileClose(1)
    End Sub

    ''' <summary>
    ''' Prints every page to the PDF by passing Nothing as the graphics object. It feeds each return
    ''' value of brace_180 back in as the next start record, and stops when that value is 0.
    ''' </summary>
    Public Sub brace_pdf()
        RC6Mod.pr_page_count = 1
        RC6Mod.pr_data_count = 1
        Do While True
            RC6Mod.pr_data_count = brace_180(Nothing)
            If RC6Mod.pr_data_count = 0 Then
                RC6Mod.pr_page_count = 0
                Exit Do
            End If
            RC6Mod.pr_page_count = RC6Mod.pr_page_count + 1
            RC6Mod.pr_global_page = RC6Mod.pr_global_page + 1 '/* 全体のページカウント用  */

            ' A new PDF page is added only after brace_180 reports that more records remain, so no
            ' blank trailing page is created.
            RC6Mod._c1pdf.NewPage()

        Loop
    End Sub

End Class
