' Draws a dimensioned cross-section figure on a Graphics surface through pr_line and pr_print0.
' The single routine, yoh_182_a, copies the inputs, scales lengths to drawing units and builds
' eight outline points in wx. It then draws leader arrows, dimension lines, an optional slope and
' notch, and the outline itself. When the results in res1 pass their guards, it also draws a
' hatched distribution diagram with notes beneath it. The flags in opt and load_flg decide which
' optional parts appear.
Option Strict Off
Option Explicit On 

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports VB = Microsoft.VisualBasic


Partial Public Module Yoh

    '**************************************************************************************************
    '	Description:圧縮縁の検討図
    '	Argument   :g As Graphics(I/) グラフィックスデバイス
    '               datf0(I/) 入力データ配列
    '	Returns    :None
    '**************************************************************************************************
    Private Sub yoh_182_a(ByVal g As Graphics, ByVal datf0 As Single(), ByVal opt As Integer(), ByVal res1 As Single(), ByVal nmat As Integer, ByVal load_flg As Integer)
        ' Works on a local copy of the first 31 inputs so the scaling below leaves the caller's
        ' datf0 unchanged; datf0 must hold at least 31 entries.
        Dim datf(30) As Single
        ' Eight outline points stored as (x, y) pairs in drawing units, indexed by the first
        ' subscript.
        Dim wx(7, 1) As Single
        Dim scl, ox, oy, yc, dxd, dyd, dxr, dyr, dhyo, dhou, pitch, top, hleft, hright As Single
        Dim xc As Single
        Dim str As String
        ' Both fonts are created on every call and disposed at the end of the routine.
        Dim pr_font11 As New Font(pr_font_name, CSng(pr_font_size1))
        Dim pr_font22 As New Font(pr_font_name, CSng(pr_font_size2))
        Dim i As Integer

        For i = 0 To 30
            datf(i) = datf0(i)
        Next
        ' Lengths at 4..13, 15 and 22 are cut to a tenth for drawing. Every printed label
        ' multiplies by 10 again, so the labels show the input values. The angle datf(16),
        ' datf(19) and datf(27) are left as given.
        For i = 4 To 13
            datf(i) = 0.1 * datf(i)
        Next
        datf(15) = 0.1 * datf(15)
        datf(22) = 0.1 * datf(22)

        'スケール等の決定
        pitch = 90 '配筋の位置
        top = 260 '圧縮縁
        ' ox and oy serve as character width and line height for text placement, e.g.
        ' Len(str)*ox/2 centres a label on a point.
        ox = chrx
        oy = chry

        ' Fits the taller of height or width into the figure. Example: widths 10+5+20=35 and
        ' height 80 exceed 1.5*35=52.5, so scl=80/150≈0.533 and the 35 width draws as about 65.6
        ' units.
        If (datf(4) + datf(5) > 1.5 * (datf(6) + datf(7) + datf(8))) Then
            scl = (datf(4) + datf(5)) / 150.0#
        Else
            scl = (datf(6) + datf(7) + datf(8)) / 100.0#
        End If

        ' Every point is offset from (pitch, top), with y measured as top minus a scaled length;
        ' wx(2) and wx(5) share depth datf(PitchErr), and wx(3), wx(4) share depth datf(10).
        wx(0, 0) = pitch
        wx(0, 1) = top
        wx(1, 0) = pitch + (datf(6) + datf(7) + datf(8)) / scl
        wx(1, 1) = top
        wx(2, 0) = pitch
        wx(2, 1) = top - datf(PitchErr) / scl
        wx(3, 0) = pitch + datf(6) / scl
        wx(3, 1) = top - datf(10) / scl
        wx(4, 0) = wx(3, 0) + datf(8) / scl
        wx(4, 1) = wx(3, 1)
        wx(5, 0) = wx(1, 0)
        wx(5, 1) = wx(2, 1)
        'ストラップ
        wx(7, 0) = wx(4, 0) - datf(15) / scl
        wx(7, 1) = top - (datf(4) + datf(5)) / scl
        wx(6, 0) = wx(7, 0) - datf(9) / scl
        wx(6, 1) = wx(7, 1)

        'w1
        xc = (wx(3, 0) + wx(4, 0)) / 2
        yc = (wx(3, 1) + wx(4, 1)) / 2
        Call pr_print0(g, pr_font22, xc + ox / 2, yc - 1.5 * oy, "w1")
        Call pr_line(g, xc, yc, xc, yc - 15, 0, 1)
        Call pr_line(g, xc, yc, xc - 4, yc - 4, 0, 1)
        Call pr_line(g, xc + 4, yc - 4, xc, yc, 0, 1)
        'w2
        xc = (wx(0, 0) + wx(1, 0)) / 2
        yc = (wx(0, 1) + wx(1, 1)) / 2
        Call pr_print0(g, pr_font22, xc + ox / 2, yc - 1.5 * oy, "w2")
        Call pr_line(g, xc, yc, xc, yc - 15, 0, 1)
        Call pr_line(g, xc, yc, xc - 4, yc - 4, 0, 1)
        Call pr_line(g, xc + 4, yc - 4, xc, yc, 0, 1)

        'w3
        If datf(7) > 0.001F Then
            xc = (wx(4, 0) + wx(5, 0)) / 2
            yc = (wx(4, 1) + wx(5, 1)) / 2
            Call pr_print0(g, pr_font22, xc + ox / 2, yc - 1.5 * oy, "w3")
            Call pr_line(g, xc, yc, xc, yc - 15, 0, 1)
            Call pr_line(g, xc, yc, xc - 4, yc - 4, 0, 1)
            Call pr_line(g, xc + 4, yc - 4, xc, yc, 0, 1)
        End If
        'w4
        If (opt(13) > 0 And datf(6) > 0.001F) Then
            xc = (wx(2, 0) + wx(3, 0)) / 2
            yc = (wx(2, 1) + wx(3, 1)) / 2
            Call pr_print0(g, pr_font22, xc - ox, yc - 1.5 * oy, "w4")
            Call pr_line(g, xc, yc, xc, yc - 15, 0, 1)
            Call pr_line(g, xc, yc, xc - 4, yc - 4, 0, 1)
            Call pr_line(g, xc + 4, yc - 4, xc, yc, 0, 1)
        End If

        'PH
        dhyo = wx(5, 0) + 2
        dhou = wx(0, 1) - (wx(0, 1) - wx(7, 1)) / 3
        Call pr_print0(g, pr_font22, dhyo + 1.5 * ox, dhou, "PH")
        Call pr_line(g, dhyo, dhou, dhyo + 15, dhou, 0, 1)
        Call pr_line(g, dhyo + 4, dhou - 4, dhyo, dhou, 0, 1)
        Call pr_line(g, dhyo, dhou, dhyo + 4, dhou + 4, 0, 1)
        'PV
        Call pr_print0(g, pr_font22, dhyo + ox / 2, dhou - 2.0# * oy, "PV")
        Call pr_line(g, dhyo, dhou - 20, dhyo, dhou - 5, 0, 1)
        Call pr_line(g, dhyo + 4, dhou - 5 - 4, dhyo, dhou - 5, 0, 1)
        Call pr_line(g, dhyo - 4, dhou - 5 - 4, dhyo, dhou - 5, 0, 1)

        'PE
        If (load_flg = 1 And res1(21) > 0.001F) Then
            If datf(7) > 0.001F Then dhyo = wx(4, 0) + 5 Else dhyo = wx(3, 0) - 15 - 5
            dhou = wx(0, 1) - 100.0# * res1(21) / scl
            Call pr_print0(g, pr_font22, dhyo + 5, dhou - 1.5 * oy, "PE")
            Call pr_line(g, dhyo, dhou, dhyo + 15, dhou, 0, 1)
            Call pr_line(g, dhyo + 4, dhou - 4, dhyo, dhou, 0, 1)
            Call pr_line(g, dhyo, dhou, dhyo + 4, dhou + 4, 0, 1)

        End If

        'Dimension
        dhyo = 30
        dhou = 40
        'w1
        If datf(6) > 0.001F Then
            str = float_to_int_to_str(10.0# * datf(6))
            Call pr_print0(g, pr_font22, (wx(0, 0) + wx(3, 0) - Len(str) * ox) / 2, wx(0, 1) + dhou + 4, str)
            Call pr_line(g, wx(0, 0), wx(0, 1) + dhou, wx(3, 0), wx(0, 1) + dhou, 0, 0)
            Call pr_line(g, wx(0, 0), wx(0, 1) + dhyo, wx(0, 0), wx(0, 1) + dhou, 0, 0)
            Call pr_line(g, wx(3, 0), wx(0, 1) + dhyo, wx(3, 0), wx(0, 1) + dhou, 0, 0)
        End If
        'w2
        str = float_to_int_to_str(10.0# * datf(8))
        Call pr_print0(g, pr_font22, (wx(3, 0) + wx(4, 0) - Len(str) * ox) / 2, wx(0, 1) + dhou + 4 + oy, str)
        Call pr_line(g, wx(3, 0), wx(0, 1) + dhou, wx(4, 0), wx(0, 1) + dhou, 0, 0)
        Call pr_line(g, wx(3, 0), wx(0, 1) + dhyo, wx(3, 0), wx(0, 1) + dhou, 0, 0)
        Call pr_line(g, wx(4, 0), wx(0, 1) + dhyo, wx(4, 0), wx(0, 1) + dhou, 0, 0)


        'w3
        If datf(7) > 0.001F Then
            str = float_to_int_to_str(10.0# * datf(7))
            Call pr_print0(g, pr_font22, (wx(4, 0) + wx(5, 0) - Len(str) * ox) / 2, wx(0, 1) + dhou + 4, str)
            Call pr_line(g, wx(4, 0), wx(0, 1) + dhou, wx(5, 0), wx(0, 1) + dhou, 0, 0)
            Call pr_line(g, wx(5, 0), wx(0, 1) + dhyo, wx(5, 0), wx(0, 1) + dhou, 0, 0)
        End If

        'w12=
        If (opt(16) = 1 And datf(22) > 0.001F And datf(22) < (datf(6) + datf(7) + datf(8))) Then
            dxr = pitch + datf(22) / scl
            dyr = 15 : dyd = 25
            str = float_to_int_to_str(10.0# * datf(22))
            Call pr_print0(g, pr_font22, (wx(0, 0) + dxr) / 2 - Len(str) * ox / 2, wx(0, 1) + dyd - oy, str)
            Call pr_line(g, wx(0, 0), wx(0, 1) + dyr, wx(0, 0), wx(0, 1) + dyd, 0, 0)
            Call pr_line(g, wx(0, 0), wx(0, 1) + dyd, dxr, wx(0, 1) + dyd, 0, 0)
            Call pr_line(g, dxr, wx(0, 1) + dyr, dxr, wx(0, 1) + dyd, 0, 0)
        End If

        'GL
        yc = top - datf(5) / scl
        str = float_to_int_to_str(10.0# * datf(4))
        Call pr_print0(g, pr_font22, pitch - 34 - (Len(str) + 1) * ox, (yc + wx(6, 1)) / 2, str)
        str = float_to_int_to_str(10.0# * datf(5))
        Call pr_print0(g, pr_font22, pitch - 34 - (Len(str) + 1) * ox, (top + yc - oy) / 2, str)
        Call pr_print0(g, pr_font22, pitch - 2 * ox, yc - oy, "GL")

        Call pr_line(g, pitch - 34, top, pitch - 5, top, 0, 0)
        Call pr_line(g, pitch - 34, wx(6, 1), pitch - 5, wx(6, 1), 0, 0)
        Call pr_line(g, pitch - 34, top, pitch - 34, wx(6, 1), 0, 0)
        Call pr_line(g, pitch - 34, yc, pitch - 5, yc, 0, 0)

        'b3
        str = float_to_int_to_str(10.0# * datf(9))
        Call pr_print0(g, pr_font22, wx(6, 0) - Len(str) * ox / 2, wx(6, 1) - 16 - oy, str)
        Call pr_line(g, wx(6, 0), wx(6, 1) - 8, wx(6, 0), wx(6, 1) - 16, 0, 0)
        Call pr_line(g, wx(7, 0), wx(7, 1) - 8, wx(7, 0), wx(7, 1) - 16, 0, 0)
        Call pr_line(g, wx(6, 0), wx(6, 1) - 16, wx(7, 0), wx(6, 1) - 16, 0, 0)
        'b2
        If datf(15) > 0.001F Then
            str = float_to_int_to_str(10.0# * datf(15))
            Call pr_print0(g, pr_font22, wx(4, 0), wx(7, 1) - 16 - oy, str)
            Call pr_line(g, wx(4, 0), wx(7, 1) - 8, wx(4, 0), wx(7, 1) - 16, 0, 0)
            Call pr_line(g, wx(7, 0), wx(7, 1) - 16, wx(4, 0), wx(7, 1) - 16, 0, 0)

        End If

        'w21=
        str = float_to_int_to_str(10.0# * datf(10))
        Call pr_print0(g, pr_font22, wx(1, 0) + 26, (wx(4, 1) + wx(1, 1)) / 2 - oy / 2, str)
        Call pr_line(g, wx(1, 0) + 8, wx(1, 1), wx(1, 0) + 24, wx(1, 1), 0, 0)
        Call pr_line(g, wx(5, 0) + 8, wx(4, 1), wx(5, 0) + 24, wx(4, 1), 0, 0)
        Call pr_line(g, wx(1, 0) + 24, wx(4, 1), wx(1, 0) + 24, wx(1, 1), 0, 0)

        ' The datf(PitchErr) depth is added only when datf(10) exceeds it, with its own tick at
        ' x+16.
        If datf(10) - datf(PitchErr) > 0.001F Then
            str = float_to_int_to_str(10.0# * datf(PitchErr))
            Call pr_print0(g, pr_font22, wx(1, 0), wx(1, 1) + 4, str)
            Call pr_line(g, wx(5, 0) + 8, wx(5, 1), wx(5, 0) + 16, wx(5, 1), 0, 0)
            Call pr_line(g, wx(5, 0) + 16, wx(5, 1), wx(5, 0) + 16, wx(1, 1), 0, 0)
        End If

        'かさ上げ
        dhyo = wx(7, 0)
        dhou = wx(7, 1)
        If (datf(16) < 0.001F) Then
            Call pr_line(g, dhyo, dhou, dhyo + 50, dhou, 0, 1)
        Else
            dxr = 50 * Math.Tan(3.1415927F * datf(16) / 180.0#)
            str = float_to_str(datf(16), 0) & "ﾟ"
            Call pr_print0(g, pr_font22, dhyo + 2 * ox, dhou + 4, str)
            If datf(27) > 0.001F And opt(12) = 3 Then
                Call pr_print0(g, pr_font22, dhyo + 2 * ox, dhou + 4 + 1.2 * oy, "かさ上げ高 " & float_to_str(datf(27), 0) & "m")
            End If
            Call pr_line(g, dhyo + 50, dhou - dxr, dhyo, dhou, 0, 1)
            Call pr_line(g, dhyo, dhou, dhyo + 50, dhou, 0, 0)
            ' The arrow stands at the run's midpoint, rising half the full rise from the flat
            ' line.
            dhyo = dhyo + 25
            dxr = dhou - dxr / 2
            Call pr_line(g, dhyo, dxr, dhyo, dhou, 0, 0)
            Call pr_line(g, dhyo, dxr, dhyo - 4, dxr + 4, 0, 0)
            Call pr_line(g, dhyo, dxr, dhyo + 4, dxr + 4, 0, 0)

        End If

        '++++ 曲線c.dxr, b.dyd++2003/03/29++++

        If (opt(16) = 0 Or datf(22) < 0.001F Or datf(22) > datf(6) + datf(7) + datf(8)) Then
            Call pr_line(g, wx(0, 0), wx(0, 1), wx(1, 0), wx(1, 1), 0, 1)
        Else
            dxr = pitch + datf(22) / scl
            dxd = dxr + 30.0# / scl
            dyd = top + (wx(1, 0) - wx(0, 0)) / 10.0#
            dyr = dyd
            ' Keeps the notch from running past the right end of the top edge.
            If (dxd >= wx(1, 0)) Then
                dxd = wx(1, 0)
            End If
            Call pr_line(g, wx(0, 0), wx(0, 1), dxr, top, 0, 1)
            Call pr_line(g, dxr, top, dxr, dyd, 0, 1)
            Call pr_line(g, dxr, dyd, dxd, dyd, 0, 1)
            Call pr_line(g, dxd, dyd, dxd, top, 0, 1)
            Call pr_line(g, dxd, top, wx(1, 0), wx(1, 1), 0, 1)
        End If

        Call pr_line(g, wx(0, 0), wx(0, 1), wx(2, 0), wx(2, 1), 0, 1)
        Call pr_line(g, wx(1, 0), wx(1, 1), wx(5, 0), wx(5, 1), 0, 1)
        ' Both branches draw the same segment, starting from whichever end the
        ' horizontal-versus-vertical comparison picks.
        If wx(3, 0) - wx(2, 0) > wx(2, 1) - wx(3, 1) Then
            Call pr_line(g, wx(3, 0), wx(3, 1), wx(2, 0), wx(2, 1), 0, 1)
        Else
            Call pr_line(g, wx(2, 0), wx(2, 1), wx(3, 0), wx(3, 1), 0, 1)
        End If

        Call pr_line(g, wx(4, 0), wx(4, 1), wx(5, 0), wx(5, 1), 0, 1)
        Call pr_line(g, wx(3, 0), wx(3, 1), wx(6, 0), wx(6, 1), 0, 1)
        Call pr_line(g, wx(4, 0), wx(4, 1), wx(7, 0), wx(7, 1), 0, 1)
        Call pr_line(g, wx(6, 0), wx(6, 1), wx(7, 0), wx(7, 1), 0, 1)

        ' The diagram baseline lies 2*oy+60 below the outline's top.
        yc = 2 * oy + 60
        '□w1, 1
        If (res1(12) > 0.001F And res1(14) + res1(15) > 0.001F And res1(10) > 1.0) Then
            Call pr_line(g, wx(0, 0), wx(0, 1) + yc, wx(1, 0), wx(1, 1) + yc, 0, 0)

            ' Right-end-only case: a triangle of height 20 with base 3*dyr/scl ending at wx(1).
            ' hleft stays zero, so the hatching grows from zero.
            If (res1(14) < 0.001F And res1(15) > 0.001F) Then
                hright = 20
                Call pr_line(g, wx(1, 0), wx(1, 1) + yc, wx(1, 0), wx(1, 1) + yc + hright, 0, 0)
                dyr = datf(6) + datf(7) + datf(8) - 100.0# * res1(12)
                dxr = 3.0# * dyr / scl
                Call pr_line(g, wx(1, 0) - dxr, wx(1, 1) + yc, wx(1, 0), wx(1, 1) + yc + 20, 0, 0)
                dxd = -20.0# / (3.0# * dyr / scl)
            ElseIf (res1(15) > 0.001F) Then
                If (res1(14) > res1(15)) Then
                    hleft = 20
                    hright = 20.0# * res1(15) / res1(14)
                Else
                    hright = 20
                    hleft = 20.0# * res1(14) / res1(15)
                End If
                Call pr_line(g, wx(0, 0), wx(0, 1) + yc, wx(0, 0), wx(0, 1) + yc + hleft, 0, 0)
                Call pr_line(g, wx(1, 0), wx(1, 1) + yc, wx(1, 0), wx(1, 1) + yc + hright, 0, 0)
                If (hleft > hright) Then
                    Call pr_line(g, wx(1, 0), wx(1, 1) + yc + hright, wx(0, 0), wx(0, 1) + yc + hleft, 0, 0)
                Else
                    Call pr_line(g, wx(0, 0), wx(0, 1) + yc + hleft, wx(1, 0), wx(1, 1) + yc + hright, 0, 0)
                End If
                ' Height lost per drawing unit moving right, used by the hatch loop.
                dxd = (hleft - hright) / (wx(1, 0) - wx(0, 0))
            Else
                ' Left-end-only case: a triangle of height 20 with base 300*res1(12)/scl, so dxd
                ' is its drop per unit.
                Call pr_line(g, wx(0, 0), wx(0, 1) + yc, wx(0, 0), wx(0, 1) + yc + 20, 0, 0)
                dxr = 300.0# * res1(12) / scl
                hleft = 20
                Call pr_line(g, wx(0, 0) + dxr, wx(0, 1) + yc, wx(0, 0), wx(0, 1) + yc + 20, 0, 0)
                dxd = 20.0# / (300.0# * res1(12) / scl)
            End If

            If (res1(14) < 0.001F And res1(15) > 0.001F) Then dxr = wx(1, 0) - 3.0# * dyr / scl Else dxr = wx(0, 0)
            dyd = hleft
            ' Draws a hatch line every 5 units, changing height by 5*dxd each step. It stops past
            ' the right end or once the height turns negative.
            Do
                dxr = dxr + 5
                dyd = dyd - 5.0# * dxd
                If (dxr > wx(1, 0) Or dyd < 0) Then Exit Do
                Call pr_line(g, dxr, wx(0, 1) + yc, dxr, wx(0, 1) + yc + dyd, 0, 0)
            Loop
            ' The end values are labelled after passing through t_to_kn, left of the left end and
            ' right of the right end.
            str = float_to_int_to_str(t_to_kn(res1(14)))
            Call pr_print0(g, pr_font22, wx(0, 0) - (Len(str) + 1) * ox, wx(0, 1) + yc, str)
            str = float_to_int_to_str(t_to_kn(res1(15)))
            Call pr_print0(g, pr_font22, wx(1, 0) + ox, wx(1, 1) + yc, str)

            ' The notes start 40 units left of the diagram and two text lines below its left
            ' height.
            dxr = wx(0, 0) - 40
            dyd = wx(0, 1) + yc + hleft + 2 * oy
            ' datf(19) was never scaled, while datf(12) and datf(13) are multiplied by 10 to undo
            ' the earlier tenth.
            str = "使用材料: Fc" & float_to_str(datf(19), 0)
            str = str & " " & bar_m_c(nmat)
            Call pr_print0(g, pr_font11, dxr, dyd, str)
            dyd = dyd + 1.5 * oy
            Call pr_print0(g, pr_font11, dxr, dyd, "コンクリート縁から引張鉄筋の")
            str = "重心まで：壁体 " & float_to_str(10 * datf(12), 0) & ", 底版 " & float_to_str(10 * datf(13), 0)
            dyd = dyd + 1.2 * oy
            Call pr_print0(g, pr_font11, dxr, dyd, str)

        End If
        pr_font11.Dispose()
        pr_font22.Dispose()
    End Sub

End Module
