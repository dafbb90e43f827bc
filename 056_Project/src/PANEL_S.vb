' Calculates the strength of a steel beam-column joint panel, and stores, prints and exchanges
' those calculations. panel_s_150 checks one record's inputs, gets each beam's and column's
' strength from panel_s_151, and compares the panel's strength with the beam sum, or with the
' column sum when that is smaller, filling resf and resi. Records live in fixed-size slots of the
' binary work file FilWrk. panel_s_170 writes a slot and panel_s_ref reads it back in the same
' field order, and the printing, PDF and XML export paths all read records through panel_s_ref.
' XML import rebuilds the work file record by record through panel_s_201 and panel_s_170, and the
' load_ routines show modal dialogs.
Imports System.IO
Imports System.Xml

Public Module Panel_s

    Public frmMain As frmPanel_s
    Public stl_mat As Integer
    Public blt_n As Integer
    Public htb_mat As Integer
    Public blt_d As Integer
    Public blt_p As Integer
    ''' <summary>
    ''' Per-material values indexed by a material number (dati(0) for beams, dati(1) for columns).
    ''' panel_s_151 scales an entry by 10 and panel_s_150 by 100 to get the stresses they use, so
    ''' material indexes must stay within 0 to 8.
    ''' </summary>
    Public stl_f(8) As Single
    Public stl_40(8) As Single
    Public blt_r(4) As Single
    ''' <summary>
    ''' Material names, indexed the same way as stl_f, which panel_s_191 writes to XML.
    ''' </summary>
    Public stl_c(8) As String
    Public blt_c(4) As String
    Public htb_c(2) As String
    Public blt_h As Single

    ''' <summary>
    ''' Tolerance below which a member size counts as missing in the input checks, and below which
    ''' the governing strength sum counts as zero so no ratio is formed.
    ''' </summary>
    Private Const EPS As Single = 0.001!
    Private Const EPP As Single = 0.0001!
    ''' <summary>
    ''' Upper index of datf1, dati and resf, so each of those arrays holds 10 entries and every
    ''' stored loop runs 0 to Dn.
    ''' </summary>
    Public Const Dn As Integer = 9
    Public Const Sn As Integer = 9
    Public Const Rn As Integer = 9
    Public Const MAX_RESF As Integer = 7
    '
    '
    Private Const DATA_BYTE_OLD As Integer = 255
    ''' <summary>
    ''' Size in bytes of one record slot in the work file; record n starts at byte (n - 1) * datsize
    ''' + 1.
    ''' </summary>
    Private Const DATA_BYTE     As Integer = 255
    '
    Public svf1(3) As Single
    Public svi1(3) As Integer
    ''' <summary>
    ''' Eight result strings, indexes 0 to 7, filled by panel_s_dsp for the screen.
    ''' </summary>
    Public m_dsp(7) As String
    '
    '==========================================================================
    '   計算プログラムメイン
    '==========================================================================
    Sub Main()
        ' When user information cannot be obtained, the application exits before the main form is
        ' ever created.
        If get_user_info() = False Then
            Call Application.Exit()
        Else
            Call Application.EnableVisualStyles()
            Call Application.Run(New frmPanel_s)
        End If
    End Sub
    '
    '==========================================================================
    '   外部変数の定義
    '==========================================================================
    Public Sub ext_def()
        '外部変数の定義
        counter = 0      '登録されている全入力データの数
        current = 0      '現在処理中の入力データ位置
        mode = 0         '計算処理のモード     0:一括処理  1:単独処理
        t_count = 0      'はさみ撃ちカウンタ
        ' datsize must be set before panel_s_170 or panel_s_ref run, because it fixes where every
        ' record slot starts.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""    '作業データファイル名
        cur_path = ""     '作業データファイル パス
        'プリントレイアウト情報の定義
        pr_xw = 76      'プリント／プレビュー画面用紙横幅
        pr_yw = 7       'プリント／プレビュー画面用紙縦幅
        PicScale = 0.686!   'ピクチャーボックスの倍率
        MainFormWidth = 648   '計算プログラムの幅
        MainFormHeight = 508  '計算プログラムの高さ
        '印刷項目の初期化
        stl_def()
        stl_def_add()
        '作業データ名の取得
        Call get_file_name()

    End Sub

    ''' <summary>
    ''' Checks one record and computes member and panel strengths. datf2 holds five size values per
    ''' member in blocks (left beam 0-4, right beam 5-9, lower column 10-14, upper column 15-19),
    ''' datf1(0..3) the column axial forces, dati(0) beam material, dati(1) column material, dati(2)
    ''' column section kind, dati(3) whether column strengths are calculated, opt(0..3) which
    ''' members exist. Results: resf(0..3) member strengths, resf(4) governing sum, resf(5) panel
    ''' strength, resf(6) their ratio, resi(0) and resi(1) flags. Returns 1 on success, 0 after
    ''' reporting an input error.
    ''' </summary>
    Public Function panel_s_150(ByRef datf1() As Single, _
                                ByRef datf2() As Single, _
                                ByRef dati() As Integer, ByRef opt() As Integer, _
                                ByRef resf() As Single, ByRef resi() As Integer) As Integer

        Dim i, j, jc, err_no As Integer
        Dim width, h1, e1, e, Nu As Single
        Dim b, H, NL, Nm, db, hh, tw, tf, Md, ds As Single
        Dim shape(4) As Single
        Dim Nt As Single
        Dim c As Integer
        Dim N As Single

        '-------------------------------------------------------------------------
        '   初期設定
        '-------------------------------------------------------------------------
        panel_s_150 = 0
        stl_def()               ''   2005.6.22 added
        ' Results are cleared first, so a record that fails the checks returns with all strengths
        ' and flags at zero.
        For i = 0 To Dn
            resf(i) = 0
        Next i
        For i = 0 To 5
            resi(i) = 0
        Next i
        '--------------------------------------------------------------------------
        '   梁の有無チェック
        '--------------------------------------------------------------------------
        opt(2) = 1      '上下柱必ずチェック
        err_no = 0      '必須入力項目
        If opt(0) + opt(1) = 0 Then             '   梁全てなし
            err_no = 1
        Else
            '   必要な部材名があり?
            For jc = 0 To 19
                ' Each failing check overwrites err_no, so the message shown is for the last
                ' failing item: column sizes win over beam sizes, and the material check after the
                ' loop wins over both. jc 14 and 19 never reach the column cases, because the
                ' first matching Case takes them.
                Select Case jc
                    Case 4, 9, 14, 19
                        '       荷重スパンは何もしない
                    Case 0, 1, 2, 3                                     ' 梁
                        If opt(0) > 0 Then
                            If datf2(jc) < EPS Then err_no = 2
                        End If
                    Case 5, 6, 7, 8                                     ' 梁
                        If opt(1) > 0 Then
                            If datf2(jc) < EPS Then err_no = 2
                        End If
                    Case 10, 11, 12, 13, 14                             ' 下部柱
                        ' How many lower-column sizes are required depends on the section kind:
                        ' kinds 0 and 1 need jc 10 to 13, kind 2 needs 10 to 12, kind 3 needs 10
                        ' and 11, and any larger kind checks none.
                        If dati(2) < 2 And jc < 14 Then
                            If datf2(jc) < EPS Then err_no = 3
                        ElseIf dati(2) = 2 And jc < 13 Then
                            If datf2(jc) < EPS Then err_no = 3
                        ElseIf dati(2) = 3 And jc < 12 Then
                            If datf2(jc) < EPS Then err_no = 3
                        End If
                    Case 15, 16, 17, 18, 19                 ' 上部柱
                        ' Upper-column sizes are checked only when that column exists, with the
                        ' same counts per section kind.
                        If opt(3) = 1 Then
                            If dati(2) < 2 And jc < 19 Then
                                If datf2(jc) < EPS Then err_no = 3
                            ElseIf dati(2) = 2 And jc < 18 Then
                                If datf2(jc) < EPS Then err_no = 3
                            ElseIf dati(2) = 3 And jc < 17 Then
                                If datf2(jc) < EPS Then err_no = 3
                            End If
                        End If 'end of opt
                End Select
            Next     'next jc
            If dati(2) < 2 Then                                     ' four(角形)
                ' For section kinds 0 and 1, a column material index above 5 is rejected.
                If dati(1) > 5 Then err_no = 4
            End If
        End If      'end of opt
        '--------------------------------------------------------------------------
        '   必須入力項目のチェック
        '--------------------------------------------------------------------------
        If err_no > 0 Then                          ' err_no must be 1-4
            Select Case err_no
                Case 1
                    Call err_200("少なくとも一つの梁が必要です", 0)
                Case 2
                    Call err_300("梁の部材サイズ")
                Case 3
                    Call err_300("柱の部材サイズ")
                Case 4
                    Call err_300("柱の使用鋼材")
            End Select
            Exit Function
        End If
        '--------------------------------------------------------------------------
        '   梁の耐力
        '--------------------------------------------------------------------------
        If opt(0) <> 0 Then
            '   My   for 左の梁
            For jc = 0 To 4
                shape(jc) = datf2(jc)
            Next
            ' Beams go through panel_s_151 as section kind 0 with zero axial force, reusing its
            ' section handling; the 0.01 factor scales that result into resf.
            resf(0) = 0.01 * panel_s_151(0, shape, dati(0), 0)
        End If
        If opt(1) <> 0 Then
            '   My   for 右の梁
            For jc = 0 To 4
                shape(jc) = datf2(5 + jc)
            Next     'next jc
            resf(1) = 0.01 * panel_s_151(0, shape, dati(0), 0)
        End If
        '--------------------------------------------------------------------------
        '   柱の耐力
        '--------------------------------------------------------------------------
        If dati(3) = 1 Then
            If opt(2) <> 0 Then                                     '  下の柱
                For jc = 0 To 4
                    shape(jc) = datf2(10 + jc)
                Next   'next jc
                Nu = datf1(0) + datf1(1)    '座屈応力度を求める圧縮力 Nu (kN)
                resf(2) = 0.01 * panel_s_151(dati(2), shape, dati(1), Nu)
            End If
            If opt(3) <> 0 Then                                     '  上の柱
                For jc = 0 To 4
                    shape(jc) = datf2(15 + jc)
                Next   'next jc
                Nu = datf1(2) + datf1(3)
                resf(3) = 0.01 * panel_s_151(dati(2), shape, dati(1), Nu)
            End If 'end of opt(3)
        End If '(End of dati(3))
        '--------------------------------------------------------------------------
        '   柱梁接合部パネルの耐力
        '--------------------------------------------------------------------------
        '  boned section height
        If opt(0) = 1 And opt(1) = 0 Then                       '  左梁のみ有り
            hh = datf2(0) - datf2(3)
        ElseIf opt(0) = 0 And opt(1) = 1 Then                       '  右梁のみ有り
            hh = datf2(5) - datf2(8)
        ElseIf (datf2(0) - datf2(3)) > (datf2(5) - datf2(8)) Then     '  両梁有り
            hh = datf2(0) - datf2(3)
        Else
            hh = datf2(5) - datf2(8)
        End If
        '-------------------------------------------------------------- ----------
        '   許容応力度式 断面２次ﾓｰﾒﾝﾄの求め方
        '--------------------------------------------------------------------------
        For jc = 0 To 4
            shape(jc) = datf2(10 + jc)
        Next   'next jc
        ' Md combines hh with the column section values by kind. Kind 0 uses
        ' (shape(0)-shape(3))*shape(2). Kind 1 uses twice shape(1)*shape(3). Kind 2 uses
        ' (shape(0)-shape(2))*shape(2) with factor 1.7778. Any other kind uses
        ' (shape(0)-shape(1))*shape(1) with factor pi/2.
        If dati(2) = 0 Then
            '    角形鋼材 判定式(7.6)
            ds = shape(0) - shape(3)
            tf = shape(2)
            Md = hh * ds * tf
        ElseIf dati(2) = 1 Then
            '   溶接組立 判定式(7.7)
            tw = shape(1)
            db = shape(3)
            Md = 2 * hh * tw * db
        ElseIf dati(2) = 2 Then
            '   円形鋼材 判定式(7.8)
            ds = shape(0) - shape(2)
            tf = shape(2)
            Md = 1.7778 * hh * ds * tf
        Else
            '   鋼管　　 判定式(7.9)
            ds = shape(0) - shape(1)
            tf = shape(1)
            Md = CSng(Math.PI) / 2 * hh * ds * tf
        End If
        '
        '   鉄骨の許容せん断力度fs(N/mm2)
        '
        e1 = stl_f(dati(1))
        e1 = 100 * e1
        '
        '   柱梁接合部の終局せん断強度　My (N･m)   4.2　（判定式４.５）
        '
        Nt = 0.7698 * Md * e1      'N･cm
        Nt = 0.000001 * Nt         'kN･m  (kN･m  )
        '
        e = resf(0) + resf(1)
        If dati(3) = 1 And (resf(0) + resf(1)) > (resf(2) + resf(3)) Then
            e = resf(2) + resf(3)   ' (kN･m  )
            resi(1) = 1           ' 柱が梁より小さい
        End If
        '
        '   柱梁接合部の終局せん断強度pMy （kN･m) と 梁強度∑My (kN･m)
        '   との比較
        If e > EPS Then
            resf(6) = Nt / e           'α値
            If Nt > e Then
                resi(0) = 1        ' Ｍｙ＞∑My
            End If
        End If
        resf(4) = e
        resf(5) = Nt
        '
        panel_s_150 = 1

    End Function
    '
    '==========================================================================
    '   鉄骨の短期許容圧縮応力度計算
    '==========================================================================
    Private Function panel_s_151(ByVal id As Integer, ByVal shape() As Single, _
                                       ByVal mat As Integer, ByVal nd As Single) As Single
        ' Returns a member's stress value from section kind id (kinds 0 and 1 share one area
        ' formula, kind 2 and any other kind each have their own), material index mat and axial
        ' force nd. Each branch turns shape into section values, takes a factor a from hp_ai,
        ' bx_ai or pi_ai, computes the area df and the capacity lh = df * e. It then returns 0
        ' when nd exceeds lh, e * a when nd/lh is at or below a limit set by the section, and a
        ' reduced e * a otherwise.
        Dim d1(7) As Single
        Dim h As Single
        Dim e As Single
        Dim tw, db, df, tf, d, ad, lh, a, b, t As Single
        Dim e1, n, esu, r As Single

        '
        '   鉄骨の許容応力度 ( N/mm2 )
        '  7.3.1 表7.1
        e = stl_f(mat)
        e = 10 * e              'kN/cm2 → N/mm2 変換
        ' Only the size of the axial force counts, so tension and compression are treated alike.
        nd = Math.Abs(nd)
        '
        '    2010.11.11 角形、円形、鋼管を一つに纏めた
        '
        If id = 0 Then
            b = 0.1 * shape(0)      'm
            ad = 0.1 * shape(1)     'm
            tw = 0.1 * shape(2)     'm
            db = 0.1 * shape(3)     'm
            tf = 0.1 * shape(4)     'm
            ' hp_ai fills d1. Kind 0 takes d1(3) as its factor, while kind 1 takes d1(4) from the
            ' same routine.
            hp_ai(shape, d1)        ' ⅰ' added 2010.11.18
            a = d1(3)             ' ⅰ' added 2010.11.18
            ' The area is two flange terms of db * ad plus the web term tw * (b - 2 * db).
            df = 2 * db * ad + tw * (b - 2 * db)     '断面積  d (m2)
            lh = df * e              ' N/mm2 to kN/cm2へもどす
            If nd > lh Then
                e1 = 0      '許容応力度 = 0
            ElseIf nd / lh <= tw * (b - 2 * db) / (2 * df) Then
                esu = e * a        'α値
                e1 = esu   'N/mm2
            Else
                esu = e * a * 1.14 * (1 - nd / lh)
                e1 = esu   'N/mm2
            End If
        ElseIf id = 1 Then
            b = 0.1 * shape(0)      'm
            ad = 0.1 * shape(1)     'm
            tw = 0.1 * shape(2)     'm
            db = 0.1 * shape(3)     'm
            tf = 0.1 * shape(4)     'm
            hp_ai(shape, d1)
            a = d1(4)             ' ⅱ' added 2010.11.18
            df = 2 * db * ad + tw * (b - 2 * db)     '断面積  d (m2)
            lh = df * e              ' N/mm2 to kN/cm2へもどす
            If nd > lh Then
                e1 = 0      '許容応力度 = 0
            ElseIf nd / lh <= tw * (b - 2 * db) / df Then
                esu = e * a        'α値
                e1 = esu   'N/mm2
            Else
                t = tw * (b - 2 * db) * e
                t = (nd - t) / (lh - t)
                esu = e * a * (1 - t * t)
                e1 = esu   'N/mm2
            End If
        ElseIf id = 2 Then
            b = 0.1 * shape(0)      'm
            ad = 0.1 * shape(1)     'm
            tw = 0.1 * shape(2)     'm
            ' Kind 2 takes both tw and db from shape(2) and tf from shape(3). Its area doubles the
            ' web term of the kind 0 formula, and its limit uses b - tf instead of b - 2 * db.
            db = 0.1 * shape(2)     'm
            tf = 0.1 * shape(3)     'm
            bx_ai(shape, d1)        'for 角形(not STKR400)
            a = d1(3)             ' ⅲ' added 2010.11.18
            df = 2 * ad * db + 2 * tw * (b - 2 * db)     '断面積  d (m2)
            lh = df * e              ' N/mm2 to kN/cm2へもどす
            If nd > lh Then
                e1 = 0      '許容応力度 = 0
            ElseIf nd / lh <= 2 * tw * (b - tf) / df Then
                esu = e * a        'α値
                e1 = esu           'N/mm2
            Else
                esu = e * a * 1.14 * (1 - nd / lh)
                e1 = esu           'N/mm2
            End If
        Else
            ' db is half the scaled outer value shape(0), so df is the ring area pi * (db^2 - (db
            ' - tw)^2). For shape(0) = 20 and shape(1) = 1 that is pi * (1 - 0.81), about 0.597.
            db = 0.1 * shape(0) / 2
            tw = 0.1 * shape(1)     'm
            pi_ai(shape, d1)        'for 鋼管の座屈長さKl=0.5r  2007.3.31 added
            a = d1(3)             ' ⅳ' added 2010.11.18
            df = CSng(Math.PI) * (db * db - (db - tw) * (db - tw))
            lh = df * e              ' N/mm2 to kN/cm2へもどす
            If nd > lh Then
                e1 = 0      '許容応力度 = 0
            ElseIf nd / lh <= 0.2 Then
                esu = e * a        'α値
                e1 = esu   'N/mm2
            Else
                esu = e * a * 1.25 * (1 - nd / lh)
                e1 = esu   'N/mm2
            End If
        End If

        panel_s_151 = e1

    End Function
    '
    '=====================================================================================
    '  display
    '=====================================================================================
    Public Sub panel_s_dsp(ByVal resf() As Single, ByVal resi() As Integer, _
                           ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        ' Builds the screen strings in m_dsp from one record's results: 0-2 beams and their sum,
        ' 3-5 columns and their sum, 6 the panel strength resf(5), 7 the governing sum resf(4)
        ' prefixed by the comparison. max_dsp must not exceed 7, and dsp_flag must hold max_dsp +
        ' 1 entries, since both are cleared up to that index.
        Dim i As Integer
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i
        '---
        If resf(0) + resf(1) + resf(2) + resf(3) < 0.001 Then        'エラーあり
            Exit Sub
        End If
        m_dsp(0) = float_to_int_to_str(resf(0))
        m_dsp(1) = float_to_int_to_str(resf(1))
        m_dsp(2) = float_to_int_to_str(resf(0) + resf(1))
        ' Column strings are filled only when column strengths were computed, so those rows stay
        ' blank otherwise.
        If resf(2) + resf(3) > 0.001 Then           'row for 柱
            m_dsp(3) = float_to_int_to_str(resf(2))
            m_dsp(4) = float_to_int_to_str(resf(3))
            m_dsp(5) = float_to_int_to_str(resf(2) + resf(3))
        End If
        m_dsp(6) = float_to_int_to_str(resf(5))
        m_dsp(7) = float_to_int_to_str(resf(4))
        ' "> " means the panel exceeds the governing sum. Otherwise "< " is shown and dsp_flag(7)
        ' is raised so that row can be marked.
        If resi(0) > 0 Then
            m_dsp(7) = "> " + m_dsp(7)
        Else
            m_dsp(7) = "< " + m_dsp(7)
            dsp_flag(7) = 1
        End If


    End Sub

    Public Function panel_s_170(ByVal datf1() As Single, _
                                ByVal datf2() As Single, _
                                ByVal dati() As Integer, _
                                ByVal opt() As Integer, _
                                ByVal resf() As Single, ByVal resi() As Integer, _
                                ByVal title As String, _
                                ByVal n As Integer, _
                     Optional ByVal flag As Integer = 0) As Integer
        '
        Dim j, i As Integer
        ' Stores one record in slot n of the work file. With flag 0 the record is checked and
        ' calculated first, and nothing is written on failure (returns 0). Any other flag writes
        ' the arrays as they are, which XML import uses. Integer fields are narrowed to Short on
        ' disk, so a value outside the Short range would raise an overflow.
        Dim datas As Short
        '
        If flag = 0 AndAlso panel_s_150(datf1, datf2, dati, opt, resf, resi) = 0 Then
            panel_s_170 = 0
            Exit Function
        End If
        '---
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        ' For example, n = 3 with datsize 255 starts at byte 511. The fields below follow wherever
        ' title_fil leaves the position and take 204 bytes (40 Singles at 4 bytes, 22 Shorts at
        ' 2), so the title plus the fields must fit in datsize bytes or the next slot is
        ' overwritten.
        j = (n - 1) * datsize + 1
        Call title_fil(title, 0, j)
        '
        For i = 0 To Dn
            FilePut(1, datf1(i))
        Next i
        '
        For i = 0 To 19
            FilePut(1, datf2(i))
        Next i
        '
        For i = 0 To Dn
            FilePut(1, resf(i))
        Next i
        '
        For i = 0 To Dn
            datas = dati(i)
            FilePut(1, datas)
        Next i
        '
        For i = 0 To 5
            datas = opt(i)
            FilePut(1, datas)
        Next i
        '
        For i = 0 To 5          '旧 Interim Code
            datas = resi(i)
            FilePut(1, datas)
        Next i
        '
        '   end  旧 Interim Code
        '---
        FileClose(1)
        '
        panel_s_170 = 1

    End Function

    Public Function panel_s_ref(ByRef datf1() As Single, _
                                ByRef datf2() As Single, _
                                ByRef dati() As Integer, ByRef opt() As Integer, _
                                ByRef resf() As Single, ByRef resi() As Integer, _
                                ByRef title As String, ByVal n As Integer) As Integer
        '
        Dim i, j As Integer
        ' Reads slot n back into the arrays and title in the same order panel_s_170 writes it,
        ' widening Shorts to Integer. It has no failure return of its own; file errors surface as
        ' exceptions.
        Dim datas As Short
        '
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        j = (n - 1) * datsize + 1
        ' Passes mode 1 to title_fil here, where panel_s_170 passes 0 when writing.
        Call title_fil(title, 1, j)
        '
        For i = 0 To Dn
            FileGet(1, datf1(i))
        Next i
        '
        For i = 0 To 19
            FileGet(1, datf2(i))
        Next i
        '
        For i = 0 To Dn
            FileGet(1, resf(i))
        Next i
        '
        For i = 0 To Dn
            FileGet(1, datas)
            dati(i) = datas
        Next i
        '
        For i = 0 To 5
            FileGet(1, datas)
            opt(i) = datas
        Next i
        '
        For i = 0 To 5      '　旧　Interim Code
            FileGet(1, datas)
            resi(i) = datas
        Next i
        '
        '   end of 旧　Interim Code
        '
        '---
        FileClose(1)
        '
        panel_s_ref = 1
        '
    End Function

    Public Sub panel_s_init(ByRef datf1() As Single, _
                            ByRef datf2() As Single, _
                            ByRef dati() As Integer, ByRef opt() As Integer, _
                            ByRef resf() As Single, ByRef resi() As Integer, _
                            ByRef title As String)
        ' Clears every input and result array and the title, so an imported record starts from
        ' zeros. Array sizes must match the loops: 10 entries for datf1, dati and resf, 20 for
        ' datf2, 6 for opt and resi.
        Dim i As Integer
        '
        For i = 0 To Dn
            datf1(i) = 0
        Next i
        '
        For i = 0 To 19
            datf2(i) = 0
        Next i
        '
        For i = 0 To Dn
            dati(i) = 0
        Next i
        '
        For i = 0 To 5
            opt(i) = 0
        Next i
        '
        For i = 0 To Dn
            resf(i) = 0
        Next i
        '
        For i = 0 To 5
            resi(i) = 0
        Next i
        '   旧　Interim Code
        '
        '   end of 旧　interim Code
        '
        title = ""

    End Sub
    '
    '=====================================================================================
    '   印刷処理
    '=====================================================================================
    Public Function panel_s_180(ByVal g As System.Drawing.Graphics) As Integer
        '
        Dim h As Single
        ' Prints one page of records and returns the record number the next page starts from, or 0
        ' when all are printed. It reads pr_page_count and pr_data_count and lays records out in
        ' pr_yn rows per block, with at most two blocks per page. It uses local arrays, so the
        ' caller's record is untouched.
        Dim datf1(Dn) As Single
        Dim datf2(19) As Single
        Dim dati(Dn) As Integer
        Dim opt(5) As Integer
        Dim resf(Dn) As Single
        Dim resi(5) As Integer
        Dim title As String
        Dim ic, j, i As Integer
        Dim pn, pd, nd As Integer
        Dim np As Integer
        '
        np = pr_page_count                ' 印刷ページ番号
        i = pr_data_count               ' 1=第1データから印刷
        '
        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, np)           ' page cleare. 2004/1/17 inserted
        If np = 1 Then Call pr_caption_print(g)        ' page cleare. 2004/1/17 inserted
        '
        '   印刷終了データ番号の決定
        '
        If pr_some_data = 0 Then                    ' 全データ印刷
            j = counter
        Else
            j = 0                               ' 範囲指定
            For ic = 1 To counter
                If onoff(ic) = 1 Then
                    j = ic
                End If
            Next
        End If
        '---
        pn = 0              ' データ行数をカウントする変数
        pd = 0
        '   データ（行）毎の印刷ブロック
        '
        For ic = i To j
            nd = 1
            If pr_some_data = 1 Then nd = onoff(ic)
            If nd <> 0 Then                ' データの使用・不使用チェック
                If panel_s_ref(datf1, datf2, dati, opt, resf, resi, title, ic) > 0 Then
                    panel_s_181(g, datf1, datf2, dati, opt, resf, resi, title)
                    pd = pd + 1
                    ' No break is returned after record j, so the last record never starts
                    ' an empty page.
                    If ic < j And pd = pr_yn Then
                        pd = 0
                        If pr_xn = 1 Or pn = 1 Then
                            panel_s_180 = ic + 1
                            Exit Function
                        End If
                        pn = 1
                    End If
                    Call pr_set_info(pn, pd)
                Else
                    panel_s_180 = 0
                    Exit Function
                End If
            End If
        Next ic
        '
        panel_s_180 = 0  'End of the data
        '
    End Function

    Public Sub panel_s_181(ByVal g As System.Drawing.Graphics, _
                           ByVal datf1() As Single, ByVal datf2() As Single, _
                           ByVal dati() As Integer, ByVal opt() As Integer, _
                           ByVal resf() As Single, ByVal resi() As Integer, _
                           ByVal title As String)
        '
        Dim shape(7) As Single

        ' Draws one record: the title, a frame, one row per member with its sizes and strength,
        ' and a final row comparing the panel strength with the governing sum. jh is the column
        ' where the right-hand text starts.
        Dim a(2) As String
        Dim font As Font
        Dim ic As Integer
        Dim s As String
        Dim jh As Single
        Dim je As Integer
        '
        font = New Font(pr_font_name, pr_font_size1)
        pr_scale_x = 1
        pr_scale_y = 1
        Call pr_title_print(g, title, 0)    'タイトル（計算書番号）の印刷
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)    '大きな枠

        jh = 44             'changed from 42 (2010.11.23)

        ' shape has eight entries, but only 0 to 4 are filled from datf2; clearing it first leaves
        ' the unused tail at zero for prn_stl.
        For ic = 0 To 7
            shape(ic) = 0
        Next ic
        a(0) = "左側の梁: "
        If opt(0) = 0 Then
            a(1) = " なし"
            a(2) = ""
        Else
            For ic = 0 To 4
                shape(ic) = datf2(ic)
            Next
            Call prn_stl(15, shape, dati(0), s)
            a(1) = s
            Call num_out_60(resf(0), s)
            a(2) = "→ My = " & s
        End If
        Call pr_print2(g, font, 1, 2, a(0) & a(1), jh, a(2))
        a(0) = "右側の梁: "
        If opt(1) = 0 Then
            a(1) = " なし"
            a(2) = ""
        Else
            For ic = 0 To 4
                shape(ic) = datf2(5 + ic)
            Next
            Call prn_stl(15, shape, dati(0), s)
            a(1) = s
            Call num_out_60(resf(1), s)
            a(2) = "→ My = " & s
        End If
        Call pr_print2(g, font, 2, 2, a(0) & a(1), jh, a(2))
        shape(4) = 0
        ' je selects the column section style for prn_stl: 15 for kinds 0 and 1 (the code the
        ' beams use), 13 for kind 2 and 14 otherwise. panel_s_191 uses the same mapping.
        If dati(2) < 2 Then
            je = 15
        ElseIf dati(2) = 2 Then
            je = 13
        Else
            je = 14
        End If
        a(0) = "下側の柱: "
        If opt(2) = 0 Then
            a(1) = " なし"
            a(2) = ""
        Else
            For ic = 0 To 4
                shape(ic) = datf2(10 + ic)
            Next
            Call prn_stl(je, shape, dati(1), s)
            a(1) = s
            ' Strength and axial force are printed only when column strengths were calculated; an
            ' empty axial string prints as " 0".
            If dati(3) = 1 Then
                Call num_out_60(resf(2), s)
                a(2) = "→ My = " & s
                Call num_out_50(datf1(0) + datf1(1), s)
                If s = "" Then s = " 0"
                a(2) = a(2) + " ( N =" & s & " )"
            Else
                a(2) = ""
            End If
        End If
        Call pr_print2(g, font, 3, 2, a(0) & a(1), jh, a(2))
        a(0) = "上側の柱: "
        If opt(3) = 0 Then
            a(1) = " なし"
            a(2) = ""
        Else
            For ic = 0 To 4
                shape(ic) = datf2(15 + ic)
            Next
            Call prn_stl(je, shape, dati(1), s)
            a(1) = s
            If dati(3) = 1 Then
                Call num_out_60(resf(3), s)
                a(2) = "→ Mu = " & s
                Call num_out_50(datf1(2) + datf1(3), s)
                If s = "" Then s = " 0"
                a(2) = a(2) + " ( N =" & s & " )"
            Else
                a(2) = ""
            End If
        End If
        Call pr_print2(g, font, 4, 2, a(0) & a(1), jh, a(2))

        s = "柱梁接合部の耐力 pMy = " & float_to_int_to_str(resf(5)) & "kN･m"
        If resi(0) = 1 Then
            a(1) = " > "
        Else
            a(1) = " < "
        End If
        ' The right side shows the sum that governed. When resi(1) is 0 it shows the beams,
        ' listing one beam alone when only one exists; otherwise it shows the columns, leaving out
        ' the upper column when it is absent.
        If resi(1) = 0 Then
            If (opt(0) = 1) And (opt(1) = 0) Then
                a(2) = float_to_int_to_str(resf(0))
            ElseIf (opt(0) = 0) And (opt(1) = 1) Then
                a(2) = float_to_int_to_str(resf(1))
            Else
                a(2) = float_to_int_to_str(resf(0)) & " + " & float_to_int_to_str(resf(1))
                a(2) = a(2) & " = " & float_to_int_to_str(resf(0) + resf(1))
            End If
        Else
            If opt(3) = 0 Then
                a(2) = float_to_int_to_str(resf(2))
            Else
                a(2) = float_to_int_to_str(resf(2)) & " + " & float_to_int_to_str(resf(3))
                a(2) = a(2) & " = " & float_to_int_to_str(resf(2) + resf(3))
            End If
        End If
        Call pr_print1(g, font, 5, 2, s & a(1) & a(2))
        font.Dispose()

    End Sub
    '
    '=====================================================================================
    '   XML形式ファイルの書き込み
    '=====================================================================================
    Sub panel_s_190(ByVal datf1() As Single, _
                    ByVal datf2() As Single, _
                    ByVal dati() As Integer, ByVal opt() As Integer, _
                    ByVal resf() As Single, ByVal resi() As Integer, _
                    ByVal title As String)
        ' Exports every stored record to XmlFileName under the XmlRootName root, one Record
        ' element each, then optionally turns the XML into HTML through a stylesheet. Each record
        ' is read into the passed arrays, so afterwards they hold the last record read.
        Dim i As Integer
        Dim s, fn, xsl_nm, xsl_fn, tag As String
        '
        fn = XmlFileName
        tag = XmlRootName
        FileOpen(2, fn, OpenMode.Output)
        ' Finally closes file number 2 even when writing an element throws.
        Try
            Call PutDeclare()
            Call PutTagOpen(tag, "", -1)
            '
            For i = 1 To counter
                If panel_s_ref(datf1, datf2, dati, opt, resf, resi, title, i) > 0 Then
                    Call PutTagOpen("Record", "", 0)
                    Call panel_s_191(datf1, datf2, dati, opt, resf, resi, title)
                    Call PutTagClose("Record", 0)
                End If
            Next i
            Call PutTagClose(tag, -1)
        Finally
            FileClose(2)
        End Try
        ' HTML is made only when bMakeHtm is set. A missing sample stylesheet is reported and no
        ' HTML is produced.
        If bMakeHtm = False Then Exit Sub
        s = HtmFileName
        If bSampleXsl = True Then       ' added 2010.11.22
            ' The sample name pads job_id to two digits; for example, job_id 5 gives
            ' Sample_S05.Xsl.
            xsl_nm = "Sample_S" & Format(job_id, "00") & ".Xsl"
            xsl_fn = xsl_path & "\" & xsl_nm
            If File.Exists(xsl_fn) = False Then
                Call err_200("スタイルシート " & xsl_nm & " が見つかりません", 0)
                Exit Sub
            End If
        Else
            xsl_fn = XslFileName
        End If
        Call ExportHtm(fn, xsl_fn, s)
        '
    End Sub


    Public Sub panel_s_191(ByVal datf1() As Single, _
                           ByVal datf2() As Single, _
                           ByVal dati() As Integer, ByVal opt() As Integer, _
                           ByVal resf() As Single, ByVal resi() As Integer, _
                           ByVal title As String)
        '
        Dim prp, nm, sn, tn As String
        ' Writes one record's elements: Name, then one element per member whose Status attribute
        ' is 0 (absent, no children) or 1 (sizes, material ID and name, and strength), then pMy
        ' with resi(0) as Status, and ΣMy. panel_s_201 reads back the size text, material IDs,
        ' section kind ID and the NL and Nm values; the strength elements are written but not read
        ' back.
        Dim shape(7) As Single
        Dim a(2) As String
        Dim ic As Integer
        Dim je As Integer
        '
        '---------------------------------------------------------------------------------------------------------
        'plot the title:
        PutElement("Name", "", title, 1, 0)
        '
        '   左側の梁
        sn = "左の梁"
        If opt(0) = 0 Then
            PutElement(sn, MakeStrProp("Status", "0"), "", 1, 0)
        Else
            PutTagOpen(sn, MakeStrProp("Status", "1"), 1)
            For ic = 0 To 4
                shape(ic) = datf2(ic)
            Next
            Call prn_stl(15, shape, -1, nm)
            PutElement("部材", "", nm, 2, 0)
            prp = MakeStrProp("ID", dati(0))
            PutElement("鉄骨材料", prp, stl_c(dati(0)), 2, 0)
            PutElement("My", "", float_to_int_to_str(resf(0)), 2, 0)
            PutTagClose(sn, 1)
        End If
        '   右側の梁
        sn = "右の梁"
        If opt(1) = 0 Then
            PutElement(sn, MakeStrProp("Status", "0"), "", 1, 0)
        Else
            PutTagOpen(sn, MakeStrProp("Status", "1"), 1)
            For ic = 0 To 4
                shape(ic) = datf2(5 + ic)
            Next
            Call prn_stl(15, shape, -1, nm)
            PutElement("部材", "", nm, 2, 0)
            prp = MakeStrProp("ID", dati(0))
            PutElement("鉄骨材料", prp, stl_c(dati(0)), 2, 0)
            PutElement("My", "", float_to_int_to_str(resf(1)), 2, 0)
            PutTagClose(sn, 1)
        End If
        '---------------------------------------------------------------------------------------------------------------------
        '   下柱
        If dati(2) < 2 Then
            je = 15
        ElseIf dati(2) = 2 Then
            je = 13
        Else
            je = 14
        End If
        '   鋼管部材の名称  2010.11.23 added:
        If je = 13 And (dati(1) = 0 Or dati(1) = 2) Then
            If dati(1) = 0 Then
                nm = "STKR400"
            Else
                nm = "STKR490"
            End If
        ElseIf je = 14 And (dati(1) = 0 Or dati(1) = 2) Then
            If dati(1) = 0 Then
                nm = "STK400"
            Else
                nm = "STK490"
            End If
        Else
            nm = stl_c(dati(1))
        End If
        '   Make an XML file:
        sn = "下の柱"
        If opt(2) = 0 Then
            PutElement(sn, MakeStrProp("Status", "0"), "", 1, 0)
        Else
            PutTagOpen(sn, MakeStrProp("Status", "1"), 1)
            For ic = 0 To 4
                shape(ic) = datf2(10 + ic)
            Next
            Call prn_stl(je, shape, -1, tn)     'tn = name of the shape
            ' The section kind is stored as the ID of the column's 部材 element; on import only the
            ' lower column's ID is read.
            prp = MakeStrProp("ID", dati(2))
            PutElement("部材", prp, tn, 2, 0)
            prp = MakeStrProp("ID", dati(1))
            PutElement("鉄骨材料", prp, nm, 2, 0)      'nm = name of the material
            ' Strength, the two axial forces and their total are written only when column
            ' strengths are calculated; import reads NL and Nm back.
            If dati(3) = 1 Then
                PutElement("My", "", float_to_int_to_str(resf(2)), 2, 0)     ' My
                PutElement("NL", "", float_to_int_to_str(datf1(0)), 2, 0)
                PutElement("Nm", "", float_to_int_to_str(datf1(1)), 2, 0)
                PutElement("N", "", float_to_int_to_str(datf1(0) + datf1(1)), 2, 0)
            End If
            PutTagClose(sn, 1)
        End If
        '   上の柱
        sn = "上の柱"
        If opt(3) = 0 Then
            PutElement(sn, MakeStrProp("Status", "0"), "", 1, 0)
        Else
            PutTagOpen(sn, MakeStrProp("Status", "1"), 1)
            For ic = 0 To 4
                shape(ic) = datf2(15 + ic)
            Next
            Call prn_stl(je, shape, -1, tn)         'tn = name of the shape
            prp = MakeStrProp("ID", dati(2))
            PutElement("部材", prp, tn, 2, 0)
            prp = MakeStrProp("ID", dati(1))
            PutElement("鉄骨材料", prp, nm, 2, 0)          'nm = name of the material
            If dati(3) = 1 Then
                PutElement("My", "", float_to_int_to_str(resf(3)), 2, 0)     ' My
                PutElement("NL", "", float_to_int_to_str(datf1(2)), 2, 0)
                PutElement("Nm", "", float_to_int_to_str(datf1(3)), 2, 0)
                PutElement("N", "", float_to_int_to_str(datf1(2) + datf1(3)), 2, 0)
            End If
            PutTagClose(sn, 1)
        End If

        '   結果
        prp = MakeStrProp("Status", resi(0))
        Call PutElement("pMy", prp, float_to_int_to_str(resf(5)), 1, 0)
        Call PutElement("ΣMy", "", float_to_int_to_str(resf(4)), 1, 0)
        '
        '---------------------------------------------------------------------------------------------------------
    End Sub
    '   end of new routine，  added 2010.11.7
    '
    '=====================================================================================
    '   XML形式ファイルの読み込み
    '=====================================================================================
    Public Function panel_s_200(ByVal datf1() As Single, ByVal datf2() As Single, _
                                ByVal dati() As Integer, ByVal opt() As Integer, _
                                ByVal resf() As Single, ByVal resi() As Integer, _
                                ByVal title As String) As Integer
        ' Replaces the work file with the records read from XmlFileName and returns how many were
        ' imported, or 0 on failure. The old work file is kept as FilTmp and restored when nothing
        ' was imported or reading threw, and that copy is deleted at the end if it exists.
        Dim err_flag As Integer = 0
        Dim reader As New XmlTextReader(XmlFileName)
        ' Stops the reader from resolving external resources, such as a DTD referenced by the
        ' file.
        reader.XmlResolver = Nothing
        '
        If File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If
        Try
            Do While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        ' Each Record starts from cleared arrays, so fields missing from the XML
                        ' stay zero.
                        Call panel_s_init(datf1, datf2, dati, opt, resf, resi, title)
                        If panel_s_201(datf1, datf2, dati, opt, resf, resi, title, reader) > 0 Then
                            ' err_flag is also the record counter: the first complete Record goes
                            ' to slot 1, the next to slot 2, and so on. Flag 1 stores it without
                            ' recalculating, so its results remain the zeros from panel_s_init.
                            err_flag += 1
                            Call panel_s_170(datf1, datf2, dati, opt, resf, resi, title, err_flag, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            ' Any exception, including one passed on by panel_s_201, discards the count so that
            ' the backup is restored.
            err_flag = 0
        End Try
        reader.Close()
        '
        If err_flag = 0 Then
            Call err_100(80, 0)
            If File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If
        If File.Exists(FilTmp) Then
            File.Delete(FilTmp)
        End If
        Return err_flag
    End Function

    ''' <summary>
    ''' Reads one Record's children up to its end tag. Returns 1 only when the Record end tag is
    ''' reached. Running out of input gives 0; an exception is reported and passed on.
    ''' </summary>
    Private Function panel_s_201(ByRef datf1() As Single, ByRef datf2() As Single, _
                                 ByRef dati() As Integer, ByRef opt() As Integer, _
                                 ByRef resf() As Single, ByRef resi() As Integer, _
                                 ByRef title As String, _
                                 ByRef reader As XmlTextReader) As Integer
        ' el tracks the member being read: 0 left beam, 1 right beam, 2 lower column, 3 upper
        ' column. It is -1 for none or for a member with Status 0, so content inside absent
        ' members is ignored.
        Dim ic, je, el, st, id, ok As Integer
        Dim s1, elname As String
        Dim m As Integer
        Dim shape(7) As Single
        '
        el = -1
        Try
            Do While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    elname = reader.Name
                    Select Case elname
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
                        ' Material IDs go to dati(0) for beams and dati(1) for columns, so when
                        ' both members of a pair appear, the later one's ID wins.
                        Case "鉄骨材料"
                            If el = 0 Or el = 1 Then
                                dati(0) = GetIntAttr(reader, "ID")
                            ElseIf el = 2 Or el = 3 Then
                                dati(1) = GetIntAttr(reader, "ID")
                            End If
                        Case "部材"
                            ' The section kind is taken from the lower column only.
                            If el = 2 Then dati(2) = GetIntAttr(reader, "ID")
                    End Select
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    s1 = reader.Value
                    ' Text is assigned by the name of the element opened last.
                    Select Case elname
                        Case "Name"
                            title = s1
                        Case "部材"
                            If el <> -1 Then
                                ' get_stl_memb parses the size text into shape. A member's block
                                ' in datf2 is filled and its opt flag set only here, so a Status 1
                                ' member without size text stays marked absent.
                                Call get_stl_memb(s1, m, id, shape, 1)
                                If el = 0 Then
                                    For ic = 0 To 4
                                        datf2(ic) = shape(ic)
                                    Next
                                    opt(0) = 1
                                ElseIf el = 1 Then
                                    For ic = 0 To 4
                                        datf2(5 + ic) = shape(ic)
                                    Next
                                    opt(1) = 1
                                ElseIf el = 2 Then
                                    For ic = 0 To 4
                                        datf2(10 + ic) = shape(ic)
                                    Next
                                    opt(2) = 1
                                ElseIf el = 3 Then
                                    For ic = 0 To 4
                                        datf2(15 + ic) = shape(ic)
                                    Next
                                    opt(3) = 1
                                End If
                            End If
                        ' Axial forces go to datf1(0) and datf1(1) for the lower column and
                        ' datf1(2) and datf1(3) for the upper, the same pairs panel_s_150 adds for
                        ' each column.
                        Case "NL"
                            If el = 2 Then
                                datf1(0) = str_to_float(s1)
                            ElseIf el = 3 Then
                                datf1(2) = str_to_float(s1)
                            End If
                        Case "Nm"
                            If el = 2 Then
                                datf1(1) = str_to_float(s1)
                            ElseIf el = 3 Then
                                datf1(3) = str_to_float(s1)
                            End If
                    End Select
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    Select Case reader.Name
                        ' Closing a member ends its context, so later elements are not assigned to
                        ' it.
                        Case "左の梁", "右の梁", "下の柱", "上の柱"
                            el = -1
                        Case "Record"
                            ok = 1
                            Exit Do
                    End Select
                End If
            Loop
        Catch
            Call err_100(81, 0)
            Throw
        End Try
        Return ok
    End Function
    '
    '=====================================================================================
    '   PDF ファイルへの書き込み
    '=====================================================================================
    Public Sub panel_s_pdf()
        ' Renders all pages to PDF by calling panel_s_180 repeatedly with no Graphics while _pdf
        ' is 1. A page is added after each call that returns a next record number; then the file
        ' is saved to PdfFileName and the user is offered to open it.
        Dim i As Integer
        '
        pr_page_count = 1
        pr_data_count = 1
        Call pdf_init()
        '---
        If pr_xn = 0 Or pr_yn = 0 Then               ' ゼロ割り防止
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If
        '---
        _pdf = 1
        Do
            pr_data_count = panel_s_180(Nothing)
            ' A return of 0 means the last record has been drawn, so no extra empty page is added.
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop
        _pdf = 0
        _c1pdf.Save(PdfFileName)
        '---
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                ' Opens the PDF with the program registered for its file type; a failure is
                ' reported instead of thrown.
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If
        '
    End Sub
    '
    'フォーム「印刷用紙スタイル編集」のロード
    '
    Public Sub load_prn_style()
        ' Stores the active form's left and top in cur_left and cur_top before the dialog opens,
        ' and disposes the dialog once it closes.
        Dim frmst As frmPrnStyle
        Dim currentfrm As Form
        '
        currentfrm = Form.ActiveForm
        frmst = New frmPrnStyle
        cur_left = currentfrm.Left
        cur_top = currentfrm.Top
        Call frmst.ShowDialog()
        Call frmst.Dispose()
    End Sub
    '
    'フォーム「印刷データの設定」のロード
    '
    Public Function load_print_data() As Integer
        ' Follows the same steps and returns 1 only when the dialog closes with OK, otherwise 0.
        Dim frmst As frmPrnData
        Dim currentfrm As Form
        '
        currentfrm = Form.ActiveForm
        frmst = New frmPrnData
        cur_left = currentfrm.Left
        cur_top = currentfrm.Top
        load_print_data = 0
        If frmst.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If
        Call frmst.Dispose()
    End Function
    '
    'フォーム「タイトル名の編集」のロード
    '
    Public Function load_title() As Integer
        ' Returns 1 when the title dialog closes with OK, otherwise 0.
        Dim frmtit As frmTitle
        Dim currentfrm As Form
        '
        currentfrm = Form.ActiveForm
        frmtit = New frmTitle
        cur_left = currentfrm.Left
        cur_top = currentfrm.Top
        load_title = 0
        If frmtit.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        Call frmtit.Dispose()

    End Function
    '
    '
    ' フォーム「データの削除」のロード
    '
    Public Function load_delete() As Integer
        ' Returns 1 when the delete dialog closes with OK, otherwise 0.
        Dim frmdel As frmDelete
        Dim currentfrm As Form
        '
        currentfrm = Form.ActiveForm
        frmdel = New frmDelete
        cur_left = currentfrm.Left
        cur_top = currentfrm.Top
        load_delete = 0
        If frmdel.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        Call frmdel.Dispose()
    End Function
    '
    'フォーム「データの並び換え」のロード
    '
    Public Function load_sort() As Integer
        ' Returns 1 when the sort dialog closes with OK, otherwise 0.
        Dim frmsrt As frmSort
        Dim currentfrm As Form
        '
        currentfrm = Form.ActiveForm
        frmsrt = New frmSort
        cur_left = currentfrm.Left
        cur_top = currentfrm.Top
        load_sort = 0
        If frmsrt.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        Call frmsrt.Dispose()

    End Function
    '
    'フォーム「XML形式でのデータの書き込み」のロード
    '
    Public Function load_exp_xml() As Integer
        ' Returns 1 when the XML export dialog closes with OK, otherwise 0.
        Dim frmxml As frmExpXml
        Dim currentfrm As Form
        '
        currentfrm = Form.ActiveForm
        frmxml = New frmExpXml
        cur_left = currentfrm.Left
        cur_top = currentfrm.Top
        load_exp_xml = 0
        If frmxml.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        Call frmxml.Dispose()
    End Function
    '
    '
End Module
