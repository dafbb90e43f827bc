' Checks the strength balance at a steel column-beam joint panel. Up to two beams and two columns
' are sized, each member's panel strength is computed, and the column-to-beam strength ratio is
' compared with a limit. Records are fixed-length binary entries in the work file FilWrk, written
' by panel_s_170 and read by panel_s_ref at byte (n-1)*datsize+1, so both must keep the same field
' order. The same record arrays (datf1, datf2, dati, opt, resf, resi, title) pass through
' calculation, screen strings, printed and PDF pages, and XML export and import, and an XML import
' rebuilds the work file record by record. ext_def must run first, because it sets datsize, which
' every record offset uses.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports Project.S6Mod
Imports Project.XmlMod
Imports System.Xml
Imports System.Math

Module Panel_s

    ''' <summary>
    ''' Tolerance below which a Single counts as zero. Sizes, the limit ratio, summed strengths and
    ''' axial forces are all compared against it.
    ''' </summary>
    Private Const EPS As Single = 0.001
    Private Const EPP As Single = 0.0001
    ''' <summary>
    ''' Dn, Sn and Rn are inclusive upper bounds of the record arrays: datf1 and resf run 0..9, and
    ''' dati, opt and resi run 0..5.
    ''' </summary>
    Public Const Dn As Integer = 9
    Public Const Sn As Integer = 5
    Public Const Rn As Integer = 9
    Public Const MAX_RESF As Integer = 7

    ''' <summary>
    ''' Record strides in bytes for the work file; ext_def copies them into datsize and datsize_old.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 209
    Private Const DATA_BYTE As Integer = 239

    Public frmMain As frmPanel_s            'ﾒｲﾝ ﾌｫｰﾑ

    '----- unit16 置き換え ------
    Public stl_f(8) As Single               'JIS の F 値
    Public stl_40(8) As Single              '40 mm 以下のF値
    Public stl_mat As Integer               '鉄骨 材料 選択
    Public stl_c(8) As String               '鉄骨形状文字列
    Public blt_n As Integer                 'ボルト本数
    Public htb_c(2) As String               '高力ボルトの径
    Public htb_mat As Integer               '高力ボルトのF10,F11
    Public blt_d As Integer                 'ボルト径
    Public blt_r(4) As Single               '取り付け位置 (上から)
    Public blt_c(4) As String               '取り付け位置表示文字列
    Public blt_p As Integer                 '取り付け標準・任意
    Public blt_h As Single                  '任意のとき、ボルト間隔

    Public svf1(3) As Single
    Public svi1(3) As Integer

    ''' <summary>
    ''' Filled by panel_s_dsp: 0-1 are the beam strengths, 2 their sum, 3-4 the column strengths, 5
    ''' their sum and 6 the ratio with two decimals; entry 7 is only ever cleared.
    ''' </summary>
    Public m_dsp(7) As String               '表示用文字列変数

    ''' <summary>
    ''' The main form runs only when get_user_info succeeds; otherwise the application exits without
    ''' showing a window.
    ''' </summary>
    Sub Main()
        'ユーザー情報を取得
        If Not get_user_info() Then
            Application.Exit()
        Else
            'Windows の視覚効果を有効にする
            Application.EnableVisualStyles()
            Application.Run(New frmPanel_s())
        End If
    End Sub

    ''' <summary>
    ''' Resets record counters and the current file name, then sets print and form geometry and the
    ''' steel tables. datsize is set here and must be set before any record is read or written,
    ''' since every offset multiplies by it.
    ''' </summary>
    Sub ext_def()
        Dim i As Integer

        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        'プリンタ出力
        pr_xw = 76              '紙の幅 (n/10 インチ)
        pr_yw = 7               '紙の高さ (行数)
        'フォームのサイズ
        PicScale = 0.686!         '32/46.6
        MainFormWidth = 656     '32 でなく 46.6 の座標系 (picScale で調整)
        MainFormHeight = 496    '32 でなく 46.6 の座標系 (picScale で調整)

        stl_def()
        stl_def_add()

        get_file_name()
    End Sub

    ''' <summary>
    ''' Computes one record. datf2 holds the left beam in 0-4, the right beam in 5-9, the lower
    ''' column in 10-13 and the upper column in 14-17. datf1 0-1 and 2-3 are the axial force parts
    ''' of the lower and upper column, and datf1(4) is the limit ratio. opt(0..3) switch the four
    ''' members on; dati(0) is the beam material and dati(1) the column material. Returns 1 on
    ''' success, or 0 after reporting an input error, in which case resf and resi stay cleared.
    ''' </summary>
    Function panel_s_150(ByRef datf1() As Single, _
                         ByRef datf2() As Single, _
                         ByRef dati() As Integer, _
                         ByRef opt() As Integer, _
                         ByRef resf() As Single, _
                         ByRef resi() As Integer) As Integer
        '柱梁接合部パネル計算
        Dim mode As Integer
        Dim tmp As Single
        Dim dd As Single '角度
        Dim stl(4) As Single
        Dim k As Integer

        panel_s_150 = 0

        unit_conv = 1
        ' stl_def runs here, before panel_s_151 reads stl_f(mat).
        stl_def()
        'result clear
        For k = 0 To Dn
            resf(k) = 0
        Next k

        For k = 0 To Sn
            resi(k) = 0
        Next k
        'パラメータチエック
        mode = 0
        ' Validation order: a missing beam is reported before anything else. The size and limit
        ' checks run only when at least one column is selected, so with beams alone mode stays 0.
        If opt(0) + opt(1) = 0 Then
            mode = 1                    '梁なし
        ElseIf opt(2) + opt(3) <> 0 Then
            If datf1(4) < EPS Then      '限界耐力比
                mode = 3
            Else
                ' Indices 4, 9, 13 and 17 are skipped because the last size of each member
                ' (shape(4) for a beam, shape(3) for a column) may be zero. Every other size of a
                ' selected member must be at least EPS, else mode becomes 2.
                For k = 0 To 17
                    If k = 4 Or k = 9 Or k = 13 Or k = 17 Then
                    ElseIf k < 4 Then
                        If datf2(k) < EPS Then
                            If opt(0) > 0 Then mode = 2
                        End If
                    ElseIf k < 9 Then
                        If datf2(k) < EPS Then
                            If opt(1) > 0 Then mode = 2
                        End If
                    ElseIf k < 13 Then
                        If datf2(k) < EPS Then
                            If opt(2) > 0 Then mode = 2
                        End If
                    ElseIf k < 17 Then
                        If datf2(k) < EPS Then
                            If opt(3) > 0 Then mode = 2
                        End If
                    End If
                Next k
            End If
        End If

        If mode > 0 Then
            Select Case mode
                Case 1
                    Call err_200("少なくとも一つの梁が必要です", 0)
                Case 2
                    Call err_300("部材サイズ")
                Case 3
                    Call err_300("耐力比の限界値")
            End Select
            Exit Function
        End If

        If opt(0) <> 0 Then
            For k = 0 To 4
                stl(k) = datf2(k)
            Next k
            ' Beams pass no axial force (nd = 0), so panel_s_151 returns f*mu without reduction.
            ' The 0.01 factor scales its result for storage.
            resf(0) = 0.01 * panel_s_151(0, stl, dati(0), 0)
        End If

        If opt(1) <> 0 Then
            For k = 0 To 4
                stl(k) = datf2(k + 5)
            Next k
            resf(1) = 0.01 * panel_s_151(0, stl, dati(0), 0)
        End If

        If opt(2) <> 0 Then
            For k = 0 To 3
                stl(k) = datf2(k + 10)
            Next k
            ' The column's axial force is the sum of its two parts. For example, 300 + 100 gives
            ' nd = 400, which reduces strength as it approaches the section area times f.
            tmp = datf1(0) + datf1(1)
            resf(2) = 0.01 * panel_s_151(1, stl, dati(1), tmp)
        End If

        If opt(3) <> 0 Then
            For k = 0 To 3
                stl(k) = datf2(k + 14)
            Next k
            tmp = datf1(2) + datf1(3)
            resf(3) = 0.01 * panel_s_151(1, stl, dati(1), tmp)
        End If

        ' Ratio = column strengths / beam strengths. For example, (200 + 250) / (100 + 150) = 1.8,
        ' which exceeds a limit of 1.5 and sets resi(0) = 1. With no beam strength, resf(4) and
        ' resi(0) both stay 0.
        If resf(0) + resf(1) > EPS Then
            resf(4) = (resf(2) + resf(3)) / (resf(0) + resf(1)) '耐力比
            If resf(4) > datf1(4) Then
                resi(0) = 1
            End If
        End If

        panel_s_150 = 1
    End Function

    ''' <summary>
    ''' Returns the panel strength of one member. Sizes are multiplied by 0.1 and the material
    ''' strength by 10 before use, and the caller scales the result by 0.01. id 0 selects the beam
    ''' formula and any other value the column formula; nd is the axial force.
    ''' </summary>
    Private Function panel_s_151(ByVal id As Integer, _
                                 ByVal shape() As Single, _
                                 ByVal mat As Integer, _
                                 ByVal nd As Single) As Single
        'パネル強度
        'id=0:梁,1:柱
        Dim f As Single
        Dim b As Single
        Dim bb As Single
        Dim d As Single
        Dim t1 As Single
        Dim t2 As Single
        Dim aa As Single
        Dim mu As Single
        Dim mm As Single
        Dim n0 As Single
        Dim nn As Single

        ' stl_f(mat) must already hold the strength for this material index.
        f = stl_f(mat)
        f = 10 * f

        If id = 0 Then  'beam
            b = 0.1 * shape(0)
            bb = 0.1 * shape(1)
            t1 = 0.1 * shape(2)         'flange
            t2 = 0.1 * shape(3)         'web
            d = 0.1 * shape(4)

            ' aa first holds B-2t2 for the mu expression and is then reused just below as the
            ' section area.
            aa = b - 2 * t2             '(B-2t2)*t2*(B-t2) + ((B-2t2)^2)*t1*0.25 + 0.4292*D*D*(b-0.4467*d)
            mu = bb * t2 * (b - t2) + aa * aa * t1 * 0.25 + 0.4292 * d * d * (aa - 0.4467 * d)
            aa = 2 * t2 + t1 * (b - 2 * t2) 'm
            mm = aa * f                 'b
            ' When the axial force exceeds area times f the strength is 0. Up to the share n0 it
            ' is the full f*mu; beyond n0 it is scaled by 1.14*(1-nd/mm).
            If nd > mm Then
                panel_s_151 = 0
            Else
                n0 = t1 * (b - 2 * t2) / (2 * aa)
                If nd / mm <= n0 Then
                    panel_s_151 = f * mu
                Else
                    panel_s_151 = f * mu * 1.14 * (1 - nd / mm)
                End If
            End If
        Else            'column
            b = 0.1 * shape(0)
            bb = 0.1 * shape(1)
            t1 = 0.1 * shape(2)         'flange
            t2 = 0.1 * shape(2)         'web
            d = 0.1 * shape(3)

            ' mu is the outer term minus the inner hollow term. When shape(3) is positive, each
            ' term is reduced by a corner correction computed from d and d-t1.
            aa = bb * b * b / 4
            mm = (bb - 2 * t1) * (b - 2 * t2) * (b - 2 * t2) / 4
            If shape(3) > 0 Then
                aa = aa - 0.4292 * d * d * (b - 0.4467 * d)
                mm = mm - 0.4292 * (d - t1) * (d - t1) * (b - 2 * t2 - 0.4467 * (d - t1))
            End If
            mu = aa - mm

            aa = 2 * bb * t1 + 2 * t1 * (b - 2 * t2)
            mm = aa * f                 'b
            ' nn is the axial ratio. Above 1 the strength is 0 and below 0 it is full. Up to 0.5
            ' it falls as 1-1.333*nn^2, and beyond that as 1.333*(1-nn). Both give 0.667 at nn =
            ' 0.5; for example, nn = 0.25 gives 0.917 and nn = 0.75 gives 0.333.
            nn = nd / mm
            If nn > 1# Then
                panel_s_151 = 0
            ElseIf nn < 0 Then
                panel_s_151 = f * mu
            ElseIf nn <= 0.5 Then
                panel_s_151 = f * (1 - 1.333 * nn * nn) * mu
            Else
                panel_s_151 = f * 1.333 * (1 - nn) * mu
            End If
        End If
    End Function

    ''' <summary>
    ''' Turns a record's results into m_dsp strings. Entries 0..max_dsp are cleared first, so
    ''' max_dsp must stay within 7 and within the bounds of dsp_flag. When all four strengths are
    ''' below EPS, every entry stays blank.
    ''' </summary>
    Sub panel_s_dsp(ByVal resf() As Single, _
                    ByVal resi() As Integer, _
                    ByRef dsp_flag() As Integer, _
                    ByVal max_dsp As Integer)
        Dim i As Integer

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i

        If resf(0) + resf(1) + resf(2) + resf(3) < EPS Then Exit Sub

        m_dsp(0) = float_to_int_to_str(resf(0))
        m_dsp(1) = float_to_int_to_str(resf(1))
        m_dsp(2) = float_to_int_to_str(resf(0) + resf(1))
        m_dsp(3) = float_to_int_to_str(resf(2))
        m_dsp(4) = float_to_int_to_str(resf(3))
        m_dsp(5) = float_to_int_to_str(resf(2) + resf(3))
        m_dsp(6) = Format(resf(4), "###0.00")

        ' dsp_flag(6) is set when the ratio did not exceed the limit, including when no ratio was
        ' computed.
        If resi(0) <= 0 Then dsp_flag(6) = 1
    End Sub

    ''' <summary>
    ''' Writes record n to FilWrk. With flag 0 it recalculates first and writes nothing (returning
    ''' 0) if that fails; with flag 1 the arrays are stored as given. File number 1 is used, so no
    ''' other file may hold that number open.
    ''' </summary>
    Function panel_s_170(ByVal datf1() As Single, _
                         ByVal datf2() As Single, _
                         ByVal dati() As Integer, _
                         ByVal opt() As Integer, _
                         ByVal resf() As Single, _
                         ByVal resi() As Integer, _
                         ByVal title As String, _
                         ByVal n As Integer, _
                         Optional ByVal flag As Integer = 0) As Integer
        'n=確認レコード番号
        'フラグ 0:リストからの記録,1:XMLファイルからの記録
        Dim i As Integer
        Dim tmp As Short

        If flag = 0 Then
            If panel_s_150(datf1, datf2, dati, opt, resf, resi) = 0 Then
                panel_s_170 = 0
                Exit Function
            End If
        End If

        ' Field order must match panel_s_ref: the title, then 10 Singles of datf1, 18 of datf2 and
        ' 10 of resf, then 6 Shorts each of dati, opt and resi. That is 188 bytes after the title.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        Call title_fil(title, 0, (n - 1) * datsize + 1)

        For i = 0 To Dn
            FilePut(1, datf1(i))
        Next i
        For i = 0 To 17
            FilePut(1, datf2(i))
        Next i

        For i = 0 To 9
            FilePut(1, resf(i))
        Next i

        For i = 0 To Sn
            ' Integers are narrowed to Short so each takes 2 bytes; values must fit in Short's
            ' range.
            tmp = dati(i)
            FilePut(1, tmp)
        Next i

        For i = 0 To Sn
            tmp = opt(i)
            FilePut(1, tmp)
        Next i

        For i = 0 To Sn
            tmp = resi(i)
            FilePut(1, tmp)
        Next i

        FileClose(1)

        panel_s_170 = 1
    End Function

    ''' <summary>
    ''' Reads record n from FilWrk into the caller's arrays and title, mirroring the layout written
    ''' by panel_s_170, and widens the Shorts back to Integer. Returns 1 when it completes.
    ''' </summary>
    Function panel_s_ref(ByRef datf1() As Single, _
                         ByRef datf2() As Single, _
                         ByRef dati() As Integer, _
                         ByRef opt() As Integer, _
                         ByRef resf() As Single, _
                         ByRef resi() As Integer, _
                         ByRef title As String, _
                         ByVal n As Integer) As Integer
        Dim i As Integer
        Dim tmp As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        For i = 0 To Dn
            FileGet(1, datf1(i))
        Next i
        For i = 0 To 17
            FileGet(1, datf2(i))
        Next i

        For i = 0 To 9
            FileGet(1, resf(i))
        Next i

        For i = 0 To Sn
            FileGet(1, tmp)
            dati(i) = tmp
        Next i

        For i = 0 To Sn
            FileGet(1, tmp)
            opt(i) = tmp
        Next i

        For i = 0 To Sn
            FileGet(1, tmp)
            resi(i) = tmp
        Next i

        FileClose(1)

        panel_s_ref = 1
    End Function

    ''' <summary>
    ''' Resets a record before input or import: every value becomes zero and the title empty, except
    ''' the limit ratio, which starts at 1.5.
    ''' </summary>
    Sub panel_s_init(ByRef datf1() As Single, _
                     ByRef datf2() As Single, _
                     ByRef dati() As Integer, _
                     ByRef opt() As Integer, _
                     ByRef resf() As Single, _
                     ByRef resi() As Integer, _
                     ByRef title As String)
        Dim i As Integer

        For i = 0 To Dn
            datf1(i) = 0
        Next i
        datf1(4) = 1.5                      '限界耐力比

        For i = 0 To 17
            datf2(i) = 0
        Next i

        For i = 0 To Sn
            dati(i) = 0
        Next i

        For i = 0 To Sn
            opt(i) = 0
        Next i

        For i = 0 To 9
            resf(i) = 0
        Next i

        For i = 0 To Sn
            resi(i) = 0
        Next i

        title = ""
    End Sub

    ''' <summary>
    ''' Prints one page of records starting at pr_data_count. Returns the record number where the
    ''' next page starts, or 0 when the records end or a read fails. Records fill pr_yn rows per
    ''' block; with pr_xn = 1 one block fills the page, otherwise a second block to the right is
    ''' used before the page breaks.
    ''' </summary>
    Function panel_s_180(ByVal g As Graphics) As Integer
        Dim i As Integer
        Dim j As Integer
        Dim i_start As Integer
        Dim i_end As Integer
        Dim onoff As Integer
        Dim title As String
        Dim datf1(9) As Single
        Dim datf2(17) As Single
        Dim opt(Sn) As Integer
        Dim dati(Sn) As Integer
        Dim resf(Rn) As Single
        Dim resi(Sn) As Integer
        Dim maxfil As Integer
        Dim record_count As Integer
        Dim left_pos As Integer
        Dim end_flag As Integer

        panel_s_180 = 0
        maxfil = pr_page_count
        record_count = pr_data_count

        cur_x = origin_x                  'ﾌﾟﾘﾝﾄ左端
        cur_y = origin_y                  'ﾌﾟﾘﾝﾄ上端

        Call pr_page(g, maxfil)
        ' The caption is printed only on the first page.
        If maxfil = 1 Then Call pr_caption_print(g)

        left_pos = 0
        j = 0
        ' In partial mode i_end is the last selected record, so no page break is triggered after
        ' it.
        If pr_some_data = 0 Then        '全データ印字
            i_end = counter
        Else                                '一部印字
            i_end = 0
            For i = 1 To counter
                If S6Mod.onoff(i) = 1 Then i_end = i
            Next i
        End If

        ' record_count comes from pr_data_count, so each call resumes where the previous page
        ' stopped.
        For i = record_count To i_end
            onoff = 1
            If pr_some_data = 1 Then onoff = S6Mod.onoff(i)
            If onoff Then
                If panel_s_ref(datf1, datf2, dati, opt, resf, resi, title, i) > 0 Then
                    Call panel_s_181(g, datf1, datf2, dati, opt, resf, resi, title)
                    j = j + 1
                    ' Example with pr_yn = 10 and pr_xn = 2: after ten records in the left block,
                    ' j resets and printing moves to the right block. After ten more, the function
                    ' returns i+1 as the start of the next page.
                    If i < i_end And j = pr_yn Then           '改ページ
                        j = 0
                        '全部ブロックに収まらず
                        If pr_xn = 1 Or left_pos = 1 Then Return i + 1
                        '次列から印字
                        left_pos = 1
                    End If
                    '印字位置を設定
                    Call pr_set_info(left_pos, j)
                Else
                    Return 0
                End If
            End If
        Next i

        panel_s_180 = 0
    End Function

    Sub panel_s_181(ByVal g As Graphics, _
                    ByVal datf1() As Single, _
                    ByVal datf2() As Single, _
                    ByVal dati() As Integer, _
                    ByVal opt() As Integer, _
                    ByVal resf() As Single, _
                    ByVal resi() As Integer, _
                    ByVal title As String)
        Dim i As Integer
        Dim stl As String
        Dim stls(7) As String
        Dim m_font As Font
        Dim x As Single
        Dim xt(2) As String
        Dim q(7) As Single

        m_font = New Font(pr_font_name, CSng(pr_font_size1))

        pr_scale_x = 1
        pr_scale_y = 1

        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        x = 44
        '文字列初期化
        For i = 0 To 7
            q(i) = 0
        Next i

        '柱・梁の耐力比を計算しておく
        xt(0) = "左側の梁: "
        '梁左
        If opt(0) = 0 Then
            xt(1) = " なし"
            xt(2) = ""
        Else
            For i = 0 To 4
                q(i) = datf2(i)
            Next i
            Call prn_stl(15, q, dati(0), stl)
            xt(1) = stl
            Call num_out_60(resf(0), stl)
            xt(2) = "→ Mu = " & stl
        End If
        Call pr_print2(g, m_font, 1, 2, xt(0) & xt(1), x, xt(2))

        '梁右
        xt(0) = "右側の梁: "
        If opt(1) = 0 Then
            xt(1) = " なし"
            xt(2) = ""
        Else
            For i = 0 To 4
                q(i) = datf2(i + 5)
            Next i
            Call prn_stl(15, q, dati(0), stl)
            xt(1) = stl
            Call num_out_60(resf(1), stl)
            xt(2) = "→ Mu = " & stl
        End If
        Call pr_print2(g, m_font, 2, 2, xt(0) & xt(1), x, xt(2))

        '柱下
        q(4) = 0
        ' q(4) was cleared just before this because columns fill only q(0..3); otherwise a beam's
        ' fifth value would reach prn_stl.
        xt(0) = "下側の柱: "
        If opt(2) = 0 Then
            xt(1) = " なし"
            xt(2) = ""
        Else
            For i = 0 To 3
                q(i) = datf2(i + 10)
            Next i
            Call prn_stl(13, q, dati(1), stl)
            xt(1) = stl
            Call num_out_60(resf(2), stl)
            xt(2) = "→ Mu = " & stl

            Call num_out_50(datf1(0) + datf1(1), stl)

            ' An axial force smaller than EPS in size is shown as a plain 0 instead of
            ' num_out_50's output.
            If Abs(datf1(0) + datf1(1)) < EPS Then stl = "    0"
            xt(2) = xt(2) & " ( N =" & stl & " )"
        End If
        Call pr_print2(g, m_font, 3, 2, xt(0) & xt(1), x, xt(2))

        '柱上
        xt(0) = "上側の柱: "
        If opt(3) = 0 Then
            xt(1) = " なし"
            xt(2) = ""
        Else
            For i = 0 To 3
                q(i) = datf2(i + 14)
            Next i
            Call prn_stl(13, q, dati(1), stl)
            xt(1) = stl
            Call num_out_60(resf(3), stl)
            xt(2) = "→ Mu = " & stl

            Call num_out_50(datf1(2) + datf1(3), stl)
            If Abs(datf1(2) + datf1(3)) < EPS Then stl = "    0"

            xt(2) = xt(2) & " ( N =" & stl & " )"
        End If
        Call pr_print2(g, m_font, 4, 2, xt(0) & xt(1), x, xt(2))

        '柱・梁の耐力比
        xt(0) = "柱・梁の耐力比: "
        xt(1) = ""
        xt(2) = ""
        ' The ratio line is filled only when the beams carry strength. The sign follows resi(0),
        ' so it also shows < when the ratio equals the limit.
        If resf(0) + resf(1) > EPS Then
            Call num_out_60(resf(2) + resf(3), stl)
            xt(1) = " " & Trim(stl)

            Call num_out_60(resf(0) + resf(1), stl)
            xt(1) = xt(1) & " / " & Trim(stl)

            Call num_out_32(resf(4), stl)
            xt(1) = xt(1) & " =" & stl

            Call num_out_32(datf1(4), stl)
            If resi(0) > 0 Then
                xt(2) = " > " & Trim(stl)
            Else
                xt(2) = " < " & Trim(stl)
            End If
        End If
        '改行して印字
        Call pr_print1(g, m_font, 5, 2, xt(0) & xt(1) & xt(2))
        ' The font is created for each record and disposed here.
        m_font.Dispose()

    End Sub

    ''' <summary>
    ''' Exports every stored record to XmlFileName through file number 2, one Record element per
    ''' record, then optionally turns the file into HTML with a stylesheet. The arrays are reference
    ''' types, so panel_s_ref fills the caller's buffers and leaves them holding the last record.
    ''' </summary>
    Sub panel_s_190(ByVal datf1() As Single, _
                    ByVal datf2() As Single, _
                    ByVal dati() As Integer, _
                    ByVal opt() As Integer, _
                    ByVal resf() As Single, _
                    ByVal resi() As Integer, _
                    ByVal title As String)

        Dim i As Integer
        Dim strFileName As String
        Dim strRoot As String
        Dim strStyleSheet As String
        Dim strHtmFile As String
        Dim strSampleXsl As String

        strFileName = XmlFileName
        strRoot = XmlRootName
        'ファイルを開く
        FileOpen(2, strFileName, OpenMode.Output)

        Call PutDeclare()
        Call PutTagOpen(strRoot, "", -1)

        For i = 1 To counter
            If panel_s_ref(datf1, datf2, dati, opt, resf, resi, title, i) > 0 Then
                ' Records for which panel_s_ref returns 0 or less are left out.
                Call PutTagOpen("Record", "", 0)
                Call panel_s_191(datf1, datf2, dati, opt, resf, resi, title)
                Call PutTagClose("Record", 0)
            End If
        Next i

        Call PutTagClose(strRoot, -1)
        'ファイルを閉じる
        FileClose(2)

        If bMakeHtm = True Then
            strHtmFile = XmlMod.HtmFileName
            If bSampleXsl = True Then
                ' The sample stylesheet name comes from job_id; for example, job_id 7 gives
                ' Sample_S07.Xsl in xsl_path. If that file is missing, the XML stays written but
                ' no HTML is made.
                strSampleXsl = "Sample_S" & Format(job_id, "00") & ".Xsl"
                strStyleSheet = xsl_path & "\" & strSampleXsl
                If Not File.Exists(strStyleSheet) Then
                    Call err_200("スタイルシート " & strSampleXsl & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                strStyleSheet = XmlMod.XslFileName
            End If
            Call XmlMod.ExportHtm(strFileName, strStyleSheet, strHtmFile)
        End If
    End Sub

    ''' <summary>
    ''' Writes the content of one Record. Each member element carries Status 0 (and is empty) or
    ''' Status 1 with its size text, material ID and name, and Mu; columns also write NL, NE and
    ''' their sum NS. The totals and the ratio element follow, with Status = resi(0) and Limit
    ''' attributes. panel_s_201 reads back only the name, sizes, material IDs, NL and NE.
    ''' </summary>
    Sub panel_s_191(ByVal datf1() As Single, _
                    ByVal datf2() As Single, _
                    ByVal dati() As Integer, _
                    ByVal opt() As Integer, _
                    ByVal resf() As Single, _
                    ByVal resi() As Integer, _
                    ByVal title As String)

        Dim i As Integer
        Dim stl As String
        Dim stls(7) As String
        Dim a As String
        Dim Name As String
        Dim Status As String
        Dim ID As String
        Dim Value As String
        Dim q(7) As Single

        Call PutElement("Name", "", title, 1, 0)

        Name = "左の梁"
        If opt(0) = 0 Then
            a = MakeStrProp("Status", "0")
            Call PutElement(Name, a, "", 1, 0)
        Else
            Status = MakeStrProp("Status", "1")
            Call PutTagOpen(Name, Status, 1)

            For i = 0 To 4
                q(i) = datf2(i)
            Next i
            ' The material is written separately in the next element, as an ID attribute plus its
            ' name from stl_c.
            Call prn_stl(15, q, -1, stl)
            Call PutElement("部材", "", stl, 2, 0)

            ID = MakeStrProp("ID", dati(0))
            Call PutElement("鉄骨材料", ID, stl_c(dati(0)), 2, 0)

            Call PutElement("Mu", "", float_to_int_to_str(resf(0)), 2, 0)

            Call PutTagClose(Name, 1)
        End If

        Name = "右の梁"
        If opt(1) = 0 Then
            a = MakeStrProp("Status", "0")
            Call PutElement(Name, a, "", 1, 0)
        Else
            Status = MakeStrProp("Status", "1")
            Call PutTagOpen(Name, Status, 1)

            For i = 0 To 4
                q(i) = datf2(i + 5)
            Next i
            Call prn_stl(15, q, -1, stl)
            Call PutElement("部材", "", stl, 2, 0)

            ID = MakeStrProp("ID", dati(0))
            Call PutElement("鉄骨材料", ID, stl_c(dati(0)), 2, 0)

            Call PutElement("Mu", "", float_to_int_to_str(resf(1)), 2, 0)

            Call PutTagClose(Name, 1)
        End If

        Name = "下の柱"
        If opt(2) = 0 Then
            a = MakeStrProp("Status", "0")
            Call PutElement(Name, a, "", 1, 0)
        Else
            Status = MakeStrProp("Status", "1")
            Call PutTagOpen(Name, Status, 1)

            For i = 0 To 3
                q(i) = datf2(i + 10)
            Next i
            Call prn_stl(13, q, -1, stl)
            Call PutElement("部材", "", stl, 2, 0)

            ID = MakeStrProp("ID", dati(1))
            Call PutElement("鉄骨材料", ID, stl_c(dati(1)), 2, 0)

            Call PutElement("Mu", "", float_to_int_to_str(resf(2)), 2, 0)

            Call PutElement("NL", "", float_to_int_to_str(datf1(0)), 2, 0)
            Call PutElement("NE", "", float_to_int_to_str(datf1(1)), 2, 0)
            Call PutElement("NS", "", float_to_int_to_str(datf1(0) + datf1(1)), 2, 0)

            Call PutTagClose(Name, 1)
        End If

        Name = "上の柱"
        If opt(3) = 0 Then
            a = MakeStrProp("Status", "0")
            Call PutElement(Name, a, "", 1, 0)
        Else
            Status = MakeStrProp("Status", "1")
            Call PutTagOpen(Name, Status, 1)

            For i = 0 To 3
                q(i) = datf2(i + 14)
            Next i
            Call prn_stl(13, q, -1, stl)
            Call PutElement("部材", "", stl, 2, 0)

            ID = MakeStrProp("ID", dati(1))
            Call PutElement("鉄骨材料", ID, stl_c(dati(1)), 2, 0)

            Call PutElement("Mu", "", float_to_int_to_str(resf(3)), 2, 0)

            Call PutElement("NL", "", float_to_int_to_str(datf1(2)), 2, 0)
            Call PutElement("NE", "", float_to_int_to_str(datf1(3)), 2, 0)
            Call PutElement("NS", "", float_to_int_to_str(datf1(2) + datf1(3)), 2, 0)

            Call PutTagClose(Name, 1)
        End If

        Call PutElement("柱の耐力", "", float_to_int_to_str(resf(2) + resf(3)), 1, 0)
        Call PutElement("梁の耐力", "", float_to_int_to_str(resf(0) + resf(1)), 1, 0)

        a = MakeStrProp("Status", resi(0))

        '丸めて有効桁数を考慮した数値に直す
        Call num_out_32(datf1(4), stl)
        a = a & MakeStrProp("Limit", stl)
        Call num_out_32(resf(4), stl)

        Call PutElement("耐力比", a, stl, 1, 0)

    End Sub

    '***************   すべてのファイルをＸＭＬから読み込む
    Function panel_s_200(ByVal datf1() As Single, _
                         ByVal datf2() As Single, _
                         ByVal dati() As Integer, _
                         ByVal opt() As Integer, _
                         ByVal resf() As Single, _
                         ByVal resi() As Integer, _
                         ByVal title As String) As Integer
        ' Replaces the work file with the records in XmlFileName and returns how many were stored,
        ' or 0 on failure.
        Dim i As Integer
        Dim j As Integer
        Dim cur As Integer
        Dim reader As New XmlTextReader(XmlFileName)
        ' With no resolver, the reader does not fetch external DTDs or entities.
        reader.XmlResolver = Nothing

        cur = 0
        'Workファイルを一時ファイルに待避
        If File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If

        Try
            Do While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        ' Each record starts from the panel_s_init defaults. Results and the limit
                        ' are not read from the XML, so they stay 0 and 1.5, and panel_s_170 with
                        ' flag 1 stores them without recalculation.
                        Call panel_s_init(datf1, datf2, dati, opt, resf, resi, title)
                        If panel_s_201(datf1, datf2, dati, opt, resf, resi, title, reader) > 0 Then
                            cur = cur + 1
                            Call panel_s_170(datf1, datf2, dati, opt, resf, resi, title, cur, 1)
                        End If
                    End If
                End If
            Loop
        Catch ex As Exception
            ' Any exception while reading counts as no import, even if some records were already
            ' written.
            cur = 0
        End Try

        reader.Close()
        ' With nothing imported, the backup is copied back over the partly written work file. The
        ' temporary file is removed in either case.
        If cur = 0 Then
            Call err_100(80, 0)
            If File.Exists(FilTmp) Then FileCopy(FilTmp, FilWrk)
        End If
        If File.Exists(FilTmp) Then File.Delete(FilTmp)
        Return cur
    End Function

    ''' <summary>
    ''' Reads nodes up to the end of the current Record and fills the arrays, returning 1 there or 0
    ''' if the document ends first. Name keeps the last element name, so each text node is routed by
    ''' the element that encloses it.
    ''' </summary>
    Private Function panel_s_201(ByRef datf1() As Single, _
                                 ByRef datf2() As Single, _
                                 ByRef dati() As Integer, _
                                 ByRef opt() As Integer, _
                                 ByRef resf() As Single, _
                                 ByRef resi() As Integer, _
                                 ByRef title As String, _
                                 ByRef reader As XmlTextReader) As Integer
        Dim Name As String
        Dim Value As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim stl(7) As Single
        Dim el As Integer

        ' el tracks the member being read: -1 none, 0/1 beams, 2/3 columns. Text under a member
        ' with Status 0 is ignored, so its opt stays 0.
        el = -1
        Try
            Do While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    Name = reader.Name
                    Select Case Name
                        Case "左の梁"
                            el = 0
                            If GetIntAttr(reader, "Status") = 0 Then el = -1
                        Case "右の梁"
                            el = 1
                            If GetIntAttr(reader, "Status") = 0 Then el = -1
                        Case "下の柱"
                            el = 2
                            If GetIntAttr(reader, "Status") = 0 Then el = -1
                        Case "上の柱"
                            el = 3
                            If GetIntAttr(reader, "Status") = 0 Then el = -1
                        Case "鉄骨材料" '属性があるだけ
                            ' The material ID is shared by both beams (dati(0)) or both columns
                            ' (dati(1)), so the later member of a pair overwrites the earlier
                            ' one's ID.
                            If el = 0 Or el = 1 Then
                                dati(0) = GetIntAttr(reader, "ID")
                            ElseIf el = 2 Or el = 3 Then
                                dati(1) = GetIntAttr(reader, "ID")
                            End If
                    End Select
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    Value = reader.Value
                    Select Case Name
                        Case "Name"
                            title = Value
                        Case "部材"
                            If el <> -1 Then
                                ' get_stl_memb parses the size text into stl. Beams take five
                                ' values and columns four, and reading a size is what switches the
                                ' member on in opt.
                                Call get_stl_memb(Value, i, j, stl, 1)
                                If el = 0 Then
                                    For k = 0 To 4
                                        datf2(k) = stl(k)
                                    Next k
                                    opt(0) = 1
                                ElseIf el = 1 Then
                                    For k = 0 To 4
                                        datf2(k + 5) = stl(k)
                                    Next k
                                    opt(1) = 1
                                ElseIf el = 2 Then
                                    For k = 0 To 3
                                        datf2(k + 10) = stl(k)
                                    Next k
                                    opt(2) = 1
                                ElseIf el = 3 Then
                                    For k = 0 To 3
                                        datf2(k + 14) = stl(k)
                                    Next k
                                    opt(3) = 1
                                End If
                            End If
                        ' Axial force parts are kept only for columns.
                        Case "NL"
                            If el = 2 Then
                                datf1(0) = str_to_float(Value)
                            ElseIf el = 3 Then
                                datf1(2) = str_to_float(Value)
                            End If
                        Case "NE"
                            If el = 2 Then
                                datf1(1) = str_to_float(Value)
                            ElseIf el = 3 Then
                                datf1(3) = str_to_float(Value)
                            End If
                    End Select
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    Select Case reader.Name
                        Case "左の梁", "右の梁", "下の柱", "上の柱"
                            el = -1
                        Case "Record"
                            Return 1
                    End Select
                End If
            Loop
        Catch ex As Exception
            ' An error is reported and passed on, so panel_s_200 discards the whole import.
            Call err_100(81, 0)
            Throw
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Builds the PDF by calling panel_s_180 once per page, starting at record 1 on page 1, until
    ''' it returns 0; each returned value is the first record of the next page. Nothing is produced
    ''' when pr_xn or pr_yn is 0.
    ''' </summary>
    Sub panel_s_pdf()
        pr_page_count = 1
        pr_data_count = 1
        Call pdf_init()

        If pr_xn = 0 Or pr_yn = 0 Then              '改ページ分割なし
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        _pdf = 1            '実行起動
        Do
            pr_data_count = panel_s_180(Nothing)      '項目出力
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            ' The page number advances before NewPage, and no page is added after the final 0.
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop
        _pdf = 0
        _c1pdf.Save(PdfFileName)
        ' After saving, the user may open the file with its associated program; if starting it
        ' fails, the error is reported rather than thrown.
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each dialog helper records the front form's position in cur_left and cur_top, shows the
    ''' dialog modally and disposes it. Form.ActiveForm must return a form when these helpers run,
    ''' because its Left and Top are read directly.
    ''' </summary>
    Public Sub load_prn_style()
        Dim frm As Form
        Dim dlg As frmPrnStyle

        frm = Form.ActiveForm    '一番前面にあるフォーム
        dlg = New frmPrnStyle    'ダイアログの生成
        cur_left = frm.Left
        cur_top = frm.Top
        'ダイアログの表示
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Returns 1 when the dialog closes with OK, otherwise 0; load_title, load_delete, load_sort
    ''' and load_exp_xml follow the same rule.
    ''' </summary>
    Public Function load_print_data() As Integer
        Dim frm As Form
        Dim dlg As frmPrnData

        frm = Form.ActiveForm    '一番前面にあるフォーム
        dlg = New frmPrnData    'ダイアログの生成
        cur_left = frm.Left
        cur_top = frm.Top
        load_print_data = 0
        'ダイアログの表示
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If
        dlg.Dispose()
    End Function

    Public Function load_title() As Integer
        Dim frm As Form
        Dim dlg As frmTitle

        frm = Form.ActiveForm    '一番前面にあるフォーム
        dlg = New frmTitle    'ダイアログの生成
        cur_left = frm.Left
        cur_top = frm.Top
        load_title = 0
        'ダイアログの表示
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        dlg.Dispose()
    End Function
    Public Function load_delete() As Integer
        Dim frm As Form
        Dim dlg As frmDelete

        frm = Form.ActiveForm    '一番前面にあるフォーム
        dlg = New frmDelete    'ダイアログの生成
        cur_left = frm.Left
        cur_top = frm.Top
        load_delete = 0
        'ダイアログの表示
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        dlg.Dispose()
    End Function
    Public Function load_sort() As Integer
        Dim frm As Form
        Dim dlg As frmSort

        frm = Form.ActiveForm    '一番前面にあるフォーム
        dlg = New frmSort    'ダイアログの生成
        cur_left = frm.Left
        cur_top = frm.Top
        load_sort = 0
        'ダイアログの表示
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        dlg.Dispose()
    End Function

    Public Function load_exp_xml() As Integer
        Dim frm As Form
        Dim dlg As frmExpXml

        frm = Form.ActiveForm    '一番前面にあるフォーム
        dlg = New frmExpXml    'ダイアログの生成
        cur_left = frm.Left
        cur_top = frm.Top
        load_exp_xml = 0
        'ダイアログの表示
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        dlg.Dispose()
    End Function

End Module
