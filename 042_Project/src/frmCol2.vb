''' <summary>
''' Works out and shows how much main reinforcement and how many hoops a column section needs, and
''' draws a chart of allowable bending moment against axial force for that section. Data comes from
''' shared globals such as svf2, svi1, con_use and bar tables. show_m and show_q fill the result
''' labels. show_graph0 draws the chart for a rectangular section and show_graph1 for a circular
''' one, choosing by ud(section); both place ticks with conv_x and conv_y and mark the design forces
''' with draw_md. The load handler sets up the label arrays and defaults before anything is shown,
''' and LinkShow copies the control values into the shared state before recomputing and repainting.
''' </summary>
Public Class frmCol2
    ''' <summary>
    ''' Holds the nine bending result labels. Slots 3n to 3n+2 show ratio, area and bar count for
    ''' axial case n, and slots 6 to 8 show the 0.8% reference row.
    ''' </summary>
    Dim lblResm(8) As Label     '曲げモーメントの結果ラベル
    Dim lblResq(3) As Label     '許容せん断力の結果ラベル
    Dim lblNd(1) As Label       '軸力結果ラベル
    Dim lblHp(3) As Label       'HOOP本数のラベル
    ''' <summary>
    ''' Holds one material index per bar size, 0 to IMAX, copied from svi1 at load and passed to
    ''' bar_ft through bar_use.
    ''' </summary>
    Dim kei_mat(IMAX) As Integer
    ''' <summary>
    ''' Holds the shape flag for each of the two sections: 0 means rectangular, any other value
    ''' selects the circular routines, and a negative value disables that section's radio button.
    ''' </summary>
    Dim ud(1) As Integer
    Dim section As Integer
    ''' <summary>
    ''' Holds the hoop spacing in the same units as txtPitch; show_q divides it by 10 to get
    ''' centimetres.
    ''' </summary>
    Dim pitch As Integer
    Const IMAX As Integer = 10
    ''' <summary>
    ''' Scales d*dw*Di into axial force units, and also serves as the tolerance when two design
    ''' axial forces are compared.
    ''' </summary>
    Const UNT1 As Single = 0.001!
    Const UNT2 As Single = 0.00001!

    '-------------------------------------------------------------------
    '矩形断面: X軸を曲げモーメント、Y軸を軸力とした座標系に
    '主筋比ごとの許容曲げモーメントと軸力の関係を描く
    'g: 描画先
    '-------------------------------------------------------------------
    Private Sub show_graph0(ByRef g As System.Drawing.Graphics)
        Dim i As Integer
        Dim lc As Integer
        Dim lx As Single
        Dim str_m As String
        Dim dr_font As New Font("MS UI Gothic", 9)
        Dim fs As Single

        '
        Dim d, dw, B, D1, D2, C, Di As Single
        Dim Mdnl, Mdpz, Mdpl As Single
        Dim x0, y0 As Integer
        Dim dload As Single

        Dim scale As Single
        Dim i1, i2 As Integer
        Dim ndl As Single
        Dim unm, pold As Single
        Dim m0, m1, m2, m3, m4 As Single
        Dim xmax As Single
        Dim xunit(10), yunit(10) As Single
        Dim xv(30), yv(30) As Integer
        Dim xn, yn, xc, yc, xln, yln, xlim As Integer
        Dim pmin, pmax As Single
        Dim py As Integer
        Dim pt As Single

        ' The font is measured and then disposed at once. pt is its height in picture units
        ' through PicScale, and half of it is used as a per-character width to offset labels.
        pt = dr_font.Height / PicScale
        scale = pt / 2
        dr_font.Dispose()

        d = svf2(section, 0)
        dw = svf2(section, 1)
        C = svf2(section, 2)

        ' When snow_case is 1, short-term stresses are forced even under load_case 0. The design
        ' values below still follow load_case.
        If snow_case = 1 Then
            lc = 1
        Else
            lc = load_case
        End If

        '長期・短期のコンクリート許容応力度
        If lc = 0 Then
            Di = con_use / 3
        Else
            Di = con_use * 2 / 3
        End If

        ' The steel allowable stress comes from the bar's material. For bar index 6 and up under
        ' long-term load it is replaced by a fixed value, whose source depends on the unit flags.
        fs = bar_ft(kei_mat(bar_use), lc)
        If bar_use >= 6 And lc = 0 Then
            If unit_si = 0 Or unit_conv = 0 Then
                fs = 2000
            Else
                fs = bar_si(6)
            End If
        End If

        ' The design moment is read from column 6+load_case and the axial force from 3+load_case.
        ' Under short-term load, column 5 holds a second axial force, which is drawn as a second
        ' point.
        Mdnl = svf2(section, 6 + load_case)
        Mdpz = svf2(section, 3 + load_case)
        Mdpl = 0
        If load_case = 1 Then
            Mdpl = svf2(section, 5)
        End If

        '目盛り間隔の候補
        xunit(0) = 1
        xunit(1) = 2
        xunit(2) = 5
        xunit(3) = 10
        xunit(4) = 20
        xunit(5) = 50
        xunit(6) = 100
        xunit(7) = 200
        xunit(8) = 500
        xunit(9) = 1000

        For i = 0 To 9
            yunit(i) = xunit(i)
        Next

        '原点の座標
        x0 = 40
        y0 = 320
        dload = lc + 1

        '1ドット当たりの軸力
        pmin = UNT1 * d * dw * Di / 300
        If lc = 0 Then
            pmax = 0.0!
            pold = UNT1 * d * dw * Di
        Else
            pmax = -0.1 * UNT1 * d * dw * Di
            pold = 0.9 * UNT1 * d * dw * Di
        End If

        '1ドット当たりの曲げモーメント
        xmax = 0.3 * UNT2 * d * dw * dw * Di
        unm = xmax / 270

        xn = 0
        xv(0) = 0
        yn = 0
        yv(0) = 0
        'xn yn は描いた目盛り線の数

        If (20 * unm > xunit(9)) Or _
           (20 * pmin > 10 * yunit(9)) Then Exit Sub

        Nbox(g, x0, y0 - 300, x0 + 270, y0, 0)

        ' For large moments the first seven candidates are multiplied by the first power of 100
        ' that makes 20*unm smaller than the scaled 100.
        If 20 * unm > xunit(6) Then
            m0 = 1.0
            Do
                m0 = m0 * 100
                If 20 * unm < m0 * xunit(6) Then
                    For i = 0 To 6
                        xunit(i) = xunit(i) * m0
                    Next
                    Exit Do
                End If
            Loop
        End If

        '横軸の目盛り間隔を選ぶ
        i = 0
        Do While (20 * unm >= xunit(i) And i <= 9)
            i = i + 1
        Loop

        '横軸方向に目盛りと数値の表示
        i2 = 0
        m0 = 0.0!
        Do While m0 < 30000
            m0 = m0 + xunit(i)
            i2 = m0
            '目盛りの数値がXの上限を上回っていたらおしまい
            If i2 > Int(xmax) Then
                Exit Do
            End If
            xc = conv_x(x0, unm, m0)
            Nline(g, xc, y0, xc, y0 - 300, 0, 0, 1)
            If i2 < 30000 Then
                str_m = float_to_int_to_str(IMAX * i2)
                Nprint(g, xc - 2 * scale, y0 + 2, str_m, 0)
            End If

            xn = xn + 1
            xv(xn) = xc
        Loop

        ' When the axial per-pixel value is large, the first seven vertical candidates are scaled
        ' up by powers of 100, in the same way as the horizontal ones.
        If (20 * pmin > yunit(6)) Then
            m0 = 1.0!
            Do
                m0 = m0 * 100
                If 20 * unm < m0 * yunit(6) Then
                    For i = 0 To 6
                        yunit(i) = yunit(i) * m0
                    Next
                    Exit Do
                End If
            Loop
        End If

        '縦軸の目盛り間隔を選ぶ
        i = 0
        Do While 20 * pmin >= 10 * yunit(i) And i <= 9
            i = i + 1
        Loop
        '引張側の軸力の目盛り
        If lc = 1 Then
            i2 = 0
            Do
                i2 = i2 - (10 * yunit(i))
                ndl = i2
                If i2 < Int(pmax) Then Exit Do
                py = conv_y(y0, pmax, pmin, ndl)
                Nline(g, x0, py, x0 + 270, py, 0, 0, 1)
                If i2 > -10000 Then
                    If i2 > -1000 Then
                        m0 = i2
                        str_m = float_to_int_to_str(10 * m0)
                        If i2 = 0 Then str_m = "0"
                    Else
                        str_m = Format(i2, "######")
                    End If
                    Nprint(g, x0 - (Len(str_m) + 0.5) * scale, py - pt / 2, str_m, 0)
                End If
            Loop
        End If
        '圧縮側の軸力の目盛り
        i2 = 0
        m0 = 0.0!
        Do While (True)
            If i2 > Int(pold) Then Exit Do
            ndl = i2
            py = conv_y(y0, pmax, pmin, ndl)
            Nline(g, x0, py, x0 + 270, py, 0, 0, 1)

            If i2 < 30000 And py - 4 > (y0 - 300) Then
                If i2 < 10000 Then
                    str_m = float_to_int_to_str(10 * ndl)
                    If i2 = 0 Then
                        str_m = "0"
                    End If
                Else
                    str_m = Format(i2, "######")
                End If
                Nprint(g, x0 - (Len(str_m) + 0.5) * scale, py - pt / 2, str_m, 0)
            End If

            m0 = m0 + 10 * yunit(i)
            '描く限界
            If m0 > 30000 Then Exit Do
            i2 = m0

            yn = yn + 1
            yv(yn) = py

        Loop
        '単位の表示
        Nprint(g, x0 + 130, y0 - 20, "M(kN.m)", 0)
        Nprint(g, x0 - 5 * scale, 0, "N(kN)", 0)
        ' xlim is the pixel of the right edge, used below to clip curves that run past xmax.
        xlim = conv_x(x0, unm, xmax)

        '主筋比ごとに曲線を描く
        lx = 0.0
        i = 0
        Do
            m0 = 0
            i = i + 1
            If i Mod 2 = 1 Then
                i2 = 0
            Else
                i2 = 2
            End If

            ' col_rna supplies the bounds for this ratio: m2, the axial force where the curve
            ' starts at zero moment; D1, a breakpoint; B, the upper limit for stepping; and m3,
            ' the value used to close the curve. col_rma then gives m1, the moment at D1.
            col_rna(d, dw, C, Di, fs, lx, B, D1, D2, m3, m2)

            m4 = D1
            col_rma(d, dw, C, Di, fs, lx, m4, B, D1, D2, m1)

            ' If the starting axial force is above the bottom edge, the curve starts on the left
            ' edge. Otherwise it starts on the bottom edge at the moment col_rma gives for axial
            ' force pmax.
            If (m2 > pmax) Then
                m4 = m2
                xc = x0
                yc = conv_y(y0, pmax, pmin, m2)
            Else
                m4 = pmax
                col_rma(d, dw, C, Di, fs, lx, m4, B, D1, D2, m0)
                xc = conv_x(x0, unm, m0)
                yc = y0
            End If

            ' If the breakpoint is inside the box, a straight segment reaches it and stepping
            ' continues from D1. If instead the bottom-edge moment is off the right side, the
            ' search climbs one pixel of axial force at a time until the moment fits, and starts
            ' on the right edge.
            If D1 > pmax And m1 < xmax Then
                xln = conv_x(x0, unm, m1)
                yln = conv_y(y0, pmax, pmin, D1)
                Nline(g, xc, yc, xln, yln, 2, i2, 1)
                xc = xln
                yc = yln
                m4 = D1

            ElseIf m0 > xmax Then
                m4 = pmax
                Do
                    m4 = m4 + pmin
                    col_rma(d, dw, C, Di, fs, lx, m4, B, D1, D2, m0)
                    If m0 < xmax Then Exit Do
                Loop
                xc = conv_x(x0, unm, xmax)
                yc = conv_y(y0, pmax, pmin, m4)
            End If

            ' The curve steps up 10 pixels of axial force per segment. The value is clamped first
            ' to B, then to pold, and each clamp counts in i1. The clamped point is drawn once,
            ' and the loop ends on the second clamp.
            i1 = 0
            Do While True
                m4 = m4 + 10 * pmin
                If m4 > B Then
                    m4 = B
                    i1 = i1 + 1
                ElseIf m4 > pold Then
                    m4 = pold
                    i1 = i1 + 1
                End If
                If i1 > 1 Then Exit Do

                col_rma(d, dw, C, Di, fs, lx, m4, B, D1, D2, m0)
                xln = conv_x(x0, unm, m0)
                yln = conv_y(y0, pmax, pmin, m4)
                ' A segment that crosses the right edge is cut at xlim, with its end y
                ' interpolated. For example, xc=300, yc=100, xln=320, yln=80 and xlim=310 give an
                ' end at y=90. Segments wholly beyond the edge are skipped.
                If xc <= xlim And xln <= xlim Then
                    Nline(g, xc, yc, xln, yln, 2, i2, 1)
                ElseIf xc < xlim And xln > xlim Then
                    Nline(g, xc, yc, xlim, yc + (yln - yc) * (xlim - xc) / (xln - xc), 2, i2, 1)
                End If
                xc = xln
                yc = yln
            Loop

            ' If stepping stopped below the top, at B, the curve is labelled with its ratio and
            ' closed. It goes to zero moment at m3 when m3 is within 0.1 of pold or lower;
            ' otherwise it goes to the moment at pold on the top edge.
            If m4 < pold Then
                If i Mod 2 = 1 Then
                    num_out_22(lx * 100, str_m)
                    Nprint(g, xc, yc, Trim(str_m), 0)
                End If
                If m3 - pold < 0.1 Then
                    m4 = m3
                    m0 = 0
                Else
                    col_rma(d, dw, C, Di, fs, lx, pold, B, D1, D2, m0)
                    m4 = pold
                End If

                xln = conv_x(x0, unm, m0)
                yln = conv_y(y0, pmax, pmin, m4)

                Nline(g, xc, yc, xln, yln, 2, i2, 1)
            End If

            lx = lx + 0.0025
            If lx > 0.021 Then Exit Do
        Loop

        ' The design point is drawn with axial force Mdpz and moment Mdnl. A second point is drawn
        ' only under short-term load, when the other axial force differs by more than UNT1.
        draw_md(g, unm, pmin, dload, x0, y0, xmax, pold, pmax, xn, yn, xv, yv, Mdpz, Mdnl, 12)
        If load_case = 1 And Math.Abs(Mdpz - Mdpl) > UNT1 Then
            draw_md(g, unm, pmin, dload, x0, y0, xmax, pold, pmax, xn, yn, xv, yv, Mdpl, Mdnl, 12)
        End If

    End Sub

    '-------------------------------------------------------------------
    '円形断面: X軸を曲げモーメント、Y軸を軸力とした座標系に
    '主筋比ごとの許容曲げモーメントと軸力の関係を描く
    'g: 描画先
    '-------------------------------------------------------------------
    Private Sub show_graph1(ByRef g As System.Drawing.Graphics)
        Dim i As Integer
        Dim lc As Integer
        Dim lx As Single
        Dim str_m As String
        Dim dr_font As New Font("MS UI Gothic", 9)
        Dim fs As Single

        '
        Dim d, B, D1, D2, C, Di As Single
        Dim Mdnl, Mdpz, Mdpl As Single
        Dim x0, y0 As Integer
        Dim dload As Single
        Dim xunit(10) As Integer
        Dim xv(30), yv(30) As Integer
        Dim xn, yn, xc, yc, xln, yln, xlim As Integer

        Dim scale As Single
        Dim i1, i2 As Integer
        Dim ndl As Single
        Dim unm, pold As Single
        Dim m0, m1, m2, m3, m4, m5 As Single
        Dim xmax As Single
        Dim xr As Single
        Dim pmin, pmax As Single
        Dim py As Integer
        Dim pt As Single

        pt = dr_font.Height / PicScale
        scale = pt / 2
        dr_font.Dispose()

        ' For a circle, column 1 is the diameter, the same value show_m passes to col_rat_en.
        d = svf2(section, 1)
        C = svf2(section, 2)

        If snow_case = 1 Then
            lc = 1
        Else
            lc = load_case
        End If

        '長期・短期のコンクリート許容応力度
        If lc = 0 Then
            Di = con_use / 3
        Else
            Di = con_use * 2 / 3
        End If

        fs = bar_ft(kei_mat(bar_use), lc)
        If bar_use >= 6 And lc = 0 Then
            If unit_si = 0 Or unit_conv = 0 Then
                fs = 2000
            Else
                fs = bar_si(6)
            End If
        End If

        Mdnl = svf2(section, 6 + load_case)
        Mdpz = svf2(section, 3 + load_case)
        Mdpl = 0
        If load_case = 1 Then
            Mdpl = svf2(section, 5)
        End If

        '目盛り間隔の候補
        xunit(0) = 1
        xunit(1) = 2
        xunit(2) = 5
        xunit(3) = 10
        xunit(4) = 20
        xunit(5) = 50
        xunit(6) = 100
        xunit(7) = 200
        xunit(8) = 500
        xunit(9) = 1000

        '原点の座標
        x0 = 40
        y0 = 320
        dload = lc + 1

        '1ドット当たりの軸力
        xr = d / 2
        ' The axial scale is proportional to xr²*Di spread over 300 pixels. The bottom and top
        ' follow load_case here, with the same shift as the rectangular chart.
        pmin = 0.003141593! * xr * xr * Di / 300
        If load_case = 0 Then
            pmax = 0.0!
            pold = 0.003141593! * xr * xr * Di
        Else
            pmax = -0.1 * 0.003141593! * xr * xr * Di
            pold = 0.9 * 0.003141593! * xr * xr * Di
        End If

        '1ドット当たりの曲げモーメント
        xmax = 0.175 * UNT2 * d * d * d * Di
        unm = xmax / 270

        xn = 0
        xv(0) = 0
        yn = 0
        yv(0) = 0
        'xn yn は描いた目盛り線の数

        If (20 * unm > xunit(9)) Or _
           (20 * pmin > 10 * xunit(9)) Then Exit Sub

        'マスの枠(x0=40,y0=320) 270 x 300
        Nbox(g, x0, y0 - 300, x0 + 270, y0, 0)

        '横軸の目盛り間隔を選ぶ
        i = 0
        Do While 20 * unm >= xunit(i) And i <= 9
            i = i + 1
        Loop
        i2 = 0
        ' Ticks and labels are drawn until the value passes xmax. Positions are kept in xv for
        ' draw_md.
        Do While True
            i2 = i2 + xunit(i)

            ndl = i2
            If ndl > xmax Then Exit Do
            xc = conv_x(x0, unm, ndl)
            Nline(g, xc, y0, xc, y0 - 300, 0, 0, 1)
            str_m = float_to_int_to_str(10 * ndl)
            Nprint(g, xc - 2 * scale, y0 + 2, str_m, 0)
            xn = xn + 1
            xv(xn) = xc
        Loop

        '縦軸の目盛り間隔を選ぶ
        i = 0
        Do While 20 * pmin >= 10 * xunit(i) And i <= 9
            i = i + 1
        Loop
        If lc = 1 Then
            '引張側の軸力の目盛り
            i2 = 0
            Do
                i2 = i2 - 10 * xunit(i)
                ndl = i2
                If ndl < pmax Then Exit Do
                py = conv_y(y0, pmax, pmin, ndl)
                Nline(g, x0, py, x0 + 270, py, 0, 0, 1)
                If i2 > -10000 Then
                    If i2 > -1000 Then
                        '10倍にして表示する
                        str_m = float_to_int_to_str(10 * ndl)
                        If i2 = 0 Then
                            str_m = "0"
                        End If
                    Else
                        str_m = Format(i2, "######")
                    End If
                    Nprint(g, x0 - (Len(str_m) + 0.5) * scale, py - pt / 2, str_m, 0)
                End If
            Loop

        End If

        '圧縮側の軸力の目盛り
        i2 = 0
        ' Every compression tick from 0 to pold gets a label, with no check against the top edge.
        ' Values of 10000 and above use plain Format.
        Do While True
            ndl = i2
            If ndl > pold Then Exit Do
            py = conv_y(y0, pmax, pmin, ndl)
            Nline(g, x0, py, x0 + 270, py, 0, 0, 1)

            If i2 < 10000 Then
                '10倍に表示
                str_m = float_to_int_to_str(10 * ndl)
                If i2 = 0 Then
                    str_m = "0"
                End If
            Else
                str_m = Format(i2, "#####")
            End If
            Nprint(g, x0 - (Len(str_m) + 0.5) * scale, py - pt / 2, str_m, 0)
            i2 = i2 + 10 * xunit(i)
            yn = yn + 1
            yv(yn) = py

        Loop
        '単位の表示
        Nprint(g, x0 + 130, y0 - 20, "M(kN.m)", 0)
        Nprint(g, x0 - 5 * scale, 0, "N(kN)", 0)
        xlim = conv_x(x0, unm, xmax)

        '主筋比ごとに曲線を描く
        lx = 0.0
        i = 0
        Do
            m0 = 0

            i = i + 1
            If i Mod 2 = 1 Then
                i2 = 0
            Else
                i2 = 2
            End If
            ' The circular routine returns its bounds in a different order. D2 is the starting
            ' axial force, m3 the breakpoint, m2 the stepping limit and D1 the closing value,
            ' while col_rma_en returns the moment for axial force m5 in its last argument.
            col_rna_en(d, C, Di, fs, lx, m2, m3, m4, D1, D2, B)
            m5 = m3
            col_rma_en(d, C, Di, fs, lx, m5, m2, m3, m4, B, m1)
            If D2 > pmax Then
                m5 = D2
                xc = x0
                yc = conv_y(y0, pmax, pmin, D2)
            Else
                '現在の軸力値で曲げモーメントの計算
                m5 = pmax
                col_rma_en(d, C, Di, fs, lx, m5, m2, m3, m4, B, m0)
                xc = conv_x(x0, unm, m0)
                yc = y0
            End If

            If m3 > pmax And m1 < xmax Then
                xln = conv_x(x0, unm, m1)
                yln = conv_y(y0, pmax, pmin, m3)
                Nline(g, xc, yc, xln, yln, 2, i2, 1)
                xc = xln
                yc = yln
                m5 = m3
            ElseIf m0 > xmax Then
                m5 = pmax
                Do
                    m5 = m5 + pmin
                    col_rma_en(d, C, Di, fs, lx, m5, m2, m3, m4, B, m0)
                    If m0 < xmax Then Exit Do
                Loop
                xc = conv_x(x0, unm, xmax)
                yc = conv_y(y0, pmax, pmin, m5)
            End If

            ' The stepping, clipping and closing match the rectangular chart, with m2 as the clamp
            ' in place of B.
            i1 = 0
            Do While True
                m5 = m5 + 10 * pmin
                If m5 > m2 Then
                    m5 = m2
                    i1 = i1 + 1
                ElseIf m5 > pold Then
                    m5 = pold
                    i1 = i1 + 1
                End If
                If i1 > 1 Then Exit Do

                col_rma_en(d, C, Di, fs, lx, m5, m2, m3, m4, B, m0)
                xln = conv_x(x0, unm, m0)
                yln = conv_y(y0, pmax, pmin, m5)
                If xc <= xlim And xln <= xlim Then
                    Nline(g, xc, yc, xln, yln, 2, i2, 1)
                ElseIf xc < xlim And xln > xlim Then
                    Nline(g, xc, yc, xlim, yc + (yln - yc) * (xlim - xc) / (xln - xc), 2, i2, 1)
                End If
                xc = xln
                yc = yln
            Loop

            If m5 < pold Then
                If i Mod 2 = 1 Then
                    str_m = Format(lx * 100, "0.0")
                    Nprint(g, xc, yc, str_m, 0)
                End If
                If D1 - pold < 0.1 Then
                    m5 = D1
                    m0 = 0
                Else
                    col_rma_en(d, C, Di, fs, lx, pold, m2, m3, m4, B, m0)
                    m5 = pold
                End If

                xln = conv_x(x0, unm, m0)
                yln = conv_y(y0, pmax, pmin, m5)

                Nline(g, xc, yc, xln, yln, 2, i2, 1)
            End If

            lx = lx + 0.005
            If lx > 0.041 Then Exit Do
        Loop

        draw_md(g, unm, pmin, dload, x0, y0, xmax, pold, pmax, xn, yn, xv, yv, Mdpz, Mdnl, 12)
        If load_case = 1 And Math.Abs(Mdpz - Mdpl) > UNT1 Then
            draw_md(g, unm, pmin, dload, x0, y0, xmax, pold, pmax, xn, yn, xv, yv, Mdpl, Mdnl, 12)
        End If

    End Sub

    '-----------------------------------------------
    '  設計応力(曲げモーメントと軸力)の位置を描く
    ' g : 描画先
    ' unm, unn : 1ドット当たりのモーメントと軸力
    ' dload : 荷重種別
    ' x0, y0 : マスの左下点の座標
    ' xmax, ymax, ymin : 横の上限、縦の上限と下限
    ' xn, yn, xv, yv : 目盛り線の数と座標(重なる場合は1ドットずらす)
    ' nd, md : 軸力と曲げモーメント
    '-----------------------------------------------
    Private Sub draw_md( _
                ByRef g As System.Drawing.Graphics, _
                ByVal unm As Single, ByVal unn As Single, ByVal dload As Single, _
                ByVal x0 As Integer, ByVal y0 As Integer, _
                ByVal xmax As Single, ByVal ymax As Single, ByVal ymin As Single, _
                ByVal xn As Integer, ByVal yn As Integer, _
                ByVal xv() As Integer, ByVal yv() As Integer, _
                ByVal nd As Single, ByVal md As Single, ByVal col As Integer _
            )
        Dim i As Integer
        Dim xc, yc As Integer

        ' The point is drawn only if its moment is above 0.001 and inside the box, and its axial
        ' force lies between the bottom and top values.
        If md > 0.001 And md < xmax And nd > ymin And nd < ymax Then
            xc = conv_x(x0, unm, md)
            ' A point that falls on a stored grid line is moved 1 pixel so it does not merge with
            ' it. The same shift is applied on each axis.
            For i = 1 To xn
                If xc = xv(i) Then xc = xc + 1
            Next
            yc = conv_y(y0, ymin, unn, nd)
            For i = 1 To yn
                If yc = yv(i) Then yc = yc + 1
            Next

            ' Two lines, one up from the bottom axis and one across from the left axis, meet at
            ' the design point.
            Nline(g, xc, y0, xc, yc, col, 0, 1)
            Nline(g, x0, yc, xc, yc, col, 0, 1)
        End If

    End Sub
    '-----------------------------------------------------
    ' n0 : マスの開始位置
    ' unt : 1ドット当たりの曲げモーメント
    ' d : 曲げモーメント値
    ' 返り値 : x座標
    '-----------------------------------------------------
    Private Function conv_x(ByVal n0 As Integer, ByVal unt As Single, ByVal d As Single) As Integer
        Dim i As Integer
        ' Int floors the pixel count. For example, n0=40, unt=0.5 and d=12.3 give 40+Int(24.6)=64.
        i = n0 + Int(d / unt)
        Return i
    End Function
    '-----------------------------------------------------
    ' m0 : マスの開始位置
    ' pmin : 下端の軸力値
    ' unt : 1ドット当たりの軸力
    ' d : 軸力値
    ' 返り値 : y座標
    '-----------------------------------------------------
    Private Function conv_y(ByVal m0 As Integer, ByVal pmin As Single, ByVal unt As Single, ByVal d As Single) As Integer
        Dim i As Integer
        ' Screen y grows downward, so the offset is subtracted from the bottom row. For example,
        ' m0=320, pmin=-10, unt=2 and d=30 give 320-20=300.
        i = m0 - Int((d - pmin) / unt)
        Return i
    End Function

    '-----------------------------------------------------------------
    '     必要主筋の表示
    '-----------------------------------------------------------------
    Private Sub show_m()
        Dim n As Integer
        Dim pt, at, Mdp As Single
        Dim ps As String
        Dim d, dw, C As Single
        Dim Nd, Di As Single
        Dim re As Integer
        Dim fs As Single
        Dim kei As Integer
        Dim j As Integer

        '計画断面の入力データをロードする．
        kei = ud(section)
        d = svf2(section, 0)
        dw = svf2(section, 1)
        C = svf2(section, 2)

        If snow_case = 1 Then
            j = 1
        Else
            j = load_case
        End If

        '長期・短期のコンクリート許容応力度
        If j = 0 Then
            Di = con_use / 3
        Else
            Di = con_use * 2 / 3
        End If

        fs = bar_ft(kei_mat(bar_use), j)
        If bar_use >= 6 And j = 0 Then
            If unit_si = 0 Or unit_conv = 0 Then
                fs = 2000
            Else
                fs = bar_si(6)
            End If
        End If

        ' The same design moment is checked against each axial force for the current load case.
        Mdp = svf2(section, 6 + load_case)

        For n = 0 To 8
            lblResm(n).Text = ""
            lblResm(n).ForeColor = Color.Black
        Next
        lblMd.Text = float_to_int_to_str(t_to_kn(Mdp))

        ps = "-" + bar_d_c(bar_use)
        ' Long-term has one axial force, column 3. Short-term checks two, columns 4 and 5.
        For n = 0 To 1
            If n = 1 And load_case = 0 Then
                Exit For
            End If

            Nd = svf2(section, 3 + load_case + n)
            lblNd(n).Text = float_to_int_to_str(t_to_kn(Nd))

            '必要鉄筋比
            If kei = 0 Then
                re = col_rat(d, dw, C, Di, fs, Nd, Mdp, pt)
            Else
                re = col_rat_en(dw, C, Di, fs, Nd, Mdp, pt)
            End If

            If re = 0 Then
                lblResm(3 * n).ForeColor = Color.Red
                If kei = 0 Then
                    lblResm(3 * n).Text = "> 2.0"
                Else
                    lblResm(3 * n).Text = "> 4.0"
                End If
            Else
                If kei = 0 Then
                    at = pt * d * dw
                Else
                    at = pt * 3.1415927! * dw * dw / 4
                End If
                Dim ii As Integer
                ' The bar count is the area divided by one bar's area, floored and plus one. For
                ' example, at=10.0 and bar_at=3.87 give Int(2.58)+1=3. It is capped at 999 for the
                ' label.
                ii = Int(at / bar_at(bar_use)) + 1
                If ii > 999 Then ii = 999
                lblResm(3 * n).Text = Format(100 * pt, "##0.00")
                lblResm(3 * n + 1).Text = Format(100 * at, "####0")
                lblResm(3 * n + 2).Text = Format(ii, "###") + ps
            End If
        Next
        '参考値(主筋比0.8%)
        pt = 0.008
        If kei = 0 Then
            at = pt * d * dw
        Else
            at = pt * 3.1415927! * dw * dw / 4
        End If
        Dim ii2 As Integer
        ii2 = Int(at / bar_at(bar_use)) + 1
        If ii2 > 999 Then ii2 = 999
        lblResm(6).Text = Format(100 * pt, "##0.00")
        lblResm(7).Text = Format(100 * at, "####0")
        lblResm(8).Text = Format(ii2, "###") + ps

    End Sub

    '----------------------------------------------------
    '許容せん断力の表示
    '----------------------------------------------------
    Private Sub show_q()
        Dim n As Integer
        Dim at, sp, pw, Ql As Single
        Dim ps As String
        Dim d, dw, C As Single
        Dim kei As Integer
        Dim fc_fs(1) As Single
        Dim Hoopn, Hoopd As Single

        'データの設定
        kei = ud(section)
        d = svf2(section, 0)
        dw = svf2(section, 1)
        C = svf2(section, 2)
        ' A circular section is turned into a square of equal area, so both sides become
        ' sqrt(π·D²/4).
        If kei <> 0 Then
            d = Math.Sqrt(3.1415927! * dw * dw / 4)
            dw = d
        End If

        'フープの許容応力度
        Call con_fs(fc_fs)
        ' An index above IMAX is the extra high-strength combo item, which takes its hoop stress
        ' and bar area from hi_bar_data. Its stress value is multiplied by 10 when SI conversion
        ' is on.
        If bar_use_s > IMAX Then
            If unit_si = 0 Or unit_conv = 0 Then
                Hoopd = hi_bar_data(3)
            Else
                Hoopd = hi_bar_data(3) * 10
            End If
        Else
            If unit_si = 0 Or unit_conv = 0 Then
                Hoopd = 3000
            Else
                Hoopd = bar_si(8)
            End If
        End If

        For n = 0 To 3
            lblResq(n).Text = ""
            lblResq(n).ForeColor = Color.Black
        Next

        lblQd.Text = float_to_int_to_str(t_to_kn(svf2(section, 9)))

        If bar_use_s > IMAX Then
            at = hi_bar_data(1)
            ps = ""
        Else
            at = bar_at(bar_use_s)
            ps = "-" + bar_d_c(bar_use_s)
        End If

        'HOOP間隔(cm)
        sp = pitch / 10
        Hoopn = 2
        ' Hoop leg counts 2 to 5 are tried. The shear reinforcement ratio is legs times bar area
        ' over d times spacing. For example, 2*0.71/(60*10)=0.00237, which passes the minimum.
        For n = 0 To 3
            lblHp(n).Text = CStr(n + 2) & ps

            'せん断補強筋比
            pw = Hoopn * at / (d * sp)
            ' Allowable shear is computed only at roughly 0.2% or more. Below that a dash is
            ' shown, and red marks a design shear above the allowable.
            If pw > 0.00199 Then
                Call col_rqa(d, dw, C, fc_fs(1), Hoopd, pw, 1, svi1(13 + section), Ql)
                If svf2(section, 9) > Ql Then
                    lblResq(n).ForeColor = Color.Red
                End If
                lblResq(n).Text = float_to_int_to_str(t_to_kn(Ql))
            Else
                lblResq(n).Text = "-   "
            End If
            Hoopn = Hoopn + 1
        Next

    End Sub

    Private Sub femCol2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' The designer labels are placed in arrays so show_m and show_q can fill them by index.
        lblResm(0) = lblResm0
        lblResm(1) = lblResm1
        lblResm(2) = lblResm2
        lblResm(3) = lblResm3
        lblResm(4) = lblResm4
        lblResm(5) = lblResm5
        lblResm(6) = lblResm6
        lblResm(7) = lblResm7
        lblResm(8) = lblResm8
        lblResq(0) = lblResq0
        lblResq(1) = lblResq1
        lblResq(2) = lblResq2
        lblResq(3) = lblResq3
        lblHp(0) = lblHp0
        lblHp(1) = lblHp1
        lblHp(2) = lblHp2
        lblHp(3) = lblHp3
        lblNd(0) = lblNd0
        lblNd(1) = lblNd1

        For i = 0 To 8
            lblResm(i).Text = ""
        Next
        For i = 0 To 3
            lblResq(i).Text = ""
        Next
        For i = 0 To 3
            lblHp(i).Text = ""
        Next
        For i = 0 To 1
            lblNd(i).Text = ""
        Next

        ' kei_mat comes from svi1 slots 0 to IMAX and the section shapes from slots 11 and 12.
        For i = 0 To IMAX
            kei_mat(i) = svi1(i)
        Next
        For i = 0 To 1
            ud(i) = svi1(11 + i)
        Next

        For i = 0 To IMAX
            cboBar1.Items.Add(bar_d_c(i))
            cboBar2.Items.Add(bar_d_c(i))
        Next
        ' The high-strength item is added after the IMAX+1 bar sizes, so its index is IMAX+1, the
        ' case show_q tests with bar_use_s > IMAX.
        If hi_bar = 1 Then
            cboBar2.Items.Add("高強度")
        End If
        cboBar1.SelectedIndex = bar_use
        cboBar2.SelectedIndex = bar_use_s

        pitch = 100
        section = 0
        ' A missing first section moves the default to section 1. The form always opens under
        ' short-term load.
        If ud(0) < 0 Then
            radSection0.Enabled = False
            section = 1
        End If
        If ud(1) < 0 Then
            radSection1.Enabled = False
        End If
        If section = 0 Then
            radSection0.Checked = True
        Else
            radSection1.Checked = True
        End If
        load_case = 1
        radLoad1.Checked = True

        Call show_m()
        Call show_q()

        ' PicScale is set here because only the chart routines read it, and they run on paint
        ' after loading.
        PicScale = 0.765!
        Me.Left = cur_left + 20
        Me.Top = cur_top + 30

    End Sub

    Private Sub picGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picGraph.Paint
        ' Both paint and copy choose the chart by the current section's shape flag.
        If ud(section) = 0 Then
            show_graph0(e.Graphics)
        Else
            show_graph1(e.Graphics)
        End If

    End Sub

    Private Sub LinkShow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShow.LinkClicked
        Dim g As System.Drawing.Graphics

        ' Control values are written into the shared state before show_m, show_q and the repaint
        ' read it.
        If radLoad0.Checked Then
            load_case = 0
        Else
            load_case = 1
        End If
        If radSection0.Checked Then
            section = 0
        Else
            section = 1
        End If
        pitch = CInt(txtPitch.Value)
        bar_use = cboBar1.SelectedIndex
        bar_use_s = cboBar2.SelectedIndex

        Call show_m()
        Call show_q()

        ' The picture is cleared and then Refresh repaints it through the Paint handler with the
        ' new values.
        g = picGraph.CreateGraphics
        g.Clear(Color.White)
        g.Dispose()
        picGraph.Refresh()
    End Sub

    Private Sub LinkCopy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCopy.LinkClicked
        ' The chart is drawn off screen onto a white bitmap with the same routine. It is then put
        ' on the clipboard with copy set, so it stays after the application exits.
        Dim b As New System.Drawing.Bitmap(picGraph.Width, picGraph.Height)
        Dim g As System.Drawing.Graphics
        Dim bc As System.Windows.Forms.DataObject
        g = System.Drawing.Graphics.FromImage(b)
        g.Clear(Color.White)

        If ud(section) = 0 Then
            Call show_graph0(g)
        Else
            Call show_graph1(g)
        End If
        g.Dispose()

        bc = New System.Windows.Forms.DataObject()
        bc.SetData(b)
        System.Windows.Forms.Clipboard.SetDataObject(bc, True)

    End Sub
End Class
