' Formats one set of analysis results into the shared display strings m_dsp with matching warning
' flags, and draws two explanatory cross-section sketches with dimension labels. yoh_dsp reads
' datf, res1, res2, bar_pla and opt, and converts values with t_to_kn and kgcm2_to_nmm2. It writes
' m_dsp slots 0 to 30, plus dsp_flag entries marking values beyond a limit. It also assigns
' con_use and con_g, which are not local to it, so they keep their values after it returns. The
' drawing routines lay out vertices in unscaled units and fill the outline scaled by PicScale,
' then pass the unscaled coordinates to Nline and Nprint.
Option Strict Off
Option Explicit On

Imports C1.C1Pdf
Imports System.Math
Imports System.Drawing.Drawing2D

Partial Public Module Yoh

    ''' <summary>
    ''' The full path writes m_dsp and dsp_flag up to index 30, so both need at least 31 entries,
    ''' and max_dsp should reach 30 so the early exits leave no stale text. res1 needs index 25,
    ''' res2 rows 0, 1, 4 and 5 with columns 0 to 3, and bar_pla twelve entries.
    ''' </summary>
    Sub yoh_dsp(ByVal datf() As Single, ByVal bar_pla() As Integer, ByVal opt() As Integer _
            , ByVal res1() As Single, ByVal res2(,) As Single _
            , ByVal load_flag As Integer, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)

        Dim i As Integer
        Dim str_tmp As String
        Dim val_tmp, val_tmp1 As Single
        Dim val_alw As Single
        ' no maps each display slot i (0 to 16) to the res1 index it shows; slot 14 reads both
        ' res1(14) and res1(15), and slot 13 is rewritten after the loop.
        Dim no(16) As Integer

        no(0) = 1
        no(1) = 2
        no(2) = 3
        no(3) = 26
        no(4) = 5
        no(5) = 18
        no(6) = 6
        no(7) = 19
        no(8) = 8
        no(9) = 9
        no(10) = 12
        no(11) = 13
        no(12) = 25 'ïΩãœãﬂÇËé˚à⁄é¸ä˙
        no(13) = 0 'display nenndome
        no(14) = 14 'Mo,Ony
        no(15) = 10
        no(16) = 11
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i
        ' With load_flag 1 and opt(15) 0, every slot stays blank and unflagged.
        If load_flag = 1 And opt(15) = 0 Then Exit Sub

        For i = 0 To 16
            ' Slot 14 shows the larger of res1(14) and res1(15) in kN; val_tmp keeps this value
            ' after the loop and is what gets tested against datf(18) below.
            If i = 14 Then
                If res1(no(i)) > res1(no(i) + 1) Then
                    val_tmp = res1(no(i))
                Else
                    val_tmp = res1(no(i) + 1)
                End If
                val_tmp = t_to_kn(val_tmp)
                str_tmp = Format(val_tmp, "#####0.0")
            Else
                ' Slots 0 to 7 become kN with one decimal, 8 and 9 whole kN, and 10 to 13, 15 and
                ' 16 are shown unconverted with two decimals.
                Select Case i
                    Case 0, 1, 2, 3, 4, 5, 6, 7
                        str_tmp = Format(t_to_kn(res1(no(i))), "####0.0")
                    Case 8, 9
                        str_tmp = Format(t_to_kn(res1(no(i))), "######0")
                    Case Else
                        str_tmp = Format(res1(no(i)), "###0.00")
                End Select
            End If
            ' res1(25) is the value shown in slot 12, so the suffix compares the displayed number
            ' itself against 1/6.
            If i = 12 Then
                If res1(25) < 1 / 6 Then
                    str_tmp = str_tmp & " < 1/6"
                Else
                    str_tmp = str_tmp & " > 1/6"
                End If
            ElseIf i = 7 And load_flag = 1 Then
                str_tmp = ""
            End If
            ' opt(14) 1 blanks slots 1 to 3 and, through the exit further down, also leaves slots
            ' 17 to 30 empty.
            If opt(14) = 1 And 1 <= i And i <= 3 Then str_tmp = ""

            m_dsp(i) = str_tmp
        Next i
        ' Replaces the slot 13 text with res1(0) in the shorter #0.00 pattern.
        m_dsp(13) = Format(res1(0), "#0.00")

        ' The limit doubles when load_flag is 1: with datf(18) = 2.5, a slot 14 value of 4.0 is
        ' flagged under load_flag 0 but not under 1, where the limit is 5.0. A datf(18) of 0.001
        ' or less disables the check.
        If datf(18) > 0.001F And val_tmp > (load_flag + 1) * datf(18) Then dsp_flag(14) = 1 'delta dame 0.2
        ' Slots 15 and 16 show res1(10) and res1(11), so these flags mark those displayed values
        ' when they fall below 1.
        If res1(10) < 1 Then dsp_flag(15) = 1
        If res1(11) < 1 Then dsp_flag(16) = 1

        If opt(14) = 1 Then Exit Sub

        ' Slots 17 to 20 hold res2(0, i) in kN; when res2(1, i) exceeds 0.001, a second line adds
        ' 100 times that value in brackets.
        For i = 0 To 3
            num_out_51(t_to_kn(res2(0, i)), str_tmp)
            m_dsp(17 + i) = str_tmp
            If res2(1, i) > 0.001 Then
                num_out_50(100.0# * res2(1, i), str_tmp)
                m_dsp(17 + i) = m_dsp(17 + i) & vbLf & "(" & str_tmp & ")"
            End If
        Next i
        ' Slots 25 to 28 show res2(5, i), flagged above 1. Slots 21 to 24 take text from kei and
        ' at_n, indexed by bar_pla(4 + i) and bar_pla(8 + i); bar_pla(i) = -1 shows an asterisk
        ' instead.
        For i = 0 To 3
            num_out_42(res2(5, i), str_tmp)
            m_dsp(25 + i) = str_tmp
            If res2(5, i) > 1 Then dsp_flag(25 + i) = 1
            ' And binds tighter than Or, so slot 23 stays blank when datf(6) is below 0.001, and
            ' slot 24 when datf(7) is, whatever bar_pla holds; the empty Then branch does the
            ' skipping.
            If (i = 2 And datf(6) < 0.001F Or i = 3 And datf(7) < 0.001F) Then
            ElseIf bar_pla(i) = -1 Then
                m_dsp(21 + i) = "   *"
            Else
                m_dsp(21 + i) = kei(bar_pla(4 + i)) & vbLf & at_n(bar_pla(8 + i))
            End If
        Next i

        ' Slot 29 takes the larger of res2(4, 0) and res2(4, 1), slot 30 the larger of columns 2
        ' and 3; both pass through kgcm2_to_nmm2 and are compared with the same allowable value.
        If res2(4, 0) > res2(4, 1) Then
            val_tmp = res2(4, 0)
        Else
            val_tmp = res2(4, 1)
        End If
        If res2(4, 2) > res2(4, 3) Then
            val_tmp1 = res2(4, 2)
        Else
            val_tmp1 = res2(4, 3)
        End If
        val_tmp = kgcm2_to_nmm2(val_tmp)
        val_tmp1 = kgcm2_to_nmm2(val_tmp1)
        ' With user_mat 0 the allowable value is computed from datf(19) and datf(20); otherwise it
        ' is read from user_con, indexed by load_flag.
        If user_mat = 0 Then
            con_use = datf(19) : con_g = datf(20)
            ' In SI mode the formula runs on ten times datf(19), and the result is scaled back by
            ' 0.1 further down.
            If unit_si = 1 Then con_use = 10.0# * con_use : con_g = kn_to_t(con_g)
            ' con_use / 30, capped at 4.9 + con_use / 100: for con_use 240, 8.0 is capped to 7.3;
            ' for 150, 5.0 stays under the cap of 6.4. With SI and datf(19) = 24, that gives 0.73
            ' before the 0.9 and 1.5 factors.
            val_alw = con_use / 30.0#
            If val_alw > 4.9 + con_use / 100.0# Then
                val_alw = 4.9 + con_use / 100.0#
            End If
            ' Below this con_g threshold the allowable value drops by 10 percent, and load_flag 1
            ' raises it by half; all factors multiply, so their order does not change the result.
            If con_g < 2.1010000000474975 Then val_alw = 0.9 * val_alw
            If load_flag = 1 Then val_alw = 1.5 * val_alw
            If unit_si = 1 Then val_alw = 0.1 * val_alw
        Else
            val_alw = user_con(load_flag)
        End If

        num_out_42(val_tmp, str_tmp)
        m_dsp(29) = str_tmp
        ' Only a value strictly above the allowable is flagged.
        If val_tmp > val_alw Then
            dsp_flag(29) = 1
        End If

        num_out_42(val_tmp1, str_tmp)
        m_dsp(30) = str_tmp
        If val_tmp1 > val_alw Then dsp_flag(30) = 1

    End Sub

    ''' <summary>
    ''' Vertices 0 and 1 are the bottom corners at x 55 and 195 on y 300, 2 and 5 the outer ends 20
    ''' above them, 3 and 4 the foot of the upright part 30 above the base at x 90 and 120, and 6
    ''' and 7 its top at y 100, 20 wide. Y grows downward.
    ''' </summary>
    Sub yoh_draw_exp_a(ByRef g As Graphics)
        Dim lh, w1, w2, w3, h0, h1 As Integer
        Dim motoV(,) As Single
        ReDim motoV(7, 1)
        Dim gh As Integer = 30
        Dim hp As Integer = 20
        Dim dh2 As Integer = 10
        Dim pnts() As Point

        lh = 150 : w1 = 50 : w2 = 35 : w3 = 75 : h0 = 30 : h1 = 20
        motoV(0, 0) = 55 : motoV(0, 1) = 300
        motoV(1, 0) = motoV(0, 0) + w2 + gh + w3 : motoV(1, 1) = motoV(0, 1)
        motoV(2, 0) = motoV(0, 0) : motoV(2, 1) = motoV(0, 1) - h1
        motoV(3, 0) = motoV(0, 0) + w2 : motoV(3, 1) = motoV(0, 1) - h0
        motoV(4, 0) = motoV(0, 0) + w2 + gh : motoV(4, 1) = motoV(3, 1)
        motoV(5, 0) = motoV(1, 0) : motoV(5, 1) = motoV(2, 1)
        motoV(6, 0) = motoV(3, 0) : motoV(6, 1) = motoV(0, 1) - lh - w1
        motoV(7, 0) = motoV(6, 0) + hp : motoV(7, 1) = motoV(6, 1)

        ' Nine points trace vertices 0, 1, 5, 4, 7, 6, 3, 2 and repeat 0 to close the outline.
        ReDim pnts(8)

        ' Point.X and .Y are Integer, so the Single products are narrowed implicitly, which Option
        ' Strict Off permits.
        pnts(0).X = PicScale * motoV(0, 0) : pnts(0).Y = PicScale * motoV(0, 1)
        pnts(1).X = PicScale * motoV(1, 0) : pnts(1).Y = PicScale * motoV(1, 1)
        pnts(2).X = PicScale * motoV(5, 0) : pnts(2).Y = PicScale * motoV(5, 1)
        pnts(3).X = PicScale * motoV(4, 0) : pnts(3).Y = PicScale * motoV(4, 1)
        pnts(4).X = PicScale * motoV(7, 0) : pnts(4).Y = PicScale * motoV(7, 1)
        pnts(5).X = PicScale * motoV(6, 0) : pnts(5).Y = PicScale * motoV(6, 1)
        pnts(6).X = PicScale * motoV(3, 0) : pnts(6).Y = PicScale * motoV(3, 1)
        pnts(7).X = PicScale * motoV(2, 0) : pnts(7).Y = PicScale * motoV(2, 1)
        pnts(8).X = PicScale * motoV(0, 0) : pnts(8).Y = PicScale * motoV(0, 1)

        ' The fill comes before the outline so the Nline edges are drawn over it.
        Dim bLightGray As System.Drawing.Brush = New SolidBrush(Color.LightGray)
        g.FillPolygon(bLightGray, pnts)
        bLightGray.Dispose()

        'âîå`ÅCîÿï¿
        Nline(g, motoV(0, 0), motoV(0, 1), motoV(1, 0), motoV(1, 1), 0, 0, 1)
        Nline(g, motoV(0, 0), motoV(0, 1), motoV(2, 0), motoV(2, 1), 0, 0, 1)
        Nline(g, motoV(1, 0), motoV(1, 1), motoV(5, 0), motoV(5, 1), 0, 0, 1)
        Nline(g, motoV(2, 0), motoV(2, 1), motoV(3, 0), motoV(3, 1), 0, 0, 1)
        Nline(g, motoV(4, 0), motoV(4, 1), motoV(5, 0), motoV(5, 1), 0, 0, 1)
        Nline(g, motoV(6, 0), motoV(6, 1), motoV(3, 0), motoV(3, 1), 0, 0, 1)
        Nline(g, motoV(7, 0), motoV(7, 1), motoV(4, 0), motoV(4, 1), 0, 0, 1)
        Nline(g, motoV(6, 0), motoV(6, 1), motoV(7, 0), motoV(7, 1), 0, 0, 1)

        '<- ÇÃë}ì¸
        Nline(g, motoV(0, 0), motoV(0, 1) + 30, motoV(1, 0), motoV(1, 1) + 30, 3, 0, 1)
        ' The bottom row at y 330 ticks x 55, 90, 120 and 195, splitting the base into L1 (w2 =
        ' 35), T1 (gh = 30) and L2 (w3 = 75).
        Nline(g, motoV(0, 0), motoV(0, 1) + 15, motoV(0, 0), motoV(1, 1) + 30, 3, 0, 1)
        Nline(g, motoV(3, 0), motoV(0, 1) + 15, motoV(3, 0), motoV(1, 1) + 30, 3, 0, 1)
        Nline(g, motoV(4, 0), motoV(0, 1) + 15, motoV(4, 0), motoV(1, 1) + 30, 3, 0, 1)
        Nline(g, motoV(5, 0), motoV(0, 1) + 15, motoV(5, 0), motoV(1, 1) + 30, 3, 0, 1)
        Nprint(g, motoV(0, 0) - 10, motoV(0, 1) + 40, "L1", 0)
        Nprint(g, motoV(3, 0) + 5, motoV(0, 1) + 40, "T1", 0)
        Nprint(g, motoV(4, 0) + 25, motoV(0, 1) + 40, "L2", 0)
        'ë´åã
        Nline(g, motoV(0, 0) - 30, motoV(0, 1), motoV(0, 0) - 30, motoV(6, 1), 3, 0, 1)
        ' The left dimension at x 25 ticks y 300, 250 and 100, giving H2 = w1 = 50 and H1 = lh =
        ' 150.
        Nline(g, motoV(0, 0) - 30, motoV(0, 1), motoV(0, 0) - 15, motoV(0, 1), 3, 0, 1)
        Nline(g, motoV(0, 0) - 30, motoV(0, 1) - w1, motoV(0, 0) - 15, motoV(0, 1) - w1, 3, 0, 1)
        Nline(g, motoV(0, 0) - 30, motoV(6, 1), motoV(0, 0) - 15, motoV(6, 1), 3, 0, 1)
        Nprint(g, motoV(0, 0) - 50, motoV(6, 1) + 60, "H1", 0)
        Nprint(g, motoV(0, 0) - 50, motoV(0, 1) - 40, "H2", 0)

        '<- ÇÃë}ì¸
        Nline(g, motoV(1, 0) + 40, motoV(1, 1), motoV(1, 0) + 40, motoV(4, 1), 3, 0, 1)
        ' D1 spans from the base to the upright's foot (30) at x 235, and D2 from the base to the
        ' outer ends (20) at x 220.
        Nline(g, motoV(1, 0) + 10, motoV(1, 1), motoV(1, 0) + 40, motoV(1, 1), 3, 0, 1)
        Nline(g, motoV(1, 0) + 10, motoV(4, 1), motoV(1, 0) + 40, motoV(4, 1), 3, 0, 1)
        Nline(g, motoV(1, 0) + 25, motoV(1, 1), motoV(1, 0) + 25, motoV(5, 1), 3, 0, 1)
        Nline(g, motoV(1, 0) + 10, motoV(5, 1), motoV(1, 0) + 25, motoV(5, 1), 3, 0, 1)
        Nprint(g, motoV(1, 0) + 45, motoV(4, 1) + 5, "D1", 0)
        Nprint(g, motoV(1, 0) + 15, motoV(1, 1) + 5, "D2", 0)

        '<- ÇÃë}ì¸
        Nline(g, motoV(6, 0), motoV(6, 1) - 30, motoV(4, 0), motoV(6, 1) - 30, 3, 0, 1)
        ' The top row at y 70 ticks x 90, 110 and 120, so T2 covers the top width hp = 20 and T3
        ' the remaining 10 out to vertex 4.
        Nline(g, motoV(6, 0), motoV(6, 1) - 15, motoV(6, 0), motoV(6, 1) - 30, 3, 0, 1)
        Nline(g, motoV(7, 0), motoV(6, 1) - 15, motoV(7, 0), motoV(6, 1) - 30, 3, 0, 1)
        Nline(g, motoV(4, 0), motoV(6, 1) - 15, motoV(4, 0), motoV(6, 1) - 30, 3, 0, 1)
        Nprint(g, motoV(3, 0) - 25, motoV(6, 1) - 60, "T2", 0)
        Nprint(g, motoV(7, 0), motoV(6, 1) - 60, "T3", 0)

        ' β: a horizontal reference from vertex 7 with a vertical arrow 50 units along it.
        Nline(g, motoV(7, 0), motoV(7, 1), motoV(7, 0) + 80, motoV(7, 1), 3, 0, 1)
        Nline(g, motoV(7, 0) + 50, motoV(7, 1), motoV(7, 0) + 50, motoV(7, 1) - 10, 3, 0, 1)
        Nline(g, motoV(7, 0) + 50, motoV(7, 1) - 10, motoV(7, 0) + 45, motoV(7, 1) - 5, 3, 0, 1)
        Nline(g, motoV(7, 0) + 50, motoV(7, 1) - 10, motoV(7, 0) + 55, motoV(7, 1) - 5, 3, 0, 1)
        Nprint(g, motoV(7, 0) + 40, motoV(7, 1) + 5, "β", 0)

        '1 L1--ÇÃïîï™éåÇË
        Nline(g, motoV(0, 0), motoV(0, 1) - w1, motoV(3, 0), motoV(0, 1) - w1, 4, 0, 1)
        ' From vertex 7, a style 4 line rises 20 over 100 units and then runs level for 50; the
        ' arrow at offset 125 spans that rise and is labelled H0.
        Nline(g, motoV(7, 0), motoV(7, 1), motoV(7, 0) + 100, motoV(7, 1) - 20, 4, 0, 1)
        Nline(g, motoV(7, 0) + 100, motoV(7, 1) - 20, motoV(7, 0) + 150, motoV(7, 1) - 20, 4, 0, 1)
        Nline(g, motoV(7, 0) + 110, motoV(7, 1), motoV(7, 0) + 140, motoV(7, 1), 3, 0, 1)
        Nline(g, motoV(7, 0) + 125, motoV(7, 1), motoV(7, 0) + 125, motoV(7, 1) - 20, 3, 0, 1)
        Nline(g, motoV(7, 0) + 125, motoV(7, 1) - 20, motoV(7, 0) + 120, motoV(7, 1) - 15, 3, 0, 1)
        Nline(g, motoV(7, 0) + 125, motoV(7, 1) - 20, motoV(7, 0) + 130, motoV(7, 1) - 15, 3, 0, 1)
        Nprint(g, motoV(7, 0) + 125, motoV(7, 1) + 5, "H0", 0)
        ' GL sits 30 above the style 4 level line drawn at height w1 left of the upright.
        Nprint(g, motoV(0, 0), motoV(0, 1) - w1 - 30, "GL", 0)

    End Sub

    ''' <summary>
    ''' The base runs from x 90 to 190 on y 300, and the top from vertex 2 at x 110 to vertex 3 at x
    ''' 160 on y 100.
    ''' </summary>
    Sub yoh_draw_exp_b(ByRef g As Graphics)
        Dim lh, w1, w2, w3, h1 As Integer
        Dim motoV(,) As Single
        ReDim motoV(7, 1)
        Dim pnts() As Point

        lh = 150 : w1 = 50 : w2 = 100 : w3 = 50 : h1 = 30
        motoV(0, 0) = 90 : motoV(0, 1) = 300
        motoV(1, 0) = motoV(0, 0) + w2 : motoV(1, 1) = motoV(0, 1)
        motoV(2, 0) = motoV(1, 0) - w3 - h1 : motoV(2, 1) = motoV(0, 1) - lh - w1
        motoV(3, 0) = motoV(2, 0) + w3 : motoV(3, 1) = motoV(2, 1)

        ' Five points trace vertices 0, 1, 3, 2 and repeat 0 to close.
        ReDim pnts(4)
        pnts(0).X = PicScale * motoV(0, 0) : pnts(0).Y = PicScale * motoV(0, 1)
        pnts(1).X = PicScale * motoV(1, 0) : pnts(1).Y = PicScale * motoV(1, 1)
        pnts(2).X = PicScale * motoV(3, 0) : pnts(2).Y = PicScale * motoV(3, 1)
        pnts(3).X = PicScale * motoV(2, 0) : pnts(3).Y = PicScale * motoV(2, 1)
        pnts(4).X = PicScale * motoV(0, 0) : pnts(4).Y = PicScale * motoV(0, 1)

        Dim bLightGray As System.Drawing.Brush = New SolidBrush(Color.LightGray)
        g.FillPolygon(bLightGray, pnts)
        bLightGray.Dispose()

        'âîå`ÅCîÿï¿
        Nline(g, motoV(0, 0), motoV(0, 1), motoV(1, 0), motoV(1, 1), 0, 0, 1)
        Nline(g, motoV(0, 0), motoV(0, 1), motoV(2, 0), motoV(2, 1), 0, 0, 1)
        Nline(g, motoV(1, 0), motoV(1, 1), motoV(3, 0), motoV(3, 1), 0, 0, 1)
        Nline(g, motoV(2, 0), motoV(2, 1), motoV(3, 0), motoV(3, 1), 0, 0, 1)

        '<- ÇÃë}ì¸
        Nline(g, motoV(0, 0), motoV(0, 1) + 30, motoV(1, 0), motoV(1, 1) + 30, 3, 0, 1)
        Nline(g, motoV(0, 0), motoV(0, 1) + 15, motoV(0, 0), motoV(0, 1) + 30, 3, 0, 1)
        Nline(g, motoV(1, 0), motoV(1, 1) + 15, motoV(1, 0), motoV(1, 1) + 30, 3, 0, 1)
        ' T1 labels the full base width w2 = 100; / is floating division here, placing the label
        ' near x 130.
        Nprint(g, motoV(0, 0) + w2 / 2 - 10, motoV(0, 1) + 40, "T1", 0)
        'ë´åã
        Nline(g, motoV(0, 0) - 40, motoV(0, 1), motoV(0, 0) - 40, motoV(2, 1), 3, 0, 1)
        ' The left dimension at x 50 gives H2 = w1 and H1 = lh, as in the first sketch.
        Nline(g, motoV(0, 0) - 40, motoV(0, 1), motoV(0, 0) - 25, motoV(0, 1), 3, 0, 1)
        Nline(g, motoV(0, 0) - 40, motoV(0, 1) - w1, motoV(0, 0) - 25, motoV(0, 1) - w1, 3, 0, 1)
        Nline(g, motoV(0, 0) - 40, motoV(2, 1), motoV(0, 0) - 25, motoV(2, 1), 3, 0, 1)
        Nprint(g, motoV(0, 0) - 80, motoV(2, 1) + 60, "H1", 0)
        Nprint(g, motoV(0, 0) - 80, motoV(0, 1) - 40, "H2", 0)

        '<- ÇÃë}ì¸
        Nline(g, motoV(2, 0), motoV(2, 1) - 30, motoV(1, 0), motoV(2, 1) - 30, 3, 0, 1)
        ' The top row ticks x 110, 160 and 190: T2 is the top width w3 = 50, and T3 the horizontal
        ' offset h1 = 30 of the right face.
        Nline(g, motoV(2, 0), motoV(2, 1) - 15, motoV(2, 0), motoV(2, 1) - 30, 3, 0, 1)
        Nline(g, motoV(3, 0), motoV(2, 1) - 15, motoV(3, 0), motoV(2, 1) - 30, 3, 0, 1)
        Nline(g, motoV(1, 0), motoV(2, 1) - 15, motoV(1, 0), motoV(2, 1) - 30, 3, 0, 1)
        Nprint(g, motoV(2, 0), motoV(2, 1) - 60, "T2", 0)
        Nprint(g, motoV(3, 0), motoV(2, 1) - 60, "T3", 0)

        ' β reference from vertex 3 with its arrow 50 along; the second arrow at offset 90 is 20
        ' tall, matching the rise of the style 4 line below, and is labelled H0.
        Nline(g, motoV(3, 0), motoV(3, 1), motoV(3, 0) + 70, motoV(3, 1), 3, 0, 1)
        Nline(g, motoV(3, 0) + 50, motoV(3, 1), motoV(3, 0) + 50, motoV(3, 1) - 10, 3, 0, 1)
        Nline(g, motoV(3, 0) + 50, motoV(3, 1) - 10, motoV(3, 0) + 45, motoV(3, 1) - 5, 3, 0, 1)
        Nline(g, motoV(3, 0) + 50, motoV(3, 1) - 10, motoV(3, 0) + 55, motoV(3, 1) - 5, 3, 0, 1)

        Nline(g, motoV(3, 0) + 80, motoV(3, 1), motoV(3, 0) + 100, motoV(3, 1), 3, 0, 1)
        Nline(g, motoV(3, 0) + 90, motoV(3, 1), motoV(3, 0) + 90, motoV(3, 1) - 20, 3, 0, 1)
        Nline(g, motoV(3, 0) + 90, motoV(3, 1) - 20, motoV(3, 0) + 85, motoV(3, 1) - 15, 3, 0, 1)
        Nline(g, motoV(3, 0) + 90, motoV(3, 1) - 20, motoV(3, 0) + 95, motoV(3, 1) - 15, 3, 0, 1)

        '1 L1--ÇÃïîï™éåÇË
        Nline(g, motoV(0, 0) - 20, motoV(0, 1) - w1, motoV(0, 0) + 5, motoV(0, 1) - w1, 4, 0, 1)

        ' Rises 20 over 80 units from vertex 3, then runs level for 30.
        Nline(g, motoV(3, 0), motoV(3, 1), motoV(3, 0) + 80, motoV(3, 1) - 20, 4, 0, 1)
        Nline(g, motoV(3, 0) + 80, motoV(3, 1) - 20, motoV(3, 0) + 110, motoV(3, 1) - 20, 4, 0, 1)
        Nprint(g, motoV(0, 0) - 30, motoV(0, 1) - w1 - 30, "GL", 0)
        Nprint(g, motoV(3, 0) + 30, motoV(3, 1) + 5, "β", 0)
        Nprint(g, motoV(3, 0) + 80, motoV(3, 1) + 5, "H0", 0)

    End Sub

End Module
