' Prints a step-by-step breakdown of cantilever bending moments and shear forces for the wall and
' the rear and front base slabs, and writes the per-record XML output. yoh_184 clears three detail
' arrays and has yoh_detail fill them from the input array datf and a result array. It then prints
' each member, moving the line position forward through pp for every printed line. The index
' layout of detail1 to detail3 is the contract between the two methods, so yoh_detail must run
' before any line is printed. yoh_bar_mat picks one kei_mat entry from bar codes. yoh_190 loops
' over the records, writes one or two Record elements for each, and can then transform the XML
' into HTML with a stylesheet.
Partial Public Module Yoh


    '-------------------------------------------------------------------------------
    '　内訳の計算と描画
    '
    '-------------------------------------------------------------------------------
    Private Sub yoh_184( _
           ByVal g As Graphics, _
           ByVal datf() As Single, _
           ByVal opt() As Integer, _
           ByVal res1() As Single, _
           ByVal res3() As Single, _
           ByVal l_case As Integer _
            )
        ' Each array holds one member's values at fixed indices, such as lengths, load
        ' intensities, and moments and shears at 9 to 14 for the wall. yoh_detail writes only some
        ' indices, depending on the case and the pressure branch.
        Dim detail1(NUM_DETAIL) As Single  ' 壁体の応力計算
        Dim detail2(NUM_DETAIL) As Single  ' 底版後方
        Dim detail3(NUM_DETAIL) As Single  ' 底版前方
        Dim s(4) As String
        ' font2, a fixed gothic face, is used for section headings and font1 for body lines. Both
        ' are disposed at the end of the method.
        Dim font1 As New Font(pr_font_name, pr_font_size1)
        Dim font2 As New Font("ＭＳ ゴシック", pr_font_size1)
        Dim i As Integer

        ' Every entry starts at zero, so any index that yoh_detail leaves untouched prints and
        ' sums as 0.0.
        For i = 0 To NUM_DETAIL
            detail1(i) = 0.0
            detail2(i) = 0.0
            detail3(i) = 0.0
        Next
        ' Case 0 reads results from res1 and any other case reads from res3. l_case also tells
        ' yoh_detail whether to form the surcharge terms or the seismic wall terms.
        If (l_case = 0) Then
            yoh_detail(datf, opt, res1, l_case, detail1, detail2, detail3)
        Else
            yoh_detail(datf, opt, res3, l_case, detail1, detail2, detail3)
        End If

        ' xs is the running line position: each pp(xs) adds 1 before the line is printed, and each
        ' bare xs += 1.0 leaves a blank line between sections. ys1 places headings and
        ' descriptions, and ys2 places the indented formula lines.
        Dim xs As Single = 0.0
        Dim ys1 As Single = 4.0
        Dim ys2 As Single = 7.0

        Call pr_print1(g, font2, pp(xs), ys1, "片持梁の応力の計算式")
        Call pr_print1(g, font1, pp(xs), ys1, "固定端の分布荷重w1(kN/m)・自由端の分布荷重w2(kN/m)・固定端からの荷重の作用長さL(m)")
        Call pr_print1(g, font1, pp(xs), ys1, "の等変分布荷重が作用する時の固定端の曲げM(kN･m)とせん断力Q(kN)は下式で計算される")
        ' Worked: w1 = 10, w2 = 4, L = 3 gives M = (10 + 8) × 9 / 6 = 27 and Q = (10 + 4) × 3 / 2
        ' = 21. In yoh_detail, w1 is the intensity at the fixed end.
        Call pr_print1(g, font1, pp(xs), ys2, "M = ( w1 + 2 × w2 ) × L × L / 6")
        Call pr_print1(g, font1, pp(xs), ys2, "Q = ( w1 + w2 ) × L / 2")
        Call pr_print1(g, font1, pp(xs), ys1, "固定端からD(m)の位置に集中荷重P(kN)が作用する時の固定端の曲げM(kN･m)とせん断力Q(kN)")
        Call pr_print1(g, font1, pp(xs), ys1, "は下式で計算される")
        Call pr_print1(g, font1, pp(xs), ys2, "M = P × D")
        Call pr_print1(g, font1, pp(xs), ys2, "Q = P")

        xs += 1.0
        Call pr_print1(g, font2, pp(xs), ys1, "壁体の応力計算の内訳")
        Call pr_print1(g, font1, pp(xs), ys1, "下端固定・上端自由の単位幅の片持梁として計算する")
        ' detail1(0) is the loaded height H1 + H2 − D1 in metres.
        s(0) = Format$(detail1(0), "###0.000")
        Call pr_print1(g, font1, pp(xs), ys1, "荷重の作用長さ L = " & s(0) & " m")
        s(0) = Format$(detail1(1), "###0.0")
        s(1) = Format$(detail1(2), "0.000")
        s(0) = "荷重の作用角 ( 壁面摩擦角を含む )  θ = " & s(0) & "゜"
        s(1) = ", cosθ = " & s(1)
        Call pr_print1(g, font1, pp(xs), ys1, s(0) & s(1))
        ' With w2 = 0 the load is a triangle peaking at the fixed lower end, so M = w1 L²/6 and Q
        ' = w1 L/2, stored in detail1(9) and detail1(12).
        Call pr_print1(g, font1, pp(xs), ys1, "(A)土圧による三角形荷重 ( 土圧係数 × 土の単位重量 × 作用長さ × cosθ)")
        s(0) = Format$(detail1(3), "0.000")
        s(1) = Format$(datf(3), "###0.0")
        s(2) = Format$(detail1(0), "###0.000")
        s(3) = Format$(detail1(2), "0.000")
        s(4) = Format$(detail1(5), "###0.0") & " kN/m"
        s(0) = "w1 = " & s(0) & " × " & s(1) & " × " & s(2) & " × " & s(3) & " = " & s(4)
        s(0) = s(0) & ", w2 = 0.0 kN/m"
        Call pr_print1(g, font1, pp(xs), ys2, s(0))

        s(0) = "→ M = " & Format$(detail1(9), "###0.0") & " kN･m"
        s(1) = ", Q = " & Format$(detail1(12), "###0.0") & " kN"
        Call pr_print1(g, font1, pp(xs), ys2, s(0) & s(1))

        Call pr_print1(g, font1, pp(xs), ys1, "(B)表面載荷による等分布荷重 ( 土圧係数 × 表面載荷 × cosθ)")
        ' Surcharge term (B) exists only in case 0. Other cases print (B) as zero and add the
        ' seismic term (C) instead.
        If l_case = 0 Then
            ' A surcharge of 0.1 or less prints as zero with no M and Q, but detail1(10) and
            ' detail1(13) still enter the sums below.
            If datf(2) > 0.1 Then
                s(0) = Format$(detail1(3), "0.000")
                s(1) = Format$(datf(2), "###0.0")
                s(2) = Format$(detail1(2), "0.000")
                s(3) = Format$(detail1(6), "###0.0") & " kN/m"
                s(0) = "w1 = w2 = " & s(0) & " × " & s(1) & " × " & s(2) & " = " & s(3)
                Call pr_print1(g, font1, pp(xs), ys2, s(0))

                s(0) = "→ M = " & Format$(detail1(10), "###0.0") & " kN･m"
                s(1) = ", Q = " & Format$(detail1(13), "###0.0") & " kN"
            Else
                s(0) = "w1 = w2 = 0.0 kN/m"
                s(1) = ""
            End If
            Call pr_print1(g, font1, pp(xs), ys2, s(0) & s(1))

            Call pr_print1(g, font1, pp(xs), ys1, "下端に生じる最大応力は (A)+(B) により以下のように算出される")
            ' num_out_41 formats each term into s(). An empty result is replaced by "   0.0" so
            ' every term still appears in the sum line.
            Call num_out_41(detail1(9), s(0))
            Call num_out_41(detail1(10), s(1))
            Call num_out_41(detail1(9) + detail1(10), s(2))
            For i = 0 To 2
                If s(i) = "" Then s(i) = "   0.0"
            Next
            s(2) = s(2) & " kN･m"
            s(0) = "ΣM =" & s(0) & " +" & s(1) & " =" & s(2)
            Call pr_print1(g, font1, pp(xs), ys2, s(0))

            Call num_out_41(detail1(12), s(0))
            Call num_out_41(detail1(13), s(1))
            Call num_out_41(detail1(12) + detail1(13), s(2))
            For i = 0 To 2
                If s(i) = "" Then s(i) = "   0.0"
            Next
            s(2) = s(2) & " kN"
            s(0) = "ΣQ =" & s(0) & " +" & s(1) & " =" & s(2)
            Call pr_print1(g, font1, pp(xs), ys2, s(0))
        Else
            ' Outside case 0, yoh_detail never sets detail1(6), detail1(10) or detail1(13), so
            ' they stay zero in the sums.
            Call pr_print1(g, font1, pp(xs), ys2, "w1 = w2 = 0.0 kN/m")
            Call pr_print1(g, font1, pp(xs), ys1, "(C)壁板の重量により生じる地震力の値 ( 震度 × 壁体重量 )")
            ' datf(21) multiplies sigma_v·L3 and sigma_v·L4 (detail1(7) and detail1(8)) to give
            ' the lower and upper intensities, the same way detail1(11) and detail1(14) are
            ' formed.
            s(0) = Format$(datf(21), "###0.000")
            s(1) = Format$(detail1(7), "###0.0")
            s(2) = Format$(datf(21) * detail1(7), "###0.0") & " kN"
            s(3) = "下端 w1 = " & s(0) & " × " & s(1) & " = " & s(2)
            s(1) = Format$(detail1(8), "###0.0")
            s(2) = Format$(datf(21) * detail1(8), "###0.0") & " kN"
            s(4) = ", 上端 w2 = " & s(0) & " × " & s(1) & " = " & s(2)
            Call pr_print1(g, font1, pp(xs), ys2, s(3) & s(4))

            s(0) = "→ M = " & Format$(detail1(11), "###0.0") & " kN･m"
            s(1) = ", Q = " & Format$(detail1(14), "###0.0") & " kN"
            Call pr_print1(g, font1, pp(xs), ys2, s(0) & s(1))

            Call pr_print1(g, font1, pp(xs), ys1, "下端に生じる最大応力は (A)+(B)+(C) により以下のように算出される")
            Call num_out_41(detail1(9), s(0))
            Call num_out_41(detail1(10), s(1))
            Call num_out_41(detail1(11), s(2))
            Call num_out_41(detail1(9) + detail1(10) + detail1(11), s(3))
            For i = 0 To 3
                If s(i) = "" Then s(i) = "   0.0"
            Next
            s(3) = s(3) & " kN･m"
            s(0) = "ΣM =" & s(0) & " +" & s(1) & " +" & s(2) & " =" & s(3)
            Call pr_print1(g, font1, pp(xs), ys2, s(0))

            Call num_out_41(detail1(12), s(0))
            Call num_out_41(detail1(13), s(1))
            Call num_out_41(detail1(14), s(2))
            Call num_out_41(detail1(12) + detail1(13) + detail1(14), s(3))
            For i = 0 To 3
                If s(i) = "" Then s(i) = "   0.0"
            Next
            s(3) = s(3) & " kN"
            s(0) = "ΣQ =" & s(0) & " +" & s(1) & " +" & s(2) & " =" & s(3)
            Call pr_print1(g, font1, pp(xs), ys2, s(0))
        End If

        xs += 1.0
        Call pr_print1(g, font2, pp(xs), ys1, "底版後部の応力計算の内訳")
        ' The rear slab length datf(7) is in millimetres. Below 0.1 the section is reported as
        ' absent, although yoh_detail still fills detail2.
        If datf(7) < 0.1 Then
            Call pr_print1(g, font1, pp(xs), ys1, "該当する部位がない")
        Else
            Call pr_print1(g, font1, pp(xs), ys1, "左端固定・右端自由の単位幅の片持梁として計算する")
            ' (A) acts upward while (B) to (D) act downward, which is why the totals below
            ' subtract (B) to (D) from (A).
            Call pr_print1(g, font1, pp(xs), ys1, "(A)接地圧により下から上に向けて作用する等変分布荷重")
            s(0) = "左端 w1 = " & Format$(detail2(0), "###0.0") & " kN/m"
            s(1) = ", 右端 w2 = " & Format$(detail2(1), "###0.0") & " kN/m"
            s(2) = ", 荷重の作用長さ L = " & Format$(detail2(2), "###0.000") & " m"
            Call pr_print1(g, font1, pp(xs), ys2, s(0) & s(1) & s(2))

            s(0) = "→ M = " & Format$(detail2(7), "###0.0") & " kN･m"
            s(1) = ", Q = " & Format$(detail2(11), "###0.0") & " kN"
            Call pr_print1(g, font1, pp(xs), ys2, s(0) & s(1))

            Call pr_print1(g, font1, pp(xs), ys1, "(B)底版の自重により上から下に向けて作用する等分布荷重")
            s(0) = "w1 = w2 = " & Format$(detail2(3), "###0.0") & " kN/m"
            ' The printed L repeats L2 = 0.001 × datf(7), the length yoh_detail used for (B) and
            ' (C).
            s(0) = s(0) & ", L = " & Format$(0.001 * datf(7), "###0.000") & " m"
            s(1) = " → M = " & Format$(detail2(8), "###0.0") & " kN･m"
            s(2) = ", Q = " & Format$(detail2(12), "###0.0") & " kN"
            Call pr_print1(g, font1, pp(xs), ys2, s(0) & s(1) & s(2))

            Call pr_print1(g, font1, pp(xs), ys1, "(C)上部の土の重量及び表面載荷により上から下に向けて作用する等分布荷重")
            s(0) = "w1 = w2 = " & Format$(detail2(4), "###0.0") & " kN/m"
            s(0) = s(0) & ", L = " & Format$(0.001 * datf(7), "###0.000") & " m"
            s(1) = " → M = " & Format$(detail2(9), "###0.0") & " kN･m"
            s(2) = ", Q = " & Format$(detail2(13), "###0.0") & " kN"
            Call pr_print1(g, font1, pp(xs), ys2, s(0) & s(1) & s(2))

            Call pr_print1(g, font1, pp(xs), ys1, "(D)土圧の鉛直成分により上から下に向けて作用する集中荷重")
            ' A vertical load of 0.1 kN or less prints as P = 0.0 without M and Q, but detail2(10)
            ' and detail2(14) still enter the totals.
            If detail2(5) > 0.1 Then
                s(0) = "P = " & Format$(detail2(5), "###0.0") & " kN"
                s(0) = s(0) & ", 荷重の作用位置 D = " & Format$(detail2(6), "###0.000") & " m"
                Call pr_print1(g, font1, pp(xs), ys2, s(0))

                s(0) = "→ M = " & Format$(detail2(10), "###0.0") & " kN･m"
                s(1) = ", Q = " & Format$(detail2(14), "###0.0") & " kN"
            Else
                s(0) = "P = 0.0 kN"
                s(1) = ""
            End If
            Call pr_print1(g, font1, pp(xs), ys2, s(0) & s(1))

            ' Worked: (A) M = 40, (B) 5, (C) 20 and (D) 8 give ΣM = 40 − 5 − 20 − 8 = 7 kN·m.
            Call pr_print1(g, font1, pp(xs), ys1, "左端に生じる最大応力は (A)-(B)-(C)-(D) により以下のように算出される")
            Call num_out_41(detail2(7), s(0))
            Call num_out_41(detail2(8), s(1))
            Call num_out_41(detail2(9), s(2))
            Call num_out_41(detail2(10), s(3))
            Call num_out_41(detail2(7) - detail2(8) - detail2(9) - detail2(10), s(4))
            For i = 0 To 4
                If s(i) = "" Then s(i) = "   0.0"
            Next
            s(4) = s(4) & " kN･m"
            s(0) = "ΣM =" & s(0) & " -" & s(1) & " -" & s(2) & " -" & s(3) & " = " & s(4)
            Call pr_print1(g, font1, pp(xs), ys2, s(0))

            Call num_out_41(detail2(11), s(0))
            Call num_out_41(detail2(12), s(1))
            Call num_out_41(detail2(13), s(2))
            Call num_out_41(detail2(14), s(3))
            Call num_out_41(detail2(11) - detail2(12) - detail2(13) - detail2(14), s(4))
            For i = 0 To 4
                If s(i) = "" Then s(i) = "   0.0"
            Next
            s(4) = s(4) & " kN"
            s(0) = "ΣQ =" & s(0) & " -" & s(1) & " -" & s(2) & " -" & s(3) & " = " & s(4)
            Call pr_print1(g, font1, pp(xs), ys2, s(0))
        End If

        xs += 1.0
        Call pr_print1(g, font2, pp(xs), ys1, "底版前部の応力計算の内訳")
        If datf(6) < 0.1 Then
            Call pr_print1(g, font1, pp(xs), ys1, "該当する部位がない")
        Else
            Call pr_print1(g, font1, pp(xs), ys1, "左端自由・右端固定の単位幅の片持梁として計算する")
            Call pr_print1(g, font1, pp(xs), ys1, "(A)接地圧により下から上に向けて作用する等変分布荷重")
            ' The front slab is fixed at its right end, so w1 is the pressure there (detail3(1))
            ' and w2 is the pressure at the free left edge (detail3(0)), matching the formula
            ' order printed above.
            s(0) = "右端 w1 = " & Format$(detail3(1), "###0.0") & " kN/m"
            s(1) = ", 左端 w2 = " & Format$(detail3(0), "###0.0") & " kN/m"
            s(2) = ", 荷重の作用長さ L = " & Format$(detail3(2), "###0.000") & " m"
            Call pr_print1(g, font1, pp(xs), ys2, s(0) & s(1) & s(2))

            s(0) = "→ M = " & Format$(detail3(5), "###0.0") & " kN･m"
            s(1) = ", Q = " & Format$(detail3(8), "###0.0") & " kN"
            Call pr_print1(g, font1, pp(xs), ys2, s(0) & s(1))

            Call pr_print1(g, font1, pp(xs), ys1, "(B)底版の自重により上から下に向けて作用する等分布荷重")
            s(0) = "w1 = w2 = " & Format$(detail3(3), "###0.0") & " kN/m"
            s(0) = s(0) & ", L = " & Format$(0.001 * datf(6), "###0.000") & " m"
            s(1) = " → M = " & Format$(detail3(6), "###0.0") & " kN･m"
            s(2) = ", Q = " & Format$(detail3(9), "###0.0") & " kN"
            Call pr_print1(g, font1, pp(xs), ys2, s(0) & s(1) & s(2))

            Call pr_print1(g, font1, pp(xs), ys1, "(C)前面の土の重量により上から下に向けて作用する等分布荷重")
            s(0) = "w1 = w2 = " & Format$(detail3(4), "###0.0") & " kN/m"
            s(0) = s(0) & ", L = " & Format$(0.001 * datf(6), "###0.000") & " m"
            ' Front soil of 0.1 or less prints no M and Q, but detail3(7) and detail3(10) still
            ' join the totals.
            If detail3(4) > 0.1 Then
                s(1) = " → M = " & Format$(detail3(7), "###0.0") & " kN･m"
                s(2) = ", Q = " & Format$(detail3(10), "###0.0") & " kN"
            Else
                s(1) = ""
                s(2) = ""
            End If
            Call pr_print1(g, font1, pp(xs), ys2, s(0) & s(1) & s(2))

            Call pr_print1(g, font1, pp(xs), ys1, "右端に生じる最大応力は (A)-(B)-(C) により以下のように算出される")
            Call num_out_41(detail3(5), s(0))
            Call num_out_41(detail3(6), s(1))
            Call num_out_41(detail3(7), s(2))
            Call num_out_41(detail3(5) - detail3(6) - detail3(7), s(3))
            For i = 0 To 3
                If s(i) = "" Then s(i) = "   0.0"
            Next
            s(3) = s(3) & " kN･m"
            s(0) = "ΣM =" & s(0) & " -" & s(1) & " -" & s(2) & " = " & s(3)
            Call pr_print1(g, font1, pp(xs), ys2, s(0))

            Call num_out_41(detail3(8), s(0))
            Call num_out_41(detail3(9), s(1))
            Call num_out_41(detail3(10), s(2))
            Call num_out_41(detail3(8) - detail3(9) - detail3(10), s(3))
            For i = 0 To 3
                If s(i) = "" Then s(i) = "   0.0"
            Next
            s(3) = s(3) & " kN"
            s(0) = "ΣQ =" & s(0) & " -" & s(1) & " -" & s(2) & " = " & s(3)
            Call pr_print1(g, font1, pp(xs), ys2, s(0))
        End If
        font1.Dispose()
        font2.Dispose()
    End Sub

    '   計算式説明用
    '
    Private Sub yoh_detail( _
                ByVal datf() As Single, _
                ByVal opt() As Integer, _
                ByVal res1() As Single, _
                ByVal l_case As Integer, _
                ByRef detail1() As Single, _
                ByRef detail2() As Single, _
                ByRef detail3() As Single _
                )
        Dim B1, D1, D2, Dm, sigma_v As Single
        ' All datf lengths are in millimetres; multiplying by 0.001 gives metres for the
        ' cantilever formulas.
        Dim H1 As Single = 0.001 * datf(4)
        Dim H2 As Single = 0.001 * datf(5)
        Dim wq As Single
        Dim L1 As Single = 0.001 * datf(6)      ' 底版前部の長さ
        Dim L2 As Single = 0.001 * datf(7)      ' 底版後部の長さ
        Dim wm1, wm1_, wm2_, wm2 As Single
        Dim L3 As Single = 0.001 * datf(8)
        Dim L4 As Single = 0.001 * datf(9)
        D1 = 0.001 * datf(10)
        D2 = 0.001 * datf(11)
        ' Dm is the mean of the thicknesses D1 and D2, and it is used for both slab self-weights.
        Dm = (D1 + D2) / 2.0
        Dim w_toe_back As Single
        ' Wall cantilever length: H1 + H2 − D1, so 3000, 500 and 400 mm give 3.1 m.
        Dim fai_m_ As Single = H1 + H2 - D1
        ' This is the full base width from the toe edge to the heel edge; the linear pressure is
        ' interpolated across it.
        w_toe_back = L1 + L2 + L3           ' 底版外形寸法
        sigma_v = datf(20)
        wq = res1(31)                       ' 土圧係数
        Dim pv As Single
        Dim cos_k As Single

        ' pv adds res1(19) to the heel's concentrated load only in case 0.
        If l_case = 0 Then
            pv = t_to_kn(res1(19))
        Else
            pv = 0.0
        End If
        ' Below 1/6, the pressure is taken as linear from wm1 at the toe edge to wm2 at the heel
        ' edge over the full width. Otherwise it is a triangle falling from wm1 to zero at B1.
        If res1(25) < (1.0 / 6.0) Then
            wm1 = t_to_kn(res1(14))
            wm2 = t_to_kn(res1(15))
            ' wm1_ is the pressure L1 from the toe edge (front slab root) and wm2_ the pressure L1
            ' + L3 from it (rear slab root). Worked: wm1 = 100, wm2 = 40, width 4, L1 = 1, L3 =
            ' 0.5 give wm1_ = 40 + 60 × 3/4 = 85 and wm2_ = 40 + 60 × 2.5/4 = 77.5.
            wm1_ = wm2 + (wm1 - wm2) / w_toe_back * (w_toe_back - L1)
            wm2_ = wm2 + (wm1 - wm2) / w_toe_back * (w_toe_back - L1 - L3)
            '
            If L2 > 0.1 Then
                detail2(0) = wm2_
                detail2(1) = wm2
                detail2(2) = L2
                ' This is a uniform wm2 plus a triangle of wm2_ − wm2 peaking at the fixed end, so
                ' M = wm2 L²/2 + Δ L²/6. That equals (w1 + 2 w2) L²/6 with w1 = wm2_ and w2 = wm2.
                detail2(7) = wm2 * L2 * L2 / 2.0 + (wm2_ - wm2) * L2 * L2 / 6.0
                detail2(11) = wm2 * L2 + (wm2_ - wm2) * L2 / 2.0
            End If
            '
            If L1 > 0.1 Then
                detail3(0) = wm1
                detail3(1) = wm1_
                detail3(2) = L1
                ' Here the triangle peaks at the free toe edge, so its arm is 2L/3 and its moment
                ' is Δ L²/3.
                detail3(5) = wm1_ * L1 * L1 / 2.0 + (wm1 - wm1_) * L1 * L1 / 3.0
                detail3(8) = wm1_ * L1 + (wm1 - wm1_) * L1 / 2.0
            End If
        Else
            wm1 = t_to_kn(res1(14))
            ' B1, the length of the pressure triangle, is three times res1(12).
            B1 = 3.0 * res1(12)
            If L2 > 0.1 Then
                ' This is the pressure at the rear slab root, acting over B1 − L1 − L3 only. If it
                ' is 0.1 or less, detail2(0), (2), (7) and (11) stay zero. Worked: wm1 = 100, B1 =
                ' 2.4, L1 = 0.8, L3 = 0.5 give wm2_ ≈ 45.8 over 1.1 m, M ≈ 9.2 and Q ≈ 25.2.
                wm2_ = wm1 * (B1 - L1 - L3) / B1
                If wm2_ > 0.1 Then
                    detail2(0) = wm2_
                    detail2(2) = B1 - L1 - L3
                    detail2(7) = wm2_ * (B1 - L1 - L3) * (B1 - L1 - L3) / 6.0
                    detail2(11) = wm2_ * (B1 - L1 - L3) / 2.0
                End If
            End If
            If L1 > 0.1 Then
                detail3(0) = wm1
                ' If the triangle ends inside the front slab, the pressure is a trapezoid over L1;
                ' otherwise the whole triangle lies on the slab.
                If L1 < B1 Then
                    wm1_ = wm1 * (B1 - L1) / B1
                    detail3(1) = wm1_
                    detail3(2) = L1
                    detail3(5) = wm1_ * L1 * L1 / 2.0 + (wm1 - wm1_) * L1 * L1 / 3.0
                    detail3(8) = wm1_ * L1 + (wm1 - wm1_) * L1 / 2.0
                Else
                    detail3(2) = B1
                    ' The resultant wm1 B1/2 acts B1/3 from the toe edge, so its arm to the root
                    ' is L1 − B1/3. detail3(1) stays zero in this branch, and B1 is printed as L.
                    detail3(5) = wm1 * B1 / 2.0 * (L1 - B1 / 3.0)
                    detail3(8) = wm1 * B1 / 2.0
                End If
            End If
        End If

        ' Heel downward loads: self weight sigma_v·Dm per metre, the total res1(3) spread over L2,
        ' and a concentrated res1(18) plus pv placed at distance L2. All are set whatever the slab
        ' lengths, because yoh_184 decides from datf whether to print the slab.
        detail2(3) = sigma_v * Dm
        detail2(4) = t_to_kn(res1(3)) / L2
        detail2(5) = t_to_kn(res1(18)) + pv
        detail2(6) = L2
        detail2(8) = sigma_v * Dm * L2 * L2 / 2.0
        ' res1(3) is a total, so w L²/2 with w = total/L2 reduces to total × L2/2, and its shear
        ' is the total itself.
        detail2(9) = t_to_kn(res1(3)) * L2 / 2.0
        detail2(10) = (t_to_kn(res1(18)) + pv) * L2
        detail2(12) = sigma_v * Dm * L2
        detail2(13) = t_to_kn(res1(3))
        detail2(14) = t_to_kn(res1(18)) + pv

        ' The front slab has no concentrated load, and res1(26) is spread over L1 the same way.
        detail3(3) = sigma_v * Dm
        detail3(4) = t_to_kn(res1(26)) / L1
        detail3(6) = sigma_v * Dm * L1 * L1 / 2.0
        detail3(7) = t_to_kn(res1(26)) * L1 / 2.0
        detail3(9) = sigma_v * Dm * L1
        detail3(10) = t_to_kn(res1(26))

        ' res1(32) is printed with a degree sign and passed through GtoR, because Math.Cos takes
        ' radians.
        cos_k = Math.Cos(GtoR(res1(32)))
        detail1(0) = fai_m_
        detail1(1) = res1(32)
        detail1(2) = cos_k
        detail1(3) = wq
        ' Triangular earth load at the wall base. Worked: cos = 1, wq = 0.3, datf(3) = 18, L = 3.1
        ' give w1 = 16.74, M = 16.74 × 3.1²/6 ≈ 26.8 and Q ≈ 25.9.
        detail1(5) = cos_k * wq * datf(3) * fai_m_
        detail1(9) = cos_k * wq * datf(3) * fai_m_ * fai_m_ * fai_m_ / 6.0
        detail1(12) = cos_k * wq * datf(3) * fai_m_ * fai_m_ / 2.0
        If l_case = 0 Then
            ' Surcharge datf(2) acts as a uniform load over the wall height, so M = w L²/2 and Q =
            ' w L.
            detail1(6) = cos_k * wq * datf(2)
            detail1(10) = cos_k * wq * datf(2) * fai_m_ * fai_m_ / 2.0
            detail1(13) = cos_k * wq * datf(2) * fai_m_
        Else
            ' The lower and upper intensities sigma_v·L3 and sigma_v·L4, times datf(21), form a
            ' trapezoid, so M = (w1 + 2 w2) L²/6 and Q = (w1 + w2) L/2. detail1(4) is computed but
            ' is not printed by yoh_184.
            detail1(4) = sigma_v * fai_m_ * (L3 + L4) / 2.0
            detail1(7) = sigma_v * L3
            detail1(8) = sigma_v * L4
            detail1(11) = sigma_v * fai_m_ * fai_m_ * (L3 + 2.0 * L4) * datf(21) / 6.0
            detail1(14) = sigma_v * fai_m_ * (L3 + L4) * datf(21) / 2.0
        End If
    End Sub

    ''' <summary>
    ''' Because k is ByRef, pp(xs) inside an argument both advances xs by one and returns the new
    ''' value, one line per call.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k += 1.0
        pp = k
    End Function

    '-----------------------------------------------------
    '   計算式出力用（内訳）の主筋ケースを調べる
    '-----------------------------------------------------
    Private Function yoh_bar_mat(ByVal bar_pla() As Integer, _
                                 ByVal kei_mat() As Integer _
                      ) As Integer
        Dim k, no_ As Integer
        ' Among bar slots 0 to 3 with a positive entry, the code keeps the smallest get_kei_num of
        ' bar_pla(4 + k) and indexes kei_mat with it. Starting at 10 means that with no active
        ' slot, or only codes of 10 or more, kei_mat(10) is returned, so kei_mat needs at least 11
        ' entries.
        Dim ID_col As Integer = 10

        For k = 0 To 3
            If bar_pla(k) > 0 Then
                no_ = get_kei_num(bar_pla(4 + k))
                If no_ < ID_col Then ID_col = no_
            End If
        Next

        Return kei_mat(ID_col)
    End Function

    Public Sub yoh_190()

        'ＸＭＬデータを作成する

        Dim res1(30) As Single
        Dim i As Integer
        '----
        Dim opt(18) As Integer
        Dim jyun(11) As Integer
        Dim kei_mat(10) As Integer
        Dim title As String
        Dim datf(37) As Single
        Dim res2(5, 3) As Single
        Dim datf3(37) As Single
        Dim res3(5, 3) As Single
        Dim fname, job_data As String
        Dim fname_xsl, fname_htm As String
        Dim xsl_file As String
        '----

        fname = XmlMod.XmlFileName
        job_data = XmlMod.XmlRootName

        ' Everything between this FileOpen and FileClose builds the document in order:
        ' declaration, root open tag, records, then root close.
        FileOpen(2, fname, OpenMode.Output)
        PutDeclare()
        PutTagOpen(job_data, "", -1)
        ' Records run from 1 to counter. yoh_ref fills the arrays for record i, and only a
        ' positive result writes anything.
        For i = 1 To counter
            If yoh_ref(res1, jyun, opt, datf, res2, datf3, res3, title, kei_mat, i) > 0 Then
                PutTagOpen("Record", "", 0)
                ' The last argument is the case; 0 is written for each loaded record.
                yoh_191(res1, jyun, opt, datf, res2, datf3, res3, title, kei_mat, 0)
                PutTagClose("Record", 0)
                ' A second Record for case 1 follows only when opt(15) is nonzero and res1(21)
                ' exceeds 0.001.
                If opt(15) <> 0 And res1(21) > 0.001 Then
                    PutTagOpen("Record", "", 0)
                    yoh_191(res1, jyun, opt, datf, res2, datf3, res3, title, kei_mat, 1)
                    PutTagClose("Record", 0)
                End If
            End If
        Next
        PutTagClose(job_data, -1)
        FileClose(2)

        ' HTML export starts only after the XML file is closed. With the sample option, the
        ' stylesheet name is Sample_R plus job_id as two digits under xsl_path. If that file is
        ' missing, an error is reported and no HTML is made, but the XML file remains.
        If XmlMod.bMakeHtm Then
            fname_htm = XmlMod.HtmFileName
            If XmlMod.bSampleXsl Then
                fname_xsl = "Sample_R" & Format(job_id, "00") & ".Xsl"
                xsl_file = xsl_path & "\" & fname_xsl
                If Not System.IO.File.Exists(xsl_file) Then
                    Call err_200("スタイルシート " & fname_xsl & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                xsl_file = XmlMod.XslFileName
            End If
            Call XmlMod.ExportHtm(fname, xsl_file, fname_htm)
        End If
    End Sub

End Module ' Yoh
