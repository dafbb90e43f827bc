''' <summary>
''' Works out a continuous wall footing for one metre of wall and keeps each case as a record of a
''' binary work file, which it then shows, prints, draws and moves to and from XML. ext_def must run
''' first: it fills the bar tables (bar_ft, bar_at, bar_d_c, bar_m_c, kei), the record size datsize
''' and the counters that the other routines read. base_b_150 checks the input, calls base_100 for
''' the contact pressure and cantilever forces of each active load term, and fills resf, resi and
''' the status code in dati2(0). base_b_170 writes record n at byte (n − 1)·datsize + 1, and
''' base_b_ref reads it back in the same order. The display, print (base_b_180 to 182, base_b_pdf)
''' and XML (base_b_190, 191, 200, 201) routines all work from records read this way, and each sets
''' con_use from Fc before it calls con_fs or con_fa.
''' </summary>
Public Module Base

    '用途:連続基礎の構造計算プログラム（壁１ｍ当たり）

    ' **** メイン出力用 ****
    Public frmMain As frmBase
    ''' <summary>
    ''' The row is the material index, the same index that bar_m_c uses and that kei_mat stores.
    ''' Column 0 holds the long-term value and column 1 the short-term value. ext_def fills rows 0
    ''' to 2, and base_b_150 hands the table to set_bar_ft1 before it reads it.
    ''' </summary>
    Public bar_ft(3, 2) As Single       '使用鉄筋の許容応力度
    ''' <summary>
    ''' Runs parallel to bar_d_c: entry i is the area of bar size bar_d_c(i), for the 11 sizes 0 to
    ''' 10.
    ''' </summary>
    Public bar_at(11) As Single         '使用鉄筋の断面積
    ''' <summary>
    ''' base_b_201 turns these names back into indexes by exact string match, so renaming one would
    ''' stop imported material choices from being recognised.
    ''' </summary>
    Public bar_m_c(3) As String         '使用鉄筋の材料名称
    ''' <summary>
    ''' These names are also the attribute names of the 鉄筋材料 XML element that base_b_191 writes and
    ''' base_b_201 reads.
    ''' </summary>
    Public bar_d_c(11) As String        '使用鉄筋の呼び名
    ''' <summary>
    ''' The bar choices of cboBar (dati2(1)): single sizes and alternating pairs, D10 to D25.
    ''' </summary>
    Public kei(8) As String
    ''' <summary>
    ''' Holds the concrete strength in the scale that con_fs and con_fa use. Every caller sets it
    ''' from datf(13) just before those calls: base_b_150 multiplies it by 10 only in SI mode, while
    ''' the display, print and export routines always multiply by 10.
    ''' </summary>
    Public con_use As Single            '使用コンクリート
    Public con_mat As Integer           '使用コンクリート材料
    ''' <summary>
    ''' base_b_150 overwrites this with kn_to_t of datf0(14) on every calculation, so the 24 from
    ''' ext_def lasts only until the first calculation.
    ''' </summary>
    Public con_g As Single              'コンクリートの重量
    ''' <summary>
    ''' Copied from dati2(2) by base_b_150. When it is 0, the short-term moment is set to zero, so
    ''' base_100 takes its concentric path.
    ''' </summary>
    Public r_mode As Integer            '解析モード

    ''' <summary>
    ''' svi1 passes kei_mat to and from frmMat1.
    ''' </summary>
    Public svi1(13) As Integer
    Public svf1(5) As Single
    ''' <summary>
    ''' Display strings: long term from 0, short term 17 further on (ΣW at 18), fs at 36 to 39,
    ''' the warning at 35.
    ''' </summary>
    Public m_dsp(39) As String
    ''' <summary>
    ''' Equals the upper bound of m_dsp, so a caller that passes it as max_dsp clears every display
    ''' slot.
    ''' </summary>
    Public Const MAX_RESF As Integer = 39
    ''' <summary>
    ''' datf runs from 0 to Dn, so each record stores Dn + 1 = 15 Singles of input.
    ''' </summary>
    Public Const Dn As Integer = 14       'データ個数
    ''' <summary>
    ''' Each load term has Rn + 1 = 18 result slots: 0 W, 1 self weight, 2 ΣW, 3 Mt, 4 and 5 σ1 and
    ''' σ2, 6 e, 8 to 11 moments and steel areas, 12 to 15 shears and bond stresses, 16 and 17 shear
    ''' stresses.
    ''' </summary>
    Public Const Rn As Integer = 17       '結果個数
    Private Const DATA_BYTE_OLD = 267     '１データバイト数(旧版)
    ''' <summary>
    ''' In the current layout the fields after the title take 246 of these bytes: 51 Singles of 4
    ''' bytes (15 + 36) and 21 Shorts of 2 bytes.
    ''' </summary>
    Private Const DATA_BYTE = 297         '１データバイト数
    ''' <summary>
    ''' The index in m_dsp and dsp_flag where base_b_dsp puts the warning text and its flag.
    ''' </summary>
    Private Const WARN = 35               '警告の表示位置

    <STAThread()>
    Public Sub Main()
        ' When the user check fails, the program stops before any form is created.
        If Not get_user_info() Then
            '未登録の場合は終了
            Application.Exit()
            Exit Sub
        End If
        Application.EnableVisualStyles()
        Application.Run(New frmBase)
    End Sub

    ''' <summary>
    ''' Besides the bar tables, it resets the record counter and the current record, and sets
    ''' datsize, which base_b_170 and base_b_ref use to place records. It must run before any
    ''' calculation or file access; get_file_name is called last, once these values are set.
    ''' </summary>
    Public Sub ext_def()        '基本数列の設定
        bar_m_c(0) = "SD295" : bar_m_c(1) = "SD345" : bar_m_c(2) = "SD390"
        bar_ft(0, 0) = 2000 : bar_ft(0, 1) = 3000
        bar_ft(1, 0) = 2200 : bar_ft(1, 1) = 3500
        bar_ft(2, 0) = 2200 : bar_ft(2, 1) = 4000
        bar_d_c(0) = "D10" : bar_d_c(1) = "D13" : bar_d_c(2) = "D16" : bar_d_c(3) = "D19"
        bar_d_c(4) = "D22" : bar_d_c(5) = "D25" : bar_d_c(6) = "D29" : bar_d_c(7) = "D32"
        bar_d_c(8) = "D35" : bar_d_c(9) = "D38" : bar_d_c(10) = "D41"
        bar_at(0) = 0.71 : bar_at(1) = 1.27 : bar_at(2) = 1.99 : bar_at(3) = 2.87
        bar_at(4) = 3.87 : bar_at(5) = 5.07 : bar_at(6) = 6.42 : bar_at(7) = 7.94
        bar_at(8) = 9.57 : bar_at(9) = 11.4 : bar_at(10) = 13.4
        ' The entries are padded to six characters. base_b_dsp, base_b_191 and base_b_201 Trim
        ' them, but the printed table in base_b_181 uses them padded.
        kei(0) = "   D10" : kei(1) = "D10D13" : kei(2) = "   D13" : kei(3) = "D13D16"
        kei(4) = "   D16" : kei(5) = "D16D19" : kei(6) = "   D19" : kei(7) = "   D22"
        kei(8) = "   D25"
        ' These are only defaults; base_b_150 replaces con_use and con_g from the record it
        ' calculates.
        con_use = 21 : con_g = 24 : con_mat = 0
        counter = 0 : current = 0 : mode = 0 : t_count = 0
        datsize = DATA_BYTE : datsize_old = DATA_BYTE_OLD
        cur_name = "" : cur_path = ""
        pr_xw = 77 : pr_yw = 24
        PicScale = 0.63 : MainFormWidth = 700 : MainFormHeight = 460
        get_file_name()
    End Sub

    ''' <summary>
    ''' The bar of a cboBar choice: area (cm², the mean of an alternating pair), diameter (mm, the
    ''' larger of a pair) and the bar size whose material kei_mat holds (get_kei_num).
    ''' </summary>
    Private Sub kei_bar(ByVal k As Integer, ByRef at As Single, ByRef dia As Integer)
        ' A single bar keeps its bar_at area, and a pair takes the mean of its two sizes. For
        ' example, D10D13 gives (0.71 + 1.27) / 2 = 0.99 and D16D19 gives (1.99 + 2.87) / 2 =
        ' 2.43.
        Dim a() As Single = {0.71, 0.99, 1.27, 1.63, 1.99, 2.43, 2.87, 3.87, 5.07}
        Dim d() As Integer = {10, 13, 13, 16, 16, 19, 19, 22, 25}
        ' A choice outside 0 to 8 is treated as D10, so a corrupt dati2(1) still yields a bar.
        If k < 0 Or k > 8 Then k = 0
        at = a(k) : dia = d(k)
    End Sub

    ''' <summary>
    ''' Bond length (mm) of the bars in cantilever k (0 left B1, 1 right B2): the cantilever less
    ''' 70 mm of cover, 3.5 diameters for a hook, and the effective depth D1 − dt.
    ''' </summary>
    Private Function base_b_ldb(ByVal datf() As Single, ByVal dati2() As Integer, ByVal k As Integer) As Single
        ' Worked example: B1 = 500, dt = 80, D1 = 400, D13 with a hook. That gives 500 − 70 = 430,
        ' then 430 − 3.5·13 = 384.5, then 384.5 − 320 = 64.5 mm. The result can be zero or
        ' negative; base_b_150 uses it only when it exceeds 0.1.
        Dim at As Single, dia As Integer, l As Single
        ' Only the diameter is used here; the area returned with it is ignored.
        kei_bar(dati2(1), at, dia)
        l = datf(4 + k) - 70
        If dati2(3) = 1 Then l = l - 3.5 * dia
        Return l - (datf(6) - datf(8))
    End Function

    '  連続基礎の計算（戻り値 0 : 入力の誤り）
    Public Function base_b_150(ByRef datf0() As Single, ByRef dati1() As Integer,
                ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef resi(,) As Integer,
                ByRef ls() As Integer, ByVal kei_mat() As Integer) As Integer
        ' Works in this order: check the input, set the module state, clear the results, then
        ' handle each active load term through base_100. From base_100's output it derives the
        ' steel area, pitch, shear stress and bond stress of each cantilever, and it finally
        ' encodes the worst condition in dati2(0). A refusal returns 0 after the message and
        ' leaves resf, resi and ls as they were. Any accepted input returns 1, even when a warning
        ' is set.
        Dim i, j, k, n0, nn0 As Integer
        Dim lp, b0, b1, b2, bw, fy, jd, at, ft, sg, l As Single
        Dim dia As Integer
        Dim pm(6) As Single

        ' lengths in m (plan) and cm (depths), forces in t as base_100 and the printers take them
        lp = datf0(2)
        ' B0, B1 and B2 are entered in mm; the strip calculation needs them in metres, and bw is
        ' the full footing width.
        b0 = 0.001 * datf0(3) : b1 = 0.001 * datf0(4) : b2 = 0.001 * datf0(5)
        bw = b0 + b1 + b2
        ' The checks run in order and only the first failure is reported. dt must be less than D1,
        ' which keeps the lever arm jd positive.
        If lp < 0.001 Then
            err_300("L '")
            Return 0
        ElseIf b0 < 0.000001 Then
            err_300("B0")
            Return 0
        ElseIf b1 + b2 < 0.000001 Then
            err_400("B1", "B2")
            Return 0
        ElseIf datf0(6) < 0.001 Then
            err_300("D1")
            Return 0
        ElseIf datf0(13) < 0.001 Then
            err_300("コンクリート強度")
            Return 0
        ElseIf datf0(8) >= datf0(6) Then
            err_400("D1", "dt")
            Return 0
        End If

        con_use = datf0(13)
        If unit_si = 1 Then con_use = 10 * con_use
        con_g = kn_to_t(datf0(14))
        r_mode = dati2(2)
        Call set_bar_ft1(bar_ft, 0)
        kei_bar(dati2(1), at, dia)

        ' Both terms are cleared first, so a term that is not active stores and shows zeros.
        For i = 0 To 1
            For j = 0 To Rn
                resf(i, j) = 0
            Next
            resi(i, 0) = 0 : resi(i, 1) = 0
        Next
        ls(0) = 0 : ls(1) = 0
        ' The long term is active only for NL above 0.001. The short term is active when NE or ME
        ' is non-zero in either direction.
        If datf0(0) > 0.001 Then ls(0) = 1
        If Math.Abs(datf0(1)) > 0.001 Or Math.Abs(datf0(12)) > 0.001 Then ls(1) = 1

        ' self weight per metre: the mean depth (D1 + D2)/2, or Df with γ averaged with soil 1.6
        If dati2(5) = 1 Then
            ' With dati2(5) = 1 no self weight is added. Otherwise, for example, γ = 24, bw = 1.5
            ' m, D1 = 400 and D2 = 300 give 24 · 1.5 · 0.001 · 350 = 12.6.
            fy = 0
        ElseIf datf0(9) < 0.001 Then
            fy = con_g * bw * 0.001 * (datf0(6) + datf0(7)) / 2
        Else
            ' With Df = 600 and the same γ and width: 0.5 · (24 + 1.6) · 1.5 · 0.6 = 11.52.
            fy = 0.5 * (con_g + 1.6) * bw * 0.001 * datf0(9)
        End If
        ' lever arm 7/8 (D1 − dt) in cm
        jd = 0.1 * (datf0(6) - datf0(8)) * 7 / 8

        ' k counts terms whose e/l reached 1/2, n0 counts terms with an edge pressure of 0 or
        ' less, and nn0 counts cantilevers with a negative moment.
        k = 0 : n0 = 0 : nn0 = 0
        For i = 0 To 1
            If ls(i) <> 0 Then
                ' loads per metre of wall: the short term adds the long term
                resf(i, 0) = kn_to_t(datf0(i)) / lp
                resf(i, 3) = kn_to_t(datf0(11 + i)) / lp
                ' The short term includes the long-term load and moment. When the long term is
                ' inactive, resf(0, 0) is zero, so NL is added directly instead. The long-term
                ' moment ML is always added from datf0(11), even if r_mode has cleared resf(0, 3).
                If i = 1 Then
                    resf(i, 0) += resf(0, 0)
                    If ls(0) = 0 Then resf(i, 0) += kn_to_t(datf0(0)) / lp
                    resf(i, 3) += kn_to_t(datf0(11)) / lp
                End If
                If r_mode = 0 Then resf(i, 3) = 0
                resf(i, 1) = fy
                resf(i, 2) = resf(i, 0) + fy
                ' a strip 1 m long with the wall B0 between the cantilevers B1 (left) and B2 (right)
                If base_100(bw, 1, b0, b1, b2, resf(i, 0), fy, resf(i, 3), dati2(4), pm) > 0 Then k += 1
                resf(i, 6) = pm(0)
                resf(i, 4) = pm(1)
                resf(i, 5) = pm(2)
                resf(i, 8) = pm(4) : resf(i, 12) = pm(3)
                resf(i, 10) = pm(6) : resf(i, 14) = pm(5)

                ' ft is the allowable stress of the chosen bar's material for this term, scaled by
                ' 0.001 so that at comes out in cm² per metre.
                ft = 0.001 * bar_ft(kei_mat(get_kei_num(dati2(1))), i)
                For j = 0 To 1
                    ' required at (cm²/m) and the pitch (mm, by 10 mm, at most the design box's 999)
                    If resf(i, 8 + 2 * j) > 0.001 Then
                        ' Example: M = 2, ft = 2.0 (2000 · 0.001), jd = 28 gives at = 100 · 2 / 56
                        ' = 3.571. For D13 (1.27), the pitch is 10 · Int(127 / 3.571) = 10 ·
                        ' Int(35.56) = 350 mm.
                        resf(i, 9 + 2 * j) = 100 * resf(i, 8 + 2 * j) / (ft * jd)
                        resi(i, j) = 10 * Int(100 * at / resf(i, 9 + 2 * j))
                        If resi(i, j) > 999 Then resi(i, j) = 999
                    End If
                    ' shear stress Q/(b·j) over b = 100 cm
                    If resf(i, 12 + 2 * j) > 0.001 Then
                        ' Example: Q = 5 and jd = 28 give 1000 · 5 / 2800 = 1.786.
                        resf(i, 16 + j) = 1000 * resf(i, 12 + 2 * j) / (100 * jd)
                    End If
                    ' bond over the length beyond the critical section: τ = σ·d/(4·l), σ the
                    ' allowable (2/3 of it with a hook)
                    l = base_b_ldb(datf0, dati2, j)
                    ' sg returns to the bar_ft scale, so a hooked SD295 bar in the long term gives
                    ' 2000 · 2/3 = 1333.3.
                    sg = 1000 * ft
                    If dati2(3) = 1 Then sg = sg * 2 / 3
                    ' In VB, And binds tighter than Or, so the cantilever test reads (j = 0 And B1
                    ' > 0) Or (j = 1 And B2 > 0). The bond length must also exceed 0.1 mm.
                    If (j = 0 And b1 > 0.000001 Or j = 1 And b2 > 0.000001) And l > 0.1 Then
                        ' Example: sg = 1333.3, dia = 13 and l = 64.5 give 1333.3 · 13 / (4 ·
                        ' 64.5) ≈ 67.2.
                        resf(i, 13 + 2 * j) = sg * dia / (4 * l)
                    End If
                    If resf(i, 8 + 2 * j) < -0.001 Then nn0 += 1
                Next
                ' An edge pressure below 0.001 also catches the partial-contact case, where
                ' base_100 leaves the pressure at the unloaded edge at 0.
                If resf(i, 4) < 0.001 Or resf(i, 5) < 0.001 Then n0 += 1
            End If
        Next

        ' dati2(0): 1 calculated, 2 e/l over 1/2, 3 contact pressure 0 or less, 4 negative moment
        If k > 0 Then
            dati2(0) = 2
        ElseIf n0 > 0 Then
            dati2(0) = 3
        ElseIf nn0 > 0 Then
            dati2(0) = 4
        Else
            dati2(0) = 1
        End If
        Return 1
    End Function

    '//********** 関数 base_100() : 地反力と片持ちスラブの応力 (028 の独立基礎と同じ) *************//
    '//     戻 り 値 : 0:正常 1:偏心が大きすぎる(e/l が 1/2 以上)                                //
    '//     仮 引 数 : l 基礎幅, l0 奥行(1m), a 壁厚, b/c 左右の片持ち長さ, an0 軸力, an1 自重,    //
    '//               am 曲げモーメント, opt2 (0:自重を引く 1:自重を引かない), rsl() 結果          //
    '//**************************************************************************************//
    Private Function base_100(ByVal l As Single, ByVal l0 As Single, ByVal a As Single,
                              ByVal b As Single, ByVal c As Single, ByVal an0 As Single,
                              ByVal an1 As Single, ByVal am As Single, ByVal opt2 As Integer,
                              ByRef rsl() As Single) As Integer
        Dim n As Integer
        Dim ecc, dm, d_, d1, q1, q2, qq1, qq2, q0 As Single

        ' Clearing all seven outputs first means the early returns report zeros.
        For n = 0 To 6
            rsl(n) = 0
        Next
        ' q1 is the mean pressure from the load and q2 the mean pressure from the self weight. l0
        ' is 1, so each equals its force divided by the width l.
        q1 = an0 / (l * l0)
        q2 = an1 / (l * l0)
        q0 = q1 + q2
        ' With no net load every result stays 0 and the call counts as normal. The caller then
        ' sees σ below 0.001 and flags zero contact pressure.
        If Math.Abs(q0) < 0.001 Then Return 0

        ' Without a moment the pressure is uniform. Each cantilever's shear is pressure × length,
        ' and its moment is that shear × length / 2. With opt2 = 0, only q1 acts, because the self
        ' weight cancels its own reaction.
        If Math.Abs(am) < 0.001 Then
            rsl(1) = q0
            rsl(2) = q0
            If opt2 = 0 Then
                rsl(3) = q1 * b * l0
                rsl(5) = q1 * c * l0
            Else
                rsl(3) = q0 * b * l0
                rsl(5) = q0 * c * l0
            End If
            rsl(4) = rsl(3) * b / 2
            rsl(6) = rsl(5) * c / 2
        Else
            ' The eccentricity uses the load only, not the self weight, and rsl(0) keeps it with
            ' its sign.
            ecc = am / an0
            dm = Math.Abs(ecc / l)
            rsl(0) = ecc
            ' When e/l is 1/2 or more, only rsl(0) is set and the pressures and forces stay 0.
            If dm >= 0.5 Then Return 1

            ' Within the middle third (e/l ≤ 1/6) the whole base is in compression. Example: l =
            ' 1.5 and e = 0.2 give e/l = 0.133, so the edges carry 1.8·q1 + q2 and 0.2·q1 + q2.
            If dm <= 0.5 / 3.0 Then
                ' whole base in compression: edge pressures (1 ± 6e/l) × the mean of N; the
                ' higher one under cantilever b for a negative e
                If ecc < 0 Then
                    rsl(1) = (1 + 6 * dm) * q1 + q2
                    rsl(2) = (1 - 6 * dm) * q1 + q2
                    d1 = rsl(1) * l0
                    qq1 = rsl(2) * l0
                    ' qq2 is the pressure at the root of cantilever b, interpolated from the low
                    ' edge over a + c. The shear is the rectangle qq2·b plus the triangle (d1 −
                    ' qq2)·b/2, whose centroid sits 2b/3 from the root; that gives the b²/3 term.
                    qq2 = qq1 + (d1 - qq1) * (a + c) / l
                    rsl(3) = qq2 * b + (d1 - qq2) * b / 2
                    rsl(4) = qq2 * b * b / 2 + (d1 - qq2) * b * b / 3
                    ' On side c the peak of the triangle lies at the root, so its centroid is c/3
                    ' from the root, which gives (qq2 − qq1)·c/2 · c/3 = c²/6.
                    qq2 = qq1 + (d1 - qq1) * c / l
                    rsl(5) = qq1 * c + (qq2 - qq1) * c / 2
                    rsl(6) = qq1 * c * c / 2 + (qq2 - qq1) * c * c / 6
                Else
                    rsl(1) = (1 - 6 * dm) * q1 + q2
                    rsl(2) = (1 + 6 * dm) * q1 + q2
                    d1 = rsl(1) * l0
                    qq1 = rsl(2) * l0
                    ' This mirrors the case above: the high edge is now under c. b takes the
                    ' c²/6-type term, and c the b²/3-type term over a + b.
                    qq2 = d1 + (qq1 - d1) * b / l
                    rsl(3) = d1 * b + (qq2 - d1) * b / 2
                    rsl(4) = d1 * b * b / 2 + (qq2 - d1) * b * b / 6
                    qq2 = d1 + (qq1 - d1) * (a + b) / l
                    rsl(5) = qq2 * c + (qq1 - qq2) * c / 2
                    rsl(6) = qq2 * c * c / 2 + (qq1 - qq2) * c * c / 3
                End If
            Else
                ' partial contact over 3l(1/2 − e/l), peak 2/(3(1/2 − e/l)) × the mean
                d_ = 3 * l * (0.5 - dm)
                If ecc < 0 Then
                    rsl(1) = 2 / (3 * (0.5 - dm)) * q1 + q2
                    d1 = rsl(1) * l0
                    ' When the contact is shorter than b, the whole pressure triangle lies under
                    ' cantilever b. Its centroid is d_/3 from the edge, so the lever arm to the
                    ' root is b − d_/3.
                    If d_ < b Then
                        rsl(3) = d1 * d_ / 2
                        rsl(4) = rsl(3) * (b - d_ / 3)
                    Else
                        ' qq1 is the pressure at the root of b, at b from the peak edge, found by
                        ' linear fall-off to zero at d_.
                        qq1 = d1 * (d_ - b) / d_
                        rsl(3) = qq1 * b + (d1 - qq1) * b / 2
                        rsl(4) = qq1 * b * b / 2 + (d1 - qq1) * b * b / 3
                        ' When the contact reaches beyond the wall, cantilever c carries the
                        ' remaining triangle of length d_ − b − a, peaking at its root, with its
                        ' centroid a third of that length from the root.
                        If d_ > b + a Then
                            qq1 = d1 * (d_ - b - a) / d_
                            rsl(5) = qq1 * (d_ - b - a) / 2
                            rsl(6) = rsl(5) * (d_ - b - a) / 3
                        End If
                    End If
                Else
                    ' For a positive e, the peak lies under c and rsl(1) stays 0; the negative
                    ' branch above leaves rsl(2) at 0 in the same way.
                    rsl(2) = 2 / (3 * (0.5 - dm)) * q1 + q2
                    d1 = rsl(2) * l0
                    If d_ < c Then
                        rsl(5) = d1 * d_ / 2
                        rsl(6) = rsl(5) * (c - d_ / 3)
                    Else
                        qq1 = d1 * (d_ - c) / d_
                        rsl(5) = qq1 * c + (d1 - qq1) * c / 2
                        rsl(6) = qq1 * c * c / 2 + (d1 - qq1) * c * c / 3
                        If d_ > c + a Then
                            qq1 = d1 * (d_ - c - a) / d_
                            rsl(3) = qq1 * (d_ - c - a) / 2
                            rsl(4) = rsl(3) * (d_ - c - a) / 3
                        End If
                    End If
                End If
            End If
            ' the self weight over each cantilever takes off part of the upward pressure
            If opt2 = 0 Then
                rsl(3) = rsl(3) - q2 * b * l0
                rsl(4) = rsl(4) - q2 * b * b * l0 / 2
                rsl(5) = rsl(5) - q2 * c * l0
                rsl(6) = rsl(6) - q2 * c * c * l0 / 2
            End If
        End If
        ' A cantilever shorter than 0.000001 m reports no shear or moment, whatever the pressure
        ' branch produced.
        If b < 0.000001 Then
            rsl(3) = 0 : rsl(4) = 0
        End If
        If c < 0.000001 Then
            rsl(5) = 0 : rsl(6) = 0
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Stores record n (the R11 record of Chart Print's reader); with flag 0 it calculates first
    ''' and stores nothing when the input is refused.
    ''' </summary>
    Public Function base_b_170(ByVal datf() As Single, ByVal dati1() As Integer,
                    ByVal dati2() As Integer, ByVal resf(,) As Single,
                    ByVal resi(,) As Integer, ByVal ls() As Integer,
                    ByVal title As String, ByVal kei_mat() As Integer,
                    ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim i, j As Integer
        Dim x As Short

        ' base_b_200 passes flag 1 to store imported records as read, without calculating them.
        If flag = 0 Then
            If base_b_150(datf, dati1, dati2, resf, resi, ls, kei_mat) = 0 Then Return 0
        End If
        ' File number 1 is shared with base_b_ref. Finally closes it even when a write throws.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        Try
        ' title_fil receives the 1-based start byte of record n. For n = 3 and datsize 297, that
        ' is 595. The field order that follows must match base_b_ref exactly.
        Call title_fil(title, 0, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FilePut(1, datf(i))
        Next
        For i = 0 To 1
            For j = 0 To Rn
                FilePut(1, resf(i, j))
            Next
        Next
        For i = 0 To 1
            For j = 0 To 1
                ' Pitches are narrowed to Short; base_b_150 caps them at 999, so they fit.
                x = resi(i, j) : FilePut(1, x)
            Next
        Next
        x = dati1(0) : FilePut(1, x)
        x = dati1(1) : FilePut(1, x)
        x = ls(0) : FilePut(1, x)
        x = ls(1) : FilePut(1, x)
        ' One material index is stored for each of the 11 bar sizes in bar_d_c.
        For i = 0 To 10
            x = kei_mat(i) : FilePut(1, x)
        Next
        ' hundreds digit 1: the bond check is made (Chart Print prints τa1 then); thousands 0: fa, not 0.8fa
        x = dati2(1) + 10 * dati2(0) + 100 : FilePut(1, x)
        ' Each option is stored as one decimal digit, so each must stay between 0 and 9 to decode.
        ' For example, dati2(2) = 1 and dati2(3) = 1, with the others 0, give 11.
        x = dati2(2) + 10 * dati2(3) + 100 * dati2(4) + 1000 * dati2(5) : FilePut(1, x)
        Finally
            FileClose(1)
        End Try
        Return 1
    End Function

    ''' <summary>
    ''' Reads record n in the same order base_b_170 writes it and overwrites every argument. It
    ''' returns 1 whenever it completes.
    ''' </summary>
    Public Function base_b_ref(ByRef datf() As Single, ByRef dati1() As Integer,
                ByRef dati2() As Integer, ByRef resf(,) As Single,
                ByRef resi(,) As Integer, ByRef ls() As Integer,
                ByRef title As String, ByRef kei_mat() As Integer,
                ByVal n As Integer) As Integer
        Dim i, j As Integer
        Dim x As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next
        For i = 0 To 1
            For j = 0 To Rn
                FileGet(1, resf(i, j))
            Next
        Next
        For i = 0 To 1
            For j = 0 To 1
                FileGet(1, x) : resi(i, j) = x
            Next
        Next
        FileGet(1, x) : dati1(0) = x
        FileGet(1, x) : dati1(1) = x
        FileGet(1, x) : ls(0) = x
        FileGet(1, x) : ls(1) = x
        For i = 0 To 10
            FileGet(1, x) : kei_mat(i) = x
        Next
        ' For example, 112 decodes to a bar choice of 112 Mod 10 = 2 and a status of 12 \ 10 = 1.
        FileGet(1, x)
        dati2(1) = x Mod 10
        dati2(0) = (x Mod 100) \ 10
        ' For example, 1011 decodes to dati2(2) = 1, dati2(3) = 11 \ 10 = 1, dati2(4) = 11 \ 100 =
        ' 0 and dati2(5) = 1011 \ 1000 = 1.
        FileGet(1, x)
        dati2(2) = x Mod 10
        dati2(3) = (x Mod 100) \ 10
        dati2(4) = (x Mod 1000) \ 100
        dati2(5) = x \ 1000
        FileClose(1)
        Return 1
    End Function

    ''' <summary>
    ''' Defaults of a new record: dt 80, Fc 21, γ 24, bar D13, moments considered.
    ''' </summary>
    Public Sub base_b_init(ByRef datf() As Single, ByRef dati1() As Integer,
            ByRef dati2() As Integer, ByRef resf(,) As Single,
            ByRef resi(,) As Integer, ByRef ls() As Integer,
            ByRef title As String, ByRef kei_mat() As Integer)
        ' kei_mat is not reset, so a new record keeps the material choices already in the array.
        Dim i, j As Integer
        For i = 0 To Dn
            datf(i) = 0
        Next
        datf(8) = 80 : datf(13) = 21 : datf(14) = 24
        dati1(0) = 0 : dati1(1) = 0
        For i = 0 To 5
            dati2(i) = 0
        Next
        ' dati2(1) = 2 is kei entry "   D13", and dati2(2) = 1 makes base_b_150 keep the
        ' short-term moment.
        dati2(1) = 2 : dati2(2) = 1
        For i = 0 To 1
            For j = 0 To Rn
                resf(i, j) = 0
            Next
            resi(i, 0) = 0 : resi(i, 1) = 0
            ls(i) = 0
        Next
        title = ""
    End Sub

    ''' <summary>
    ''' Result strings for the labels, and dsp_flag 1 where a check fails: σ over fe (2fe short
    ''' term), τ over fs, bond over fa (at ldb), the design pitch wider than the required one.
    ''' </summary>
    Public Sub base_b_dsp(ByVal datf() As Single, ByVal dati2() As Integer,
                ByVal resf(,) As Single, ByVal resi(,) As Integer,
                ByVal ls() As Integer, ByRef dsp_flag() As Integer,
                ByVal max_dsp As Integer, Optional ByVal pitch As Integer = 0)
        Dim i, k, o, s As Integer
        Dim fs(1), fa(1), fe As Single
        Dim w As String

        ' dsp_flag must have at least max_dsp + 1 entries, and max_dsp must not exceed MAX_RESF.
        For k = 0 To max_dsp
            m_dsp(k) = "" : dsp_flag(k) = 0
        Next
        ' A record that was never calculated has zero weights, so its labels stay empty and no
        ' check is flagged.
        If Math.Abs(resf(0, 1)) + Math.Abs(resf(0, 2)) + Math.Abs(resf(1, 2)) < 0.001 Then Exit Sub
        con_use = 10 * datf(13)
        Call con_fs(fs)
        Call con_fa(fa, 0)

        Call num_out_50(t_to_kn(resf(0, 2)), w) : m_dsp(0) = Trim(w)
        Call num_out_50(t_to_kn(resf(0, 1)), w) : m_dsp(1) = Trim(w)
        If ls(1) > 0 Then
            Call num_out_50(t_to_kn(resf(1, 2)), w) : m_dsp(18) = Trim(w)
        End If
        For i = 0 To 1
            If ls(i) > 0 Then
                ' The short term uses the same slot layout shifted by 17. Its σ1 and σ2 go to 19
                ' and 20, e to 27, Mt to 28, the left cantilever to 21 to 26 and the right to 29
                ' to 34.
                o = 17 * i
                fe = kn_to_t(datf(10)) * (i + 1)
                For k = 0 To 1
                    Call num_out_50(t_to_kn(resf(i, 4 + k)), w) : m_dsp(2 + k + o) = Trim(w)
                    If fe > 0.001 And resf(i, 4 + k) > fe Then dsp_flag(2 + k + o) = 1
                Next
                ' e is shown in mm only when it is non-zero.
                If Math.Abs(resf(i, 6)) > 0.000001 Then
                    Call num_out_50(1000 * resf(i, 6), w) : m_dsp(10 + o) = Trim(w)
                End If
                Call num_out_50(t_to_kn(resf(i, 3)), w) : m_dsp(11 + o) = Trim(w)
                For k = 0 To 1
                    ' left cantilever from slot 4, right from slot 12
                    s = 4 + 8 * k + o
                    Call num_out_60(t_to_kn(resf(i, 8 + 2 * k)), w) : m_dsp(s) = Trim(w)
                    ' The area is converted from cm² to mm². For example, 3.571 becomes 357.1.
                    Call num_out_60(100 * resf(i, 9 + 2 * k), w) : m_dsp(s + 1) = Trim(w)
                    Call num_out_60(t_to_kn(resf(i, 12 + 2 * k)), w) : m_dsp(s + 2) = Trim(w)
                    ' The bond length is shown only where base_b_150 computed a bond stress. It is
                    ' flagged when that stress exceeds fa of the term.
                    If resf(i, 13 + 2 * k) > 0.001 Then
                        m_dsp(s + 3) = float_to_int_to_str(base_b_ldb(datf, dati2, k))
                        If resf(i, 13 + 2 * k) > fa(i) Then dsp_flag(s + 3) = 1
                    End If
                    Call num_out_32(kgcm2_to_nmm2(resf(i, 16 + k)), w) : m_dsp(s + 4) = Trim(w)
                    If resf(i, 16 + k) > fs(i) Then dsp_flag(s + 4) = 1
                    ' fs is the same for both cantilevers, so slots 36 and 37 (long term) and 38
                    ' and 39 (short term) each hold one value twice.
                    Call num_out_32(kgcm2_to_nmm2(fs(i)), w) : m_dsp(36 + k + 2 * i) = Trim(w)
                    If resi(i, k) > 0 Then
                        m_dsp(s + 5) = Trim(kei(dati2(1))) & "@" & resi(i, k)
                        ' pitch defaults to 0, which never flags; a design pitch wider than the
                        ' required one turns the flag on.
                        If pitch > resi(i, k) Then dsp_flag(s + 5) = 1
                    End If
                Next
            End If
        Next
        ' Status 0 or 1 leaves the warning slot empty and unflagged.
        Select Case dati2(0)
            Case 2
                m_dsp(WARN) = "e/l の値が 1/2 を超える"
            Case 3
                m_dsp(WARN) = "接地圧が負または 0 になる"
            Case 4
                m_dsp(WARN) = "基礎スラブの曲げが負になる"
        End Select
        If dati2(0) > 1 Then dsp_flag(WARN) = 1
    End Sub

    ''' <summary>
    ''' The legend figure: the section of the strip with its names of inputs.
    ''' </summary>
    Public Sub base_b_draw_exp(ByRef g As System.Drawing.Graphics)
        ' Every position is an offset from (20, 80), and no record data is used, so the figure is
        ' the same for every record.
        Dim x1 As Single = 20, y1 As Single = 80
        ' section: B1 | B0 | B2, D1 at the wall face, D2 at the edges
        Call Nline(g, x1, y1 + 100, x1 + 180, y1 + 100, 0, 0, 1)
        Call Nline(g, x1, y1 + 80, x1 + 70, y1 + 60, 0, 0, 1)
        Call Nline(g, x1 + 110, y1 + 60, x1 + 180, y1 + 80, 0, 0, 1)
        Call Nline(g, x1, y1 + 80, x1, y1 + 100, 0, 0, 1)
        Call Nline(g, x1 + 180, y1 + 80, x1 + 180, y1 + 100, 0, 0, 1)
        Call Nline(g, x1 + 70, y1, x1 + 70, y1 + 60, 0, 0, 1)
        Call Nline(g, x1 + 110, y1, x1 + 110, y1 + 60, 0, 0, 1)
        ' dimensions
        Call Nline(g, x1, y1 + 115, x1 + 180, y1 + 115, 3, 0, 1)
        Call Nline(g, x1, y1 + 110, x1, y1 + 120, 3, 0, 1)
        Call Nline(g, x1 + 70, y1 + 110, x1 + 70, y1 + 120, 3, 0, 1)
        Call Nline(g, x1 + 110, y1 + 110, x1 + 110, y1 + 120, 3, 0, 1)
        Call Nline(g, x1 + 180, y1 + 110, x1 + 180, y1 + 120, 3, 0, 1)
        Call Nprint(g, x1 + 25, y1 + 120, "B1", 0)
        Call Nprint(g, x1 + 80, y1 + 120, "B0", 0)
        Call Nprint(g, x1 + 135, y1 + 120, "B2", 0)
        Call Nline(g, x1 + 195, y1 + 60, x1 + 195, y1 + 100, 3, 0, 1)
        Call Nprint(g, x1 + 200, y1 + 70, "D1", 0)
        Call Nline(g, x1 - 10, y1 + 80, x1 - 10, y1 + 100, 3, 0, 1)
        Call Nprint(g, x1 - 8, y1 + 130, "D2", 0)
        Call Nprint(g, x1 + 200, y1 + 95, "dt", 0)
        Call Nline(g, x1 + 215, y1 - 30, x1 + 215, y1 + 100, 3, 0, 1)
        Call Nprint(g, x1 + 220, y1 + 20, "Df", 0)
        Call Nprint(g, x1 + 200, y1 - 50, "GL", 5)
        ' load and moment on the wall
        Call Nline(g, x1 + 90, y1 - 40, x1 + 90, y1 - 5, 0, 0, 1)
        Call Nline(g, x1 + 90, y1 - 5, x1 + 85, y1 - 10, 0, 0, 1)
        Call Nline(g, x1 + 90, y1 - 5, x1 + 95, y1 - 10, 0, 0, 1)
        Call Nprint(g, x1 + 95, y1 - 50, "NL(NE)", 9)
        Call Narc(g, x1 + 90, y1 + 30, 12, 180, 270, 0)
        Call Nprint(g, x1 + 10, y1 + 20, " ML", 9)
        Call Nprint(g, x1 + 10, y1 + 38, "(ME)", 9)
        ' contact pressure
        Call Nline(g, x1, y1 + 140, x1 + 180, y1 + 150, 12, 0, 1)
        Call Nline(g, x1, y1 + 140, x1, y1 + 100, 12, 2, 1)
        Call Nline(g, x1 + 180, y1 + 150, x1 + 180, y1 + 100, 12, 2, 1)
        Call Nprint(g, x1 - 10, y1 + 150, "σ1", 12)
        Call Nprint(g, x1 + 170, y1 + 160, "σ2", 12)
    End Sub

    ''' <summary>
    ''' The section of the record on screen, drawn to scale with its dimensions (mm).
    ''' </summary>
    Public Sub base_b_draw_shape(ByRef g As System.Drawing.Graphics, ByVal datf() As Single)
        Dim sr, sw1, sw2, ss1, ss2, sh, ss, xpos, ypos As Single
        Dim s As String
        ' Nothing is drawn without B0, D1, D2 and at least one cantilever, which keeps the scale
        ' divisor above zero.
        If datf(3) < 0.001 Or datf(6) < 0.001 Or datf(7) < 0.001 Or datf(4) + datf(5) < 0.001 Then Exit Sub
        xpos = 20 : ypos = 60
        ' the whole width on 180 units, the depth at most 120
        sr = (datf(3) + datf(4) + datf(5)) / 180
        If datf(6) / sr > 120 Then sr = datf(6) / 120
        sw1 = (datf(3) + datf(4) + datf(5)) / sr
        sw2 = datf(4) / sr : ss1 = datf(3) / sr : ss2 = datf(5) / sr
        sh = datf(6) / sr : ss = datf(7) / sr
        Dim yb As Single = ypos + 140
        Call Nline(g, xpos, yb, xpos + sw1, yb, 0, 0, 1)
        ' A cantilever is drawn as a slope from D1 at the wall face down to D2 at the edge. A side
        ' without a cantilever gets a vertical face of full height D1.
        If sw2 > 0.001 Then
            Call Nline(g, xpos + sw2, yb - sh, xpos, yb - ss, 0, 0, 1)
            Call Nline(g, xpos, yb - ss, xpos, yb, 0, 0, 1)
        Else
            Call Nline(g, xpos, yb - sh, xpos, yb, 0, 0, 1)
        End If
        If ss2 > 0.001 Then
            Call Nline(g, xpos + sw2 + ss1, yb - sh, xpos + sw1, yb - ss, 0, 0, 1)
            Call Nline(g, xpos + sw1, yb - ss, xpos + sw1, yb, 0, 0, 1)
        Else
            Call Nline(g, xpos + sw1, yb - sh, xpos + sw1, yb, 0, 0, 1)
        End If
        ' Two wall lines rise 40 units above the top of the footing.
        Call Nline(g, xpos + sw2, yb - sh, xpos + sw2, yb - sh - 40, 0, 0, 1)
        Call Nline(g, xpos + sw2 + ss1, yb - sh, xpos + sw2 + ss1, yb - sh - 40, 0, 0, 1)
        ' dimensions
        Call Nline(g, xpos, yb + 15, xpos + sw1, yb + 15, 3, 0, 1)
        If sw2 > 0.001 Then
            s = float_to_int_to_str(datf(4))
            Call Nprint(g, xpos + sw2 / 2 - 10, yb + 20, s, 0)
        End If
        s = float_to_int_to_str(datf(3))
        Call Nprint(g, xpos + sw2 + ss1 / 2 - 10, yb + 40, s, 0)
        If ss2 > 0.001 Then
            s = float_to_int_to_str(datf(5))
            Call Nprint(g, xpos + sw2 + ss1 + ss2 / 2 - 10, yb + 20, s, 0)
        End If
        s = float_to_int_to_str(datf(3) + datf(4) + datf(5))
        Call Nprint(g, xpos + sw1 / 2 - 12, yb + 60, s, 0)
        s = float_to_int_to_str(datf(6))
        Call Nprint(g, xpos + sw1 + 6, yb - sh / 2 - 8, s, 0)
        ' D2 is labelled only when the drawing shows it lower than D1.
        If sh - ss > 0.001 Then
            s = float_to_int_to_str(datf(7))
            Call Nprint(g, xpos - 4, yb - ss - 22, s, 0)
        End If
    End Sub

    ''' <summary>
    ''' Prints one page from record pr_data_count; returns the record the next page starts at, or
    ''' 0 when all are printed.
    ''' </summary>
    Public Function base_b_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim max, i, disp_flag As Integer
        Dim datf0(Dn) As Single, dati1(1) As Integer, dati2(5) As Integer
        Dim sp, sx, counter0, counter1 As Integer
        Dim resf(1, Rn) As Single, resi(1, 1) As Integer
        Dim ls(1) As Integer, bt As String = ""
        Dim kei_mat(10) As Integer

        ' The page number goes to pr_page, and the caption is printed only on the first page.
        max = pr_page_count
        counter0 = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, max)
        If max = 1 Then
            Call pr_caption_print(g)
        End If
        sx = 0
        sp = 0
        ' With pr_some_data 0 every record up to counter is printed. Otherwise the loop ends at
        ' the highest record whose onoff is 1, and the others are skipped.
        If pr_some_data = 0 Then
            counter1 = counter
        Else
            counter1 = 0
            For i = 1 To counter
                If onoff(i) = 1 Then counter1 = i
            Next
        End If
        For i = counter0 To counter1
            disp_flag = 1
            If pr_some_data = 1 Then disp_flag = onoff(i)
            If disp_flag <> 0 Then
                If base_b_ref(datf0, dati1, dati2, resf, resi, ls, bt, kei_mat, i) > 0 Then
                    Call base_b_181(g, datf0, dati1, dati2, resf, resi, ls, bt, kei_mat)
                    sp = sp + 1
                    ' After pr_yn records a column is full. With one column per page, or the
                    ' second column full, the next page starts at i + 1. The i < counter1 test
                    ' stops the last record from starting an empty page.
                    If (i < counter1) And (sp = pr_yn) Then
                        sp = 0
                        If pr_xn = 1 Or sx = 1 Then
                            Return i + 1
                        Else
                            sx = 1
                        End If
                    End If
                    Call pr_set_info(sx, sp)
                Else
                    ' A read that does not return above 0 ends printing, as if all records were
                    ' done.
                    Return 0
                End If
            End If
        Next
        Return 0
    End Function

    Private Sub base_b_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf(,) As Single, ByVal resi(,) As Integer, ByVal ls() As Integer, ByVal title As String, ByVal kei_mat() As Integer)
        Dim ss(22) As String
        Dim se(1), sf(1) As Single
        Dim se0 As Single
        Dim f1, f2 As System.Drawing.Font
        Dim i, m As Integer
        Dim s As String
        ' These are the rows that get a horizontal rule across the table.
        Dim ns() As Integer = {3, 6, 10, 11, 13, 16, 20, 21}
        Dim xpos, xs As Single

        f2 = New System.Drawing.Font(pr_font_name, pr_font_size1)
        f1 = New System.Drawing.Font(pr_font_name, 0.7 * pr_font_size1)
        ' The table is printed at scale 1; the scale is changed only for the sketch at the end.
        pr_scale_x = 1 : pr_scale_y = 1
        Call pr_title_print(g, title, 0)
        Call pr_box(g, chrx, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        s = "荷重の値  NL = " & float_to_str(datf(0), 0) & ", NE = " & float_to_str(datf(1), 0)
        If Math.Abs(datf(11)) + Math.Abs(datf(12)) > 0.001 Then
            s = s & ", ML = " & float_to_str(datf(11), 0) & ", ME = " & float_to_str(datf(12), 0)
        End If
        Call pr_print1(g, f2, 19, 2, s)
        s = "荷重の支配長さ  " & Format(datf(2), "##0.00") & "m"
        If datf(10) > 0.001 Then s = s & ", fe = " & float_to_int_to_str(datf(10))
        Call pr_print1(g, f2, 20, 2, s)
        s = "dt = " & float_to_int_to_str(datf(8))
        ' Df is printed only when the self weight is calculated (dati2(5) = 0), the only case in
        ' which base_b_150 uses it.
        If datf(9) > 0.001 And dati2(5) = 0 Then s = s & ", Df = " & float_to_int_to_str(datf(9))
        Call pr_print1(g, f2, 21, 2, s)
        ' The material shown is the one kei_mat holds for the size that get_kei_num gives for the
        ' chosen bar.
        s = "使用材料: Fc" & Format(datf(13), "####") & " " & bar_m_c(kei_mat(get_kei_num(dati2(1))))
        Call pr_print1(g, f2, 22, 2, s)

        ' the table on the left 36 columns, the sketch on the right
        xs = 36 : xpos = cur_x : cur_x += xs * chrx
        Call pr_print3(g, f2, 1.5, 1, "長期荷重", 16, "左側", 31, "右側")
        Call pr_print3(g, f2, 11.5, 1, "短期荷重", 16, "左側", 31, "右側")
        For i = 0 To 1
            Call pr_print1(g, f2, 3 + 10 * i, 3, "W   W'")
            Call pr_print1(g, f2, 4 + 10 * i, 3, "Mt  e")
            Call pr_print1(g, f2, 5 + 10 * i, 1.5, "σ  σ   ")
            Call pr_print1(g, f2, 6 + 10 * i, 3, "M  (at)")
            Call pr_print1(g, f2, 7 + 10 * i, 3, "Q")
            Call pr_print1(g, f2, 8 + 10 * i, 2.5, "τ  fs")
            Call pr_print1(g, f2, 9 + 10 * i, 1.5, "τ   fa")
            Call pr_print1(g, f2, 10 + 10 * i, 1, "必要配筋")
        Next i
        Call pr_print1(g, f2, 22, 1, "設計配筋")
        For i = 0 To 1
            Call pr_print1(g, f1, 5.25 + 10 * i, 3.5, "1")
            Call pr_print1(g, f1, 5.25 + 10 * i, 7.5, "2")
            Call pr_print1(g, f1, 9.25 + 10 * i, 3.5, "a1")
        Next i
        For i = 0 To 22
            ss(i) = ""
        Next i

        ' sf receives fs and se receives fa, for the long and short term.
        con_use = datf(13) : con_use *= 10
        Call con_fs(sf)
        Call con_fa(se, 0)
        For i = 0 To 1
            If ls(i) > 0 Then
                For m = 0 To 2
                    Call num_out_60(t_to_kn(resf(i, m)), s)
                    ss(m) = " " & s
                Next m
                ss(2) = "ΣW = " & Trim(ss(2))
                Call pr_print3(g, f2, 3 + 10 * i, 10, ss(0), 17, ss(1), 28, ss(2))
                ss(3) = "" : ss(4) = ""
                ' Mt and e are printed only when the term has a moment.
                If Math.Abs(resf(i, 3)) > 0.001 Then
                    Call num_out_60(t_to_kn(resf(i, 3)), s)
                    ss(3) = " " & s
                    Call num_out_60(1000 * resf(i, 6), s) : ss(4) = s
                End If
                Call pr_print2(g, f2, 4 + 10 * i, 10, ss(3), 18, ss(4))
                Call num_out_60(t_to_kn(resf(i, 4)), ss(5))
                Call num_out_60(t_to_kn(resf(i, 5)), ss(6))
                Call pr_print2(g, f2, 5 + 10 * i, 11, ss(5), 18, ss(6))
                ss(7) = ""
                If datf(10) > 0.001 Then
                    ' fe is compared in input units against σ converted back with t_to_kn, and
                    ' doubled for the short term. "<" is printed only when both edges are below
                    ' it.
                    se0 = (i + 1) * datf(10)
                    Call num_out_60(se0, ss(7))
                    ss(7) = "fe = " & Trim(ss(7))
                    If t_to_kn(resf(i, 4)) < se0 And t_to_kn(resf(i, 5)) < se0 Then
                        ss(7) = "< " & ss(7)
                    Else
                        ss(7) = "> " & ss(7)
                    End If
                End If
                Call pr_print1(g, f2, 5 + 10 * i, 27, ss(7))
                For m = 0 To 7
                    ' forces at even offsets (kN), areas at odd ones (mm²) in parentheses
                    If m Mod 2 = 0 Then
                        Call num_out_60(t_to_kn(resf(i, 8 + m)), ss(8 + m))
                    Else
                        Call num_out_60(100 * resf(i, 8 + m), ss(8 + m))
                    End If
                    ' Empty numbers are replaced by six spaces so that the parentheses stay
                    ' aligned.
                    If ss(8 + m) = "" Then ss(8 + m) = "      "
                Next m
                Call pr_print1(g, f2, 6 + 10 * i, 11, ss(8) & "(" & ss(9) & ")")
                Call pr_print1(g, f2, 6 + 10 * i, 26, ss(10) & "(" & ss(11) & ")")
                Call pr_print1(g, f2, 7 + 10 * i, 11, ss(12))
                Call pr_print1(g, f2, 7 + 10 * i, 26, ss(14))
                For m = 16 To 19
                    ss(m) = ""
                Next m
                For m = 0 To 1
                    If resf(i, 16 + m) > 0.001 Then
                        ' τ and fs are printed at 0.1 of their stored values. A value equal to fs
                        ' is printed with ">".
                        Call num_out_32(0.1 * resf(i, 16 + m), ss(16 + 2 * m))
                        Call num_out_32(0.1 * sf(i), ss(17 + 2 * m))
                        If resf(i, 16 + m) < sf(i) Then
                            ss(17 + 2 * m) = " < " & Trim(ss(17 + 2 * m))
                        Else
                            ss(17 + 2 * m) = " > " & Trim(ss(17 + 2 * m))
                        End If
                    End If
                Next m
                Call pr_print2(g, f2, 8 + 10 * i, 11, ss(16) & ss(17), 26, ss(18) & ss(19))
                For m = 16 To 19
                    ss(m) = ""
                Next m
                For m = 0 To 1
                    If resf(i, 13 + 2 * m) > 0.001 Then
                        Call num_out_32(0.1 * resf(i, 13 + 2 * m), ss(16 + 2 * m))
                        ' An empty result from num_out_32 is shown as 0.00 so that the comparison
                        ' that follows still has a left side.
                        If ss(16 + 2 * m) = "" Then ss(16 + 2 * m) = "  0.00"
                        Call num_out_32(0.1 * se(i), ss(17 + 2 * m))
                        If resf(i, 13 + 2 * m) < se(i) Then
                            ss(17 + 2 * m) = " < " & Trim(ss(17 + 2 * m))
                        Else
                            ss(17 + 2 * m) = " > " & Trim(ss(17 + 2 * m))
                        End If
                    End If
                Next m
                Call pr_print2(g, f2, 9 + 10 * i, 11, ss(16) & ss(17), 26, ss(18) & ss(19))
                ss(20) = "" : ss(21) = ""
                For m = 0 To 1
                    If resi(i, m) > 0 Then
                        ss(20 + m) = kei(dati2(1)) & "@" & Format(resi(i, m), "####")
                    End If
                Next m
                Call pr_print2(g, f2, 10 + 10 * i, 14, ss(20), 29, ss(21))
            End If
        Next i
        ' The design pitch comes from dati1(0) and is printed only when it is positive.
        If dati1(0) > 0 Then ss(22) = kei(dati2(1)) & "@" & Format(dati1(0), "####")
        Call pr_print1(g, f2, 22, 14, ss(22))

        ' The vertical rules at columns 11 and 26 split each load block into its label, left and
        ' right columns.
        Call pr_line(g, 0, line_h, 0, (pr_yw - 1) * line_h, 0, 1)
        For i = 0 To 7
            Call pr_line(g, 0, ns(i) * line_h, (pr_xw - xs) * chrx, ns(i) * line_h, 0, 1)
        Next i
        Call pr_line(g, 11 * chrx, 3 * line_h, 11 * chrx, 11 * line_h, 0, 1)
        Call pr_line(g, 26 * chrx, 3 * line_h, 26 * chrx, 11 * line_h, 0, 1)
        Call pr_line(g, 11 * chrx, 13 * line_h, 11 * chrx, 21 * line_h, 0, 1)
        Call pr_line(g, 26 * chrx, 13 * line_h, 26 * chrx, 21 * line_h, 0, 1)
        ' The sketch returns to the saved left edge and is scaled so that its 220 units fill the
        ' 36 table columns.
        cur_x = xpos
        pr_scale_x = xs * chrx / 220
        pr_scale_y = pr_scale_x
        Call base_b_182(g, datf)
        f1.Dispose()
        f2.Dispose()
    End Sub

    ''' <summary>
    ''' The sketch of the print: the section with its dimensions (mm).
    ''' </summary>
    Private Sub base_b_182(ByVal g As Graphics, ByVal datf0() As Single)
        Dim i As Integer
        Dim sh, ss, sr, xc, yc As Single
        Dim s As String
        ' The record is copied so that scaling the dimensions to cm does not change the caller's
        ' array; the labels multiply them by 10 again.
        Dim datf(Dn) As Single
        Dim sf As System.Drawing.Font

        sf = New System.Drawing.Font(pr_font_name, pr_font_size2)
        For i = 0 To Dn
            datf(i) = datf0(i)
        Next
        For i = 3 To 9
            datf(i) = 0.1 * datf(i)
        Next i
        ' The font is disposed before this early exit, since the end of the routine is not
        ' reached.
        If datf(3) < 0.001 Or datf(6) < 0.001 Or datf(7) < 0.001 Or (datf(4) + datf(5)) < 0.001 Then sf.Dispose() : Exit Sub
        ' xc and yc are the character sizes of the smaller sketch font, used to centre the labels.
        xc = chrx * pr_font_size2 / pr_font_size1
        yc = chry * pr_font_size2 / pr_font_size1
        Dim sw1, ss1, sw2, ss2 As Single
        Dim xpos As Single = 25
        Dim ypos As Single = 0
        ' The width fills 100 units and the depth is kept to 70 at most, as on screen but at a
        ' smaller size.
        sr = (datf(3) + datf(4) + datf(5)) / 100
        If (datf(6) / sr) > 70 Then sr = datf(6) / 70
        sw1 = (datf(3) + datf(4) + datf(5)) / sr
        sw2 = datf(4) / sr : ss1 = datf(3) / sr : ss2 = datf(5) / sr
        sh = datf(6) / sr : ss = datf(7) / sr

        Call pr_line(g, xpos, ypos + 100, xpos + sw1, ypos + 100, 0, 1)
        If sw2 > 0.001 Then
            Call pr_line(g, xpos + sw2, ypos + 100 - sh, xpos, ypos + 100 - ss, 0, 1)
            Call pr_line(g, xpos, ypos + 100 - ss, xpos, ypos + 100, 0, 1)
        Else
            Call pr_line(g, xpos, ypos + 100 - sh, xpos, ypos + 100, 0, 1)
        End If
        If ss2 > 0.001 Then
            Call pr_line(g, xpos + sw2 + ss1, ypos + 100 - sh, xpos + sw1, ypos + 100 - ss, 0, 1)
            Call pr_line(g, xpos + sw1, ypos + 100 - ss, xpos + sw1, ypos + 100, 0, 1)
        Else
            Call pr_line(g, xpos + sw1, ypos + 100 - sh, xpos + sw1, ypos + 100, 0, 1)
        End If
        Call pr_line(g, xpos + sw2, ypos + 100 - sh, xpos + sw2, ypos + 100 - sh - 20, 0, 1)
        Call pr_line(g, xpos + sw2 + ss1, ypos + 100 - sh, xpos + sw2 + ss1, ypos + 100 - sh - 20, 0, 1)
        ' This draws the arrow for W at the middle of the wall.
        Call pr_line(g, xpos + sw2 + ss1 / 2, ypos + 70 - sh, xpos + sw2 + ss1 / 2, ypos + 90 - sh, 0, 1)
        Call pr_line(g, xpos + sw2 + ss1 / 2 - 4, ypos + 86 - sh, xpos + sw2 + ss1 / 2, ypos + 90 - sh, 0, 1)
        Call pr_line(g, xpos + sw2 + ss1 / 2 + 4, ypos + 86 - sh, xpos + sw2 + ss1 / 2, ypos + 90 - sh, 0, 1)
        Call pr_print0(g, sf, xpos + sw2 + ss1 / 2 + 8, ypos + 62 - sh, "W")
        If sw2 > 0.001 Then
            s = float_to_int_to_str(10 * datf(4))
            Call pr_print0(g, sf, xpos + sw2 / 2 - Len(s) * xc / 2, ypos + 124, s)
        End If
        If ss2 > 0.001 Then
            s = float_to_int_to_str(10 * datf(5))
            Call pr_print0(g, sf, xpos + sw2 + ss1 + ss2 / 2 - Len(s) * xc / 2, ypos + 124, s)
        End If
        s = float_to_int_to_str(10 * datf(3))
        Call pr_print0(g, sf, xpos + sw2 + ss1 / 2 - Len(s) * xc / 2, ypos + 124 + yc, s)
        s = float_to_int_to_str(10 * (datf(3) + datf(4) + datf(5)))
        Call pr_print0(g, sf, xpos + sw1 / 2 - Len(s) * xc / 2, ypos + 124 + 4 * yc, s)
        Call pr_line(g, xpos, ypos + 116, xpos, ypos + 124, 0, 0)
        Call pr_line(g, xpos + sw1, ypos + 116, xpos + sw1, ypos + 124, 0, 0)
        If sw2 > 0.001 Then Call pr_line(g, xpos + sw2, ypos + 116, xpos + sw2, ypos + 124, 0, 0)
        If ss2 > 0.001 Then Call pr_line(g, xpos + sw2 + ss1, ypos + 116, xpos + sw2 + ss1, ypos + 124, 0, 0)
        Call pr_line(g, xpos, ypos + 124, xpos + sw1, ypos + 124, 0, 0)
        Call pr_line(g, xpos, ypos + 124 + 4 * yc, xpos, ypos + 124 + 4 * yc - 8, 0, 0)
        Call pr_line(g, xpos + sw1, ypos + 124 + 4 * yc, xpos + sw1, ypos + 124 + 4 * yc - 8, 0, 0)
        Call pr_line(g, xpos, ypos + 124 + 4 * yc, xpos + sw1, ypos + 124 + 4 * yc, 0, 0)
        ' The D2 dimension is drawn only when the drawing shows D2 below D1.
        If sh - ss > 0.001 Then
            s = float_to_int_to_str(10 * datf(7))
            Call pr_print0(g, sf, xpos + sw1 + 18, ypos + 100 - ss / 2 - yc / 2, s)
            Call pr_line(g, xpos + sw1 + 8, ypos + 100, xpos + sw1 + 16, ypos + 100, 0, 0)
            Call pr_line(g, xpos + sw1 + 8, ypos + 100 - ss, xpos + sw1 + 16, ypos + 100 - ss, 0, 0)
            Call pr_line(g, xpos + sw1 + 16, ypos + 100, xpos + sw1 + 16, ypos + 100 - ss, 0, 0)
        End If
        s = float_to_int_to_str(10 * datf(6))
        Call pr_print0(g, sf, xpos + sw1 + 56, ypos + 100 - sh / 2 - yc / 2, s)
        Call pr_line(g, xpos + sw1 + 54, ypos + 100, xpos + sw1 + 54, ypos + 100 - sh, 0, 0)
        Call pr_line(g, xpos + sw1 + 46, ypos + 100, xpos + sw1 + 54, ypos + 100, 0, 0)
        Call pr_line(g, xpos + sw1 + 46, ypos + 100 - sh, xpos + sw1 + 54, ypos + 100 - sh, 0, 0)
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Reads every record in turn into the passed arrays, which are overwritten, and writes each as
    ''' a Record element under the XmlRootName root, using file number 2.
    ''' </summary>
    Public Sub base_b_190(ByVal datf() As Single, ByVal dati1() As Integer,
            ByVal dati2() As Integer, ByVal resf(,) As Single,
            ByVal resi(,) As Integer, ByVal ls() As Integer,
            ByVal title As String, ByVal kei_mat() As Integer)
        Dim c As Integer
        Dim sheetName, fileName As String

        fileName = XmlFileName
        sheetName = XmlRootName
        FileOpen(2, fileName, OpenMode.Output)
        PutDeclare()
        PutTagOpen(sheetName, "", -1)
        For c = 1 To counter
            If base_b_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, c) > 0 Then
                Call PutTagOpen("Record", "", 0)
                Call base_b_191(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
                Call PutTagClose("Record", 0)
            End If
        Next
        PutTagClose(sheetName, -1)
        FileClose(2)

        ' When HTML is requested, the XML is transformed with either the chosen stylesheet or the
        ' sample. For a job_id of 5 the sample is Sample_R05.Xsl in xsl_path; if it is missing, a
        ' message is shown and no HTML is made.
        If bMakeHtm Then
            Dim xslName, htmFile, xslFile As String
            htmFile = HtmFileName
            If bSampleXsl Then
                xslName = "Sample_R" & Format(job_id, "00") & ".Xsl"
                xslFile = xsl_path + "\" + xslName
                If File.Exists(xslFile) = False Then
                    Call err_200("スタイルシート " + xslName + " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                xslFile = XslFileName
            End If
            Call ExportHtm(fileName, xslFile, htmFile)
        End If
    End Sub

    Private Sub base_b_191(ByVal datf() As Single, ByVal dati1() As Integer,
            ByVal dati2() As Integer, ByVal resf(,) As Single,
            ByVal resi(,) As Integer, ByVal ls() As Integer,
            ByVal title As String, ByVal kei_mat() As Integer)
        Dim i, j As Integer
        Dim prop, str As String
        Dim qd(1) As Single
        ' The names follow the datf indexes 0 to 12. base_b_201 uses the same list to read them
        ' back, so the two lists must stay in step.
        Dim names() As String = {"NL", "NE", "L", "B0", "B1", "B2", "D1", "D2", "dt", "Df", "fe", "ML", "ME"}
        Dim sides() As String = {"左", "右"}

        Call PutElement("Name", "", title, 1, 0)
        For i = 0 To 12
            If i = 2 Then
                ' L is written with two decimals; the other inputs are written as whole numbers.
                Call PutElement(names(i), "", Format(datf(i), "##0.00"), 1, 0)
            Else
                Call PutElement(names(i), "", Format(datf(i), "#####0"), 1, 0)
            End If
        Next
        ' The four calculation options become attributes of the bar element, and base_b_201 reads
        ' them from there.
        prop = MakeStrProp("自重計算", dati2(5)) & MakeStrProp("自重控除", dati2(4)) &
               MakeStrProp("フック", dati2(3)) & MakeStrProp("付加応力", dati2(2))
        Call PutElement("使用鉄筋", prop, Trim(kei(dati2(1))), 1, 0)

        Dim LoadText() As String = {"長期", "短期"}
        For i = 0 To 1
            ' Status stores ls, and the result elements are written only for an active term.
            prop = MakeStrProp("Status", ls(i))
            PutTagOpen(LoadText(i), prop, 1)
            If ls(i) > 0 Then
                Call PutElement("W", "", Format(t_to_kn(resf(i, 0)), "#####0"), 2, 0)
                Call PutElement("自重", "", Format(t_to_kn(resf(i, 1)), "#####0"), 2, 0)
                Call PutElement("ΣW", "", Format(t_to_kn(resf(i, 2)), "#####0"), 2, 0)
                Call PutElement("Mt", "", Format(t_to_kn(resf(i, 3)), "#####0"), 2, 0)
                Call PutElement("e", "", Format(1000 * resf(i, 6), "####0"), 2, 0)
                Call PutElement("σ1", "", Format(t_to_kn(resf(i, 4)), "#####0"), 2, 0)
                Call PutElement("σ2", "", Format(t_to_kn(resf(i, 5)), "#####0"), 2, 0)
                For j = 0 To 1
                    Call PutElement("M-" & sides(j), "", Format(t_to_kn(resf(i, 8 + 2 * j)), "#####0"), 2, 0)
                    ' The steel area is written in mm² (100 × the cm² value).
                    Call PutElement("at-" & sides(j), "", float_to_int_to_str(100 * resf(i, 9 + 2 * j)), 2, 0)
                    Call PutElement("Q-" & sides(j), "", Format(t_to_kn(resf(i, 12 + 2 * j)), "#####0"), 2, 0)
                    Call num_out_32(kgcm2_to_nmm2(resf(i, 16 + j)), str)
                    Call PutElement("τ-" & sides(j), "", Trim(str), 2, 0)
                    Call num_out_32(kgcm2_to_nmm2(resf(i, 13 + 2 * j)), str)
                    Call PutElement("τa-" & sides(j), "", Trim(str), 2, 0)
                    If resi(i, j) > 0 Then
                        str = Trim(kei(dati2(1))) & "@" & resi(i, j)
                    Else
                        str = "-"
                    End If
                    Call PutElement("必要配筋-" & sides(j), "", str, 2, 0)
                Next
            End If
            PutTagClose(LoadText(i), 1)
        Next
        If dati1(0) > 0 Then
            str = Trim(kei(dati2(1))) & "@" & dati1(0)
        Else
            str = "-"
        End If
        Call PutElement("設計配筋", "", str, 1, 0)

        ' The fs values are written as attributes for reading only; base_b_201 reads back just γ
        ' and the Fc text.
        con_use = 10 * datf(13)
        Call con_fs(qd)
        prop = MakeStrProp("γ", Format(datf(14), "##0.0"))
        prop &= MakeStrProp("fs-長期", Format(0.1 * qd(0), "#0.00"))
        prop &= MakeStrProp("fs-短期", Format(0.1 * qd(1), "#0.00"))
        Call PutElement("コンクリート材料", prop, "Fc" & Format(datf(13), "####"), 1, 0)
        ' Only the material of the chosen bar size is exported, with the size name as the
        ' attribute name.
        j = get_kei_num(dati2(1))
        prop = MakeStrProp(bar_d_c(j), bar_m_c(kei_mat(j)))
        Call PutElement("鉄筋材料", prop, "", 1, 0)
    End Sub

    ''' <summary>
    ''' Replaces the work file with the records of XmlFileName (stored uncalculated) and returns
    ''' their count; with none read, the previous work file is restored.
    ''' </summary>
    Public Function base_b_200(ByVal datf() As Single, ByVal dati1() As Integer,
            ByVal dati2() As Integer, ByVal resf(,) As Single,
            ByVal resi(,) As Integer, ByVal ls() As Integer,
            ByVal title As String, ByVal kei_mat() As Integer) As Integer
        Dim c As Integer = 0
        Dim reader As New XmlTextReader(XmlFileName)
        ' With no resolver, the reader does not fetch external resources that the file refers to.
        reader.XmlResolver = Nothing
        ' The current work file is kept in FilTmp and removed, so the imported records start at
        ' record 1.
        If File.Exists(FilWrk) = True Then
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If
        Try
            Do While (reader.Read())
                If reader.NodeType = XmlNodeType.Element AndAlso reader.Name = "Record" Then
                    ' Each record starts from defaults, so elements missing from the file keep the
                    ' base_b_init values.
                    Call base_b_init(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
                    If base_b_201(datf, dati1, dati2, resf, resi, ls, title, kei_mat, reader) > 0 Then
                        c += 1
                        Call base_b_170(datf, dati1, dati2, resf, resi, ls, title, kei_mat, c, 1)
                    End If
                End If
            Loop
        Catch
            c = 0
        End Try
        reader.Close()
        If c = 0 Then
            Call err_100(80, 0)
            If File.Exists(FilTmp) Then FileCopy(FilTmp, FilWrk)
        End If
        ' FilTmp is removed in every case, after it has served as the backup.
        If File.Exists(FilTmp) Then File.Delete(FilTmp)
        Return c
    End Function

    Private Function base_b_201(ByRef datf() As Single, ByRef dati1() As Integer,
            ByRef dati2() As Integer, ByRef resf(,) As Single,
            ByRef resi(,) As Integer, ByRef ls() As Integer,
            ByRef title As String, ByRef kei_mat() As Integer,
            ByRef reader As XmlTextReader) As Integer
        ' item keeps the name of the latest element, so each text node is assigned to the element
        ' it belongs to.
        Dim c, ib, i1 As Integer
        Dim item As String = "", str As String
        Dim names() As String = {"NL", "NE", "L", "B0", "B1", "B2", "D1", "D2", "dt", "Df", "fe", "ML", "ME"}

        Try
            Do While (reader.Read())
                If reader.NodeType = XmlNodeType.Element Then
                    item = reader.Name
                    ' The attributes are read when the element opens; its text is handled by the
                    ' Text branch.
                    If item = "コンクリート材料" Then
                        datf(14) = GetFloatAttr(reader, "γ")
                    ElseIf item = "使用鉄筋" Then
                        dati2(5) = GetIntAttr(reader, "自重計算")
                        dati2(4) = GetIntAttr(reader, "自重控除")
                        dati2(3) = GetIntAttr(reader, "フック")
                        dati2(2) = GetIntAttr(reader, "付加応力")
                    ElseIf item = "鉄筋材料" Then
                        ' A size whose attribute names no known material keeps its current kei_mat
                        ' entry.
                        For ib = 0 To 10
                            str = GetStrAttr(reader, bar_d_c(ib))
                            For i1 = 0 To 2
                                If str = bar_m_c(i1) Then
                                    kei_mat(ib) = i1
                                    Exit For
                                End If
                            Next i1
                        Next ib
                    End If
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    str = reader.Value
                    ' IndexOf returns −1 for a name not in the list, so the other elements fall
                    ' through to the tests below.
                    c = Array.IndexOf(names, item)
                    If c >= 0 Then
                        datf(c) = str_to_float(str)
                    ElseIf item = "Name" Then
                        title = str
                    ElseIf item = "使用鉄筋" Then
                        ' The text is compared with the trimmed kei entries. With no match, the
                        ' choice stays at the D13 default.
                        For ib = 0 To 8
                            If Trim(kei(ib)) = Trim(str) Then dati2(1) = ib
                        Next
                    ElseIf item = "設計配筋" And str.Contains("@") Then
                        ' Only the number after "@" is kept, so "D13@200" gives 200.
                        dati1(0) = CInt(str_to_float(str.Substring(str.IndexOf("@") + 1)))
                    ElseIf item = "コンクリート材料" Then
                        ' The concrete text is handed to get_concrete_data along with datf(13).
                        Call get_concrete_data(str, c, datf(13))
                    End If
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    ' The end of Record returns 1. Reaching the end of the document instead
                    ' returns 0, and base_b_200 stores nothing for it.
                    If reader.Name = "Record" Then Return 1
                End If
            Loop
        Catch
            ' The message is shown here, and the exception is passed on so that base_b_200
            ' restores the work file.
            Call err_100(81, 0)
            Throw
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Starts at page 1 and record 1. If pdf_init leaves no columns or rows per page, nothing is
    ''' printed.
    ''' </summary>
    Public Sub base_b_pdf()
        pr_page_count = 1
        pr_data_count = 1
        Call pdf_init()
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If
        ' _pdf stays 1 while base_b_180 draws with no Graphics object, and is set back to 0 before
        ' saving.
        _pdf = 1
        ' Each pass prints one page and returns the record that the next page starts at; a new
        ' page is added only while records remain.
        Do
            pr_data_count = base_b_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop
        _pdf = 0
        _c1pdf.Save(PdfFileName)
        ' The saved file is opened with the program associated with it, and a message is shown
        ' when that fails.
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' kei_mat is passed to frmMat1 through svi1 and copied back only on OK, so Cancel leaves the
    ''' material choices unchanged.
    ''' </summary>
    Public Sub load_mat1(ByRef kei_mat() As Integer)
        Dim svfot As System.Windows.Forms.Form
        Dim i As Integer
        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next i
        svfot = System.Windows.Forms.Form.ActiveForm
        Dim frm As New frmMat1()
        cur_left = svfot.Left
        cur_top = svfot.Top
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next i
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The form's result is not read here.
    ''' </summary>
    Public Sub load_mat2()
        Dim svfot As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm
        Dim frm As New frmMat2()
        cur_left = svfot.Left
        cur_top = svfot.Top
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The form's result is not read here.
    ''' </summary>
    Public Sub load_prn_style()
        Dim svfot As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm
        Dim frm As New frmPrnStyle()
        cur_left = svfot.Left
        cur_top = svfot.Top
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The load_ functions below each return 1 when their dialog is closed with OK, through
    ''' load_dialog.
    ''' </summary>
    Public Function load_print_data() As Integer
        Return load_dialog(New frmPrnData())
    End Function

    Public Function load_title() As Integer
        Return load_dialog(New frmTitle())
    End Function

    Public Function load_delete() As Integer
        Return load_dialog(New frmDelete())
    End Function

    Public Function load_sort() As Integer
        Return load_dialog(New frmSort())
    End Function

    Public Function load_exp_xml() As Integer
        Return load_dialog(New frmExpXml())
    End Function

    ''' <summary>
    ''' Shows a dialog at the active window's place; 1 when it was closed with OK.
    ''' </summary>
    Private Function load_dialog(ByVal frm As System.Windows.Forms.Form) As Integer
        Dim svfot As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm
        load_dialog = 0
        ' cur_left and cur_top are set from the active form before the dialog is shown, and the
        ' dialog is disposed once it closes.
        cur_left = svfot.Left
        cur_top = svfot.Top
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then load_dialog = 1
        frm.Dispose()
    End Function

End Module
