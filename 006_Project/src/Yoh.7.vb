' Draws a scaled, dimensioned section of a footing, its 軸体 and its piles onto a Graphics surface,
' and formats numbers as fixed-width strings. yoh_182_b copies the first 31 input values into a
' local array and rescales the length entries. It picks one scale factor, builds four corner
' points, and draws every arrow, dimension and outline from those points with pr_line and
' pr_print0. It reads module-level state for character size (chrx, chry), the font name and size,
' and the unit system (unit_si). yoh_183 is independent and chooses a num_out_* routine from a
' format code.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports C1.C1Pdf
Imports Microsoft.Win32
Partial Public Module Yoh
    ''' <summary>
    ''' datf0 must hold at least 31 entries. opt must reach index 16, and res1 must reach index 22.
    ''' The Font made at the start is disposed before the method returns, so every exit path goes
    ''' through the end of the body.
    ''' </summary>
    Private Sub yoh_182_b(ByVal g As Graphics, ByVal datf0() As Single, ByVal opt() As Integer, ByVal res1() As Single, ByVal load_flg As Integer)
        Dim sc As Single, scx As Single, sca As Single
        'scx=スケ－ル比
        Dim xc As Single, yc As Single
        'xc=横座標値、yc=縦座標値
        Dim c(4, 1) As Single
        Dim dat(30) As Single, fon As Font, j As Integer, st1 As String
        Dim xt As Single, yt As Single, xm As Single
        Dim sc1 As Single, sc2 As Single
        Dim yc1 As Single

        fon = New Font(pr_font_name, pr_font_size2)

        '数値をデータバンクからコピー
        For j = 0 To 30
            dat(j) = datf0(j)
        Next j

        ' Length entries 4–13, 15 and 22 are divided by ten before drawing. Every dimension label
        ' multiplies by ten again, so the printed text shows the value as it was given in datf0.
        For j = 4 To 13
            dat(j) = 0.1 * dat(j)
        Next j
        dat(15) = 0.1 * dat(15)
        dat(22) = 0.1 * dat(22)

        'フーチング下面をy=260としスケ-ル表示
        '地中梁の高さなし
        yc = 260

        'フーチング位置(軸体上面レベルx=90,y=yc)

        xc = 90

        ' Multiplying and then dividing by the same font size leaves sc1 equal to chrx and yc1
        ' equal to chry. These act as the character width and height for placing text.
        sc1 = chrx * pr_font_size2 / pr_font_size2
        yc1 = chry * pr_font_size2 / pr_font_size2
        ' The scale fits the larger extent into the drawing. With dat(4)+dat(5)=300 and
        ' dat(8)=100, 300 > 150, so scx=2 and the height is drawn as 150 units and the width as
        ' 50. With 100 and 100, scx=1 and the width is drawn as 100.
        If dat(4) + dat(5) > 1.5 * dat(8) Then
            scx = (dat(4) + dat(5)) / 150
        Else
            scx = dat(8) / 100
        End If

        c(0, 0) = xc '軸体幅の左上端x座標
        c(0, 1) = yc '軸体幅の左上端y座標

        ' c(0) and c(1) are the two ends of the 軸体 top. c(3) is offset from c(1) horizontally by
        ' the pitch dat(15) and vertically by the total height dat(4)+dat(5). c(2) lies the
        ' footing width dat(9) to the left of c(3), at the same level.
        c(1, 0) = c(0, 0) + dat(8) / scx '軸体幅の右上端x座標
        c(1, 1) = yc                     '軸体幅の右上端y座標
        'フーチング幅を決定
        c(3, 0) = c(1, 0) - dat(15) / scx
        c(3, 1) = yc - (dat(4) + dat(5)) / scx  'フーチングの下端までy座標

        c(2, 0) = c(3, 0) - dat(9) / scx
        c(2, 1) = c(3, 1)                 'フーチングの下端y座標

        ' res1 positions are multiplied by 100 before scaling, whereas dat lengths were multiplied
        ' by 0.1. When res1(22) is effectively zero, the w1 arrow falls back to the middle of the
        ' 軸体 top.
        If res1(22) > 0.001 Then
            xc = c(0, 0) + 100 * res1(22) / scx
        Else
            xc = (c(0, 0) + c(1, 0)) / 2
        End If
        yc = c(0, 1)
        pr_print0(g, fon, xc + 10, yc - 1.5 * yc1, "w1")
        ' Each arrow is a 15-unit shaft plus two 4-unit diagonals meeting at the point (xc, yc),
        ' which is the arrow head.
        pr_line(g, xc, yc, xc, yc - 15, 0, 1)
        pr_line(g, xc, yc, xc - 4, yc - 4, 0, 1)
        pr_line(g, xc + 4, yc - 4, xc, yc, 0, 1)

        xc = c(1, 0) + 2
        ' PH and PV sit just right of c(1), one third of the way from the top level toward the
        ' c(3) level.
        yc = c(0, 1) - (c(0, 1) - c(3, 1)) / 3

        pr_print0(g, fon, xc + 1.5 * sc1, yc, "PH")
        pr_line(g, xc, yc, xc + 15, yc, 0, 1)
        pr_line(g, xc + 4, yc - 4, xc, yc, 0, 1)
        pr_line(g, xc, yc, xc + 4, yc + 4, 0, 1)
        pr_print0(g, fon, xc + sc1 / 2, yc - 2 * yc1, "PV")
        pr_line(g, xc, yc - 20, xc, yc - 5, 0, 1)
        pr_line(g, xc + 4, (yc - 5) - 4, xc, yc - 5, 0, 1)
        pr_line(g, xc - 4, (yc - 5) - 4, xc, yc - 5, 0, 1)

        ' The PE arrow appears only when load_flg is 1 and res1(21) is positive.
        If load_flg = 1 And res1(21) > 0.001 Then

            xc = (c(0, 0) + c(1, 0)) / 2
            yc = c(0, 1) - 100 * res1(21) / scx
            pr_print0(g, fon, xc + 5, yc - 1.5 * yc1, "PE")
            pr_line(g, xc, yc, xc + 15, yc, 0, 1)
            pr_line(g, xc + 4, yc - 4, xc, yc, 0, 1)
            pr_line(g, xc, yc, xc + 4, yc + 4, 0, 1)
        End If

        '軸体幅寸法
        xc = 30
        ' Here xc and yc are reused as offsets from the top edge. They give the start (30) and end
        ' (40) of the extension lines for the width dimension.
        yc = 40
        st1 = float_to_int_to_str(10 * dat(8))

        pr_print0(g, fon, (c(0, 0) + c(1, 0) - Len(st1) * sc1) / 2, c(0, 1) + yc + 4, st1)
        pr_line(g, c(0, 0), c(0, 1) + yc, c(1, 0), c(0, 1) + yc, 0, 0)
        pr_line(g, c(0, 0), c(0, 1) + xc, c(0, 0), c(0, 1) + yc, 0, 0)
        pr_line(g, c(1, 0), c(0, 1) + xc, c(1, 0), c(0, 1) + yc, 0, 0)

        'ＭＡＣ
        If opt(16) = 1 And dat(22) > 0.001 And dat(22) < dat(8) Then

            xm = c(0, 0) + dat(22) / scx
            xt = 15
            yt = 25

            st1 = float_to_int_to_str(10 * dat(22))

            pr_print0(g, fon, (c(0, 0) + xm) / 2 - Len(st1) * sc1 / 2, c(0, 1) + yt - yc1, st1)
            pr_line(g, c(0, 0), c(0, 1) + xt, c(0, 0), c(0, 1) + yt, 0, 0)
            pr_line(g, c(0, 0), c(0, 1) + yt, xm, c(0, 1) + yt, 0, 0)
            pr_line(g, xm, c(0, 1) + xt, xm, c(0, 1) + yt, 0, 0)
        End If

        'フーチング上下端寸法
        pr_line(g, c(0, 0) - 34, c(0, 1), c(0, 0) - 5, c(0, 1), 0, 0)
        pr_line(g, c(0, 0) - 34, c(2, 1), c(0, 0) - 5, c(2, 1), 0, 0)

        pr_line(g, c(0, 0) - 34, c(0, 1), c(0, 0) - 34, c(2, 1), 0, 0)

        ' xt is reused as a y coordinate, the GL level, which sits dat(5) below the top. The
        ' dat(4) label goes between GL and the footing bottom, and the dat(5) label goes between
        ' the top and GL.
        xt = c(0, 1) - dat(5) / scx
        pr_line(g, c(0, 0) - 34, xt, c(0, 0) - 5, xt, 0, 0)

        '文字表示
        st1 = float_to_int_to_str(10 * dat(4))
        pr_print0(g, fon, c(0, 0) - 34 - (Len(st1) + 1) * sc1, (xt + c(2, 1)) / 2, st1)
        st1 = float_to_int_to_str(10 * dat(5))
        pr_print0(g, fon, c(0, 0) - 34 - (Len(st1) + 1) * sc1, (c(0, 1) + xt - yc1) / 2, st1)
        pr_print0(g, fon, c(0, 0) - 2 * sc1, xt - yc1, "GL")

        'フーチング幅
        st1 = float_to_int_to_str(10 * dat(9))
        pr_print0(g, fon, c(2, 0) - Len(st1) * sc1 / 2, (c(2, 1) - 16) - yc1, st1)

        pr_line(g, c(2, 0), (c(2, 1) - 16) + 8, c(2, 0), c(2, 1) - 16, 0, 0)
        pr_line(g, c(3, 0), (c(3, 1) - 16) + 8, c(3, 0), c(3, 1) - 16, 0, 0)
        pr_line(g, c(2, 0), c(2, 1) - 16, c(3, 0), c(2, 1) - 16, 0, 0)

        'ピッチ
        If dat(15) > 0.001 Then
            st1 = float_to_int_to_str(10 * dat(15))
            pr_print0(g, fon, c(3, 0), (c(3, 1) - 16) - yc1, st1)

            pr_line(g, c(1, 0), (c(3, 1) - 16) + 8, c(1, 0), c(3, 1) - 16, 0, 0)
            pr_line(g, c(3, 0), c(3, 1) - 16, c(1, 0), c(3, 1) - 16, 0, 0)
        End If

        '杭傾斜図表示
        xc = c(3, 0)
        yc = c(3, 1)
        If dat(16) < 0.001 Then
            pr_line(g, xc, yc, xc + 50, yc, 0, 1)
        Else
            ' The slope is drawn over 50 units of run. For example, dat(16)=10° gives tan≈0.176,
            ' so yt≈8.8 units of rise. A short arrow at the run's midpoint spans half of that
            ' rise.
            yt = 50 * System.Math.Tan(3.1415927F * dat(16) / 180.0)

            st1 = float_to_str(dat(16), 0) + "ﾟ"
            pr_print0(g, fon, xc + 2 * sc1, yc + 4, st1)

            If dat(27) > 0.001 And opt(12) = 3 Then
                pr_print0(g, fon, xc + 2 * sc1, yc + 4 + 1.2 * yc1, "かさ上げ高 " + float_to_str(dat(27), 0) + "m")
            End If

            pr_line(g, xc + 50, yc - yt, xc, yc, 0, 1)
            pr_line(g, xc, yc, xc + 50, yc, 0, 0)

            xc = xc + 25
            yt = yc - yt / 2
            pr_line(g, xc, yt, xc, yc, 0, 0)
            pr_line(g, xc, yt, xc - 4, yt + 4, 0, 0)
            pr_line(g, xc, yt, xc + 4, yt + 4, 0, 0)
        End If

        '軸体幅＝ＭＡＣ＝０
        If opt(16) = 0 Or dat(22) < 0.001 Or dat(22) > dat(8) Then
            pr_line(g, c(0, 0), c(0, 1), c(1, 0), c(1, 1), 0, 1)
        Else
            xc = c(0, 0) + dat(22) / scx
            xm = xc + 30 / scx

            yc = c(0, 1) + (c(1, 0) - c(0, 0)) / 10
            If xm >= c(1, 0) Then
                xm = c(1, 0)
            End If
            pr_line(g, c(0, 0), c(0, 1), xc, c(0, 1), 0, 1)
            pr_line(g, xc, c(0, 1), xc, yc, 0, 1)
            pr_line(g, xc, yc, xm, yc, 0, 1)
            pr_line(g, xm, yc, xm, c(0, 1), 0, 1)
            pr_line(g, xm, c(0, 1), c(1, 0), c(1, 1), 0, 1)
        End If

        '杭心を線で結ぶ
        pr_line(g, c(0, 0), c(0, 1), c(2, 0), c(2, 1), 0, 1)
        pr_line(g, c(1, 0), c(1, 1), c(3, 0), c(3, 1), 0, 1)
        pr_line(g, c(2, 0), c(2, 1), c(3, 0), c(3, 1), 0, 1)

        yc = 60 + 2 * yc1
        ' The pressure diagram sits 60+2*yc1 below the top. Its largest ordinate is always 20
        ' units, and sc is the ordinate change per unit of x.
        If res1(12) > 0.001 And res1(14) + res1(15) > 0.001 And res1(10) > 1.0# Then
            pr_line(g, c(0, 0), c(0, 1) + yc, c(1, 0), c(1, 1) + yc, 0, 0)
            If res1(14) < 0.001 And res1(15) > 0.001 Then
                sc2 = 20
                pr_line(g, c(1, 0), c(1, 1) + yc, c(1, 0), c(1, 1) + yc + sc2, 0, 0)
                ' With only the right value present, the triangle's base length is three times the
                ' remaining length dat(6)+dat(7)+dat(8)-100*res1(12). sc is negative, so the hatch
                ' height grows toward the right.
                yt = dat(6) + dat(7) + dat(8) - 100 * res1(12)
                xt = 3 * yt / scx
                pr_line(g, c(1, 0) - xt, c(1, 1) + yc, c(1, 0), c(1, 1) + yc + 20, 0, 0)
                sc = -20 / (3 * yt / scx)
            ElseIf res1(15) > 0.001 Then
                ' Both ends are present, so the larger end is 20 and the other is proportional.
                ' For res1(14)=50 and res1(15)=25, sca=20 and sc2=10.
                If res1(14) > res1(15) Then
                    sca = 20
                    sc2 = 20 * res1(15) / res1(14)
                Else
                    sc2 = 20
                    sca = 20 * res1(14) / res1(15)
                End If
                pr_line(g, c(0, 0), c(0, 1) + yc, c(0, 0), c(0, 1) + yc + sca, 0, 0)
                pr_line(g, c(1, 0), c(1, 1) + yc, c(1, 0), c(1, 1) + yc + sc2, 0, 0)
                If sca > sc2 Then
                    pr_line(g, c(1, 0), c(1, 1) + yc + sc2, c(0, 0), c(0, 1) + yc + sca, 0, 0)
                Else
                    pr_line(g, c(0, 0), c(0, 1) + yc + sca, c(1, 0), c(1, 1) + yc + sc2, 0, 0)
                End If
                sc = (sca - sc2) / (c(1, 0) - c(0, 0))
            Else
                pr_line(g, c(0, 0), c(0, 1) + yc, c(0, 0), c(0, 1) + yc + 20, 0, 0)
                xt = 300 * res1(12) / scx
                sca = 20
                pr_line(g, c(0, 0) + xt, c(0, 1) + yc, c(0, 0), c(0, 1) + yc + 20, 0, 0)
                sc = 20 / (300 * res1(12) / scx)
            End If
            xc = c(0, 0)
            If res1(14) < 0.001 And res1(15) > 0.001 Then
                xc = c(1, 0) - xt
                sca = 0
            End If
            ' Hatch lines are drawn every 5 units. The loop stops past the right corner or as soon
            ' as the height would go negative.
            While True
                xc = xc + 5
                sca = sca - 5 * sc
                If xc > c(1, 0) Or sca < 0 Then Exit While
                pr_line(g, xc, c(0, 1) + yc, xc, c(0, 1) + yc + sca, 0, 0)
            End While
            If unit_si = 0 Then
                num_out_22(res1(14), st1)
            Else
                num_out_50(t_to_kn(res1(14)), st1)
            End If

            ' The end labels show both values converted by t_to_kn.
            st1 = float_to_int_to_str(t_to_kn(res1(14)))
            pr_print0(g, fon, c(0, 0) - (Len(st1) + 1) * sc1, c(0, 1) + yc, st1)
            st1 = float_to_int_to_str(t_to_kn(res1(15)))
            pr_print0(g, fon, c(1, 0) + sc1, c(1, 1) + yc, st1)
        End If

        fon.Dispose()
    End Sub

    ''' <summary>
    ''' flg selects the field pattern: 0 uses 22, any value below 3 other than 0 uses 32, 3 and 4
    ''' depend on unit_si, and 5 uses 60. An empty result is replaced by a zero of the same width.
    ''' For flg above 5, no branch runs and s is returned unassigned, so the result is Nothing.
    ''' </summary>
    Private Function yoh_183(ByVal n As Single, ByVal flg As Integer) As String
        Dim s As String
        If flg = 0 Then
            num_out_22(n, s)
            If s = "" Then s = " 0.00"
        ElseIf flg < 3 Then
            num_out_32(n, s)
            If s = "" Then s = "  0.00"
        ElseIf flg = 3 Then
            If unit_si = 0 Then
                num_out_22(n, s)
                If s = "" Then s = " 0.00"
            Else
                num_out_31(n, s)
                If s = "" Then s = "  0.0"
            End If
        ElseIf flg = 4 Then
            If unit_si = 0 Then
                num_out_32(n, s)
                If s = "" Then s = "  0.00"
            Else
                num_out_41(n, s)
                If s = "" Then s = "   0.0"
            End If
        ElseIf flg = 5 Then
            num_out_60(n, s)
            If s = "" Then s = "     0"
        End If
        Return s
    End Function
End Module
