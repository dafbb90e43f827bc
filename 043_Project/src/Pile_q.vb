''' <summary>
''' Computes how a design horizontal force is shared among up to MP+1 rows of piles, and the shear
''' stress, head and maximum moments, deflection and related results for each row, for fixed or
''' pinned pile heads, with or without a projecting length. Inputs live in the public arrays datq,
''' opt, dati and datf plus data_add and e_young; they are filled by the form or by pile_q_200
''' reading XML. pile_q_120 derives res1, res2 and wrk from them, reading coefficient tables from
''' the rc_usr file through pile_q_tan and using pile_q_tos for projecting piles. pile_q_180 prints
''' those results, pile_q_pdf sends that printout to PDF, and pile_q_190/pile_q_191 write them to
''' XML and optionally HTML, so pile_q_120 must succeed before any output. pile_q_init resets inputs
''' and results; pile_q_clear resets results only.
''' </summary>
Public Module Pile_q

    Public Const MP As Integer = 15 '/* 杭品数 */
    ''' <summary>
    ''' datq is declared (Dn), so it holds 12 entries, indices 0 through 11; pile_q_120 copies all
    ''' 12 into q1.
    ''' </summary>
    Public Const Dn As Integer = 11
    Public Const Rn As Integer = 11
    Public datq(Dn) As Single
    ''' <summary>
    ''' Option switches read by index: 0 how α is found (1 computed, 2 entered), 1 how Q is found (0
    ''' distributed, 1 entered), 2 pile type (0, 1, 2), 3 pile head (0 fixed, 1 pinned), 4 selects
    ''' the table block, 5 how kh is found (0 or 1 from E0, 2 entered), 6 how E is found (0 entered,
    ''' 1 from e_young).
    ''' </summary>
    Public opt(6) As Integer
    ''' <summary>
    ''' Per pile row: column 0 diameter in mm, 1 wall thickness in mm, 2 number of piles. A row with
    ''' a zero diameter or zero count ends the list.
    ''' </summary>
    Public dati(MP, 2) As Integer
    ''' <summary>
    ''' Per pile row: column 0 length in m, with zero meaning use datq(6); column 1 the kh value
    ''' used only when opt(5) = 2.
    ''' </summary>
    Public datf(MP, 1) As Single
    ''' <summary>
    ''' res1(0) is the design horizontal force after the (1 − α) reduction, and res1(1) is α.
    ''' </summary>
    Public res1(1) As Single
    ''' <summary>
    ''' Per pile row results: 0 diameter in cm, 1 computed kh, 2 β, 3 βL, 4 pile count, 5 shear per
    ''' pile, 6 shear stress, 7 head moment, 8 maximum moment, 9 depth of the maximum moment, 10
    ''' head deflection, 11 the 1.5·Q value.
    ''' </summary>
    Public res2(MP, Rn) As Single
    ''' <summary>
    ''' Per pile row: 0 moment of inertia I, 1 n·I·β³, 2 I·β³; columns 1 and 2 are only filled when
    ''' Q is distributed (opt(1) = 0).
    ''' </summary>
    Public wrk(MP, 2) As Single
    Public e_young(2) As Single
    Public con_use As Single
    Public con_mat As Integer
    Public data_add As Single

    '========================================================================
    Public Sub Main()
        ' When user information cannot be obtained the application exits before any form is
        ' created or styles are enabled.
        If Not get_user_info() Then
            Application.Exit()
            Return
        End If

        Application.EnableVisualStyles()
        Application.Run(New frmPile_q())
    End Sub

    '========================================================================
    Public Sub ext_def()
        ' Resets the shared counters, current file name and path, print width and form size, then
        ' calls get_file_name.
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        cur_name = ""
        cur_path = ""
        pr_xw = 80

        PicScale = 1.0
        MainFormWidth = 620
        MainFormHeight = 500

        get_file_name()
    End Sub

    '========================================================================
    Public Function pile_q_120() As Integer

        Dim m0 As Single, n0 As Single, nm As Single, lm As Single
        Dim ry0 As Single, rm0 As Single
        Dim rlm As Single
        Dim q As Single, e As Single, h0 As Single
        Dim sh(103) As Integer, cal(MP) As Single
        Dim q1(Dn) As Single, q2(MP, 1) As Single
        Dim f As Integer, g As Integer
        Dim h1 As Single, h2 As Single
        Dim beta As Single
        Dim no As Integer, flg As Single
        Dim kp As Short
        Dim adr As Integer

        ' The result stays 0 on every early return, so callers can test for 1 to know res1, res2
        ' and wrk hold a complete set.
        pile_q_120 = 0

        ' Reads 104 two-byte values (four columns of 26) from one 208-byte block of the rc_usr
        ' file. The block start moves 624 bytes per head condition opt(3) and 208 per opt(4); for
        ' example opt(3) = 1 and opt(4) = 0 gives position 3381 + 624 = 4005. Only the first
        ' FileGet passes the position; the rest continue sequentially.
        FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Read, OpenShare.Default, -1)
        adr = 3381 + opt(3) * 624 + opt(4) * 208
        For f = 0 To 103
            If f = 0 Then
                FileGet(1, kp, adr)
            Else
                FileGet(1, kp)
            End If
            sh(f) = kp
        Next

        FileClose(1)

        ' For a fixed head with opt(4) = 1, entry 8 of the first column, the one pile_q_tan
        ' interpolates into flg, is replaced after the read.
        If opt(3) = 0 And opt(4) = 1 Then
            sh(8) = 1045
        End If

        For f = 0 To 11 '/* ﾃﾞｰﾀ作成 */
            q1(f) = datq(f)
        Next

        For f = 0 To MP
            For g = 0 To 1
                q2(f, g) = datf(f, g)
            Next
            ' Entered kh values are converted only when kh is entered directly; computed kh is
            ' derived later from E0.
            If opt(5) = 2 Then
                q2(f, 1) = CSng(q2(f, 1) / 10000.0) '/* kn/cm3 -> t/cm3 */
            End If
        Next

        For f = 0 To 2 '/* kn -> t */
            q1(f) = kn_to_t(q1(f))
        Next

        ' A directly entered E0 is scaled by 0.001 and then by 10, a net factor of 0.01, so 5000
        ' becomes 50.
        If opt(5) = 0 Then
            q1(7) = CSng(0.001 * q1(7))
            q1(7) = 10 * q1(7)
        End If

        t_count += 1
        res1(1) = 0.0

        If opt(6) = 0 Then
            beta = q1(9) '/* E の入力値 t/cm2 */
        Else
            beta = e_young(opt(2))
        End If

        ' With opt(0) = 1, α = 1 − 0.2·√H / D^0.25 using building height q1(5) and embedment
        ' length q1(4), capped at 0.7. For example D = 4 and H = 10 give 1 − 0.2·3.162/1.414 ≈
        ' 0.553. If D is under 2 or H is tiny, α stays 0.
        If opt(0) = 1 Then
            If q1(4) > 1.999 And q1(5) > 0.1 Then
                res1(1) = CSng(1.0 - 0.2 * Math.Sqrt(q1(5)) / Math.Pow(q1(4), 0.25))
                If res1(1) > 0.701 Then
                    res1(1) = 0.7
                End If
            End If
        ElseIf opt(0) = 2 Then
            ' An entered α (opt(0) = 2) is clamped to at most 1.0, and values of 0.001 or less
            ' leave α at 0.
            If q1(10) > 0.001! Then
                If q1(10) < 1.0 Then
                    res1(1) = q1(10)
                Else
                    res1(1) = 1.0
                End If
            End If
        End If

        ' Design force = (force from the floor above + seismic coefficient × (lowest floor weight
        ' + foundation weight)) × (1 − α). For example 100 + 0.1·(500 + 300) = 180, and with α =
        ' 0.553 that gives 80.46.
        res1(0) = CSng((q1(0) + q1(3) * (q1(1) + q1(2))) * (1.0 - res1(1)))

        For f = 0 To MP
            For g = 0 To Rn
                ' Column 5 is kept when Q is entered directly, because pile_q_200 or the form
                ' stores the entered shear there before this runs.
                If opt(1) = 1 And g = 5 Then
                Else
                    res2(f, g) = 0.0
                End If
            Next
            For g = 0 To 2
                wrk(f, g) = 0.0
            Next
            cal(f) = 0.0
        Next

        ' The α coefficient for kh must lie between 0.1 and 80 only when kh is computed; with kh
        ' entered directly it is not checked.
        If opt(5) < 2 Then
            If data_add > 80.001 Or data_add < 0.1 Then
                err_300("kh 算出時のα")
                Return 0
            End If
        End If

        no = 0
        ' Setting f to MP ends the loop, so rows after the first empty one are ignored even if
        ' filled, and `no` counts only the leading rows, as pile_q_np does. The diameter is stored
        ' in cm, so 600 mm becomes 60.
        For f = 0 To MP
            If dati(f, 0) = 0 Or dati(f, 2) = 0 Then
                f = MP
            Else
                res2(f, 0) = CSng(dati(f, 0) * 0.1)
                res2(f, 4) = dati(f, 2)

                no += 1
            End If
        Next

        ' Without rows, or with E near zero, all results are cleared and 0 is returned; only the E
        ' case shows a message.
        If no = 0 Or beta < 0.001 Then
            If beta < 0.001 Then err_300("ヤング係数")

            pile_q_clear()
            Return 0
        End If

        ' E0 is either the entered value or 7 times the average N value. With opt(5) = 2, e stays
        ' 0 but is not used, because kh is taken directly.
        If opt(5) = 0 Then
            e = q1(7)
        ElseIf opt(5) = 1 Then
            e = CSng(7.0 * q1(8))
        End If

        h0 = 0.0

        For f = 0 To no - 1
            If opt(2) = 0 Then '/* 現場打ちコンクリート杭 */

                wrk(f, 0) = CSng(Math.Pow(res2(f, 0), 4) * 3.1415927! / 64.0)
            Else
                h1 = CSng(res2(f, 0) / 2.0)
                h2 = CSng(h1 - dati(f, 1) / 10.0)

                ' For steel piles only the outer radius is reduced by 0.2 cm after the inner
                ' radius is fixed, so the ring thins from outside.
                If opt(2) = 2 Then h1 = CSng(h1 - 0.2)

                ' Rejects a thickness that leaves no positive inner radius or no ring at all.
                If h1 < 0.001 Or h2 < 0.001 Or h1 - h2 < 0.001 Then
                    err_400("杭径", "肉厚")
                    pile_q_clear()
                    Return 0
                End If

                wrk(f, 0) = CSng(3.1415927! * (h1 * h1 * h1 * h1 - h2 * h2 * h2 * h2) / 4.0)
            End If

            ' A row length of zero falls back to the common length q1(6).
            h2 = q2(f, 0)
            If h2 < 0.001 Then
                h2 = q1(6)
            End If

            If opt(5) = 2 Then
                h1 = q2(f, 1)
            Else
                ' Computed kh = 0.01·α·E0·B^(−3/4), with B the diameter in cm; it is stored in
                ' column 1 for printing and XML.
                h1 = CSng(0.01 * data_add * e * Math.Pow(res2(f, 0), -0.75))
                res2(f, 1) = h1
            End If

            If h1 < 0.00001 Then
                err_300("kh")
                Return 0
            End If

            ' β = (kh·B / (4·E·I))^(1/4), with E multiplied by 100000 to combine with kh and I. βL
            ' multiplies by the length in m times 100, turning it into cm.
            res2(f, 2) = CSng(Math.Pow(h1 * res2(f, 0) / (4.0 * beta * 100000.0 * wrk(f, 0)), 0.25))
            res2(f, 3) = CSng(res2(f, 2) * h2 * 100.0)

            If res2(f, 3) < 0.5 Then
                err_200("βL < 0.5 は適用外です", 0)
                pile_q_clear()
                Return 0
            End If

            ' Each row's lateral stiffness cal is built here only when Q is distributed; entered Q
            ' skips the stiffness sum.
            If opt(1) = 0 Then
                wrk(f, 2) = CSng(wrk(f, 0) * Math.Pow(res2(f, 2), 3.0))

                wrk(f, 1) = CSng(res2(f, 4) * wrk(f, 2))

                ' For a buried pile the stiffness is 4·E·I·β³ divided by a deflection coefficient:
                ' 1 (fixed) or 2 (pinned) for long piles with βL > 3, or the value interpolated
                ' from the first table column for short piles. pile_q_tan's parameters shift by
                ' one, so flg receives column 0 and ry0, rm0, rlm receive columns 1 to 3.
                If q1(11) < 0.001 Then
                    If res2(f, 3) > 3.0 Then
                        flg = CSng(opt(3) + 1.0)
                    Else
                        pile_q_tan(res2(f, 3), sh, flg, ry0, rm0, rlm)
                    End If

                    cal(f) = CSng(4.0 * beta * 100000.0 * wrk(f, 2) / flg)
                Else
                    ' For a projecting pile a unit case with Q = 100 and the projection in cm is
                    ' solved. Because pile_q_tos returns m0, mm, lm, y0 in that order, the
                    ' caller's lm receives the head deflection, and 100/lm is load per unit
                    ' deflection.
                    pile_q_tos(opt(3), 100.0, res2(f, 2), CSng(100.0 * q1(11)), beta, wrk(f, 0), m0, n0, nm, lm)

                    cal(f) = CSng(100.0 / lm)
                End If

                ' h0 sums count × stiffness over all rows, so dividing by it later gives the share
                ' carried by one pile.
                h0 += res2(f, 4) * cal(f)
            End If
        Next

        If opt(1) = 0 And h0 < 0.001 Then
            err_200("杭の負担力が計算できません", 0)
            pile_q_clear()
            Return 0
        End If

        ' Shear per pile = design force × own stiffness / Σ(n·stiffness). For example rows with n
        ' = 4, cal = 2 and n = 2, cal = 1 give h0 = 10; a force of 80 gives 16 and 8 per pile,
        ' totalling 4·16 + 2·8 = 80.
        For f = 0 To no - 1
            If opt(1) = 0 Then
                res2(f, 5) = CSng(res1(0) * cal(f) / h0)
            End If

            q = res2(f, 5)
            If opt(1) = 1 Then
                q = kn_to_t(q) '/* 直接入力 : 単位〔kN〕 */
            End If

            ' Cast-in-place piles use shear force over the solid circular area with factor 2000.
            If opt(2) = 0 Then '/* 現場打ちコンクリート杭 */
                res2(f, 6) = CSng(2000.0 * q / (3.1415927! * res2(f, 0) * res2(f, 0) / 4.0))

            ElseIf opt(2) = 1 Then   '/* 既製コンクリート杭 */
                h1 = CSng(res2(f, 0) / 2.0)
                h2 = CSng(h1 - dati(f, 1) / 10.0)
                e = CSng(2.0 * (h1 * h1 * h1 - h2 * h2 * h2) / 3.0)

                res2(f, 6) = CSng(1500.0 * q * e / (0.2 * dati(f, 1) * wrk(f, 0)))

            Else                    '/* 鋼管杭 */
                ' Steel piles divide by the ring area, with the outer diameter reduced by 0.1 cm
                ' and the inner diameter D − 2t converted to cm.
                h1 = CSng(res2(f, 0) - 0.1)
                h2 = CSng((dati(f, 0) - 2 * dati(f, 1)) / 10.0)
                e = CSng(3.1415927! * (h1 * h1 - h2 * h2) / 4.0)

                res2(f, 6) = CSng(2000.0 * q / e)
            End If

            ' For a buried pile the coefficients give M0 = 0.01·c₀·Q/(2β), Mmax = 0.01·cₘ·Q/(2β),
            ' lm = 0.01·c_l/β and y0 = 1000·c_y·Q/(4·E·I·β³). Long piles use fixed constants per
            ' head condition; short piles use the table columns in the same shifted order as
            ' above.
            If q1(11) < 0.001 Then
                If res2(f, 3) > 3.0 Then
                    If opt(3) = 0 Then
                        flg = 1.0 : ry0 = 1.0
                        rm0 = 0.207879!
                        rlm = CSng(Math.PI / 2)
                    Else
                        flg = 2.0 : ry0 = 0.0
                        rm0 = 0.644793!
                        rlm = CSng(Math.PI / 4)
                    End If
                Else
                    pile_q_tan(res2(f, 3), sh, flg, ry0, rm0, rlm)
                End If

                e = res2(f, 2)
                res2(f, 7) = CSng(0.01 * ry0 * q / (2.0 * e))
                res2(f, 8) = CSng(0.01 * rm0 * q / (2.0 * e))
                res2(f, 9) = CSng(0.01 * rlm / e)
                res2(f, 10) = CSng(1000.0 * flg * q / (4.0 * beta * 100000.0 * wrk(f, 0) * Math.Pow(e, 3.0)))
            Else
                ' A projecting pile is only handled as a long pile, and pile_q_tos writes M0,
                ' Mmax, lm and y0 straight into columns 7 to 10.
                If res2(f, 3) > 3.0 Then
                    pile_q_tos(opt(3), q, res2(f, 2), CSng(100.0 * q1(11)), beta, wrk(f, 0), _
                        res2(f, 7), res2(f, 8), res2(f, 9), res2(f, 10))

                Else
                    err_200("短杭の「突出杭」は適用外です", 0)
                    pile_q_clear()
                    Return 0
                End If
            End If
            res2(f, 11) = CSng(1.5 * q) '/* 風圧力時 */
        Next

        pile_q_120 = 1
    End Function

    '========================================================================
    Private Sub pile_q_tan(ByVal bl As Single, ByVal csh() As Integer, _
        ByRef ry0 As Single, ByRef rm0 As Single, ByRef rmm As Single, ByRef rlm As Single)

        Dim br1 As Single, br2 As Single
        Dim f As Integer, n As Integer
        Dim clm(3) As Single
        For f = 0 To 3
            clm(f) = 0.0
        Next

        If bl > 0.5 Then
            For f = 0 To 3
                ' Linear interpolation in 0.1 steps of βL, with column f starting at f·26 and
                ' entry n standing for βL = (n + 5)/10. For example bl = 1.27 gives n = 7 and
                ' weight 0.7: value = (a₇ + 0.7·(a₈ − a₇))·0.001.
                n = CInt(Int(bl * 10.0) - 5)
                br1 = 0.0 : br2 = 0.0

                ' Negative table entries are treated as 0, and a pair of zeros gives 0.
                If csh(f * 26 + n) = 0 And csh(f * 26 + n + 1) = 0 Then
                    clm(f) = 0.0
                Else
                    If csh(f * 26 + n) > 0 Then br1 = csh(f * 26 + n)
                    If csh(f * 26 + n + 1) > 0 Then br2 = csh(f * 26 + n + 1)
                    clm(f) = CSng(br1 + (br2 - br1) * (10.0 * bl - (n + 5)))
                    clm(f) = CSng(clm(f) * 0.001)
                End If
            Next
        Else
            For f = 0 To 3
                clm(f) = 0.0
            Next
        End If

        ry0 = clm(0)
        rm0 = clm(1)
        rmm = clm(2)
        rlm = clm(3)

    End Sub

    '========================================================================
    Private Sub pile_q_tos(ByVal c As Integer, ByVal q As Single, _
        ByVal beta As Single, ByVal h As Single, ByVal e0 As Single, ByVal i0 As Single, _
        ByRef m0 As Single, ByRef mm As Single, ByRef lm As Single, ByRef y0 As Single)

        Dim bh As Single, lambda As Single, gamma As Single

        ' Closed forms for a pile projecting h above ground, with head load q and characteristic
        ' value β. A fixed head (c = 0) uses λ = atan(1/βh) and gives a head moment. A pinned head
        ' uses atan(1/(1 + 2βh)) and has zero head moment. Here e0 is the pile's E and i0 its I.
        bh = beta * h
        If c = 0 Then
            lambda = CSng(Math.Atan(1.0 / bh))
            gamma = CSng(1.0 + bh)
            m0 = CSng(0.01 * q * (1.0 + bh) / (2.0 * beta))
            mm = CSng(0.01 * q * h * Math.Sqrt(1.0 + bh * bh) * Math.Exp(-lambda) / (2.0 * bh))
            lm = CSng(0.01 * lambda / beta)
            y0 = CSng(q * h * h * h * (gamma * gamma * gamma + 2.0) / (12.0 * e0 * 100.0 * i0 * bh * bh * bh))
        Else
            lambda = CSng(1.0 + 2.0 * bh)
            gamma = CSng(Math.Atan(1.0 / lambda))
            Dim gamma1 As Single = CSng(1.0 + bh)
            m0 = 0.0
            mm = CSng(0.01 * q * h * Math.Sqrt(lambda * lambda + 1.0) * Math.Exp(-gamma) / (2.0 * bh))
            lm = CSng(0.01 * gamma / beta)
            y0 = CSng(q * h * h * h * (gamma1 * gamma1 * gamma1 + 0.5) / (3.0 * e0 * 100.0 * i0 * bh * bh * bh))
        End If

    End Sub

    '========================================================================
    Public Sub pile_q_init()
        Dim i As Integer, j As Integer

        ' Inputs return to defaults: seismic coefficient 0.1, computed α, kh from the N value, E
        ' from the table, and an α of 80 for kh. opt(5) and opt(6) are set explicitly because the
        ' loop only clears the first five options.
        For i = 0 To Dn
            datq(i) = 0.0
        Next
        For i = 0 To 4
            opt(i) = 0
        Next
        datq(3) = 0.1
        opt(0) = 1
        opt(5) = 1
        opt(6) = 1
        data_add = 80.0

        For i = 0 To MP
            For j = 0 To 2
                dati(i, j) = 0
            Next
            For j = 0 To 1
                datf(i, j) = 0.0
            Next
            For j = 0 To Rn
                res2(i, j) = 0.0
            Next
            For j = 0 To 2
                wrk(i, j) = 0.0
            Next
        Next
        For i = 0 To 1
            res1(i) = 0.0
        Next

    End Sub

    '========================================================================
    Public Sub pile_q_clear()
        ' Clears computed results and leaves the entered data in datq, dati and datf. Entered
        ' shears in res2 column 5 are cleared too.
        Dim i As Integer, j As Integer

        For i = 0 To MP
            For j = 0 To Rn
                res2(i, j) = 0.0
            Next
            For j = 0 To 2
                wrk(i, j) = 0.0
            Next
        Next
        For i = 0 To 1
            res1(i) = 0.0
        Next

    End Sub

    '========================================================================
    Public Function pile_q_np() As Integer
        ' Counts leading rows with a nonzero diameter and pile count and stops at the first row
        ' lacking either.
        Dim np As Integer
        Dim f As Integer
        np = 0
        For f = 0 To MP
            If dati(f, 0) = 0 Or dati(f, 2) = 0 Then
                f = MP
            Else
                np += 1
            End If
        Next
        pile_q_np = np
    End Function

    '========================================================================
    Public Sub pile_q_180(ByVal g As Graphics)
        Dim a(8) As String
        Dim font1 As New Font(pr_font_name, pr_font_size1)
        Dim font2 As New Font(pr_font_name, CSng(0.7 * pr_font_size1))

        Dim f As Integer, np As Integer
        Dim j As Single, kf As Single
        Dim ip As Integer

        ' Draws one page on g. pile_q_pdf passes Nothing with _pdf set, and only the superscript
        ' placement at the end branches on _pdf.
        ip = pr_page_count
        pr_scale_x = 1.0
        pr_scale_y = 1.0
        pr_page(g, ip)
        pr_caption_print(g)
        line_h = chry

        np = pile_q_np()

        ' The first three loads get a wider numeric format with two leading spaces to line up;
        ' items 3 to 5 use a two-decimal format.
        For f = 0 To 5
            If f < 3 Then
                num_out_60(datq(f), a(f))
                a(f) = "  " & a(f)
            Else
                num_out_42(datq(f), a(f))
            End If
        Next
        num_out_60(t_to_kn(res1(0)), a(6))
        a(6) = "  " & a(6)

        a(7) = Format(res1(1), "0.000")
        If opt(0) <> 2 Then
            a(7) &= " )"
        Else
            a(7) &= " : 直接入力による )"
        End If
        pr_print1(g, font1, 2.0, 3.0, "設計外力")

        pr_print4(g, font1, 4.0, 6.0, "直上階の水平力(kN)", 25.0, a(0), 36.0, "最下階床の重量(kN)", 55.0, a(1) & "")
        pr_print4(g, font1, 6.0, 6.0, "基礎の重量    (kN)", 25.0, a(2), 36.0, "設計震度", 56.0, a(3))
        pr_print4(g, font1, 8.0, 6.0, "根入れ長      (m)", 26.0, a(4), 36.0, "建物の高さ    (m)", 56.0, a(5))
        pr_print3(g, font1, 10.0, 6.0, "設計外力      (kN)", 25.0, a(6), 34.0, "( α = " & a(7))

        If opt(2) = 0 Then
            a(8) = "場所打ち杭"
        ElseIf opt(2) = 1 Then
            a(8) = "既製コンクリート杭"
        Else
            a(8) = "鋼管杭"
        End If
        pr_print1(g, font1, 12.0, 3.0, "杭の種類 ： " & a(8))

        ' With no pile rows only the design force and pile type are printed, and the fonts are
        ' disposed before returning.
        If np = 0 Then
            font1.Dispose()
            font2.Dispose()
            Return
        End If
        a(0) = "負担せん断力"
        If opt(1) = 1 Then a(0) &= " ( 直接入力による )"
        pr_print1(g, font1, 14.0, 3.0, a(0))

        pr_print4(g, font1, 16.0, 4.0, "杭径", 13.0, "杭長", 21.0, "Ｉ", 30.0, "ｋ")
        pr_print4(g, font1, 16.0, 40.0, "β", 48.0, "βＬ", 57.0, "ｎ", 62.0, "ｎＩβ")
        pr_print1(g, font1, 16.0, 74.0, "Ｑ")

        pr_print4(g, font1, 17.25, 4.0, "(mm)", 14.0, "(m)", 18.0, "(x10 cm )", 27.0, " (kN/m )")
        pr_print3(g, font1, 17.25, 38.0, " (m  )", 56.0, "(本)", 71.0, "(kN/本)")

        If opt(6) = 0 Then
            j = datq(9)
        Else
            j = e_young(opt(2))
        End If
        ' E is printed as 100·E followed by "00", which is E·10000 as text; for example 2.35
        ' prints as 23500. pile_q_200 multiplies by 0.0001 to read it back.
        a(0) = "E (N/mm ) = " & Format(100.0 * j, "####") & "00"

        a(1) = ""
        a(2) = ""
        If opt(5) <= 1 Then
            If opt(5) = 0 Then
                a(1) = float_to_str(datq(7), 0)
            Else
                a(1) = float_to_str(CSng(700.0 * datq(8)), 0)
            End If
            a(1) = ",  E0 (kN/m ) = " & a(1)
            If opt(5) = 1 Then
                a(1) = a(1) & " ( 平均Ｎ値 " & float_to_str(datq(8), 0) & " )"
            End If
            a(2) = ", kh = " & Format(data_add, "#00") & "･E0･B"

        End If
        ' The E / E0 / kh note goes on the line just below the last pile row (np + 20), so the
        ' table height tracks the row count.
        pr_print3(g, font1, np + 20, 6.0, a(0), 25.0, a(1), 62.0, a(2))

        a(0) = ""
        a(1) = ""
        For f = 0 To np - 1
            a(0) = Trim(Str(dati(f, 0)))

            If dati(f, 0) < 1000 Then a(0) = " " & a(0)

            ' The printed length follows the same fallback to the common length used in the
            ' calculation.
            If datf(f, 0) < 0.001 Then
                num_out_32(datq(6), a(1))
            Else
                num_out_32(datf(f, 0), a(1))
            End If

            num_out_23(CSng(wrk(f, 0) * 0.0000001), a(2))

            If opt(5) <> 2 Then
                kf = res2(f, 1)
            Else
                kf = datf(f, 1)
            End If

            If opt(5) <> 2 Then
                kf = CSng(10000.0 * kf) '/* t/cm3 -> kn/cm3 */
            End If

            num_out_50(kf, a(3))
            a(4) = "  " & Format(100.0 * res2(f, 2), "0.000")

            num_out_23(res2(f, 3), a(5))
            num_out_30((dati(f, 2)), a(6))

            a(7) = ""
            If opt(1) = 0 Then
                num_out_23(wrk(f, 1), a(7))
            End If

            If opt(1) = 0 Then
                num_out_60(t_to_kn(res2(f, 5)), a(8))
            Else
                num_out_60(res2(f, 5), a(8))
            End If

            pr_print4(g, font1, 19 + f, 4.0, a(0), 11.0, a(1), 20.0, a(2), 29.0, a(3))
            pr_print4(g, font1, 19 + f, 37.0, a(4), 47.0, a(5), 57.0, a(6), 63.0, a(7))
            pr_print1(g, font1, 19 + f, 72.0, a(8))
        Next

        ' Frames sized from np enclose the first table and its two header lines; a second pair
        ' below frames the stress table.
        pr_box(g, CSng(2.5 * chrx), CSng(15.5 * line_h), CSng(80 * chrx), CSng((np + 19.5) * line_h), 1)
        pr_line(g, CSng(2.5 * chrx), CSng(18.5 * line_h), CSng(80 * chrx), CSng(18.5 * line_h), 0, 1)

        a(0) = "杭の地震時応力"
        If opt(3) = 0 Then
            a(0) &= " ( 杭頭固定 )"
        Else
            a(0) &= " ( 杭頭ピン )"
        End If
        If datq(11) > 0.001! Then a(0) &= " ( 突出杭として計算．突出長 " & Format(datq(11), "###.00") & "m )"
        pr_print1(g, font1, np + 22, 3.0, a(0))

        a(0) = ""

        pr_print4(g, font1, np + 24, 4.0, "杭径", 12.0, "Ｍ", 20.0, "Ｍ", 30.0, "ｌ")
        pr_print3(g, font1, np + 24, 39.0, "ｙ", 48.0, "Ｑ", 57.0, "τ")
        pr_print4(g, font1, CSng(np + 25.25), 4.0, "(mm)", 11.0, "(kN･m)", 20.0, "(kN･m)", 30.0, "(m)")
        pr_print3(g, font1, CSng(np + 25.25), 39.0, "(mm)", 48.0, "(kN)", 54.0, " (N/mm )")

        For f = 0 To np - 1
            a(0) = Trim(Str(dati(f, 0)))
            If dati(f, 0) < 1000 Then a(0) = " " & a(0)

            ' Columns 7 to 11 of res2 fill slots 1 to 5. In SI mode the deflection is multiplied
            ' by 10 with one decimal, lm is printed as is, and moments and shear are converted to
            ' kN. The stress in slot 6 is always printed as 0.1 times column 6.
            For ip = 1 To 5
                If unit_si = 0 Then
                    num_out_32(res2(f, 6 + ip), a(ip))
                Else
                    If ip = 4 Then
                        num_out_41(CSng(10 * res2(f, 6 + ip)), a(ip))
                    ElseIf ip = 3 Then
                        num_out_32(res2(f, 6 + ip), a(ip))
                    Else
                        num_out_60(t_to_kn(res2(f, 6 + ip)), a(ip))
                    End If
                End If
            Next
            num_out_32(CSng(0.1 * res2(f, 6)), a(6))

            pr_print4(g, font1, np + 27 + f, 4.0, a(0), 11.0, a(1), 20.0, a(2), 29.0, a(3))
            pr_print3(g, font1, np + 27 + f, 38.0, a(4), 47.0, a(5), 56.0, a(6))
        Next

        pr_box(g, CSng(2.5 * chrx), CSng((np + 23.5) * line_h), CSng(64 * chrx), CSng((2 * np + 27.5) * line_h), 1)
        pr_line(g, CSng(2.5 * chrx), CSng((np + 26.5) * line_h), CSng(64 * chrx), CSng((np + 26.5) * line_h), 0, 1)

        ' Superscripts and subscripts for the unit labels are drawn separately in the smaller
        ' font, with slightly different column offsets for PDF. Those tied to E0 and kh appear
        ' only when kh is computed.
        If _pdf = 0 Then
            pr_print1(g, font2, 16.3!, 32.0, "h")
            pr_print1(g, font2, 15.8!, 68.0, "3")
            pr_print1(g, font2, 17.0, 22.5, "7")
            pr_print1(g, font2, 17.0, 25.5, "4")
            pr_print1(g, font2, 17.0, 33.5, "3")
            pr_print1(g, font2, 17.0, 41.5, "-1")
            pr_print1(g, font2, CSng(np + 19.8), 13.5, "2")
            If opt(5) <= 1 Then
                pr_print1(g, font2, CSng(np + 19.8), 36.5, "2")
                pr_print1(g, font2, CSng(np + 19.8), 76.5, "-3/4")
            End If
            pr_print1(g, font2, CSng(np + 24.3), 14.25, "0")
            pr_print1(g, font2, CSng(np + 24.3), 22.25, "max")
            pr_print1(g, font2, CSng(np + 24.3), 32.0, "m")
            pr_print1(g, font2, CSng(np + 24.3), 41.0, "0")
            pr_print1(g, font2, CSng(np + 24.3), 50.0, "d")
            pr_print1(g, font2, CSng(np + 25.0), 60.5, "2")
        Else
            pr_print1(g, font2, 16.3!, 31.75, "h")
            pr_print1(g, font2, 15.8!, 67.5, "3")
            pr_print1(g, font2, 17.0, 22.0, "7")
            pr_print1(g, font2, 17.0, 24.75, "4")
            pr_print1(g, font2, 17.0, 32.75, "3")
            pr_print1(g, font2, 17.0, 41.0, "-1")
            pr_print1(g, font2, CSng(np + 19.8), 12.75, "2")
            If opt(5) <= 1 Then
                pr_print1(g, font2, CSng(np + 19.8), 35.75, "2")
                pr_print1(g, font2, CSng(np + 19.8), 75.75, "-3/4")
            End If
            pr_print1(g, font2, CSng(np + 24.3), 14.0, "0")
            pr_print1(g, font2, CSng(np + 24.3), 22.0, "max")
            pr_print1(g, font2, CSng(np + 24.3), 31.75, "m")
            pr_print1(g, font2, CSng(np + 24.3), 40.75, "0")
            pr_print1(g, font2, CSng(np + 24.3), 49.75, "d")
            pr_print1(g, font2, CSng(np + 25.0), 59.75, "2")
        End If
        font1.Dispose()
        font2.Dispose()
    End Sub

    '========================================================================
    Public Sub pile_q_190()
        Dim xmlf As String = XmlFileName
        Dim bname As String = XmlRootName

        ' The XML body goes to file number 2, which the Put helpers are assumed to write to,
        ' between the declaration and the root element.
        FileOpen(2, xmlf, OpenMode.Output)

        PutDeclare()
        PutTagOpen(bname, "", -1)

        pile_q_191()
        PutTagClose(bname, -1)

        FileClose(2)
        ' When HTML is requested, the sample stylesheet name is built from job_id, for example job
        ' 3 gives Sample_R03.Xsl. If it is missing, the XML has already been written and only the
        ' HTML step is skipped.
        If bMakeHtm Then
            Dim basef As String = HtmFileName
            Dim xslf As String
            If bSampleXsl Then
                Dim styleName As String = "Sample_R" + Format(job_id, "00") + ".Xsl"
                xslf = xsl_path & "\" & styleName
                If Not System.IO.File.Exists(xslf) Then
                    err_200("スタイルシート " & styleName & " が見つかりません", 0)
                    Return
                End If
            Else
                xslf = XslFileName
            End If
            ExportHtm(xmlf, xslf, basef)
        End If
    End Sub

    '========================================================================
    '
    '========================================================================
    Private Sub pile_q_191()
        Dim head As String
        Dim prop As String
        Dim hp As Single
        Dim i As Integer
        Dim np As Integer
        Dim kf As Single
        ' Element names and their order must match what pile_q_200 reads: 設計外力 and E0 come before
        ' the α and per-row kh text, whose reading depends on the method stored from them.
        PutElement("直上階の水平力", "", float_to_int_to_str(datq(0)), 1, 0)

        PutElement("最下階床の重量", "", float_to_int_to_str(datq(1)), 1, 0)

        PutElement("基礎の重量", "", float_to_int_to_str(datq(2)), 1, 0)

        num_out_42(datq(3), head)
        PutElement("設計震度", "", head, 1, 0)

        num_out_42(datq(4), head)
        PutElement("根入れ長", "", head, 1, 0)

        num_out_42(datq(5), head)
        PutElement("建物の高さ", "", head, 1, 0)

        prop = MakeStrProp("Method", opt(0))
        PutElement("設計外力", prop, float_to_int_to_str(res1(0)), 1, 0)

        num_out_23(res1(1), head)
        PutElement("α", "", head, 1, 0)

        prop = MakeStrProp("ID", opt(2))
        If opt(2) = 0 Then
            head = "場所打ち杭"
        ElseIf opt(2) = 1 Then
            head = "既製コンクリート杭"
        Else
            head = "鋼管杭"
        End If
        PutElement("杭の種類", prop, head, 1, 0)
        If opt(6) = 0 Then
            hp = datq(9)
        Else
            hp = e_young(opt(2))
        End If
        head = Format(100.0 * hp, "####") & "00"
        prop = MakeStrProp("Method", opt(6))
        PutElement("E", prop, head, 1, 0)

        prop = MakeStrProp("Method", opt(5))

        ' With kh entered directly the E0 element is written empty but still carries its Method
        ' attribute.
        If opt(5) < 2 Then
            If opt(5) = 0 Then
                head = float_to_int_to_str(datq(7))
            Else
                head = float_to_int_to_str(CSng(700.0 * datq(8)))
            End If
            If opt(5) = 1 Then
                prop &= MakeStrProp("平均N値", Format(datq(8), "####.0"))
            End If
        Else
            head = ""
        End If
        PutElement("E0", prop, head, 1, 0)

        np = pile_q_np()
        ' One Result1 element per leading pile row holds the inputs and the distribution; it is
        ' what pile_q_200 counts to index rows.
        For i = 0 To np - 1
            PutTagOpen("Result1", "", 1)

            PutElement("d", "", dati(i, 0), 2, 0)
            If datf(i, 0) < 0.001 Then
                num_out_32(datq(6), head)
            Else
                num_out_32(datf(i, 0), head)
            End If

            PutElement("L", "", head, 2, 0)
            num_out_23(CSng(wrk(i, 0) * 0.0000001), head)

            PutElement("I", "", head, 2, 0)

            If opt(5) <> 2 Then
                kf = res2(i, 1)
            Else
                kf = datf(i, 1)
            End If

            If opt(5) <> 2 Then kf = CSng(10000.0 * kf) '/* t/cm3 -> kn/cm3 */
            PutElement("kh", "", float_to_int_to_str(kf), 2, 0)
            PutElement("β", "", Format(100.0 * res2(i, 2), "#0.000"), 2, 0)
            PutElement("βL", "", Format(res2(i, 3), "#0.000"), 2, 0)
            PutElement("n", "", dati(i, 2), 2, 0)
            num_out_23((wrk(i, 1)), head)
            PutElement("nIβ3", "", head, 2, 0)

            If opt(1) = 0 Then
                head = float_to_int_to_str(t_to_kn(res2(i, 5)))
            Else
                head = float_to_int_to_str(res2(i, 5))
            End If
            PutElement("Q", MakeStrProp("Method", opt(1)), head, 2, 0)
            PutTagClose("Result1", 1)
        Next

        ' Result2 holds the stresses in kN, mm and N/mm² scalings; pile_q_200 only takes the
        ' diameter back from it.
        For i = 0 To np - 1
            PutTagOpen("Result2", "", 1)
            PutElement("d", "", dati(i, 0), 2, 0)
            PutElement("M0", "", float_to_int_to_str(t_to_kn(res2(i, 7))), 2, 0)
            PutElement("Mmax", "", float_to_int_to_str(t_to_kn(res2(i, 8))), 2, 0)
            num_out_32(res2(i, 9), head)
            PutElement("lm", "", head, 2, 0)

            num_out_41(CSng(10.0 * res2(i, 10)), head)
            PutElement("y0", "", head, 2, 0)
            PutElement("Qd", "", float_to_int_to_str(t_to_kn(res2(i, 11))), 2, 0)
            num_out_32(CSng(0.1 * res2(i, 6)), head)
            PutElement("τ", "", head, 2, 0)
            PutTagClose("Result2", 1)
        Next

        prop = MakeStrProp("ID", opt(3))
        If opt(3) = 0 Then
            head = "固定"
        Else
            head = "ピン"
        End If
        PutElement("杭頭", prop, head, 1, 0)

        num_out_32(datq(11), head)
        ' The tip attribute opt(4) is only written for a projecting pile, so reading a
        ' non-projecting file leaves opt(4) at its init value.
        If datq(11) > 0.001! Then
            prop = MakeStrProp("杭先端", opt(4))
        Else
            prop = ""
        End If
        PutElement("突出長", prop, head, 1, 0)

    End Sub

    '========================================================================
    Public Function pile_q_200() As Integer
        Dim myName As String, myValue As String
        Dim nd As Integer = -1
        myName = ""

        Dim reader As New _
            System.Xml.XmlTextReader(XmlFileName)
        ' External resolution is turned off so DTDs or entities in the file are not fetched.
        reader.XmlResolver = Nothing

        ' Clearing first means any element missing from the file keeps its default.
        pile_q_init()

        Try
            Do While (reader.Read())
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element ' The node is an element.
                        ' myName remembers the last element start, and the following text node is
                        ' assigned by that name, so attributes set opt before the element's text
                        ' is read.
                        myName = reader.Name

                        Select Case myName
                            Case "設計外力"
                                opt(0) = GetIntAttr(reader, "Method")

                            Case "杭の種類"
                                opt(2) = GetIntAttr(reader, "ID")
                            Case "E"
                                If reader.GetAttribute("Method") IsNot Nothing Then
                                    opt(6) = GetIntAttr(reader, "Method")
                                End If
                            Case "Q"
                                opt(1) = GetIntAttr(reader, "Method")
                            Case "E0"
                                opt(5) = GetIntAttr(reader, "Method")
                                If opt(5) = 1 Then
                                    datq(8) = GetFloatAttr(reader, "平均N値")
                                End If
                            Case "杭頭"
                                opt(3) = GetIntAttr(reader, "ID")
                            Case "突出長"
                                opt(4) = GetIntAttr(reader, "杭先端")
                            Case "Result1"

                                ' Each Result1 moves to the next pile row. Past MP, nd becomes −1,
                                ' so that row's d, L, kh, n and Q text is skipped.
                                nd += 1
                                If nd > MP Then
                                    nd = -1
                                End If
                        End Select

                    Case Xml.XmlNodeType.Text ' Display the text in each element.
                        myValue = reader.Value


                        Select Case myName
                            Case "直上階の水平力"
                                datq(0) = str_to_float(myValue)
                            Case "最下階床の重量"
                                datq(1) = str_to_float(myValue)
                            Case "基礎の重量"
                                datq(2) = str_to_float(myValue)
                            Case "設計震度"
                                datq(3) = str_to_float(myValue)
                            Case "根入れ長"
                                datq(4) = str_to_float(myValue)
                            Case "建物の高さ"
                                datq(5) = str_to_float(myValue)
                            Case "α"
                                If opt(0) = 2 Then datq(10) = str_to_float(myValue)
                            Case "E"
                                ' E was written as E·10000, so it is scaled back here.
                                datq(9) = CSng(0.0001 * str_to_float(myValue))
                            Case "E0"
                                If opt(5) = 0 Then datq(7) = str_to_float(myValue)
                            Case "突出長"
                                datq(11) = str_to_float(myValue)
                            Case "d"
                                If nd <> -1 Then dati(nd, 0) = str_to_int(myValue, 0)
                            Case "L"
                                If nd <> -1 Then datf(nd, 0) = str_to_float(myValue)
                            Case "kh"
                                ' Row kh and Q are only taken when the earlier E0 or Q Method says
                                ' they were entered. Computed outputs such as M0 or τ have no case
                                ' and are ignored.
                                If nd <> -1 And opt(5) = 2 Then datf(nd, 1) = str_to_float(myValue)
                            Case "n"
                                If nd <> -1 Then dati(nd, 2) = str_to_int(myValue, 0)
                            Case "Q"
                                If nd <> -1 And opt(1) = 1 Then res2(nd, 5) = str_to_float(myValue)
                        End Select
                End Select
            Loop

        Catch ex As Exception
            ' Any read or parse error reports error 81 and returns 0, leaving the partly loaded
            ' data in place.
            err_100(81, 0)
            reader.Close()
            Return 0
        End Try
        reader.Close()
        Return 1
    End Function

    '========================================================================
    Public Sub pile_q_pdf()
        pr_page_count = 1
        pr_data_count = 1
        pr_xw = 80
        ' The page height in lines is 2·np + 27, the last line pile_q_180 uses for the stress
        ' table.
        pr_yw = CInt(2 * pile_q_np() + 27)

        pdf_init()

        ' If pdf_init yields no usable page size, the counters are reset and nothing is drawn or
        ' saved.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Return
        End If

        ' _pdf is set only while drawing and reset before saving, so screen printing keeps its own
        ' offsets.
        _pdf = 1

        pile_q_180(Nothing)
        pr_page_count = 0
        _pdf = 0

        _c1pdf.Save(PdfFileName)

        ' Opening the PDF uses the shell's default application; a failure only shows a message.
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    '========================================================================
    '
    '========================================================================
    Public Sub load_prn_style()
        Dim frm As Form = Form.ActiveForm
        Dim fprn As New frmPrnStyle()
        ' The active form's position is stored in cur_left and cur_top before the modal dialog
        ' opens.
        cur_left = frm.Left
        cur_top = frm.Top

        fprn.ShowDialog()
        fprn.Dispose()
    End Sub

    '========================================================================
    '
    '========================================================================
    Public Function load_exp_xml() As Integer
        Dim ret As Integer = 0
        Dim frm As Form = Form.ActiveForm
        Dim fexp As New frmExpXml()
        cur_left = frm.Left
        cur_top = frm.Top

        Dim res As DialogResult = fexp.ShowDialog()
        ' Returns 1 only when the export dialog closes with OK, otherwise 0.
        If res = Windows.Forms.DialogResult.OK Then
            ret = 1
        End If

        fexp.Dispose()
        Return ret
    End Function
End Module
