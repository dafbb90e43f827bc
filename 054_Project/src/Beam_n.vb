' Checks steel beams for lateral-torsional buckling and keeps each case's inputs and results as a
' fixed-length record in a binary work file. beam_n_150 validates one record's inputs and derives
' the section properties. It then classifies the plate width-thickness ratios through beam_151 and
' the bending slenderness, and computes the critical moment and, for two of the three materials, a
' deformation capacity. beam_n_170 and beam_n_ref write and read record n at (n − 1)·datsize + 1
' in one shared field order, which shape_check also relies on for its direct offset. The screen
' text, the printed and PDF report and the XML/HTML export all read results back through
' beam_n_ref, and XML import rebuilds the work file record by record.
Option Strict Off
Option Explicit On

Public Module Beam_n
    '-----------------------------------
    '   横座屈検討　各種定数
    '----------------------------------
    Private Const EPS         As Single = 0.001
    Private Const EPP         As Single = 0.0001
    ''' <summary>
    ''' Dn, Sn and Rn are inclusive upper bounds in the loops, so a record holds 15 datf1 Singles,
    ''' Sn \ 2 + 1 = 8 datf2 Singles, 15 dati values and 25 resf Singles.
    ''' </summary>
    Public Const Dn           As Integer = 14        '入力数値データ個数
    Public Const Sn           As Integer = 14        '入力符号データ個数
    Public Const Rn           As Integer = 24        '出力数値データ個数
    ''' <summary>
    ''' Highest index of m_dsp; beam_n_dsp writes the s value into this slot.
    ''' </summary>
    Public Const MAX_RESF     As Integer = 13
    Private Const DATA_BYTE_OLD As Integer = 283     '旧版 データバイト
    ''' <summary>
    ''' shape_check skips 51 bytes before datf1, and the fields beam_n_170 writes take 60 + 32 + 30
    ''' + 100 + 10 = 232 bytes (4-byte Singles, 2-byte Shorts), which adds up to this 283.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 283         'データバイト
    ''' <summary>
    ''' Maps dati(0) (0..4) to the member code passed to prn_stl: 0..3 map to themselves and 4 to
    ''' 15, and beam_n_201 searches this table in reverse.
    ''' </summary>
    Private DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 15}  '部材ID変換表
    ''' <summary>
    ''' KUBUN1 is indexed by dati(2) and KUBUN2 by dati(3), so those inputs must stay within 0..3
    ''' and 0..2.
    ''' </summary>
    Private KUBUN1() As String = {"P-Ⅰ-1", "P-Ⅰ-2", "P-Ⅱ", "P-Ⅲ"}
    Private KUBUN2() As String = {"L-Ⅰ", "L-Ⅱ", "L-Ⅲ"}

    ''' <summary>
    ''' Upper slenderness bound of the linear range in beam_n_150; mp / 1.291² is about 0.6·mp, so
    ''' the linear and inverse-square branches meet at this point.
    ''' </summary>
    Private eramdab As Single = 1.291

    Public stl_f(5) As Single       '鉄骨杭材特性 断面積,単位体積重量
    Public stl_40(5) As Single       '鉄骨杭材特性 断面積,単位体積重量
    Public blt_r(4) As Single       'ボルト仕様
    Public stl_c(5) As String       '鉄骨杭材名 (基準強度表示用)
    Public blt_c(4) As String       'ボルト仕様コメント
    Public htb_c(2) As String       'ボルト仕様コメント
    Public stl_mat As Integer       '鉄骨杭材種
    Public blt_n As Integer         'ボルト列数
    Public htb_mat As Integer       '高力ボルトF8T/F10T
    Public blt_d As Integer         '継手孔の縦,横数
    Public blt_p As Integer         '継手孔千鳥の縦,横数
    Public blt_h As Single           '継手孔千鳥の高さ方向のあき

    Public svf1(3) As Single       'データ値の作業用
    Public svi1(3) As Integer       '        〃
    Public TxtFileName As String

    Public frmMain As frmBeam_n
    Public Const MAX_SHAPE As Integer = 4            'H型鋼以外

    <System.STAThread()> _
    Public Sub Main()
        ' The application exits before any window is created when get_user_info reports failure.
        If Not get_user_info() Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.Run(New frmBeam_n())
    End Sub

    ''' <summary>
    ''' Resets the shared counters and print settings to start-up values. datsize must be set here
    ''' before any record is read or written, since every file offset is computed from it; the list
    ''' and file-name loaders run last, in this order.
    ''' </summary>
    Public Sub ext_def()
        counter = 0                     'データファイル数
        current = 0                     '対象となるデータ
        mode = 0                        '帳票の形式
        t_count = 0                     '計算回数（繰り返し計算のため）
        datsize = DATA_BYTE                'ランダムファイルの１レコードデータ長
        datsize_old = DATA_BYTE_OLD
        cur_name = ""                   '現在のネームファイル
        cur_path = ""                   '現在のパスネーム
        pr_xw = 77                       '印刷コントロール 1ページ横数
        pr_yw = 12                       '印刷コントロール 1ページ縦数
        PicScale = 1
        MainFormWidth = 608
        MainFormHeight = 480
        stl_def()                      '鋼材リスト
        set_h_list()
        get_file_name()                 '最後に作業した ファイル名、パス名を得る
    End Sub

    ''' <summary>
    ''' Runs the full check for one record: datf1 holds L, lb, klb/lb and three moments, and datf2
    ''' holds the sizes for entered shapes. dati holds member type, catalogue index, width-thickness
    ''' class, slenderness class and material. Returns 0 after a message when an input is missing,
    ''' otherwise fills resf(0..16) and resi(0..2) and returns 1.
    ''' </summary>
    Public Function beam_n_150(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, _
        ByRef resf() As Single, ByRef resi() As Integer) As Integer
        Dim fy As Single       'fy降伏点
        Dim pst((7)) As Single           '回転半径
        Dim lb, i0, c, aaa, ipd As Single
        Dim i, ic As Integer
        Dim xa, e1, A, ci, m2 As Single
        Dim m0 As Single
        Dim sp1(4) As Single
        Dim pt, iy, pzp, mp, E, [me], lbyy, aa As Single
        Dim Framda, htw, Framdat, Framdaw As Single

        ' Outputs are cleared before validation, so a rejected input leaves every result at zero,
        ' which beam_n_dsp treats as nothing to show.
        beam_n_150 = 0
        For i = 0 To Rn
            resf(i) = 0
        Next i
        For i = 0 To 4
            resi(i) = 0
        Next i
        '---------------------------------
        ic = 0
        ' Types other than 3 need a nonzero catalogue entry in dati(1); type 3 instead needs all
        ' four sizes in datf2(0..3). Only the first problem found is reported, in the order of the
        ' ic codes.
        If dati(0) <> 3 Then
            If dati(1) = 0 Then ic = 1
        Else
            For i = 0 To 3
                If datf2(i) < EPS Then ic = 2
            Next i
        End If
        '---------------------------------
        If ic = 0 Then
            If datf1(0) < EPS Then
                ic = 3
            ElseIf datf1(1) < EPS Then
                ic = 4
            ElseIf datf1(2) < EPS Then
                ic = 6
            ElseIf Math.Abs(datf1(3)) + Math.Abs(datf1(4)) + Math.Abs(datf1(5)) < EPS Then
                ic = 5
            End If
        End If
        '---------------------------------
        If ic > 0 Then
            Select Case ic
                Case 1
                    err_200("部材を指定して下さい", 0)
                    Exit Function
                Case 2
                    err_300("部材サイズ")
                    Exit Function
                Case 3
                    err_300("L")
                    Exit Function
                Case 4
                    err_300("lb")
                    Exit Function
                Case 5
                    err_300("曲げモーメント")
                    Exit Function
                Case 6
                    err_300("klb/lb")
                    Exit Function
            End Select
        End If
        '----------------------------------
        If dati(0) = 3 Then
            For i = 0 To 3
                sp1(i) = datf2(i)
            Next i
            bh_ai(sp1, pst)
        ElseIf dati(0) = 4 Then
            For i = 0 To 4
                sp1(i) = datf2(i)
            Next i
            hp_ai(sp1, pst)
        Else
            stl_shp(dati(1), sp1, pst)
        End If
        '----------------------------------
        If dati(4) = 0 Then
            fy = 235
            If sp1(3) > 40 Then fy = 215
        ElseIf dati(4) = 1 Then
            fy = 325
            If sp1(3) > 40 Then fy = 295
        Else
            fy = 440
        End If
        '----------------------------------
        resi(0) = beam_151(sp1, fy, dati(4), dati(2), resf(0), resf(1), resf(2), resf(3))
        '----------------------------------
        ' 細長比の検討
        '----------------------------------
        ci = 0.0
        m2 = 0.0

        ' When lb is more than 0.1 shorter than L, the moment gradient over the braced length sets
        ' c, the ratio of the moment lb away to the end moment. Otherwise the whole span is
        ' treated as one segment with pt 0.3 and factor 1.0.
        If datf1(0) - datf1(1) > 0.1 Then
            ci = datf1(3)
            m2 = -datf1(4)
            m0 = datf1(5)
            ' The three moments are fitted with a parabola M(x) = A·x² + Xa·x + e1 through
            ' datf1(3) at x = 0, datf1(4) at x = L/2 and datf1(5) at x = L. m2 holds the negated
            ' midspan moment, and the A and Xa formulas rely on that sign.
            A = (2.0 * (m0 - ci) + 4.0 * (m2 + ci)) / datf1(0) / datf1(0)
            Xa = (-4.0 * m2 - 3.0 * ci - m0) / datf1(0)
            e1 = ci
            ' The moment at distance lb is taken from the end with the larger absolute moment, and
            ' a tie within 0.01 goes to the left end. ci becomes that end moment and m2 the
            ' fitted moment lb away from it.
            If Math.Abs(datf1(3)) - Math.Abs(datf1(5)) > -0.01 Then
                ci = datf1(3)
                m2 = A * datf1(1) * datf1(1) + Xa * datf1(1) + e1
            Else
                ci = datf1(5)
                m2 = A * (datf1(0) - datf1(1)) * (datf1(0) - datf1(1)) + Xa * (datf1(0) - datf1(1)) + e1
            End If

            ' Inverting c when its size exceeds 1 keeps it within −1..1. Example: ci = 100, m2 =
            ' 50 gives c = −0.5, pt = 0.45, aaa = 1.75 − 0.525 + 0.075 = 1.3. With m2 = −50, c =
            ' 0.5, pt = 0.75 and aaa = 2.35, capped at 2.3. A zero end moment leaves c at 0.
            If ci <> 0 Then c = -m2 / ci Else c = 0
            If Math.Abs(c) > 1 Then
                c = 1 / c
            End If
            pt = 0.6 + 0.3 * c
            aaa = 1.75 + 1.05 * c + 0.3 * c * c
            If aaa > 2.3 Then aaa = 2.3
        Else
            pt = 0.3
            aaa = 1.0
        End If
        ' lb is the metre input times 1000, and iy multiplies it by the klb/lb ratio, so iy is the
        ' buckling length on the same scale.
        lb = 1000 * datf1(1)
        iy = datf1(2) * lb
        '
        Call sh_zp(sp1, pzp)
        mp = fy * pzp / 1000
        ' stl_nejiri supplies E, i0 and ipd. me adds a term in i0 over the fourth power of iy to a
        ' term in ipd over lb², takes the square root and scales it by aaa and 1e-6.
        Call stl_nejiri(0, sp1, pst, E, i0, ipd)
        [me] = 97.4091F * E * i0 / (iy * iy * iy * iy)
        [me] = [me] + 9.869605F * E * ipd / (lb * lb)
        [me] = aaa * System.Math.Sqrt([me]) * 0.000001

        ' lbyy is the bending slenderness √(mp/me). resi(1) = 1 means slenderness class dati(3) is
        ' met: class 0 needs lbyy below 0.75·pt, class 1 below pt, class 2 above pt.
        lbyy = System.Math.Sqrt(mp / [me])
        If dati(3) = 0 Then
            If lbyy < 0.75 * pt Then resi(1) = 1
        ElseIf dati(3) = 1 Then
            If lbyy < pt Then resi(1) = 1
        Else
            If lbyy > pt Then resi(1) = 1
        End If
        '----------------------------------
        '  限界モーメントの計算
        '----------------------------------
        If lbyy < pt Then
            aa = mp
        ElseIf lbyy < eramdab Then
            aa = (1 - 0.4 * (lbyy - pt) / (eramdab - pt)) * mp
            resi(2) = 1
        Else
            aa = mp / (lbyy * lbyy)
            resi(2) = 2
        End If
        ' resf(4) and resf(5) hold the end moment and the moment lb away only when the gradient
        ' branch ran; otherwise both are 0.
        resf(4) = ci
        resf(5) = m2
        resf(6) = aaa
        resf(7) = lbyy
        resf(8) = pt
        resf(9) = mp
        resf(10) = [me]
        resf(11) = aa
        '-----------------------------------------
        If dati(4) < 2 Then
            ' Framda is 205000/fy divided by resf(0)², the b/tf from beam_151. Framdat is
            ' 205000/fy times (sp1(2)/htw)² with htw = (sp1(0) − 2·sp1(3))/2. The material chooses
            ' the combination coefficients and the constants xa and c, which reuses the earlier
            ' variable.
            Framda = 205000 / fy / (resf(0) * resf(0))
            htw = (sp1(0) - 2 * sp1(3)) / 2
            Framdat = 205000 / fy * (sp1(2) / htw) * (sp1(2) / htw)
            If dati(4) = 0 Then
                Framdaw = 0.4896 / Framda + 0.046 / Framdat + 0.7606
                xa = 50
                c = 12
            Else
                Framdaw = 0.2868 / Framda + 0.0588 / Framdat + 0.773
                xa = 60
                c = 10
            End If
            ' The combination is replaced by its reciprocal s, so resf(16) = (1 − 1/s)·(xa·(s − 1)
            ' + 2c). An s of 1 gives 0, and an s just below 1 gives a negative value, which the >
            ' 0.001 tests then hide.
            Framdaw = 1 / Framdaw
            resf(16) = (1.0 - 1.0 / Framdaw) * (xa * (Framdaw - 1.0) + 2.0 * c)
            resf(12) = Framda
            resf(13) = Framdat
            resf(14) = htw
            resf(15) = Framdaw
        End If

        beam_n_150 = 1
    End Function
    ''' <summary>
    ''' Width-thickness check for class kubun and material mat. It returns b/tf in btf, d/tw in dtw
    ''' (capped for classes 0..2), √fy in rfy and, for classes 0..2, the interaction value in res;
    ''' the result is 1 when the class is met.
    ''' </summary>
    Private Function beam_151(ByVal sp() As Single, ByVal fy As Single, ByVal mat As Integer, ByVal kubun As Integer, _
        ByRef btf As Single, ByRef dtw As Single, ByRef rfy As Single, ByRef res As Single) As Integer
        Dim tp(2, 2) As Integer
        Dim tw(2, 2) As Integer
        Dim ff As Integer

        ' Rows are class kubun (0..2) and columns material mat; each entry divided by √fy gives a
        ' limit, so tp(k, m)²/fy is that limit squared.
        tp(0, 0) = 220
        tp(0, 1) = 260
        tp(0, 2) = 280
        tp(1, 0) = 270
        tp(1, 1) = 330
        tp(1, 2) = 370
        tp(2, 0) = 320
        tp(2, 1) = 400
        tp(2, 2) = 490
        tw(0, 0) = 1430
        tw(0, 1) = 1170
        tw(0, 2) = 910
        tw(1, 0) = 1730
        tw(1, 1) = 1460
        tw(1, 2) = 1220
        tw(2, 0) = 2070
        tw(2, 1) = 1780
        tw(2, 2) = 1590

        ff = 0
        btf = 0.5 * sp(1) / sp(3)
        dtw = (sp(0) - 2.0 * sp(3)) / sp(2)
        rfy = Math.Sqrt(fy)
        '----------------
        res = 0
        If kubun < 2 Then
            ' The capped dtw is used in the interaction and also returned, so resf(1) shows the
            ' capped value. Example: fy = 235 gives √fy ≈ 15.33 and a cap of 990/15.33 ≈ 64.6 for
            ' classes 0 and 1.
            If dtw > 990.0 / rfy Then dtw = 990.0 / rfy
        ElseIf kubun = 2 Then
            If dtw > 1090.0 / rfy Then dtw = 1090.0 / rfy
        End If
        If kubun < 3 Then
            ' Classes 0..2 pass when (btf/limit_f)² + (dtw/limit_w)² is below 1; that sum is kept
            ' in res.
            res = btf * btf / (tp(kubun, mat) * tp(kubun, mat) / fy)
            res = res + dtw * dtw / (tw(kubun, mat) * tw(kubun, mat) / fy)
            If res < 1 Then ff = 1
        Else
            ' Class 3 and above compute no res; they pass only when both ratios lie strictly
            ' inside their two-sided windows scaled by 1/√fy.
            If 170.0 / rfy < btf And btf < 370.0 / rfy Then
                If 1090.0 / rfy < dtw And dtw < 2730.0 / rfy Then ff = 1
            End If
        End If
        beam_151 = ff

    End Function
    '---------------------------------------------------------------------
    '   画面表示用文字列編集
    '   Input    dsp_flag() : 画面表示の表示色フラグ(黒=0, 赤=1)
    '---------------------------------------------------------------------
    Public m_dsp(13) As String

    ''' <summary>
    ''' Builds the screen strings in m_dsp from one record's results and sets dsp_flag to 1 for
    ''' failing rows. max_dsp bounds the clearing loop and must not exceed the last index of m_dsp
    ''' or dsp_flag.
    ''' </summary>
    Public Sub beam_n_dsp(ByVal dati() As Integer, _
        ByVal resf() As Single, ByVal resi() As Integer, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)

        Dim i As Integer

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i
        ' Leaves every row blank when either ratio is under 0.1, as after a rejected beam_n_150
        ' call, which clears the results.
        If resf(0) < 0.1 Or resf(1) < 0.1 Then Exit Sub
        m_dsp(0) = Format(resf(0), "###0.0")
        m_dsp(1) = Format(resf(1), "###0.0")
        ' The judgment value exists only for classes 0..2, matching where beam_151 computes res.
        If dati(2) < 3 Then
            m_dsp(2) = Format(resf(3), "###0.00")
            If resf(3) < 1 Then
                m_dsp(2) = m_dsp(2) & " < 1.0"
            Else
                m_dsp(2) = m_dsp(2) & " > 1.0"
            End If
        End If
        m_dsp(3) = "→ 区分 " & KUBUN1(dati(2))
        If resi(0) = 1 Then
            m_dsp(3) = m_dsp(3) & " に適合する"
        Else
            m_dsp(3) = m_dsp(3) & " に適合しない"
            ' A width-thickness failure marks both the judgment row and the class row.
            dsp_flag(3) = 1
            dsp_flag(2) = 1
        End If
        m_dsp(4) = Format(resf(7), "###0.000")
        m_dsp(5) = Format(resf(8), "###0.000")
        If dati(3) = 0 Then
            If resi(1) = 1 Then
                m_dsp(6) = "λb < 0.75・pλb"
            Else
                m_dsp(6) = "λb > 0.75・pλb"
            End If
        ElseIf dati(3) = 1 Then
            If resi(1) = 1 Then
                m_dsp(6) = "λb < pλb"
            Else
                m_dsp(6) = "λb > pλb"
            End If
        Else
            ' For class 2, resi(1) = 1 means lbyy is above pt, so the comparison texts are swapped
            ' relative to classes 0 and 1.
            If resi(1) = 1 Then
                m_dsp(6) = "λb > pλb"
            Else
                m_dsp(6) = "λb < pλb"
             End If
        End If
        m_dsp(7) = "→ 区分 " & KUBUN2(dati(3))
        If resi(1) = 1 Then
            m_dsp(7) = m_dsp(7) & " に適合する"
        Else
            m_dsp(7) = m_dsp(7) & " に適合しない"
            dsp_flag(7) = 1
        End If

        m_dsp(8) = Format(resf(11), "#######0")
        m_dsp(9) = Format(resf(10), "#######0")
        m_dsp(10) = Format(resf(9), "#######0")

        If resi(2) = 0 Then
            m_dsp(11) = "( λb < pλb )"
        ElseIf resi(2) = 1 Then
            m_dsp(11) = "( pλb < λb < eλb )"
        Else
            m_dsp(11) = "( λb > eλb )"
        End If

        ' Rows 12 and 13 stay blank when no deformation capacity was computed.
        If resf(16) > 0.001 Then
            m_dsp(12) = Format(resf(16), "###0.00")
            m_dsp(MAX_RESF) = Format(resf(15), "###0.00")
        End If

    End Sub
    
    ''' <summary>
    ''' Stores a record at position n. Flag 0 runs beam_n_150 first and stores nothing when it
    ''' rejects the input; any other flag writes the arrays as given. dati and resi are written as
    ''' 2-byte Shorts, so their values must fit that range.
    ''' </summary>
    Public Function beam_n_170(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, _
                                ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim i As Integer
        Dim wc As Short

        If flag = 0 Then
            If beam_n_150(datf1, datf2, dati, resf, resi) = 0 Then
                beam_n_170 = 0
                Exit Function
            End If
        End If
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        ' title_fil receives the record start (n − 1)·datsize + 1. The FilePut calls after it give
        ' no position, so they continue on file 1 where it left off, and this field order must
        ' match beam_n_ref and shape_check. Example: n = 3 starts at 2·283 + 1 = 567.
        title_fil(title, 0, (n - 1) * datsize + 1)

        For i = 0 To Dn
            FilePut(1, datf1(i))
        Next i
        For i = 0 To Sn \ 2
            FilePut(1, datf2(i))
        Next i
        For i = 0 To Sn
            wc = dati(i)
            FilePut(1, wc)
        Next i
        For i = 0 To Rn
            FilePut(1, resf(i))
        Next i
        For i = 0 To 4
            wc = resi(i)
            FilePut(1, wc)
        Next i
        FileClose(1)
        beam_n_170 = 1
    End Function

    ''' <summary>
    ''' Reads record n in beam_n_170's field order, widening the stored Shorts to Integer. No path
    ''' returns 0, so callers' &gt; 0 tests pass unless a file call throws.
    ''' </summary>
    Public Function beam_n_ref(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati() As Integer, _
                    ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String, ByVal n As Integer) As Integer
        Dim i As Integer
        Dim wc As Short
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        title_fil(title, 1, (n - 1) * datsize + 1)

        For i = 0 To Dn
            FileGet(1, datf1(i))
        Next i
        For i = 0 To Sn \ 2
            FileGet(1, datf2(i))
        Next i
        For i = 0 To Sn
            FileGet(1, wc)
            dati(i) = wc
        Next i
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i
        For i = 0 To 4
            FileGet(1, wc)
            resi(i) = wc
        Next i
        FileClose(1)
        beam_n_ref = 1
    End Function
    ''' <summary>
    ''' Blank record: everything is zero except klb/lb in datf1(2), which defaults to 0.75, so a new
    ''' record passes the klb/lb check in beam_n_150.
    ''' </summary>
    Public Sub beam_n_init(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati() As Integer, _
           ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String)
        Dim i As Integer
      
        For i = 0 To Dn
            datf1(i) = 0
        Next i
        datf1(2) = 0.75
        For i = 0 To Sn \ 2
            datf2(i) = 0
        Next i
        For i = 0 To Sn
            dati(i) = 0
        Next i
        For i = 0 To Rn
            resf(i) = 0
        Next i
        For i = 0 To 4
            resi(i) = 0
        Next i
        title = ""

    End Sub
    '-----------------------------------------
    '   全部材起動時、梁の設計断面でH型鋼となっている場合に、継手部の
    '   断面が設定されていない場合を検出し、エラーレポートを出力
    '   継手部が設定されていない場合は、指定1ピッチ上の値を再設定する。
    '-----------------------------------------
    Public Sub shape_check()
        ' Scans every record for dati(0) = 4 with dati(1) above h_pat, rewrites such entries
        ' directly in the file, and reports error 52 once if any were changed.
        Dim ct As Integer
        Dim i, j, k, m As Integer
        Dim wt(3) As Short
        ct = 0
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For j = 1 To counter
            i = 0
            k = (j - 1) * datsize + 1
            ' Skips the 51 bytes before datf1 and the 92 bytes of datf1 and datf2 (15 + 8
            ' Singles), landing on dati(0) and dati(1), read as the Shorts beam_n_170 stored.
            k = k + 51 + 92
            FileGet(1, wt(0), k)
            FileGet(1, wt(1))
            If wt(0) = 4 And wt(1) > h_pat Then
                i = i + 1
                For m = 0 To 2
                    ' With h_pat 0 the record becomes type 2 with catalogue entry 73; otherwise
                    ' only the entry is lowered to h_pat.
                    If h_pat = 0 Then
                        wt(0) = 2
                        wt(1) = 73
                    Else
                        wt(1) = h_pat
                    End If
                Next m
            End If
            ' Only changed records are written back, at the same offset k.
            If i > 0 Then
                FilePut(1, wt(0), k)
                FilePut(1, wt(1))
            End If
            ct = ct + i
        Next j
        FileClose(1)
        If ct > 0 Then
            err_100(52, 0)
        End If
    End Sub
    '---------------------------------------------------------------------
    '   建築構造設計指針　横座屈検討　帳票出力
    '---------------------------------------------------------------------
    Public Function beam_n_180(ByVal g As System.Drawing.Graphics) As Integer
        ' Draws one page of records from pr_data_count onward. It returns the record to continue
        ' from on the next page, or 0 when all are done or a read fails; g is Nothing during PDF
        ' output.
        Dim i, p1, p2, p3 As Integer
        Dim datf1(Dn) As Single
        Dim datf2(Sn \ 2) As Single
        Dim dati((Sn)) As Integer
        Dim resf((Rn)) As Single
        Dim resi(4) As Integer
        Dim ct As Integer
        Dim cd As Integer
        Dim title As String

        Dim sp_line As Integer = 0 '３枚目用　1:改行有り、0:改行なし
        Dim pcount As Integer = 0

        p1 = pr_page_count
        p2 = pr_data_count
        cur_x = origin_x
        cur_y = origin_y

        '帳票の初期化
        pr_page(g, p1)
        If p1 = 1 Then
            pr_caption_print(g)
        End If

        '帳票データの編集
        If pr_some_data = 0 Then
            p3 = counter
        Else
            p3 = 0
            For i = 1 To counter
                If onoff(i) = 1 Then p3 = i
            Next i
        End If
        For cd = p2 To p3
            ct = 1
            If pr_some_data = 1 Then ct = onoff(cd)
            If ct <> 0 Then
                If beam_n_ref(datf1, datf2, dati, resf, resi, title, cd) > 0 Then
                    beam_n_181(g, datf1, datf2, dati, resf, resi, title)
                    pcount = pcount + 1
                    ' When pcount reaches pr_yn and records remain, the page ends if pr_xn is 1 or
                    ' sp_line is already 1. Otherwise sp_line becomes 1 and printing continues on
                    ' the same page. The cd < p3 test keeps an exact fit from starting an
                    ' empty page.
                    If cd < p3 And pcount = pr_yn Then
                        pcount = 0
                        If pr_xn = 1 Or sp_line = 1 Then
                            Return cd + 1
                        Else
                            sp_line = 1
                        End If
                    End If
                Else
                    Return 0
                End If
                pr_set_info(sp_line, pcount)
            End If
        Next cd
        Return 0

    End Function

    ''' <summary>
    ''' Prints one record's inputs and results as report lines below the title, advancing y1 by one
    ''' line per row.
    ''' </summary>
    Public Sub beam_n_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, _
        ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String)
        Dim pt(5) As String           'メッセージ
        Dim i, fi As Integer
        Dim d1 As String
        Dim fnt As System.Drawing.Font
        '------------------------------
        Dim sp1(7) As Single
        Dim pst1((7)) As Single          '回転半径

        'フォントの設定
        fnt = New System.Drawing.Font(pr_font_name, pr_font_size1)
        '描画領域のリセット
        pr_scale_x = 1
        pr_scale_y = 1
        '見出し印刷
        pr_title_print(g, title, 0)
        '外枠四角形の描画
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        '計算開始位置yp
        Dim y1 As Single = 0

        ' Catalogue members (types below 3) copy their looked-up sizes into datf2(4..7) for
        ' prn_stl; the caller's array changes too, since the array object is shared.
        If dati(0) < 3 Then
            stl_shp(dati(1), sp1, pst1)
            For i = 0 To 3
                datf2(4 + i) = sp1(i)
            Next i
        End If

        'サイズデータセット
        If dati(4) = 0 Then
            fi = 1
        ElseIf dati(4) = 1 Then
            fi = 3
        Else
            fi = 5
        End If
        '部材データ出力
        If dati(0) < 4 Then
            Call prn_stl(dati(0), datf2, fi, d1)
        Else
            Call prn_stl(15, datf2, fi, d1)
        End If
        y1 = y1 + 1
        pr_print1(g, fnt, y1, 2, "部材: " & Trim(d1))
        ' 部材以外の入力データ出力
        pt(0) = "スパン長 L = " & Format(datf1(0), "##0.00") & "m"
        pt(1) = ", 補剛間長さ lb = " & Format(datf1(1), "##0.00") & "m"
        pt(2) = ", 横座屈長さ klb = " & Format(datf1(2), "##0.00") & "･lb"
        y1 = y1 + 1
        pr_print1(g, fnt, y1, 2, pt(0) & pt(1) & pt(2))
        pt(0) = "限界時の曲げモーメント(kN･m)"
        pt(1) = " 左端: " & float_to_str(datf1(3), 0)
        pt(2) = ", 中央: " & float_to_str(datf1(4), 0)
        pt(3) = ", 右端: " & float_to_str(datf1(5), 0)
        y1 = y1 + 1
        pr_print1(g, fnt, y1, 2, pt(0) & pt(1) & pt(2) & pt(3))
        '改行
        y1 = y1 + 1
        pr_print1(g, fnt, y1, 2, "板要素の幅厚比区分の検証")
        pt(0) = "b/tf = " & Format(resf(0), "###0.0")
        pt(1) = ", d/tw = " & Format(resf(1), "###0.0")
        If dati(2) < 3 Then
            pt(2) = ", 判定値 " & Format(resf(3), "###0.00")
            If resf(3) < 1 Then
                pt(2) = pt(2) & " < 1.0"
            Else
                pt(2) = pt(2) & " > 1.0"
            End If
        Else
            pt(2) = ""
        End If
        pt(3) = " → 区分 " & KUBUN1(dati(2))
        If resi(0) = 1 Then
            pt(3) = pt(3) & " に適合する"
        Else
            pt(3) = pt(3) & " に適合しない"
        End If
        y1 = y1 + 1
        pr_print1(g, fnt, y1, 2, pt(0) & pt(1) & pt(2) & pt(3))
        '改行
        y1 = y1 + 1
        pr_print1(g, fnt, y1, 2, "曲げ材の細長比区分の検証")
        pt(0) = "λb = " & Format(resf(7), "###0.000")
        pt(1) = ", pλb = " & Format(resf(8), "###0.000")
        If dati(3) = 0 Then
            If resi(1) = 1 Then
                pt(2) = ", λb < 0.75･pλb"
            Else
                pt(2) = ", λb > 0.75･pλb"
            End If
        ElseIf dati(3) = 1 Then
            If resi(1) = 1 Then
                pt(2) = ", λb < pλb"
            Else
                pt(2) = ", λb > pλb"
            End If
        Else
            If resi(1) = 1 Then
                pt(2) = ", λb > pλb"
            Else
                pt(2) = ", λb < pλb"
            End If
        End If
        pt(3) = " → 区分 " & KUBUN2(dati(3))
        If resi(1) = 1 Then
            pt(3) = pt(3) & " に適合する"
        Else
            pt(3) = pt(3) & " に適合しない"
        End If
        y1 = y1 + 1
        pr_print1(g, fnt, y1, 2, pt(0) & pt(1) & pt(2) & pt(3))
        '改行
        pt(0) = "横座屈限界の公称耐力 Mc = " & Format(resf(11), "######0") & "kN･m"
        If resi(2) = 0 Then
            pt(1) = " ( λb < pλb )"
        ElseIf resi(2) = 1 Then
            pt(1) = " ( pλb < λb < eλb )"
        Else
            pt(1) = " ( λb > eλb )"
        End If
        y1 = y1 + 1
        pr_print1(g, fnt, y1, 2, pt(0) & pt(1))
        pt(0) = "( Mp = " & Format(resf(9), "######0")
        pt(1) = ", Me = " & Format(resf(10), "######0")
        pt(2) = ", Cb = " & Format(resf(6), "###0.000") & " )"
        y1 = y1 + 1
        pr_print1(g, fnt, y1, 2, pt(0) & pt(1) & pt(2))
        '改行
        If resf(16) > 0.001 Then
            pt(0) = "累積塑性変形性能 mηu = " & Format(resf(16), "##0.00")
            pt(1) = " ( αf = " & Format(resf(12), "##0.00")
            pt(1) = pt(1) & ", αw = " & Format(resf(13), "##0.00")
            pt(1) = pt(1) & ", s = " & Format(resf(15), "##0.00") & " )"
            y1 = y1 + 1
            pr_print1(g, fnt, y1, 2, pt(0) & pt(1))
        End If
        fnt.Dispose()
    End Sub

    ''' <summary>
    ''' Exports every record to XmlFileName through beam_n_ref and beam_n_191, writing on file 2
    ''' while beam_n_ref uses file 1. It can then convert the XML to HTML through an XSL style
    ''' sheet.
    ''' </summary>
    Public Sub beam_n_190(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, _
    ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String)
        Dim out_fn, sl_path As String
        Dim xsl_name, entry, buf As String
        Dim rec As Integer

        out_fn = XmlFileName
        entry = XmlRootName

        FileOpen(2, out_fn, OpenMode.Output)
        PutDeclare()
        PutTagOpen(entry, "", -1)

        For rec = 1 To counter
            If beam_n_ref(datf1, datf2, dati, resf, resi, title, rec) > 0 Then
                PutTagOpen("Record", "", 0)
                Call beam_n_191(datf1, datf2, dati, resf, resi, title)
                PutTagClose("Record", 0)
            End If
        Next rec
        PutTagClose(entry, -1)

        FileClose(2)

        If bMakeHtm Then
            buf = HtmFileName
            If bSampleXsl Then
                ' The sample sheet name carries job_id as two digits. If that sheet is missing,
                ' only the HTML step is skipped after a message; the XML file has already been
                ' written.
                xsl_name = "Sample_S" & Format(job_id, "00") & ".Xsl"
                sl_path = xsl_path & "\" & xsl_name
                If Not System.IO.File.Exists(sl_path) Then
                    err_200("スタイルシート " & xsl_name & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                sl_path = XslFileName
            End If
            ExportHtm(out_fn, sl_path, buf)
        End If
    End Sub

    ''' <summary>
    ''' Writes one record as XML elements. The input elements and the ID attributes of the material
    ''' and class elements are what beam_n_201 reads back; the result elements are only for display.
    ''' </summary>
    Public Sub beam_n_191(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, _
    ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String)
        Dim tag As String
        Dim i, k As Integer
        Dim d1 As String
        '------------------------------
        Dim sp1(7) As Single
        Dim pst1((7)) As Single          '回転半径

        Call PutElement("Name", "", title, 1, 0)

        If dati(0) < 3 Then
            stl_shp(dati(1), sp1, pst1)
            For i = 0 To 3
                datf2(4 + i) = sp1(i)
            Next i
        End If
        '部材データ出力
        If dati(0) < 4 Then
            Call prn_stl(dati(0), datf2, -1, d1)
        Else
            Call prn_stl(15, datf2, -1, d1)
        End If
        tag = MakeStrProp("ID", dati(0))
        Call PutElement("部材", tag, d1, 1, 0)

        'サイズデータセット
        If dati(4) = 0 Then
            k = 1
        ElseIf dati(4) = 1 Then
            k = 3
        Else
            k = 5
        End If
        ' ID is 1, 3 or 5; beam_n_201 maps 1 and 3 back to materials 0 and 1 and any other value
        ' to 2.
        tag = MakeStrProp("ID", k)
        Call PutElement("鉄骨材料", tag, stl_c(k), 1, 0)

        '部材以外の入力データ出力
        d1 = float_to_str(datf1(0), 0)
        Call PutElement("L", "", d1, 1, 0)
        d1 = float_to_str(datf1(1), 0)
        Call PutElement("lb", "", d1, 1, 0)
        ' klb/lb is rounded to two decimals here, so a re-imported value can differ from the
        ' stored one.
        d1 = Format(datf1(2), "##0.00")
        Call PutElement("klb_lb", "", d1, 1, 0)

        Call PutElement("左端M", "", float_to_str(datf1(3), 0), 1, 0)
        Call PutElement("中央M", "", float_to_str(datf1(4), 0), 1, 0)
        Call PutElement("右端M", "", float_to_str(datf1(5), 0), 1, 0)

        ' Status carries the pass flag and ID the class index; beam_n_201 reads only the ID back
        ' into dati(2) and dati(3).
        tag = MakeStrProp("Status", resi(0))
        tag = tag & MakeStrProp("ID", dati(2))
        Call PutElement("幅厚比区分", tag, KUBUN1(dati(2)), 1, 0)

        tag = MakeStrProp("Status", resi(1))
        tag = tag & MakeStrProp("ID", dati(3))
        Call PutElement("細長比区分", tag, KUBUN2(dati(3)), 1, 0)

        d1 = Format(resf(0), "###0.0")
        Call PutElement("b_tf", "", d1, 1, 0)

        d1 = Format(resf(1), "###0.0")
        Call PutElement("d_tw", "", d1, 1, 0)


        If dati(2) < 3 Then
            d1 = Format(resf(3), "###0.000")
            Call PutElement("幅厚比の判定", "", d1, 1, 0)
        End If

        d1 = Format(resf(7), "###0.000")
        Call PutElement("λb", "", d1, 1, 0)
        d1 = Format(resf(8), "###0.000")
        Call PutElement("pλb", "", d1, 1, 0)

        d1 = Format(resf(9), "######0")
        Call PutElement("Mp", "", d1, 1, 0)

        d1 = Format(resf(10), "######0")
        Call PutElement("Me", "", d1, 1, 0)

        d1 = Format(resf(11), "######0")
        Call PutElement("Mc", "", d1, 1, 0)

        If resf(16) > 0.001 Then
            d1 = Format(resf(16), "##0.00")
            Call PutElement("mηu", "", d1, 1, 0)

            d1 = Format(resf(12), "##0.00")
            Call PutElement("αf", "", d1, 1, 0)

            d1 = Format(resf(13), "##0.00")
            Call PutElement("αw", "", d1, 1, 0)

            d1 = Format(resf(15), "##0.00")
            Call PutElement("s", "", d1, 1, 0)
        End If

    End Sub


    '-----------------------------------------
    '       XML形式のファイルの読込み
    '-----------------------------------------
    Public Function beam_n_200(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, _
                    ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String) As Integer
        ' Imports records from XmlFileName, replacing the work file. The existing file is first
        ' moved aside to FilTmp and is copied back when nothing was imported or an exception ended
        ' the parse; the copy is then deleted. Returns the number of records written.
        Dim reader As System.Xml.XmlTextReader
        Dim rec As Integer

        rec = 0
        reader = New System.Xml.XmlTextReader(XmlFileName)
        reader.XmlResolver = Nothing

        '読込み実行ファイルのコピー
        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If
        '直接読み込み
        Try
            Do While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        '初期化
                        beam_n_init(datf1, datf2, dati, resf, resi, title)
                        ' Each Record element is read into freshly cleared arrays and stored at
                        ' the next position with flag 1. Inputs are saved without running
                        ' beam_n_150, so the stored results stay zero until recalculated.
                        If beam_n_201(datf1, datf2, dati, resf, resi, title, reader) > 0 Then
                            rec = rec + 1
                            beam_n_170(datf1, datf2, dati, resf, resi, title, rec, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            ' Any exception, including one passed on by beam_n_201, sets the count to zero, so the
            ' backup is restored even when some records were already written.
            rec = 0
        End Try

        Call reader.Close()

        If rec = 0 Then
            err_100(80, 0)
            '一時退避していたファイルの復元
            If System.IO.File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If

        '一時ファイルの削除
        If System.IO.File.Exists(FilTmp) Then System.IO.File.Delete(FilTmp)

        beam_n_200 = rec

    End Function
    ''' <summary>
    ''' Reads child nodes until &lt;/Record&gt; and returns 1 there. The end of the document returns
    ''' 0. An exception is reported as error 81 and passed on to beam_n_200.
    ''' </summary>
    Private Function beam_n_201(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati() As Integer, _
                    ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String, _
                    ByRef reader As System.Xml.XmlTextReader) As Integer
        Dim s1 As Integer
        Dim v1 As String
        Dim i, j As Integer
        Dim ElemName As String
        Dim buf(7) As Single

        Try
            Do While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    ' ElemName keeps the last start tag, so each text node is assigned to its
                    ' enclosing element; attribute values are read when the start tag is met.
                    ElemName = reader.Name
                    Select Case ElemName
                        Case "鉄骨材料"
                            s1 = GetIntAttr(reader, "ID")
                            If s1 = 1 Then
                                dati(4) = 0
                            ElseIf s1 = 3 Then
                                dati(4) = 1
                            Else
                                dati(4) = 2
                            End If
                        Case "幅厚比区分"
                            dati(2) = GetIntAttr(reader, "ID")
                        Case "細長比区分"
                            dati(3) = GetIntAttr(reader, "ID")
                    End Select

                ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
                    v1 = reader.Value
                    Select Case ElemName
                        Case "Name"
                            title = v1
                        Case "L"
                            datf1(0) = str_to_float(v1)
                        Case "lb"
                            datf1(1) = str_to_float(v1)
                        Case "klb_lb"
                            datf1(2) = str_to_float(v1)
                        Case "部材"
                            ' get_stl_memb fills s1, j and buf from the member text. The code s1
                            ' is turned back into dati(0) by searching DATA_TO_SNUM, and an
                            ' unknown code leaves dati(0) at its cleared value 0.
                            get_stl_memb(v1, s1, j, buf, 0)
                            dati(1) = j
                            For i = 0 To 4
                                If s1 = DATA_TO_SNUM(i) Then
                                    dati(0) = i
                                    Exit For
                                End If
                            Next i
                            For i = 0 To 7
                                datf2(i) = buf(i)
                            Next i
                        Case "左端M"
                            datf1(3) = str_to_float(v1)
                        Case "中央M"
                            datf1(4) = str_to_float(v1)
                        Case "右端M"
                            datf1(5) = str_to_float(v1)
                    End Select

                ElseIf reader.NodeType = System.Xml.XmlNodeType.EndElement Then
                    '終了タグ
                    Select Case reader.Name
                        Case "Record"
                            beam_n_201 = 1 'レコード取り込み正常
                            Exit Function
                    End Select
                End If
            Loop
        Catch
            Call err_100(81, 0)
            Throw
        End Try
        beam_n_201 = 0

    End Function
    '-----------------------------------------
    '
    '     Pdfファイル出力
    '-----------------------------------------
    Public Sub beam_n_pdf()
        ' Builds the PDF by calling beam_n_180 without a Graphics while _pdf is 1. Each returned
        ' continuation index starts a new page and a return of 0 ends the loop; zero rows or
        ' columns per page after pdf_init means nothing is output.
        pr_page_count = 1
        pr_data_count = 1

        Call pdf_init()

        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        _pdf = 1
        Do
            pr_data_count = beam_n_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            ' A page is added only after a call that returned a continuation index, so no empty
            ' trailing page is created.
            _c1pdf.NewPage()
        Loop
        _pdf = 0
        _c1pdf.Save(PdfFileName)

        '出力した文書を開く
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                Call System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Stores the active form's position in cur_left and cur_top, then shows the print style dialog
    ''' modally and disposes it; there is no result to return.
    ''' </summary>
    Public Sub load_prn_style()
        Dim f As System.Windows.Forms.Form
        Dim ps As frmPrnStyle

        f = System.Windows.Forms.Form.ActiveForm
        ps = New frmPrnStyle()

        cur_left = f.Left
        cur_top = f.Top
        ps.ShowDialog()
        ps.Dispose()

    End Sub
    ''' <summary>
    ''' This and the following dialog functions use the same pattern and return 1 only when the
    ''' dialog closes with OK, 0 for any other result.
    ''' </summary>
    Public Function load_print_data() As Integer
        Dim f As System.Windows.Forms.Form
        Dim pd As frmPrnData

        f = System.Windows.Forms.Form.ActiveForm
        pd = New frmPrnData()

        cur_left = f.Left
        cur_top = f.Top
        load_print_data = 0
        If pd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If
        pd.Dispose()

    End Function
    Public Function load_title() As Integer
        Dim f As System.Windows.Forms.Form
        Dim pt As frmTitle
        f = System.Windows.Forms.Form.ActiveForm
        pt = New frmTitle()

        cur_left = f.Left
        cur_top = f.Top
        load_title = 0
        If pt.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        pt.Dispose()

    End Function
    Public Function load_delete() As Integer
        Dim f As System.Windows.Forms.Form
        Dim pdel As frmDelete

        f = System.Windows.Forms.Form.ActiveForm
        pdel = New frmDelete()

        cur_left = f.Left
        cur_top = f.Top
        load_delete = 0
        If pdel.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        pdel.Dispose()


    End Function

    Public Function load_sort() As Integer
        Dim f As System.Windows.Forms.Form
        Dim pso As frmSort

        f = System.Windows.Forms.Form.ActiveForm
        pso = New frmSort()

        cur_left = f.Left
        cur_top = f.Top
        load_sort = 0
        If pso.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        pso.Dispose()


    End Function
    Public Function load_exp_xml() As Integer

        Dim f As System.Windows.Forms.Form
        Dim ps As frmExpXml

        f = System.Windows.Forms.Form.ActiveForm
        ps = New frmExpXml()

        cur_left = f.Left
        cur_top = f.Top
        load_exp_xml = 0
        If ps.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        ps.Dispose()

    End Function

End Module
