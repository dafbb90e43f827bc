' Computes loads, moments, the resultant position and the base contact stress for one case,
' reading dimensions and loads from datf and options from opt. The results go into res1, and into
' a second case in res3 when opt(15) is nonzero. The yoh_ka routines derive earth-pressure
' coefficients and angles, and yoh_151 turns the res1 results into the ratio res1(11). yoh_170 and
' yoh_ref write and read one case as a fixed binary record, and yoh_init resets the arrays. Some
' inputs travel inside the result arrays: res1(0), res3(0) and the radian angles in res1(17) and
' res3(17). So yoh_151 must run after a section routine has filled res1.
Option Strict Off
Option Explicit On

Partial Public Module Yoh
    ''' <summary>
    ''' Highest datf index written in the first block of a work-file record; datf(28) to datf(30)
    ''' are written later, after res1, so changing this value shifts every following field.
    ''' </summary>
    Public Const DnOld As Integer = 27
    ''' <summary>
    ''' Highest index of res1 and res3 written by yoh_170 and read by yoh_ref; the record layout,
    ''' and so the reading of files already written, depends on it.
    ''' </summary>
    Public Const Rn As Integer = 37

    '当初案
    Private Sub yoh_des_a(ByRef datf() As Single, ByRef opt() As Integer, ByRef res1() As Single, ByRef res3() As Single)
        Dim i As Integer
        Dim DSm1 As Single, DS2 As Single, hd As Single
        Dim BC As Single, CA As Single, d As Single
        Dim c1 As Single, t1 As Single, t2 As Single, g As Single
        Dim P As Single, X0 As Single, Ht As Single, w As Single
        Dim hm0 As Single, hm1 As Single
        Dim hou_g As Single
        Dim Xp As Single    'パンチングせん断用

        ' res1(0) and res3(0) are input factors applied to the horizontal loads. res1(17) is read
        ' as radians and written back in degrees at the end, so running this twice on the same
        ' arrays would convert the angle twice.
        hou_g = res1(0)

        ' Dimension inputs are scaled by 0.01, while load inputs such as datf(2) and datf(3) are
        ' used unscaled.
        DSm1 = 0.01 * datf(4)
        DS2 = 0.01 * datf(5)
        hd = 0.01 * datf(6)
        BC = 0.01 * datf(7)
        CA = 0.01 * datf(8)
        d = 0.01 * datf(9)
        c1 = 0.01 * datf(15)
        t1 = 0.01 * datf(10)
        t2 = 0.01 * datf(11)
        g = con_g

        '見かけのスパンＰ
        P = DSm1 + DS2 - t1
        ' X0 is the full span before the t1 deduction and becomes the lever length res1(16) when
        ' no head-cut angle is given.
        X0 = DSm1 + DS2
        '全高さ
        Ht = hd + BC + CA

        w = res1(17)

        If datf(16) > 0.001 Then    '頭切り有り

            ' For example, X0=3, BC+c1=1 and datf(16)=45 give res1(16)=4; with opt(12)=3 and
            ' datf(27)=0.5, the growth is capped so res1(16)=3.5.
            res1(16) = X0 + (BC + c1) * Math.Tan(GtoR(datf(16)))
            If opt(12) = 3 And datf(27) > 0.001 Then  '角度指定かつDnに制限ありの時
                If res1(16) - X0 > datf(27) Then res1(16) = X0 + datf(27)
            End If
        Else
            res1(16) = X0
        End If

        'コンクリート断面積As1
        res1(1) = g * P * (CA + d) / 2
        '三角形割増しグロス断面積
        res1(2) = g * ((hd + BC) * t2 + CA * t1 + (hd + BC) * (t1 - t2) / 2)

        ' res1(3) is only computed when datf(7) is nonzero; otherwise it keeps whatever value the
        ' array held.
        If datf(7) > 0.001 Then
            res1(3) = datf(3) * BC * (X0 - (t1 + t2) / 2) + datf(2) * (BC + c1)

            If c1 > 0.001 Then  'c1がゼロでなければ
                res1(3) = res1(3) + datf(3) * P * c1 / 2
            End If

            If datf(16) > 0.001 Then    ' 頭切り有りの時は面積のロス
                res1(3) = res1(3) + datf(3) * BC * (res1(16) - X0) / 2
            End If
        End If

        ' The punching term uses datf(25) as its unit load when given, else datf(3); without
        ' datf(6) and opt(13)=1, res1(26) keeps its prior value.
        If datf(6) > 0.001 And opt(13) = 1 Then
            If datf(25) > 0.001 Then
                Xp = datf(25)
            Else
                Xp = datf(3)
            End If

            res1(26) = hd * Xp * (DS2 - (t1 + t2) / 2)
        End If

        ' With L=res1(16), res1(5)=hou_g·datf(3)·L²/2 and res1(6)=hou_g·datf(2)·L. Their arms
        ' res1(20)=L/3 and res1(21)=L/2 match a triangular and a uniform load.
        res1(5) = hou_g * datf(3) * res1(16) * res1(16) / 2
        res1(6) = hou_g * datf(2) * res1(16)

        ' The sine parts go to res1(18) and res1(19) and join the vertical total, while the cosine
        ' parts stay horizontal; with w at or below 0.001, res1(18) and res1(19) keep their prior
        ' values.
        If w > 0.001 Then
            res1(18) = res1(5) * Math.Sin(w)
            res1(19) = res1(6) * Math.Sin(w)
            res1(5) = res1(5) * Math.Cos(w)
            res1(6) = res1(6) * Math.Cos(w)
        End If

        '断面1次モーメント
        res1(20) = res1(16) / 3
        res1(21) = res1(16) / 2


        'モーメントを求める
        hm0 = d * P * (hd + CA - c1 - d / 2) + c1 * P / 2 * (hd + CA - c1 * 2 / 3)

        ' The triangular part above d+c1 only exists when CA exceeds d+c1 by more than 0.001.
        If CA - d - c1 > 0.001 Then     'd+cl<CAの時
            hm0 = hm0 + ((CA - d - c1) * P / 2 * (hd + (CA - d - c1) * 2 / 3))
        End If

        '始点からその位置での重心(as i)
        res1(22) = hm0 / (res1(1) / g)

        ' The first moment of the gross pieces, divided by the area res1(2)/g, gives the centroid
        ' res1(23); the triangular increments apply only when t1 exceeds t2.
        hm0 = t2 * hd * hd / 2 + t1 * CA * (hd + CA / 2) + t2 * BC * (hd + CA + BC / 2)
        If (t1 - t2 > 0.001) Then
            hm0 = hm0 + ((t1 - t2) * hd / 2 * hd * 2 / 3) + ((t1 - t2) * BC / 2 * (Ht - 2 * BC / 3))
        End If

        res1(23) = hm0 / (res1(2) / g)
        res1(27) = hd / 2

        'Ｂ部のコンクリートの首下の重心(x0 i)
        If datf(7) > 0.001 Then

            ' Without a head cut, the centroid has a closed form; otherwise the rectangular and
            ' wedge parts are weighted by their loads and divided by the total res1(3).
            If datf(16) < 0.001 Then  ' 頭切りしない時

                res1(24) = Ht - (BC + c1 / 2) / 2

            Else    ' 頭切りする時

                hm0 = datf(3) * (BC - c1 / 2) * (X0 - (t1 + t2) / 2) + datf(2) * (BC - c1 / 2)
                hm0 = hm0 * (Ht - (BC + c1 / 2) / 2)
                hm0 = hm0 + datf(3) * BC * (res1(16) - X0) / 2 * (Ht - (BC + c1) / 3)
                res1(24) = hm0 / res1(3)
            End If
        End If

        ' datf(28) is added to the concrete weight and shares its arm res1(22) in the moment sum
        ' res1(9).
        hm0 = res1(1) + datf(28)
        res1(4) = hm0 + res1(2) + res1(3) + res1(18) + res1(19) + res1(26)

        res1(7) = res1(5) + res1(6)
        res1(8) = res1(5) * res1(20) + res1(6) * res1(21)
        ' res1(9) sums each vertical load times its arm and res1(8) each horizontal load times its
        ' arm; res1(10) is their ratio.
        res1(9) = hm0 * res1(22) + res1(2) * res1(23) + res1(3) * res1(24) + Ht * (res1(18) + res1(19)) + res1(26) * res1(27)

        res1(10) = res1(9) / res1(8)

        ' res1(12) is the resultant position from the start edge and res1(13) its eccentricity.
        ' For example, Ht=2, res1(4)=100 and res1(12)=0.8 give e=0.2 and e/Ht=0.1<1/6. That yields
        ' res1(14)=50·1.6=80 and res1(15)=50·0.4=20.
        res1(12) = (res1(9) - res1(8)) / res1(4)
        res1(13) = Ht / 2 - res1(12)
        res1(25) = Math.Abs(res1(13) / Ht)

        ' At or beyond 1/6 only one edge is compressed, so only one of res1(14) and res1(15) is
        ' set, chosen by the sign of res1(13); the other keeps its previous value.
        If res1(25) < 1 / 6 Then

            '台形分布の時
            '最大圧縮応力度
            res1(14) = res1(4) / Ht * (1 + 6 * res1(13) / Ht)

            '最小圧縮応力度
            res1(15) = res1(4) / Ht * (1 - 6 * res1(13) / Ht)
        Else

            '三角形分布の時

            If res1(13) > 0 Then
                '最大圧縮応力度
                res1(14) = 2 * res1(4) / (3 * res1(12))
            Else
                '最小圧縮応力度
                res1(15) = 2 * res1(4) / (3 * (Ht - res1(12)))
            End If
        End If

        res1(17) = RtoG(res1(17))

        ' The res3 case reuses res1 values computed above, so it must follow them.
        If opt(15) = 0 Then Exit Sub

        hou_g = res3(0)

        i = 1

        res3(i) = res1(i)
        i = i + 1

        res3(i) = res1(2)
        i = i + 1
        If res1(3) > 0.001 Then
            ' res3(3) drops the datf(2) part of the B load; if res1(3) is not above 0.001, res3(3)
            ' keeps its prior content.
            res3(i) = res1(3) - datf(2) * (BC + c1)
        End If

        i = 26
        res3(i) = res1(i)

        i = 16

        res3(i) = res1(16)

        i = 5
        ' Here only the datf(3) load acts, and the angle split always runs using res3(17) in
        ' radians; res3(19) takes no part in this case.
        res3(i) = hou_g * datf(3) * res3(16) * res3(16) / 2          '断面力 Mw

        i = 18
        res3(i) = res3(5) * Math.Sin(res3(17))
        res3(5) = res3(5) * Math.Cos(res3(17))

        '断面1次モーメント
        i = 20
        res3(i) = res3(16) / 3

        ' The horizontal force res3(6) is datf(21) times the summed weights, so it is zero when
        ' datf(21) is zero.
        res3(6) = datf(21) * (res3(1) + res3(2) + res3(3) + res3(26))

        ' hm0/hm1 is an area-weighted centroid across the span of the concrete and wall pieces. It
        ' serves as the arm of res3(1)+res3(2), and is averaged with the arms of res3(3) and
        ' res3(26) by weight to give res3(21).
        hm0 = d * P * (t1 + P / 2) + c1 * P / 2 * (t1 + P / 3)
        hm0 = hm0 + (hd + BC + CA) * (t1 + t2) / 2 * (t1 + t2) / 4

        hm1 = d * P + c1 * P / 2 + (hd + BC + CA) * (t1 + t2) / 2
        hm0 = hm0 / hm1

        hm0 = hm0 * (res3(1) + res3(2)) + res3(3) * (t1 + P / 2) + res3(26) * (t1 + (P - DSm1) / 2)
        i = 21
        res3(i) = hm0 / (res3(1) + res3(2) + res3(3) + res3(26))

        i = 22
        res3(i) = res1(i)
        i = i + 1
        res3(i) = res1(i)

        i = 24
        res3(i) = res1(i)

        i = 27
        res3(i) = res1(i)

        hm0 = res3(1) + datf(28)
        ' Same totals and stress check as for res1, but without a res3(19) term.
        res3(4) = hm0 + res3(2) + res3(3) + res3(18) + res3(26)

        res3(7) = res3(5) + res3(6)
        res3(8) = res3(5) * res3(20) + res3(6) * res3(21)
        res3(9) = hm0 * res3(22) + res3(2) * res3(23) + res3(3) * res3(24) + Ht * res3(18) + res3(26) * res3(27)

        res3(10) = res3(9) / res3(8)

        res3(12) = (res3(9) - res3(8)) / res3(4)

        res3(13) = Ht / 2 - res3(12)
        res3(25) = Math.Abs(res3(13) / Ht)

        If res3(25) < 1 / 6 Then

            '台形分布の時
            '最大圧縮応力度
            res3(14) = res3(4) / Ht * (1 + 6 * res3(13) / Ht)

            '最小圧縮応力度
            res3(15) = res3(4) / Ht * (1 - 6 * res3(13) / Ht)
        Else

            '三角形分布の時

            If res3(13) > 0 Then
                '最大圧縮応力度
                res3(14) = 2 * res3(4) / (3 * res3(12))
            Else
                '最小圧縮応力度
                res3(15) = 2 * res3(4) / (3 * (Ht - res3(12)))
            End If
        End If

        res3(17) = RtoG(res3(17))

    End Sub

    Private Sub yoh_des_b(ByRef datf() As Single, ByRef opt() As Integer, ByRef res1() As Single, ByRef res3() As Single)
        Dim CA As Single, d As Single
        Dim hou_g As Single, c1 As Single
        Dim P As Single, g As Single, w As Single, hm0 As Single

        ' Reduced case using only CA, d and c1. The span P is the lever length res1(16), and CA is
        ' the base width, so the stress check divides by CA instead of a total height.
        hou_g = res1(0)

        P = 0.01 * (datf(4) + datf(5))

        'スパン間長さ
        res1(16) = P
        CA = 0.01 * datf(8)
        d = 0.01 * datf(9)
        c1 = 0.01 * datf(15)
        g = con_g
        w = res1(17)

        'コンクリート断面積As1
        res1(1) = g * P * (CA + d) / 2

        '断面力
        res1(5) = hou_g * datf(3) * res1(16) * res1(16) / 2
        res1(6) = hou_g * datf(2) * res1(16)

        If w > 0.001 Then
            res1(18) = res1(5) * Math.Sin(w)
            res1(19) = res1(6) * Math.Sin(w)
            res1(5) = res1(5) * Math.Cos(w)
            res1(6) = res1(6) * Math.Cos(w)
        End If

        '断面1次モーメント
        res1(20) = res1(16) / 3
        res1(21) = res1(16) / 2


        'モーメントを求める
        hm0 = d * P * (CA - c1 - d / 2) + c1 * P / 2 * (CA - c1 * 2 / 3) + (CA - d - c1) * P / 2 * (CA - d - c1) * 2 / 3

        '始点からその位置での重心(as i)
        res1(22) = hm0 / (res1(1) / g)

        hm0 = res1(1) + datf(28)
        res1(4) = hm0 + res1(18) + res1(19)

        res1(7) = res1(5) + res1(6)

        res1(8) = res1(5) * res1(20) + res1(6) * res1(21)
        ' The vertical components of the inclined loads act at the arm CA−c1/3.
        res1(9) = hm0 * res1(22) + (CA - c1 / 3) * (res1(18) + res1(19))

        res1(10) = res1(9) / res1(8)

        res1(12) = (res1(9) - res1(8)) / res1(4)
        res1(13) = CA / 2 - res1(12)
        res1(25) = Math.Abs(res1(13) / CA)

        ' In the triangular branch only res1(14) is set and the sign of res1(13) is not examined,
        ' unlike the res3 check below.
        If res1(25) < 1 / 6 Then

            '台形分布の時
            '最大圧縮応力度
            res1(14) = res1(4) / CA * (1 + 6 * res1(13) / CA)

            '最小圧縮応力度
            res1(15) = res1(4) / CA * (1 - 6 * res1(13) / CA)
        Else

            '三角形分布の時
            '最大圧縮応力度
            res1(14) = 2 * res1(4) / (3 * res1(12))
        End If

        res1(17) = RtoG(res1(17))

        If opt(15) = 0 Then Exit Sub

        hou_g = res3(0)

        res3(1) = res1(1)

        res3(16) = res1(16)           'スパン間長さP

        res3(5) = hou_g * datf(3) * res3(16) * res3(16) / 2          '断面力 Mw
        res3(6) = datf(21) * res3(1)

        res3(18) = res3(5) * Math.Sin(res3(17))
        res3(5) = res3(5) * Math.Cos(res3(17))

        '断面1次モーメント
        res3(20) = res3(16) / 3

        ' The arm is a d×P rectangle with centroid P/2 plus a triangle of height CA−d with
        ' centroid P/3, divided by their area P(CA+d)/2.
        hm0 = d * P * P / 2 + (CA - d) * P / 2 * P / 3
        res3(21) = hm0 / (P * (CA + d) / 2)

        res3(22) = res1(22)

        hm0 = res3(1) + datf(28)
        res3(4) = hm0 + res3(18)

        res3(7) = res3(5) + res3(6)
        res3(8) = res3(5) * res3(20) + res3(6) * res3(21)
        res3(9) = hm0 * res3(22) + (CA - c1 / 3) * res3(18)

        res3(10) = res3(9) / res3(8)

        res3(12) = (res3(9) - res3(8)) / res3(4)

        res3(13) = CA / 2 - res3(12)
        res3(25) = Math.Abs(res3(13) / CA)

        If res3(25) < 1 / 6 Then

            '台形分布の時
            '最大圧縮応力度
            res3(14) = res3(4) / CA * (1 + 6 * res3(13) / CA)

            '最小圧縮応力度
            res3(15) = res3(4) / CA * (1 - 6 * res3(13) / CA)
        Else

            '三角形分布の時

            If res3(13) > 0 Then
                '最大圧縮応力度
                res3(14) = 2 * res3(4) / (3 * res3(12))
            Else
                '最小圧縮応力度
                res3(15) = 2 * res3(4) / (3 * (CA - res3(12)))
            End If
        End If

        res3(17) = RtoG(res3(17))
    End Sub

    'フレア、デッキの断面力の計算

    Private Sub yoh_151(ByRef datf() As Single, ByRef opt() As Integer, ByRef res1() As Single)
        ' res1(11) is the resisting force over the horizontal total res1(7). It reads res1(4),
        ' res1(7), res1(12), res1(14), res1(15) and res1(25), so a section routine must have
        ' filled them first.
        Dim WW As Single, CP As Single
        Dim r, H1, H2 As Single
        Dim Sp As Single

        '連続壁
        If opt(17) <> 0 And datf(25) > 0.001 And datf(26) > 0.001 Then

            ' For example, datf(26)=30 gives tan60°≈1.732, squared ≈3; with datf(5)=200, WW=2, so
            ' res1(28)=0.25·datf(25)·4·3=3·datf(25).
            CP = CSng(PI * (45 + datf(26) / 2) / 180) : CP = Math.Tan(CP)
            WW = (datf(5) / 100)
            res1(28) = 0.25 * datf(25) * WW * WW * CP * CP
        Else
            res1(28) = 0
        End If

        'フレア、デッキ
        If opt(16) <> 0 And datf(22) > 0.001 Then
            ' CP first holds the total height, H1 the height given by datf(22) and H2 the rest; CP
            ' and WW are then reused for the stress-diagram areas over H1 and H2.
            CP = 0.01 * (datf(6) + datf(7) + datf(8))
            H1 = 0.01 * datf(22)
            H2 = CP - H1

            If res1(25) < 1 / 6 Then    ' 台形分布の時
                r = res1(14)
                WW = res1(15)
                ' Sp is the stress at H2 from the minimum edge, interpolated linearly. For
                ' example, max 80, min 20, height 2 and H2=1.5 give Sp=65, CP=0.5·145/2=36.25 and
                ' WW=1.5·85/2=63.75, summing to the vertical total 100.
                Sp = WW + (r - WW) / CP * H2

                CP = H1 * (r + Sp) / 2
                WW = H2 * (WW + Sp) / 2
            Else
                r = res1(14)
                ' In the triangular case the compressed zone has length 3·res1(12). When H1 lies
                ' inside it, WW first holds the stress at H1 and then the area of the remaining
                ' triangle; otherwise all compression falls within H1.
                Sp = 3 * res1(12)          '圧縮領域の境界からの距離

                If H1 < Sp Then
                    ' 一部曲げ圧縮領域内部の時
                    WW = r * (Sp - H1) / Sp
                    CP = H1 * (r + WW) / 2
                    WW = WW * (Sp - H1) / 2
                Else
                    CP = r * Sp / 2     ' 完全に三角形分布の時
                    WW = 0
                End If
            End If

            ' The area over H1 is multiplied by tan of datf(23) degrees, plus datf(24) per unit of
            ' H1; the area over H2 takes the datf(1) factor.
            res1(29) = CP * Math.Tan(PI * datf(23) / 180) + datf(24) * H1
            res1(30) = WW * datf(1)
            ' A zero res1(7) yields Infinity.
            res1(11) = (res1(29) + res1(30) + res1(28)) / res1(7)
        Else
            ' Without the datf(22) split, the whole vertical total res1(4) takes the datf(1)
            ' factor.
            res1(11) = (datf(1) * res1(4) + res1(28)) / res1(7)
        End If
    End Sub

    '屈折角
    '角度 w1
    Private Sub yoh_ka1(ByVal method As Integer, ByRef datf() As Single, ByRef ka1 As Single, ByRef ka2 As Single, ByRef rd As Single)
        ' Returns ka1, ka2 and the angle rd in radians. Method 1 uses the Coulomb active-pressure
        ' form, with ww in the role of the friction angle, Pba the back-face inclination, wb the
        ' surface slope and 2/3·ww the wall friction. Any other method uses the Rankine form with
        ' ka1 equal to ka2.
        Dim wb, ww As Single
        Dim Pba, Sp, Ts, Tgp, kb, kgp As Single
        Dim ck As Single

        wb = GtoR(datf(16))
        ww = GtoR(datf(17))

        If method = 1 Then
            '従来計算
            Pba = Math.Atan(datf(15) / (datf(4) + datf(5) - datf(10)))
            ck = ww * 2 / 3

            Sp = Math.Cos(ww - Pba) : Sp = Sp * Sp
            Ts = Math.Sin(ww + ck) * Math.Sin(ww - wb) / Math.Cos(Pba + ck) / Math.Cos(Pba - wb)
            Ts = 1 + Math.Sqrt(Ts)

            Tgp = Math.Cos(Pba) : Tgp = Tgp * Tgp * Math.Cos(Pba + ck) * Ts * Ts
            kb = Sp / Tgp
            kgp = kb
            '角度 w1
            rd = ck + Pba

            ' With datf(7) nonzero, only kb is recomputed, for a vertical plane without wall
            ' friction, and rd becomes wb; ka2 keeps the first result.
            If datf(7) > 0.001 Then

                Sp = Math.Cos(ww) : Sp = Sp * Sp
                Ts = Math.Sin(ww) * Math.Sin(ww - wb) / Math.Cos(-wb)
                Ts = 1 + Math.Sqrt(Ts)

                Tgp = Ts * Ts
                kb = Sp / Tgp

                '角度 w1
                rd = wb
            End If
        Else
            '逆T式橋台版の技術資料 P4.19 2001年4月版

            Sp = Math.Cos(wb)
            Tgp = Math.Cos(ww)
            ' For example, wb=0 and ww=30° give Ts=√(1−0.75)=0.5 and kb=(1−0.5)/(1+0.5)=1/3. When
            ' wb exceeds ww, the root argument is negative and Math.Sqrt returns NaN.
            Ts = Math.Sqrt(Sp * Sp - Tgp * Tgp)
            kb = Sp * (Sp - Ts) / (Sp + Ts)
            kgp = kb
            rd = wb
        End If

        ka1 = kb
        ka2 = kgp
    End Sub

    'θ  パイル無
    Private Sub yoh_ka2(ByVal flg1 As Integer, ByVal flg2 As Integer, ByRef datf() As Single, ByRef ka As Single, ByRef del As Single, ByRef omg As Single)
        ' Scans trial angles omgv in whole degrees up to 90 and returns the largest coefficient in
        ' ka, with the ck and the degree that produced it in del and omg. flg1 picks the original
        ' (0) or revised formulas, and flg2 adds the angle atan(datf(21)).
        Dim Pba, wb, ww, c1, wa As Single
        Dim ck, ro As Single
        Dim Pms As Single, Pm As Single
        Dim Pv As Single
        Dim kav, omgv, omgr As Single

        Pba = Math.Atan(datf(15) / (datf(4) + datf(5) - datf(10)))
        wb = GtoR(datf(16))
        ww = GtoR(datf(17))        '裏の角度 rad

        If flg2 = 0 Then
            wa = 0
        Else
            wa = Math.Atan(datf(21))       '角度（tanαとしてみているので注意）
        End If

        If flg1 = 0 Then     ' 従来式
            ' ro is datf(27) relative to the span, the factor 100 matching datf units; the revised
            ' form first deducts the head-cut extension Pv.
            ro = 100 * datf(27) / (datf(4) + datf(5))

            If flg2 = 0 Then
                ck = ww * 2 / 3
            Else
                ck = ww / 2
            End If
        Else                    ' 改訂式
            Pv = (datf(7) + datf(15)) * Math.Tan(GtoR(datf(16)))
            ro = (100 * datf(27) - Pv) / (datf(4) + datf(5) + Pv)

            If flg2 = 1 Then
                If wb + wa < ww Then
                    ' atan(x/√(1−x²)) equals arcsin x; the guard wb+wa<ww keeps x below 1, and
                    ' otherwise ck is ww.
                    Pms = Math.Sin(wb + wa) / Math.Sin(ww) : Pms = Math.Atan(Pms / Math.Sqrt(-Pms * Pms + 1))
                    Pm = Math.Sin(ww) * Math.Sin(wa + Pms - wb) / (1 - Math.Sin(ww) * Math.Cos(wa + Pms - wb))
                    ck = Math.Atan(Pm)
                Else
                    ck = ww
                End If
            End If
        End If

        ' c1 is the boundary angle, converted to positive degrees, that decides which of the two
        ' formulas each trial angle uses.
        c1 = Math.Atan((1 + ro) * Math.Tan(wb) / (ro - Math.Tan(Pba) * Math.Tan(wb)))
        c1 = RtoG(CSng(Math.Abs(c1)))

        omgv = 20
        kav = 0

        ' The scan starts at 20° unless c1 is below 20, in which case it starts at 0°. For
        ' example, c1=35 scans 20 to 90, with 20 to 34 in the first branch.
        If omgv > c1 Then omgv = 0

        Do
            omgr = GtoR(omgv)


            If flg1 = 0 Then

                If omgv < c1 Then
                    Pm = (Math.Tan(Pba) + 1 / Math.Tan(omgr)) * (1 + 2 * ro) + (1 / Math.Tan(omgr) - 1 / Math.Tan(wb)) * ro * ro
                Else
                    Pm = (1 + Math.Tan(omgr) * Math.Tan(Pba)) * (1 + Math.Tan(Pba) * Math.Tan(wb)) / (Math.Tan(omgr) - Math.Tan(wb))
                End If

                Pms = Math.Sin(omgr + wa - ww) / Math.Cos(omgr - ww - ck - Pba)
                ka = Pm * Pms
            Else
                If flg2 = 0 Then
                    Pm = 2 * ro * Math.Tan(wb) * Math.Tan(omgr)
                    Pms = (ro + 1) * Math.Tan(wb) + ro * Math.Tan(omgr)
                    ' In the revised form without flg2, ck is recomputed for every trial angle and
                    ' capped at ww.
                    ck = Math.Atan(Pm / Pms)
                    If ck > ww Then
                        ck = ww
                    End If
                End If

                If omgv < c1 Then
                    Pm = 1 / Math.Tan(omgr) * (1 + ro) * (1 + ro) - 1 / Math.Tan(wb) * ro * ro
                    Pms = Math.Sin(omgr + wa - ww) / Math.Cos(omgr - ww - ck)
                Else
                    Pm = 1 / (Math.Tan(omgr) - Math.Tan(wb))
                    Pms = Math.Sin(omgr + wa - ww) / Math.Cos(omgr - ww - wb)
                End If

                ka = Pm * Pms
            End If

            ' A NaN trial fails this comparison and is skipped; if no trial exceeds 0, ka returns
            ' 0 and del and omg keep their incoming values.
            If ka > kav Then
                kav = ka
                del = ck
                omg = omgv
            End If
            omgv = omgv + 1
            If omgv > 90 Then Exit Do

        Loop

        ka = kav
    End Sub

    '逆Ｔ式口の屈折角
    '角度 w1
    Private Sub yoh_ka_e(ByRef datf() As Single, ByRef ka1 As Single, ByRef ka2 As Single, ByRef rd1 As Single)
        ' Uses the same Coulomb form as yoh_ka1 method 1, but with wall friction ww/2 and an extra
        ' angle w2=atan(datf(21)) added to the face angles; degrees are converted inline rather
        ' than through GtoR.
        Dim wb, ww As Single
        Dim Pba, Sp, Ts, Tgp As Single
        Dim w2 As Single
        Dim kb, kgp, rd As Single

        wb = PI * datf(16) / 180
        ww = PI * datf(17) / 180
        Pba = Math.Atan(datf(15) / (datf(4) + datf(5) - datf(10)))
        '   逆Ｔ式
        '逆T式橋台版の技術資料 P4.19 2001年4月版
        rd = ww / 2
        w2 = Math.Atan(datf(21))
        Sp = Math.Cos(ww - Pba - w2)
        Sp = Sp * Sp
        Ts = Math.Sin(ww + rd) * Math.Sin(ww - wb - w2) / Math.Cos(Pba + rd + w2) / Math.Cos(Pba - wb)
        Ts = 1 + Math.Sqrt(Ts)
        Tgp = Math.Cos(Pba)
        Tgp = Math.Cos(w2) * Tgp * Tgp * Math.Cos(Pba + rd + w2) * Ts * Ts
        kb = Sp / Tgp
        kgp = kb
        ' With datf(7) nonzero, rd becomes the arcsine-based angle also used by yoh_ka2's revised
        ' form, and only ka1 is recomputed for a vertical plane; ka2 keeps the first result and
        ' rd1 returns the final rd.
        If datf(7) > 0.001 Then
            Sp = Math.Sin(wb + w2) / Math.Sin(ww)
            Sp = Math.Atan(Sp / Math.Sqrt(-Sp * Sp + 1))
            Ts = w2 + Sp - wb
            rd = Math.Atan(Math.Sin(ww) * Math.Sin(Ts) / (1 - Math.Sin(ww) * Math.Cos(Ts)))
            Sp = Math.Cos(ww - w2)
            Sp = Sp * Sp
            Ts = Math.Sin(ww + rd) * Math.Sin(ww - wb - w2) / Math.Cos(rd + w2) / Math.Cos(-wb)
            Ts = 1 + Math.Sqrt(Ts)
            Tgp = 1
            Tgp = Math.Cos(w2) * Tgp * Tgp * Math.Cos(rd + w2) * Ts * Ts
            kb = Sp / Tgp
        End If
        ka1 = kb
        ka2 = kgp
        rd1 = rd
    End Sub

    Public Sub bar_310(ByVal kei_mat() As Integer)
        Dim i, j, k As Integer
        ' Each of the 9 rows names two kei_mat entries (indices 0 to 5). The smaller of the two
        ' values selects the bar_ft row copied into that row of kei_ft. For example, row 3 reads
        ' kei_mat(1) and kei_mat(2); values 4 and 2 select bar_ft row 2.
        Dim kei(8, 1) As Integer

        kei(0, 0) = 0
        kei(0, 1) = 0
        kei(1, 0) = 0
        kei(1, 1) = 1
        kei(2, 0) = 1
        kei(2, 1) = 1
        kei(3, 0) = 1
        kei(3, 1) = 2
        kei(4, 0) = 2
        kei(4, 1) = 2
        kei(5, 0) = 2
        kei(5, 1) = 3
        kei(6, 0) = 3
        kei(6, 1) = 3
        kei(7, 0) = 4
        kei(7, 1) = 4
        kei(8, 0) = 5
        kei(8, 1) = 5

        For i = 0 To 8
            Dim a, b As Integer

            a = kei_mat(kei(i, 0))
            b = kei_mat(kei(i, 1))

            If a < b Then
                j = a
            Else
                j = b
            End If

            For k = 0 To 1
                kei_ft(i, k) = bar_ft(j, k) / 1000   '単位をmへ
            Next k
        Next i

    End Sub


    Private Function GtoR(ByVal g As Single) As Single
        Dim r As Single

        ' Single-precision conversion; a round trip through RtoG may differ in the last bits.
        r = PI * g / 180

        GtoR = r
    End Function



    Private Function RtoG(ByVal r As Single) As Single
        Dim g As Single

        g = 180 * r / PI

        RtoG = g
    End Function


    Public Function yoh_170(ByVal datf() As Single, ByVal bar_pla() As Integer, ByVal opt() As Integer, _
                         ByVal res1() As Single, ByVal res2(,) As Single, ByVal res3() As Single, _
                         ByVal res4(,) As Single, ByVal title As String, ByVal kei_mat() As Integer, _
                         ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim i, j As Integer
        Dim s As Short
        Dim sg As Single

        ' Returns 0 without writing when flag is 0 and yoh_150 returns 0; otherwise returns 1
        ' after the whole record is written.
        yoh_170 = 0

        If flag = 0 Then     '計算をする場合
            If yoh_150(datf, bar_pla, opt, res1, res2, res3, res4, kei_mat) = 0 Then Exit Function
        End If

        ' Fixed file number 1 must not be in use by another open file while this runs.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        ' The FilePut calls pass no record number, so each value follows the previous one from the
        ' position left after title_fil, which gets the offset (n−1)·datsize+1 for case n.
        Call Project.title_fil(title, 0, (n - 1) * datsize + 1)

        ' The field order is datf up to DnOld, res1, datf(28 to 30), res2, res3, three filler
        ' Singles, res4, then the Short fields; yoh_ref must read in exactly this order.
        For i = 0 To DnOld
            FilePut(1, CSng(datf(i)))
        Next

        For i = 0 To Rn
            FilePut(1, CSng(res1(i)))
        Next

        FilePut(1, CSng(datf(28)))
        FilePut(1, CSng(datf(29)))
        FilePut(1, CSng(datf(30)))

        For i = 0 To 5
            For j = 0 To 3
                FilePut(1, CSng(res2(i, j)))
            Next
        Next

        For i = 0 To Rn
            FilePut(1, CSng(res3(i)))
        Next
        ' Three zero Singles fill slots that yoh_ref reads into sg and discards.
        sg = 0
        FilePut(1, CSng(sg))
        FilePut(1, CSng(sg))
        FilePut(1, CSng(sg))
        For i = 0 To 5
            For j = 0 To 3
                FilePut(1, CSng(res4(i, j)))
            Next
        Next

        ' Integers are stored as Short; CShort throws OverflowException outside −32768 to 32767.
        For i = 0 To PitchErr
            s = CShort(bar_pla(i))
            FilePut(1, s)
        Next

        For i = 0 To 6 + 4
            s = CShort(kei_mat(i))
            FilePut(1, s)
        Next

        For i = 12 To 16
            s = CShort(opt(i))
            FilePut(1, s)
        Next

        ' Two options share one Short. For example, opt(17)=1 and opt(18)=2 store 21, which
        ' yoh_ref splits by Mod 10 and \ 10; this decodes correctly only while opt(17) is between
        ' 0 and 9.
        s = CShort(opt(17) + opt(18) * 10)
        FilePut(1, s)

        FileClose(1)

        yoh_170 = 1
    End Function

    Public Function yoh_ref(ByRef datf() As Single, ByRef bar_pla() As Integer, ByRef opt() As Integer, _
                         ByRef res1() As Single, ByRef res2(,) As Single, ByRef res3() As Single, _
                         ByRef res4(,) As Single, ByRef title As String, ByRef kei_mat() As Integer, _
                         ByRef n As Integer) As Integer
        Dim i, j As Integer
        Dim s As Short
        Dim sg As Single

        ' Reads the record written by yoh_170 into the caller's arrays field by field in the same
        ' order, always returning 1.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        Call Project.title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To DnOld
            FileGet(1, datf(i))
        Next

        For i = 0 To Rn
            FileGet(1, res1(i))
        Next

        FileGet(1, datf(28))
        FileGet(1, datf(29))
        FileGet(1, datf(30))

        For i = 0 To 5
            For j = 0 To 3
                FileGet(1, res2(i, j))
            Next
        Next

        For i = 0 To Rn
            FileGet(1, res3(i))
        Next
        FileGet(1, sg)
        FileGet(1, sg)
        FileGet(1, sg)

        For i = 0 To 5
            For j = 0 To 3
                FileGet(1, res4(i, j))
            Next
        Next

        For i = 0 To PitchErr
            FileGet(1, s)
            bar_pla(i) = s
        Next

        For i = 0 To 6 + 4
            FileGet(1, s)
            kei_mat(i) = s
        Next

        For i = 12 To 16
            FileGet(1, s)
            opt(i) = s
        Next

        FileGet(1, s)
        opt(17) = s Mod 10
        opt(18) = s \ 10
        FileClose(1)

        yoh_ref = 1
    End Function

    Public Sub yoh_init(ByRef datf() As Single, ByRef bar_pla() As Integer, ByRef opt() As Integer, _
                         ByRef res1() As Single, ByRef res2(,) As Single, ByRef res3() As Single, _
                         ByRef res4(,) As Single, ByRef title As String, ByRef kei_mat() As Integer)
        Dim i, j As Integer

        ' Only datf, bar_pla, res1, res2, opt(12) to opt(18) and title are reset; res3, res4 and
        ' kei_mat keep their contents, and opt(12) ends as 1.
        For i = 0 To 30
            datf(i) = 0
        Next

        datf(12) = 50
        datf(13) = 50
        datf(14) = 0.5
        datf(19) = 21
        datf(20) = 24

        For i = 0 To PitchErr
            bar_pla(i) = 0
        Next

        For i = 0 To Rn
            res1(i) = 0
        Next

        For i = 0 To 5
            For j = 0 To 3
                res2(i, j) = 0
            Next
        Next

        For i = 12 To 18
            opt(i) = 0
        Next
        opt(12) = 1
        title = ""
    End Sub

End Module
