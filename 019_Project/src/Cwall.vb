''' <summary>
''' 壁付き柱の設計 (R24): the short-term allowable bending of a column with wing walls, from its N-M
''' strength line, and its short-term allowable shear; the data-file records, screen text, printing
''' and XML/PDF export. Units: mm, N/mm², kN and kN·m. ext_def fills the tables first.
''' </summary>
Module Cwall

    ''' <summary>Last indexes of datf, resf and dati; they fix the record layout.</summary>
    Public Const Dn As Integer = 19
    Public Const Rn As Integer = 59
    Public Const MaxDati As Integer = 24
    ''' <summary>Last index of m_dsp, one entry per result label lblResf0..33.</summary>
    Public Const MAX_RESF As Integer = 33
    ''' <summary>
    ''' Bytes per record: the 51-byte title, then 20 Singles, 25 Shorts, 60 Singles and 11 Shorts
    ''' (80 + 50 + 240 + 22 = 392), the layout 002 reads as an .R24.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 443

    Public bar_ft(3, 2) As Single
    Public bar_at(11) As Single
    Public kei_ft(9, 2) As Single
    Public kei(9) As String
    Public at_n(11) As String
    Public bar_m_c(3) As String
    Public bar_d_c(11) As String
    Public con_use As Single
    Public con_mat As Integer
    Public con_g As Single
    Public atf(8) As Single
    Public svi1(10) As Integer
    Public m_dsp(MAX_RESF) As String
    Public frmMain As frmCwall
    ''' <summary>
    ''' The strength line of the last calculation, column 0 N (kN), column 1 M (kN·m, positive for
    ''' left tension): 0 pure tension (NT, MT), 1-2 the left-tension points, 3 full compression
    ''' (N3, M3), 4-5 the right-tension points, 6-7 the design points (NS, MS) of the two sides and
    ''' 8-9 their NS on the N axis.
    ''' </summary>
    Public mnval(9, 1) As Single

    ' Clearance and nominal diameters per bar_d_c index.
    Private ReadOnly db1() As Integer = {11, 14, 18, 21, 25, 28, 33, 36, 40, 43, 47}
    Private ReadOnly db2() As Integer = {10, 13, 16, 19, 22, 25, 29, 32, 35, 38, 41}

    <STAThread()>
    Public Sub Main()
        ' Stops before any form is created when get_user_info fails.
        If RC6Mod.get_user_info() = False Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.Run(New frmCwall)
    End Sub

    ''' <summary>
    ''' Fills the bar and wall-bar tables and resets the record counters. bar_d_c and bar_at share
    ''' indexes 0..10; kei and atf share indexes 0..8.
    ''' </summary>
    Public Sub ext_def()
        Dim i As Integer
        Dim at() As Single = {0.71, 1.27, 1.99, 2.87, 3.87, 5.07, 6.42, 7.94, 9.57, 11.4, 13.4}
        Dim ka() As Single = {0.71, 0.99, 1.27, 1.63, 1.99, 2.43, 2.87, 3.87, 5.07}

        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        For i = 0 To 10
            bar_d_c(i) = "D" & db2(i)
            bar_at(i) = at(i)
        Next i
        kei(0) = "   D10"
        kei(1) = "D10D13"
        kei(2) = "   D13"
        kei(3) = "D13D16"
        kei(4) = "   D16"
        kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"
        ' Areas in cm² per kei entry; mixed entries take the mean of the two bars.
        For i = 0 To 8
            atf(i) = ka(i)
        Next i
        con_use = 21.0
        con_g = 24.0
        con_mat = 0

        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE
        cur_name = ""
        cur_path = ""

        ' Characters per printed row and rows per record box (cwall_181 draws rows 1..16).
        pr_xw = 94
        pr_yw = 18

        get_file_name()
    End Sub

    ''' <summary>
    ''' kei_ft for the nine wall-bar designations from bar_ft: each row is the mean ft of its two
    ''' bar sizes, each with its grade from kei_mat.
    ''' </summary>
    Private Sub bar_310(ByVal kei_mat As Integer())
        Dim barN(,) As Integer = {{0, 0}, {0, 1}, {1, 1}, {1, 2}, {2, 2}, {2, 3}, {3, 3}, {4, 4}, {5, 5}}
        For i As Integer = 0 To 8
            For j As Integer = 0 To 1
                kei_ft(i, j) = (bar_ft(kei_mat(barN(i, 0)), j) + bar_ft(kei_mat(barN(i, 1)), j)) / 2.0#
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Depth of a bar group from the face: d1 the first layer (cover + outer bar + half the bar),
    ''' d2 the second (1.5 diameters clear, at least 31.25, further in), dt their count-weighted
    ''' mean. Example: cover 40, D10 outer bars, D22 bars: d1 = 40 + 11 + 12.5 = 63.5.
    ''' </summary>
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByVal bar1 As Integer, ByVal dout As Single,
                        ByVal d0 As Single, ByRef dt As Single, ByRef d1 As Single, ByRef d2 As Single)
        d1 = d0 + dout + 0.5 * db1(bar1)
        d2 = 1.5 * db2(bar1)
        If d2 < 31.25 Then d2 = 31.25
        d2 = d1 + d2 + db1(bar1)
        If n2 > 0 Then
            dt = (n1 * d1 + n2 * d2) / (n1 + n2)
        Else
            dt = d1
        End If
    End Sub

    ''' <summary>
    ''' The axial force N (kN) and moment M (kN·m about the gross centroid xg, positive for left
    ''' tension) of the section when the concrete at the compression edge is at sc and the neutral
    ''' axis lies xn from that edge. Concrete in tension is ignored; a bar takes n times the
    ''' concrete stress at its level, at most its own ft in tension. left: the left side is in
    ''' tension (the compression edge is the right end, x = L).
    ''' </summary>
    Private Sub section_nm(ByVal left As Boolean, ByVal xn As Single, ByVal sc As Single, ByVal nr As Single,
                           ByVal rx() As Single, ByVal rw() As Single, ByVal bx() As Single, ByVal ba() As Single,
                           ByVal bft() As Single, ByVal nb As Integer, ByVal L As Single, ByVal xg As Single,
                           ByRef N As Single, ByRef M As Single)
        Dim f, s, a, b, sg, y As Double
        Dim i As Integer

        f = 0 : s = 0
        ' Three rectangles (left wall, column, right wall) from rx(i) to rx(i + 1), width rw(i).
        For i = 0 To 2
            If left Then
                a = L - rx(i + 1) : b = L - rx(i)
            Else
                a = rx(i) : b = rx(i + 1)
            End If
            If b > xn Then b = xn
            If b > a Then
                ' ∫ sc(1 - y/xn) w dy and ∫ sc(1 - y/xn) w y dy over a..b
                f += rw(i) * sc * ((b - a) - (b * b - a * a) / (2 * xn))
                s += rw(i) * sc * ((b * b - a * a) / 2 - (b * b * b - a * a * a) / (3 * xn))
            End If
        Next i
        For i = 0 To nb - 1
            If left Then y = L - bx(i) Else y = bx(i)
            sg = nr * sc * (1 - y / xn)
            If sg < -bft(i) Then sg = -bft(i)
            f += ba(i) * sg
            s += ba(i) * sg * y
        Next i
        N = CSng(0.001 * f)
        ' x - xg is (L - xg) - y with the compression edge at the right, y - xg with it at the left.
        If left Then
            M = CSng(0.000001 * ((L - xg) * f - s))
        Else
            M = CSng(0.000001 * (s - xg * f))
        End If
    End Sub

    ''' <summary>M on the chain of points pts (N, M) at the axial force ns; 0 when ns is off the chain.</summary>
    Private Function chain_m(ByVal pts(,) As Single, ByVal ns As Single) As Single
        For k As Integer = 0 To 2
            Dim n0 As Single = pts(k, 0), n1 As Single = pts(k + 1, 0)
            If (ns >= n0 And ns <= n1) Or (ns <= n0 And ns >= n1) Then
                If System.Math.Abs(n1 - n0) < 0.001 Then Return System.Math.Max(pts(k, 1), pts(k + 1, 1))
                Return pts(k, 1) + (pts(k + 1, 1) - pts(k, 1)) * (ns - n0) / (n1 - n0)
            End If
        Next k
        Return 0
    End Function

    ''' <summary>
    ''' Checks one record and fills resf and mnval. Returns 1 and sets dati(20) = 1 only when every
    ''' input check passes; otherwise 0 with resf all zero and dati(20) = 0.
    ''' The strength line: NT = -Σat·min(fti) (every bar at the smallest ft), N3 = σc·(A + n·Σat)
    ''' (the whole section at σc), and for each tension side two points with the compression edge
    ''' at σc = 2Fc/3: point 1 with the tension bars at de reaching their ft (xn = de·nσc/(nσc+σt)),
    ''' point 2 with the neutral axis at the tension edge (xn = L). MA is M on the chain
    ''' NT → 1 → 2 → N3 at N = NS (right-tension MA negative). QA = max(Q1, Q2): Q1 = t·L·fs,
    ''' Q2 = Qw + Qc with Qw = ps·t·0.9·(wall lengths)·ft of the wall bars and
    ''' Qc = 0.8·B·D·(fs + 0.5·wft·(pw - 0.002)).
    ''' </summary>
    Public Function cwall_150(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByVal kei_mat As Integer()) As Integer
        Dim i, k As Integer
        Dim B, D, Ll, Lr, t, cov, L, A, xg As Single

        For i = 0 To Rn
            resf(i) = 0
        Next i
        For i = 0 To 9
            mnval(i, 0) = 0 : mnval(i, 1) = 0
        Next i
        dati(20) = 0

        B = datf(0) : D = datf(1) : Ll = datf(2) : Lr = datf(3) : t = datf(4) : cov = datf(12)
        If B < 0.001 Then
            Call err_300("B")
        ElseIf D < 0.001 Then
            Call err_300("D")
        ElseIf Ll < 0.001 And Lr < 0.001 Then
            Call err_200("左または右の壁の長さを指定してください", 0)
        ElseIf t < 100 Then
            Call err_200("壁厚が100mm以下の断面は取り扱えません", 0)
        ElseIf datf(13) < 0.001 Then
            Call err_300("Fc")
        ElseIf dati(0) < 1 Or dati(2) > 10 Then
            Call err_300("引張鉄筋")
        ElseIf dati(3) < 1 Or dati(5) < 1 Then
            Call err_300("HOOP")
        ElseIf dati(9) < 1 Or (dati(7) = 0 And dati(11) < 1) Then
            Call err_300("壁筋の間隔")
        ElseIf dati(14) < 1 Or dati(16) > 10 Then
            Call err_300("曲げ補強筋")
        ElseIf dati(4) > 10 And hi_bar = 0 Then
            Call err_100(70, 0)
        Else
            Dim sc, nr, fs(1), pw, pwmin, pwmax, wft, hoop_a, dh As Single

            ' Section: left wall 0..Ll, column Ll..Ll+D, right wall to L. A and the centroid xg.
            ' Example: B 600, D 600, walls 1000 and 0, t 200: L 1600, A 560000, xg 1000 - 2.5e8/560000.
            L = Ll + D + Lr
            A = B * D + t * (Ll + Lr)
            xg = (t * Ll * Ll / 2 + B * D * (Ll + D / 2) + t * Lr * (Ll + D + Lr / 2)) / A
            resf(0) = L
            ' e: from the column's centre to the centroid, positive toward the right wall.
            resf(1) = xg - (Ll + D / 2)
            resf(5) = A

            Call set_bar_ft1(bar_ft, 1)
            Call bar_310(kei_mat)
            ' Modular ratio by Fc: up to 27 gives 15, up to 36 13, up to 48 11, above that 9.
            If datf(13) < 27.001 Then
                nr = 15
            ElseIf datf(13) < 36.001 Then
                nr = 13
            ElseIf datf(13) < 48.001 Then
                nr = 11
            Else
                nr = 9
            End If
            sc = 2.0 * datf(13) / 3.0

            ' The hoop (or high-strength bar) sets the outer-bar allowance of the column bars.
            If dati(4) > 10 Then
                dh = hi_bar_data(0)
                hoop_a = 100 * hi_bar_data(1)
                wft = hi_bar_data(3)
                pwmin = hi_bar_data(4)
                pwmax = 0.01 * hi_bar_data(5)
            Else
                dh = db1(dati(4))
                hoop_a = 100 * bar_at(dati(4))
                wft = bar_ft(kei_mat(dati(4)), 1)
                pwmin = 0.002
                pwmax = 0.012
            End If

            ' Bars: position x, area (mm²) and short-term ft.
            Dim bx(199), ba(199), bft(199) As Single
            Dim nb As Integer = 0
            Dim ftc As Single = bar_ft(kei_mat(dati(2)), 1)
            Dim ftb As Single = bar_ft(kei_mat(dati(16)), 1)
            Dim ftw As Single = kei_ft(dati(10), 1)
            Dim dcol, d1, d2, dtb, dtc As Single
            Dim a1 As Single = 100 * bar_at(dati(2))

            ' Column bars: dati(0) at each face toward a wall, and the orthogonal bars (dati(1)
            ' per side face, corners included) between them unless they are ignored.
            Call bar_dtf(dati(0), 0, dati(2), dh, cov, dtc, dcol, d2)
            For Each x As Single In {Ll + dcol, Ll + D - dcol}
                bx(nb) = x : ba(nb) = dati(0) * a1 : bft(nb) = ftc : nb += 1
                resf(15) += dati(0) * a1
            Next
            If dati(6) = 0 And dati(1) > 2 Then
                For k = 1 To dati(1) - 2
                    bx(nb) = Ll + dcol + k * (D - 2 * dcol) / (dati(1) - 1)
                    ba(nb) = 2 * a1 : bft(nb) = ftc : nb += 1
                    resf(15) += 2 * a1
                Next k
            End If

            ' Bending bars at the end of each wall, held by the larger wall bar.
            Dim dw As Single = db1(get_kei_num(System.Math.Max(dati(8), If(dati(7) = 0, dati(10), 0))))
            Call bar_dtf(dati(14), dati(15), dati(16), dw, cov, dtb, d1, d2)
            Dim ab As Single = 100 * bar_at(dati(16))
            If Ll > 0.001 Then
                bx(nb) = d1 : ba(nb) = dati(14) * ab : bft(nb) = ftb : nb += 1
                If dati(15) > 0 Then bx(nb) = d2 : ba(nb) = dati(15) * ab : bft(nb) = ftb : nb += 1
                resf(17) += (dati(14) + dati(15)) * ab
            End If
            If Lr > 0.001 Then
                bx(nb) = L - d1 : ba(nb) = dati(14) * ab : bft(nb) = ftb : nb += 1
                If dati(15) > 0 Then bx(nb) = L - d2 : ba(nb) = dati(15) * ab : bft(nb) = ftb : nb += 1
                resf(17) += (dati(14) + dati(15)) * ab
            End If

            ' Wall vertical bars (unless ignored): one or two layers at their pitch from the
            ' column face, short of the wall end.
            If dati(7) = 0 Then
                Dim aw As Single = If(dati(13) = 0, 2, 1) * 100 * atf(dati(10))
                For k = 1 To 60
                    If k * dati(11) < Ll - d1 And nb < 199 Then
                        bx(nb) = Ll - k * dati(11) : ba(nb) = aw : bft(nb) = ftw : nb += 1
                        resf(18) += aw
                    End If
                    If k * dati(11) < Lr - d1 And nb < 199 Then
                        bx(nb) = Ll + D + k * dati(11) : ba(nb) = aw : bft(nb) = ftw : nb += 1
                        resf(18) += aw
                    End If
                Next k
            End If
            resf(19) = resf(15) + resf(17) + resf(18)
            resf(20) = ftc
            If ftb < resf(20) Then resf(20) = ftb
            If resf(18) > 0 And ftw < resf(20) Then resf(20) = ftw

            ' Pure tension and full compression.
            Dim sm As Double = 0
            For i = 0 To nb - 1
                sm += ba(i) * (bx(i) - xg)
            Next i
            resf(21) = -0.001 * resf(19) * resf(20)
            resf(22) = CSng(-0.000001 * resf(20) * sm)
            resf(23) = 0.001 * sc * (A + nr * resf(19))
            resf(24) = CSng(0.000001 * nr * sc * sm)

            Dim rx() As Single = {0, Ll, Ll + D, L}
            Dim rw() As Single = {t, B, t}
            Dim pts(3, 1) As Single
            For k = 0 To 1
                Dim lft As Boolean = (k = 0)
                Dim wl As Single = If(lft, Ll, Lr)
                Dim de, dt, st, xn, ns, ms, ma As Single
                Dim o As Integer = If(lft, 0, 8)
                ' The tension steel: the bending bars when the tension side has a wall, else the
                ' column's bars at that face; de to its first layer, dt to its centroid.
                If wl > 0.001 Then
                    de = L - d1 : dt = L - dtb : st = ftb
                Else
                    de = L - dcol : dt = de : st = ftc
                End If
                resf(10 + 2 * k) = de
                resf(11 + 2 * k) = dt
                resf(25 + o) = sc
                resf(26 + o) = st
                xn = de * nr * sc / (nr * sc + st)
                Call section_nm(lft, xn, sc, nr, rx, rw, bx, ba, bft, nb, L, xg, resf(27 + o), resf(28 + o))
                Call section_nm(lft, L, sc, nr, rx, rw, bx, ba, bft, nb, L, xg, resf(29 + o), resf(30 + o))
                pts(0, 0) = resf(21) : pts(0, 1) = resf(22)
                pts(1, 0) = resf(27 + o) : pts(1, 1) = resf(28 + o)
                pts(2, 0) = resf(29 + o) : pts(2, 1) = resf(30 + o)
                pts(3, 0) = resf(23) : pts(3, 1) = resf(24)
                ns = datf(6 + 3 * k)
                ms = datf(7 + 3 * k)
                ma = chain_m(pts, ns)
                resf(31 + o) = ma
                ' MS/MA: 99.99 when the design point lies beyond the line.
                If ms > 0.1 Then
                    If System.Math.Abs(ma) > 0.001 And ma * If(lft, 1, -1) > 0 Then
                        resf(32 + o) = ms / System.Math.Abs(ma)
                    Else
                        resf(32 + o) = 99.99
                    End If
                End If
                mnval(1 + 3 * k, 0) = resf(27 + o) : mnval(1 + 3 * k, 1) = resf(28 + o)
                mnval(2 + 3 * k, 0) = resf(29 + o) : mnval(2 + 3 * k, 1) = resf(30 + o)
                mnval(6 + k, 0) = ns : mnval(6 + k, 1) = If(lft, ms, -ms)
                mnval(8 + k, 0) = ns
            Next k
            mnval(0, 0) = resf(21) : mnval(0, 1) = resf(22)
            mnval(3, 0) = resf(23) : mnval(3, 1) = resf(24)

            ' Shear. fs from con_fs, which reads con_use in tenths of N/mm².
            con_use = 10.0 * datf(13)
            con_mat = dati(18)
            Call con_fs(fs)
            fs(1) = 0.1 * fs(1)
            ' ps: horizontal wall bars, two layers unless single, capped at 1.2%.
            resf(41) = If(dati(13) = 0, 2, 1) * 100 * atf(dati(8)) / (t * dati(9))
            resf(42) = System.Math.Min(resf(41), 0.012F)
            ' pw: hoops over B·pitch, within pwmin..pwmax.
            resf(43) = dati(3) * hoop_a / (B * dati(5))
            pw = resf(43)
            If pw > pwmax Then pw = pwmax
            If pw < pwmin Then pw = pwmin
            resf(44) = pw
            resf(45) = 0.001 * t * L * fs(1)
            resf(47) = 0.001 * resf(42) * t * 0.9 * (Ll + Lr) * kei_ft(dati(8), 1)
            resf(48) = 0.001 * 0.8 * B * D * (fs(1) + 0.5 * wft * (pw - pwmin))
            resf(46) = resf(47) + resf(48)
            resf(49) = System.Math.Max(resf(45), resf(46))

            dati(20) = 1
            Return 1
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Writes record n (1-based) to FilWrk. With flag 0 it recomputes first and writes nothing when
    ''' the check fails; with flag 1 it writes the arrays as given. Returns 1 when written.
    ''' </summary>
    Public Function cwall_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String,
                              ByVal kei_mat As Integer(), ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim i As Integer
        Dim s As Short

        If flag = 0 Then
            If cwall_150(datf, dati, resf, kei_mat) = 0 Then Return 0
        End If
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        Call title_fil(title, 0, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FilePut(1, datf(i))
        Next i
        For i = 0 To MaxDati
            s = CShort(dati(i))
            FilePut(1, s)
        Next i
        For i = 0 To Rn
            FilePut(1, resf(i))
        Next i
        For i = 0 To 10
            s = CShort(kei_mat(i))
            FilePut(1, s)
        Next i
        FileClose(1)
        Return 1
    End Function

    ''' <summary>Reads record n back in the order cwall_170 writes it; returns 1.</summary>
    Public Function cwall_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single,
                              ByRef title As String, ByRef kei_mat As Integer(), ByVal n As Integer) As Integer
        Dim i As Integer
        Dim s As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i
        For i = 0 To MaxDati
            FileGet(1, s)
            dati(i) = s
        Next i
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i
        For i = 0 To 10
            FileGet(1, s)
            kei_mat(i) = s
        Next i
        FileClose(1)
        Return 1
    End Function

    ''' <summary>
    ''' Resets one record to the input defaults of a new case (the screens' designer values), with
    ''' no results. kei_mat is left as passed.
    ''' </summary>
    Private Sub cwall_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single,
                           ByRef title As String, ByRef kei_mat As Integer())
        Dim i As Integer
        For i = 0 To Dn
            datf(i) = 0
        Next i
        datf(12) = 40
        datf(13) = 21
        For i = 0 To MaxDati
            dati(i) = 0
        Next i
        ' The screen's defaults; the orthogonal and the wall's vertical bars count only when the
        ' file names them.
        dati(0) = 2
        dati(1) = 2
        dati(2) = 4
        dati(3) = 2
        dati(4) = 1
        dati(5) = 100
        dati(6) = 1
        dati(7) = 1
        dati(9) = 200
        dati(11) = 200
        dati(12) = 1
        dati(14) = 1
        dati(16) = 1
        For i = 0 To Rn
            resf(i) = 0
        Next i
        title = ""
    End Sub

    ''' <summary>
    ''' Screen text m_dsp(0..max_dsp) in the order of lblResf0..33: e, Σat, min(fti), A, NT, MT,
    ''' N3, M3; for the left and then the right tension side its heading, de, dt, σc, σt, N1, M1,
    ''' N2, M2 and MA (with "&gt; MS" or "&lt; MS"); then Q1, Q2, Qw, ps (%), Qc and QA. dsp_flag
    ''' is 1 for an MA below its MS and a QA below the larger QS.
    ''' </summary>
    Public Sub cwall_dsp(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single,
                         ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim i, k, o, p As Integer
        Dim s As String
        Dim q As Single

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i
        ' An unchecked record shows blank lines.
        If dati(20) = 0 Then Exit Sub

        m_dsp(0) = Format(resf(1), "####0")
        m_dsp(1) = Format(resf(19), "#######0")
        m_dsp(2) = Format(resf(20), "####0")
        m_dsp(3) = Format(resf(5), "#########0")
        For i = 0 To 3
            m_dsp(4 + i) = Format(resf(21 + i), "#######0")
        Next i
        For k = 0 To 1
            o = 8 * k
            p = 8 + 10 * k
            If datf(2 + k) > 0.001 Then
                m_dsp(p) = "(壁の曲げ補強筋による)"
            Else
                m_dsp(p) = "(柱の主筋による)"
            End If
            m_dsp(p + 1) = Format(resf(10 + 2 * k), "####0")
            m_dsp(p + 2) = Format(resf(11 + 2 * k), "####0")
            m_dsp(p + 3) = Format(resf(25 + o), "##0.0")
            m_dsp(p + 4) = Format(resf(26 + o), "###0")
            For i = 0 To 3
                m_dsp(p + 5 + i) = Format(resf(27 + o + i), "#######0")
            Next i
            s = Format(System.Math.Abs(resf(31 + o)), "#######0")
            If datf(7 + 3 * k) > 0.1 Then
                If resf(32 + o) < 1.0 Then
                    s &= " > " & float_to_str(datf(7 + 3 * k), 0)
                Else
                    s &= " < " & float_to_str(datf(7 + 3 * k), 0)
                    dsp_flag(p + 9) = 1
                End If
            End If
            m_dsp(p + 9) = s
        Next k
        m_dsp(28) = Format(resf(45), "#####0")
        m_dsp(29) = Format(resf(46), "#####0")
        m_dsp(30) = Format(resf(47), "#####0")
        m_dsp(31) = Format(100.0 * resf(42), "#0.00")
        m_dsp(32) = Format(resf(48), "#####0")
        s = Format(resf(49), "#####0")
        q = System.Math.Max(datf(8), datf(11))
        If q > 0.1 Then
            If resf(49) > q Then
                s &= " > " & float_to_str(q, 0)
            Else
                s &= " < " & float_to_str(q, 0)
                dsp_flag(33) = 1
            End If
        End If
        m_dsp(33) = s
    End Sub

    ''' <summary>
    ''' Draws one page and returns the record to continue from on the next page, or 0 when done.
    ''' Records never checked (dati(20) = 0) are skipped. g is Nothing when called from cwall_pdf.
    ''' </summary>
    Public Function cwall_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim i, j, cls, n, loop1 As Integer
        Dim datf(Dn) As Single
        Dim dati(MaxDati) As Integer
        Dim resf(Rn) As Single
        Dim title As String = ""
        Dim kei_mat(10) As Integer

        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, pr_page_count)
        If pr_page_count = 1 Then
            Call pr_caption_print(g)
        End If
        n = 0
        loop1 = 0
        If pr_some_data = 0 Then
            cls = counter
        Else
            cls = 0
            For j = 1 To counter
                If onoff(j) = 1 Then cls = j
            Next j
        End If
        For j = pr_data_count To cls
            i = 1
            If pr_some_data = 1 Then i = onoff(j)
            If i <> 0 Then
                If cwall_ref(datf, dati, resf, title, kei_mat, j) > 0 Then
                    If dati(20) <> 0 Then
                        Call cwall_181(g, datf, dati, resf, title, kei_mat)
                        n = n + 1
                        ' pr_yn records fill a column; with pr_xn = 2 a second column follows.
                        If j < cls And n = pr_yn Then
                            n = 0
                            If pr_xn = 1 Or loop1 = 1 Then
                                Return j + 1
                            Else
                                loop1 = 1
                            End If
                        End If
                        Call pr_set_info(loop1, n)
                    End If
                Else
                    Return 0
                End If
            End If
        Next j
        Return 0
    End Function

    ''' <summary>Draws one record as rows 1..16 of a box (the page 002's PCwall prints).</summary>
    Private Sub cwall_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer,
                          ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim i As Integer
        Dim str(5) As String
        Dim font1 As New System.Drawing.Font(pr_font_name, pr_font_size1)
        Dim font2 As New System.Drawing.Font("ＭＳ ゴシック", pr_font_size1)
        Dim xn As Integer
        Dim s0 As String
        Dim t As Single
        Dim yl As Single = 2

        pr_scale_x = 1.0F
        pr_scale_y = 1.0F
        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        str(0) = "柱断面 B x D = " & float_to_str(datf(0), 0) & " x " & float_to_str(datf(1), 0)
        str(1) = ", 引張主筋 " & dati(0) & "-" & bar_d_c(dati(2))
        str(2) = ""
        If dati(1) > 2 And dati(6) = 0 Then str(2) = ", 直交方向の主筋 " & dati(1) & "-" & bar_d_c(dati(2))
        s0 = dati(3) & "-"
        If dati(4) <= 10 Then
            s0 &= bar_d_c(dati(4))
        Else
            s0 &= hi_bar_name
        End If
        str(3) = ", HOOP " & s0 & "@" & dati(5)
        pr_print1(g, font1, 1, yl, str(0) & str(1) & str(2) & str(3))

        str(0) = "左の壁の長さ " & Format(datf(2), "####0")
        str(1) = ", 右の壁の長さ " & Format(datf(3), "####0")
        str(2) = ", 壁厚 " & Format(datf(4), "####0")
        pr_print1(g, font1, 2, yl, str(0) & str(1) & str(2))

        s0 = If(dati(13) = 0, "2-", "1-")
        str(0) = "壁の配筋 横筋 " & s0 & Trim(kei(dati(8))) & "@" & dati(9)
        If dati(7) = 0 Then str(0) &= " 縦筋 " & s0 & Trim(kei(dati(10))) & "@" & dati(11)
        str(1) = ", 曲げ補強筋 " & dati(14) & "-" & bar_d_c(dati(16)) & "(1段目)"
        If dati(15) > 0 Then str(1) &= " " & dati(15) & "-" & bar_d_c(dati(16)) & "(2段目)"
        pr_print1(g, font1, 3, yl, str(0) & str(1))

        s0 = If(dati(18) = 0, "Fc", "Lc") & Format(datf(13), "####")
        str(0) = "コンクリート " & s0
        str(1) = ", 鉄筋 " & bar_m_c(kei_mat(dati(2))) & "(柱主筋)"
        str(2) = " " & If(dati(4) <= 10, bar_m_c(kei_mat(dati(4))), "高強度") & "(HOOP)"
        ' The wall bars take the grade of the smaller designation in use.
        xn = dati(8)
        If dati(7) = 0 And xn > dati(10) Then xn = dati(10)
        xn = get_kei_num(xn)
        str(3) = " " & bar_m_c(kei_mat(xn)) & "(壁筋)"
        str(4) = " " & bar_m_c(kei_mat(dati(16))) & "(曲げ補強筋)"
        pr_print1(g, font1, 4, yl, str(0) & str(1) & str(2) & str(3) & str(4))

        For i = 0 To 5
            str(i) = set_str_len(float_to_str(datf(i + 6), 2), 5)
            If i = 0 Or i = 3 Then
                str(i) = " NS =" & str(i) & "kN"
            ElseIf i = 1 Or i = 4 Then
                str(i) = ", MS =" & str(i) & "kN･m"
            Else
                str(i) = ", QS =" & str(i) & "kN"
            End If
        Next i
        pr_print1(g, font1, 5, yl, "左側引張時の設計応力 " & str(0) & str(1) & str(2))
        pr_print1(g, font1, 6, yl, "右側引張時の設計応力 " & str(3) & str(4) & str(5))

        str(0) = "断面の全せい L = " & Format(resf(0), "#####")
        str(1) = ", 柱断面の中心から全断面の図心まで e = " & Format(resf(1), "#####")
        pr_print1(g, font1, 8, yl, str(0) & str(1))

        str(0) = "全断面積 A = " & Format(resf(5), "#########")
        str(1) = ", Σat = " & Format(resf(19), "########")
        str(2) = " ( 柱主筋 " & Format(resf(15), "########") & ", 曲げ補強筋 " & Format(resf(17), "########")
        If resf(18) > 0.1 Then str(2) &= ", 壁縦筋 " & Format(resf(18), "########")
        str(2) &= " )"
        pr_print1(g, font1, 9, yl, str(0) & str(1) & str(2))

        str(0) = "min(fti) = " & Format(resf(20), "#####")
        str(1) = " → NT = " & Format(resf(21), "########0")
        str(2) = ", MT = " & Format(resf(22), "########0")
        str(3) = ", N3 = " & Format(resf(23), "########0")
        str(4) = ", M3 = " & Format(resf(24), "########0")
        pr_print1(g, font1, 10, yl, str(0) & str(1) & str(2) & str(3) & str(4))

        For k As Integer = 0 To 1
            Dim o As Integer = 8 * k
            Dim row As Integer = 11 + 2 * k
            str(0) = If(datf(2 + k) > 0.001F, "(壁の曲げ補強筋による) ", "(柱の主筋による) ")
            str(1) = " de = " & Format(resf(10 + 2 * k), "#####")
            str(2) = ", dt = " & Format(resf(11 + 2 * k), "#####")
            str(3) = ", σc = " & Format(resf(25 + o), "#####")
            str(4) = ", σt = " & Format(resf(26 + o), "#####")
            pr_print1(g, font2, row, yl, If(k = 0, "左側引張時の検討", "右側引張時の検討"))
            pr_print1(g, font1, row, yl + 18, str(0) & str(1) & str(2) & str(3) & str(4))
            str(0) = "N1 = " & Format(resf(27 + o), "########0")
            str(1) = ", M1 = " & Format(resf(28 + o), "########0")
            str(2) = ", N2 = " & Format(resf(29 + o), "########0")
            str(3) = ", M2 = " & Format(resf(30 + o), "########0")
            ' The right-tension MA is stored negative and printed as its size.
            str(4) = " → MA = " & Format(If(k = 0, resf(31), -resf(39)), "########0") & "kN･m"
            str(5) = ""
            If datf(7 + 3 * k) > 0.1 Then
                str(5) = If(resf(32 + o) < 1.0, " > ", " < ") & float_to_str(datf(7 + 3 * k), 0)
            End If
            pr_print1(g, font1, row + 1, yl + 2, str(0) & str(1) & str(2) & str(3) & str(4) & str(5))
        Next k

        str(0) = "QA = " & Format(resf(49), "#####0") & "kN"
        str(1) = ""
        t = System.Math.Max(datf(8), datf(11))
        If t > 0.1 Then
            str(1) = If(resf(49) > t, " > ", " < ") & float_to_str(t, 0)
        End If
        pr_print1(g, font2, 15, yl, "短期せん断力の検討")
        pr_print1(g, font1, 15, yl + 20, str(0) & str(1))
        str(0) = "( Q1 = " & Format(resf(45), "#####0") & ", Q2 = " & Format(resf(46), "#####0")
        str(0) &= ", Qw = " & Format(resf(47), "#####0") & ", Qc = " & Format(resf(48), "#####0")
        str(0) &= ", ps = " & Format(100.0 * resf(42), "#0.00") & "%"
        str(0) &= ", pw = " & Format(100.0 * resf(44), "#0.00") & "% )"
        pr_print1(g, font1, 16, yl, str(0))
        font1.Dispose()
        font2.Dispose()
    End Sub

    ''' <summary>
    ''' Exports every stored record to XmlFileName (file number 2), then to HTML when bMakeHtm is set.
    ''' </summary>
    Public Sub cwall_190(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim j As Integer
        Dim xsl_filename, tmp_filename As String

        FileOpen(2, XmlFileName, OpenMode.Output)
        Call PutDeclare()
        Call PutTagOpen(XmlRootName, "", -1)
        For j = 1 To counter
            If cwall_ref(datf, dati, resf, title, kei_mat, j) > 0 Then
                Call PutTagOpen("Record", "", 0)
                Call cwall_191(datf, dati, resf, title, kei_mat)
                Call PutTagClose("Record", 0)
            End If
        Next j
        Call PutTagClose(XmlRootName, -1)
        FileClose(2)

        If bMakeHtm = False Then Exit Sub
        If bSampleXsl = True Then
            xsl_filename = "Sample_R" + Format(job_id, "00") + ".Xsl"
            tmp_filename = xsl_path + "\" + xsl_filename
            If System.IO.File.Exists(tmp_filename) = False Then
                Call err_200("スタイルシート " + xsl_filename + " が見つかりません", 0)
            Else
                Call ExportHtm(XmlFileName, tmp_filename, HtmFileName)
            End If
        Else
            Call ExportHtm(XmlFileName, XslFileName, HtmFileName)
        End If
    End Sub

    ''' <summary>One record's elements; the names are the ones cwall_201 reads back.</summary>
    Private Sub cwall_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim k As Integer
        Dim s, p As String
        Dim side() As String = {"左側引張時", "右側引張時"}

        Call PutElement("Name", "", title, 1, 0)
        Call PutElement("B", "", float_to_int_to_str(datf(0)), 1, 0)
        Call PutElement("D", "", float_to_int_to_str(datf(1)), 1, 0)
        If datf(2) > 0.1 Then Call PutElement("左の壁長", "", float_to_int_to_str(datf(2)), 1, 0)
        If datf(3) > 0.1 Then Call PutElement("右の壁長", "", float_to_int_to_str(datf(3)), 1, 0)
        Call PutElement("t", "", float_to_int_to_str(datf(4)), 1, 0)
        Call PutElement("かぶり", "", float_to_int_to_str(datf(12)), 1, 0)
        Call PutElement("引張主筋", "", dati(0) & "-" & bar_d_c(dati(2)), 1, 0)
        If dati(6) = 0 Then Call PutElement("直交方向の主筋", "", dati(1) & "-" & bar_d_c(dati(2)), 1, 0)
        Call PutElement("HOOP", "", dati(3) & "-" & If(dati(4) <= 10, bar_d_c(dati(4)), hi_bar_name) & "@" & dati(5), 1, 0)
        s = If(dati(13) = 0, "2-", "1-")
        Call PutElement("壁横筋", "", s & Trim(kei(dati(8))) & "@" & dati(9), 1, 0)
        If dati(7) = 0 Then Call PutElement("壁縦筋", "", s & Trim(kei(dati(10))) & "@" & dati(11), 1, 0)
        Call PutElement("一段目の曲げ補強筋", "", dati(14) & "-" & bar_d_c(dati(16)), 1, 0)
        If dati(15) > 0 Then Call PutElement("二段目の曲げ補強筋", "", dati(15) & "-" & bar_d_c(dati(16)), 1, 0)
        For k = 0 To 1
            Call PutTagOpen(side(k), "", 1)
            Call PutElement("NS", "", float_to_int_to_str(datf(6 + 3 * k)), 2, 0)
            Call PutElement("MS", "", float_to_int_to_str(datf(7 + 3 * k)), 2, 0)
            Call PutElement("QS", "", float_to_int_to_str(datf(8 + 3 * k)), 2, 0)
            Call PutTagClose(side(k), 1)
        Next k
        p = MakeStrProp("ID", CStr(dati(18)))
        Call PutElement("コンクリート材料", p, If(dati(18) = 0, "Fc", "Lc") & Format(datf(13), "####"), 1, 0)
        ' Result elements are written for checked records only.
        If dati(20) = 0 Then Exit Sub
        Call PutElement("L", "", float_to_int_to_str(resf(0)), 1, 0)
        Call PutElement("e", "", float_to_int_to_str(resf(1)), 1, 0)
        Call PutElement("Σat", "", float_to_int_to_str(resf(19)), 1, 0)
        Call PutElement("NT", "", float_to_int_to_str(resf(21)), 1, 0)
        Call PutElement("N3", "", float_to_int_to_str(resf(23)), 1, 0)
        For k = 0 To 1
            Call PutTagOpen(side(k) & "の検討", "", 1)
            Call PutElement("de", "", float_to_int_to_str(resf(10 + 2 * k)), 2, 0)
            Call PutElement("dt", "", float_to_int_to_str(resf(11 + 2 * k)), 2, 0)
            Call PutElement("MA", "", float_to_int_to_str(System.Math.Abs(resf(31 + 8 * k))), 2, 0)
            Call PutTagClose(side(k) & "の検討", 1)
        Next k
        Call PutElement("QA", "", float_to_int_to_str(resf(49)), 1, 0)
    End Sub

    ''' <summary>
    ''' Replaces the data file with the records of XmlFileName; the old file is kept in FilTmp and
    ''' restored when nothing is read. Returns the number of records.
    ''' </summary>
    Public Function cwall_200(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat As Integer()) As Integer
        Dim n As Integer = 0
        Dim reader As New System.Xml.XmlTextReader(XmlFileName)
        reader.XmlResolver = Nothing

        If System.IO.File.Exists(FilWrk) = True Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If
        Try
            Do While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element And reader.Name = "Record" Then
                    Call cwall_init(datf, dati, resf, title, kei_mat)
                    If cwall_201(datf, dati, resf, title, kei_mat, reader) > 0 Then
                        n = n + 1
                        ' Stored unchecked (dati(20) = 0) until recomputed.
                        Call cwall_170(datf, dati, resf, title, kei_mat, n, 1)
                    End If
                End If
            Loop
        Catch
            n = 0
        End Try
        reader.Close()

        If n = 0 Then
            Call err_100(80, 0)
            If System.IO.File.Exists(FilTmp) = True Then FileCopy(FilTmp, FilWrk)
        End If
        If System.IO.File.Exists(FilTmp) = True Then System.IO.File.Delete(FilTmp)
        Return n
    End Function

    ''' <summary>Reads one record up to &lt;/Record&gt; (1), or 0 when the input ends first; an error is passed on.</summary>
    Private Function cwall_201(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String,
                               ByRef kei_mat As Integer(), ByRef reader As System.Xml.XmlTextReader) As Integer
        Dim k As Integer
        Dim ss As String
        Dim tag As String = ""
        Dim side As Integer = 0

        Try
            Do While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    tag = reader.Name
                    If tag = "左側引張時" Then side = 0
                    If tag = "右側引張時" Then side = 1
                ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
                    ss = reader.Value
                    Select Case tag
                        Case "Name"
                            title = ss
                        Case "B"
                            datf(0) = str_to_float(ss)
                        Case "D"
                            datf(1) = str_to_float(ss)
                        Case "左の壁長"
                            datf(2) = str_to_float(ss)
                        Case "右の壁長"
                            datf(3) = str_to_float(ss)
                        Case "t"
                            datf(4) = str_to_float(ss)
                        Case "かぶり"
                            datf(12) = str_to_float(ss)
                        Case "NS", "MS", "QS"
                            datf(6 + 3 * side + Array.IndexOf({"NS", "MS", "QS"}, tag)) = str_to_float(ss)
                        Case "引張主筋"
                            Call get_bar_data1(ss, bar_d_c, 11, dati(0), k, dati(2))
                        Case "直交方向の主筋"
                            Call get_bar_data1(ss, bar_d_c, 11, dati(1), k, dati(2))
                            dati(6) = 0
                        Case "HOOP"
                            Call get_bar_data2(ss, bar_d_c, 11, dati(3), dati(4), dati(5))
                        Case "壁横筋"
                            Call get_bar_data2(ss, kei, 9, k, dati(8), dati(9))
                            dati(13) = If(k = 1, 1, 0)
                        Case "壁縦筋"
                            Call get_bar_data2(ss, kei, 9, k, dati(10), dati(11))
                            dati(7) = 0
                            dati(12) = If(dati(10) = dati(8) And dati(11) = dati(9), 1, 0)
                        Case "一段目の曲げ補強筋"
                            Call get_bar_data1(ss, bar_d_c, 11, dati(14), k, dati(16))
                        Case "二段目の曲げ補強筋"
                            Call get_bar_data1(ss, bar_d_c, 11, dati(15), k, dati(16))
                        Case "コンクリート材料"
                            Call get_concrete_data(ss, dati(18), datf(13))
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.EndElement Then
                    If reader.Name = "Record" Then Return 1
                End If
            Loop
        Catch
            Call err_100(81, 0)
            Throw
        End Try
        Return 0
    End Function

    ''' <summary>Prints every record to PdfFileName, one cwall_180 call per page.</summary>
    Public Sub cwall_pdf()
        pr_page_count = 1
        pr_data_count = 1
        Call pdf_init()
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If
        _pdf = 1
        Do
            pr_data_count = cwall_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop
        _pdf = 0
        _c1pdf.Save(PdfFileName)
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    ''' <summary>Shows the strength line of the last calculation (mnval) in frmCwall1.</summary>
    Public Sub load_cwall1(ByVal datf() As Single, ByVal resf() As Single)
        Dim frm As Windows.Forms.Form = Windows.Forms.Form.ActiveForm()
        Dim pd As New frmCwall1
        cur_left = frm.Left
        cur_top = frm.Top
        pd.ShowDialog()
        pd.Dispose()
    End Sub

    ''' <summary>svi1 carries kei_mat to and from frmMat1; it is copied back only on OK.</summary>
    Public Sub load_mat1(ByRef kei_mat As Integer())
        Dim i As Integer
        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next i
        If show_dialog(New frmMat1) > 0 Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next i
        End If
    End Sub

    Public Sub load_mat2()
        show_dialog(New frmMat2)
    End Sub

    Public Sub load_mat3()
        show_dialog(New frmMat3)
    End Sub

    Public Sub load_prn_style()
        show_dialog(New frmPrnStyle)
    End Sub

    Public Function load_print_data() As Integer
        Return show_dialog(New frmPrnData)
    End Function

    Public Function load_title() As Integer
        Return show_dialog(New frmTitle)
    End Function

    Public Function load_delete() As Integer
        Return show_dialog(New frmDelete)
    End Function

    Public Function load_sort() As Integer
        Return show_dialog(New frmSort)
    End Function

    Public Function load_exp_xml() As Integer
        Return show_dialog(New frmExpXml)
    End Function

    ''' <summary>
    ''' Places a dialog by the active form (cur_left/cur_top), shows it and returns 1 on OK. The
    ''' dialogs leave their answer in job_flg.
    ''' </summary>
    Private Function show_dialog(ByVal pd As Windows.Forms.Form) As Integer
        Dim frm As Windows.Forms.Form = Windows.Forms.Form.ActiveForm()
        Dim ret As Integer = 0
        cur_left = frm.Left
        cur_top = frm.Top
        If pd.ShowDialog() = Windows.Forms.DialogResult.OK Then ret = 1
        pd.Dispose()
        Return ret
    End Function

End Module
