''' <summary>
''' Shows a beam section's bending and shear check tables and a moment chart, all driven by state
''' shared through the Beam module. Load copies material codes and section flags from Beam.svi1,
''' fills the bar combo boxes, picks the first section and load case, then fills the tables with
''' show_m and show_q. The chart is drawn by show_graph whenever picGraph paints. LinkShow writes
''' the user's radio and combo choices back into Beam.load_case, bar_use, bar_use_s and the form's
''' section before redrawing, so every routine reads the same choices. LinkCopy renders the same
''' chart into a bitmap for the clipboard.
''' </summary>
Public Class frmBeam2

    ''' <summary>
    ''' Control arrays filled in Load so that loops can reach designer labels by index: lblResm
    ''' holds 5 groups of 4 bending results, lblResq holds 5 pitch rows of 4 bar counts, lblPitch
    ''' holds the row headings and lblSt the column headings.
    ''' </summary>
    Private lblResm(19), lblResq(19), lblPitch(4), lblSt(3) As Label
    ''' <summary>
    ''' kei_mat holds svi1(0..10) and picks the bar_ft row for a bar size; ud holds svi1(11..13),
    ''' one value per section, where a negative value disables that section and 0 or 1 decides which
    ''' of two labels gets each bar count.
    ''' </summary>
    Private kei_mat(10), ud(2) As Integer
    ''' <summary>
    ''' Index 0 to 2 of the section shown; it selects the svf2 row read by all three display
    ''' routines.
    ''' </summary>
    Private section As Integer
    ''' <summary>
    ''' Step in mm added to the shear-table pitch after each row; Load sets it to 50.
    ''' </summary>
    Private pitch As Integer

    Private Sub show_graph(ByRef g As System.Drawing.Graphics)

        Dim at, pt, mru, vsl, qu, bb, pw, mo As Single
        Dim modu As Boolean = True
        Dim lcnt1, lcnt2 As Single
        Dim k, num As Integer
        Dim bx, q As Single
        Dim xx As String
        Dim f8 As New Font("MS UI Gothic", 9)
        Dim str(5) As Single
        Dim px1, py1, pt0, xo, yo1, yox, as0 As Single
        Dim px, py As Single
        Dim rc As Single
        Dim i, j As Integer

        ' pw is set equal to bb, and both are passed to beam_rma.
        at = Beam.svf2(section, 0)
        pt = Beam.svf2(section, 1)
        bb = Beam.svf2(section, 2)
        pw = bb
        ' The snow case forces num to 1 whatever load_case is; num then picks 1/3 or 2/3 of
        ' con_use and the bar_ft column. show_m repeats this setup, so a change here needs the
        ' same change there.
        If 1 = Beam.snow_case Then
            num = 1
        Else
            num = Beam.load_case
        End If

        If 0 = num Then
            qu = Beam.con_use / 3
        Else
            qu = 2 * Beam.con_use / 3
        End If
        vsl = Beam.bar_ft(kei_mat(Beam.bar_use), num)
        ' For bar indexes 6 and up under num 0, the bar_ft value is replaced by 2000 or by
        ' bar_si(6), depending on the unit flags.
        If Beam.bar_use >= 6 And num = 0 Then
            If 0 = unit_si Or 0 = unit_conv Then
                vsl = 2000
            Else
                vsl = bar_si(6)
            End If
        End If

        ' Moment of the current section for the chosen load case, from svf2 column 3 or 4.
        mo = Beam.svf2(section, 3 + Beam.load_case)

        ' Candidate vertical grid steps; the one picked below is the smallest that is larger than
        ' 20*mru, so grid lines lie more than 20 px apart.
        str(0) = 2
        str(1) = 5
        str(2) = 10
        str(3) = 20
        str(4) = 50
        str(5) = 100

        px1 = 40              '軸の始点のＸ座標
        py1 = 320             '軸の始点のＹ座標

        ' Label offsets scale the font height by PicScale, which Load sets to 0.765.
        lcnt1 = f8.Height / PicScale
        lcnt2 = lcnt1 / 2
        f8.Dispose()

        bx = num + 1

        '矩形枠の描画
        mru = at * (pt - bb) * (pt - bb) * 0.000001 * bx

        ' mru is moment per pixel: at*(pt-bb)^2*1e-6*(num+1). The frame is 270 px wide and 300 px
        ' tall, with its top-left corner at (40,20).
        Nbox(g, px1, py1 - 300, px1 + 270, py1, 0)

        '横軸の描画
        q = 0
        ' xo advances 30 px per label while q climbs by 0.2, so labels run from 0.2 at the left
        ' edge to 2.0 at the right. The frame supplies the edge lines, so only i = 1 to 8 draw
        ' grid lines.
        xo = 0

        For i = 0 To 9
            q = q + 0.2
            If i > 0 And i < 9 Then
                Nline(g, px1 + xo, py1, px1 + xo, py1 - 300, 0, 0, 1)
            End If

            Call num_out_21(q, xx)
            Call Nprint(g, px1 + xo - lcnt2 / 2, py1 + 2, Trim$(xx), 0)

            xo = xo + 30
        Next i

        ' Steps are multiplied by 100, then by 10000, and so on until the largest exceeds 20*mru;
        ' for example, 20*mru = 3500 gives steps of 200 up to 10000.
        If 20 * mru > str(5) Then
            yo1 = 1
            Do While modu = True
                yo1 = yo1 * 100
                If 20 * mru < yo1 * str(5) Then
                    For j = 0 To 5
                        str(j) = str(j) * yo1
                    Next j
                    Exit Do
                End If
            Loop
        End If

        ' i becomes the first step larger than 20*mru; with 3500 that step is 5000, giving a
        ' spacing of about 28.6 px.
        For i = 0 To 5
            If 20 * mru < str(i) Then Exit For
        Next i

        '縦軸下端の描画
        Call Nprint(g, px1 - 2 * lcnt2, py1 - lcnt1 / 2, "0", 0)

        '縦軸他の描画
        yox = 0
        ' Lines are added at multiples of the step until they pass 300 px; labels show 10*j and
        ' are left out once j reaches 10000.
        j = 0
        Do While modu = True
            j = j + str(i)
            yox = j / mru
            If yox > 300 Then Exit Do
            Call Nline(g, px1, py1 - yox, px1 + 270, py1 - yox, 0, 0, 1)

            If j < 10000 Then
                xx = 10 * j
                Call Nprint(g, (px1 - lcnt2 * (Len(xx) + 1)), (py1 - yox - lcnt1 / 2), xx, 0)
            End If
        Loop
        Call Nprint(g, px1 + 130, py1 - 20, "pt (%)", 0)
        Call Nprint(g, px1 - 5 * lcnt2, 0, "M (kN.m)", 0)

        '曲線の描画
        yo1 = 0
        ' Five curves for the ratio 0.2 to 1.0, each sampled at pt from 0.2% to 2.0% in steps of
        ' 0.1, placed 15 px apart to match the axis labels.
        For k = 1 To 5
            yo1 = yo1 + 0.2   'ラムダ
            pt0 = 0.1
            For j = 1 To 19
                pt0 = pt0 + 0.1
                ' beam_rma returns as0 by reference. The point's height is as0*10/(num+1), and a
                ' curve stops at its first point above the frame top.
                Call Beam.beam_rma(at, pt, bb, pw, 0.01 * pt0, yo1, qu, vsl, as0, rc)
                px = px1 + 15 * (j - 1)
                py = py1 - (as0 * 10 / (num + 1))
                If py < py1 - 300 Then Exit For
                If j > 1 Then
                    ' xo and yox now hold the previous point; j = 1 only seeds them, so no line
                    ' joins the end of one curve to the start of the next.
                    Call Nline(g, xo, yox, px, py, 2, 0, 1)
                End If
                xo = px
                yox = py       '古い座標を新しい座標に置き換え
            Next j
            '曲線の最後に曲線名を描く
            Call num_out_21(yo1, xx)
            xx = Trim$(xx)
            ' The curve label sits beside the last point drawn, held at the frame top if the point
            ' is higher.
            If yox - 4 >= py1 - 300 Then
                Call Nprint(g, xo + 2, yox - 4, xx, 0)
            Else
                Call Nprint(g, xo + 2, py1 - 300, xx, 0)
            End If
        Next k

        '梁に発生している応力値の描画
        If mo > 0.001 And mo < mru * 300 Then
            py = mo / mru
            Call Nline(g, px1, py1 - py, px1 + 270, py1 - py, 12, 0, 1)
        End If

    End Sub

    ''' <summary>
    ''' Fills the bending table by calling beam_rat once for each ratio from 0.2 to 1.0 with the
    ''' section moment pg.
    ''' </summary>
    Private Sub show_m()
        Dim i, pa, nm, mu, nt As Integer
        Dim mtu, mo, pw As Single
        Dim sn As String
        Dim rc As Single
        Dim pg, pg0 As Single
        Dim ct0 As Single
        Dim at As Single = Beam.svf2(section, 0)
        Dim pt As Single = Beam.svf2(section, 1)
        Dim bb As Single = Beam.svf2(section, 2)
        pw = bb
        Dim nm2 As Single
        Dim num As Integer
        If 1 = Beam.snow_case Then
            num = 1
        Else
            num = Beam.load_case
        End If

        ' mtu and mo here play the roles that qu and vsl play in show_graph, and are passed to
        ' beam_rat.
        If 0 = num Then
            mtu = Beam.con_use / 3
        Else
            mtu = 2 * Beam.con_use / 3
        End If
        mo = Beam.bar_ft(kei_mat(Beam.bar_use), num)
        If Beam.bar_use >= 6 And num = 0 Then
            If 0 = unit_si Or 0 = unit_conv Then
                mo = 2000
            Else
                mo = bar_si(6)
            End If
        End If
        pg = Beam.svf2(section, 3 + Beam.load_case)

        ' Labels are cleared and reset to black on each call so that red marks from an earlier
        ' selection don't remain.
        For i = 0 To 19
            Me.lblResm(i).Text = ""
            Me.lblResm(i).ForeColor = Color.Black
        Next i

        Me.lblMd.Text = float_to_int_to_str(t_to_kn(pg))
        sn = "-" + Beam.bar_d_c(Beam.bar_use)

        pg0 = 0
        For i = 1 To 5
            pg0 = pg0 + 0.2
            ' pa gives each ratio its own group of four labels: 0, 4, 8, 12 or 16.
            pa = 4 * (i - 1)
            ' beam_rat returns nt and nm2 by reference; when nt is 0 the group shows a red "> 2.0"
            ' and its other three labels stay blank.
            nt = Beam.beam_rat(pg, at, pt, bb, pw, mtu, mo, pg0, nm2)

            If 0 = nt Then   'ratとcat
                lblResm(pa).ForeColor = Color.Red
                Me.lblResm(pa).Text = "> 2.0"
            Else
                Me.lblResm(pa).Text = Format$(100.0 * nm2, "#0.00")
                ' ct0 is nm2 times at*(pt-bb), and rc scales it by the ratio pg0; areas are shown
                ' times 100.
                ct0 = nm2 * at * (pt - bb)
                rc = pg0 * ct0

                Me.lblResm(pa + 1).Text = Format$(100.0 * ct0, "#####0")

                '本数(複筋比=1.0 pt=20%の時)
                nm = Int(ct0 / Beam.bar_at(Beam.bar_use)) + 1
                ' Counts are Int(area / bar area) + 1, so they are at least 1 and go one higher
                ' even at an exact multiple: ct0 equal to twice the bar area gives 3. They are
                ' capped at 99 to fit the "##" format.
                mu = Int(rc / Beam.bar_at(Beam.bar_use)) + 1
                If nm > 99 Then nm = 99
                If mu > 99 Then mu = 99
                ' When ud(section) is 0, nm goes to pa+2 and mu to pa+3; when it is 1 they swap.
                ' The layout assumes ud(section) is 0 or 1.
                lblResm(pa + 2 + ud(section)).Text = Format$(nm, "##") + sn
                lblResm(pa + 2 + ((ud(section) + 1) Mod 2)).Text = Format$(mu, "##") + sn
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Fills the shear table by calling beam_rqa for each pitch row and each count of 2 to 5 bars.
    ''' </summary>
    Private Sub show_q()

        Dim i, pa, num, kpf As Integer
        Dim cat, bb, pt, pw, sto As Single
        Dim sn As String
        Dim st(1) As Single
        Dim vsl As Single
        Dim tm, porv, poh, spg As Single
        Dim qu As Single
        Dim at As Single

        at = Beam.svf2(section, 0)
        pt = Beam.svf2(section, 1)
        bb = Beam.svf2(section, 2)
        pw = bb
        If 1 = Beam.snow_case Then
            num = 1
        Else
            num = Beam.load_case
        End If

        Call con_fs(st)              '許容せん断力（コンクリート）の長期短期に対応したコンクリートの強度を指定
        sto = st(num)
        ' bar_use_s can exceed 10 only through the extra combo entry at index 11 that Load adds
        ' when hi_bar is 1; its strength and area come from hi_bar_data instead of the bar tables.
        If Beam.bar_use_s > 10 Then
            If 0 = Project.unit_si Or 0 = Project.unit_conv Then
                vsl = Project.hi_bar_data(2 + num)
            Else
                vsl = 10 * Project.hi_bar_data(2 + num)
            End If
        Else
            If 0 = Project.unit_si Then
                If 0 = num Then
                    vsl = 2000
                Else
                    vsl = 3000
                End If
            Else
                If 0 = num Then
                    vsl = Project.bar_si(7)
                Else
                    vsl = Beam.bar_ft(kei_mat(Beam.bar_use_s), 1)
                End If
            End If
        End If
        ' Acting shear from svf2 column 5 or 6, and cat from column 7 or 8, for the chosen load
        ' case.
        tm = Beam.svf2(section, 5 + Beam.load_case)
        cat = Beam.svf2(section, 7 + Beam.load_case)

        For i = 0 To 19
            lblResq(i).Text = ""
            lblResq(i).ForeColor = Color.Black
        Next i

        Me.lblQd.Text = float_to_int_to_str(t_to_kn(tm))

        If Beam.bar_use_s > 10 Then
            poh = Project.hi_bar_data(1)
            sn = ""
        Else
            poh = Beam.bar_at(Beam.bar_use_s)
            sn = "-" + Beam.bar_d_c(Beam.bar_use_s)
        End If

        ' p is the pitch label in mm and pq is that pitch divided by 10, used in the ratio; both
        ' advance by pitch, so with pitch 50 the rows are 100, 150, 200, 250 and 300.
        Dim p As Integer = 100
        Dim pq As Single = 10
        kpf = 0
        For pa = 0 To 4
            If p > 999 Then Exit For
            Me.lblPitch(pa).Text = "@" + Format(p, "###")
            spg = 1
            ' spg runs from 2 to 5. For example, poh = 1.27, at = 30, pq = 10 and spg = 2 give
            ' porv = 2.54/300 ≈ 0.0085, which is above the threshold, so a capacity is computed.
            For i = 0 To 3
                spg = spg + 1
                porv = spg * poh / (at * pq)        'spg*poh:側筋１段当りの断面積, pq:pitch(ミリ)　事前にpitchをセットしている
                If porv > 0.00199 Then        'ｿﾘﾄも 0.00199超から
                    Call Beam.beam_rqa(at, pt, bb, sto, vsl, cat, porv, num, 0, Beam.svi1(14), qu)  '0.002以下ならnoftを0とする
                    If tm > qu Then
                        Me.lblResq(kpf).ForeColor = Color.Red
                    End If
                    Me.lblResq(kpf).Text = float_to_int_to_str(t_to_kn(qu))
                Else
                    Me.lblResq(kpf).Text = "-  "
                End If
                ' The bar-count headings are the same for every pitch, so only the first row sets
                ' them.
                If 0 = pa Then
                    Me.lblSt(i).Text = Format(2 + i, "#") + sn
                End If
                ' kpf equals 4*pa + i, so each pitch fills one row of four labels.
                kpf = kpf + 1
            Next i
            p = p + pitch
            pq = pq + pitch / 10
        Next pa

    End Sub

    ''' <summary>
    ''' Control arrays must be wired up before anything touches them by index, and ud must be
    ''' restored before the section radios are checked.
    ''' </summary>
    Private Sub femBeam2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer

        Me.lblResm(0) = Me.lblResm0
        Me.lblResm(1) = Me.lblResm1
        Me.lblResm(2) = Me.lblResm2
        Me.lblResm(3) = Me.lblResm3
        Me.lblResm(4) = Me.lblResm4
        Me.lblResm(5) = Me.lblResm5
        Me.lblResm(6) = Me.lblResm6
        Me.lblResm(7) = Me.lblResm7
        Me.lblResm(8) = Me.lblResm8
        Me.lblResm(9) = Me.lblResm9
        Me.lblResm(10) = Me.lblResm10
        Me.lblResm(11) = Me.lblResm11
        Me.lblResm(12) = Me.lblResm12
        Me.lblResm(13) = Me.lblResm13
        Me.lblResm(14) = Me.lblResm14
        Me.lblResm(15) = Me.lblResm15
        Me.lblResm(16) = Me.lblResm16
        Me.lblResm(17) = Me.lblResm17
        Me.lblResm(18) = Me.lblResm18
        Me.lblResm(19) = Me.lblResm19

        Me.lblResq(0) = Me.lblResq0
        Me.lblResq(1) = Me.lblResq1
        Me.lblResq(2) = Me.lblResq2
        Me.lblResq(3) = Me.lblResq3
        Me.lblResq(4) = Me.lblResq4
        Me.lblResq(5) = Me.lblResq5
        Me.lblResq(6) = Me.lblResq6
        Me.lblResq(7) = Me.lblResq7
        Me.lblResq(8) = Me.lblResq8
        Me.lblResq(9) = Me.lblResq9
        Me.lblResq(10) = Me.lblResq10
        Me.lblResq(11) = Me.lblResq11
        Me.lblResq(12) = Me.lblResq12
        Me.lblResq(13) = Me.lblResq13
        Me.lblResq(14) = Me.lblResq14
        Me.lblResq(15) = Me.lblResq15
        Me.lblResq(16) = Me.lblResq16
        Me.lblResq(17) = Me.lblResq17
        Me.lblResq(18) = Me.lblResq18
        Me.lblResq(19) = Me.lblResq19

        Me.lblPitch(0) = Me.lblPitch0
        Me.lblPitch(1) = Me.lblPitch1
        Me.lblPitch(2) = Me.lblPitch2
        Me.lblPitch(3) = Me.lblPitch3
        Me.lblPitch(4) = Me.lblPitch4

        Me.lblSt(0) = Me.lblSt0
        Me.lblSt(1) = Me.lblSt1
        Me.lblSt(2) = Me.lblSt2
        Me.lblSt(3) = Me.lblSt3

        'ラベルの初期化
        For i = 0 To 19
            lblResm(i).Text = ""
            lblResq(i).Text = ""
        Next i
        For i = 0 To 4
            lblPitch(i).Text = ""
        Next i
        For i = 0 To 3
            lblSt(i).Text = ""
        Next i

        'データ復元
        For i = 0 To 10
            kei_mat(i) = Beam.svi1(i)            'kij(設計書材料)
        Next i
        For i = 0 To 2
            ud(i) = Beam.svi1(11 + i)         'kij3=1のu側は上端筋 2のu側は下端筋
        Next i

        '主筋のつかう鉄筋径コンボボックス初期化
        For i = 0 To 10
            Me.cboBar1.Items.Add(Beam.bar_d_c(i))
            Me.cboBar2.Items.Add(Beam.bar_d_c(i))
        Next i
        ' This extra entry becomes cboBar2 index 11, which show_q treats as high strength through
        ' bar_use_s > 10.
        If 1 = hi_bar Then
            Me.cboBar2.Items.Add("高強度")
        End If
        Me.cboBar1.SelectedIndex = Beam.bar_use
        Me.cboBar2.SelectedIndex = Beam.bar_use_s
        pitch = 50               'ピッチ=50mm
        '表示の初期化
        section = 0               'svi1(13)=0 の時左端に応力を表示
        radSection0.Checked = True
        ' A section whose ud value is negative can't be selected, so show_m only sees values of 0
        ' or more.
        If ud(1) < 0 Then radSection1.Enabled = False
        If ud(2) < 0 Then radSection2.Enabled = False
        'ケース
        If 1 = Beam.b_act Then
            Beam.load_case = 0
            Me.radLoad0.Checked = True
            radLoad1.Enabled = False
        Else
            Beam.load_case = 1
            Me.radLoad1.Checked = True
        End If
        Call show_m()
        Call show_q()

        PicScale = 0.765              'PICの表示倍率を決定
        Me.Left = cur_left + 20
        Me.Top = cur_top + 30

    End Sub

    ''' <summary>
    ''' Each repaint redraws the whole chart from Beam state, so it follows the latest LinkShow
    ''' choices.
    ''' </summary>
    Private Sub picGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picGraph.Paint
        Call show_graph(e.Graphics)
    End Sub

    Private Sub LinkShow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShow.LinkClicked
        Dim g As System.Drawing.Graphics

        ' The choices are copied into Beam and section before recomputing, because show_m, show_q
        ' and show_graph read these fields rather than the controls.
        If radLoad0.Checked = True Then
            Beam.load_case = 0
        Else
            Beam.load_case = 1
        End If

        If radSection0.Checked = True Then
            section = 0
        ElseIf radSection1.Checked = True Then
            section = 1
        Else
            section = 2
        End If
        Beam.bar_use = cboBar1.SelectedIndex        'kij13主筋
        Beam.bar_use_s = cboBar2.SelectedIndex            '側筋　kij14
        Call show_m()
        Call show_q()

        g = picGraph.CreateGraphics
        g.Clear(Color.White)
        g.Dispose()
        ' Refresh raises Paint, which redraws the chart for the new choices.
        picGraph.Refresh()

    End Sub

    Private Sub LinkCopy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCopy.LinkClicked
        Dim bmp As Bitmap
        Dim g As Graphics
        Dim obj As DataObject

        ' The bitmap matches picGraph's size and is cleared to white before show_graph draws on
        ' it.
        bmp = New Bitmap(picGraph.Width, picGraph.Height)

        g = Graphics.FromImage(bmp)
        g.Clear(Color.White)

        show_graph(g)
        g.Dispose()
        obj = New DataObject
        obj.SetData(CType(bmp, Bitmap))
        ' Passing True keeps the bitmap on the clipboard after the application exits.
        Clipboard.SetDataObject(obj, True)

    End Sub

End Class
