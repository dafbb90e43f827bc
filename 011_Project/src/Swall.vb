''' <summary>
''' 耐震壁の設計(RC) (R08): the short-term allowable shear of an RC shear wall with an opening and
''' the reinforcement round the opening; the data-file records, screen text, printing and XML/PDF
''' export. Units: wall thickness and column sizes mm, lengths m, forces kN, stresses N/mm².
''' </summary>
Module Swall

    ''' <summary>Last indexes of datf, resf and dati: the R08 record 002's PSwall reads.</summary>
    Public Const Dn As Integer = 29
    Public Const Rn As Integer = 69
    Public Const MaxDati As Integer = 54
    ''' <summary>Last index of m_dsp, one entry per result label lblResf0..26.</summary>
    Public Const MAX_RESF As Integer = 26
    ''' <summary>
    ''' Bytes per record: the 51-byte title, 30 Singles, 55 Shorts, 70 Singles and 11 Shorts
    ''' (120 + 110 + 280 + 22 = 532). DATA_BYTE_OLD is the record of the earlier layout.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 583
    Private Const DATA_BYTE_OLD As Integer = 245
    ''' <summary>The screens list hoop sizes D10-D38 and put 高強度 at 10; the record keeps it at 11.</summary>
    Private Const HI_SCREEN As Integer = 10
    Private Const HI_RECORD As Integer = 11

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
    Public frmMain As frmSwall

    <STAThread()>
    Public Sub Main()
        ' Stops before any form is created when get_user_info fails.
        If RC6Mod.get_user_info() = False Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.Run(New frmSwall)
    End Sub

    ''' <summary>
    ''' Fills the bar and wall-bar tables and resets the record counters. bar_d_c and bar_at share
    ''' indexes 0..10; kei and atf share indexes 0..8.
    ''' </summary>
    Public Sub ext_def()
        Dim i As Integer
        Dim db() As Integer = {10, 13, 16, 19, 22, 25, 29, 32, 35, 38, 41}
        Dim at() As Single = {0.71, 1.27, 1.99, 2.87, 3.87, 5.07, 6.42, 7.94, 9.57, 11.4, 13.4}
        Dim ka() As Single = {0.71, 0.99, 1.27, 1.63, 1.99, 2.43, 2.87, 3.87, 5.07}

        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        For i = 0 To 10
            bar_d_c(i) = "D" & db(i)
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
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""

        ' Characters per printed row and rows per record box (swall_181 draws rows 1..16).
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
    ''' Qc of one side column (kN): b·j·(1.5fs + 0.5·wft·(pw - pwmin)) with j = 7/8 of D - 60 and pw
    ''' = hoops·at/(b·pitch) held within pwmin..pwmax; a hoop size of 10 is the high-strength bar.
    ''' pw is returned in pw_out.
    ''' </summary>
    Private Function col_qc(ByVal b As Single, ByVal d As Single, ByVal n As Integer, ByVal s As Integer, ByVal p As Integer,
                            ByVal fs As Single, ByVal kei_mat() As Integer, ByRef pw_out As Single) As Single
        Dim at, wft, pwmin, pwmax, pw, j As Single
        If p < 1 Then p = 100
        If s = HI_SCREEN Then
            at = 100 * hi_bar_data(1)
            wft = hi_bar_data(3)
            pwmin = hi_bar_data(4)
            pwmax = 0.01 * hi_bar_data(5)
        Else
            at = 100 * bar_at(s)
            wft = bar_ft(kei_mat(s), 1)
            pwmin = 0.002
            pwmax = 0.012
        End If
        pw = n * at / (b * p)
        If pw > pwmax Then pw = pwmax
        If pw < pwmin Then pw = pwmin
        pw_out = pw
        j = 7.0 / 8.0 * (d - 60)
        Return 0.001 * b * j * (1.5 * fs + 0.5 * wft * (pw - pwmin))
    End Function

    ''' <summary>
    ''' Checks one record (the screen's datf(0..12), dati(0..17)) and fills resf and the record's
    ''' own fields. Returns 1 and sets dati(50) = 1 only when every input check passes; otherwise 0
    ''' with resf all zero.
    ''' Opening reduction r = min(r1 = 1 - l0/l, r2 = 1 - √(h0·l0/(h·l)), r3 = 1 - h0/h when asked).
    ''' Q1 = t·l·fs; Q2 = Qw + ΣQc with Qw = ps·t·l'·ft of the wall bars (l' the clear length
    ''' between the columns' centres less half their depths, ps of the double layer capped at 1.2%)
    ''' and Qc as col_qc, halved for a column that an adjoining shear wall shares. QA is the larger
    ''' of Q1 and Q2, or the one dati(16) names; r·QA is checked against Qd = factor·Q.
    ''' Opening bars under Qd: vertical Tv = Qd·h0/(2(l - l0)), horizontal Th = Qd·l0·h/(2(h - h0)·l),
    ''' diagonal Td = Qd·(l0 + h0)/(2√2·l); required at = T/ft, the diagonal's also net of the
    ''' vertical and horizontal bars' surplus over √2.
    ''' </summary>
    Public Function swall_150(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByVal kei_mat As Integer()) As Integer
        Dim i As Integer
        Dim t, L, H, l0, h0 As Single
        Dim opening As Boolean

        For i = 0 To Rn
            resf(i) = 0
        Next i
        dati(50) = 0

        t = datf(0) : L = datf(1) : H = datf(2) : l0 = datf(4) : h0 = datf(5)
        opening = l0 > 0.001 And h0 > 0.001
        If t < 0.001 Then
            Call err_300("壁厚")
        ElseIf L < 0.001 Then
            Call err_300("L")
        ElseIf H < 0.001 Or datf(3) < 0.001 Or H < datf(3) Then
            Call err_400("H", "H'")
        ElseIf datf(6) < 0.001 Or datf(7) < 60.001 Or datf(8) < 0.001 Or datf(9) < 60.001 Then
            Call err_300("柱寸法")
        ElseIf datf(12) < 0.001 Then
            Call err_300("コンクリート強度")
        ElseIf datf(7) + datf(9) > 1000 * L Then
            Call err_200("柱せいの合計がスパン長をこえています", 0)
        ElseIf opening And (L - l0 < 0.001 Or H - h0 < 0.001) Then
            Call err_200("開口寸法が誤っています ", 0)
        ElseIf dati(1) < 1 Then
            Call err_300("壁筋の間隔")
        ElseIf (dati(9) = HI_SCREEN Or dati(12) = HI_SCREEN) And hi_bar = 0 Then
            Call err_100(70, 0)
        Else
            Dim fs(1), r, ps, lc, qw, qcl, qcr, pwl, pwr, q1, q2, qa, qd As Single

            Call set_bar_ft1(bar_ft, 1)
            Call bar_310(kei_mat)
            ' con_fs reads con_use in tenths of N/mm².
            con_use = 10.0 * datf(12)
            con_mat = dati(15)
            Call con_fs(fs)
            fs(1) = 0.1 * fs(1)
            resf(2) = fs(1)

            ' Opening reduction. Example: l 6 m, h 3 m, opening 1.2 × 1.5: r1 0.80, r2 0.68, r3 0.50.
            If opening Then
                resf(19) = 1 - l0 / L
                resf(20) = CSng(1 - System.Math.Sqrt(h0 * l0 / (H * L)))
                resf(21) = 1 - h0 / H
                r = System.Math.Min(resf(19), resf(20))
                If dati(17) <> 0 Then r = System.Math.Min(r, resf(21))
            Else
                r = 1
            End If
            resf(22) = r

            ' Wall bars, two layers both ways: ps = 2·at/(t·pitch), used up to 1.2%.
            resf(7) = 2 * 100 * atf(dati(0)) / (t * dati(1))
            resf(27) = resf(7)
            resf(8) = System.Math.Min(resf(7), 0.012F)
            ps = resf(8)

            resf(0) = 1000 * L
            lc = resf(0) - 0.5 * datf(7) - 0.5 * datf(9)
            resf(9) = lc
            q1 = 0.001 * t * resf(0) * fs(1)
            qw = 0.001 * ps * t * lc * kei_ft(dati(0), 1)
            qcl = col_qc(datf(6), datf(7), dati(8), dati(9), dati(10), fs(1), kei_mat, pwl)
            qcr = col_qc(datf(8), datf(9), dati(11), dati(12), dati(13), fs(1), kei_mat, pwr)
            ' An adjoining shear wall (bit 1 left, bit 2 right) shares that column.
            If (dati(14) And 1) <> 0 Then qcl = 0.5 * qcl
            If (dati(14) And 2) <> 0 Then qcr = 0.5 * qcr
            q2 = qw + qcl + qcr
            Select Case dati(16)
                Case 1
                    qa = q1
                Case 2
                    qa = q2
                Case Else
                    qa = System.Math.Max(q1, q2)
            End Select
            qd = datf(11) * datf(10)
            resf(1) = q1
            resf(3) = r * q1
            resf(4) = r * q2
            resf(5) = r * qw
            resf(6) = qcl
            resf(12) = qcr
            resf(13) = r * qcl
            resf(14) = r * qcr
            resf(15) = qcl + qcr
            resf(16) = qw
            resf(18) = qa
            resf(25) = r * qa
            resf(26) = qd
            resf(41) = pwl
            resf(42) = pwr

            ' Reinforcement round the opening, against Qd (kN; required at in mm²).
            If opening Then
                Dim sv, sh, sd, av, ah, ad As Single
                sv = bar_ft(kei_mat(dati(3)), 1)
                sh = bar_ft(kei_mat(dati(5)), 1)
                sd = bar_ft(kei_mat(dati(7)), 1)
                resf(30) = qd
                resf(31) = qd * h0 / (2 * (L - l0))
                resf(32) = qd * l0 * H / (2 * (H - h0) * L)
                resf(33) = CSng(qd * (l0 + h0) / (2 * System.Math.Sqrt(2) * L))
                resf(34) = 1000 * resf(31) / sv
                resf(35) = 1000 * resf(32) / sh
                resf(36) = 1000 * resf(33) / sd
                av = 100 * dati(2) * bar_at(dati(3))
                ah = 100 * dati(4) * bar_at(dati(5))
                ad = 100 * dati(6) * bar_at(dati(7))
                resf(38) = av
                resf(39) = ah
                resf(40) = ad
                resf(37) = CSng(resf(36) - ((av - resf(34)) + (ah - resf(35))) / System.Math.Sqrt(2))
                If resf(37) < 0 Then resf(37) = 0
            End If

            ' The record's own fields that 002 reads: one bar arrangement both ways, the opening
            ' and its r3 taken over one storey (Σh0 = h0, Σh = h), double-layer bars.
            dati(19) = dati(0)
            dati(20) = dati(1)
            dati(21) = If(opening, 1, 0)
            dati(22) = 1
            dati(48) = 0
            datf(15) = h0
            datf(16) = H
            dati(50) = 1
            Return 1
        End If
        Return 0
    End Function

    ''' <summary>The record keeps 高強度 at 11 and the screens at 10 (hoops dati(9) and dati(12)).</summary>
    Private Function hoop_to(ByVal v As Integer, ByVal from_v As Integer, ByVal to_v As Integer) As Integer
        Return If(v = from_v, to_v, v)
    End Function

    ''' <summary>
    ''' Writes record n (1-based) to FilWrk. With flag 0 it recomputes first and writes nothing when
    ''' the check fails; with flag 1 it writes the arrays as given. Returns 1 when written.
    ''' </summary>
    Public Function swall_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String,
                              ByVal kei_mat As Integer(), ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim i As Integer
        Dim s As Short

        If flag = 0 Then
            If swall_150(datf, dati, resf, kei_mat) = 0 Then Return 0
        End If
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        Try
        Call title_fil(title, 0, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FilePut(1, datf(i))
        Next i
        For i = 0 To MaxDati
            If i = 9 Or i = 12 Then
                s = CShort(hoop_to(dati(i), HI_SCREEN, HI_RECORD))
            Else
                s = CShort(dati(i))
            End If
            FilePut(1, s)
        Next i
        For i = 0 To Rn
            FilePut(1, resf(i))
        Next i
        For i = 0 To 10
            s = CShort(kei_mat(i))
            FilePut(1, s)
        Next i
        Finally
            FileClose(1)
        End Try
        Return 1
    End Function

    ''' <summary>Reads record n back in the order swall_170 writes it; returns 1.</summary>
    Public Function swall_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single,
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
            If i = 9 Or i = 12 Then dati(i) = hoop_to(dati(i), HI_RECORD, HI_SCREEN)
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
    ''' Resets one record to the screens' defaults for a new case, with no results. kei_mat is left
    ''' as passed.
    ''' </summary>
    Private Sub swall_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single,
                           ByRef title As String, ByRef kei_mat As Integer())
        Dim i As Integer
        For i = 0 To Dn
            datf(i) = 0
        Next i
        datf(11) = 1.5
        datf(12) = 21
        For i = 0 To MaxDati
            dati(i) = 0
        Next i
        dati(1) = 200
        dati(2) = 2
        dati(4) = 2
        dati(6) = 2
        dati(8) = 2
        dati(10) = 100
        dati(11) = 2
        dati(13) = 100
        For i = 0 To Rn
            resf(i) = 0
        Next i
        title = ""
    End Sub

    ''' <summary>
    ''' Screen text m_dsp(0..max_dsp) for lblResf0..26: 0 r, 1 r1, 2 r2, 26 r3, 3 ps (%), 4 r·Q1,
    ''' 5 r·Q2, 6 r·Qw, 7/8 r·Qc left/right, 9 r·QA, 11 its sign against 10 Qd; with an opening
    ''' 12 Qd, 13-15 Tv Th Td, 16-18 their required at, 19 the diagonal's net of the others,
    ''' 20-22 the chosen bars' at and 23-25 the signs. dsp_flag is 1 where a check fails.
    ''' </summary>
    Public Sub swall_dsp(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single,
                         ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim i As Integer

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i
        ' An unchecked record (as imported) shows blank lines.
        If dati(50) = 0 Then Exit Sub

        m_dsp(0) = Format(resf(22), "0.00")
        If dati(21) <> 0 Then
            m_dsp(1) = Format(resf(19), "0.00")
            m_dsp(2) = Format(resf(20), "0.00")
            If dati(17) <> 0 Then m_dsp(26) = Format(resf(21), "0.00")
        End If
        m_dsp(3) = Format(100 * resf(8), "##0.00")
        m_dsp(4) = float_to_int_to_str(resf(3))
        m_dsp(5) = float_to_int_to_str(resf(4))
        m_dsp(6) = float_to_int_to_str(resf(5))
        m_dsp(7) = float_to_int_to_str(resf(13))
        m_dsp(8) = float_to_int_to_str(resf(14))
        m_dsp(9) = float_to_int_to_str(resf(25))
        m_dsp(10) = float_to_int_to_str(resf(26))
        If resf(25) > resf(26) Then
            m_dsp(11) = ">"
        Else
            m_dsp(11) = "<"
            dsp_flag(9) = 1
        End If
        If dati(21) = 0 Then Exit Sub
        m_dsp(12) = float_to_int_to_str(resf(30))
        For i = 0 To 2
            m_dsp(13 + i) = float_to_int_to_str(resf(31 + i))
            m_dsp(16 + i) = float_to_int_to_str(resf(34 + i))
            m_dsp(20 + i) = float_to_int_to_str(resf(38 + i))
            ' The diagonal's design at is checked against its net requirement.
            If resf(38 + i) > resf(If(i = 2, 37, 34 + i)) Then
                m_dsp(23 + i) = ">"
            Else
                m_dsp(23 + i) = "<"
                dsp_flag(20 + i) = 1
            End If
        Next i
        m_dsp(19) = float_to_int_to_str(resf(37))
    End Sub

    ''' <summary>
    ''' Draws one page and returns the record to continue from on the next page, or 0 when done.
    ''' Records never checked (dati(50) = 0) are skipped. g is Nothing when called from swall_pdf.
    ''' </summary>
    Public Function swall_180(ByVal g As System.Drawing.Graphics) As Integer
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
                If swall_ref(datf, dati, resf, title, kei_mat, j) > 0 Then
                    If dati(50) <> 0 Then
                        Call swall_181(g, datf, dati, resf, title, kei_mat)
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

    ''' <summary>Draws one record as rows 1..16 of a box.</summary>
    Private Sub swall_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer,
                          ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim i As Integer
        Dim m(5) As String
        Dim f2 As New System.Drawing.Font(pr_font_name, pr_font_size1)
        Dim dk As Single = 2
        Dim side() As String = {"左", "右"}
        Dim tag() As String = {"縦筋", "横筋", "斜め筋"}

        pr_scale_x = 1
        pr_scale_y = 1
        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        m(0) = "スパン長 " & Format(datf(1), "##0.00") & "m, 階高 " & Format(datf(2), "##0.00") & "m"
        m(1) = ", 内のり高さ " & Format(datf(3), "##0.00") & "m"
        pr_print1(g, f2, 1, dk, m(0) & m(1))
        m(0) = "壁厚 " & float_to_str(datf(0), 0) & ", 壁筋 2-" & Trim(kei(dati(0))) & "@" & dati(1)
        pr_print1(g, f2, 2, dk, m(0))
        For i = 0 To 1
            m(0) = side(i) & "柱 B x D = " & float_to_int_to_str(datf(6 + 2 * i)) & " x " & float_to_int_to_str(datf(7 + 2 * i))
            m(0) &= ", HOOP " & dati(8 + 3 * i) & "-" & If(dati(9 + 3 * i) = HI_SCREEN, hi_bar_name, bar_d_c(dati(9 + 3 * i))) & "@" & dati(10 + 3 * i)
            If (dati(14) And (i + 1)) <> 0 Then m(0) &= " (隣接する耐震壁あり)"
            pr_print1(g, f2, 3 + i, dk, m(0))
        Next i
        m(0) = "使用コンクリート " & If(dati(15) = 0, "Fc", "Lc") & Format(datf(12), "####")
        m(0) &= ", 壁筋 " & bar_m_c(kei_mat(get_kei_num(dati(0))))
        pr_print1(g, f2, 5, dk, m(0))
        If dati(21) = 0 Then
            pr_print1(g, f2, 6, dk, "開口なし")
        Else
            pr_print1(g, f2, 6, dk, "開口 l0 = " & Format(datf(4), "##0.00") & "m, h0 = " & Format(datf(5), "##0.00") & "m")
        End If

        m(0) = "開口低減率 r1 = " & Format(resf(19), "#0.00") & ", r2 = " & Format(resf(20), "#0.00")
        If dati(17) <> 0 Then m(0) &= ", r3 = " & Format(resf(21), "#0.00")
        m(0) &= " → r = " & Format(resf(22), "#0.00")
        pr_print1(g, f2, 7, dk, m(0))
        pr_print1(g, f2, 8, dk, "壁の鉄筋比 ps = " & Format(100.0 * resf(8), "##0.000") & "%")
        pr_print1(g, f2, 9, dk, "Q1 = r･t･l･fs = " & Format(resf(3), "#####0") & "kN")
        m(0) = "Q2 = r(Qw + ΣQc) = " & Format(resf(5), "#####0") & " + " & Format(resf(13), "#####0")
        m(0) &= " + " & Format(resf(14), "#####0") & " = " & Format(resf(4), "#####0") & "kN"
        pr_print1(g, f2, 10, dk, m(0))
        m(0) = "QA = " & Format(resf(25), "#####0") & "kN " & If(resf(25) > resf(26), "> ", "< ")
        m(0) &= "Qd = " & Format(datf(11), "#0.00") & " × " & float_to_str(datf(10), 0) & " = " & Format(resf(26), "######0") & "kN"
        Select Case dati(16)
            Case 1 : m(0) &= " ( Q1の値を採用する )"
            Case 2 : m(0) &= " ( Q2の値を採用する )"
            Case Else : m(0) &= " ( Q1とQ2の大きい方の値を採用する )"
        End Select
        pr_print1(g, f2, 11, dk, m(0))

        If dati(21) = 0 Then f2.Dispose() : Exit Sub
        pr_print1(g, f2, 12, dk, "開口補強筋 (設計せん断力 " & Format(resf(30), "#####0") & "kN)  作用力(kN)  必要at(mm2)  設計at(mm2)")
        For i = 0 To 2
            m(0) = tag(i) & " " & dati(2 + 2 * i) & "-" & bar_d_c(dati(3 + 2 * i))
            m(1) = "  T = " & Format(resf(31 + i), "#####0") & ", 必要at = " & Format(resf(34 + i), "#####0")
            If i = 2 Then m(1) &= " (" & Format(resf(37), "#####0") & ")"
            m(2) = ", at = " & Format(resf(38 + i), "#####0")
            pr_print1(g, f2, 13 + i, dk + 2, m(0) & m(1) & m(2))
        Next i
        pr_print1(g, f2, 16, dk + 2, "( )内は縦横筋の有効atを控除した斜め筋の必要at")
        f2.Dispose()
    End Sub

    ''' <summary>
    ''' Exports every stored record to XmlFileName (file number 2), then to HTML when bMakeHtm is set.
    ''' </summary>
    Public Sub swall_190(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim j As Integer
        Dim xsl_filename, tmp_filename As String

        FileOpen(2, XmlFileName, OpenMode.Output)
        Call PutDeclare()
        Call PutTagOpen(XmlRootName, "", -1)
        For j = 1 To counter
            If swall_ref(datf, dati, resf, title, kei_mat, j) > 0 Then
                Call PutTagOpen("Record", "", 0)
                Call swall_191(datf, dati, resf, title, kei_mat)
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

    ' Element names of the inputs, in the order of datf(0..12); swall_201 reads them back.
    Private ReadOnly DatfTag() As String = {"t", "L", "H", "内のり高さ", "開口L", "開口H", "左柱B", "左柱D", "右柱B", "右柱D", "Q", "応力割増率"}
    Private ReadOnly BarTag() As String = {"開口縦筋", "開口横筋", "開口斜め筋"}

    ''' <summary>One record's elements; the names are the ones swall_201 reads back.</summary>
    Private Sub swall_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim i As Integer
        Dim s As String

        Call PutElement("Name", "", title, 1, 0)
        For i = 0 To 11
            Call PutElement(DatfTag(i), "", float_to_str(datf(i), 2), 1, 0)
        Next i
        Call PutElement("壁筋", "", "2-" & Trim(kei(dati(0))) & "@" & dati(1), 1, 0)
        For i = 0 To 2
            Call PutElement(BarTag(i), "", dati(2 + 2 * i) & "-" & bar_d_c(dati(3 + 2 * i)), 1, 0)
        Next i
        For i = 0 To 1
            s = If(dati(9 + 3 * i) = HI_SCREEN, hi_bar_name, bar_d_c(dati(9 + 3 * i)))
            Call PutElement(If(i = 0, "左柱HOOP", "右柱HOOP"), MakeStrProp("ID", CStr(dati(9 + 3 * i))), dati(8 + 3 * i) & "-" & s & "@" & dati(10 + 3 * i), 1, 0)
        Next i
        Call PutElement("隣接する耐震壁", MakeStrProp("ID", CStr(dati(14))), "", 1, 0)
        Call PutElement("耐力の採用値", MakeStrProp("ID", CStr(dati(16))), "", 1, 0)
        Call PutElement("開口低減率r3", MakeStrProp("ID", CStr(dati(17))), "", 1, 0)
        Call PutElement("コンクリート材料", MakeStrProp("ID", CStr(dati(15))), If(dati(15) = 0, "Fc", "Lc") & Format(datf(12), "####"), 1, 0)
        ' Result elements are written for checked records only.
        If dati(50) = 0 Then Exit Sub
        Call PutElement("r", "", Format(resf(22), "0.00"), 1, 0)
        Call PutElement("Q1", "", float_to_int_to_str(resf(3)), 1, 0)
        Call PutElement("Q2", "", float_to_int_to_str(resf(4)), 1, 0)
        Call PutElement("QA", "", float_to_int_to_str(resf(25)), 1, 0)
        Call PutElement("Qd", "", float_to_int_to_str(resf(26)), 1, 0)
    End Sub

    ''' <summary>
    ''' Replaces the data file with the records of XmlFileName; the old file is kept in FilTmp and
    ''' restored when nothing is read. Returns the number of records.
    ''' </summary>
    Public Function swall_200(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat As Integer()) As Integer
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
                    Call swall_init(datf, dati, resf, title, kei_mat)
                    If swall_201(datf, dati, resf, title, kei_mat, reader) > 0 Then
                        n = n + 1
                        ' Stored unchecked (dati(50) = 0) until recomputed.
                        Call swall_170(datf, dati, resf, title, kei_mat, n, 1)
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
    Private Function swall_201(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String,
                               ByRef kei_mat As Integer(), ByRef reader As System.Xml.XmlTextReader) As Integer
        Dim k As Integer
        Dim tag As String = ""

        Try
            Do While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    tag = reader.Name
                    Select Case tag
                        Case "左柱HOOP" : dati(9) = GetIntAttr(reader, "ID")
                        Case "右柱HOOP" : dati(12) = GetIntAttr(reader, "ID")
                        Case "隣接する耐震壁" : dati(14) = GetIntAttr(reader, "ID")
                        Case "耐力の採用値" : dati(16) = GetIntAttr(reader, "ID")
                        Case "開口低減率r3" : dati(17) = GetIntAttr(reader, "ID")
                        Case "コンクリート材料" : dati(15) = GetIntAttr(reader, "ID")
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
                    Dim ss As String = reader.Value
                    k = Array.IndexOf(DatfTag, tag)
                    If k >= 0 Then
                        datf(k) = str_to_float(ss)
                    ElseIf Array.IndexOf(BarTag, tag) >= 0 Then
                        k = Array.IndexOf(BarTag, tag)
                        Call get_bar_data1(ss, bar_d_c, 11, dati(2 + 2 * k), 0, dati(3 + 2 * k))
                    Else
                        Select Case tag
                            Case "Name"
                                title = ss
                            Case "壁筋"
                                Call get_bar_data2(ss, kei, 9, k, dati(0), dati(1))
                            Case "左柱HOOP"
                                Call get_bar_data2(ss, bar_d_c, 11, dati(8), k, dati(10))
                            Case "右柱HOOP"
                                Call get_bar_data2(ss, bar_d_c, 11, dati(11), k, dati(13))
                            Case "コンクリート材料"
                                Call get_concrete_data(ss, k, datf(12))
                        End Select
                    End If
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

    ''' <summary>Prints every record to PdfFileName, one swall_180 call per page.</summary>
    Public Sub swall_pdf()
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
            pr_data_count = swall_180(Nothing)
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
