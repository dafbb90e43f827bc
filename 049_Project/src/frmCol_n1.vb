''' <summary>
''' Draws an allowed range of bending moment M against axial force N for one direction and one load
''' case, using copies of the global arrays svf1, svf2, svf3 and svi1 taken when the form loads. The
''' load handler fills the arrays and picks the defaults, X direction and short-term load. The draw
''' link reads the radio buttons into disp_dir and disp_load and repaints. The Paint handler and the
''' copy link both call col_n_draw, the second onto a white bitmap that is put on the clipboard.
''' </summary>
Public Class frmCol_n1

    ''' <summary>
    ''' Array bounds give 26, 8, 58 and 13 elements, which match the loops in the load handler.
    ''' </summary>
    Dim datf1(25) As Single
    Dim datf2(7) As Single
    Dim resf(57) As Single
    Dim dati(12) As Integer
    ''' <summary>
    ''' disp_dir is 0 for X and 1 for Y; disp_load is 0 for long-term and 1 for short-term load.
    ''' </summary>
    Dim disp_dir As Integer
    Dim disp_load As Integer

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub frmCol_n1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        '初期値セット
        For i = 0 To 25
            datf1(i) = svf1(i)
        Next
        ' Elements 7 to 18 are stored as magnitudes, so the drawn moments are never negative.
        For i = 7 To 18
            datf1(i) = Math.Abs(datf1(i))
        Next
        For i = 0 To 7
            datf2(i) = svf2(i)
        Next
        For i = 0 To 57
            resf(i) = svf3(i)
        Next
        For i = 0 To 12
            dati(i) = svi1(i)
        Next
        '初期値オプションはX方向、短期
        radDir0.Checked = True
        radLoad1.Checked = True
        disp_dir = 0
        disp_load = 1

        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub

    Private Sub col_n_draw(ByRef g As System.Drawing.Graphics)
        Dim pos_l, f1(6), f_scale As Single
        Dim i As Integer, x0, y0, xp, yp As Single
        Dim cr_font, txt As String
        Dim f As New System.Drawing.Font("MS UI Gothic", 9)

        Dim mpos, nmax, mmax, mc, nc, xt1, mt1, xt2, mt2, nt, xc, mc1 As Single
        Dim xy(3, 1) As Single
        Dim f4 As Single, m4 As Single, m9, cr_name, s As String
        Dim m0, n0, m1, n1, n2 As Single
        Dim xsp As Single


        '文字ピッチ
        pos_l = f.Height / PicScale
        f.Dispose()
        x0 = pos_l / 2

        'グラフ原点のセット
        xc = 70

        'グラフ上の複筋位置
        yp = 170

        '１０ｃｍ当たり１００ｔ.ｍ
        f_scale = 100

        ' Long-term case: mmax and nmax scale resf(34) and resf(35) by resf(45). The factor for m0
        ' and n0 depends on direction, so disp_dir 1 uses resf(47), and n0 uses resf(38).
        If disp_load = 0 Then
            '長期荷重時の計算
            mmax = resf(34) * resf(45)
            nmax = resf(35) * resf(45)
            '曲げとバネのみ含む計算
            m0 = 0.01 * resf(34) * resf(46 + disp_dir)
            n0 = 0.01 * resf(37 + disp_dir) * resf(46 + disp_dir)
            If dati(10) = 1 Then
                'X,Y方向地震時割増し
                mmax = 1.5 * mmax
                m0 = 1.5 * m0
            End If
        Else
            '短期荷重時の計算
            mmax = 1.5 * resf(34) * resf(45)
            nmax = resf(36) * resf(45)
            '曲げとバネのみ含む計算
            m0 = 0.015 * resf(34) * resf(46 + disp_dir)
            n0 = 0.01 * resf(39 + disp_dir) * resf(46 + disp_dir)
        End If

        ' The double-reinforcement branch needs dati(0) equal to 4 or 5, dati(2) equal to 1 and
        ' datf1(19) above 0.001. Anything else uses the single-reinforcement polygon.
        If (dati(0) = 4 Or dati(0) = 5) And dati(2) = 1 _
                    And datf1(19) > 0.001F Then
            '複筋,t形・I形
            If dati(0) = 4 Then
                bx_ai(datf2, f1)
            Else
                pi_ai(datf2, f1)
            End If
            ' Example: datf1(19) = 3 gives f4 = 30, so m4 = 0.001 × 30 / 3 × f1(5) = 0.01 × f1(5).
            f4 = datf1(19)
            f4 = 10 * f4
            '複筋位置の曲げモーメント
            m4 = 0.001 * f4 / 3 * f1(5)
            '地震時２倍
            If disp_load = 1 Or dati(10) = 1 Then m4 = 2 * m4
            '複筋位置のM-N曲線上の圧縮軸力
            nmax = nmax + m4

            'グラフ上の最大許容応力（軸力、曲げモーメント）
            nc = f_scale / nmax
            mc = f_scale / m0

            ' Screen y grows downward. Points 0 and 3 lie on the vertical axis, point 1 is 100
            ' units right of the origin, and point 2 sits nc·m4 above point 1.
            xy(0, 0) = xc
            xy(0, 1) = yp + nc * mmax
            xy(1, 0) = xc + f_scale
            xy(1, 1) = yp
            xy(2, 0) = xc + f_scale
            xy(2, 1) = yp - nc * m4
            xy(3, 0) = xc
            xy(3, 1) = yp - f_scale
        Else
            '単筋
            'グラフ上の最大許容応力（軸力、曲げモーメント）
            nc = f_scale / mmax
            mc = f_scale / m0
            xy(0, 0) = xc
            xy(0, 1) = yp + f_scale
            xy(1, 0) = xc + f_scale
            xy(1, 1) = yp
            xy(2, 0) = xc + mc * n0
            xy(2, 1) = yp
            xy(3, 0) = xc
            xy(3, 1) = yp - nc * nmax
        End If

        'M-N座標軸の表示
        Nline(g, xc - 20, yp, xc + f_scale + 60, yp, 5, 0, 1)
        Nline(g, xc, yp - f_scale - 20, xc, yp + f_scale + 20, 5, 0, 1)
        Nprint(g, xc + f_scale + 30, yp + 4, "M(kN.m)", 2)
        Nprint(g, xc + 4, yp - f_scale - 30, "N(kN)", 2)
        Nprint(g, xc - 2 * x0, yp + 4, "0", 2)
        '最大モーメント、最大軸力及び脇筋軸力の表示
        cr_name = float_to_int_to_str(t_to_kn(mmax))
        ' xsp right-aligns a number left of the vertical axis: "150" gives xsp 4, so the text
        ' starts 4·x0 to the left.
        xsp = Len(cr_name) + 1
        Nprint(g, xc - xsp * x0, xy(0, 1) - pos_l / 2, cr_name, 0)
        cr_name = float_to_int_to_str(t_to_kn(nmax))
        xsp = Len(cr_name) + 1
        Nprint(g, xc - xsp * x0, xy(3, 1) - pos_l / 2, cr_name, 0)
        cr_name = float_to_int_to_str(t_to_kn(n0))
        Nprint(g, xy(1, 0), yp - pos_l, cr_name, 0)

        '許容範囲の表示
        Nline(g, xy(0, 0), xy(0, 1), xy(1, 0), xy(1, 1), 9, 0, 1)
        Nline(g, xy(2, 0), xy(2, 1), xy(3, 0), xy(3, 1), 9, 0, 1)
        ' In the single-reinforcement branch, points 1 and 2 share yp, so this segment and label
        ' appear only for a nonzero m4.
        If Math.Abs(xy(1, 1) - xy(2, 1)) > 0.001F Then
            '複筋位置の軸力の表示
            cr_name = float_to_int_to_str(t_to_kn(m4))
            xsp = Len(cr_name) + 1
            Nprint(g, xc - xsp * x0, xy(2, 1) - pos_l / 2, cr_name, 0)
            Nline(g, xy(1, 0), xy(1, 1), xy(2, 0), xy(2, 1), 9, 0, 1)
            Nline(g, xc, xy(2, 1), xy(2, 0), xy(2, 1), 15, 0, 1)
        End If

        ' For i = 0 and 1, X reads moments from datf1(7) and datf1(9), and Y from datf1(8) and
        ' datf1(10); the axial force comes from datf1(3 + disp_dir).
        If disp_load = 0 Then
            For i = 0 To 1
                m1 = kn_to_t(datf1(7 + 2 * i + disp_dir))
                n1 = kn_to_t(datf1(3 + disp_dir))
                xt1 = mc * m1
                mt1 = nc * n1
                'グラフ範囲外の表示するデータ
                If xt1 <= 0 Or xt1 > 120 Or Math.Abs(mt1) < 0.001F Or _
                                             mt1 > 120 Or mt1 < -120 Then Continue For
                xt1 = xt1 + xc
                mt1 = yp - mt1
                Nline(g, xt1, mt1, xt1, yp, 12, 0, 1)
                Nline(g, xt1, mt1, xc, mt1, 12, 0, 1)
            Next i
        Else
            ' Short-term moment adds the magnitude of datf1(11 + 2i + disp_dir), and the axial
            ' force takes datf1(5 + disp_dir) both ways: 100 ± 20 gives 120 and 80 before
            ' conversion.
            For i = 0 To 1
                m1 = kn_to_t(datf1(7 + 2 * i + disp_dir) _
                    + Math.Abs(datf1(11 + 2 * i + disp_dir)))
                n1 = kn_to_t(datf1(3 + disp_dir) _
                        + datf1(5 + disp_dir))
                n2 = kn_to_t(datf1(3 + disp_dir) _
                        - datf1(5 + disp_dir))
                xt1 = mc * m1
                mt1 = nc * n1
                mt2 = nc * n2
                'グラフ範囲外の表示するデーターがとりあえず次のとおり
                If xt1 <= 0 Or xt1 > 120 Or (Math.Abs(mt1) < 0.001F And _
                        Math.Abs(mt2) < 0.001F) Or _
                        mt1 > 120 Or mt1 < -120 Or _
                        mt2 > 120 Or mt2 < -120 Then Continue For
                xt1 = xt1 + xc
                mt1 = yp - mt1
                mt2 = yp - mt2
                Nline(g, xt1, mt1, xt1, mt2, 12, 0, 1)
                Nline(g, xt1, mt1, xc, mt1, 12, 0, 1)
                Nline(g, xt1, mt2, xc, mt2, 12, 0, 1)
            Next i
        End If

    End Sub

    Private Sub picGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picGraph.Paint
        col_n_draw(e.Graphics)
    End Sub

    Private Sub LinkDraw_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkDraw.LinkClicked
        ' The radio buttons are read only here, so changing them alone does not redraw the graph.
        If (radDir0.Checked) Then
            disp_dir = 0
        Else
            disp_dir = 1
        End If
        If radLoad0.Checked Then
            disp_load = 0
        Else
            disp_load = 1
        End If
        picGraph.Refresh()
    End Sub

    Private Sub LinkCopy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCopy.LinkClicked
        Dim g As System.Drawing.Graphics
        Dim d As System.Windows.Forms.DataObject
        ' The bitmap matches the picture box and is cleared to white, because a new bitmap starts
        ' transparent.
        Dim bmp As New Bitmap(picGraph.Width, picGraph.Height)
        g = Graphics.FromImage(bmp)
        g.Clear(System.Drawing.Color.White)

        col_n_draw(g)
        g.Dispose()

        d = New DataObject()
        d.SetData(bmp)
        ' Passing True keeps the image on the clipboard after the program exits.
        Clipboard.SetDataObject(d, True)
    End Sub
End Class
