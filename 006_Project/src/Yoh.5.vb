' Lays out one printed page of a retaining-wall check on a Graphics surface through the RC6Mod
' print helpers. It covers the ordinary case, or the seismic case when load_flg is 1. For the
' seismic case it first copies res3 and res4 over res1 and res2, so every later index reads that
' case. A summary block and, when opt(14) is 0, a member table with its grid are printed to the
' right of a 40-character area. The cursor then returns, and a breakdown is written in two passes:
' the labels first, then the numbers on the same rows. Last, the print scale is changed and the
' wall figure is drawn by yoh_182_a or yoh_182_b.
Imports System.Math
Imports C1.C1Pdf

Partial Public Module Yoh

    ''' <summary>
    ''' res1 holds the scalar stability results by index: 0 coefficient, 1–3 and 26 weights, 5/6 and
    ''' 18/19 force components, 8/9 moments, 10/11 safety factors, 12/13 d and e, 14/15 contact
    ''' pressures, 25 e/L. res2 holds member results, with a row per quantity and a column per
    ''' section 0–3.
    ''' </summary>
    Private Sub yoh_181(ByVal g As Graphics, ByVal datf() As Single, ByVal bar_pla() As Integer, ByVal opt() As Integer, ByVal res1() As Single, ByVal res2(,) As Single, ByVal res3() As Single, ByVal res4(,) As Single, ByVal title As String, ByVal kei_mat() As Integer, ByVal load_flg As Integer)
        Dim txt As String = Nothing
        Dim s(7) As String
        ' All three fonts are disposed at the end of the method, so an early exit would leave them
        ' undisposed.
        Dim fnt As New Font(RC6Mod.pr_font_name, CSng(RC6Mod.pr_font_size1))
        Dim fnt_small As New Font(RC6Mod.pr_font_name, CSng(0.7 * RC6Mod.pr_font_size1))
        Dim fnt_goth As New Font("ＭＳ ゴシック", CSng(RC6Mod.pr_font_size1))
        ' Text is printed at scale 1. The scale is changed only at the end, for the figure.
        RC6Mod.pr_scale_x = 1
        RC6Mod.pr_scale_y = 1
        RC6Mod.pr_title_print(g, title, 0)
        Dim i, j As Integer
        If load_flg = 0 Then
            s(0) = "● 常時に関する計算"
        Else
            s(0) = "● 地震時に関する計算"
            ' Arrays passed ByVal still share their elements with the caller, so this copy
            ' overwrites the caller's res1 and res2 contents with the seismic results.
            For i = 0 To Rn
                res1(i) = res3(i)
            Next
            For i = 0 To 5
                For j = 0 To 3
                    res2(i, j) = res4(i, j)
                Next
            Next
        End If
        RC6Mod.pr_print1(g, fnt_goth, 2, 2, s(0))
        Dim ln, org_x, val, wk As Single
        Dim u_m, u_kn, u_knm, u_knm2 As String
        Dim area_w As Single = 40
        ' org_x is kept so the breakdown section can return to the left margin after the
        ' right-hand summary.
        org_x = RC6Mod.cur_x
        RC6Mod.cur_x = org_x + area_w * RC6Mod.chrx
        ln = 15
        ' With opt(14) = 0 the member table follows the summary, and the summary starts at row 2
        ' rather than 5.
        If opt(14) = 0 Then
            ln = 2
        Else
            ln = 5
        End If
        ' Clearing matters because s(4) is set only when opt(14) is 0, yet all five strings are
        ' printed below.
        For i = 0 To 4
            s(i) = ""
        Next
        s(0) = "土の重量 " & RC6Mod.float_to_str(datf(3), 0)
        s(0) = s(0) & ", コンクリートの重量 " & RC6Mod.float_to_str(datf(20), 0)
        s(1) = "摩擦係数 " & RC6Mod.float_to_str(datf(1), 0)
        If load_flg = 0 Then
            ' A surcharge of 0.001 or less is printed as a plain "0" instead of being formatted.
            If datf(2) > 0.001 Then
                txt = RC6Mod.float_to_str(datf(2), 0)
            Else
                txt = "0"
            End If
            s(1) = s(1) & ", 表面載荷 " & txt
        Else
            s(1) = s(1) & ", 設計震度 " & RC6Mod.float_to_str(datf(21), 0)
        End If
        ' The opt(12) = 3 test comes first, so the trial-wedge note wins even in the seismic case.
        ' Otherwise every seismic run is labelled Mononobe–Okabe, whatever opt(12) holds.
        If opt(12) > 0 Or load_flg = 1 Then
            txt = RC6Mod.float_to_str(datf(17), 0) & "ﾟ"
            s(2) = "内部摩擦角 " & txt
            If opt(12) = 3 Then
                s(2) = s(2) & "(試行くさび法による)"
            ElseIf load_flg = 1 Then
                s(2) = s(2) & "(物部・岡部式による)"
            ElseIf opt(12) = 1 Then
                s(2) = s(2) & "(クーロン土圧式による)"
            ElseIf opt(12) = 2 Then
                s(2) = s(2) & "(ランキン土圧式による)"
            End If
        Else
            s(2) = "(土圧係数は直接入力による)"
        End If
        s(3) = "安定計算用の土圧係数 " & Format(res1(0), "#0.000")
        If opt(14) = 0 Then
            s(4) = "壁体計算用の土圧係数 " & Format(res1(31), "#0.000")
        End If
        For i = 0 To 4
            RC6Mod.pr_print1(g, fnt, pp(ln), 2, s(i))
        Next
        For i = 0 To 2
            s(i) = yoh_183(RC6Mod.t_to_kn(res1(1 + i)), 4)
        Next
        s(0) = "W1  =" & s(0)
        If opt(14) = 0 Then
            s(1) = ", W2  =" & s(1)
            s(2) = ", W3  =" & s(2)
        Else
            s(1) = ""
            s(2) = ""
        End If
        RC6Mod.pr_print1(g, fnt, pp(ln), 2, s(0) & s(1) & s(2))
        ' W4 appears only under the same opt(14)/opt(13) condition that adds its moment term in
        ' the Mr breakdown.
        If opt(14) = 0 And opt(13) = 1 Then
            s(0) = "W4  =" & yoh_183(RC6Mod.t_to_kn(res1(26)), 4) & ", "
        Else
            s(0) = ""
        End If
        s(1) = "PH  =" & yoh_183(RC6Mod.t_to_kn(res1(5)), 4)
        s(2) = ", PV  =" & yoh_183(RC6Mod.t_to_kn(res1(18)), 4)
        RC6Mod.pr_print1(g, fnt, pp(ln), 2, s(0) & s(1) & s(2))
        ' In the seismic case, res1(6) holds the inertia force PE instead of the surcharge
        ' component PH'.
        If load_flg = 0 Then
            s(0) = "PH' =" & yoh_183(RC6Mod.t_to_kn(res1(6)), 4)
            s(1) = ", PV' =" & yoh_183(RC6Mod.t_to_kn(res1(19)), 4)
            RC6Mod.pr_print1(g, fnt, pp(ln), 2, s(0) & s(1))
        Else
            s(0) = "PE  =" & yoh_183(RC6Mod.t_to_kn(res1(6)), 4)
            RC6Mod.pr_print1(g, fnt, pp(ln), 2, s(0))
        End If
        s(0) = "Mt  =" & yoh_183(RC6Mod.t_to_kn(res1(8)), 5)
        s(1) = ", Mr  =" & yoh_183(RC6Mod.t_to_kn(res1(9)), 5)
        RC6Mod.pr_print1(g, fnt, pp(ln), 2, s(0) & s(1))
        s(0) = "d   =" & yoh_183(res1(12), 1)
        s(1) = ", e   =" & yoh_183(res1(13), 1)
        RC6Mod.pr_print1(g, fnt, pp(ln), 2, s(0) & s(1))
        s(0) = "e/L =" & yoh_183(res1(25), 1)
        ' 1/6 is the middle-third limit, and the same test later chooses which contact-pressure
        ' formula is listed.
        If res1(25) < 1 / 6 Then
            s(1) = " < 1/6"
        Else
            s(1) = " > 1/6"
        End If
        ' The summary shows whichever of res1(14) and res1(15) is larger as σmax.
        If res1(14) > res1(15) Then
            val = res1(14)
        Else
            val = res1(15)
        End If
        val = RC6Mod.t_to_kn(val)
        s(2) = ", σmax =  " & LTrim(yoh_183(val, 5))
        ' The allowable value datf(18) is multiplied by load_flg + 1, so it doubles in the seismic
        ' case, for example 300 becomes 600. When datf(18) is 0.001 or less, no comparison is
        ' printed.
        If datf(18) > 0.001F Then
            RC6Mod.num_out_50((load_flg + 1) * datf(18), txt)
            If val < (load_flg + 1) * datf(18) Then
                s(3) = " < "
            Else
                s(3) = " > "
            End If
            s(3) = s(3) & Trim(txt)
        Else
            s(3) = ""
        End If
        RC6Mod.pr_print1(g, fnt, pp(ln), 2, s(0) & s(1) & s(2) & s(3))
        s(0) = "転倒安全率" & yoh_183(res1(10), 1)
        s(1) = ", 滑動安全率" & yoh_183(res1(11), 1)
        RC6Mod.pr_print1(g, fnt, pp(ln), 2, s(0) & s(1))
        If opt(14) = 0 Then
            ' Only the first header call goes through pp. The later calls pass ln directly, so M,
            ' Q and the reinforcement heading share one row, as do the second-row headers.
            RC6Mod.pr_print1(g, fnt, pp(ln), 14, "M")
            RC6Mod.pr_print1(g, fnt, ln, 22, "Q")
            RC6Mod.pr_print1(g, fnt, ln, 31, "配筋")
            RC6Mod.pr_print1(g, fnt, pp(ln), 11, "(     )")
            RC6Mod.pr_print1(g, fnt, ln, 29, "( 検定 )")
            RC6Mod.pr_print1(g, fnt, ln, 13.5F, "at")
            ' Section i reads res2 column i and the bar data at bar_pla(i), bar_pla(4 + i) and
            ' bar_pla(8 + i).
            For i = 0 To 3
                For j = 0 To 7
                    s(j) = ""
                Next
                If i = 0 Then
                    s(0) = "壁体基部"
                ElseIf i = 1 Then
                    s(0) = "壁体中間"
                ElseIf i = 2 Then
                    s(0) = "底版前部"
                Else
                    s(0) = "底版後部"
                End If
                ' A footing part whose length, datf(6) front or datf(7) back, is below 0.001 keeps
                ' its name but prints no values.
                If i = 2 And datf(6) < 0.001F Then
                ElseIf i = 3 And datf(7) < 0.001F Then
                Else
                    ' Rows 0 and 2 are printed as forces converted to kN. Rows 1 and 3 are
                    ' multiplied by 100 and shown in parentheses.
                    For j = 0 To 3
                        If j = 0 Or j = 2 Then
                            s(j + 1) = yoh_183(RC6Mod.t_to_kn(res2(j, i)), 4)
                        Else
                            RC6Mod.num_out_50(100.0 * res2(j, i), s(j + 1))
                            s(j + 1) = "(" & s(j + 1) & ")"
                        End If
                    Next
                    s(5) = "(" & yoh_183(res2(5, i), 1) & ")"
                    If bar_pla(i) > 0 Then
                        s(6) = kei(bar_pla(4 + i)) & at_n(bar_pla(8 + i))
                    End If
                    ' The mid-wall section notes its height as datf(14) times H.
                    If i = 1 Then
                        s(7) = "(" & Format(datf(14), "0.00") & "*H)"
                    End If
                End If
                s(4) = ""
                ' Each section takes two printed rows, matching the grid below, whose horizontal
                ' lines fall every two rows.
                RC6Mod.pr_print4(g, fnt, pp(ln), 1, s(0), 11, s(1), 19, s(3), 28, s(6))
                RC6Mod.pr_print4(g, fnt, pp(ln), 1, s(7), 11, s(2), 19, s(4), 30, s(5))
            Next
            s(0) = "τmax  壁体"
            s(1) = "       底版"
            ' With built-in materials the allowable shear is derived from the strength datf(19).
            ' For example, 24 gives con_use 240 and 240/30 = 8, capped at 4.9 + 2.4 = 7.3. That is
            ' 0.73 for the ordinary case, or 1.095 for the seismic case after the 1.5 factor.
            If RC6Mod.user_mat = 0 Then
                ' con_use and con_g are not declared in this method, so they are module-level and
                ' keep this call's values afterwards.
                con_use = datf(19)
                con_use = 10.0 * con_use
                wk = con_use / 30.0
                If wk > 4.9 + con_use / 100.0 Then
                    wk = 4.9 + con_use / 100.0
                End If
                If load_flg = 1 Then
                    wk = 1.5 * wk
                End If
                wk = 0.1 * wk
            Else
                wk = RC6Mod.user_con(load_flg)
            End If
            con_g = RC6Mod.kn_to_t(datf(20))
            ' A converted unit weight below 2.101 marks the concrete "Lc". The 0.9 reduction
            ' applies only to the built-in allowable, not to user_con.
            If con_g < 2.101F Then
                If RC6Mod.user_mat = 0 Then
                    wk = 0.9 * wk
                End If
                s(3) = "Lc"
            Else
                s(3) = "Fc"
            End If
            s(3) = "( " & s(3) & RC6Mod.float_to_str(datf(19), 0) & " )"
            s(4) = yoh_183(RC6Mod.kgcm2_to_nmm2(res2(4, 0)), 0)
            ' The footing reports the larger shear stress of its front and back parts.
            If res2(4, 2) > res2(4, 3) Then
                val = res2(4, 2)
            Else
                val = res2(4, 3)
            End If
            val = RC6Mod.kgcm2_to_nmm2(val)
            s(5) = yoh_183(val, 0)
            If RC6Mod.kgcm2_to_nmm2(res2(4, 0)) < wk Then
                s(6) = " <"
            Else
                s(6) = " >"
            End If
            If val < wk Then
                s(7) = " <"
            Else
                s(7) = " >"
            End If
            s(6) = s(6) & yoh_183(wk, 0)
            s(7) = s(7) & yoh_183(wk, 0)
            RC6Mod.pr_print1(g, fnt, pp(ln), 1, s(0) & s(4) & s(6))
            RC6Mod.pr_print2(g, fnt, pp(ln), 1, s(1) & s(5) & s(7), 26, s(3))
            ' The grid is drawn at a fixed row 15 whatever ln reached. Verticals fall at columns
            ' 11, 19 and 27.
            ln = 15
            ' The box spans rows 15 to 27. The verticals stop at row 25, leaving the bottom two
            ' rows undivided.
            RC6Mod.pr_box(g, 0, ln * RC6Mod.line_h, 40 * RC6Mod.chrx, (ln + 12) * RC6Mod.line_h, 1)
            For i = 0 To 4
                RC6Mod.pr_line(g, 0, (ln + 2 + 2 * i) * RC6Mod.line_h, 40 * RC6Mod.chrx, (ln + 2 + 2 * i) * RC6Mod.line_h, 0, 1)
            Next
            For i = 0 To 2
                RC6Mod.pr_line(g, (11 + 8 * i) * RC6Mod.chrx, ln * RC6Mod.line_h, (11 + 8 * i) * RC6Mod.chrx, (ln + 10) * RC6Mod.line_h, 0, 1)
            Next
        End If
        RC6Mod.cur_x = org_x
        ' The labels start from row 27, and the values restart from 28 further down. Each branch
        ' on load_flg, opt(13), opt(14) and opt(16) here must be mirrored in the value pass, or
        ' the numbers land beside the wrong labels.
        ln = 27
        RC6Mod.pr_print1(g, fnt_goth, pp(ln), 5, "安定計算の内訳")
        RC6Mod.pr_print3(g, fnt, pp(ln), 5, "PA   =", 37, "=", 50, "(安定計算用の土圧合力)")
        RC6Mod.pr_print3(g, fnt, pp(ln), 5, "PH   =", 37, "=", 50, "(PA の水平成分)")
        RC6Mod.pr_print3(g, fnt, pp(ln), 5, "PV   =", 37, "=", 50, "(PA の鉛直成分)")
        If load_flg = 0 Then
            RC6Mod.pr_print3(g, fnt, pp(ln), 5, "PA'  =", 37, "=", 50, "(安定計算用の上載荷重合力)")
            RC6Mod.pr_print3(g, fnt, pp(ln), 5, "PH'  =", 37, "=", 50, "(PA'の水平成分)")
            RC6Mod.pr_print3(g, fnt, pp(ln), 5, "PV'  =", 37, "=", 50, "(PA'の鉛直成分)")
        Else
            RC6Mod.pr_print3(g, fnt, pp(ln), 5, "PE   =", 37, "=", 50, "(自重による地震力. k･W )")
        End If
        RC6Mod.pr_print3(g, fnt, pp(ln), 5, "Mt   =", 37, "(      )", 50, "(PH による転倒モーメント)")
        If load_flg = 0 Then
            s(0) = "(PH'による転倒モーメント)"
        Else
            s(0) = "(PE による転倒モーメント)"
        End If
        RC6Mod.pr_print2(g, fnt, pp(ln), 37, "(      )", 50, s(0))
        RC6Mod.pr_print2(g, fnt, pp(ln), 37, "=", 50, "(全転倒モーメント)")
        If opt(14) = 0 Then
            s(0) = "(W1･W2 による抵抗モーメント)"
        Else
            s(0) = "(W1 による抵抗モーメント)"
        End If
        RC6Mod.pr_print3(g, fnt, pp(ln), 5, "Mr   =", 37, "(      )", 50, s(0))
        If opt(14) = 0 Then
            If opt(13) = 0 Then
                s(0) = "(W3 による抵抗モーメント)"
            Else
                s(0) = "(W3･W4  による抵抗モーメント)"
            End If
            RC6Mod.pr_print2(g, fnt, pp(ln), 37, "(      )", 50, s(0))
        End If
        If load_flg = 0 Then
            s(0) = "(PV･PV' による抵抗モーメント)"
        Else
            s(0) = "(PV による抵抗モーメント)"
        End If
        RC6Mod.pr_print2(g, fnt, pp(ln), 37, "(      )", 50, s(0))
        RC6Mod.pr_print2(g, fnt, pp(ln), 37, "=", 50, "(全抵抗モーメント)")
        RC6Mod.pr_print3(g, fnt, pp(ln), 5, "転倒安全率", 37, "=", 50, "(Mr/Mt)")
        If opt(16) = 0 Then
            s(0) = "(底面摩擦による滑動抵抗. μ･∑W )"
        Else
            s(0) = "(突起による滑動抵抗. 土＋底面 )"
        End If
        RC6Mod.pr_print3(g, fnt, pp(ln), 5, "Hr   =", 37, "(      )", 50, s(0))
        RC6Mod.pr_print2(g, fnt, pp(ln), 37, "(      )", 50, "(前面受動土圧による滑動抵抗)")
        RC6Mod.pr_print2(g, fnt, pp(ln), 37, "=", 50, "(全滑動抵抗力)")
        If load_flg = 0 Then
            s(0) = "(Hr/(PH+PH') )"
        Else
            s(0) = "(Hr/(PH+PE) )"
        End If
        RC6Mod.pr_print3(g, fnt, pp(ln), 5, "滑動安全率", 37, "=", 50, s(0))
        RC6Mod.pr_print3(g, fnt, pp(ln), 5, "d    =", 37, "=", 50, "(合力作用位置. (Mr-Mt)/∑W )")
        RC6Mod.pr_print3(g, fnt, pp(ln), 5, "e    =", 37, "=", 50, "(偏心距離. L/2-d )")
        ' The σ lines use ln + 1 and ln + 2 without advancing ln, because nothing else follows in
        ' the label pass.
        RC6Mod.pr_print2(g, fnt, pp(ln), 5, "e/L  =", 37, "=")
        If res1(25) < 1 / 6 Then
            RC6Mod.pr_print3(g, fnt, ln + 1, 5, "σmax", 37, "=", 50, "(最大接地圧. (ΣW/L)･(1+6e/L) )")
            RC6Mod.pr_print3(g, fnt, ln + 2, 5, "σmin", 37, "=", 50, "(最小接地圧. (ΣW/L)･(1-6e/L) )")
        Else
            RC6Mod.pr_print3(g, fnt, ln + 1, 5, "σmax", 37, "=", 50, "(最大接地圧. (ΣW/d)･2/3 )")
        End If
        ' wk is reused as a length in metres, scaled by 0.001. For example, 500 + 1500 + 400 gives
        ' 2.4. It serves as the PV lever arm at the PV moment line. When opt(14) is 1, the arm is
        ' datf(8) − datf(15)/3, and wk is later reset to datf(8) for L.
        If opt(14) = 0 Then
            wk = 0.001 * (datf(6) + datf(7) + datf(8))
        Else
            wk = 0.001 * (datf(8) - datf(15) / 3.0)
        End If
        ln = 28
        u_kn = "kN"
        u_m = "m"
        u_knm = "kN･m"
        u_knm2 = "kN/m2"
        ' The PA line shows K × γ × H × 1/2. The missing square of H comes from the small "2"
        ' printed near the end of the method.
        s(0) = yoh_183(res1(0), 1) & "×"
        s(1) = yoh_183(datf(3), 3) & "×"
        s(2) = yoh_183(res1(16), 0) & " ×1/2"
        val = res1(0) * datf(3) * res1(16) * res1(16) / 2.0
        s(3) = yoh_183(val, 5)
        RC6Mod.pr_print4(g, fnt, pp(ln), 11, s(0), 18, s(1), 24, s(2), 38, s(3) & u_kn)
        For i = 0 To 1
            ' Adding 0.001 before the one-decimal format nudges the angle up, so a stored 14.9499
            ' prints as "15.0".
            s(4) = Format(res1(17) + 0.001F, "#0.0") & "ﾟ"
            If i = 0 Then
                s(4) = "cos" & s(4)
            Else
                s(4) = "sin" & s(4)
            End If
            ' 5 + 13·i picks res1(5) for the horizontal component, then res1(18) for the vertical
            ' one.
            s(5) = yoh_183(RC6Mod.t_to_kn(res1(5 + 13 * i)), 5) & u_kn
            RC6Mod.pr_print3(g, fnt, pp(ln), 11, s(3) & "×", 19, s(4), 38, s(5))
        Next
        If load_flg = 0 Then
            s(1) = yoh_183(datf(2), 3) & "×"
            s(2) = yoh_183(res1(16), 0)
            val = res1(0) * datf(2) * res1(16)
            s(3) = yoh_183(val, 5)
            RC6Mod.pr_print4(g, fnt, pp(ln), 11, s(0), 18, s(1), 24, s(2), 38, s(3))
            For i = 0 To 1
                s(4) = Format(res1(17) + 0.001F, "#0.0") & "ﾟ"
                If i = 0 Then
                    s(4) = "cos" & s(4)
                Else
                    s(4) = "sin" & s(4)
                End If
                s(5) = yoh_183(RC6Mod.t_to_kn(res1(6 + 13 * i)), 5)
                RC6Mod.pr_print3(g, fnt, pp(ln), 11, s(3) & "×", 19, s(4), 38, s(5))
            Next
        Else
            s(1) = yoh_183(datf(21), 1) & "×"
            ' The seismic force is shown as k times the total weight res1(4) less PV, with the
            ' result taken from res1(6).
            s(2) = yoh_183(RC6Mod.t_to_kn(res1(4) - res1(18)), 5)
            s(3) = yoh_183(RC6Mod.t_to_kn(res1(6)), 5)
            RC6Mod.pr_print3(g, fnt, pp(ln), 11, s(1), 18, s(2), 38, s(3))
        End If
        ' Column 11 − i moves the second line one place left, so its leading "+" does not shift
        ' the digits.
        For i = 0 To 1
            s(0) = yoh_183(RC6Mod.t_to_kn(res1(5 + i)), 5) & "×"
            s(1) = yoh_183(res1(20 + i), 0)
            If i = 1 Then
                s(0) = "+" & s(0)
            End If
            s(2) = yoh_183(RC6Mod.t_to_kn(res1(5 + i) * res1(20 + i)), 5)
            RC6Mod.pr_print3(g, fnt, pp(ln), 11 - i, s(0), 18, s(1), 38, s(2))
        Next
        s(0) = yoh_183(RC6Mod.t_to_kn(res1(8)), 5) & u_knm
        RC6Mod.pr_print1(g, fnt, pp(ln), 38, s(0))
        If opt(14) = 0 Then
            s(0) = yoh_183(RC6Mod.t_to_kn(res1(1)), 5) & "×"
            s(1) = Trim(yoh_183(res1(22), 0)) & " + "
            s(2) = Trim(yoh_183(RC6Mod.t_to_kn(res1(2)), 5)) & "×"
            s(2) = s(2) & Trim(yoh_183(res1(23), 0))
            s(3) = yoh_183(RC6Mod.t_to_kn(res1(1) * res1(22) + res1(2) * res1(23)), 5)
            RC6Mod.pr_print2(g, fnt, pp(ln), 11, s(0) & s(1) & s(2), 38, s(3))
            s(0) = "+" & yoh_183(RC6Mod.t_to_kn(res1(3)), 5) & "×"
            s(1) = Trim(yoh_183(res1(24), 0))
            If opt(13) = 1 Then
                s(1) = s(1) & " + "
                s(2) = Trim(yoh_183(RC6Mod.t_to_kn(res1(26)), 5)) & "×"
                s(2) = s(2) & Trim(yoh_183(res1(27), 0))
                s(3) = yoh_183(RC6Mod.t_to_kn(res1(3) * res1(24) + res1(26) * res1(27)), 5)
            Else
                s(2) = ""
                s(3) = yoh_183(RC6Mod.t_to_kn(res1(3) * res1(24)), 5)
            End If
            RC6Mod.pr_print2(g, fnt, pp(ln), 10, s(0) & s(1) & s(2), 38, s(3))
        Else
            s(0) = yoh_183(RC6Mod.t_to_kn(res1(1)), 5) & "×"
            s(1) = Trim(yoh_183(res1(22), 0))
            s(3) = yoh_183(RC6Mod.t_to_kn(res1(1) * res1(22)), 5)
            RC6Mod.pr_print2(g, fnt, pp(ln), 11, s(0) & s(1), 38, s(3))
        End If
        ' res1(19) is added even in the seismic case, where it comes from the copied seismic
        ' results.
        s(0) = "+" & yoh_183(RC6Mod.t_to_kn(res1(18) + res1(19)), 5) & "×"
        s(1) = Trim(yoh_183(wk, 0))
        s(2) = yoh_183(RC6Mod.t_to_kn((res1(18) + res1(19)) * wk), 5)
        RC6Mod.pr_print2(g, fnt, pp(ln), 10, s(0) & s(1), 38, s(2))
        s(3) = yoh_183(RC6Mod.t_to_kn(res1(9)), 5) & u_knm
        RC6Mod.pr_print1(g, fnt, pp(ln), 38, s(3))
        s(0) = yoh_183(RC6Mod.t_to_kn(res1(9)), 5) & " / "
        s(1) = Trim(yoh_183(RC6Mod.t_to_kn(res1(8)), 5))
        s(2) = yoh_183(res1(10), 1)
        RC6Mod.pr_print2(g, fnt, pp(ln), 15, s(0) & s(1), 38, s(2))
        ' opt(16) chooses between base friction μ·ΣW and the two shear-key terms res1(29) +
        ' res1(30).
        If opt(16) = 0 Then
            s(0) = yoh_183(datf(1), 1) & "×"
            s(1) = Trim(yoh_183(RC6Mod.t_to_kn(res1(4)), 5))
            val = datf(1) * res1(4)
            s(2) = yoh_183(RC6Mod.t_to_kn(val), 5)
            RC6Mod.pr_print2(g, fnt, pp(ln), 11, s(0) & s(1), 38, s(2))
        Else
            s(0) = yoh_183(RC6Mod.t_to_kn(res1(29)), 5) & " + "
            s(1) = Trim(yoh_183(RC6Mod.t_to_kn(res1(30)), 5))
            val = res1(29) + res1(30)
            s(2) = yoh_183(RC6Mod.t_to_kn(val), 5)
            RC6Mod.pr_print2(g, fnt, pp(ln), 11, s(0) & s(1), 38, s(2))
        End If
        s(0) = yoh_183(RC6Mod.t_to_kn(res1(28)), 5)
        RC6Mod.pr_print2(g, fnt, pp(ln), 10, "+" & s(0), 38, s(0))
        ' The passive resistance res1(28) is added before conversion, so the total is converted
        ' once, in the same units as its parts.
        val += res1(28)
        s(0) = yoh_183(RC6Mod.t_to_kn(val), 5)
        RC6Mod.pr_print1(g, fnt, pp(ln), 38, s(0) & u_kn)
        s(0) = s(0) & " / "
        s(1) = Trim(yoh_183(RC6Mod.t_to_kn(res1(5) + res1(6)), 5))
        s(2) = yoh_183(res1(11), 1)
        RC6Mod.pr_print2(g, fnt, pp(ln), 15, s(0) & s(1), 38, s(2))
        s(0) = "( " & Trim(yoh_183(RC6Mod.t_to_kn(res1(9)), 5)) & " - "
        s(1) = Trim(yoh_183(RC6Mod.t_to_kn(res1(8)), 5)) & " ) / "
        s(2) = Trim(yoh_183(RC6Mod.t_to_kn(res1(4)), 5))
        s(3) = yoh_183(res1(12), 1) & u_m
        RC6Mod.pr_print3(g, fnt, pp(ln), 12, s(0), 20, s(1) & s(2), 38, s(3))
        ' From here wk is the base width L used in e = L/2 − d and in the contact-pressure lines.
        If opt(14) = 1 Then
            wk = 0.001 * datf(8)
        End If
        s(0) = yoh_183(wk / 2.0, 1) & " - "
        s(1) = Trim(yoh_183(res1(12), 1))
        s(2) = yoh_183(res1(13), 1)
        RC6Mod.pr_print2(g, fnt, pp(ln), 13, s(0) & s(1), 38, s(2) & u_m)
        s(2) = s(2) & " / "
        s(3) = Trim(yoh_183(wk, 1))
        s(4) = yoh_183(res1(25), 1)
        If res1(25) < 1 / 6 Then
            s(5) = "< 1/6"
        Else
            s(5) = "> 1/6"
        End If
        RC6Mod.pr_print3(g, fnt, pp(ln), 13, s(2) & s(3), 38, s(4), 50, s(5))
        ' Within the middle third the pressures are ΣW/L·(1 ± 6e/L). For example, e/L = 0.1 gives
        ' the factors 1.6 and 0.4, paired with the larger and the smaller of res1(14) and
        ' res1(15).
        If res1(25) < 1 / 6 Then
            s(0) = "( " & Trim(yoh_183(RC6Mod.t_to_kn(res1(4)), 5)) & " / "
            s(1) = Trim(yoh_183(wk, 1)) & " )×"
            For i = 0 To 1
                If i = 0 Then
                    s(2) = Trim(yoh_183(1.0 + 6.0 * res1(25), 1))
                    If res1(14) > res1(15) Then
                        val = res1(14)
                    Else
                        val = res1(15)
                    End If
                Else
                    s(2) = Trim(yoh_183(1.0 - 6.0 * res1(25), 1))
                    If res1(14) > res1(15) Then
                        val = res1(15)
                    Else
                        val = res1(14)
                    End If
                End If
                s(3) = yoh_183(RC6Mod.t_to_kn(val), 5) & u_knm2
                RC6Mod.pr_print2(g, fnt, pp(ln), 12, s(0) & s(1) & s(2), 38, s(3))
            Next
        Else
            ' Outside the middle third only σmax, from res1(14), is listed, with ΣW/d·2/3 as the
            ' formula.
            s(0) = "( " & Trim(yoh_183(RC6Mod.t_to_kn(res1(4)), 5)) & " / "
            s(1) = Trim(yoh_183(res1(12), 1)) & " )×2/3"
            s(2) = yoh_183(RC6Mod.t_to_kn(res1(14)), 5) & u_knm2
            RC6Mod.pr_print2(g, fnt, pp(ln), 12, s(0) & s(1), 38, s(2))
        End If
        ' The small "2" is placed at a fractional row, to stand as the exponent of H on the PA
        ' value line.
        RC6Mod.pr_print1(g, fnt_small, 28.6F, 29, "2")
        ' The figure's 280 drawing units are mapped onto the 40-character area, with the same
        ' factor on both axes so it keeps its proportions.
        RC6Mod.pr_scale_x = area_w * RC6Mod.chrx / 280.0
        RC6Mod.pr_scale_y = RC6Mod.pr_scale_x
        If opt(14) = 0 Then
            ' Only the opt(14) = 0 figure gets the bar layout, built by yoh_bar_mat from bar_pla
            ' and kei_mat.
            yoh_182_a(g, datf, opt, res1, yoh_bar_mat(bar_pla, kei_mat), load_flg)
        Else
            yoh_182_b(g, datf, opt, res1, load_flg)
        End If
        fnt.Dispose()
        fnt_small.Dispose()
        fnt_goth.Dispose()
    End Sub

End Module
