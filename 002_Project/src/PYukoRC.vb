''' <summary>
''' Prints stored beam records that describe a hole through the beam and its reinforcement, as fixed
''' boxes of text lines for print or PDF output. PYukoRC handles one record layout, and PYukoSRC
''' handles a larger layout that adds steel-section lines. In each class, ext_def loads the shared
''' bar tables in RC6Mod and sets the record size that beam_ref seeks by, so it must run before
''' printing. beam_pdf calls beam_180 once per page. Each call reads records through beam_ref, draws
''' them with beam_181, and returns the record number that starts the next page, or 0 when all
''' records are done.
''' </summary>
Public Class PYukoRC
    ''' <summary>
    ''' Upper index of the Single block of a record, so 20 values (0 to 19) are read.
    ''' </summary>
    Private Const Dn As Integer = 19
    ''' <summary>
    ''' Upper index of the Short block, so 25 values are read and widened into dati.
    ''' </summary>
    Private Const Sn As Integer = 24
    ''' <summary>
    ''' Upper index of the Double block, so 30 results are read into resf.
    ''' </summary>
    Private Const Rn As Integer = 29
    ''' <summary>
    ''' Byte stride between records in the work file. beam_ref multiplies it by (n - 1) to find
    ''' record n.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 443

    Public Sub New()
    End Sub


    ''' <summary>
    ''' Fills the RC6Mod lookup tables and resets shared counters. bar_d_c(k) and bar_at(k) are
    ''' parallel arrays over the same 11 bar sizes, and dati values are used as indexes into
    ''' bar_d_c. Setting datsize here ties record offsets to this class's layout, so printing before
    ''' ext_def would seek with whatever size was set last.
    ''' </summary>
    Public Sub ext_def()
        RC6Mod.bar_m_c(0) = "SD295"
        RC6Mod.bar_m_c(1) = "SD345"
        RC6Mod.bar_m_c(2) = "SD390"

        RC6Mod.bar_d_c(0) = "D10"
        RC6Mod.bar_d_c(1) = "D13"
        RC6Mod.bar_d_c(2) = "D16"
        RC6Mod.bar_d_c(3) = "D19"
        RC6Mod.bar_d_c(4) = "D22"
        RC6Mod.bar_d_c(5) = "D25"
        RC6Mod.bar_d_c(6) = "D29"
        RC6Mod.bar_d_c(7) = "D32"
        RC6Mod.bar_d_c(8) = "D35"
        RC6Mod.bar_d_c(9) = "D38"
        RC6Mod.bar_d_c(10) = "D41"

        RC6Mod.bar_at(0) = 0.71
        RC6Mod.bar_at(1) = 1.27
        RC6Mod.bar_at(2) = 1.99
        RC6Mod.bar_at(3) = 2.87
        RC6Mod.bar_at(4) = 3.87
        RC6Mod.bar_at(5) = 5.07
        RC6Mod.bar_at(6) = 6.42
        RC6Mod.bar_at(7) = 7.94
        RC6Mod.bar_at(8) = 9.57
        RC6Mod.bar_at(9) = 11.4
        RC6Mod.bar_at(10) = 13.4

        RC6Mod.con_use = 21
        RC6Mod.con_g = 24.0
        RC6Mod.con_mat = 0

        ' Clears record count, cursor and mode, so any previously loaded data is treated as
        ' absent.
        RC6Mod.counter = 0
        RC6Mod.current = 0
        RC6Mod.mode = 0
        RC6Mod.t_count = 0
        RC6Mod.datsize = DATA_BYTE
        RC6Mod.cur_name = ""
        RC6Mod.cur_path = ""
        ' Box size in character columns and text rows, used by beam_181: 82 columns wide and 14
        ' rows, giving a frame 13 line heights tall.
        RC6Mod.pr_xw = 82
        RC6Mod.pr_yw = 14

    End Sub

    ''' <summary>
    ''' Draws one page and returns where the next page should begin. It starts at record
    ''' RC6Mod.pr_data_count, prints the caption block only when pr_page_count is 1, and returns the
    ''' next start record (or 1 if the caption block itself fills the page), or 0 when the last
    ''' record is drawn.
    ''' </summary>
    Public Function beam_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim i1 As Integer
        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer
        Dim sw As Integer
        Dim kei_mat() As Integer
        Dim mark_on As Integer
        Dim resf(Rn) As Double

        ReDim kei_mat(10)

        ' A page counter of 1 marks the first page. beam_pdf increases it afterwards, so the
        ' caption and detail blocks print once.
        mark_on = RC6Mod.pr_page_count
        i1 = RC6Mod.pr_data_count
        RC6Mod.cur_x = RC6Mod.origin_x
        RC6Mod.cur_y = RC6Mod.origin_y

        RC6Mod.pr_page(g, mark_on)

        Dim title As String
        Dim page As Integer = 0
        Dim yn As Integer = 0

        ' When detail 3 is on, every record is scanned first to register each bar size it uses:
        ' main bars, and the vertical, diagonal and slab bars only when their flags are set.
        If (RC6Mod.pr_detail3 > 0) Then
            RC6Mod.init_bar_list()
            For n As Integer = 1 To RC6Mod.counter
                If beam_ref(datf, dati, resf, kei_mat, title, n) > 0 Then
                    RC6Mod.set_bar_list(0, dati(0), kei_mat)
                    If dati(9) = 1 Then
                        RC6Mod.set_bar_list(0, dati(11), kei_mat)
                    End If
                    If dati(12) = 1 Then
                        RC6Mod.set_bar_list(0, dati(14), kei_mat)
                    End If
                    If dati(17) = 1 And dati(5) > 0 Then
                        RC6Mod.set_bar_list(0, dati(6), kei_mat)
                    End If
                End If
            Next
        End If

        ' A page-overflow check after the caption block works as a two-step flag. With pr_xn other
        ' than 1, the first overflow only sets page to 1; a second overflow, or any overflow when
        ' pr_xn is 1, ends the page.
        If mark_on = 1 Then
            RC6Mod.pr_caption_print(g)
            RC6Mod.write_detail(g, 1, "P11")
            RC6Mod.write_detail(g, 2, "P11")
            RC6Mod.write_detail(g, 3, "P11")
            If (RC6Mod.pr_query_page() = True) Then
                If (RC6Mod.pr_xn = 1 Or page = 1) Then
                    Return (1)
                Else
                    page = 1
                End If
            End If
        End If

        Dim num_max As Integer
        ' The last record to print is either counter, or the highest n whose onoff flag is 1.
        ' Example: counter 5 with onoff = 1,0,1,0,0 gives num_max 3, and record 2 is skipped in
        ' the loop.
        If RC6Mod.pr_some_data = 0 Then
            num_max = RC6Mod.counter
        Else
            num_max = 0
            For n As Integer = 1 To RC6Mod.counter
                If RC6Mod.onoff(n) = 1 Then
                    num_max = n
                End If
            Next
        End If

        For n As Integer = i1 To num_max
            sw = 1
            If RC6Mod.pr_some_data = 1 Then
                sw = RC6Mod.onoff(n)
            End If
            If sw <> 0 Then
                If (beam_ref(datf, dati, resf, kei_mat, title, n) > 0) Then
                    ' VB's And does not short-circuit, so pr_query_page is evaluated for every
                    ' record, even when mark_on is not 1.
                    If (mark_on = 1 And RC6Mod.pr_query_page() = True) Then
                        yn = 0
                        If (RC6Mod.pr_xn = 1 Or page = 1) Then
                            Return (n)
                        Else
                            page = 1
                        End If
                    End If
                    ' yn counts records drawn on the current page or half. Example with pr_yn 4,
                    ' pr_xn 1, counter 10 and a start at 1: after record 4, yn reaches 4 and n <
                    ' 10, so 5 is returned as the next start.
                    beam_181(g, datf, dati, resf, kei_mat, title)
                    yn = yn + 1
                    If (n < RC6Mod.counter And yn = RC6Mod.pr_yn) Then
                        yn = 0
                        If (RC6Mod.pr_xn = 1 Or page = 1) Then
                            Return (n + 1)
                        Else
                            page = 1
                        End If
                    End If
                    ' Stores the page flag and row count so the RC6Mod layout routines know where
                    ' the next box goes.
                    RC6Mod.pr_set_info(page, yn)
                Else
                    Return (0)
                End If
            End If
        Next n
        Return (0)
    End Function

    ''' <summary>
    ''' Writes one record as a titled frame with up to 12 numbered text rows. Row 8 appears only
    ''' when dati(17) is 1, and row 9 is left blank. datf holds input sizes, dati holds flags and
    ''' indexes into bar_d_c, and resf holds computed results.
    ''' </summary>
    Private Sub beam_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal kei_mat() As Integer, ByVal title As String)
        Dim str As String
        Dim myFont As New System.Drawing.Font(RC6Mod.pr_font_name, CType(RC6Mod.pr_font_size1, Single))

        ' Resets drawing scale before each box so earlier scaling does not carry over.
        RC6Mod.pr_scale_x = 1.0
        RC6Mod.pr_scale_y = 1.0

        RC6Mod.pr_title_print(g, title, 0)

        RC6Mod.pr_box(g, 0, RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 1)

        str = "梁の断面 B = " & Format(datf(0), "#####0")
        str = str & ", D = " & Format(datf(1), "#####0")
        ' Effective depth is D minus datf(5). Example: D 700 and datf(5) 60 print d = 640.
        str = str & ", d = " & Format(datf(1) - datf(5), "#####0")
        str = str & ", コンクリート強度 Fc" & Format(datf(10), "#####0")
        RC6Mod.pr_print1(g, myFont, 1, 2, str)

        str = "梁の配筋 主筋径 " & RC6Mod.bar_d_c(dati(0))
        ' The material grade label is looked up through kei_mat, using the bar-size index as the
        ' subscript, and shown only when dati(17) is 1.
        If dati(17) = 1 Then
            str = str & "(" & RC6Mod.bar_m_c(kei_mat(dati(0))) & ")"
        End If
        str = str & ", 本数 " & dati(1) & "(左端上) "
        str = str & dati(2) & "(左端下) "
        str = str & dati(3) & "(右端上) "
        str = str & dati(4) & "(右端下)"
        RC6Mod.pr_print1(g, myFont, 2, 2, str)

        str = "孔の直径 " & Format(datf(2), "#####0")
        str = str & ", 孔周囲の補強筋の有効範囲 c = " & Format(resf(9), "#####0")
        RC6Mod.pr_print1(g, myFont, 3, 2, str)


        str = "縦方向の補強筋 "
        If dati(9) = 1 Then
            str = str & dati(10) & "-" & RC6Mod.bar_d_c(dati(11))

            str = str & " ( ps = " & Format(resf(11), "0.0000")
            ' resf(Sn) reads result 24, because Sn is 24 in this class.
            str = str & ", σy = " & Format(resf(Sn), "####0") & "N/mm2 )"
        Else
            str = str & "なし"
        End If
        RC6Mod.pr_print1(g, myFont, 4, 2, str)

        str = "斜め45度方向の補強筋 "
        If dati(12) = 1 Then
            str = str & dati(13) & "-" & RC6Mod.bar_d_c(dati(14))
            str = str & " ( ps = " & Format(resf(14), "0.0000")
            str = str & ", σy = " & Format(resf(25), "####0") & "N/mm2 )"
        Else
            str = str & "なし"
        End If
        RC6Mod.pr_print1(g, myFont, 5, 2, str)

        str = "ワイヤメッシュ筋 "
        ' dati(16) picks the mesh description: 0 prints 6φ with spacing, 2 prints an explicit area
        ' and spacing, and any other value prints D6 with spacing.
        If dati(15) = 1 Then
            If dati(16) <> 2 Then
                If dati(16) = 0 Then
                    str = str & "6φ"
                Else
                    str = str & "D6"
                End If
                str = str & "@" & Format(datf(8), "####0")
            Else
                str = str & "断面積 " & Format(datf(7), "####0") & "mm2"
                str = str & ", 間隔 @" & Format(datf(8), "####0")
            End If
            str = str & " ( ps = " & Format(resf(17), "0.0000")
            str = str & ", σy = " & Format(datf(9), "####0") & "N/mm2 )"
        Else
            str = str & "なし"
        End If
        RC6Mod.pr_print1(g, myFont, 6, 2, str)

        str = "梁の有効長さ " & Format(datf(3), "##0.00") & "m"
        str = str & ", 梁の長期せん断力 " & Format(datf(4), "#####0") & "kN"
        RC6Mod.pr_print1(g, myFont, 7, 2, str)

        If dati(17) = 1 Then
            str = "梁のMyに考慮するスラブ筋 "
            If dati(5) > 0 Then
                str = str & dati(5) & "-" & RC6Mod.bar_d_c(dati(6))
                str = str & "(" & RC6Mod.bar_m_c(kei_mat(dati(6))) & ")"
            Else
                str = str & "なし"
            End If
            str = str & ", 梁のMyの割増率 " & Format(datf(6), "#0.00")
            RC6Mod.pr_print1(g, myFont, 8, 2, str)
        End If

        ' With dati(17) = 1, the shear is labelled as the value at yielding of both ends, and the
        ' sum of resf(4) and resf(5) is shown. Otherwise resf(6) is labelled as a directly entered
        ' value.
        If dati(17) = 1 Then
            str = "両端降伏時の設計せん断力 Q = " & Format(resf(6), "######0") & "kN"
            str = str & " ( ΣMy = " & Format(resf(4) + resf(5), "######0") & "kN･m )"
        Else
            str = "直接入力による設計せん断力 Q = " & Format(resf(6), "######0") & "kN"
        End If
        RC6Mod.pr_print1(g, myFont, 10, 2, str)

        str = "終局せん断強度 Qsuo = " & Format(resf(21), "######0") & "kN"
        str = str & " ( pt = " & Format(resf(7), "0.0000")
        str = str & ", M/Qd = " & Format(resf(8), "0.00") & " )"
        RC6Mod.pr_print1(g, myFont, 11, 2, str)

        ' resf(22) is printed as the ratio of resf(21) to resf(6). It is read from the record, not
        ' computed here.
        str = "→ 安全率 Qsuo / Q = " & Format(resf(22), "#0.00")
        RC6Mod.pr_print1(g, myFont, 12, 2, str)
        myFont.Dispose()

    End Sub

    ''' <summary>
    ''' Loads record n from the binary work file RC6Mod.FilWrk into the caller's arrays. title_fil
    ''' is given position (n - 1) * datsize + 1, so record 3 starts at byte 887 with 443-byte
    ''' records. Reading continues from where title_fil leaves the file: 20 Singles, 25 Shorts, 30
    ''' Doubles, then 11 Shorts into kei_mat, 392 bytes in all. File number 1 must be free, since it
    ''' is opened and closed here.
    ''' </summary>
    Public Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, _
                        ByRef resf() As Double, ByVal kei_mat() As Integer, _
                        ByRef title As String, ByVal n As Integer) As Integer
        Dim i2 As Integer
        Dim j As Short

        FileOpen(1, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read)
        RC6Mod.title_fil(title, 1, (n - 1) * RC6Mod.datsize + 1)
        For i2 = 0 To Dn
            FileGet(1, datf(i2))
        Next

        For i2 = 0 To Sn
            ' Values are stored as 2-byte Shorts and copied through j into Integer slots.
            FileGet(1, j)
            dati(i2) = j
        Next

        For i2 = 0 To Rn
            FileGet(1, resf(i2))
        Next
        For i2 = 0 To 10
            FileGet(1, j)
            kei_mat(i2) = j
        Next
        FileClose(1)
        beam_ref = 1
    End Function

    ''' <summary>
    ''' Runs beam_180 page after page for PDF output, passing Nothing as the Graphics. Each nonzero
    ''' return becomes the next start record, and a new PDF page is added. A return of 0 sets
    ''' pr_page_count to 0 and stops.
    ''' </summary>
    Public Sub beam_pdf()
        RC6Mod.pr_page_count = 1
        RC6Mod.pr_data_count = 1
        Do
            RC6Mod.pr_data_count = beam_180(Nothing)
            If RC6Mod.pr_data_count <> 0 Then
                RC6Mod.pr_page_count = RC6Mod.pr_page_count + 1
                RC6Mod.pr_global_page = RC6Mod.pr_global_page + 1

                RC6Mod._c1pdf.NewPage()
            Else
                RC6Mod.pr_page_count = 0
                Exit Do
            End If
        Loop
    End Sub
End Class


''' <summary>
''' Same printing flow as PYukoRC for a larger record that also carries steel-section data. The box
''' is 94 by 16, and the lines report split shear between the RC and steel parts.
''' </summary>
Public Class PYukoSRC
    ''' <summary>
    ''' Record layout here: 30 Singles, 30 Shorts, 40 Doubles and 11 Shorts, that is 522 bytes of
    ''' values inside a 573-byte record stride.
    ''' </summary>
    Private Const Dn As Integer = 29
    Private Const Sn As Integer = 29
    Private Const Rn As Integer = 39
    Private Const DATA_BYTE As Integer = 573

    Public Sub New()
    End Sub


    Public Sub ext_def()

        RC6Mod.bar_m_c(0) = "SD295"
        RC6Mod.bar_m_c(1) = "SD345"
        RC6Mod.bar_m_c(2) = "SD390"

        RC6Mod.bar_d_c(0) = "D10"
        RC6Mod.bar_d_c(1) = "D13"
        RC6Mod.bar_d_c(2) = "D16"
        RC6Mod.bar_d_c(3) = "D19"
        RC6Mod.bar_d_c(4) = "D22"
        RC6Mod.bar_d_c(5) = "D25"
        RC6Mod.bar_d_c(6) = "D29"
        RC6Mod.bar_d_c(7) = "D32"
        RC6Mod.bar_d_c(8) = "D35"
        RC6Mod.bar_d_c(9) = "D38"
        RC6Mod.bar_d_c(10) = "D41"

        RC6Mod.bar_at(0) = 0.71
        RC6Mod.bar_at(1) = 1.27
        RC6Mod.bar_at(2) = 1.99
        RC6Mod.bar_at(3) = 2.87
        RC6Mod.bar_at(4) = 3.87
        RC6Mod.bar_at(5) = 5.07
        RC6Mod.bar_at(6) = 6.42
        RC6Mod.bar_at(7) = 7.94
        RC6Mod.bar_at(8) = 9.57
        RC6Mod.bar_at(9) = 11.4
        RC6Mod.bar_at(10) = 13.4

        RC6Mod.con_use = 21
        RC6Mod.con_g = 24.0
        RC6Mod.con_mat = 0

        RC6Mod.counter = 0
        RC6Mod.current = 0
        RC6Mod.mode = 0
        RC6Mod.t_count = 0
        RC6Mod.datsize = DATA_BYTE
        RC6Mod.cur_name = ""
        RC6Mod.cur_path = ""
        ' Wider and taller box than PYukoRC, giving 15 text rows inside the frame.
        RC6Mod.pr_xw = 94
        RC6Mod.pr_yw = 16

    End Sub

    ''' <summary>
    ''' Same paging logic as PYukoRC.beam_180, except that the detail blocks are written with the
    ''' "P12" key.
    ''' </summary>
    Public Function beam_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim i1 As Integer
        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer
        Dim sw As Integer
        Dim kei_mat() As Integer
        Dim mark_on As Integer
        Dim resf(Rn) As Double

        ReDim kei_mat(10)

        mark_on = RC6Mod.pr_page_count
        i1 = RC6Mod.pr_data_count
        RC6Mod.cur_x = RC6Mod.origin_x
        RC6Mod.cur_y = RC6Mod.origin_y

        RC6Mod.pr_page(g, mark_on)

        Dim title As String
        Dim page As Integer = 0
        Dim yn As Integer = 0

        If (RC6Mod.pr_detail3 > 0) Then
            RC6Mod.init_bar_list()
            For n As Integer = 1 To RC6Mod.counter
                If beam_ref(datf, dati, resf, kei_mat, title, n) > 0 Then
                    RC6Mod.set_bar_list(0, dati(0), kei_mat)
                    If dati(9) = 1 Then
                        RC6Mod.set_bar_list(0, dati(11), kei_mat)
                    End If
                    If dati(12) = 1 Then
                        RC6Mod.set_bar_list(0, dati(14), kei_mat)
                    End If
                    If dati(17) = 1 And dati(5) > 0 Then
                        RC6Mod.set_bar_list(0, dati(6), kei_mat)
                    End If
                End If
            Next
        End If

        If mark_on = 1 Then
            RC6Mod.pr_caption_print(g)
            RC6Mod.write_detail(g, 1, "P12")
            RC6Mod.write_detail(g, 2, "P12")
            RC6Mod.write_detail(g, 3, "P12")
            If (RC6Mod.pr_query_page() = True) Then
                If (RC6Mod.pr_xn = 1 Or page = 1) Then
                    Return (1)
                Else
                    page = 1
                End If
            End If
        End If

        Dim num_max As Integer
        If RC6Mod.pr_some_data = 0 Then
            num_max = RC6Mod.counter
        Else
            num_max = 0
            For n As Integer = 1 To RC6Mod.counter
                If RC6Mod.onoff(n) = 1 Then
                    num_max = n
                End If
            Next
        End If

        ' Returns n when the page fills before a record, or n + 1 after pr_yn records, so the next
        ' call resumes exactly there.
        For n As Integer = i1 To num_max
            sw = 1
            If RC6Mod.pr_some_data = 1 Then
                sw = RC6Mod.onoff(n)
            End If
            If sw <> 0 Then
                If (beam_ref(datf, dati, resf, kei_mat, title, n) > 0) Then
                    If (mark_on = 1 And RC6Mod.pr_query_page() = True) Then
                        yn = 0
                        If (RC6Mod.pr_xn = 1 Or page = 1) Then
                            Return (n)
                        Else
                            page = 1
                        End If
                    End If
                    beam_181(g, datf, dati, resf, kei_mat, title)
                    yn = yn + 1
                    If (n < RC6Mod.counter And yn = RC6Mod.pr_yn) Then
                        yn = 0
                        If (RC6Mod.pr_xn = 1 Or page = 1) Then
                            Return (n + 1)
                        Else
                            page = 1
                        End If
                    End If
                    RC6Mod.pr_set_info(page, yn)
                Else
                    Return (0)
                End If
            End If
        Next n
        Return (0)
    End Function

    ''' <summary>
    ''' Draws one record in 14 rows, with row 10 left blank. stl_def is called before the
    ''' steel-section lines are formatted by prn_stl.
    ''' </summary>
    Private Sub beam_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal kei_mat() As Integer, ByVal title As String)
        Dim str As String
        Dim myFont As System.Drawing.Font
        Dim i2 As Integer
        Dim b_mom As String
        Dim std(7) As Single
        myFont = New System.Drawing.Font(RC6Mod.pr_font_name, CType(RC6Mod.pr_font_size1, Single))

        RC6Mod.pr_scale_x = 1.0
        RC6Mod.pr_scale_y = 1.0

        RC6Mod.stl_def()

        RC6Mod.pr_title_print(g, title, 0)

        RC6Mod.pr_box(g, 0, RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 1)

        str = "梁の断面 B = " & Format(datf(0), "#####0")
        str = str & ", D = " & Format(datf(1), "#####0")
        str = str & ", d = " & Format(datf(1) - datf(5), "#####0")
        str = str & ", コンクリート強度 Fc" & Format(datf(10), "#####0")
        RC6Mod.pr_print1(g, myFont, 1, 2, str)

        str = "梁の配筋 主筋径 " & RC6Mod.bar_d_c(dati(0))
        If dati(17) = 1 Then
            str = str & "(" & RC6Mod.bar_m_c(kei_mat(dati(0))) & ")"
        End If
        str = str & ", 本数 " & dati(1) & "(左端上) "
        str = str & dati(2) & "(左端下) "
        str = str & dati(3) & "(右端上) "
        str = str & dati(4) & "(右端下)"

        RC6Mod.pr_print1(g, myFont, 2, 2, str)

        ' Only std(0) to std(3) are filled. The end section uses datf(12) to datf(15) with the
        ' type in dati(19).
        For i2 = 0 To 3
            std(i2) = datf(12 + i2)
        Next
        RC6Mod.prn_stl(15, std, dati(19), b_mom)
        str = "梁の鉄骨 端部 " & Trim(b_mom)

        ' When dati(18) is 0, the centre section gets its own dimensions from datf(17) to
        ' datf(20). Otherwise the end dimensions are reused with type dati(20).
        If dati(18) = 0 Then
            For i2 = 0 To 3
                std(i2) = datf(17 + i2)
            Next
        End If
        RC6Mod.prn_stl(15, std, dati(20), b_mom)
        str = str & ", 中央部 " & Trim(b_mom)
        RC6Mod.pr_print1(g, myFont, 3, 2, str)

        str = "孔の直径 " & Format(datf(2), "#####0")
        ' b_mom is reused here to hold the yes or no text for the flange at the hole edge, chosen
        ' by dati(21).
        If dati(21) = 0 Then
            b_mom = "なし"
        Else
            b_mom = "あり"
        End If
        str = str & ", 孔縁のフランジ " & b_mom
        RC6Mod.pr_print1(g, myFont, 4, 2, str)

        str = "縦方向の補強筋 "
        If dati(9) = 1 Then
            str = str & dati(10) & "-" & RC6Mod.bar_d_c(dati(11))

            str = str & " ( ps = " & Format(resf(11), "0.0000")
            ' Index order differs from PYukoRC: the vertical bar strength comes from resf(24) and
            ' the diagonal bar strength from resf(23).
            str = str & ", σy = " & Format(resf(24), "####0") & "N/mm2 )"
        Else
            str = str & "なし"
        End If
        RC6Mod.pr_print1(g, myFont, 5, 2, str)

        str = "斜め45度方向の補強筋 "
        If dati(12) = 1 Then
            str = str & dati(13) & "-" & RC6Mod.bar_d_c(dati(14))

            str = str & " ( ps = " & Format(resf(14), "0.0000")
            str = str & ", σy = " & Format(resf(23), "####0") & "N/mm2 )"
        Else
            str = str & "なし"
        End If
        RC6Mod.pr_print1(g, myFont, 6, 2, str)

        str = "ワイヤメッシュ筋 "
        If dati(15) = 1 Then
            If dati(16) <> 2 Then
                If dati(16) = 0 Then
                    str = str & "6φ"
                Else
                    str = str & "D6"
                End If
                str = str & "@" & Format(datf(8), "####0")
            Else
                str = str & "断面積 " & Format(datf(7), "####0") & "mm2"
                str = str & ", 間隔 @" & Format(datf(8), "####0")
            End If
            str = str & " ( ps = " & Format(resf(17), "0.0000")
            str = str & ", σy = " & Format(datf(9), "####0") & "N/mm2 )"
        Else
            str = str & "なし"
        End If
        RC6Mod.pr_print1(g, myFont, 7, 2, str)

        str = "梁の有効長さ " & Format(datf(3), "##0.00") & "m"
        str = str & ", 梁の長期せん断力 " & Format(datf(4), "#####0") & "kN"
        RC6Mod.pr_print1(g, myFont, 8, 2, str)

        ' dati(17) = 0 prints the directly entered shear datf(11). Otherwise it prints the slab
        ' bars and factor used for the yield-based value.
        If dati(17) = 0 Then
            str = "設計せん断力は直接入力による.  Qd = " & Format(datf(11), "#######0") & "kN"
        Else
            str = "設計せん断力は両端降伏時の値とする."
            str = str & " 考慮するスラブ筋 "
            If dati(5) > 0 Then
                str = str & dati(5) & "-" & RC6Mod.bar_d_c(dati(6))
                str = str & "(" & RC6Mod.bar_m_c(kei_mat(dati(6))) & ")"
            Else
                str = str & "なし"
            End If
            str = str & ", 鋼材強度割増率 " & Format(datf(6), "#0.00")
        End If
        RC6Mod.pr_print1(g, myFont, 9, 2, str)

        str = "RC部分の設計せん断力 rQd = " & Format(resf(31), "######0") & "kN"
        If dati(17) = 0 Then
            ' resf(26) is the steel share, and the RC share is 1 minus it. Example: resf(26) 0.35
            ' prints rMd/M = 0.65 here and sMd/M = 0.35 on row 13.
            str = str & " ( rMd/M = " & Format(1 - resf(26), "#0.00") & " )"
        Else
            str = str & " ( ΣrMy = " & Format(resf(4) + resf(5), "######0") & "kN･m"
            str = str & " , rMd/M = " & Format(1 - resf(26), "#0.00") & " )"
        End If
        RC6Mod.pr_print1(g, myFont, 11, 2, str)

        str = "RC部分の許容せん断力 rQa = " & Format(resf(30), "######0") & "kN"
        ' Only a strictly larger rQa prints "> rQd", so equal values print "< rQd".
        If resf(30) > resf(31) Then
            str = str & " > rQd"
        Else
            str = str & " < rQd"
        End If
        str = str & " ( rQa1 = " & Format(resf(28), "######0") & ", rQa2 = " & Format(resf(29), "######0")
        str = str & ", rα = " & Format(resf(27), "#0.00") & " )"
        RC6Mod.pr_print1(g, myFont, 12, 2, str)

        str = "鉄骨部分の設計せん断力 sQd = " & Format(resf(32), "######0") & "kN"
        If dati(17) = 0 Then
            str = str & " ( sMd/M = " & Format(resf(26), "#0.00") & " )"
        Else
            str = str & " ( sMy = " & Format(resf(25), "######0") & "kN･m"
            str = str & " , sMd/M = " & Format(resf(26), "#0.00") & " )"
        End If
        RC6Mod.pr_print1(g, myFont, 13, 2, str)

        ' Required web thickness comes straight from resf(34).
        str = "上記の設計せん断力から求められる必要ウェブ厚 " & Format(resf(34), "##0.00") & "mm"
        RC6Mod.pr_print1(g, myFont, 14, 2, str)
        myFont.Dispose()

    End Sub

    ''' <summary>
    ''' Same reading sequence as PYukoRC.beam_ref with this class's bounds. Record 3 starts at byte
    ''' 1147 with 573-byte records.
    ''' </summary>
    Public Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, _
                             ByRef resf() As Double, ByVal kei_mat() As Integer, _
                             ByRef title As String, ByVal n As Integer) As Integer

        Dim i2 As Integer
        Dim j As Short

        FileOpen(1, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read)
        RC6Mod.title_fil(title, 1, (n - 1) * RC6Mod.datsize + 1)
        For i2 = 0 To Dn
            FileGet(1, datf(i2))
        Next
        For i2 = 0 To Sn
            FileGet(1, j)
            dati(i2) = j
        Next
        For i2 = 0 To Rn
            FileGet(1, resf(i2))
        Next
        For i2 = 0 To 10
            FileGet(1, j)
            kei_mat(i2) = j
        Next
        FileClose(1)
        beam_ref = 1
    End Function

    ''' <summary>
    ''' Identical page loop to PYukoRC.beam_pdf, driving this class's beam_180.
    ''' </summary>
    Public Sub beam_pdf()
        RC6Mod.pr_page_count = 1
        RC6Mod.pr_data_count = 1
        Do
            RC6Mod.pr_data_count = beam_180(Nothing)
            If RC6Mod.pr_data_count <> 0 Then
                RC6Mod.pr_page_count = RC6Mod.pr_page_count + 1
                RC6Mod.pr_global_page = RC6Mod.pr_global_page + 1

                RC6Mod._c1pdf.NewPage()
            Else
                RC6Mod.pr_page_count = 0
                Exit Do
            End If
        Loop
    End Sub

End Class
