' Checks the shear capacity of reinforced concrete beams with a web hole: beam_150 turns the input
' arrays datf, dati and kei_mat into a result array resf. resf holds the end yield moments,
' reinforcement ratios, the ultimate shear strength Qsuo and its ratio to the design shear. Each
' beam is a fixed-size record in the binary work file SRC6Mod.FilWrk, written by beam_170 and read
' back by beam_ref; printing, PDF output and XML export all fetch records through beam_ref.
' beam_180 and beam_181 lay records out on pages, beam_190 and beam_191 export them to XML, and
' beam_200 and beam_201 import XML into a fresh work file. These routines share the bar tables
' filled by ext_def and many SRC6Mod globals, and they use the fixed file numbers 1 and 2.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic

Module Beam

    ''' <summary>
    ''' Dn, Sn and Rn are the last indices of datf, dati and resf, and MAX_DATF is the last index of
    ''' kei_mat; loops and record I/O run from 0 to these values, so the arrays must be at least
    ''' that long.
    ''' </summary>
    Public Const Dn As Integer = 19
    Public Const Sn As Integer = 24
    Public Const Rn As Integer = 29
    Public Const MAX_RESF As Integer = 9
    Public Const MAX_DATF As Integer = 10
    ''' <summary>
    ''' Record size in bytes handed to SRC6Mod.datsize, so record n starts at byte (n - 1) * 443 +
    ''' 1. The value fields alone take 392 bytes: 20 Singles (80), 25 Shorts (50), 30 Doubles (240)
    ''' and 11 Shorts (22).
    ''' </summary>
    Private Const DATA_BYTE As Integer = 443

    Public frmMain As frmYuko

    Public con_use As Single
    Public con_mat As Integer
    Public con_g As Single
    Public stl_mat As Integer
    Public blt_n As Integer
    Public htb_mat As Integer
    Public blt_d As Integer
    Public blt_p As Integer
    Public blt_h As Single

    ''' <summary>
    ''' Filled by SRC6Mod.set_bar_ft1; only column 1 is read here, scaled by 0.1 to the yield
    ''' strength used in beam_150, at the row kei_mat gives for a bar size.
    ''' </summary>
    Public bar_ft(3, 2) As Single
    ''' <summary>
    ''' Areas indexed like bar_d_c, so bar_at(3) belongs to "D19"; beam_150 multiplies them by 100
    ''' where it combines them with section dimensions.
    ''' </summary>
    Public bar_at(11) As Single
    Public kei_ft(9, 2) As Single
    Public svi1(13) As Integer
    Public at_n(11) As String
    Public bar_m_c(3) As String
    Public bar_d_c(11) As String
    Public stl_f(5) As Single
    Public stl_40(5) As Single
    Public blt_r(4) As Single
    Public stl_c(5) As String
    Public blt_c(4) As String
    Public htb_c(2) As String
    ''' <summary>
    ''' Display strings filled by beam_dsp in slots 0 to 9.
    ''' </summary>
    Public m_dsp(MAX_RESF) As String

    <STAThread()> _
    Public Sub Main()
        ' The program ends before any window opens when get_user_info returns False.
        If Not SRC6Mod.get_user_info() Then
            Application.Exit()
            Exit Sub
        End If
        Application.EnableVisualStyles()
        Application.Run(New frmYuko())
    End Sub

    ''' <summary>
    ''' Fills the bar name and area tables and resets SRC6Mod state; beam_150, beam_181 and beam_191
    ''' index bar_d_c and bar_at, which hold Nothing and zero until this has run. The datsize set
    ''' here fixes the record spacing used by beam_170 and beam_ref.
    ''' </summary>
    Public Sub ext_def()
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        bar_d_c(0) = "D10"
        bar_d_c(1) = "D13"
        bar_d_c(2) = "D16"
        bar_d_c(3) = "D19"
        bar_d_c(4) = "D22"
        bar_d_c(5) = "D25"
        bar_d_c(6) = "D29"
        bar_d_c(7) = "D32"
        bar_d_c(8) = "D35"
        bar_d_c(9) = "D38"
        bar_d_c(10) = "D41"
        bar_at(0) = 0.71
        bar_at(1) = 1.27
        bar_at(2) = 1.99
        bar_at(3) = 2.87
        bar_at(4) = 3.87
        bar_at(5) = 5.07
        bar_at(6) = 6.42
        bar_at(7) = 7.94
        bar_at(8) = 9.57
        bar_at(9) = 11.4
        bar_at(10) = 13.4
        con_use = 21
        con_g = 24
        con_mat = 0
        SRC6Mod.counter = 0
        SRC6Mod.current = 0
        SRC6Mod.mode = 0
        SRC6Mod.t_count = 0
        SRC6Mod.datsize = DATA_BYTE
        SRC6Mod.cur_name = ""
        SRC6Mod.cur_path = ""
        SRC6Mod.pr_xw = 82
        SRC6Mod.pr_yw = 14
        SRC6Mod.MainFormWidth = 536
        SRC6Mod.MainFormHeight = 472
        SRC6Mod.PicScale = 1
        SRC6Mod.get_file_name()
    End Sub

    ''' <summary>
    ''' Validates the input and fills resf, returning 1, or shows one error and returns 0 with resf
    ''' all zero. In dati, index 0 is the main bar size, 1 to 4 the bar counts at left top, left
    ''' bottom, right top and right bottom, 5 and 6 slab bars, 9 to 11 vertical bars (flag, count,
    ''' size), 12 to 14 diagonal bars, 15 and 16 the wire mesh flag and type, and 17 selects Q from
    ''' end yielding (1) or entered directly (0).
    ''' </summary>
    Public Function beam_150(ByVal datf() As Single, ByVal dati() As Integer, ByRef resf() As Double, ByVal kei_mat() As Integer) As Integer
        Dim bar_a As Single
        Dim ret As Integer = 0
        Dim d_eff, sig_y As Single
        Dim i As Integer

        ' resf(12), resf(15) and resf(18) are summed into resf(20) even when their reinforcement
        ' is switched off, so they must start at zero.
        For i = 0 To Rn
            resf(i) = 0
        Next i

        ' Checks run in order and only the first failure is reported; these guards keep the later
        ' divisions by B, D and span length from seeing zero.
        If datf(0) < 0.001F Then
            SRC6Mod.err_300("B")
        ElseIf datf(1) < 0.001F Then
            SRC6Mod.err_300("D")
        ElseIf datf(2) < 0.001F Then
            SRC6Mod.err_300("孔径")
        ElseIf datf(3) < 0.001F Then
            SRC6Mod.err_300("梁の有効長さ")
        ElseIf dati(17) = 1 And datf(6) < 0.999 Then
            SRC6Mod.err_300("Myの割増し率")
        ElseIf dati(17) = 0 And datf(11) < 0.001F Then
            SRC6Mod.err_300("短期の設計せん断力")
        ElseIf datf(10) < 0.001F Then
            SRC6Mod.err_300("コンクリート強度")
        ElseIf dati(1) = 0 Or dati(2) = 0 Or dati(3) = 0 Or dati(4) = 0 Then
            SRC6Mod.err_300("梁主筋の本数")
        ElseIf datf(2) > datf(1) / 3.0 Then
            SRC6Mod.err_200("孔の直径が梁せいの1/3を超えています", 0)
        ElseIf 2.0 * datf(5) > datf(1) Then
            SRC6Mod.err_200("梁の有効せいが確保できません", 0)
        ElseIf dati(9) = 1 And dati(10) = 0 Then
            SRC6Mod.err_200("縦補強筋の本数を指定してください", 0)
        ElseIf dati(12) = 1 And dati(13) = 0 Then
            SRC6Mod.err_200("斜め補強筋の本数を指定してください", 0)
        Else
            ' Wire mesh needs a spacing and a yield strength; an explicit area is needed only for
            ' type 2, because types 0 and 1 use the fixed areas 28 and 32.
            If dati(15) = 1 Then
                If dati(16) = 2 And datf(7) < 0.001F Then
                    SRC6Mod.err_200("ワイヤメッシュ筋の断面積を指定してください", 0)
                    Return ret
                End If
                If datf(8) < 0.001F Then
                    SRC6Mod.err_200("ワイヤメッシュ筋の間隔を指定してください", 0)
                    Return ret
                End If
                If datf(9) < 0.001F Then
                    SRC6Mod.err_200("ワイヤメッシュ筋の降伏強度を指定してください", 0)
                    Return ret
                End If
            End If

            For i = 0 To Rn
                resf(i) = 0
            Next i

            SRC6Mod.set_bar_ft1(bar_ft, 0)
            ' Main bars use the grade kei_mat gives for size dati(0); sig_y and bar_a are reused
            ' for the slab bars below.
            sig_y = 0.1 * bar_ft(kei_mat(dati(0)), 1)
            bar_a = 100.0 * bar_at(dati(0))
            d_eff = datf(1) - datf(5)

            Dim kp, ku, q_y As Single
            Dim alpha As Single = 1
            If dati(17) = 1 Then
                alpha = datf(6)
            End If

            ' Each end moment is 0.9 * alpha * count * bar_a * sig_y * d_eff * 1e-6, e.g. 2 bars
            ' of index 4 (bar_a 387), sig_y 345, d_eff 540 and alpha 1 give about 129.8; beam_181
            ' labels the sum kN·m.
            For i = 0 To 3
                resf(i) = dati(1 + i) * bar_a
                resf(i) = 0.9 * alpha * resf(i) * sig_y * d_eff
                resf(i) = 0.000001 * resf(i)
            Next i

            ' The slab bar moment resf(4) uses the same expression with dati(5) bars of size
            ' dati(6); it is added into Q in resf(6) but kept out of resf(5) and so out of M/Qd.
            If dati(17) = 1 Then
                sig_y = 0.1 * bar_ft(kei_mat(dati(6)), 1)
                bar_a = 100.0 * bar_at(dati(6))
                resf(4) = dati(5) * bar_a
                resf(4) = 0.9 * alpha * resf(4) * sig_y * d_eff
                resf(4) = 0.000001 * resf(4)
            End If

            Dim w As Single
            ' The two diagonal pairings, left top with right bottom and left bottom with right
            ' top, are compared; the larger sum becomes ΣMy in resf(5), that pairing's top-bar
            ' count sets pt, and its larger single moment goes into w for M/Qd.
            If resf(0) + resf(3) > resf(1) + resf(2) Then
                resf(5) = resf(0) + resf(3)
                resf(7) = dati(1) * bar_at(dati(0))
                If resf(0) > resf(3) Then
                    w = resf(0)
                Else
                    w = resf(3)
                End If
            Else
                resf(5) = resf(1) + resf(2)
                resf(7) = dati(3) * bar_at(dati(0))
                If resf(2) > resf(1) Then
                    w = resf(2)
                Else
                    w = resf(1)
                End If
            End If

            ' pt as a ratio, not a percentage: 2 bars of bar_at 2.87 give 574 over B 300 times
            ' d_eff 540, about 0.0035.
            resf(7) = 100 * resf(7) / (datf(0) * d_eff)
            ' Shear with both ends yielding plus the long-term shear datf(4); M/Qd is w * 1000 /
            ' (q_y * d_eff), clamped to 1..3, e.g. moment 130, q_y 200 and d_eff 540 give about
            ' 1.2.
            q_y = resf(5) / datf(3) + datf(4)
            w = 1000.0 * w / (q_y * d_eff)
            If w < 1 Then
                w = 1
            ElseIf w > 3 Then
                w = 3
            End If
            resf(8) = w

            ' Design shear Q is (ΣMy + slab moment) / span + long-term shear in end-yield mode,
            ' otherwise the entered datf(11).
            If dati(17) = 1 Then
                resf(6) = (resf(5) + resf(4)) / datf(3) + datf(4)
            Else
                resf(6) = datf(11)
            End If

            ' Effective range c around the hole, the divisor in all three web reinforcement
            ' ratios.
            resf(9) = 0.5 * datf(1) - datf(5)

            ' ps = 200 * count * bar_at / (c * B); the yield strength is kept in resf(24) for
            ' printing and ps * σy in resf(12).
            If dati(9) = 1 Then
                resf(10) = 200.0 * dati(10) * bar_at(dati(11))
                resf(11) = resf(10) / (resf(9) * datf(0))
                resf(24) = 0.1 * bar_ft(kei_mat(dati(11)), 1)
                resf(12) = resf(11) * resf(24)
            End If

            ' Diagonal bars follow the same pattern with the area scaled by 1.4142, yield in
            ' resf(25) and ps * σy in resf(15).
            If dati(12) = 1 Then
                resf(13) = 200.0 * dati(13) * bar_at(dati(14))
                resf(14) = resf(13) * 1.4142 / (resf(9) * datf(0))
                resf(25) = 0.1 * bar_ft(kei_mat(dati(14)), 1)
                resf(15) = resf(14) * resf(25)
            End If

            ' Mesh area is 28 for type 0, 32 for type 1, otherwise datf(7); ps = 2 * area /
            ' (spacing * B) and the yield is datf(9).
            If dati(15) = 1 Then
                If dati(16) = 0 Then
                    resf(16) = 28
                ElseIf dati(16) = 1 Then
                    resf(16) = 32
                Else
                    resf(16) = datf(7)
                End If
                resf(17) = 2 * resf(16) / (datf(8) * datf(0))
                resf(18) = resf(17) * datf(9)
            End If

            resf(20) = resf(12) + resf(15) + resf(18)

            ' Qsuo = {0.092 ku kp (Fc + 18)(1 - 1.61 H/D) / (M/Qd + 0.12) + 0.85 √(Σ ps σy)} B j
            ' with j = 7/8 d_eff, ku 0.72 and kp = 2.36 pt^0.23, then scaled by 0.001 into
            ' resf(21).
            ku = 0.72
            kp = 2.36 * resf(7) ^ 0.23
            w = 0.092 * ku * kp * (datf(10) + 18) * (1 - 1.61 * datf(2) / datf(1))
            w = w / (resf(8) + 0.12)
            w = w + 0.85 * Math.Sqrt(resf(20))
            w = w * datf(0) * d_eff * 7.0 / 8.0
            resf(21) = 0.001 * w

            ' The ratio Qsuo / Q stays zero when Q is not positive.
            If resf(6) > 0.001F Then
                resf(22) = resf(21) / resf(6)
            End If

            ret = 1
        End If

        Return ret
    End Function

    ''' <summary>
    ''' With flag 0 the arrays are recomputed by beam_150 and nothing is written when it fails; any
    ''' other flag writes them as given. resf is passed ByVal but, being an array, still receives
    ''' beam_150's results in the caller's array. Returns 1 when a record is written.
    ''' </summary>
    Public Function beam_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal kei_mat() As Integer, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim ret As Integer

        If flag = 0 AndAlso beam_150(datf, dati, resf, kei_mat) = 0 Then
            ret = 0
        Else
            ' title_fil positions record n at (n - 1) * datsize + 1; the fields then follow in the
            ' order beam_ref reads them, so both routines must change together.
            FileOpen(1, SRC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Write)
            SRC6Mod.title_fil(title, 0, (n - 1) * SRC6Mod.datsize + 1)

            Dim i As Integer
            For i = 0 To Dn
                FilePut(1, datf(i))
            Next i

            Dim s As Short
            For i = 0 To Sn
                ' CShort throws OverflowException outside -32768..32767, so dati and kei_mat
                ' entries must fit in a Short.
                s = CShort(dati(i))
                FilePut(1, s)
            Next i

            For i = 0 To Rn
                FilePut(1, resf(i))
            Next i

            For i = 0 To MAX_DATF
                s = CShort(kei_mat(i))
                FilePut(1, s)
            Next i

            FileClose(1)
            ret = 1
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Reads record n back in the order beam_170 wrote it, widening the Shorts into dati and
    ''' kei_mat; it returns 1 unless an exception escapes.
    ''' </summary>
    Public Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Double, ByVal kei_mat() As Integer, ByRef title As String, ByVal n As Integer) As Integer
        FileOpen(1, SRC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read)
        SRC6Mod.title_fil(title, 1, (n - 1) * SRC6Mod.datsize + 1)

        Dim ret As Integer
        Dim i As Integer

        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i

        Dim s As Short
        For i = 0 To Sn
            FileGet(1, s)
            dati(i) = s
        Next i

        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i

        For i = 0 To MAX_DATF
            FileGet(1, s)
            kei_mat(i) = s
        Next i

        FileClose(1)
        ret = 1
        Return ret
    End Function

    ''' <summary>
    ''' Defaults for a new beam: datf(5) 60, amplification 1, mesh yield 295, main bar index 4
    ''' ("D22") with 2 bars at each corner, one vertical and one diagonal bar of index 1 ("D13")
    ''' with their flags still off, and Q from end yielding.
    ''' </summary>
    Public Sub beam_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Double, ByRef title As String)
        Dim i As Integer

        For i = 0 To Dn
            datf(i) = 0
        Next i
        datf(5) = 60
        datf(6) = 1
        datf(9) = 295

        For i = 0 To Sn
            dati(i) = 0
        Next i
        dati(0) = 4
        dati(1) = 2
        dati(2) = 2
        dati(3) = 2
        dati(4) = 2
        dati(10) = 1
        dati(11) = 1
        dati(13) = 1
        dati(14) = 1
        dati(17) = 1

        For i = 0 To Rn
            resf(i) = 0
        Next i

        title = ""
    End Sub

    ''' <summary>
    ''' Formats results into m_dsp; max_dsp must not exceed MAX_RESF or the last index of dsp_flag.
    ''' When Q and Qsuo are both near zero, as after beam_init or a failed beam_150, every slot
    ''' stays empty.
    ''' </summary>
    Public Sub beam_dsp(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim i As Integer

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i

        If resf(6) < 0.001 And resf(21) < 0.001 Then
            Exit Sub
        End If

        m_dsp(0) = Format(resf(6), "########0")
        If dati(17) = 1 Then
            m_dsp(1) = Format(resf(5) + resf(4), "########0")
        End If
        m_dsp(2) = Format(resf(21), "########0")
        m_dsp(3) = Format(resf(7), "0.0000")

        ' dati(9), dati(12), dati(15) and resf(11), resf(14), resf(17) lie three apart, so one
        ' loop covers the vertical, diagonal and mesh ratios.
        For i = 0 To 2
            If dati(9 + 3 * i) = 1 Then
                m_dsp(4 + i) = Format(resf(11 + 3 * i), "0.0000")
            Else
                m_dsp(4 + i) = "0"
            End If
        Next i

        m_dsp(7) = Format(resf(9), "########0")
        m_dsp(8) = Format(resf(8), "0.00")
        m_dsp(9) = Format(resf(22), "0.00")

        ' dsp_flag(9) marks a ratio Qsuo / Q below 1, only when a design shear exists.
        If resf(6) > 0.001 And resf(22) < 1 Then
            dsp_flag(9) = 1
        End If
    End Sub

    ''' <summary>
    ''' Prints one page from record pr_data_count and returns the next record number, or 0 when
    ''' done. Records fill pr_yn rows per column in at most two columns: with pr_yn 3 and pr_xn 2,
    ''' records 1 to 3 go in column 0, 4 to 6 in column 1, and the call returns 7.
    ''' </summary>
    Public Function beam_180(ByVal g As Graphics) As Integer
        Dim start_no, last_no As Integer
        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer
        Dim onflag, n As Integer
        Dim kei_mat(10) As Integer
        Dim page As Integer
        Dim resf(Rn) As Double

        page = SRC6Mod.pr_page_count
        start_no = SRC6Mod.pr_data_count

        SRC6Mod.cur_x = SRC6Mod.origin_x
        SRC6Mod.cur_y = SRC6Mod.origin_y
        SRC6Mod.pr_page(g, page)
        If page = 1 Then
            SRC6Mod.pr_caption_print(g)
        End If

        Dim title As String = Nothing
        Dim col As Integer = 0
        Dim row As Integer = 0

        ' With pr_some_data 1 only records whose onoff flag is 1 print, and last_no is the highest
        ' of them, so the page break test n < last_no never fires after the final printed record.
        If SRC6Mod.pr_some_data = 0 Then
            last_no = SRC6Mod.counter
        Else
            last_no = 0
            For n = 1 To SRC6Mod.counter
                If SRC6Mod.onoff(n) = 1 Then
                    last_no = n
                End If
            Next n
        End If

        For n = start_no To last_no
            onflag = 1
            If SRC6Mod.pr_some_data = 1 Then
                onflag = SRC6Mod.onoff(n)
            End If
            If onflag <> 0 Then
                If beam_ref(datf, dati, resf, kei_mat, title, n) > 0 Then
                    beam_181(g, datf, dati, resf, kei_mat, title)
                    row = row + 1
                    If n < last_no And row = SRC6Mod.pr_yn Then
                        row = 0
                        If SRC6Mod.pr_xn = 1 Or col = 1 Then
                            Return n + 1
                        End If
                        col = 1
                    End If
                    ' Passes the position for the next record on to SRC6Mod.
                    SRC6Mod.pr_set_info(col, row)
                Else
                    Return 0
                End If
            End If
        Next n

        Return 0
    End Function

    Private Sub beam_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal kei_mat() As Integer, ByVal title As String)
        Dim s As String
        Dim fnt As New Font(SRC6Mod.pr_font_name, CSng(SRC6Mod.pr_font_size1))

        SRC6Mod.pr_scale_x = 1
        SRC6Mod.pr_scale_y = 1
        SRC6Mod.pr_title_print(g, title, 0)
        SRC6Mod.pr_box(g, 0, SRC6Mod.line_h, SRC6Mod.pr_xw * SRC6Mod.chrx, (SRC6Mod.pr_yw - 1) * SRC6Mod.line_h, 1)

        s = "梁の断面 B = " & Format(datf(0), "#####0")
        s = s & ", D = " & Format(datf(1), "#####0")
        s = s & ", d = " & Format(datf(1) - datf(5), "#####0")
        s = s & ", コンクリート強度 Fc" & Format(datf(10), "#####0")
        SRC6Mod.pr_print1(g, fnt, 1, 2, s)

        s = "梁の配筋 主筋径 " & bar_d_c(dati(0))
        If dati(17) = 1 Then
            s = s & "(" & bar_m_c(kei_mat(dati(0))) & ")"
        End If
        s = s & ", 本数 " & CStr(dati(1)) & "(左端上) "
        s = s & CStr(dati(2)) & "(左端下) "
        s = s & CStr(dati(3)) & "(右端上) "
        s = s & CStr(dati(4)) & "(右端下)"
        SRC6Mod.pr_print1(g, fnt, 2, 2, s)

        s = "孔の直径 " & Format(datf(2), "#####0")
        s = s & ", 孔周囲の補強筋の有効範囲 c = " & Format(resf(9), "#####0")
        SRC6Mod.pr_print1(g, fnt, 3, 2, s)

        s = "縦方向の補強筋 "
        If dati(9) = 1 Then
            s = s & CStr(dati(10)) & "-" & bar_d_c(dati(11))
            s = s & " ( ps = " & Format(resf(11), "0.0000")
            s = s & ", σy = " & Format(resf(24), "####0") & "N/mm2 )"
        Else
            s &= "なし"
        End If
        SRC6Mod.pr_print1(g, fnt, 4, 2, s)

        s = "斜め45度方向の補強筋 "
        If dati(12) = 1 Then
            s = s & CStr(dati(13)) & "-" & bar_d_c(dati(14))
            s = s & " ( ps = " & Format(resf(14), "0.0000")
            s = s & ", σy = " & Format(resf(25), "####0") & "N/mm2 )"
        Else
            s &= "なし"
        End If
        SRC6Mod.pr_print1(g, fnt, 5, 2, s)

        s = "ワイヤメッシュ筋 "
        If dati(15) = 1 Then
            If dati(16) <> 2 Then
                If dati(16) = 0 Then
                    s &= "6φ"
                Else
                    s &= "D6"
                End If
                s = s & "@" & Format(datf(8), "####0")
            Else
                s = s & "断面積 " & Format(datf(7), "####0") & "mm2"
                s = s & ", 間隔 @" & Format(datf(8), "####0")
            End If
            s = s & " ( ps = " & Format(resf(17), "0.0000")
            s = s & ", σy = " & Format(datf(9), "####0") & "N/mm2 )"
        Else
            s &= "なし"
        End If
        SRC6Mod.pr_print1(g, fnt, 6, 2, s)

        s = "梁の有効長さ " & Format(datf(3), "##0.00") & "m"
        s = s & ", 梁の長期せん断力 " & Format(datf(4), "#####0") & "kN"
        SRC6Mod.pr_print1(g, fnt, 7, 2, s)

        If dati(17) = 1 Then
            s = "梁のMyに考慮するスラブ筋 "
            If dati(5) > 0 Then
                s = s & CStr(dati(5)) & "-" & bar_d_c(dati(6))
                s = s & "(" & bar_m_c(kei_mat(dati(6))) & ")"
            Else
                s &= "なし"
            End If
            s = s & ", 梁のMyの割増率 " & Format(datf(6), "#0.00")
            SRC6Mod.pr_print1(g, fnt, 8, 2, s)
        End If

        If dati(17) = 1 Then
            s = "両端降伏時の設計せん断力 Q = " & Format(resf(6), "######0") & "kN"
            s = s & " ( ΣMy = " & Format(resf(4) + resf(5), "######0") & "kN･m )"
        Else
            s = "直接入力による設計せん断力 Q = " & Format(resf(6), "######0") & "kN"
        End If
        SRC6Mod.pr_print1(g, fnt, 10, 2, s)

        s = "終局せん断強度 Qsuo = " & Format(resf(21), "######0") & "kN"
        s = s & " ( pt = " & Format(resf(7), "0.0000")
        s = s & ", M/Qd = " & Format(resf(8), "0.00") & " )"
        SRC6Mod.pr_print1(g, fnt, 11, 2, s)

        s = "→ 安全率 Qsuo / Q = " & Format(resf(22), "#0.00")
        SRC6Mod.pr_print1(g, fnt, 12, 2, s)
        fnt.Dispose()
    End Sub

    ''' <summary>
    ''' Increments k in place and returns the new value.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        Return k
    End Function

    ''' <summary>
    ''' Writes each record from 1 to counter as a Record element to the XML file on file number 2,
    ''' then optionally transforms it to HTML. The sample stylesheet name uses job_id as two digits,
    ''' e.g. job_id 5 gives Sample_P05.Xsl; if it is missing the XML stays written but no HTML is
    ''' made.
    ''' </summary>
    Public Sub beam_190()
        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer
        Dim n As Integer
        Dim kei_mat(10) As Integer
        Dim resf(Rn) As Double
        Dim xsl_name, htm_name, root_name As String
        Dim xml_name As String = XmlMod.XmlFileName

        root_name = XmlMod.XmlRootName

        FileOpen(2, xml_name, OpenMode.Output)
        XmlMod.PutDeclare()
        XmlMod.PutTagOpen(root_name, "", -1)

        Dim xsl_file As String
        Dim title As String = Nothing

        For n = 1 To SRC6Mod.counter
            ' beam_ref uses file number 1, so it does not clash with the XML output open on 2.
            If beam_ref(datf, dati, resf, kei_mat, title, n) > 0 Then
                XmlMod.PutTagOpen("Record", "", 0)
                beam_191(datf, dati, resf, title)
                XmlMod.PutTagClose("Record", 0)
            End If
        Next n

        XmlMod.PutTagClose(root_name, -1)
        FileClose(2)

        If XmlMod.bMakeHtm Then
            htm_name = XmlMod.HtmFileName
            If XmlMod.bSampleXsl Then
                xsl_name = "Sample_P" & Format(SRC6Mod.job_id, "00") & ".Xsl"
                xsl_file = SRC6Mod.xsl_path & "\" & xsl_name
                If Not System.IO.File.Exists(xsl_file) Then
                    SRC6Mod.err_200("スタイルシート " & xsl_name & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                xsl_file = XmlMod.XslFileName
            End If
            XmlMod.ExportHtm(xml_name, xsl_file, htm_name)
        End If
    End Sub

    ''' <summary>
    ''' These element names are the keys beam_201 matches on import; ΣMy holds resf(5) without the
    ''' slab moment resf(4). Optional elements appear only when their flag or count is positive,
    ''' which is how beam_201 knows to switch them on.
    ''' </summary>
    Public Sub beam_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal title As String)
        XmlMod.PutElement("Name", "", title, 1, 0)
        XmlMod.PutElement("B", "", Format(datf(0), "####0"), 1, 0)
        XmlMod.PutElement("D", "", Format(datf(1), "####0"), 1, 0)
        XmlMod.PutElement("H", "", Format(datf(2), "####0"), 1, 0)
        XmlMod.PutElement("L", "", Format(datf(3), "#####0.00"), 1, 0)
        XmlMod.PutElement("QL", "", Format(datf(4), "####0"), 1, 0)
        XmlMod.PutElement("dt", "", Format(datf(5), "####0"), 1, 0)
        XmlMod.PutElement("α", "", Format(datf(6), "#####0.00"), 1, 0)
        XmlMod.PutElement("コンクリート材料", "", "Fc" & Format(datf(10), "###0"), 1, 0)

        Dim s As String

        s = CStr(dati(1)) & "/" & CStr(dati(2)) & "-" & bar_d_c(dati(0))
        XmlMod.PutElement("左端配筋", "", s, 1, 0)

        s = CStr(dati(3)) & "/" & CStr(dati(4)) & "-" & bar_d_c(dati(0))
        XmlMod.PutElement("右端配筋", "", s, 1, 0)

        If dati(5) > 0 Then
            s = CStr(dati(5)) & "-" & bar_d_c(dati(6))
            XmlMod.PutElement("スラブ筋", "", s, 1, 0)
        End If

        If dati(9) > 0 Then
            s = CStr(dati(10)) & "-" & bar_d_c(dati(11))
            XmlMod.PutElement("縦補強筋", "", s, 1, 0)
        End If

        If dati(12) > 0 Then
            s = CStr(dati(13)) & "-" & bar_d_c(dati(14))
            XmlMod.PutElement("斜め補強筋", "", s, 1, 0)
        End If

        ' Mesh types 0 and 1 are written as their areas 28 and 32, which beam_201 maps back to the
        ' types.
        If dati(15) > 0 Then
            If dati(16) = 0 Then
                s = "28"
            ElseIf dati(16) = 1 Then
                s = "32"
            Else
                s = Format(datf(7), "####0")
            End If
            s = s & "-" & Format(datf(8), "####0")
            XmlMod.PutElement("ワイヤメッシュ筋", "", s, 1, 0)
            XmlMod.PutElement("ワイヤメッシュ筋-σy", "", Format(datf(9), "####0"), 1, 0)
        End If

        ' Qd, the directly entered design shear, is written only when Q is not from end yielding.
        If dati(17) = 0 Then
            XmlMod.PutElement("Qd", "", Format(datf(11), "######0"), 1, 0)
        End If

        XmlMod.PutElement("Q", "", Format(resf(6), "######0"), 1, 0)
        XmlMod.PutElement("ΣMy", "", Format(resf(5), "######0"), 1, 0)
        XmlMod.PutElement("Qsuo", "", Format(resf(21), "######0"), 1, 0)
        XmlMod.PutElement("安全率", "", Format(resf(22), "#0.00"), 1, 0)
    End Sub

    ''' <summary>
    ''' Imports XML records into a new work file and returns how many were read. The old work file
    ''' is moved to FilTmp first; if nothing is imported or reading throws, the count becomes 0, an
    ''' error is shown and the backup is copied back, and FilTmp is then deleted. Records are
    ''' written with flag 1, so beam_150 does not run and resf keeps beam_init's zeros.
    ''' </summary>
    Public Function beam_200() As Integer
        Dim cnt As Integer = 0
        Dim reader As New System.Xml.XmlTextReader(XmlMod.XmlFileName)
        ' With no resolver, external references in the document are not fetched.
        reader.XmlResolver = Nothing
        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer
        Dim resf(Rn) As Double
        Dim kei_mat(10) As Integer

        ' Every imported record gets the current grade selection from get_kei_mat, not values from
        ' the XML.
        SRC6Mod.get_kei_mat(kei_mat)

        If System.IO.File.Exists(SRC6Mod.FilWrk) Then
            FileCopy(SRC6Mod.FilWrk, SRC6Mod.FilTmp)
            System.IO.File.Delete(SRC6Mod.FilWrk)
        End If

        Dim title As String = Nothing

        Try
            Do While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element AndAlso reader.Name = "Record" Then
                    ' Each record starts from the beam_init defaults, so elements missing from the
                    ' XML keep those values. A file without ワイヤメッシュ筋-σy or Qd gives the mesh
                    ' yield strength 295 and Q from end yielding (dati(17) = 1).
                    beam_init(datf, dati, resf, title)
                    If beam_201(datf, dati, resf, title, reader) > 0 Then
                        cnt = cnt + 1
                        ' cnt doubles as the record number, so imported records fill slots 1 to
                        ' cnt in document order.
                        beam_170(datf, dati, resf, kei_mat, title, cnt, 1)
                    End If
                End If
            Loop
        Catch ex As Exception
            cnt = 0
        End Try

        reader.Close()

        If cnt = 0 Then
            SRC6Mod.err_100(80, 0)
            If System.IO.File.Exists(SRC6Mod.FilTmp) Then
                FileCopy(SRC6Mod.FilTmp, SRC6Mod.FilWrk)
            End If
        End If

        If System.IO.File.Exists(SRC6Mod.FilTmp) Then
            System.IO.File.Delete(SRC6Mod.FilTmp)
        End If

        Return cnt
    End Function

    ''' <summary>
    ''' Reads one Record's children, assigning each text node by the most recent element name, and
    ''' returns 1 at the closing Record tag or 0 if the document ends first. Parse errors show
    ''' message 81 and are rethrown to beam_200; idx receives outputs that are not kept.
    ''' </summary>
    Private Function beam_201(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Double, ByRef title As String, ByRef reader As System.Xml.XmlTextReader) As Integer
        Dim str1 As String = Nothing
        Dim str2 As String = Nothing
        Dim idx As Integer
        Dim elem As String = Nothing

        Try
            Do While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    elem = reader.Name
                ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
                    Dim txt As String = reader.Value
                    Select Case elem
                        Case "Name"
                            title = txt
                        Case "B"
                            datf(0) = SRC6Mod.str_to_float(txt)
                        Case "D"
                            datf(1) = SRC6Mod.str_to_float(txt)
                        Case "H"
                            datf(2) = SRC6Mod.str_to_float(txt)
                        Case "L"
                            datf(3) = SRC6Mod.str_to_float(txt)
                        Case "QL"
                            datf(4) = SRC6Mod.str_to_float(txt)
                        Case "dt"
                            datf(5) = SRC6Mod.str_to_float(txt)
                        Case "α"
                            datf(6) = SRC6Mod.str_to_float(txt)
                        Case "コンクリート材料"
                            SRC6Mod.get_concrete_data(txt, idx, datf(10))
                        Case "左端配筋"
                            ' These strings have the count/count-size form beam_191 writes, such
                            ' as "2/2-D22", with the size matched against bar_d_c.
                            SRC6Mod.get_bar_data1(txt, bar_d_c, MAX_DATF, dati(1), dati(2), dati(0))
                        Case "右端配筋"
                            SRC6Mod.get_bar_data1(txt, bar_d_c, MAX_DATF, dati(3), dati(4), dati(0))
                        Case "スラブ筋"
                            SRC6Mod.get_bar_data1(txt, bar_d_c, MAX_DATF, dati(5), idx, dati(6))
                        ' The presence of the element turns its flag on, mirroring beam_191, which
                        ' writes it only when the flag is set.
                        Case "縦補強筋"
                            SRC6Mod.get_bar_data1(txt, bar_d_c, MAX_DATF, dati(10), idx, dati(11))
                            dati(9) = 1
                        Case "斜め補強筋"
                            SRC6Mod.get_bar_data1(txt, bar_d_c, MAX_DATF, dati(13), idx, dati(14))
                            dati(12) = 1
                        Case "ワイヤメッシュ筋"
                            ' "28-150" splits into area 28 and spacing 150; when get_sub_string
                            ' leaves idx at -1 the element changes nothing.
                            SRC6Mod.get_sub_string(txt, "-", str1, str2, idx)
                            If idx <> -1 Then
                                If str1 = "28" Then
                                    dati(16) = 0
                                ElseIf str1 = "32" Then
                                    dati(16) = 1
                                Else
                                    dati(16) = 2
                                    datf(7) = SRC6Mod.str_to_float(str1)
                                End If
                                datf(8) = SRC6Mod.str_to_float(str2)
                                dati(15) = 1
                            End If
                        Case "ワイヤメッシュ筋-σy"
                            datf(9) = SRC6Mod.str_to_float(txt)
                        Case "Qd"
                            ' beam_191 writes Qd only for a directly entered design shear.
                            datf(11) = SRC6Mod.str_to_float(txt)
                            dati(17) = 0
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.EndElement AndAlso reader.Name = "Record" Then
                    Return 1
                End If
            Loop
        Catch ex As Exception
            SRC6Mod.err_100(81, 0)
            Throw
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Renders all pages into the PDF object, then saves it and offers to open it. beam_180 is
    ''' called with no Graphics while SRC6Mod._pdf is 1, pr_data_count carries the next record from
    ''' page to page, and a new page is added after each full page.
    ''' </summary>
    Public Sub beam_pdf()
        SRC6Mod.pr_page_count = 1
        SRC6Mod.pr_data_count = 1
        SRC6Mod.pdf_init()

        ' A zero row or column setting leaves nothing to print, so no file is saved.
        If SRC6Mod.pr_xn = 0 Or SRC6Mod.pr_yn = 0 Then
            SRC6Mod.pr_page_count = 0
            SRC6Mod.pr_data_count = 0
            Exit Sub
        End If

        SRC6Mod._pdf = 1
        Do
            SRC6Mod.pr_data_count = beam_180(Nothing)
            If SRC6Mod.pr_data_count = 0 Then
                SRC6Mod.pr_page_count = 0
                Exit Do
            End If
            SRC6Mod.pr_page_count = SRC6Mod.pr_page_count + 1
            SRC6Mod._c1pdf.NewPage()
        Loop
        SRC6Mod._pdf = 0

        SRC6Mod._c1pdf.Save(SRC6Mod.PdfFileName)

        If SRC6Mod.inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                Process.Start(SRC6Mod.PdfFileName)
            Catch ex As Exception
                SRC6Mod.err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each load_ routine stores the active form's position in cur_left and cur_top before showing
    ''' its dialog modally, and the functions return 1 only on OK.
    ''' </summary>
    Public Sub load_prn_style()
        Dim frm As frmPrnStyle
        Dim act As Form = Form.ActiveForm

        frm = New frmPrnStyle()
        SRC6Mod.cur_left = act.Left
        SRC6Mod.cur_top = act.Top
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Public Function load_print_data() As Integer
        Dim frm As frmPrnData
        Dim act As Form = Form.ActiveForm

        frm = New frmPrnData()
        SRC6Mod.cur_left = act.Left
        SRC6Mod.cur_top = act.Top

        Dim ret As Integer = 0
        If frm.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If
        frm.Dispose()
        Return ret
    End Function

    Public Function load_title() As Integer
        Dim frm As frmTitle
        Dim act As Form = Form.ActiveForm

        frm = New frmTitle()
        SRC6Mod.cur_left = act.Left
        SRC6Mod.cur_top = act.Top

        Dim ret As Integer = 0
        If frm.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If
        frm.Dispose()
        Return ret
    End Function

    Public Function load_delete() As Integer
        Dim frm As frmDelete
        Dim act As Form = Form.ActiveForm

        frm = New frmDelete()
        SRC6Mod.cur_left = act.Left
        SRC6Mod.cur_top = act.Top

        Dim ret As Integer = 0
        If frm.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If
        frm.Dispose()
        Return ret
    End Function

    Public Function load_sort() As Integer
        Dim frm As frmSort
        Dim act As Form = Form.ActiveForm

        frm = New frmSort()
        SRC6Mod.cur_left = act.Left
        SRC6Mod.cur_top = act.Top

        Dim ret As Integer = 0
        If frm.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If
        frm.Dispose()
        Return ret
    End Function

    Public Function load_exp_xml() As Integer
        Dim frm As frmExpXml
        Dim act As Form = Form.ActiveForm

        frm = New frmExpXml()
        SRC6Mod.cur_left = act.Left
        SRC6Mod.cur_top = act.Top

        Dim ret As Integer = 0
        If frm.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If
        frm.Dispose()
        Return ret
    End Function

    ''' <summary>
    ''' kei_mat is copied into svi1 for frmMat1 to edit and copied back only on OK, so Cancel leaves
    ''' the caller's selection unchanged.
    ''' </summary>
    Public Sub load_mat1(ByRef kei_mat() As Integer)
        Dim frm As frmMat1
        Dim act As Form
        Dim i As Integer

        For i = 0 To MAX_DATF
            svi1(i) = kei_mat(i)
        Next i

        act = Form.ActiveForm
        frm = New frmMat1()
        SRC6Mod.cur_left = act.Left
        SRC6Mod.cur_top = act.Top

        If frm.ShowDialog() = DialogResult.OK Then
            For i = 0 To MAX_DATF
                kei_mat(i) = svi1(i)
            Next i
        End If
        frm.Dispose()
    End Sub

End Module
