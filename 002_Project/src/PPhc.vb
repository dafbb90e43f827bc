''' <summary>
''' Reads fixed-size binary records of pile section data and check results from the work file and
''' prints each one as a text block with a stress check table and an N–M diagram, either to a
''' Graphics page or, with Nothing, to the PDF document. phc_pdf calls phc_180 repeatedly; phc_180
''' picks which records go on the page, phc_ref reads each one, and phc_181 lays it out. phc_181
''' relies on phc_dsp to fill m_dsp and on phc_draw to derive the diagram values passed to
''' phc_pr_graph. The restart point between pages travels through pr_data_count, which is the return
''' value of phc_180. ext_def must have set datsize before any record is read.
''' </summary>
Public Class PPhc
    ''' <summary>
    ''' Number of Single values read per record. Because it is used as an upper bound, arrays sized
    ''' with it hold Dn + 1 = 11 values.
    ''' </summary>
    Const Dn As Integer = 10       'データファイル1点あたりのデータ数　単精度
    Const Rn As Integer = 6        '結果項目数
    Const MAX_RESF As Integer = 8  '結果の個々の数
    Const DATA_BYTE_OLD As Integer = 95  'データファイル1点あたりのバイト数　旧
    Const DATA_BYTE As Integer = 125 '' データファイル1点あたりのバイト数
    '結果文字列
    Dim stress() As Integer = {4, 8, 10, 12, 14, 16}
    ''' <summary>
    ''' Indexed by the type code dati(0), as is the stress table above. The code must therefore lie
    ''' in 0..5.
    ''' </summary>
    Dim grade() As String = {"A", "B", "C", "D", "E", "F"}
    ''' <summary>
    ''' Holds nine display strings shared between phc_dsp, which fills them, and phc_181, which
    ''' reads them. Each group of three is value, comparison sign, limit.
    ''' </summary>
    Dim m_dsp(MAX_RESF) As String

    ''' <summary>
    ''' Resets the shared record and file counters and sets the record sizes and report layout.
    ''' phc_ref's record offsets depend on datsize, so this must run first.
    ''' </summary>
    Sub ext_def()
        counter = 0
        current = 0
        mode = 0
        t_count = 0  'ファイル数

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""  'カレントパス
        pr_xw = 92    '通常レポートの桁数
        pr_yw = 10    '１行の高さ(mm)
    End Sub
    Function phc_180(ByVal g As Graphics) As Integer
        Dim i, j As Integer
        Dim datf(Dn) As Single
        Dim dati() As Integer = New Integer(1) {}
        Dim ni As Integer
        Dim onf As Integer
        Dim numx As Integer
        Dim resf(Rn) As Single
        Dim cmt As String
        Dim y_cou, y_ke1 As Integer

        ' On the first page, pr_page_count is 1 and the caption and detail headers are printed.
        ' pr_data_count is the record index to resume from.
        numx = pr_page_count  '(1 or 0)
        ni = pr_data_count
        cur_x = origin_x : cur_y = origin_y
        Call pr_page(g, numx)
        '' ########改頁判定用の空プリントデータ送信
        y_cou = 0 : y_ke1 = 0
        If numx = 1 Then
            Call pr_caption_print(g)
            Call write_detail(g, 1, "R05")
            Call write_detail(g, 2, "R05")

            ' y_cou records that one area has already been filled. With pr_xn = 1 the first
            ' overflow ends the page; otherwise the second one does.
            If pr_query_page() Then          '' 改頁判定用　########
                If pr_xn = 1 Or y_cou = 1 Then
                    Return (1)             ''########
                Else
                    y_cou = 1
                End If

            End If
        End If
        '' ########
        Dim k_end As Integer
        ' When only selected records are printed, the loop stops at the last selected index, so
        ' trailing unselected records do not delay the final return of 0.
        If pr_some_data = 0 Then
            k_end = counter
        Else
            k_end = 0
            For j = 1 To counter
                If onoff(j) = 1 Then
                    k_end = j
                End If
            Next
        End If
        ' Unselected records are skipped and do not use a row.
        For i = ni To k_end
            onf = 1
            If pr_some_data = 1 Then
                onf = onoff(i)
            End If
            If onf Then
                If phc_ref(datf, dati, resf, cmt, i) > 0 Then   '' データの拾い読み
                    If numx = 1 And pr_query_page() Then        '' 改頁判定用　########
                        y_ke1 = 0
                        If pr_xn = 1 Or y_cou = 1 Then
                            Return (i)            ''########
                        Else
                            y_cou = 1
                        End If

                    End If
                    phc_181(g, datf, dati, resf, cmt)         '' プリント処理　##########

                    '' ########改頁判定処理
                    y_ke1 = y_ke1 + 1
                    ' After pr_yn records the area is full and i + 1 is returned as the next
                    ' start, unless the last record has just been printed.
                    If i < counter And y_ke1 = pr_yn Then
                        y_ke1 = 0
                        If pr_xn = 1 Or y_cou = 1 Then
                            Return (i + 1)          ''######## 改頁正常終了　ページ内容が書けた時
                        Else
                            y_cou = 1
                        End If
                    End If
                    ' Passes the current area and row counters on after each printed record.
                    pr_set_info(y_cou, y_ke1)
                Else
                    Return (0)
                End If
            End If
        Next
        ' Returning 0 means every record is done, and phc_pdf then stops.
        Return (0)
    End Function
    ''' <summary>
    ''' Prints one record in a box: the type, the section and load values from datf, then the three
    ''' check lines built by phc_dsp, then the diagram.
    ''' </summary>
    Private Sub phc_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String)
        Dim kome, cmt As String
        Dim datk(9) As String
        Dim dspk(11) As String
        Dim dsp_flg(8) As Integer
        Dim ii As Integer
        Dim fnt As Font

        fnt = New Font(pr_font_name, pr_font_size1)
        pr_scale_x = 1 : pr_scale_y = 1

        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        ' Only datf(0..9) are formatted; datf(3) and datf(10) are not printed.
        For ii = 0 To 9
            datk(ii) = float_to_str(datf(ii), 0)
        Next
        kome = "種別  " & grade(dati(0)) & "種  ( Fc = " & Trim(datk(0))
        kome = kome & ", σe = " & Trim(datk(1)) & " )"
        Call pr_print1(g, fnt, 1, 2, kome)
        kome = "杭径  " & Trim(datk(2)) & "  ( Ae = " & Trim(datk(4))
        kome = kome & ", Ie = " & Trim(datk(5)) & " x 1000 )"
        Call pr_print1(g, fnt, 2, 2, kome)
        kome = "応力  Nmax = " & Trim(datk(6)) & ", Nmin = " & Trim(datk(7))
        kome = kome & ", ME = " & Trim(datk(8)) & ", QD = " & Trim(datk(9))
        Call pr_print1(g, fnt, 3, 2, kome)
        ' m_dsp slots 0–2 hold compression, 3–5 hold tension and 6–8 hold shear, which matches the
        ' three cmt lines below.
        Call phc_dsp(resf, dsp_flg, 8)
        For ii = 0 To 8
            dspk(ii) = m_dsp(ii)
        Next
        cmt = "圧縮側  N/Ae + σe + M･y/Ie =" & dspk(0) & " " & dspk(1)
        cmt = cmt & " fc =" & dspk(2)
        Call pr_print1(g, fnt, 5, 2, cmt)
        cmt = "引張側  N/Ae + σe - M･y/Ie =" & dspk(3) & " " & dspk(4)
        cmt = cmt & " fb =" & dspk(5)
        Call pr_print1(g, fnt, 6, 2, cmt)
        cmt = "せん断  τmax =  " & Trim(dspk(6)) & " " & dspk(7) & " " & Trim(dspk(8))
        Call pr_print1(g, fnt, 7, 2, cmt)
        Call phc_draw(g, datf, dati, 1)
        fnt.Dispose()
    End Sub
    ''' <summary>
    ''' Derives the axial limits and two moment values for the diagram from Fc (datf(0)), σe
    ''' (datf(1)), diameter (datf(2)), Ae (datf(4)) and Ie (datf(5)). It draws only when flag is
    ''' nonzero.
    ''' </summary>
    Public Sub phc_draw(ByRef g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, Optional ByVal flag As Integer = 0)  ''グラフ作成
        Dim d, L, B, xc, ak, xmin, xmax, m0, [ME], sgc As Single
        Dim i As Integer
        Dim X1, Y1 As Single

        If flag = 0 Then
            X1 = 80
            Y1 = 150
        Else
            X1 = 64 * chrx
            Y1 = 7.5 * line_h
        End If

        ' Stops if any of datf(0), datf(2), datf(3) or datf(4) is near zero. A zero σe is allowed
        ' because it falls back to the type table.
        For i = 0 To 4
            If i <> 1 And datf(i) < 0.001 Then
                Exit Sub
            End If
        Next
        If datf(1) < 0.001 Then
            sgc = stress(dati(0))
        Else
            sgc = datf(1)
        End If
        ' L is Fc / 2, capped at 45, and B is σe / 2, capped at 5. Example: Fc = 80 and type 1
        ' with no σe gives sgc = 8, L = 40 and B = 4.
        d = 0.1 * datf(2)
        L = datf(0) / 2
        If L > 45 Then
            L = 45
        End If
        B = sgc / 2
        If B > 5 Then
            B = 5
        End If
        ' Continuing the example with Ae = 100: xmax = 0.1·12·100 = 120 and xmin = 0.1·32·100 =
        ' 320, so m0 = 1000·(320 − 120)/2 = 100000.
        xmax = 0.1 * (B + sgc) * datf(4)
        xmin = 0.1 * (L - sgc) * datf(4)
        xc = 1000000 * datf(5) / (d / 2)
        m0 = 1000 * (xmin - xmax) / 2
        [ME] = (1 / 1000000) * xc * (B + sgc + m0 / datf(4) / 100)
        ak = (1 / 1000000) * xc * (B + sgc)
        ' The arguments map crosswise: xmax becomes the graph's nmin (tension end), xmin becomes
        ' nmax (compression end), [ME] becomes mmax and ak becomes m0.
        If flag <> 0 Then
            Call phc_pr_graph(g, xmax, xmin, [ME], ak, datf(6), datf(7), Math.Abs(datf(8)), X1, Y1)
        End If

    End Sub
    ''' <summary>
    ''' Draws the diagram: an N axis of width w from −nmin at x0 to nmax at x0 + w, a triangle
    ''' peaking at mmax, an M tick at m0, and a box for the design loads.
    ''' </summary>
    Sub phc_pr_graph(ByRef g As Graphics, ByVal nmin As Single, ByVal nmax As Single, ByVal mmax As Single, ByVal m0 As Single, _
                  ByVal nd1 As Single, ByVal nd2 As Single, ByVal md As Single, ByVal x0 As Single, ByVal y0 As Single)  ''グラフ作成
        Dim style As Integer = 0
        Dim width As Integer = 2
        Dim fnt As Font
        Dim he As Single
        fnt = New Font(pr_font_name, pr_font_size2)
        Try
        Dim str As String
        Dim w As Single = 20 * chrx
        ' The N = 0 point splits w in proportion. With nmin = 120 and nmax = 320 it sits at x0 +
        ' w·120/440.
        Dim xmin As Single = x0 + w * (nmin / (nmax + nmin))
        Dim xplus As Single = x0 + w
        Dim zp0 As Single = y0 - w / 2
        Dim cen, ym, Dl As Single

        ' A PDF page has no Graphics: its text height is 1.05 times the font size, as pdf_init takes it.
        If g Is Nothing Then
            he = CType(1.05 * pr_font_size2, Single)
        Else
            he = fnt.GetHeight(g)
        End If
        cen = he / 2
        'line5
        Call pr_line(g, x0 - 0.25 * w, y0, x0 + 1.25 * w, y0, 0, 1)
        'line1
        Call pr_line(g, xmin, y0 - 0.7 * w, xmin, y0, 0, 1)
        'line2
        Call pr_line(g, x0, y0, x0 + 0.5 * w, zp0, 0, 1)
        'line3
        Call pr_line(g, xplus, y0, x0 + 0.5 * w, zp0, 0, 1)
        'line6
        Call pr_line(g, xmin - 0.5 * cen, zp0, xmin + 0.5 * cen, zp0, 0, 1)
        'text M(kN.m)
        Call pr_print0(g, fnt, xmin + 0.5 * cen, y0 - 0.7 * w, "M(kN.m)")
        'text N(kN)
        Call pr_print0(g, fnt, x0 + 1.25 * w - 5 * cen, y0 - chry, "N(kN)")


        'コンクリートMIN
        str = float_to_int_to_str(-nmin)
        Call pr_print0(g, fnt, x0 - 2 * cen, y0 + 0.5 * cen, str)
        'コンクリートMAX
        str = float_to_int_to_str(nmax)
        Call pr_print0(g, fnt, xplus - 2 * cen, y0 + 0.5 * cen, str)
        'minMmax
        str = float_to_int_to_str(mmax)
        Call pr_print0(g, fnt, xmin - (str.Length + 1.5) * cen, zp0 - 0.5 * he, str)
        'minMo
        Dl = y0 - (w / 2) * (m0 / mmax)
        Call pr_line(g, xmin - 0.5 * cen, Dl, xmin + 0.5 * cen, Dl, 0, 1)
        str = float_to_int_to_str(m0)
        Call pr_print0(g, fnt, xmin - (str.Length + 1.5) * cen, Dl - 0.5 * he, str)
        Call pr_print0(g, fnt, xmin, y0 + 0.5 * cen, "0")
        ' Each Exit Sub inside the Try still passes through Finally, so the font is always
        ' released.
        If Math.Abs(nd1) < 0.001 And Math.Abs(nd2) < 0.001 And md < 0.001 Then
            Exit Sub
        End If
        ' The load box is skipped when md would reach more than twice the mmax height.
        ym = (w / 2) * (md / mmax)
        If ym > w Then
            Exit Sub
        End If
        ym = y0 - ym
        Dim k1, k2 As Single
        ' A positive load is scaled from N = 0 toward xplus against nmax. Otherwise, (x0 − xmin)
        ' and a negative nd1 multiply to a positive offset, which is then subtracted to the left
        ' of N = 0.
        If nd1 > 0.001 Then
            k1 = (xplus - xmin) * (nd1 / nmax)
            If k1 > (xplus - xmin) + w / 2 Then
                Exit Sub
            End If
            k1 = xmin + k1
        Else
            k1 = (x0 - xmin) * (nd1 / nmin)
            If k1 > (xmin - x0) + w / 2 Then
                Exit Sub
            End If
            k1 = xmin - k1
        End If
        If nd2 > 0.001 Then
            k2 = (xplus - xmin) * (nd2 / nmax)
            If k2 > (xplus - xmin) + w / 2 Then
                Exit Sub
            End If
            k2 = xmin + k2
        Else
            k2 = (x0 - xmin) * (nd2 / nmin)
            If k2 > (xmin - x0) + w / 2 Then
                Exit Sub
            End If
            k2 = xmin - k2
        End If

        'full
        Call pr_line(g, k1, ym, k2, ym, width, 1)
        Call pr_line(g, k1, ym, k1, y0, width, 1)
        Call pr_line(g, k2, ym, k2, y0, width, 1)
        Finally
            fnt.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Formats |Nd|, |M| and |Q| from resf(2..4) against their limits: resf(0), resf(1), and
    ''' resf(6) for shear. Example: resf(2) = 12 and resf(0) = 15 give value, "&lt;", limit.
    ''' </summary>
    Private Sub phc_dsp(ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim i As Integer
        Dim alpha As Single
        Dim cmt As String
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next
        ' When all three loads are near zero, the slots stay empty and the flags stay 0.
        If Math.Abs(resf(2)) + Math.Abs(resf(3)) + Math.Abs(resf(4)) < 0.01 Then  ' Nd, M, Q
            Exit Sub
        End If
        For i = 0 To 2
            Call num_out_41(Math.Abs(resf(2 + i)), cmt)
            m_dsp(3 * i) = cmt
            If i <= 1 Then
                alpha = resf(i)
            Else
                alpha = resf(6)
            End If
            Call num_out_41(alpha, cmt)
            m_dsp(2 + 3 * i) = cmt
            ' A value equal to its limit shows ">" and sets the flag.
            If Math.Abs(resf(2 + i)) < alpha Then
                m_dsp(1 + 3 * i) = "<"
            Else
                m_dsp(1 + 3 * i) = ">"
                dsp_flag(3 * i) = 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads record n from FilWrk as file number 1: the title, then 11 Singles into datf, 7 Singles
    ''' into resf and one Int16 type code into dati(0). The arrays must hold at least that many
    ''' elements.
    ''' </summary>
    Function phc_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer
        Dim pointer As Integer
        Dim i As Integer

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        ' Records are datsize bytes long, and file positions start at 1, so record 3 begins at 1 +
        ' 2·125 = 251.
        pointer = 1 + (n - 1) * datsize : Call title_fil(title, 1, pointer)
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next
        For i = 0 To 6
            FileGet(1, resf(i))
        Next
        Dim dat As Int16
        FileGet(1, dat)
        dati(0) = dat
        FileClose(1)
        phc_ref = 1
    End Function
    ''' <summary>
    ''' Produces the PDF report by calling phc_180 with no Graphics until it returns 0. Between
    ''' pages, it counts the page and opens a new PDF page.
    ''' </summary>
    Sub phc_pdf()
        pr_page_count = 1 : pr_data_count = 1
        Do While (1)
            pr_data_count = phc_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0 : Exit Do
            End If
            pr_page_count = pr_page_count + 1 : pr_global_page = pr_global_page + 1
            _c1pdf.NewPage()
        Loop

    End Sub
End Class
