' Computes and displays pile section results: the required main bar ratio, area and count for each
' axial-force case, hoop shear capacities for two to five hoop bars at the chosen pitch, and an
' M–N capacity diagram. Load wires the label arrays, fills the bar lists and runs show_m and
' show_q. LinkShow reads the section, pitch and bar choices into shared fields, reruns both
' routines and forces a repaint. The Paint handler then draws the diagram through show_graph1,
' which maps values to pixels with conv_x and conv_y and marks design points with draw_md.
' LinkCopy renders the same drawing into a bitmap for the clipboard.
Option Strict Off
Option Explicit On
Public Class frmPile2 : Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nine result labels, three per row (ratio, area, bar count): rows for axial cases 0 and 1,
    ''' then a fixed reference row at indexes 6 to 8.
    ''' </summary>
    Dim lblResm(8) As System.Windows.Forms.Label
    Dim lblResq(3) As System.Windows.Forms.Label
    Dim lblNd(1) As System.Windows.Forms.Label
    Dim lblHp(3) As System.Windows.Forms.Label
    ''' <summary>
    ''' Material indexes copied from Pile.svi1 at load, entries 0 to IMAX. Indexed by bar_use to
    ''' look up ft.
    ''' </summary>
    Dim kei_mat(IMAX) As Integer
    Dim ud(1) As Integer
    ''' <summary>
    ''' Set to 0 or 1 from the radio buttons; used as the first index into Pile.svf2 throughout.
    ''' </summary>
    Dim section As Integer
    ''' <summary>
    ''' Hoop spacing taken from txtPitch; show_q divides it by 10 before use.
    ''' </summary>
    Dim pitch As Integer
    Const IMAX As Integer = 10
    ''' <summary>
    ''' Tolerance for deciding whether the second axial force differs enough from the first to get
    ''' its own design point.
    ''' </summary>
    Const UNT1 As Single = 0.001
    Const UNT2 As Single = 0.00001


    Private Sub show_graph1(ByRef g As System.Drawing.Graphics)
        Dim xsk, xt, pgk, d, dx90, nd, hp, x, cm As Single
        Dim k As Integer
        Dim ft As Single
        Dim i, y, lstyle As Integer
        Dim ys, pg, xs As Single
        Dim txt As String
        Dim nt As Single
        Dim fnd As New Font("MS UI Gothic", 9)
        Dim dx, mdk, ngk, egk, z, sgk As Single
        Dim yn(10) As Integer
        Dim dx10, unn As Single
        Dim nx0, gx, gx0, gmax As Integer
        Dim xkd As Single
        Dim ngmax As Integer
        Dim dsi As Single
        Dim gm(30) As Integer
        Dim ny0, gy, gy0 As Integer
        Dim ny2, ym As Single
        Dim ngmin As Integer
        Dim sz1 As Single
        Dim gn(30) As Integer
        ' Font height divided by PicScale. Half of it (dsi) serves as the per-character width when
        ' centring M labels and right-aligning N labels.
        sz1 = fnd.Height / PicScale
        fnd.Dispose()
        dsi = sz1 / 2
        d = Pile.svf2(section, 0)
        hp = Pile.svf2(section, 1)
        Call Pile.pile_fcm(cm)
        ft = bar_ft(kei_mat(bar_use), 1)
        ys = Pile.svf2(section, 4)
        pg = Pile.svf2(section, 2)
        xs = Pile.svf2(section, 3)
        ' A 1-2-5 series of candidate grid steps; each axis picks the first entry that spans more
        ' than 20 pixels.
        yn(0) = 1
        yn(1) = 2
        yn(2) = 5
        yn(3) = 10
        yn(4) = 20
        yn(5) = 50
        yn(6) = 100
        yn(7) = 200
        yn(8) = 500
        yn(9) = 1000

        nx0 = 40
        ny0 = 320

        dx90 = 2.0!
        z = d / 2

        ' unn is N per pixel and dx10 is M per pixel. ym sits exactly 30 pixels of unn below zero
        ' and ny2 sits 270 above, so ym..ny2 fills the 300-pixel box height, while xkd spans the
        ' 270-pixel width.
        unn = 0.003141593F * z * z * cm / 300
        ym = -0.00031415928902302215 * z * z * cm
        ny2 = 0.0028274336012071993 * z * z * cm
        xkd = 1.7499999557912814E-06 * d * d * d * cm
        dx10 = xkd / 270
        gm(0) = 0
        gn(0) = 0
        ngmin = 0


        ngmax = 0
        ' Nothing is drawn when even the largest step (1000 for M, 10000 for N) would fall closer
        ' than 20 pixels apart.
        If 20 * dx10 > yn(9) Or 20 * unn > 10 * yn(9) Then Exit Sub

        Call Nbox(g, nx0, (ny0 - 300), (nx0 + 270), ny0, 0)
        '***** M 方向の座標設定 *****
        For i = 0 To 9
            ' Example: dx10 = 3 gives 20*dx10 = 60, so the loop stops at step 100.
            If 20 * dx10 < yn(i) Then Exit For
        Next
        y = 0
        Do
            y = y + yn(i)
            x = y
            If x > xkd Then Exit Do
            gx = conv_x(nx0, dx10, x)
            Call Nline(g, gx, ny0, gx, ny0 - 300, 0, 0, 1)
            txt = float_to_int_to_str(10 * x)
            Call Nprint(g, gx - 2 * dsi, ny0 + 2, txt, 0)
            ngmax = ngmax + 1
            ' gm records the pixel x of each vertical grid line so that draw_md can avoid landing
            ' on one.
            gm(ngmax) = gx
        Loop
        '***** N 方向の座標設定 *****
        For i = 0 To 9
            ' Same choice for the N axis, but the steps are ten times larger.
            If 20 * unn < yn(i) * 10 Then Exit For
        Next
        y = 0
        Do
            y = y - 10 * yn(i)
            x = y
            If x < ym Then Exit Do
            gy = conv_y(ny0, ym, unn, x)
            Call Nline(g, nx0, gy, (nx0 + 270), gy, 0, 0, 1)
            ' Labels for negative lines stop below -10000. Between -1000 and -10000 they are
            ' printed with Format instead.
            If y > -10000 Then
                If y > -1000 Then
                    txt = float_to_int_to_str(10 * x)
                    If y = 0 Then txt = "0"
                Else
                    txt = Format(y, "######")
                End If
                Call Nprint(g, nx0 - (Len(txt) + 0.5) * dsi, gy - sz1 / 2, txt, 0)
            End If
        Loop
        ' Positive N lines run from zero up to ny2 with the same step. Their pixel rows go into gn
        ' for draw_md.
        y = 0
        Do
            x = y
            If x > ny2 Then Exit Do
            gy = conv_y(ny0, ym, unn, x)
            Call Nline(g, nx0, gy, (nx0 + 270), gy, 0, 0, 1)
            If y < 10000 Then
                txt = float_to_int_to_str(10 * x)
                If y = 0 Then txt = "0"
            Else
                txt = Format(y, "#####")
            End If
            Call Nprint(g, nx0 - (Len(txt) + 0.5) * dsi, gy - sz1 / 2, txt, 0)
            y = y + 10 * yn(i)
            ngmin = ngmin + 1
            gn(ngmin) = gy
        Loop
        Call Nprint(g, nx0 + 130, ny0 - 20, "M(kN.m)", 0)
        Call Nprint(g, nx0 - 5 * dsi, 0, "N(kN)", 0)
        '***** モーメント耐力曲線の出力 *****
        gmax = conv_x(nx0, dx10, xkd)
        ' Nine curves, nt = 0 to 0.04 by 0.005. The 0.041 bound absorbs float rounding, so 0.040
        ' is drawn and 0.045 is not. Odd curves are solid and even ones dashed.
        nt = 0.0
        i = 0
        Do
            dx = 0.0
            i = i + 1
            If i Mod 2 = 1 Then
                lstyle = 0
            Else
                lstyle = 2
            End If
            ' col_rna_en supplies this nt's limits (xsk, xt, ngk, egk). col_rma_en returns the
            ' moment for a given axial force nd.
            Call col_rna_en(d, hp, cm, ft, nt, xsk, xt, pgk, ngk, egk, sgk)
            nd = xt
            Call col_rma_en(d, hp, cm, ft, nt, nd, xsk, xt, pgk, sgk, mdk)
            ' Start point: on the N axis at egk when that lies above ym, otherwise on the bottom
            ' edge at ym with the moment computed there.
            If egk > ym Then
                nd = egk
                gx = nx0
                gy = conv_y(ny0, ym, unn, egk)
            Else
                nd = ym
                Call col_rma_en(d, hp, cm, ft, nt, nd, xsk, xt, pgk, sgk, dx)
                gx = conv_x(nx0, dx10, dx)
                gy = ny0
            End If
            ' If xt is in range and mdk fits the width, a straight segment runs from the start to
            ' (mdk, xt), and tracing continues from there.
            If xt > ym And mdk < xkd Then
                gx0 = conv_x(nx0, dx10, mdk)
                gy0 = conv_y(ny0, ym, unn, xt)
                Call Nline(g, gx, gy, gx0, gy0, 2, lstyle, 1)
                gx = gx0
                gy = gy0
                nd = xt
            ElseIf dx > xkd Then
                nd = ym
                Do
                    nd = nd + unn
                    Call col_rma_en(d, hp, cm, ft, nt, nd, xsk, xt, pgk, sgk, dx)
                    If dx < xkd Then Exit Do
                Loop
                gx = conv_x(nx0, dx10, xkd)
                gy = conv_y(ny0, ym, unn, nd)
            End If
            k = 0
            ' Trace upward in ten-pixel steps. A step passing xsk or ny2 is clamped to that value
            ' and drawn; the next step clamps again, k reaches 2 and the loop ends, so the limit
            ' endpoint is drawn once.
            Do
                nd = nd + 10 * unn
                If nd > xsk Then
                    nd = xsk
                    k = k + 1
                ElseIf nd > ny2 Then
                    nd = ny2
                    k = k + 1
                End If
                If k > 1 Then Exit Do
                Call col_rma_en(d, hp, cm, ft, nt, nd, xsk, xt, pgk, sgk, dx)
                gx0 = conv_x(nx0, dx10, dx)
                gy0 = conv_y(ny0, ym, unn, nd)
                ' Segments inside the box are drawn whole. Segments leaving through the right edge
                ' are cut at gmax by linear interpolation of y. Segments wholly beyond the edge
                ' are skipped.
                If gx <= gmax And gx0 <= gmax Then
                    Call Nline(g, gx, gy, gx0, gy0, 2, lstyle, 1)
                ElseIf gx < gmax And gx0 > gmax Then
                    Call Nline(g, gx, gy, gmax, gy + (gy0 - gy) * (gmax - gx) / (gx0 - gx), 2, lstyle, 1)
                End If
                gx = gx0
                gy = gy0
            Loop
            ' When the trace stopped at xsk below the top, odd curves are labelled nt*100 (0.010
            ' gives "1.0"). The curve then closes to (0, ngk) if ngk exceeds ny2 by less than 0.1,
            ' otherwise to the moment at ny2 on the top edge.
            If nd < ny2 Then
                If i Mod 2 = 1 Then
                    txt = Format(nt * 100, "0.0")
                    Call Nprint(g, gx, gy, txt, 0)
                End If
                If ngk - ny2 < 0.1 Then
                    nd = ngk
                    dx = 0.0
                Else
                    Call col_rma_en(d, hp, cm, ft, nt, ny2, xsk, xt, pgk, sgk, dx)
                    nd = ny2
                End If
                gx0 = conv_x(nx0, dx10, dx)
                gy0 = conv_y(ny0, ym, unn, nd)
                Call Nline(g, gx, gy, gx0, gy0, 2, lstyle, 1)
            End If
            nt = nt + 0.005
            If nt > 0.041 Then Exit Do
        Loop
        '*** 設計モーメントの表示 ***
        Call draw_md(g, dx10, unn, dx90, nx0, ny0, xkd, ny2, ym, ngmax, ngmin, gm, gn, pg, ys, 12)
        If Math.Abs((pg - xs)) > UNT1 Then
            Call draw_md(g, dx10, unn, dx90, nx0, ny0, xkd, ny2, ym, ngmax, ngmin, gm, gn, xs, ys, 12)
        End If
    End Sub

    Private Sub draw_md(ByRef g As System.Drawing.Graphics, ByVal unm As Single, ByVal unn As Single, ByVal dload As Single, ByVal x0 As Integer, ByVal y0 As Integer, ByVal xmax As Single, ByVal ymax As Single, ByVal ymin As Single, ByVal xn As Integer, ByVal yn As Integer, ByVal xv() As Integer, ByVal yv() As Integer, ByVal nd As Single, ByVal md As Single, ByVal col As Integer)
        Dim i, gx, gy As Integer
        ' Only points with a positive moment that lie inside the box are drawn.
        If md > 0.001 And md < xmax And nd > ymin And nd < ymax Then
            gx = conv_x(x0, unm, md)
            ' Shifts the marker one pixel off any grid line it lands on so it stays visible. yv
            ' holds only the zero and positive N lines.
            For i = 1 To xn
                If gx = xv(i) Then gx = gx + 1
            Next
            gy = conv_y(y0, ymin, unn, nd)
            For i = 1 To yn
                If gy = yv(i) Then gy = gy + 1
            Next
            ' The marker is two lines: a vertical from the bottom edge up to the point and a
            ' horizontal from the left edge across to it.
            Call Nline(g, gx, y0, gx, gy, col, 0, 1)
            Call Nline(g, x0, gy, gx, gy, col, 0, 1)
        End If
    End Sub

    Private Function conv_x(ByVal n0 As Integer, ByVal unt As Single, ByVal d As Single) As Integer
        ' Int floors fractional pixels. Example: n0 = 40, unt = 0.5, d = 10.3 gives 40 + 20 = 60.
        conv_x = Int(n0 + Int(d / unt))
    End Function

    Private Function conv_y(ByVal n0 As Integer, ByVal m0 As Single, ByVal unt As Single, ByVal d As Single) As Integer
        ' Pixel rows grow downward, so the distance above m0 is subtracted and m0 itself maps to
        ' n0. Example: n0 = 320, m0 = -30, unt = 0.5, d = 0 gives 260.
        conv_y = Int(n0 - Int((d - m0) / unt))
    End Function
    Private Sub show_m()
        Dim asrq, cm As Single
        Dim dob As String
        Dim z, dt, ft, nd, m1, pgk As Single
        Dim i, sna, md As Integer
        i = 0
        Do
            lblResm(i).Text = ""
            lblResm(i).ForeColor = Color.Black
            i = i + 1
        Loop Until i = 9
        ' 設計応力Mの計算、表示
        ' 1.設定値の取り出し
        z = Pile.svf2(section, 0)
        ' Index 0 serves as the diameter in the area formula below, index 1 is passed on as dt,
        ' and index 4 is the design moment.
        dt = Pile.svf2(section, 1)
        Call Pile.pile_fcm(cm)
        ft = bar_ft(kei_mat(bar_use), 1)
        m1 = Pile.svf2(section, 4)
        lblMd.Text = float_to_int_to_str(t_to_kn(m1))
        ' Suffix appended to bar counts: "-" followed by the selected bar name.
        dob = "-" & bar_d_c(bar_use)
        i = 0
        Do
            ' When load_case is 0 the second axial case is skipped and its labels stay blank.
            If i = 1 And load_case = 0 Then
            Else
                ' 3.軸力Ndの計算
                nd = Pile.svf2(section, i + 2)
                lblNd(i).Text = Format(t_to_kn(nd), "###0.0")
                ' 5.ある軸力に対する必要主筋の存在応力度の計算
                sna = col_rat_en(z, dt, cm, ft, nd, m1, pgk)
                ' A zero from col_rat_en means no ratio was found; the row shows "> 4.0" in red.
                If sna = 0 Then
                    lblResm(3 * i).ForeColor = Color.Red
                    lblResm(3 * i).Text = "> 4.0"
                Else
                    ' Required area is the ratio times the circular area. The count is
                    ' floor(area/bar area)+1, so an exact multiple gets one extra bar (area 20,
                    ' bar 5 gives 5). Counts are capped at 999 to fit the format.
                    asrq = pgk * 3.1415927F * z * z / 4
                    '4.必要主筋面積aの計算
                    md = Int(asrq / bar_at(bar_use)) + 1
                    If md > 999 Then md = 999
                    ' 4.必要主筋本数の計算とその表示
                    lblResm(3 * i).Text = Format((100 * pgk), "##0.00")
                    lblResm(3 * i + 1).Text = Format(asrq * 100, "####0")
                    lblResm(3 * i + 2).Text = Format(md, "###") & dob
                End If
            End If
            i = i + 1
        Loop Until i = 2
        '***** 参考値の表示 *****
        pgk = 0.004
        ' The reference row uses a fixed ratio of 0.004 (shown as 0.40), independent of the loads.
        asrq = pgk * 3.1415927F * z * z / 4            '参考値の表示
        md = Int(asrq / bar_at(bar_use)) + 1 '参考値
        If md > 999 Then md = 999
        lblResm(6).Text = Format((100 * pgk), "##0.00")
        lblResm(7).Text = Format(asrq * 100, "####0")
        lblResm(8).Text = Format(md, "###") & dob
    End Sub

    Private Sub show_q()
        ' せん断補強筋の計算、表示
        Dim dx, dy, d, diq, qa, pw, ft, pc, pgk As Single
        Dim dob As String
        Dim i As Integer

        ' Does nothing when hoop is 0, leaving the existing labels untouched.
        If hoop = 0 Then Exit Sub
        ' 1.設定値の取り出し
        d = Pile.svf2(section, 0)
        ' Replaces the diameter with the side of a square of equal area (diameter 100 gives about
        ' 88.6). That side is passed as the first two arguments of col_rqa.
        diq = Math.Sqrt(3.1415927F * d * d / 4)
        d = diq
        dy = Pile.svf2(section, 1)
        Call Pile.pile_fsm(ft)
        qa = 3000.0!

        '*** 設計応力Qの表示 ***
        i = 0
        Do
            lblResq(i).Text = ""
            lblResq(i).ForeColor = Color.Black
            i = i + 1
        Loop Until i = 4
        lblQd.Text = float_to_int_to_str(t_to_kn(Pile.svf2(section, 5)))
        dob = "-" & bar_d_c(bar_use_s)
        ' Integer pitch divided by 10 (100 gives 10), used in the pw denominator.
        pc = pitch / 10
        '*** HOOP本数の表示 ***
        dx = 2.0     'HOOPの本数の最小値
        i = 0
        Do
            lblHp(i).Text = CStr(i + 2) & dob
            ' Rows 0 to 3 stand for 2 to 5 hoop bars, with pw = bars × bar area / (side × pc). A
            ' row turns red when the design shear (svf2 index 5) exceeds the capacity pgk.
            pw = dx * bar_at(bar_use_s) / (diq * pc)
            Call col_rqa(diq, d, dy, ft, qa, pw, pgk)
            If Pile.svf2(section, 5) > pgk Then lblResq(i).ForeColor = Color.Red
            lblResq(i).Text = float_to_int_to_str(t_to_kn(pgk))
            dx = dx + 1.0
            i = i + 1
        Loop Until i = 4

    End Sub

    Private Sub femPile2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' The arrays must be filled before show_m and show_q run, because those routines reach the
        ' labels only by index.
        lblResm(0) = lblResm0
        lblResm(1) = lblResm1
        lblResm(2) = lblResm2
        lblResm(3) = lblResm3
        lblResm(4) = lblResm4
        lblResm(5) = lblResm5
        lblResm(6) = lblResm6
        lblResm(7) = lblResm7
        lblResm(8) = lblResm8
        lblResq(0) = lblResq0
        lblResq(1) = lblResq1
        lblResq(2) = lblResq2
        lblResq(3) = lblResq3
        lblHp(0) = lblHp0
        lblHp(1) = lblHp1
        lblHp(2) = lblHp2
        lblHp(3) = lblHp3
        lblNd(0) = lblNd0
        lblNd(1) = lblNd1
        For i = 0 To 8
            lblResm(i).Text = ""
        Next
        For i = 0 To 3
            lblResq(i).Text = ""
        Next
        For i = 0 To 3
            lblHp(i).Text = ""
        Next
        For i = 0 To 1
            lblNd(i).Text = ""
        Next
        ' kei_mat and both combo lists run 0 to IMAX, so a combo index maps directly onto bar_use
        ' and bar_use_s.
        For i = 0 To IMAX
            kei_mat(i) = Pile.svi1(i)
        Next
        For i = 0 To IMAX
            cboBar1.Items.Add(bar_d_c(i))
            cboBar2.Items.Add(bar_d_c(i))
        Next
        cboBar1.SelectedIndex = bar_use
        cboBar2.SelectedIndex = bar_use_s
        pitch = 100
        section = 0
        radSection0.Checked = True
        ' Set to 1 so that both axial rows are shown on first display.
        load_case = 1
        Call show_m()
        Call show_q()
        ' Set before the first Paint, since show_graph1 divides the font height by PicScale.
        PicScale = 0.765
        Me.Left = cur_left + 20
        Me.Top = cur_top + 30
    End Sub


    Private Sub picGraph_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picGraph.Paint
        Call show_graph1(eventArgs.Graphics)
    End Sub
    Private Sub LinkShow_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShow.LinkClicked
        If radSection0.Checked = True Then
            section = 0
        Else
            section = 1
        End If
        pitch = txtPitch.Value
        bar_use = cboBar1.SelectedIndex
        bar_use_s = cboBar2.SelectedIndex
        Call show_m()
        Call show_q()
        Dim g As System.Drawing.Graphics
        ' Clears the picture immediately; Refresh then invalidates it so that Paint redraws with
        ' the new values.
        g = picGraph.CreateGraphics
        g.Clear(Color.White)
        g.Dispose()
        picGraph.Refresh()
    End Sub

    Private Sub LinkCopy_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCopy.LinkClicked
        ' The bitmap matches the picture size, so the same pixel coordinates fit. Passing True
        ' keeps the clipboard data after the application exits.
        Dim bmp As New Bitmap(picGraph.Width, picGraph.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.White)
        show_graph1(g)
        g.Dispose()
        Dim data As New DataObject()
        data.SetData(bmp)
        Clipboard.SetDataObject(data, True)
    End Sub
End Class
