' Calculates, stores, prints and exchanges simple-beam load cases. cmq0_150 sums the reactions and
' moments of up to five loads plus the beam self-weight. cmq0_170 writes each case as one
' fixed-size binary record in the work file FilWrk, cmq0_ref reads it back, and cmq0_180 to
' cmq0_182 draw a page of those records for printing or PDF. cmq0_190 to cmq0_192 export all
' records to XML, optionally turned into HTML through XSL, and cmq0_200 and cmq0_201 import XML
' back into the work file, recalculating each case. State is shared through module-level globals
' such as counter, datsize, the pr_* layout values, cur_x/cur_y and c0, so records must be written
' and read with the same datsize and field order.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Xml
Imports System.IO
Module Cmq0
    ''' <summary>
    ''' Length tolerance: a span below it is rejected in cmq0_150, and a self-weight at or below it
    ''' is left out of the printed caption.
    ''' </summary>
    Const EPS As Single = 0.001      '長さ
    Const EPP As Single = 0.0001       '無次元数
    ''' <summary>
    ''' Highest result index, so result arrays such as resf carry Rn + 1 = 5 values (indices 0 to
    ''' 4).
    ''' </summary>
    Public Const Rn As Integer = 4      '反力数
    Public Const MAX_RESF As Integer = 4    '表示最大数
    Public Const MAX_PIC As Integer = 4     '印刷外形最大数

    Public Const PIC_TOP As Integer = 10
    Public Const PIC_LEFT As Integer = 10

    '出力データサイズ（バイト）
    Const DATA_BYTE_OLD As Integer = 201
    ''' <summary>
    ''' Record size of the current binary format; it exceeds the old size by 105 bytes, the same as
    ''' the five name fields of width 21 that cmq0_170 writes and cmq0_convert appends to old
    ''' records.
    ''' </summary>
    Const DATA_BYTE As Integer = 306

    Public frmMain As frmCmq0

    '2003/12/02 計算時加算
    Public con_use As Single        '梁に係る固定荷重
    Public con_mat As Integer       '梁仕上表示
    Public con_g As Single          '地震用重量

    Public frmOverView As New frmCmqShow

    ''' <summary>
    ''' Display strings for the five results, filled by cmq0_dsp; valid indices run from 0 to
    ''' MAX_RESF.
    ''' </summary>
    Public m_dsp(MAX_RESF) As String            '表示文字列


    <STAThread()>
    Public Sub Main()

        ' When get_user_info fails the application returns without ever showing the main form.
        If Not get_user_info() Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

        System.Windows.Forms.Application.Run(New frmCmq0)

    End Sub

    '初期値設定
    Public Sub ext_def()
        ' Resets the record counters and sizes; datsize must be set before any cmq0_170 or
        ' cmq0_ref call, since both place records at offsets computed from it.
        counter = 0             '出力データ数
        current = 0             '出力データインデックス
        mode = 0                '    ''
        t_count = 0             ''
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""

        ' Print area in characters and lines; cmq0_181 draws each record's frame pr_xw characters
        ' wide and pr_yw - 1 lines high.
        pr_xw = 76                      '印字領域幅
        pr_yw = 10                      '印字領域長さ
        PicScale = 0.686

        MainFormWidth = 696
        MainFormHeight = 444

        ext_def_cmq()                   '外形用定数

        get_file_name()
    End Sub

    '要素計算実行（スパン部分・モーメント図面）
    Public Function cmq0_150(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByRef resf() As Single) As Integer
        ' Sums the results of up to five loads and the self-weight into resf(0 to 4), returning 1,
        ' or 0 after an error message when the span datf1(0) is below EPS. For each slot whose
        ' type dati1(i) maps to a positive index, cmq_calc gets the span in wkf(0) and the load's
        ' five parameters in wkf(1 to 5), and its five results are then taken from c0(1 to 5).
        Dim i, j, index As Integer
        Dim wkf(5) As Single
        cmq0_150 = 0

        If datf1(0) < EPS Then
            err_300("スパン長")
            Exit Function
        End If

        For i = 0 To Rn
            resf(i) = 0#
        Next

        For i = 0 To 4
            index = get_cmq_index(dati1(i))
            If index > 0 Then

                ' These module-level flags come from the record's packed flag fields and are set
                ' before each cmq_calc call.
                m0_flg = dati1(6)
                q0_flag = dati1(7)

                wkf(0) = datf1(0)
                For j = 0 To 4
                    wkf(j + 1) = datf2(i, j)
                Next

                cmq_calc(index, wkf)

                ' A load marked for both sides doubles all five results, e.g. an end moment of 3.0
                ' becomes 6.0.
                If dati2(i) = 1 Then                '両側ヒンジの場合は
                    For j = 1 To 5
                        c0(j) = 2# * c0(j)
                    Next
                End If

                '位置・反力
                If dati1(5) = 0 Then   '出の長さ<=0
                    For j = 0 To Rn    '反力数
                        resf(j) = resf(j) + c0(j + 1)
                    Next
                Else                  '出の長さ>0
                    resf(0) = resf(0) + c0(1)
                    resf(3) = resf(3) + c0(4)
                End If

            End If
        Next

        '片持梁の自重
        If dati1(5) = 0 Then    '出の長さ<=0
            ' Uniform self-weight w = datf1(1) on span L = datf1(0): end moments wL²/12, midspan
            ' moment 1.5 × wL²/12 = wL²/8 and end shears wL/2; e.g. w = 2, L = 6 gives 6, 6, 9, 6,
            ' 6. This overwrites whatever c0 held from the load loop.
            c0(1) = datf1(1) * datf1(0) * datf1(0) / 12#
            c0(2) = c0(1)
            c0(3) = 1.5 * c0(1)
            c0(4) = datf1(1) * datf1(0) / 2#
            c0(5) = c0(4)

            For j = 0 To Rn
                resf(j) = resf(j) + c0(j + 1)
            Next
        Else
            ' Self-weight for the projecting case: moment wL²/2 and shear wL, e.g. w = 2, L = 3
            ' adds 9 to resf(0) and 6 to resf(3).
            resf(0) = resf(0) + datf1(1) * datf1(0) * datf1(0) / 2#
            resf(3) = resf(3) + datf1(1) * datf1(0)
        End If

        cmq0_150 = 1

    End Function

    '単純梁計算（スパン＋セットバック＋片持梁自重）
    Public Function cmq0_170(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf() As Single, _
                                   ByVal dat_name() As String, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        ' Calculates the case with cmq0_150 and, only if that succeeds, writes it as record n
        ' (counted from 1) of FilWrk; returns 1 after writing, or 0 with the file untouched. resf
        ' is ByVal, but its elements are still filled by cmq0_150, so the caller's array holds the
        ' new results too.
        Dim i, j As Integer
        Dim wkb As Short

        If cmq0_150(datf1, datf2, dati1, dati2, resf) = 0 Then
            cmq0_170 = 0
            Exit Function
        End If

        ' File number 1 is shared with cmq0_ref and cmq0_convert, each of which opens and closes
        ' it within one call. Record n starts at ((n - 1) × datsize) + 1, e.g. n = 3 with datsize
        ' 306 gives 613, and the fields below follow in a fixed order that cmq0_ref must mirror.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        '見出し
        title_fil(title, 0, ((n - 1) * datsize) + 1)
        'データ
        For i = 0 To 1
            FilePut(1, datf1(i))
        Next
        For i = 0 To 4
            For j = 0 To 4
                FilePut(1, datf2(i, j))
            Next
        Next
        For i = 0 To 4
            FilePut(1, resf(i))
        Next
        ' Packs three flags into one Short as dati1(5) + 10 × dati1(6) + 100 × dati1(7), e.g. 1,
        ' 0, 1 gives 101; cmq0_ref unpacks by digit, so dati1(5) and dati1(6) must stay within 0
        ' to 9 to round-trip.
        wkb = CShort((dati1(5)) + (dati1(6) * 10) + (dati1(7) * 100))
        FilePut(1, wkb)

        For i = 0 To 4
            wkb = CShort(dati1(i))
            FilePut(1, wkb)
        Next
        For i = 0 To 4
            wkb = CShort(dati2(i))
            FilePut(1, wkb)
        Next
        For i = 0 To 4
            name_fil(dat_name(i), 0, 21)
        Next
        FileClose(1)

        'データ数加算
        cmq0_170 = 1

    End Function

    '単純梁読込
    Public Function cmq0_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf() As Single, _
                                   ByRef dat_name() As String, ByRef title As String, ByVal n As Integer) As Integer
        ' Reads record n of FilWrk back into the arrays, field for field in the order cmq0_170
        ' writes them, and always returns 1, so callers testing for a positive result never skip a
        ' record.
        Dim i, j As Integer
        Dim wkb As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        '見出し
        title_fil(title, 1, ((n - 1) * datsize) + 1)
        'データ
        For i = 0 To 1
            FileGet(1, datf1(i))
        Next
        For i = 0 To 4
            For j = 0 To 4
                FileGet(1, datf2(i, j))
            Next
        Next
        For i = 0 To 4
            FileGet(1, resf(i))
        Next
        FileGet(1, wkb)
        ' Unpacks the flag digits: 101 gives dati1(5) = 1, dati1(6) = 0, dati1(7) = 1.
        dati1(5) = wkb Mod 10
        dati1(6) = (wkb Mod 100) \ 10
        dati1(7) = wkb \ 100
        For i = 0 To 4
            FileGet(1, wkb)
            dati1(i) = wkb
        Next
        For i = 0 To 4
            FileGet(1, wkb)
            dati2(i) = wkb
        Next
        For i = 0 To 4
            name_fil(dat_name(i), 1, 21)
        Next

        FileClose(1)
        cmq0_ref = 1

    End Function

    '変数初期化
    Public Sub cmq0_init(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf() As Single, ByRef title As String)
        ' Zeroes every numeric field, all eight dati1 slots included, before a record is parsed
        ' from XML, so values absent from the XML stay zero; dat_name is not reset.
        Dim i, j As Integer

        '配列初期化
        For i = 0 To 1
            datf1(i) = 0
        Next
        For i = 0 To 4
            For j = 0 To 4
                datf2(i, j) = 0
            Next
        Next
        For i = 0 To 7
            dati1(i) = 0
        Next
        For i = 0 To 4
            dati2(i) = 0
        Next
        For i = 0 To 4
            resf(i) = 0
        Next
        title = ""

    End Sub

    ''' <summary>
    ''' Clears display slots 0 to max_dsp and their flags, then formats the five results into
    ''' m_dsp(0 to 4); max_dsp must not exceed MAX_RESF, the upper bound of m_dsp.
    ''' </summary>
    Public Sub cmq0_dsp(ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim i As Integer
        Dim num As String
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next
        For i = 0 To 4
            num_out_51(resf(i), num)
            m_dsp(i) = num
        Next
    End Sub

    '図面イメージ
    Public Function cmq0_180(ByVal g As System.Drawing.Graphics) As Integer
        ' Draws one page starting at record pr_data_count and returns the record to start the next
        ' page with, or 0 when the records are exhausted. Records fill a column of pr_yn rows and,
        ' if pr_xn allows, a second column; e.g. pr_yn = 3, pr_xn = 2, starting at 1 with 10
        ' records, records 1 to 3 fill the first column, 4 to 6 the second, and 7 is returned.
        Dim j, n, pageCount As Integer
        Dim title As String
        Dim datf1(1) As Single
        Dim datf2(4, 4) As Single
        Dim dati1(7), dati2(4) As Integer
        Dim resf(4) As Single
        Dim sname(4) As String
        Dim iline, nline, nItem, nData As Integer

        pageCount = pr_page_count
        nData = pr_data_count

        cur_x = origin_x
        cur_y = origin_y

        '標題出力
        pr_page(g, pageCount)
        ' The caption is printed on the first page only.
        If pageCount = 1 Then
            pr_caption_print(g)
        End If

        '改行設定
        '1行目印刷データ
        nline = 0
        '印刷行数
        iline = 0

        ' With selective printing, nItem is the highest record number whose onoff flag is 1, so
        ' the loop ends at the last selected record and unselected ones in the range are skipped
        ' below.
        If pr_some_data = 0 Then
            nItem = counter
        Else
            nItem = 0
            For j = 1 To counter
                If (onoff(j) = 1) Then
                    nItem = j
                End If
            Next
        End If

        For j = nData To nItem
            n = 1
            If pr_some_data = 1 Then
                n = onoff(j)
            End If
            If n <> 0 Then
                If (cmq0_ref(datf1, datf2, dati1, dati2, resf, sname, title, j) > 0) Then
                    cmq0_181(g, datf1, datf2, dati1, dati2, resf, sname, title)
                    '改行
                    iline = iline + 1
                    ' After pr_yn rows the page moves to a second column if pr_xn allows one.
                    ' Otherwise it breaks the page. The j < nItem check means a full page that
                    ' ends on the last record does not ask for an empty next page.
                    If (j < nItem) And (iline = pr_yn) Then
                        iline = 0
                        If (pr_xn = 1) Or (nline = 1) Then
                            Return j + 1
                        Else
                            nline = 1
                        End If
                    End If

                    ' Receives the updated column and row counters after each printed record; the
                    ' record that fills a page returns first and never reaches this call.
                    pr_set_info(nline, iline)
                Else
                    Return 0
                End If
            End If
        Next

        Return 0

    End Function

    '単梁計算全体表示及び印刷
    Private Sub cmq0_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf() As Single, _
                                    ByVal dat_name() As String, ByVal title As String)
        ' Draws one record: title, frame, the span or projection line with self-weight, the result
        ' line, then the load shapes through cmq0_182. The print scale is reset to 1 here, and
        ' cmq0_182 relies on that when sizing name text before changing it.
        Dim i As Integer
        Dim num As String
        Dim msg(4) As String
        Dim pFont As Font
        pFont = New Font(pr_font_name, CSng(pr_font_size1))
        pr_scale_x = 1
        pr_scale_y = 1
        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        If dati1(5) = 0 Then
            '出の長さ<=0
            msg(0) = "スパン長 "
        Else
            '出の長さ>0
            msg(0) = "出の長さ "
        End If
        '2003/12/02 片持ち梁の場合は単位が違うので対応
        num_out_32(datf1(0), num)
        msg(0) = msg(0) & float_to_str(datf1(0), 0) & "m"
        ' The self-weight text is appended only when it exceeds EPS, so a zero weight prints the
        ' length alone.
        If datf1(1) > EPS Then
            '梁自重
            msg(1) = ",  梁自重 " & float_to_str(datf1(1), 0) & "kN/m"
        Else
            msg(1) = ""
        End If
        pr_print1(g, pFont, 1, 2, msg(0) & msg(1))

        '反力・最大曲げモーメント
        For i = 0 To 4
            num_out_51(resf(i), num)
            ' An empty formatted value is printed as 0.0 so every label still shows a number.
            If num = "" Then num = "0.0"
            msg(i) = Trim(num)
        Next
        ' Projecting cases print only M and Q, the two values cmq0_150 fills for them (resf(0) and
        ' resf(3)).
        If dati1(5) = 0 Then                                                            '出の長さ<=0
            pr_print1(g, pFont, 8, 2, "CL = " & msg(0) & ", CR = " & msg(1) & ", M0 = " & msg(2) & ", QL = " & msg(3) & ", QR = " & msg(4))   '位置・反力
        Else                                                                            '出の長さ>0
            pr_print1(g, pFont, 8, 2, "M = " & msg(0) & ", Q = " & msg(3))              '位置・反力
        End If

        cmq0_182(g, datf1, datf2, dati1, dati2, dat_name)
        pFont.Dispose()

    End Sub

    '外形表示及び印刷
    Private Sub cmq0_182(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal dat_name() As String)
        Dim pFont As Font               '描画フォント
        ' Draws each active load's shape side by side, with its name and a both-sides mark
        ' beneath. Slot spacing shrinks as the load count grows: up to three loads are 160 units
        ' apart, four are 130 and five are 100, with the global l_g set to match.
        Dim j, i, n, n0, iw, n_item As Integer
        Dim wkf(5) As Single
        Dim w1, w2 As Single
        Dim w_max As Integer

        w_max = 23
        pFont = New Font(pr_font_name, CSng(pr_font_size2))

        '要素数
        n_item = 0
        For i = 0 To 4
            n0 = get_cmq_index(dati1(i))
            If n0 > 0 Then n_item = n_item + 1
        Next
        If n_item <= 3 Then
            iw = 160
            w1 = 35
            w2 = 50
            l_g = 70
        ElseIf n_item = 4 Then
            iw = 130
            w1 = 25
            w2 = 30
            l_g = 50
        Else
            iw = 100
            w1 = 20
            w2 = 25
            l_g = 40
        End If
        ' Maximum name length in characters: the slot width iw divided by the character width in
        ' the smaller font, less 3; pr_scale_x is still 1 here, so the scale set next does not
        ' affect it.
        n = CInt(Int(pr_scale_x * iw / (chrx * pr_font_size2 / pr_font_size1)) - 3)
        'スケール
        pr_scale_x = w_max * chrx / 160
        pr_scale_y = pr_scale_x

        cur_x = cur_x + (3 * chrx)
        cur_y = cur_y + line_h

        '片持ち梁対応
        wkf(0) = datf1(0)
        n_item = 0
        For i = 0 To 4
            n0 = get_cmq_index(dati1(i))
            If n0 > 0 Then
                If n_item > 0 Then
                    ' Shapes after the first move right by one scaled slot; cur_x is left past the
                    ' last shape when the method returns.
                    cur_x = cur_x + (pr_scale_x * iw)
                End If
                n_item = n_item + 1
                For j = 0 To 4
                    wkf(j + 1) = datf2(i, j)
                Next

                pr_shape_r(g, n0, wkf, w1, 80)
                ' A name of "-" means no name, so the both-sides mark then takes the name's line
                ' instead of the line below it.
                If dat_name(i) <> "-" Then
                    pr_print0(g, pFont, w1, 20, get_short_str(dat_name(i), n))
                    If dati2(i) = 1 Then
                        pr_print0(g, pFont, w1, 20 + chry, "（両側）")
                    End If
                Else
                    If dati2(i) = 1 Then
                        pr_print0(g, pFont, w1, 20, "（両側）")
                    End If
                End If
            End If
        Next
        pFont.Dispose()

    End Sub

    '今回のデータを書込み
    Public Sub cmq0_190(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf() As Single, ByVal title As String)
        ' Exports every stored record to the XML file as one Record element each, then optionally
        ' transforms it to HTML. The passed arrays serve as scratch space: cmq0_ref writes into
        ' their elements, so afterwards they hold the last record read.
        Dim i As Integer
        Dim dat_name(4) As String

        Dim htmBody As String
        Dim xslBody As String
        Dim xmlBody As String
        Dim xsltPath As String

        xmlBody = XmlMod.XmlFileName
        xslBody = XmlMod.XmlRootName
        ' The XML file is opened as number 2, separate from file 1, which cmq0_ref opens and
        ' closes for each record.
        FileOpen(2, xmlBody, OpenMode.Output)

        '宣言文の出力
        XmlMod.PutDeclare()
        '開始タグの出力
        XmlMod.PutTagOpen(xslBody, "", -1)
        '印刷データ
        For i = 1 To counter
            If cmq0_ref(datf1, datf2, dati1, dati2, resf, dat_name, title, i) > 0 Then
                XmlMod.PutTagOpen("Record", "", 0)
                cmq0_191(datf1, datf2, dati1, dati2, resf, title)
                XmlMod.PutTagClose("Record", 0)
            End If
        Next i
        '終了タグの出力
        XmlMod.PutTagClose(xslBody, -1)
        FileClose(2)

        '"_Body.xsl", ".htm"
        If XmlMod.bMakeHtm = True Then
            htmBody = XmlMod.HtmFileName

            ' The sample stylesheet name uses job_id in two digits, e.g. job_id 7 gives
            ' Sample_R07.Xsl under xsl_path; if that file is missing, an error is shown and no
            ' HTML is made, though the XML file is already complete.
            If XmlMod.bSampleXsl = True Then
                '同一Version識別子のサンプルXSLの使用
                xslBody = "Sample_R" & Format(job_id, "00") & ".Xsl"
                xsltPath = xsl_path & "\" & xslBody
                If System.IO.File.Exists(xsltPath) = False Then
                    err_200("スタイルシート " & xslBody & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                xsltPath = XmlMod.XslFileName
            End If
            XmlMod.ExportHtm(xmlBody, xsltPath, htmBody)
        End If

    End Sub

    '今回のデータ書込み（XML）
    Private Sub cmq0_191(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf() As Single, ByVal title As String)
        ' Writes one record as XML elements; Name, スパン長 (with the projection flag in its Status
        ' attribute) and 梁自重 are the names cmq0_201 reads back. CL to QR are exported but not read
        ' on import, where cmq0_170 recalculates them.
        Dim i As Integer
        Dim status_prop As String
        Dim num As String
        Dim msg(4) As String

        '見出し（印刷する場合は名称を入力する事）
        XmlMod.PutElement("Name", "", title, 1, 0)
        '出の長さ・スパン長
        status_prop = XmlMod.MakeStrProp("Status", CStr(dati1(5)))
        num_out_32(datf1(0), num)
        XmlMod.PutElement("スパン長", status_prop, num, 1, 0)
        '梁自重
        num_out_41(datf1(1), num)
        XmlMod.PutElement("梁自重", "", num, 1, 0)

        '反力・最大曲げモーメント
        For i = 0 To 4
            num_out_51(resf(i), msg(i))
        Next
        XmlMod.PutElement("CL", "", msg(0), 1, 0)
        XmlMod.PutElement("CR", "", msg(1), 1, 0)
        XmlMod.PutElement("M0", "", msg(2), 1, 0)
        XmlMod.PutElement("QL", "", msg(3), 1, 0)
        XmlMod.PutElement("QR", "", msg(4), 1, 0)

        '単梁データの書込み
        cmq0_192(datf1, datf2, dati1, dati2)

    End Sub

    '単梁データの書込み（XML）
    Private Sub cmq0_192(ByVal wk0() As Single, ByVal wkf(,) As Single, ByVal wki0() As Integer, ByVal wki1() As Integer)
        ' Writes each active load with the span in data(0) and its five parameters in data(1 to
        ' 5); i0 numbers the written loads from 1 in slot order, so loads in slots 0 and 2 get
        ' numbers 1 and 2.
        Dim j, k, i0, index As Integer
        Dim data(5) As Single

        i0 = 0
        '全体データ
        data(0) = wk0(0)
        For j = 0 To 4
            index = get_cmq_index(wki0(j))                  'インデックス取得
            If index > 0 Then
                i0 = i0 + 1
                For k = 0 To 4
                    data(k + 1) = wkf(j, k)
                Next
                PutCmqData(index, data, wki1(j), i0, 1)
            End If
        Next
    End Sub

    '単純梁データの読込み（XML）・・変換用
    Public Function cmq0_200(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf() As Single, ByVal title As String) As Integer
        ' Replaces the work file with the records read from the XML file and returns how many were
        ' stored. The old work file is first moved to FilTmp; each Record is then reset by
        ' cmq0_init, parsed by cmq0_201 and stored as the next record by cmq0_170, with every load
        ' name stored as "-".
        Dim i As Integer
        Dim dat_name(4) As String
        Dim i0 As Integer
        Dim xmlDoc As New System.Xml.XmlTextReader(XmlMod.XmlFileName)

        i0 = 0
        For i = 0 To 4
            dat_name(i) = "-"
        Next

        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)                                'Work-->Tmp
            System.IO.File.Delete(FilWrk)
        End If

        Try
            Do While xmlDoc.Read
                If xmlDoc.NodeType = XmlNodeType.Element AndAlso xmlDoc.Name = "Record" Then
                    Call cmq0_init(datf1, datf2, dati1, dati2, resf, title)
                    If cmq0_201(datf1, datf2, dati1, dati2, resf, title, xmlDoc) > 0 Then
                        'データの追加
                        i0 = i0 + 1
                        If cmq0_170(datf1, datf2, dati1, dati2, resf, dat_name, title, i0, 1) = 0 Then
                            ' A record that cmq0_170 rejects (span below EPS) gives its number
                            ' back, so the next good record takes the same slot.
                            i0 = i0 - 1
                        End If
                    End If
                End If
            Loop
        Catch
            ' Any read error discards the count, which leads to the restore below.
            i0 = 0
        End Try
        xmlDoc.Close()

        ' When nothing was stored, an error is shown and the saved work file, if there was one, is
        ' copied back from FilTmp; FilTmp is removed either way.
        If i0 = 0 Then
            Call err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If
        If System.IO.File.Exists(FilTmp) Then
            System.IO.File.Delete(FilTmp)      'Tmp削除
        End If

        cmq0_200 = i0

    End Function

    '単梁データの読込み（XML）・・変換用
    Private Function cmq0_201(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf() As Single, ByRef title As String, ByRef reader As XmlTextReader) As Integer
        ' Parses the children of the current Record into the arrays. tag0 keeps the last element
        ' name so that the next text node goes to the matching field: Name to title, スパン長 to
        ' datf1(0) and 梁自重 to datf1(1).
        Dim n0, i, index As Integer
        Dim data(5) As Single                'ID+5個(IJ,IK,IL,JK,KL)
        Dim tag0, value0 As String

        Try
            index = 0
            ' Reads until the closing Record tag, which gives 1. Reaching the end of the document
            ' first gives 0. An error is reported and passed on to the caller.
            Do While reader.Read
                n0 = reader.NodeType
                If n0 = XmlNodeType.Element Then
                    tag0 = reader.Name
                    Select Case tag0
                        Case "スパン長"
                            dati1(5) = GetIntAttr(reader, "Status")
                        Case "Load"
                            ' At most five Load elements are stored, in document order into slots
                            ' 0 to 4; any further ones are passed over.
                            If (index <= 4) Then
                                GetCmqData(dati1(index), data, dati2(index), reader)
                                For i = 0 To 4
                                    datf2(index, i) = data(i + 1)
                                Next
                                index = index + 1
                            End If
                    End Select
                ElseIf n0 = XmlNodeType.Text Then
                    value0 = reader.Value
                    Select Case tag0
                        Case "Name"
                            title = value0
                        Case "スパン長"
                            datf1(0) = str_to_float(value0)
                        Case "梁自重"
                            datf1(1) = str_to_float(value0)
                    End Select
                ElseIf n0 = XmlNodeType.EndElement Then
                    If reader.Name = "Record" Then
                        cmq0_201 = 1
                        Exit Function
                    End If
                End If
            Loop
            cmq0_201 = 0
        Catch
            Call err_100(81, 0)
            Throw

        End Try

    End Function

    ''' <summary>
    ''' Renders all pages into a PDF. pr_data_count carries the next start record from one cmq0_180
    ''' call to the next, and a page is added only while another start record comes back, so the
    ''' document never ends in a blank page.
    ''' </summary>
    Public Sub cmq0_pdf()

        pr_page_count = 1
        pr_data_count = 1
        Call pdf_init()
        ' A layout with no columns or no rows can hold no records, so both counters are reset and
        ' nothing is produced.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        _pdf = 1                '動作モード（0：印刷　1：PDF変換）
        '改ページしながら順次印刷
        Do While (1)
            ' No Graphics object is passed while _pdf is 1, the PDF conversion mode.
            pr_data_count = cmq0_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()

        Loop

        _pdf = 0
        _c1pdf.Save(PdfFileName)

        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                ' Process.Start with a file path opens the file in the program associated with its
                ' type; a failure only shows a message.
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
                Exit Sub
            End Try
        End If

    End Sub

    '単純梁データ（新旧）のコンバート関数
    '==========================================================
    Public Sub cmq0_convert()
        ' Upgrades the work file from the old record layout. Each of counter records is copied
        ' byte by byte (datsize_old bytes) and followed by five name fields holding "-". counter
        ' must already hold the number of old records, and the rebuilt file replaces FilWrk by way
        ' of FilTmp.
        Dim i, j As Integer
        Dim dat_name(4) As String
        Dim wkb As Byte

        For j = 0 To 4
            dat_name(j) = "-"
        Next

        FileOpen(2, FilWrk, OpenMode.Binary, OpenAccess.Read)           '旧データ
        FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.Write)          '新データ

        For i = 1 To counter
            ' Old records lie back to back from the start of the file, so sequential reads and
            ' writes without positions keep both files aligned.
            For j = 1 To datsize_old
                FileGet(2, wkb)
                FilePut(1, wkb)
            Next

            For j = 0 To 4
                name_fil(dat_name(j), 0, 21)
            Next
        Next

        FileClose(1)
        FileClose(2)

        System.IO.File.Delete(FilWrk)
        FileCopy(FilTmp, FilWrk)           'Tmp-->Work
        System.IO.File.Delete(FilTmp)

    End Sub

    Public Sub load_prn_style()
        ' Stores the active form's position in cur_left and cur_top, then shows the print-style
        ' dialog modally and disposes it; there is no result to report.
        Dim OpenForm As System.Windows.Forms.Form
        Dim frmPrnStyle1 As frmPrnStyle

        OpenForm = System.Windows.Forms.Form.ActiveForm
        frmPrnStyle1 = New frmPrnStyle
        cur_left = OpenForm.Left
        cur_top = OpenForm.Top
        frmPrnStyle1.ShowDialog()
        frmPrnStyle1.Dispose()
    End Sub

    Public Function load_print_data() As Integer
        Dim OpenForm As System.Windows.Forms.Form
        Dim frmPrnData1 As frmPrnData

        ' Same pattern as load_prn_style, but returns 1 only when the dialog closes with OK, and 0
        ' otherwise; load_title, load_delete, load_sort and load_exp_xml below follow it exactly.
        OpenForm = System.Windows.Forms.Form.ActiveForm
        frmPrnData1 = New frmPrnData
        cur_left = OpenForm.Left
        cur_top = OpenForm.Top
        load_print_data = 0
        If frmPrnData1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If
        frmPrnData1.Dispose()
    End Function

    Public Function load_title() As Integer
        Dim OpenForm As System.Windows.Forms.Form
        Dim frmTitle1 As frmTitle

        OpenForm = System.Windows.Forms.Form.ActiveForm
        frmTitle1 = New frmTitle
        cur_left = OpenForm.Left
        cur_top = OpenForm.Top
        load_title = 0
        If frmTitle1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        frmTitle1.Dispose()

    End Function

    Public Function load_delete() As Integer
        Dim OpenForm As System.Windows.Forms.Form
        Dim frmDelete1 As frmDelete

        OpenForm = System.Windows.Forms.Form.ActiveForm
        frmDelete1 = New frmDelete
        cur_left = OpenForm.Left
        cur_top = OpenForm.Top
        load_delete = 0
        If frmDelete1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        frmDelete1.Dispose()

    End Function

    Public Function load_sort() As Integer
        Dim OpenForm As System.Windows.Forms.Form
        Dim frmSort1 As frmSort

        OpenForm = System.Windows.Forms.Form.ActiveForm
        frmSort1 = New frmSort
        cur_left = OpenForm.Left
        cur_top = OpenForm.Top
        load_sort = 0
        If frmSort1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        frmSort1.Dispose()

    End Function

    Public Function load_exp_xml() As Integer
        Dim OpenForm As System.Windows.Forms.Form
        Dim frmExpXml1 As frmExpXml

        OpenForm = System.Windows.Forms.Form.ActiveForm
        frmExpXml1 = New frmExpXml
        cur_left = OpenForm.Left
        cur_top = OpenForm.Top
        load_exp_xml = 0
        If frmExpXml1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        frmExpXml1.Dispose()

    End Function

    Public Function load_name(ByRef strBuf As String) As Integer

        ' Edits a load name in a dialog. "-" is the stored marker for no name, so it is shown as
        ' an empty field and an empty result becomes "-" again. strBuf takes the edited text and 1
        ' is returned only on OK; a cancelled edit of "-" leaves strBuf as an empty string.
        Dim OpenForm As System.Windows.Forms.Form
        Dim frmName1 As frmName

        OpenForm = System.Windows.Forms.Form.ActiveForm
        cur_left = OpenForm.Left
        cur_top = OpenForm.Top
        frmName1 = New frmName
        If strBuf = "-" Then strBuf = ""
        frmName1.strName = strBuf
        frmName1.SetName()
        load_name = 0
        If frmName1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            strBuf = frmName1.strName
            If strBuf = "" Then strBuf = "-"
            load_name = 1
        End If
        frmName1.Dispose()

    End Function

End Module
