' Two routines draw a scaled cross-section sketch onto a Graphics surface: yoh_draw_shape_a builds
' an eight-point outline and yoh_draw_shape_b a four-point one. Each copies datf0 into a local
' array, scales some entries by 0.1 and stops with a two-line message when key sizes are near
' zero. It then picks one scale divisor wid so the governing height or width fits a fixed drawing
' box, and computes the corner points into xy. From those points it draws load arrows, dimension
' lines with labels, an optional eccentricity mark, a slope sign, the base line and the outline.
' When res1 holds suitable values, it also draws a hatched pressure diagram below the sketch.
Option Strict Off
Option Explicit On
Partial Public Module Yoh

    ''' <summary>
    ''' Callers must pass datf0 with indices up to 30, opt up to 16 and res1 up to 22, or the reads
    ''' below throw IndexOutOfRangeException.
    ''' </summary>
    Public Sub yoh_draw_shape_a(ByRef g As System.Drawing.Graphics, ByVal datf0() As Single, ByVal opt() As Integer, ByVal res1() As Single, ByVal load_flg As Integer)

        Dim fontsize As Short = 9
        ' The font is created only to read its height, which is then disposed; fh is that height
        ' divided by PicScale, and w0 (half of fh) serves as the character-width step for placing
        ' labels.
        Dim Font As New System.Drawing.Font("MS UI Gothic", fontsize)
        Dim qq, w0, lm, hgt, wid, fh, xp, yp, r0, y0, ymax, n6, xx3, xx4, yy3 As Single
        Dim xy(7, 1) As Single
        Dim datf(30) As Single
        Dim ch As String
        Dim i As Integer

        fh = Font.Height / PicScale
        Font.Dispose()
        w0 = fh / 2.0#

        ' A ByVal array still shares its elements with the caller, so the values are copied first
        ' and the 0.1 scaling below touches only the local datf.
        For i = 0 To 30
            datf(i) = datf0(i)
        Next i
        ' Entries 4–13, 15 and 22 are divided by 10, and each dimension label multiplies by 10
        ' again, so for example datf0(8)=1200 becomes datf(8)=120 and is printed as 1200.
        For i = 4 To 13
            datf(i) = 0.1 * datf(i)
        Next i
        datf(15) = 0.1 * datf(15)
        datf(22) = 0.1 * datf(22)

        ' Near-zero height, width sums or side heights would make wid zero or collapse the
        ' outline, so drawing stops after the message.
        If (datf(4) < 0.001) Or (datf(6) + datf(7) < 0.001) Or (datf(8) + datf(9) < 0.001) Or (datf(10) + datf(11) < 0.001) Then
            Nprint(g, 10, 10, "データの内容に誤りが", 0)
            Nprint(g, 10, 12 + fh, "あるため描画できません", 0)
            Exit Sub
        End If

        ' (xp, y0) is the bottom-left corner; screen y grows downward, so every height is
        ' subtracted from y0.
        xp = 90 : y0 = 230
        ' Height is fitted into 150 units or the full width into 100, whichever governs: height
        ' 300 and width 120 give 300 > 180, so wid=2; with width 250, 300 < 375, so wid=2.5 and
        ' the width spans 100 units.
        If datf(4) + datf(5) > 1.5 * (datf(6) + datf(7) + datf(8)) Then
            wid = (datf(4) + datf(5)) / 150
        Else
            wid = (datf(6) + datf(7) + datf(8)) / 100
        End If
        ' Points 0 and 1 span the full width datf(6)+datf(7)+datf(8); 2 and 5 sit at height
        ' datf(11) on the two edges; 3 and 4 at height datf(10) bound the middle width datf(8); 6
        ' and 7 form the top of width datf(9), with 7 set datf(15) left of point 4.
        xy(0, 0) = xp : xy(0, 1) = y0
        xy(1, 0) = xp + (datf(6) + datf(7) + datf(8)) / wid : xy(1, 1) = y0
        xy(2, 0) = xp : xy(2, 1) = y0 - datf(11) / wid
        xy(3, 0) = xp + datf(6) / wid : xy(3, 1) = y0 - datf(10) / wid
        xy(4, 0) = xy(3, 0) + datf(8) / wid : xy(4, 1) = xy(3, 1)
        xy(5, 0) = xy(1, 0) : xy(5, 1) = xy(2, 1)
        xy(7, 0) = xy(4, 0) - datf(15) / wid : xy(7, 1) = y0 - (datf(4) + datf(5)) / wid
        xy(6, 0) = xy(7, 0) - datf(9) / wid : xy(6, 1) = xy(7, 1)

        '固定荷重
        lm = (xy(3, 0) + xy(4, 0)) / 2
        n6 = (xy(3, 1) + xy(4, 1)) / 2
        ' Each downward load arrow is a label, a 15-unit shaft ending at (lm, n6) and two 4-unit
        ' head strokes meeting at that tip.
        Nprint(g, lm + w0 / 2, n6 - fh, "w1", 0)
        Nline(g, lm, n6, lm, n6 - 15, 12, 0, 1)
        Nline(g, lm, n6, lm - 4, n6 - 4, 12, 0, 1)
        Nline(g, lm + 4, n6 - 4, lm, n6, 12, 0, 1)
        lm = (xy(0, 0) + xy(1, 0)) / 2
        n6 = (xy(0, 1) + xy(1, 1)) / 2
        Nprint(g, lm + w0 / 2, n6 - fh, "w2", 0)
        Nline(g, lm, n6, lm, n6 - 15, 12, 0, 1)
        Nline(g, lm, n6, lm - 4, n6 - 4, 12, 0, 1)
        Nline(g, lm + 4, n6 - 4, lm, n6, 12, 0, 1)
        ' The w3 arrow exists only when the right part datf(7) is present, and w4 below only when
        ' opt(13) > 0 and the left part datf(6) is present.
        If datf(7) > 0.001 Then
            lm = (xy(4, 0) + xy(5, 0)) / 2
            n6 = (xy(4, 1) + xy(5, 1)) / 2
            Nprint(g, lm + w0 / 2, n6 - fh, "w3", 0)
            Nline(g, lm, n6, lm, n6 - 15, 12, 0, 1)
            Nline(g, lm, n6, lm - 4, n6 - 4, 12, 0, 1)
            Nline(g, lm + 4, n6 - 4, lm, n6, 12, 0, 1)
        End If
        If (opt(13) > 0) And (datf(6) > 0.001) Then
            lm = (xy(2, 0) + xy(3, 0)) / 2
            n6 = (xy(2, 1) + xy(3, 1)) / 2
            Nprint(g, lm - w0, n6 - fh, "w4", 0)
            Nline(g, lm, n6, lm, n6 - 15, 12, 0, 1)
            Nline(g, lm, n6, lm - 4, n6 - 4, 12, 0, 1)
            Nline(g, lm + 4, n6 - 4, lm, n6, 12, 0, 1)
        End If

        '水平・垂直荷重
        lm = xy(5, 0) + 2 : n6 = xy(0, 1) - (xy(0, 1) - xy(7, 1)) / 3
        Nprint(g, lm + 1.5 * w0, n6, "PH", 0)
        Nline(g, lm, n6, lm + 15, n6, 12, 0, 1)
        Nline(g, lm + 4, n6 - 4, lm, n6, 12, 0, 1)
        Nline(g, lm, n6, lm + 4, n6 + 4, 12, 0, 1)
        Nprint(g, lm + w0 / 2, n6 - 1.5 * fh, "PV", 0)
        Nline(g, lm, n6 - 20, lm, n6 - 5, 12, 0, 1)
        Nline(g, lm + 4, n6 - 5 - 4, lm, n6 - 5, 12, 0, 1)
        Nline(g, lm - 4, n6 - 5 - 4, lm, n6 - 5, 12, 0, 1)

        ' With wid=2, res1(21)=0.5 puts the PE arrow 100×0.5/2 = 25 units above the base; it goes
        ' right of point 4 when a right part exists, otherwise 20 units left of point 3.
        If (load_flg = 1) And (res1(21) > 0.001) Then '終局
            If (datf(7) > 0.001) Then
                lm = xy(4, 0) + 5
            Else
                lm = xy(3, 0) - 15 - 5
            End If
            n6 = xy(0, 1) - 100.0# * res1(21) / wid
            Nprint(g, lm + 5, n6 - fh, "PE", 0)
            Nline(g, lm, n6, lm + 15, n6, 12, 0, 1)
            Nline(g, lm + 4, n6 - 4, lm, n6, 12, 0, 1)
            Nline(g, lm, n6, lm + 4, n6 + 4, 12, 0, 1)
        End If

        '寸法戦
        hgt = 30 : ymax = 40
        If datf(6) > 0.001 Then
            ch = float_to_str(10 * datf(6), 0)
            Nprint(g, (xy(0, 0) + xy(3, 0) - 2 * w0) / 2, xy(0, 1) + ymax + 4, ch, 0)
            Nline(g, xy(0, 0), xy(0, 1) + ymax, xy(3, 0), xy(0, 1) + ymax, 9, 0, 1)
            Nline(g, xy(0, 0), xy(0, 1) + hgt, xy(0, 0), xy(0, 1) + ymax, 9, 0, 1)
            Nline(g, xy(3, 0), xy(0, 1) + hgt, xy(3, 0), xy(0, 1) + ymax, 9, 0, 1)
        End If
        ' The middle width label is placed one text line (fh) lower than the side labels, which
        ' keeps it from overlapping them when the parts are narrow.
        ch = float_to_str(10 * datf(8), 0)
        Nprint(g, (xy(3, 0) + xy(4, 0) - 2 * w0) / 2, xy(0, 1) + ymax + 4 + fh, ch, 0)
        Nline(g, xy(3, 0), xy(0, 1) + ymax, xy(4, 0), xy(0, 1) + ymax, 9, 0, 1)
        Nline(g, xy(3, 0), xy(0, 1) + hgt, xy(3, 0), xy(0, 1) + ymax, 9, 0, 1)
        Nline(g, xy(4, 0), xy(0, 1) + hgt, xy(4, 0), xy(0, 1) + ymax, 9, 0, 1)
        If datf(7) > 0.001 Then
            ch = float_to_str(10 * datf(7), 0)
            Nprint(g, (xy(4, 0) + xy(5, 0) - 2 * w0) / 2, xy(0, 1) + ymax + 4, ch, 0)
            Nline(g, xy(4, 0), xy(0, 1) + ymax, xy(5, 0), xy(0, 1) + ymax, 9, 0, 1)
            Nline(g, xy(5, 0), xy(0, 1) + hgt, xy(5, 0), xy(0, 1) + ymax, 9, 0, 1)
        End If

        '偏心
        If (opt(16) = 1) And (datf(22) > 0.001) And (datf(22) < datf(6) + datf(7) + datf(8)) Then
            xx3 = xp + datf(22) / wid
            yp = 15 : yy3 = 25
            ch = float_to_str(10 * datf(22), 0)
            Nprint(g, xy(0, 0) - 5 * w0, xy(0, 1) + yy3 - fh + 4, ch, 0)
            Nline(g, xy(0, 0), xy(0, 1) + yp, xy(0, 0), xy(0, 1) + yy3, 9, 0, 1)
            Nline(g, xy(0, 0), xy(0, 1) + yy3, xx3, xy(0, 1) + yy3, 9, 0, 1)
            Nline(g, xx3, xy(0, 1) + yp, xx3, xy(0, 1) + yy3, 9, 0, 1)
        End If

        '階高さ
        yp = y0 - datf(5) / wid
        ch = float_to_str(10 * datf(4), 0)
        Nprint(g, xp - 7 * w0, (yp + xy(6, 1)) / 2, ch, 0)
        ch = float_to_str(10 * datf(5), 0)
        Nprint(g, xp - 7 * w0, (yp + xy(0, 1) - fh) / 2, ch, 0)
        Nprint(g, xp - 2 * w0, yp - fh, "GL", 0)
        Nline(g, xp - 34, xy(0, 1), xp - 5, xy(0, 1), 9, 0, 1)
        Nline(g, xp - 34, xy(6, 1), xp - 5, xy(6, 1), 9, 0, 1)
        Nline(g, xp - 34, xy(0, 1), xp - 34, xy(6, 1), 9, 0, 1)
        Nline(g, xp - 34, yp, xp - 5, yp, 9, 0, 1)

        '基礎根入れ深さ
        ch = float_to_str(10 * datf(9), 0)
        Nprint(g, xy(6, 0) - 2 * w0, xy(6, 1) - 16 - fh, ch, 0)
        Nline(g, xy(6, 0), xy(6, 1) - 8, xy(6, 0), xy(6, 1) - 16, 9, 0, 1)
        Nline(g, xy(7, 0), xy(7, 1) - 8, xy(7, 0), xy(7, 1) - 16, 9, 0, 1)
        Nline(g, xy(6, 0), xy(6, 1) - 16, xy(7, 0), xy(6, 1) - 16, 9, 0, 1)

        '立ち上がり部
        If datf(15) > 0.001 Then
            ch = float_to_str(10 * datf(15), 0)
            Nprint(g, xy(4, 0), xy(7, 1) - 16 - fh, ch, 0)
            Nline(g, xy(4, 0), xy(7, 1) - 8, xy(4, 0), xy(7, 1) - 16, 9, 0, 1)
            Nline(g, xy(7, 0), xy(7, 1) - 16, xy(4, 0), xy(7, 1) - 16, 9, 0, 1)
        End If

        '埋込み深さ
        ch = float_to_str(10 * datf(10), 0)
        Nprint(g, xy(1, 0) + 24, (xy(4, 1) + xy(1, 1)) / 2 - fh / 2, ch, 0)
        Nline(g, xy(1, 0) + 8, xy(1, 1), xy(1, 0) + 24, xy(1, 1), 9, 0, 1)
        Nline(g, xy(5, 0) + 8, xy(4, 1), xy(5, 0) + 24, xy(4, 1), 9, 0, 1)
        Nline(g, xy(1, 0) + 24, xy(4, 1), xy(1, 0) + 24, xy(1, 1), 9, 0, 1)

        If datf(10) - datf(11) > 0.001 Then
            ch = float_to_str(10 * datf(11), 0)
            Nprint(g, xy(1, 0), xy(1, 1) + 4, ch, 0)
            Nline(g, xy(5, 0) + 8, xy(5, 1), xy(5, 0) + 16, xy(5, 1), 9, 0, 1)
            Nline(g, xy(5, 0) + 16, xy(5, 1), xy(5, 0) + 16, xy(1, 1), 9, 0, 1)
        End If

        ' From point 7 a flat 50-unit line is drawn when datf(16) is zero. Otherwise datf(16) is
        ' read as degrees and raised to r0 = 50·tan: 30° gives r0 ≈ 28.9, with an upward arrow at
        ' 25 units reaching half that rise.
        lm = xy(7, 0) : n6 = xy(7, 1)
        If datf(16) < 0.001 Then
            Nline(g, lm, n6, lm + 50, n6, 4, 0, 1)
        Else
            r0 = 50 * Math.Tan(PI * datf(16) / 180.0#)
            Call num_out_22(datf(16), ch)
            Nprint(g, lm + 2 * w0, n6 + 4, ch, 0)
            Nline(g, lm + 50, n6 - r0, lm, n6, 4, 0, 1)
            Nline(g, lm, n6, lm + 50, n6, 9, 0, 1)
            lm = lm + 25 : r0 = n6 - r0 / 2
            Nline(g, lm, r0, lm, n6, 9, 0, 1)
            Nline(g, lm, r0, lm - 4, r0 + 4, 9, 0, 1)
            Nline(g, lm, r0, lm + 4, r0 + 4, 9, 0, 1)
        End If

        '基礎のフリーハンド
        If (opt(16) = 0) Or (datf(22) < 0.001) Or _
            (datf(22) > datf(6) + datf(7) + datf(8)) Then
            Nline(g, xy(0, 0), xy(0, 1), xy(1, 0), xy(1, 1), 0, 0, 1)
        Else
            lm = xp + datf(22) / wid
            r0 = lm + 30.0# / wid
            n6 = y0 + (xy(1, 0) - xy(0, 0)) / 10.0#
            qq = n6
            If r0 >= xy(1, 0) Then r0 = xy(1, 0)
            Nline(g, xy(0, 0), xy(0, 1), lm, y0, 0, 0, 1)
            Nline(g, lm, y0, lm, n6, 0, 0, 1)
            Nline(g, lm, n6, r0, qq, 0, 0, 1)
            Nline(g, r0, qq, r0, y0, 0, 0, 1)
            Nline(g, r0, y0, xy(1, 0), xy(1, 1), 0, 0, 1)
        End If

        '躯体
        Nline(g, xy(0, 0), xy(0, 1), xy(2, 0), xy(2, 1), 0, 0, 1)
        Nline(g, xy(1, 0), xy(1, 1), xy(5, 0), xy(5, 1), 0, 0, 1)
        If (xy(3, 0) - xy(2, 0)) > (xy(2, 1) - xy(3, 1)) Then
            Nline(g, xy(3, 0), xy(3, 1), xy(2, 0), xy(2, 1), 0, 0, 1)
        Else
            Nline(g, xy(2, 0), xy(2, 1), xy(3, 0), xy(3, 1), 0, 0, 1)
        End If
        Nline(g, xy(4, 0), xy(4, 1), xy(5, 0), xy(5, 1), 0, 0, 1)
        Nline(g, xy(3, 0), xy(3, 1), xy(6, 0), xy(6, 1), 0, 0, 1)
        Nline(g, xy(4, 0), xy(4, 1), xy(7, 0), xy(7, 1), 0, 0, 1)
        Nline(g, xy(6, 0), xy(6, 1), xy(7, 0), xy(7, 1), 0, 0, 1)

        ' The pressure diagram is drawn 60+2·fh below the base, only when res1(12) and the end
        ' values res1(14)+res1(15) are positive and res1(10) > 1; hgt starts at 0 for the
        ' right-only case.
        y0 = 60 + 2 * fh
        hgt = 0
        If (res1(12) > 0.001) And (res1(14) + res1(15) > 0.001) And (res1(10) > 1) Then
            Nline(g, xy(0, 0), xy(0, 1) + y0, xy(1, 0), xy(1, 1) + y0, 3, 0, 1)
            ' With only a right value, a triangle 20 units deep sits at the right edge and runs
            ' left over 3·xx4/wid; qq is negative, so the hatching grows toward the right edge.
            If (res1(14) < 0.001) And (res1(15) > 0.001) Then
                ymax = 20
                Nline(g, xy(1, 0), xy(1, 1) + y0, xy(1, 0), xy(1, 1) + y0 + ymax, 3, 0, 1)
                xx4 = datf(6) + datf(7) + datf(8) - 100.0# * res1(12)
                r0 = 3.0# * xx4 / wid : qq = -20.0# / (3.0# * xx4 / wid)
                Nline(g, xy(1, 0) - r0, xy(1, 1) + y0, xy(1, 0), xy(1, 1) + y0 + 20, 3, 0, 1)
            ElseIf res1(15) > 0.001 Then
                If res1(14) > res1(15) Then
                    hgt = 20 : ymax = 20.0# * res1(15) / res1(14)
                Else
                    ymax = 20 : hgt = 20.0# * res1(14) / res1(15)
                End If
                Nline(g, xy(0, 0), xy(0, 1) + y0, xy(0, 0), xy(0, 1) + y0 + hgt, 3, 0, 1)
                Nline(g, xy(1, 0), xy(1, 1) + y0, xy(1, 0), xy(1, 1) + y0 + ymax, 3, 0, 1)
                If hgt > ymax Then
                    Nline(g, xy(1, 0), xy(1, 1) + y0 + ymax, xy(0, 0), xy(0, 1) + y0 + hgt, 3, 0, 1)
                Else
                    Nline(g, xy(0, 0), xy(0, 1) + y0 + hgt, xy(1, 0), xy(1, 1) + y0 + ymax, 3, 0, 1)
                End If
                qq = (hgt - ymax) / (xy(1, 0) - xy(0, 0))
            Else
                Nline(g, xy(0, 0), xy(0, 1) + y0, xy(0, 0), xy(0, 1) + y0 + 20, 3, 0, 1)
                r0 = 300.0# * res1(12) / wid : hgt = 20
                Nline(g, xy(0, 0) + r0, xy(0, 1) + y0, xy(0, 0), xy(0, 1) + y0 + 20, 3, 0, 1)
                qq = 20.0# / (300.0# * res1(12) / wid)
            End If
            lm = xy(0, 0) : r0 = hgt
            If (res1(14) < 0.001) And (res1(15) > 0.001) Then lm = xy(1, 0) - 3.0# * xx4 / wid
            ' Hatches every 5 px from the left edge, or from the triangle's start when only the right
            ' edge is loaded, changing depth by 5 × qq each step. It stops past the right edge or
            ' once the depth drops below zero, which ends the hatching at a triangle's tip.
            Do
                lm = lm + 5 : r0 = r0 - 5.0# * qq
                If (lm > xy(1, 0)) Or (r0 < 0) Then Exit Do
                Nline(g, lm, xy(0, 1) + y0, lm, xy(0, 1) + y0 + r0, 3, 0, 1)
            Loop
            ' The end values pass through t_to_kn and num_out_50 before printing; the left label
            ' is shifted five half-heights left of the edge, and the right label is trimmed.
            Call num_out_50(t_to_kn(res1(14)), ch)
            Nprint(g, xy(0, 0) - 5 * w0, xy(0, 1) + y0, ch, 0)
            Call num_out_50(t_to_kn(res1(15)), ch)
            Nprint(g, xy(1, 0) + w0, xy(1, 1) + y0, Trim(ch), 0)
        End If
    End Sub

    ''' <summary>
    ''' yoh_draw_shape_b draws a single part of width datf(8), so its guard checks only datf(4) and
    ''' datf(8)+datf(9), and xy holds just the base corners (0, 1) and the top corners (2, 3).
    ''' </summary>
    Public Sub yoh_draw_shape_b(ByRef g As System.Drawing.Graphics, ByVal datf0() As Single, ByVal opt() As Integer, ByVal res1() As Single, ByVal load_flg As Integer)

        Dim fontsize As Short = 9
        Dim Font As New System.Drawing.Font("MS UI Gothic", fontsize)
        Dim qq, w0, lm, hgt, wid, fh, xp, yp, r0, y0, ymax, n6, xx3, xx4, yy3 As Single
        Dim xy(4, 1) As Single
        Dim datf(30) As Single
        Dim ch As String
        Dim i As Integer

        fh = Font.Height / PicScale
        Font.Dispose()
        w0 = fh / 2.0#

        For i = 0 To 30
            datf(i) = datf0(i)
        Next i
        For i = 4 To 13
            datf(i) = 0.1 * datf(i)
        Next i
        datf(15) = 0.1 * datf(15)
        datf(22) = 0.1 * datf(22)

        If (datf(4) < 0.001) Or (datf(8) + datf(9) < 0.001) Then
            Nprint(g, 10, 10, "データの内容に誤りが", 0)
            Nprint(g, 10, 12 + fh, "あるため描画できません", 0)
            Exit Sub
        End If

        ' With a height sum of 300 and datf(8)=120, 300 > 180, so wid=2; with datf(8)=250, wid=2.5
        ' and the base spans 100 units.
        xp = 90 : y0 = 230
        If datf(4) + datf(5) > 1.5 * datf(8) Then
            wid = (datf(4) + datf(5)) / 150
        Else
            wid = datf(8) / 100
        End If
        xy(0, 0) = xp : xy(0, 1) = y0
        xy(1, 0) = xp + datf(8) / wid : xy(1, 1) = y0
        ' Point 3 sits datf(15) left of the right base corner at total height datf(4)+datf(5), and
        ' point 2 lies datf(9) further left, so the top edge is datf(9) wide.
        xy(3, 0) = xy(1, 0) - datf(15) / wid : xy(3, 1) = y0 - (datf(4) + datf(5)) / wid
        xy(2, 0) = xy(3, 0) - datf(9) / wid : xy(2, 1) = xy(3, 1)

        '固定荷重
        If res1(22) > 0.001 Then
            lm = xp + 100.0# * res1(22) / wid
        Else
            lm = (xp + xy(1, 0)) / 2
        End If
        n6 = y0
        Nprint(g, lm + 10, n6 - fh, "w1", 0)
        Nline(g, lm, n6, lm, n6 - 15, 12, 0, 1)
        Nline(g, lm, n6, lm - 4, n6 - 4, 12, 0, 1)
        Nline(g, lm + 4, n6 - 4, lm, n6, 12, 0, 1)

        '水平・垂直荷重
        lm = xy(1, 0) + 2 : n6 = xy(0, 1) - (xy(0, 1) - xy(3, 1)) / 3
        Nprint(g, lm + 1.5 * w0, n6, "PH", 0)
        Nline(g, lm, n6, lm + 15, n6, 12, 0, 1)
        Nline(g, lm + 4, n6 - 4, lm, n6, 12, 0, 1)
        Nline(g, lm, n6, lm + 4, n6 + 4, 12, 0, 1)
        Nprint(g, lm + w0 / 2, n6 - 1.5 * fh, "PV", 0)
        Nline(g, lm, n6 - 20, lm, n6 - 5, 12, 0, 1)
        Nline(g, lm + 4, n6 - 5 - 4, lm, n6 - 5, 12, 0, 1)
        Nline(g, lm - 4, n6 - 5 - 4, lm, n6 - 5, 12, 0, 1)

        ' Here the PE arrow always starts from the middle of the base, at the height given by
        ' res1(21).
        If (load_flg = 1) And (res1(21) > 0.001) Then '終局
            lm = (xy(0, 0) + xy(1, 0)) / 2
            n6 = xy(0, 1) - 100.0# * res1(21) / wid
            Nprint(g, lm + 5, n6 - fh, "PE", 0)
            Nline(g, lm, n6, lm + 15, n6, 12, 0, 1)
            Nline(g, lm + 4, n6 - 4, lm, n6, 12, 0, 1)
            Nline(g, lm, n6, lm + 4, n6 + 4, 12, 0, 1)
        End If

        '寸法戦
        hgt = 30 : ymax = 40
        ch = float_to_str(10 * datf(8), 0)
        ' This single width label is shifted 4·w0 left of centre, which is twice the shift used in
        ' yoh_draw_shape_a.
        Nprint(g, (xy(0, 0) + xy(1, 0) - 4 * w0) / 2, xy(0, 1) + ymax + 4, ch, 0)
        Nline(g, xy(0, 0), xy(0, 1) + ymax, xy(1, 0), xy(0, 1) + ymax, 9, 0, 1)
        Nline(g, xy(0, 0), xy(0, 1) + hgt, xy(0, 0), xy(0, 1) + ymax, 9, 0, 1)
        Nline(g, xy(1, 0), xy(0, 1) + hgt, xy(1, 0), xy(0, 1) + ymax, 9, 0, 1)

        '偏心
        If (opt(16) = 1) And (datf(22) > 0.001) And (datf(22) < datf(8)) Then
            xx3 = xp + datf(22) / wid
            yp = 15 : yy3 = 25
            ch = float_to_str(10 * datf(22), 0)
            Nprint(g, xy(0, 0) - 5 * w0, xy(0, 1) + yy3 - fh + 4, ch, 0)
            Nline(g, xy(0, 0), xy(0, 1) + yp, xy(0, 0), xy(0, 1) + yy3, 9, 0, 1)
            Nline(g, xy(0, 0), xy(0, 1) + yy3, xx3, xy(0, 1) + yy3, 9, 0, 1)
            Nline(g, xx3, xy(0, 1) + yp, xx3, xy(0, 1) + yy3, 9, 0, 1)
        End If

        '階高さ
        Nline(g, xp - 34, xy(0, 1), xp - 5, xy(0, 1), 9, 0, 1)
        Nline(g, xp - 34, xy(2, 1), xp - 5, xy(2, 1), 9, 0, 1)
        Nline(g, xp - 34, xy(0, 1), xp - 34, xy(2, 1), 9, 0, 1)
        yp = xy(0, 1) - datf(5) / wid
        Nline(g, xp - 34, yp, xp - 5, yp, 9, 0, 1)
        ch = float_to_str(10 * datf(4), 0)
        Nprint(g, xp - 7 * w0, (yp + xy(2, 1)) / 2, ch, 0)
        ch = float_to_str(10 * datf(5), 0)
        Nprint(g, xp - 7 * w0, (yp + xy(0, 1) - fh) / 2, ch, 0)
        Nprint(g, xp - 2 * w0, yp - fh, "GL", 0)

        '基礎根入れ深さ
        ch = float_to_str(10 * datf(9), 0)
        Nprint(g, xy(2, 0) - 2 * w0, xy(2, 1) - 16 - fh, ch, 0)
        Nline(g, xy(2, 0), xy(2, 1) - 8, xy(2, 0), xy(2, 1) - 16, 9, 0, 1)
        Nline(g, xy(3, 0), xy(3, 1) - 8, xy(3, 0), xy(3, 1) - 16, 9, 0, 1)
        Nline(g, xy(2, 0), xy(2, 1) - 16, xy(3, 0), xy(2, 1) - 16, 9, 0, 1)

        '立ち上がり部
        If datf(15) > 0.001 Then
            ch = float_to_str(10 * datf(15), 0)
            Nprint(g, xy(3, 0), xy(3, 1) - 16 - fh, ch, 0)
            ' The datf(15) dimension spans from point 3 to the right base corner's x, because the
            ' offset is measured from that edge here.
            Nline(g, xy(1, 0), xy(3, 1) - 8, xy(1, 0), xy(3, 1) - 16, 9, 0, 1)
            Nline(g, xy(3, 0), xy(3, 1) - 16, xy(1, 0), xy(3, 1) - 16, 9, 0, 1)
        End If

        lm = xy(3, 0) : n6 = xy(3, 1)
        If datf(16) < 0.001 Then
            Nline(g, lm, n6, lm + 50, n6, 4, 0, 1)
        Else
            r0 = 50 * Math.Tan(PI * datf(16) / 180.0#)
            Call num_out_22(datf(16), ch)
            Nprint(g, lm + 2 * w0, n6 + 4, ch, 0)
            Nline(g, lm + 50, n6 - r0, lm, n6, 4, 0, 1)
            Nline(g, lm, n6, lm + 50, n6, 9, 0, 1)
            lm = lm + 25 : r0 = n6 - r0 / 2
            Nline(g, lm, r0, lm, n6, 9, 0, 1)
            Nline(g, lm, r0, lm - 4, r0 + 4, 9, 0, 1)
            Nline(g, lm, r0, lm + 4, r0 + 4, 9, 0, 1)
        End If

        '基礎のフリーハンド
        If (opt(16) = 0) Or (datf(22) < 0.001) Or _
            (datf(22) > datf(8)) Then
            Nline(g, xy(0, 0), xy(0, 1), xy(1, 0), xy(1, 1), 0, 0, 1)
        Else
            lm = xp + datf(22) / wid
            r0 = lm + 30.0# / wid
            n6 = y0 + (xy(1, 0) - xy(0, 0)) / 10.0#
            qq = n6
            If r0 >= xy(1, 0) Then r0 = xy(1, 0)
            Nline(g, xy(0, 0), xy(0, 1), lm, y0, 0, 0, 1)
            Nline(g, lm, y0, lm, n6, 0, 0, 1)
            Nline(g, lm, n6, r0, qq, 0, 0, 1)
            Nline(g, r0, qq, r0, y0, 0, 0, 1)
            Nline(g, r0, y0, xy(1, 0), xy(1, 1), 0, 0, 1)
        End If

        '躯体
        Nline(g, xy(0, 0), xy(0, 1), xy(2, 0), xy(2, 1), 0, 0, 1)
        Nline(g, xy(1, 0), xy(1, 1), xy(3, 0), xy(3, 1), 0, 0, 1)
        Nline(g, xy(2, 0), xy(2, 1), xy(3, 0), xy(3, 1), 0, 0, 1)

        y0 = 60 + 2 * fh
        hgt = 0
        ' The same three pressure-diagram cases as in yoh_draw_shape_a apply, and hatching again
        ' stops once its depth goes negative or it passes the right edge.
        If (res1(12) > 0.001) And (res1(14) + res1(15) > 0.001) And (res1(10) > 1) Then
            Nline(g, xy(0, 0), xy(0, 1) + y0, xy(1, 0), xy(1, 1) + y0, 3, 0, 1)
            If (res1(14) < 0.001) And (res1(15) > 0.001) Then
                ymax = 20
                Nline(g, xy(1, 0), xy(1, 1) + y0, xy(1, 0), xy(1, 1) + y0 + ymax, 3, 0, 1)
                xx4 = datf(6) + datf(7) + datf(8) - 100.0# * res1(12)
                r0 = 3.0# * xx4 / wid : qq = -20.0# / (3.0# * xx4 / wid)
                Nline(g, xy(1, 0) - r0, xy(1, 1) + y0, xy(1, 0), xy(1, 1) + y0 + 20, 3, 0, 1)
            ElseIf res1(15) > 0.001 Then
                If res1(14) > res1(15) Then
                    hgt = 20 : ymax = 20.0# * res1(15) / res1(14)
                Else
                    ymax = 20 : hgt = 20.0# * res1(14) / res1(15)
                End If
                Nline(g, xy(0, 0), xy(0, 1) + y0, xy(0, 0), xy(0, 1) + y0 + hgt, 3, 0, 1)
                Nline(g, xy(1, 0), xy(1, 1) + y0, xy(1, 0), xy(1, 1) + y0 + ymax, 3, 0, 1)
                If hgt > ymax Then
                    Nline(g, xy(1, 0), xy(1, 1) + y0 + ymax, xy(0, 0), xy(0, 1) + y0 + hgt, 3, 0, 1)
                Else
                    Nline(g, xy(0, 0), xy(0, 1) + y0 + hgt, xy(1, 0), xy(1, 1) + y0 + ymax, 3, 0, 1)
                End If
                qq = (hgt - ymax) / (xy(1, 0) - xy(0, 0))
            Else
                Nline(g, xy(0, 0), xy(0, 1) + y0, xy(0, 0), xy(0, 1) + y0 + 20, 3, 0, 1)
                r0 = 300.0# * res1(12) / wid : hgt = 20
                Nline(g, xy(0, 0) + r0, xy(0, 1) + y0, xy(0, 0), xy(0, 1) + y0 + 20, 3, 0, 1)
                qq = 20.0# / (300.0# * res1(12) / wid)
            End If
            lm = xy(0, 0) : r0 = hgt
            If (res1(14) < 0.001) And (res1(15) > 0.001) Then lm = xy(1, 0) - 3.0# * xx4 / wid
            Do
                lm = lm + 5 : r0 = r0 - 5.0# * qq
                If (lm > xy(1, 0)) Or (r0 < 0) Then Exit Do
                Nline(g, lm, xy(0, 1) + y0, lm, xy(0, 1) + y0 + r0, 3, 0, 1)
            Loop
            Call num_out_50(t_to_kn(res1(14)), ch)
            Nprint(g, xy(0, 0) - 5 * w0, xy(0, 1) + y0, ch, 0)
            Call num_out_50(t_to_kn(res1(15)), ch)
            Nprint(g, xy(1, 0) + w0, xy(1, 1) + y0, Trim(ch), 0)
        End If
    End Sub

End Module
