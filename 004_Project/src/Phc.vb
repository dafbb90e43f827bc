' Checks PHC pile sections (the code's own strings call them PHC杭) against allowable compression,
' tension and shear stress, and stores, prints, exports and imports the checked records. Inputs
' sit in a Single array datf of 11 slots and a grade index in dati(0); results go in resf of 7
' slots. phc_150 fills resf from the inputs, phc_170 writes a record to the binary work file
' FilWrk at slot n, and phc_ref reads it back in the same field order. Printing (phc_180, phc_181,
' phc_pdf), XML/HTML export (phc_190, phc_191) and both importers (phc_200/phc_201 from XML,
' phc_300 from another binary file) all go through that slot layout. phc_dsp leaves its text in
' the shared m_dsp array, so callers copy it before the next call.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Xml
Public Module Phc
    ''' <summary>
    ''' Dn is the last index of datf, so datf holds 11 Singles; slot Dn (10) is not user input but
    ''' the effective σe that phc_150 chooses, and ext_def also reuses the value as the print row
    ''' count pr_yw.
    ''' </summary>
    Public Const Dn As Integer = 10
    ''' <summary>
    ''' Rn is the last index of resf, so every stored record carries 7 result Singles: allowables in
    ''' 0, 1, 5 and 6, and computed stresses in 2, 3 and 4.
    ''' </summary>
    Public Const Rn As Integer = 6
    Public Const MAX_RESF As Integer = 8
    '-- datファイル構造
    Private Const DATA_BYTE_OLD As Integer = 95
    ''' <summary>
    ''' Size in bytes of one record slot in the work file; record n starts at byte (n - 1) * 125 +
    ''' 1, so record 3 starts at byte 251. After the title, phc_170 writes 11 Singles, 7 Singles and
    ''' one Short, which is 44 + 28 + 2 = 74 bytes.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 125
    '-- 杭種別
    Public stress() As Integer = New Integer() {4, 8, 10, 12, 14, 16}
    ''' <summary>
    ''' stress and grade are both indexed by dati(0), so it must lie in 0..5; stress supplies σe
    ''' when the entered datf(1) is below 0.001, and grade supplies the letter printed and exported
    ''' for the record.
    ''' </summary>
    Public grade() As String = New String() {"A", "B", "C", "D", "E", "F"}
    Public svi1(11) As Integer
    Public svf1(11, 3) As Single
    ''' <summary>
    ''' Nine shared display strings filled by phc_dsp, three per check: the formatted stress, a
    ''' comparison sign and the formatted allowable value.
    ''' </summary>
    Public m_dsp(8) As String
    '-- 杭製品標準設計荷重表
    Public frmMain As frmPhc                  'メイン フォーム
    Public con_use As Single   '-- 荷重表
    Public con_mat As Integer
    Public con_g As Single

    'インポート FILE名
    Public ImpFileName As String
    '-------------------------------------------------------------------------------
    '       Program Start
    '-------------------------------------------------------------------------------

    Sub Main()

        '認証チェック
        If get_user_info() = False Then
            ' When the authorization check fails, the program stops before any form is shown, and
            ' Exit Sub keeps Application.Run from being reached.
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

        '初期処理
        System.Windows.Forms.Application.EnableVisualStyles()
        ' Run blocks here until the main form closes, so Main ends only when the user quits.
        System.Windows.Forms.Application.Run(New frmPhc)

    End Sub
    '-------------------------------------------------------------------------------
    '           変数初期化処理
    '-------------------------------------------------------------------------------
    Sub ext_def()

        ' Resets module-wide counters and layout values that are shared by the record, print and
        ' form code, so this must run before any record is read or written.
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        ' datsize sets the slot stride used by phc_170 and phc_ref, while datsize_old keeps the
        ' smaller stride of 95 bytes.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        pr_xw = 92
        ' pr_yw = 10 gives phc_181 a frame of 10 - 1 = 9 text lines per record, and pr_xw = 92
        ' gives its width in character cells.
        pr_yw = Dn
        PicScale = 0.86
        MainFormWidth = 596
        MainFormHeight = 496
        Call get_file_name()

    End Sub
    '-------------------------------------------------------------------------------
    '           整合性チェック
    '-------------------------------------------------------------------------------
    Function phc_150(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single) As Integer

        ' Validates datf and dati and fills resf 0..6; returns 1 on success, or 0 after reporting
        ' the first bad value, leaving resf and datf(Dn) unchanged. Because arrays are reference
        ' types, the caller's datf(Dn) and resf are updated in place.
        Dim i As Integer
        Dim Hi, Ho, yo, Io As Single
        Dim sgm As Single
        Dim zi, rb, rt As Single
        Dim nmax, nmin As Single
        Dim tyi, syi As Single
        Dim wk1 As Single

        '<入力値チェック>
        For i = 0 To 4
            ' Index 1 (σe) is not checked here because a value near zero means the grade table
            ' default is used below; indexes 0, 2, 3 and 4 must each be at least 0.001.
            If i <> 1 Then
                If datf(i) < 0.001 Then
                    If i = 0 Then
                        Call err_300("Fc")
                    ElseIf i = 2 Then
                        Call err_300("杭径")
                    ElseIf i = 3 Then
                        Call err_300("肉厚")
                    ElseIf i = 4 Then
                        Call err_300("Ae")
                    End If
                    phc_150 = 0
                    Exit Function
                End If
            End If
        Next

        ' datf(2) is the outer diameter (scaled by 0.1 below); a diameter under 100 fails before
        ' any arithmetic, so 90 is rejected while 100 passes.
        If datf(2) < 100 Then
            Call err_200("径が100mm以下の断面は取り扱えません ", 0)
            phc_150 = 0
            Exit Function
        End If

        If datf(1) < 0.001 Then
            ' The effective σe goes into datf(Dn); with the phc_init default datf(1) = 4 the
            ' entered value wins, while entering 0 with grade index 2 picks stress(2) = 10.
            datf(Dn) = stress(dati(0))
        Else
            datf(Dn) = datf(1)
        End If

        ' Results are cleared so that a successful run never mixes old and new values.
        For i = 0 To 6
            resf(i) = 0.0#
        Next

        '<断面性能>
        '寸法
        Ho = 0.1 * datf(2)
        ' Ho and Hi are the diameter and wall thickness scaled by 0.1; Ho / 2 below is the outer
        ' radius and Ho / 2 - Hi the inner radius.
        Hi = 0.1 * datf(3)

        '-- 圧縮応力度負担可能高さ Yc [cm]
        resf(0) = datf(0) / 2
        ' resf(0) is the compression allowable, Fc / 2 capped at 45; the default Fc = 80 gives 40.
        If resf(0) > 45 Then resf(0) = 45
        '-- 引張応力度負担可能高さ Yt [cm]
        resf(1) = datf(Dn) / 2
        ' resf(1) is the tension allowable, σe / 2 capped at 5; σe = 4 gives 2, and σe = 12 gives
        ' 5.
        If resf(1) > 5 Then resf(1) = 5
        '-- せん断許容応力度
        resf(5) = 0.105 * datf(0) / 4
        ' resf(5) is the shear allowable fs = 0.105 * Fc / 4 capped at 1.8; Fc = 80 gives 2.1, so
        ' 1.8 is used.
        If resf(5) > 1.8 Then resf(5) = 1.8

        '<断面力>
        nmax = 1000 * datf(6)
        ' datf(6) and datf(7) are scaled by 1000 here and by 0.01 again when divided by datf(4),
        ' so the axial stress term is 10 * N / Ae.
        nmin = 1000 * datf(7)

        '<中立軸位置>
        sgm = 1000 * datf(5) / (Ho / 2)
        '
        resf(2) = +0.01 * nmax / datf(4) + datf(Dn) + 1000 * Math.Abs(datf(8) / sgm)  '圧縮
        resf(3) = +0.01 * nmin / datf(4) + datf(Dn) - 1000 * Math.Abs(datf(8) / sgm)  '引張
        If resf(2) < 0 Then resf(2) = 0
        If resf(3) > 0 Then resf(3) = 0

        '<せん断応力>
        wk1 = Ho / 2
        yo = wk1 - Hi
        ' With outer radius r and inner radius r - t, Io = 2 / 3 * (r³ - (r - t)³) is the first
        ' moment of half the ring and zi = π / 4 * (r⁴ - (r - t)⁴) its second moment; resf(4) then
        ' follows Q * S / (I * b) with wall width b = 2t, scaled by 10.
        Io = (wk1 * wk1 * wk1 - yo * yo * yo) * 2 / 3
        zi = (wk1 * wk1 * wk1 * wk1 - yo * yo * yo * yo) * 3.1415927 / 4
        resf(4) = +10 * Math.Abs(datf(9)) * Io / (2 * Hi * zi)

        '<外力>
        ' 上側
        syi = datf(Dn) + 0.01 * nmax / datf(4)
        ' For the upper side, syi is σe plus the Nmax axial term, and sqrt((σ + 2fs)² - σ²) / 2
        ' gives an allowable shear from a principal stress limit. For σ = 4 and fs = 1.8: tyi =
        ' 7.6, rt = 57.76 - 16 = 41.76, giving about 3.23.
        tyi = syi + 2 * resf(5)
        rt = Math.Abs(tyi * tyi - syi * syi)
        ' 下側
        syi = datf(Dn) + 0.01 * nmin / datf(4)
        ' The lower side repeats this with Nmin, so a tensile Nmin lowers σ and with it the
        ' result.
        tyi = syi + 2 * resf(5)
        rb = Math.Abs(tyi * tyi - syi * syi)
        '
        If rt < rb Then
            ' resf(6) keeps the smaller of the two sides, so the shear check against resf(4) uses
            ' the governing side.
            resf(6) = Math.Sqrt(rt) / 2
        Else
            resf(6) = Math.Sqrt(rb) / 2
        End If

        ' Returning 1 tells phc_170 that resf now holds valid results.
        phc_150 = 1

    End Function
    '-------------------------------------------------------------------------------
    '           計算 断面算定処理
    '-------------------------------------------------------------------------------
    Function phc_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim i As Integer

        ' With flag 0 the inputs are checked and resf recomputed first, and a failed check writes
        ' nothing. Both importers pass 1, storing the inputs with whatever resf holds, which after
        ' phc_init is all zeros, so phc_dsp later shows blank results for such records.
        If flag = 0 Then
            If phc_150(datf, dati, resf) = 0 Then
                phc_170 = 0
                Exit Function
            End If
        End If

        ' File number 1 is also used by phc_ref and phc_300, so it must be closed before this
        ' call; Binary mode writes into the existing file, so other slots stay intact.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        ' title_fil receives mode 0 and the slot's first byte; FilePut without a position
        ' continues from the current file position, so the values below follow whatever title_fil
        ' wrote. The write order here must match the read order in phc_ref.
        Call title_fil(title, 0, (n - 1) * datsize + 1)
        '[データ] float配列
        For i = 0 To Dn
            FilePut(1, datf(i))
        Next i
        '[結果]float配列
        For i = 0 To Rn
            FilePut(1, resf(i))
        Next i
        '[データ] integer配列
        Dim ti1 As Short = dati(0)
        FilePut(1, ti1)
        FileClose(1)

        phc_170 = 1

    End Function
    '-------------------------------------------------------------------------------
    '       計算 読込処理
    '-------------------------------------------------------------------------------
    Function phc_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer

        Dim i As Integer

        ' Reads slot n in exactly the order phc_170 wrote it: the title via title_fil with mode 1,
        ' 11 datf values, 7 resf values, then the grade index. n is not compared with the record
        ' count here.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        'タイトル
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        ' [データ]
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i
        '[結果]
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i
        ' [データ]
        Dim ti1 As Short
        FileGet(1, ti1)
        ' The Short is widened back into dati(0); dati(1) keeps whatever the caller had.
        dati(0) = ti1

        FileClose(1)

        ' The function returns 1 whenever no exception occurs, so the kn > 0 tests in callers pass
        ' unless the read throws.
        phc_ref = 1

    End Function
    '-------------------------------------------------------------------------------
    '       計算初期化処理
    '-------------------------------------------------------------------------------
    Sub phc_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String)

        Dim i As Integer

        For i = 0 To Dn
            datf(i) = 0.0#
        Next

        ' Default Fc is 80 and datf(1) is 4, so a fresh record uses σe = 4 rather than the grade
        ' table; diameter, thickness, Ae and Ie stay 0, so phc_150 rejects the record until they
        ' are entered.
        datf(0) = 80
        datf(1) = 4     '-- 補正
        dati(0) = 0
        dati(1) = 0

        For i = 0 To Rn
            resf(i) = 0.0#
        Next

        title = ""

    End Sub
    '-------------------------------------------------------------------------------
    ' 計算表示用文字列作成
    '-------------------------------------------------------------------------------
    Sub phc_dsp(ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)

        ' Formats the three stress checks into m_dsp and marks failures in dsp_flag; callers read
        ' m_dsp right after the call because the next call overwrites it.
        Dim i As Integer
        Dim fc As Single
        Dim txt As String

        ' Slots 0..max_dsp are cleared, so max_dsp must not exceed 8, the upper bound of m_dsp;
        ' both callers pass 8 with 9-element flag arrays.
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next

        ' When all three computed stresses are below 0.01, as in records an importer stored
        ' unchecked, every string stays empty and no flag is set.
        If Math.Abs(resf(2)) + _
           Math.Abs(resf(3)) + _
           Math.Abs(resf(4)) < 0.01 Then Exit Sub

        ' Pass 0 compares |resf(2)| with resf(0), pass 1 compares |resf(3)| with resf(1), and pass
        ' 2 compares resf(4) with resf(6); each pass i fills slots 3i (value), 3i + 1 (sign) and
        ' 3i + 2 (allowable).
        For i = 0 To 2
            Call num_out_41(Math.Abs(resf(2 + i)), txt) : m_dsp(3 * i) = txt
            If i <= 1 Then
                fc = resf(i)
            Else
                fc = resf(6)
            End If
            Call num_out_41(fc, txt) : m_dsp(2 + 3 * i) = txt
            ' Only a strictly smaller value prints "<"; an equal value prints ">" and sets
            ' dsp_flag(3i) = 1, so a tension stress of 5 against an allowable of 5 is flagged.
            If Math.Abs(resf(2 + i)) < fc Then
                m_dsp(1 + 3 * i) = "<"
            Else
                m_dsp(1 + 3 * i) = ">"
                dsp_flag(3 * i) = 1
            End If
        Next

    End Sub
    '-------------------------------------------------------------------------------
    '           描画処理
    '-------------------------------------------------------------------------------
    Sub phc_draw(ByRef g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, Optional ByVal flag As Integer = 0)

        ' Computes the interaction diagram values from the section inputs and hands them to the
        ' screen or print graph routine; it repeats the allowables of phc_150 instead of reading
        ' resf, so it also works on input that has not been saved.
        Dim ho, yc, sgc As Single
        Dim i As Integer
        Dim fc1, fc2, tt1, tt2, m0, px, py, sgt As Single

        ' flag 0 draws on screen at the fixed origin (80, 150); flag 1 places the graph on the
        ' printed page, 64 character widths across and 7.5 lines down.
        If flag = 0 Then
            px = 80
            py = 150
        Else
            px = 64 * chrx
            py = 7.5 * line_h
        End If

        '<入力値チェック>
        For i = 0 To 4
            ' This is the same input check as phc_150, but a bad value just leaves the graph
            ' undrawn, with no message.
            If i <> 1 Then
                If datf(i) < 0.001 Then Exit Sub
            End If
        Next

        If datf(1) < 0.001 Then
            ' sgc is the effective σe, chosen exactly as phc_150 chooses datf(Dn).
            sgc = stress(dati(0))
        Else
            sgc = datf(1)
        End If

        '-- 寸法
        ho = 0.1 * datf(2)
        '-- 圧縮応力度負担可能高さ Yc [cm]
        yc = datf(0) / 2
        If yc > 45 Then yc = 45
        '-- 引張応力度負担可能高さ Yt [cm]
        sgt = sgc / 2
        If sgt > 5 Then sgt = 5

        '-- 中立軸位置
        m0 = 0.1 * (sgt + sgc) * datf(4)
        ' The lines above set yc = Fc / 2 (max 45), sgt = σe / 2 (max 5) and m0 = 0.1 * (sgt +
        ' sgc) * Ae. With Fc = 80, σe = 4 and Ae = 1000: m0 = 0.1 * 6 * 1000 = 600, tt1 = 0.1 *
        ' (40 - 4) * 1000 = 3600, and tt2 = (3600 - 600) * 500 = 1500000.
        tt1 = 0.1 * (yc - sgc) * datf(4)
        tt2 = (tt1 - m0) * 1000 / 2

        '-->
        fc1 = 0.000001 * (1000000 * datf(5) / (ho / 2)) * (sgt + sgc + tt2 / datf(4) / 100)
        ' Both moments scale the section modulus Ie / (ho / 2); fc1 adds tt2 / Ae / 100 (15 in the
        ' example above) to sgt + sgc, so fc1 uses 21 where fc2 uses 6.
        fc2 = 0.000001 * (1000000 * datf(5) / (ho / 2)) * (sgt + sgc)

        If flag = 0 Then
            ' Arguments are positional: the graph routines take m0 as their nmin, tt1 as nmax, fc1
            ' as mmax and fc2 as m0, with Nmax, Nmin and |ME| from datf(6), datf(7) and datf(8) as
            ' the design point.
            Call phc_draw_graph(g, m0, tt1, fc1, fc2, datf(6), datf(7), Math.Abs(datf(8)), px, py)
        Else
            Call phc_pr_graph(g, m0, tt1, fc1, fc2, datf(6), datf(7), Math.Abs(datf(8)), px, py)
        End If

    End Sub
    '-------------------------------------------------------------------------------
    '           描画処理
    '-------------------------------------------------------------------------------
    Sub phc_draw_graph(ByRef g As System.Drawing.Graphics, ByVal nmin As Single, ByVal nmax As Single, ByVal mmax As Single, ByVal m0 As Single, ByVal nd1 As Single, ByVal nd2 As Single, ByVal md As Single, ByVal x0 As Single, ByVal y0 As Single)

        ' Draws the screen diagram on a 120-pixel base: a triangle from (x0, y0) and (x2, y0) up
        ' to a peak standing for mmax, the N and M axes, their labels, and a rectangle for the
        ' design forces when it fits.
        Dim Col1 As Integer = 0
        Dim Col2 As Integer = 2
        Dim Col3 As Integer = 12
        Dim txt As String
        Dim side As Single = 120
        Dim x4, y4, x5 As Single

        '<x-y座標>
        Dim x3 As Single = x0 + (side * (nmin / (nmin + nmax)))
        ' x3, the M axis, divides the base in the ratio nmin : nmax; with nmin = 600 and nmax =
        ' 3600 it sits 120 * 600 / 4200 ≈ 17.1 pixels right of x0.
        Dim x2 As Single = x0 + side
        Dim y2 As Single = y0 - (side / 2)
        ' The N axis runs half a side past both ends of the base; the M axis runs from one side
        ' above y0 to 20 pixels below it.
        Call Nline(g, x0 - (side / 2), y0, x0 + side + (side / 2), y0, Col1, 0, 1)
        Call Nline(g, x3, y0 - side, x3, y0 + 20, Col1, 0, 1)
        ' The two sloped lines meet at (x0 + side / 2, y2), half a side above the axis, which is
        ' the height standing for mmax.
        Call Nline(g, x0, y0, x0 + (side / 2), y2, Col2, 0, 1)
        Call Nline(g, x2, y0, x0 + (side / 2), y2, Col2, 0, 1)
        Call Nline(g, x3, y2, x0 + (side / 2), y2, Col1, 2, 1)
        ' ラベル、Nmin、Nmax
        Call Nprint(g, x3 + 4, y0 - side, "M(kN.m)", 0)
        Call Nprint(g, x0 + side + (side / 2) - 32, y0 - 20, "N(kN)", 0)
        ' The left end is labeled with -nmin and the right end with nmax.
        txt = float_to_int_to_str(-nmin)
        Call Nprint(g, x0 - 20, y0 + 2, txt, 0)
        txt = float_to_int_to_str(nmax)
        Call Nprint(g, x2, y0 + 2, txt, 0)

        '<中立軸位置>
        txt = float_to_int_to_str(mmax)
        Call Nprint(g, x3 - 35, y2 - 8, txt, 0)

        ' y4 places m0 at the fraction m0 / mmax of the peak height; with the example values that
        ' is 6 / 21 of 60 pixels, about 17 pixels above y0.
        y4 = y0 - (side / 2) * (m0 / mmax)
        txt = float_to_int_to_str(m0)
        Call Nprint(g, x3 - 35, y4 - 8, txt, 0)
        Call Nprint(g, x3 + 2, y0 + 2, "0", 0)

        ' With no design forces, nothing more is drawn.
        If Math.Abs(nd1) < 0.001 And Math.Abs(nd2) < 0.001 And md < 0.001 Then Exit Sub

        ' The design moment height is md / mmax of half a side; when it exceeds a full side (md
        ' above 2 * mmax), the rectangle is skipped.
        y4 = (side / 2) * (md / mmax)
        If y4 > side Then Exit Sub
        y4 = y0 - y4
        '-->
        If nd1 > 0.001 Then
            ' A positive force is scaled over the right span x2 - x3 by nd1 / nmax; otherwise over
            ' the left span, where x0 - x3 and a negative nd1 are both negative, so the offset
            ' comes out positive and is subtracted. For nd1 = -300, nmin = 600 and x0 - x3 =
            ' -17.1, the point lands 8.6 pixels left of x3. A point beyond half a side past the
            ' base stops drawing.
            x4 = (x2 - x3) * (nd1 / nmax)
            If x4 > (x2 - x3) + (side / 2) Then Exit Sub
            x4 = x3 + x4
        Else
            x4 = (x0 - x3) * (nd1 / nmin)
            If x4 > (x3 - x0) + (side / 2) Then Exit Sub
            x4 = x3 - x4
        End If
        '-
        If nd2 > 0.001 Then
            ' nd2 is placed the same way as nd1.
            x5 = (x2 - x3) * (nd2 / nmax)
            If x5 > (x2 - x3) + (side / 2) Then Exit Sub
            x5 = x3 + x5
        Else
            x5 = (x0 - x3) * (nd2 / nmin)
            If x5 > (x3 - x0) + (side / 2) Then Exit Sub
            x5 = x3 - x5
        End If

        ' The rectangle's top joins both design points at the design moment height, and its sides
        ' drop to the N axis.
        Call Nline(g, x4, y4, x5, y4, Col3, 0, 1)
        Call Nline(g, x4, y4, x4, y0, Col3, 0, 1)
        Call Nline(g, x5, y4, x5, y0, Col3, 0, 1)

    End Sub
    '-------------------------------------------------------------------------------
    '           計算書作成処理
    '-------------------------------------------------------------------------------
    Function phc_180(ByVal g As System.Drawing.Graphics) As Integer

        ' Prints one page of records from the work file, starting at record pr_data_count on page
        ' pr_page_count, and returns the record that starts the next page, or 0 when nothing is
        ' left or a read fails.
        Dim datf(10) As Single, dati() As Integer
        Dim i, j, kn As Integer
        Dim resf(6) As Single
        Dim ps, pc, pn As Integer
        Dim title As String

        ReDim dati(1)
        '--- cur_x を原点にする
        pn = pr_page_count
        pc = pr_data_count
        ' The drawing cursor starts at the page origin for each page.
        cur_x = origin_x
        cur_y = origin_y


        '-- ページ開始
        Call pr_page(g, pn)
        If pn = 1 Then
            ' The caption is printed on the first page only.
            Call pr_caption_print(g)
        End If

        '-- 印刷開始データ
        Dim lp As Integer = 0 '横番号
        Dim dan As Integer = 0 '段数

        '-- 印刷終了データ
        If pr_some_data = 0 Then
            ' ps is the last record to print: every record up to counter, or, when only selected
            ' records are printed, the highest index whose onoff value is 1. That is 0 when none
            ' is selected, so a loop starting at 1 does not run.
            ps = counter
        Else
            ps = 0
            For i = 1 To counter
                If onoff(i) = 1 Then ps = i
            Next
        End If

        '-- データをテンプファイルから読込・印刷処理
        For i = pc To ps

            ' j is 1 for every record unless only selected records are printed; then records with
            ' onoff 0 are skipped without using a layout position.
            j = 1
            If pr_some_data = 1 Then j = onoff(i)

            If j <> 0 Then
                '-- データをテンプファイルから読込
                kn = phc_ref(datf, dati, resf, title, i)

                If kn > 0 Then
                    '-- 内容印刷処理
                    Call phc_181(g, datf, dati, resf, title)
                    ' dan counts the records in the current column of pr_yn rows.
                    dan = dan + 1

                    ' When a column fills and records remain, the page ends if it has a single
                    ' column (pr_xn = 1) or the second column is already in use; otherwise
                    ' printing moves to the second column. For pr_xn = 2, pr_yn = 3 and ten
                    ' records, page 1 prints records 1 to 6 and returns 7.
                    If i < ps And dan = pr_yn Then
                        dan = 0
                        If pr_xn = 1 Or lp = 1 Then
                            phc_180 = i + 1 : Exit Function
                        End If
                        lp = 1
                    End If
                    ' pr_set_info receives the column flag and row count so the next record is
                    ' placed accordingly.
                    Call pr_set_info(lp, dan)
                Else
                    ' A failed read ends printing as if all records were done.
                    phc_180 = 0 : Exit Function
                End If
            End If
        Next

        ' Returning 0 tells phc_pdf that this was the last page.
        phc_180 = 0

    End Function
    '-------------------------------------------------------------------------------
    '           計算書作成処理
    '-------------------------------------------------------------------------------
    Private Sub phc_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String)

        ' Prints one record: the title, a frame, three lines of inputs, three lines of stress
        ' checks and the print-sized diagram; the font is created and disposed here.
        Dim prstr(11) As String
        Dim i As Integer
        Dim ctg As String
        Dim dsp_flag(8) As Integer
        Dim fn As System.Drawing.Font

        fn = New System.Drawing.Font(pr_font_name, pr_font_size1)

        '-- 表示範囲を設定 (mm)
        pr_scale_x = 1.0 : pr_scale_y = 1.0

        Call pr_title_print(g, title, 0)
        ' The frame is pr_xw character widths wide and pr_yw - 1 lines high, starting one line
        ' below the title.
        Call pr_box(g, 0, line_h, pr_xw * chrx, ((pr_yw - 1) * line_h), 1)

        For i = 0 To 9
            ' prstr 0..9 receive datf 0..9; datf(1) is printed as entered, not as the effective
            ' datf(Dn), even when the grade table default is used.
            prstr(i) = float_to_str(datf(i), 0)
        Next

        ' grade(dati(0)) requires dati(0) to lie in 0..5.
        ctg = "種別  " & grade(dati(0)) & "種  ( Fc = " & Trim(prstr(0))
        ctg = ctg & ", σe = " & Trim(prstr(1)) & " )"
        ' The third argument steps 1, 2 and 3 for the inputs and 5, 6 and 7 for the checks,
        ' leaving a gap between the two groups.
        Call pr_print1(g, fn, 1.0, 2, ctg)
        ctg = "杭径  " & Trim(prstr(2)) & "  ( Ae = " & Trim(prstr(4))
        ctg = ctg & ", Ie = " & Trim(prstr(5)) & " x 1000 )"
        Call pr_print1(g, fn, 2.0, 2, ctg)
        ctg = "応力  Nmax = " & Trim(prstr(6)) & ", Nmin = " & Trim(prstr(7))
        ctg = ctg & ", ME = " & Trim(prstr(8)) & ", QD = " & Trim(prstr(9))
        Call pr_print1(g, fn, 3.0, 2, ctg)

        ' m_dsp is shared, so its nine strings are copied into prstr (reusing the array) right
        ' after phc_dsp fills them.
        Call phc_dsp(resf, dsp_flag, 8)
        For i = 0 To 8
            prstr(i) = m_dsp(i)
        Next

        ' Slots 0..2 form the compression line, 3..5 the tension line and 6..8 the shear line.
        ctg = "圧縮側  N/Ae + σe + M･y/Ie =" & prstr(0) & " " & prstr(1)
        ctg = ctg & " fc =" & prstr(2)
        Call pr_print1(g, fn, 5.0, 2, ctg)
        ctg = "引張側  N/Ae + σe - M･y/Ie =" & prstr(3) & " " & prstr(4)
        ctg = ctg & " fb =" & prstr(5)
        Call pr_print1(g, fn, 6.0, 2, ctg)
        ctg = "せん断  τmax =  " & Trim(prstr(6)) & " " & prstr(7) & " " & Trim(prstr(8))
        Call pr_print1(g, fn, 7.0, 2, ctg)


        '-- 描画処理
        phc_draw(g, datf, dati, 1)
        fn.Dispose()

    End Sub
    '-------------------------------------------------------------------------------
    '           描画処理
    '-------------------------------------------------------------------------------
    Sub phc_pr_graph(ByRef g As System.Drawing.Graphics, ByVal nmin As Single, ByVal nmax As Single, ByVal mmax As Single, ByVal m0 As Single, ByVal nd1 As Single, ByVal nd2 As Single, ByVal md As Single, ByVal x0 As Single, ByVal y0 As Single)

        ' Draws the same diagram as phc_draw_graph in print units: side is 20 character widths,
        ' and label offsets and tick lengths derive from the text height.
        Dim Col1 As Integer = 0
        Dim Col2 As Integer = 2
        Dim Col3 As Integer = 12
        Dim fn As System.Drawing.Font
        fn = New System.Drawing.Font(pr_font_name, pr_font_size2)
        Try
        Dim txt As String
        Dim side As Single = 20 * chrx
        Dim x4, y4, x5, y5 As Single

        ' A PDF page has no Graphics: its text height is 1.05 times the font size, as pdf_init takes it.
        Dim he As Single
        If g Is Nothing Then
            he = CType(1.05 * pr_font_size2, Single)
        Else
            he = fn.GetHeight(g)
        End If
        ' ho, half the text height, is the unit for tick lengths and label offsets.
        Dim ho As Single = 0.5 * he

        '<x-y座標>
        Dim x3 As Single = x0 + (side) * (nmin / (nmin + nmax))
        Dim x2 As Single = x0 + (side)
        Dim y2 As Single = y0 - (side / 2)
        Call pr_line(g, x0 - 0.25 * side, y0, x0 + 1.25 * side, y0, 0, 1)
        ' Unlike the screen version, the M axis stops at y0 and reaches 0.7 of a side above it.
        Call pr_line(g, x3, y0 - 0.7 * side, x3, y0, 0, 1)
        Call pr_line(g, x0, y0, x0 + 0.5 * side, y2, 0, 1)
        Call pr_line(g, x2, y0, x0 + 0.5 * side, y2, 0, 1)
        ' Short ticks one ho wide mark mmax here and m0 further down.
        Call pr_line(g, x3 - 0.5 * ho, y2, x3 + 0.5 * ho, y2, 0, 1)
        Call pr_print0(g, fn, x3 + 0.5 * ho, y0 - 0.7 * side, "M(kN.m)")
        Call pr_print0(g, fn, x0 + 1.25 * side - 5 * ho, y0 - chry, "N(kN)")
        txt = float_to_int_to_str(-nmin)
        Call pr_print0(g, fn, x0 - 2 * ho, y0 + 0.5 * ho, txt)
        txt = float_to_int_to_str(nmax)
        Call pr_print0(g, fn, x2 - 2 * ho, y0 + 0.5 * ho, txt)

        '<中立軸位置>
        txt = float_to_int_to_str(mmax)
        ' Labels left of the axis are shifted by (length + 1.5) half-heights so they end before
        ' the tick; a 4-character value starts 5.5 * ho left of x3.
        Call pr_print0(g, fn, x3 - (txt.Length + 1.5) * ho, y2 - 0.5 * he, txt)
        y5 = y0 - side / 2 * (m0 / mmax)
        Call pr_line(g, x3 - 0.5 * ho, y5, x3 + 0.5 * ho, y5, 0, 1)
        txt = float_to_int_to_str(m0)
        Call pr_print0(g, fn, x3 - (txt.Length + 1.5) * ho, y5 - 0.5 * he, txt)
        Call pr_print0(g, fn, x3, y0 + 0.5 * ho, "0")

        ' Exit Sub inside Try still runs the Finally block, so the font is disposed on every path.
        If Math.Abs(nd1) < 0.001 And Math.Abs(nd2) < 0.001 And md < 0.001 Then Exit Sub

        ' The design rectangle follows the same scaling and bounds as in phc_draw_graph.
        y4 = side / 2 * (md / mmax)
        If y4 > side Then Exit Sub
        y4 = y0 - y4
        '-
        If nd1 > 0.001 Then
            x4 = (x2 - x3) * (nd1 / nmax)
            If x4 > (x2 - x3) + (side / 2) Then Exit Sub
            x4 = x3 + x4
        Else
            x4 = (x0 - x3) * (nd1 / nmin)
            If x4 > (x3 - x0) + (side / 2) Then Exit Sub
            x4 = x3 - x4
        End If
        '-
        If nd2 > 0.001 Then
            x5 = (x2 - x3) * (nd2 / nmax)
            If x5 > (x2 - x3) + (side / 2) Then Exit Sub
            x5 = x3 + x5
        Else
            x5 = (x0 - x3) * (nd2 / nmin)
            If x5 > (x3 - x0) + (side / 2) Then Exit Sub
            x5 = x3 - x5
        End If

        Call pr_line(g, x4, y4, x5, y4, 2, 1)
        Call pr_line(g, x4, y4, x4, y0, 2, 1)
        Call pr_line(g, x5, y4, x5, y0, 2, 1)
        Finally
            fn.Dispose()
        End Try

    End Sub
    '-------------------------------------------------------------------------------
    '       計算書作成処理
    '-------------------------------------------------------------------------------
    Sub phc_190(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String)

        ' Writes every stored record 1..counter into the XML file XmlFileName through file number
        ' 2, then, when bMakeHtm is set, turns the XML into HTML with a stylesheet.
        Dim i As Integer
        Dim html_file, xsl_file, xsl_name, filewrk, roottag As String

        filewrk = XmlFileName
        roottag = XmlRootName
        FileOpen(2, filewrk, OpenMode.Output)                          'データファイルオープン
        Call PutDeclare()                                              'XML宣言
        Call PutTagOpen(roottag, "", -1)                               'ルートタグ開始
        For i = 1 To counter
            ' Each record is read back with phc_ref into the caller's arrays, which are
            ' references, so they hold the last record read afterwards; records are not rechecked
            ' before export.
            If phc_ref(datf, dati, resf, title, i) > 0 Then
                Call PutTagOpen("Record", "", 0)                       'レコード開始
                Call phc_191(datf, dati, resf, title)                  '計算内容書込み
                Call PutTagClose("Record", 0)                          'レコード終了
            End If
        Next
        Call PutTagClose(roottag, -1)                                  'ルートタグ終了
        FileClose(2)                                                   'データファイルクローズ

        If bMakeHtm = True Then
            html_file = HtmFileName
            If bSampleXsl = True Then
                ' With the sample option, the stylesheet name is built from job_id in two digits,
                ' so job_id 4 gives Sample_R04.Xsl under xsl_path.
                xsl_name = "Sample_R" & Format(job_id, "00") & ".Xsl"
                xsl_file = xsl_path & "\" & xsl_name
                If Not System.IO.File.Exists(xsl_file) Then
                    Call err_200("スタイルシート " & xsl_name & " が見つかりません", 0)
                    ' A missing sample stylesheet is reported, and the XML file stays in place
                    ' without HTML.
                    Exit Sub
                End If
            Else
                xsl_file = XslFileName
            End If
            Call ExportHtm(filewrk, xsl_file, html_file)
        End If

    End Sub
    '-------------------------------------------------------------------------------
    '       計算データ書込処理
    '-------------------------------------------------------------------------------
    Function phc_191(ByVal datf() As Single, ByVal dati() As Integer, _
                     ByVal resf() As Single, ByVal title As String) As Integer

        '-- 表示用文字列 作成用
        Dim dsp_txt(8) As String
        '-- 表示用文字列
        Dim i, c_flag(8) As Integer

        ' Writes one record's elements inside the open Record tag: the inputs as entered, then the
        ' three checked stresses with a Status attribute and the three allowables. No return value
        ' is assigned, so it yields 0, which phc_190 does not use.
        Call PutElement("Name", "", title, 1, 0)
        ' The grade index goes into the ID attribute and the letter into the text; phc_201
        ' restores dati(0) from the attribute only.
        Call PutElement("杭種", MakeStrProp("ID", dati(0)), grade(dati(0)), 1, 0)
        ' "#####0.0" keeps one decimal, so 80 becomes 80.0; sizes and forces go through
        ' float_to_int_to_str instead.
        Call PutElement("Fc", "", Format(datf(0), "#####0.0"), 1, 0)
        Call PutElement("σe", "", Format(datf(1), "#####0.0"), 1, 0)
        Call PutElement("杭径", "", float_to_int_to_str(datf(2)), 1, 0)
        Call PutElement("肉厚", "", float_to_int_to_str(datf(3)), 1, 0)
        Call PutElement("Ae", "", Format(datf(4), "#######0.0"), 1, 0)
        Call PutElement("Ie", "", Format(datf(5), "#######0.0"), 1, 0)
        Call PutElement("Nmax", "", float_to_int_to_str(datf(6)), 1, 0)
        Call PutElement("Nmin", "", float_to_int_to_str(datf(7)), 1, 0)
        Call PutElement("ME", "", float_to_int_to_str(datf(8)), 1, 0)
        Call PutElement("QD", "", float_to_int_to_str(datf(9)), 1, 0)

        ' phc_dsp fills the shared m_dsp, which is copied straight away.
        Call phc_dsp(resf, c_flag, 8)

        For i = 0 To 8
            dsp_txt(i) = m_dsp(i)
        Next

        Dim m1 As Integer
        ' Status is 1 when the check passed (flag 0) and 0 when the stress reached or exceeded its
        ' allowable; a record with blank results also gets Status 1.
        If c_flag(0) = 0 Then m1 = 1 Else m1 = 0
        Call PutElement("σc", MakeStrProp("Status", m1), dsp_txt(0), 1, 0)
        If c_flag(3) = 0 Then m1 = 1 Else m1 = 0
        Call PutElement("σb", MakeStrProp("Status", m1), dsp_txt(3), 1, 0)
        If c_flag(6) = 0 Then m1 = 1 Else m1 = 0
        Call PutElement("τmax", MakeStrProp("Status", m1), dsp_txt(6), 1, 0)

        ' fc, fb and fs come from the allowable slots 2, 5 and 8.
        Call PutElement("fc", "", dsp_txt(2), 1, 0)
        Call PutElement("fb", "", dsp_txt(5), 1, 0)
        Call PutElement("fs", "", dsp_txt(8), 1, 0)


    End Function
    '-------------------------------------------------------------------------------
    '       計算データ読込処理
    '-------------------------------------------------------------------------------
    Function phc_200(ByVal datf() As Single, ByVal dati() As Integer, _
                     ByVal resf() As Single, ByVal title As String) As Integer

        ' Replaces the work file with the records of XmlFileName and returns how many were stored;
        ' when the import fails or finds no record, the previous work file is brought back.
        Dim Cnt As Integer = 0
        Dim reader As New XmlTextReader(XmlFileName)
        ' With no resolver, the reader does not fetch external resources such as a DTD.
        reader.XmlResolver = Nothing

        '-- テンプファイルに退避(作成途中で失敗の場合復帰の為) 
        If File.Exists(FilWrk) = True Then
            ' The old work file is copied to FilTmp and deleted, so new records start from an
            ' empty file at slot 1.
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If

        Try
            While reader.Read()

                If reader.NodeType = XmlNodeType.Element Then

                    If reader.Name = "Record" Then

                        ' データ初期化
                        Call phc_init(datf, dati, resf, title)
                        ' Each Record element starts from the phc_init defaults, so a missing
                        ' field keeps its default; phc_201 consumes the reader up to the matching
                        ' end tag.
                        If phc_201(datf, dati, resf, title, reader) > 0 Then
                            Cnt = Cnt + 1
                            ' Records are stored with flag 1, unchecked, at consecutive slots 1,
                            ' 2, 3 and so on.
                            Call phc_170(datf, dati, resf, title, Cnt, 1)
                        End If

                    End If

                End If

            End While

        Catch
            ' Any exception, including the one phc_201 rethrows, discards the whole import by
            ' setting Cnt to 0.
            Cnt = 0
        End Try
        reader.Close()

        If Cnt = 0 Then
            ' Cnt = 0 covers both an empty document and a failure; either way the old file is
            ' copied back when a backup exists.
            Call err_100(80, 0)
            If File.Exists(FilTmp) Then
                '--- テンプファイルより復帰
                FileCopy(FilTmp, FilWrk)
            End If
        End If

        '-- テンプファイル削除
        If File.Exists(FilTmp) Then
            ' The backup is removed whether or not it was used.
            File.Delete(FilTmp)
        End If

        phc_200 = Cnt

    End Function
    '-------------------------------------------------------------------------------
    '       計算データ読込処理
    '-------------------------------------------------------------------------------
    Function phc_201(ByRef datf As Single(), ByRef dati As Integer(), ByRef resf As Single(), ByRef title As String, ByRef reader As XmlTextReader) As Integer

        ' Reads the children of one Record and fills datf, dati and title; returns 1 at the Record
        ' end tag, or 0 if the document ends first.
        Dim tName, tValue As String

        Try

            While reader.Read()

                If reader.NodeType = XmlNodeType.Element Then
                    ' tName keeps the last start tag, so each text node is assigned according to
                    ' the element it sits in.
                    tName = reader.Name
                    If tName = "杭種" Then
                        ' Only the ID attribute sets the grade; the 杭種 text, the letter, has no
                        ' case below.
                        dati(0) = GetIntAttr(reader, "ID")
                    End If

                ElseIf reader.NodeType = XmlNodeType.Text Then
                    tValue = reader.Value
                    ' Names not listed, such as σc, fc or fs, are ignored, so resf stays as
                    ' phc_init left it.
                    Select Case tName

                        Case "Name" : title = tValue
                        Case "Fc" : datf(0) = str_to_float(tValue)
                        Case "σe" : datf(1) = str_to_float(tValue)
                        Case "杭径" : datf(2) = str_to_float(tValue)
                        Case "肉厚" : datf(3) = str_to_float(tValue)
                        Case "Ae" : datf(4) = str_to_float(tValue)
                        Case "Ie" : datf(5) = str_to_float(tValue)
                        Case "Nmax" : datf(6) = str_to_float(tValue)
                        Case "Nmin" : datf(7) = str_to_float(tValue)
                        Case "ME" : datf(8) = str_to_float(tValue)
                        Case "QD" : datf(9) = str_to_float(tValue)

                    End Select


                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    If reader.Name = "Record" Then
                        ' Only the end of Record stops the loop; end tags of field elements fall
                        ' through.
                        phc_201 = 1
                        Exit Function
                    End If
                End If

            End While

        Catch
            ' A parse error is reported and passed on, so phc_200 discards the whole import.
            Call err_100(81, 0)
            Throw
        End Try

        phc_201 = 0

    End Function
    '-------------------------------------------------------------------------------
    '       その他計算データインポート処理
    '-------------------------------------------------------------------------------
    Function phc_300(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String) As Integer

        ' Imports section records from the binary file ImpFileName: it checks two format markers,
        ' reads a 16 by 12 table of Singles, and writes one unchecked record per row until a row
        ' with no diameter; returns the number stored.
        Dim count As Integer
        Dim i As Integer
        Dim j As Integer
        Dim d1 As Single
        Dim si2 As Short
        Dim ar(15, 3) As Integer
        Dim kn As Short

        FileOpen(1, ImpFileName, OpenMode.Binary, OpenAccess.Read)

        '<ファイル種別の判定>
        FileGet(1, si2)

        ' The first Short is read only to advance; the second must equal one of the two accepted
        ' values, or the import stops with error 38.
        FileGet(1, kn) '-- kumiコンマンド

        If kn <> 1610 And kn <> 1707 Then '-- 非対応形式
            Call err_100(38, 0)
            FileClose(1)
            phc_300 = 0 : Exit Function
        End If

        ' FileGet with a position reads from that 1-based byte; the third Short read from there
        ' must be 1, otherwise the file is rejected.
        FileGet(1, si2, 1054)
        FileGet(1, si2)
        FileGet(1, si2)

        If si2 <> 1 Then '-- PHC杭のデータでない
            Call err_200("このファイルにはPHC杭のデータがありません", 0)
            FileClose(1)
            phc_300 = 0 : Exit Function
        End If

        ' The table starts at byte 190 and is read row by row, 12 Singles each; only columns 0, 7,
        ' 8 and 11 are kept.
        count = 0
        For i = 0 To 15
            For j = 0 To 11
                count = count + 1
                If count = 1 Then
                    FileGet(1, d1, 190)
                Else
                    FileGet(1, d1)
                End If
                If j = 0 Then
                    ' Column 0 is multiplied by 10 and the others are converted by t_to_kn; ar is
                    ' Integer, so each value is rounded on assignment, and 45.3 becomes 453.
                    ar(i, 0) = 10 * d1
                ElseIf j = 7 Then
                    ar(i, 1) = t_to_kn(d1)
                ElseIf j = 8 Then
                    ar(i, 2) = t_to_kn(d1)
                ElseIf j = 11 Then
                    ar(i, 3) = t_to_kn(d1)
                End If
            Next
        Next
        FileClose(1)

        count = 0
        ' phc_init runs once, so every row shares Fc = 80, σe = 4, grade 0 and an empty title,
        ' with Ae and Ie left at 0.
        Call phc_init(datf, dati, resf, title)
        For i = 0 To 15
            ' The first row whose diameter is 0 or less ends the import.
            If ar(i, 0) <= 0.1 Then Exit For
            datf(2) = ar(i, 0)
            ' The larger of columns 7 and 8 becomes the moment datf(8), and column 11 the shear
            ' datf(9).
            If ar(i, 1) > ar(i, 2) Then
                datf(8) = ar(i, 1)
            Else
                datf(8) = ar(i, 2)
            End If
            datf(9) = ar(i, 3)
            count = count + 1
            ' Each row is stored unchecked (flag 1) at slots 1, 2, 3 and so on, overwriting slots
            ' already there.
            Call phc_170(datf, dati, resf, title, count, 1)
        Next i

        If count = 0 Then Call err_100(80, 0)

        phc_300 = count

    End Function
    '-------------------------------------------------------------------------------
    '   計算書 作成処理
    '-------------------------------------------------------------------------------
    Sub phc_pdf()

        ' Builds the PDF by repeating phc_180 without a Graphics, adding a page each time it
        ' returns a next record, then saves PdfFileName and offers to open it.
        pr_page_count = 1 : pr_data_count = 1
        Call pdf_init()

        ' A layout with no columns or no rows prints nothing and resets both counters.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0 : pr_data_count = 0 : Exit Sub
        End If

        '-- 印刷 全ページ数
        _pdf = 1
        ' _pdf is 1 only while the pages are being generated.
        Do
            '-- 印刷開始データセット
            pr_data_count = phc_180(Nothing)
            ' phc_180 returns the next record to print; 0 ends the loop, and any other value adds
            ' a page.
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            Else
                pr_page_count = pr_page_count + 1
                _c1pdf.NewPage()
            End If
        Loop
        '-- ファイルに出力
        _pdf = 0
        _c1pdf.Save(PdfFileName)

        '-- PDF文書を開く
        If inf_200("このPDF文書を開きますか？") = 1 Then
            ' A failure to launch the saved file is reported instead of propagating.
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub
    '-------------------------------------------------------------------------------
    '       [C] 印刷内容選択画面表示
    '-------------------------------------------------------------------------------
    Function load_print_data() As Integer
        ' Shows the print selection dialog modally; cur_left and cur_top receive the active form's
        ' position first, and the result is 1 only for OK.
        Dim frm As Form
        Dim dlg As frmPrnData
        frm = Form.ActiveForm
        dlg = New frmPrnData
        cur_left = frm.Left : cur_top = frm.Top
        load_print_data = 0
        If dlg.ShowDialog() = DialogResult.OK Then
            load_print_data = 1
        End If
        dlg.Dispose()
    End Function
    '-------------------------------------------------------------------------------
    '       [C] スタイル・プリンタの設定
    '-------------------------------------------------------------------------------
    Sub load_prn_style()
        ' Shows the style and printer dialog with the same position handoff; its result is not
        ' returned.
        Dim frm As Form
        Dim dlg As frmPrnStyle
        frm = Form.ActiveForm
        dlg = New frmPrnStyle
        cur_left = frm.Left : cur_top = frm.Top
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub
    '-------------------------------------------------------------------------------
    '       [A] タイトル入力
    '-------------------------------------------------------------------------------
    Function load_title() As Integer
        ' Shows the title dialog; returns 1 for OK and 0 otherwise.
        Dim frm As Form
        Dim dlg As frmTitle
        frm = Form.ActiveForm
        dlg = New frmTitle
        cur_left = frm.Left : cur_top = frm.Top
        load_title = 0
        If dlg.ShowDialog() = DialogResult.OK Then
            load_title = 1
        End If
        dlg.Dispose()
    End Function

    '-------------------------------------------------------------------------------
    '       [B] 一括削除
    '-------------------------------------------------------------------------------
    Function load_delete() As Integer
        ' Shows the bulk delete dialog; returns 1 for OK and 0 otherwise.
        Dim frm As Form
        Dim dlg As frmDelete
        frm = Form.ActiveForm
        dlg = New frmDelete
        cur_left = frm.Left : cur_top = frm.Top
        load_delete = 0
        If dlg.ShowDialog() = DialogResult.OK Then
            load_delete = 1
        End If
        dlg.Dispose()
    End Function

    '-------------------------------------------------------------------------------
    '       [C] ソート
    '-------------------------------------------------------------------------------
    Function load_sort() As Integer
        ' Shows the sort dialog; returns 1 for OK and 0 otherwise.
        Dim frm As Form
        Dim dlg As frmSort
        frm = Form.ActiveForm
        dlg = New frmSort
        cur_left = frm.Left : cur_top = frm.Top
        load_sort = 0
        If dlg.ShowDialog() = DialogResult.OK Then
            load_sort = 1
        End If
        dlg.Dispose()
    End Function

    '-------------------------------------------------------------------------------
    '       [B] Web XML ファイルダウンロード
    '-------------------------------------------------------------------------------
    Function load_exp_xml() As Integer
        ' Shows the XML download dialog; returns 1 for OK and 0 otherwise.
        Dim frm As Form
        Dim dlg As frmExpXml
        frm = Form.ActiveForm
        dlg = New frmExpXml
        cur_left = frm.Left : cur_top = frm.Top
        load_exp_xml = 0
        If dlg.ShowDialog() = DialogResult.OK Then
            load_exp_xml = 1
        End If
        dlg.Dispose()
    End Function
    '-------------------------------------------------------------------------------
    '       [D] 設計荷重表
    '-------------------------------------------------------------------------------
    Function load_phc1() As Integer
        ' Shows the design load table dialog; returns 1 for OK and 0 otherwise, and like the other
        ' launchers disposes the dialog after ShowDialog returns.
        Dim frm As Form
        Dim dlg As frmPhc1
        frm = Form.ActiveForm
        dlg = New frmPhc1
        cur_left = frm.Left : cur_top = frm.Top
        load_phc1 = 0
        If dlg.ShowDialog() = DialogResult.OK Then
            load_phc1 = 1
        End If
        dlg.Dispose()
    End Function
End Module
