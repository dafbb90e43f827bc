' Checks lateral bracing of a steel beam span: hogo_150 validates one record's arrays, derives
' section values for an end member and a center member, and then takes one of two paths. Uniform
' placement computes a required brace count from slenderness. Otherwise hogo_151 splits the span
' into braced intervals and hogo_152 checks each one. Records sit in fixed-size slots of the
' binary work file FilWrk: hogo_170 writes a slot and hogo_ref reads it back. Printing (hogo_180
' to hogo_183), PDF output, XML export (hogo_190/191) and import (hogo_200/201) all go through
' that pair. The arrays datf1, datf2, dati, keisu, resf and resi travel together through every
' call, and results land in fixed resf and resi slots that the output routines read back.
Imports C1.C1Pdf
Imports System.Drawing.Printing
Imports System.Xml

Public Module Hogo
    ''' <summary>
    ''' Tolerance used throughout for zero lengths and moments, and as the margin in the
    ''' allowable-length comparison.
    ''' </summary>
    Private Const EPS As Single = 1.0E-03
    Private Const EPP As Single = 1.0E-04
    ''' <summary>
    ''' Top index of datf1 (16 Singles per record); also the member code given to prn_stl for type-4
    ''' members, which DATA_TO_SNUM maps back to type 4 on import.
    ''' </summary>
    Public Const Dn As Integer = 15
    ''' <summary>
    ''' dati slot of the center steel grade and dati's top index; this slot is not stored on its own
    ''' but folded into dati(2) by hogo_170.
    ''' </summary>
    Public Const Sn As Integer = 14
    ''' <summary>
    ''' Top index of resf: slots 0-7 hold section and moment results, then four blocks of twelve
    ''' per-interval values start at 8, 20, 32 and 44.
    ''' </summary>
    Public Const Rn As Integer = 55
    ''' <summary>
    ''' Top index of resi and of the twelve interval slots; hogo_150 rejects dati(5) at or above it,
    ''' so at most ten user braces and eleven intervals.
    ''' </summary>
    Public Const Mn As Integer = 11
    ''' <summary>
    ''' Last dati index written to the file, and the decimal base used by hogo_ref to unpack the
    ''' folded grade and flag values.
    ''' </summary>
    Public Const SnOld As Integer = 10
    Public Const MAX_RESF As Integer = 3
    ''' <summary>
    ''' Verdict marks printed per interval by hogo_181: the first when resi is positive, the second
    ''' otherwise.
    ''' </summary>
    Public Const STR_OK As String = "○"
    Public Const STR_NO As String = "△"
    Public Const MAX_SHAPE As Integer = 4
    ''' <summary>
    ''' Maps member type index 0-4 to the code used by prn_stl and get_stl_memb; hogo_201 searches
    ''' it to turn an imported code back into a type index.
    ''' </summary>
    Private DATA_TO_SNUM() As Integer = {0, 1, 2, 3, Dn}

    Public stl_mat As Integer
    Public blt_n As Integer
    Public htb_mat As Integer
    Public blt_d As Integer
    Public blt_p As Integer
    Public blt_d_w As Integer
    Public blt_h As Single

    Public stl_f(5) As Single, stl_40(5) As Single
    Public stl_c(5) As String
    Public blt_r(4) As Single, blt_c(4) As String
    Public htb_c(2) As String
    ''' <summary>
    ''' svf1, svf2 and svi1 carry span, end moments, interval lengths and brace count from
    ''' load_hogo2 to frmHogo2.
    ''' </summary>
    Public svf1(3) As Single, svf2(11) As Single
    Public svi1(3) As Integer
    ''' <summary>
    ''' keisu_def holds the fallback coefficients set in ext_def; m_dsp holds the display strings
    ''' filled by hogo_dsp.
    ''' </summary>
    Public keisu_def(3) As Single, m_dsp(3) As String

    Public frmMain As frmHogo

    'ＳＩ変換用
    Private Const DATA_BYTE_OLD As Integer = 435            '旧いデータ１レコードのバイト数
    ''' <summary>
    ''' The values hogo_170 writes after the title come to 414 bytes: 92 Singles and 23 Shorts.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 465                '１レコードのバイト数
    ''' <summary>
    ''' 1-based byte position in sc_usr where get_keisu and put_keisu keep four Integer
    ''' coefficients.
    ''' </summary>
    Private Const KEISU_HEAD As Integer = 4004              '係数部の位置

    ''' <summary>
    ''' The user check runs before visual styles are enabled and before any form is created, so a
    ''' failed lookup ends the program without showing a window.
    ''' </summary>
    <STAThread()>
    Public Sub Main()
        'ログインユーザーの特定
        If Not get_user_info() Then
            Application.Exit()
            Return
        End If
        Application.EnableVisualStyles()
        Application.Run(New frmHogo)
    End Sub

    ''' <summary>
    ''' Resets record counters and current file names, fixes the record sizes for the new and old
    ''' layouts, sets print and window geometry and the default coefficients, then builds the grade
    ''' table and loads the lists and file names.
    ''' </summary>
    Public Sub ext_def()
        counter = 0
        current = 0
        mode = 0
        t_count = 0

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        cur_name = ""
        cur_path = ""

        pr_xw = 80
        pr_yw = 16
        PicScale = 0.65

        MainFormWidth = 728
        MainFormHeight = 544

        ' keisu(0) and keisu(1) multiply Mp in hogo_150 (end grade below 2, or 2 and up); keisu(2)
        ' and keisu(3) are the slenderness bases for uniform placement with the same grade split.
        keisu_def(0) = 1.2
        keisu_def(1) = 1.1
        keisu_def(2) = 170
        keisu_def(3) = 130

        stl_def()
        set_h_list()
        get_file_name()
    End Sub

    ''' <summary>
    ''' Computes one record in place and returns 1, or shows an error and returns 0, possibly after
    ''' the result arrays were cleared. dati(0)=0 means uniform placement: only the brace count
    ''' dati(10) and the base limit resi(0) come out. Any other value sets end moments resf(6) and
    ''' resf(7) and checks the span interval by interval, with lengths stored from resf(8).
    ''' </summary>
    Public Function hogo_150(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef keisu() As Single, ByRef resf() As Single, ByRef resi() As Integer) As Integer
        Dim i, j, k, cm As Integer
        Dim ai0(4), xx As Single
        Dim ai1(6), s1, s2 As Single
        Dim aib(6), ai1b(6) As Single
        Dim ha(11) As Single, f(1) As Single
        Dim keis As Single

        hogo_150 = 0
        ' Span must be at least EPS and the user brace count below Mn; a bad span is reported
        ' before a bad count.
        If datf1(0) < EPS Or dati(5) >= Mn Then
            If datf1(0) < EPS Then
                err_300("スパン長")
                Exit Function
            End If
            err_200("横補剛数の最大値は「10」です", 0)
            Exit Function
        End If
        If unit_si = 1 Then unit_conv = 1
        stl_def()
        ' f(0) ends up with the end grade strength stl_f(dati(2)) and f(1) with the center grade
        ' stl_f(dati(Sn)).
        f(0) = stl_f(dati(2))
        f(1) = stl_f(dati(1))
        f(1) = stl_f(dati(Sn))
        ' SI records scale both strengths by 10, the same factor hogo_152 applies to the modulus
        ' from set_young.
        If unit_si = 1 Then
            f(0) = 10 * f(0)
            f(1) = 10 * f(1)
        End If

        ' Every result slot is cleared first, so per-interval values from an earlier run cannot
        ' survive; the output routines stop at the first zero resi.
        For i = 0 To Rn
            resf(i) = 0
        Next

        For i = 0 To Mn
            resi(i) = 0
        Next

        ' dati(10) carries the computed brace count back to the caller; zero means none were
        ' needed.
        dati(10) = 0
        ' i=0 is the end member (type dati(3), shape dati(6), datf2 row 0); i=1 is the center
        ' member (dati(4), dati(7), row 1).
        For i = 0 To 1
            ' Type 3 takes four user dimensions, each of which must be positive, and goes through
            ' bh_ai with the fifth value zero. Types 0-2 look up catalog shape dati(6+i) through
            ' stl_shp, and type 4 passes five datf2 values to hp_ai. Every type other than 3 first
            ' needs a nonzero shape number.
            If dati(i + 3) = 3 Then
                For j = 0 To 3
                    ai0(j) = datf2(i, j)
                    If ai0(j) < EPS Then
                        err_300("部材サイズ")
                        Exit Function
                    End If
                Next
                ai0(4) = 0
                bh_ai(ai0, ai1)
            Else
                If dati(i + 6) = 0 Then
                    err_200("部材を指定して下さい", 0)
                    Exit Function
                End If
                If dati(i + 3) < 3 Then
                    stl_shp(dati(i + 6), ai0, ai1)
                Else
                    For j = 0 To 4
                        ai0(j) = datf2(i, j)
                    Next
                    hp_ai(ai0, ai1)
                End If
            End If

            ' Four derived values per section become the ai0/ai1 arrays of hogo_151/152: (0) and
            ' (1) feed the limit-length formula, (2) is iy, the square root of ai1(2)/ai1(6), also
            ' stored in resf(0)/resf(1), and (3) is the ratio divisor in the moment check.
            If i = 0 Then
                aib(0) = ai0(0) / 10
                aib(1) = ai0(1) * ai0(3) / 100
                aib(2) = Math.Sqrt(ai1(2) / ai1(6))
                aib(3) = ai1(5)
                sh_zp(ai0, s2)
                resf(0) = aib(2)
                ' Mp in resf(3) comes from the end section only: end strength times the sh_zp
                ' value, divided by 100.
                resf(3) = f(0) * s2 / 100
            Else
                ai1b(0) = ai0(0) / 10
                ai1b(1) = ai0(1) * ai0(3) / 100
                ai1b(2) = Math.Sqrt(ai1(2) / ai1(6))
                ai1b(3) = ai1(5)
                resf(1) = ai1b(2)
            End If
            ' resf(4) and resf(5) are My for the end and center sections: strength times ai1(3),
            ' divided by 100.
            resf(4 + i) = f(i) * ai1(3) / 100
        Next

        ' Uniform placement: λy = 100 × span / smaller iy. Example: span 6 and iy 3.0 give 200;
        ' with base 170 the count is Int(30/20)+1 = 2, and the printed check 200 < 170 + 20×2 then
        ' holds.
        If dati(0) = 0 Then
            If resf(0) < resf(1) Then
                s1 = resf(0)
            Else
                s1 = resf(1)
            End If
            resf(2) = 100 * datf1(0) / s1
            If dati(2) < 2 Then
                keis = keisu(2)
            Else
                keis = keisu(3)
            End If
            If resf(2) > keis Then
                ' Each brace raises the limit by 20, so the count is the smallest n with λy below
                ' base + 20n; at λy 190 and base 170 this gives 2, not 1.
                dati(10) = Int((resf(2) - keis) / 20) + 1
            End If
            ' The base is kept as an integer in resi(0) for printing; EPS nudges it before the
            ' Integer conversion rounds it.
            resi(0) = keis + EPS
        Else
            ' A side that is not a plastic hinge needs its end moment: the left moment datf1(2)
            ' when dati(1) is 2 or 3, the right moment datf1(3) when it is 1 or 3.
            If System.Math.Abs(datf1(2)) < EPS And (dati(1) = 2 Or dati(1) = 3) Then
                err_200("左端のモーメントを入力して下さい", 0)
                Exit Function
            End If
            If System.Math.Abs(datf1(3)) < EPS And (dati(1) = 1 Or dati(1) = 3) Then
                err_200("右端のモーメントを入力して下さい", 0)
                Exit Function
            End If
            If dati(2) < 2 Then
                keis = keisu(0)
            Else
                keis = keisu(1)
            End If

            For j = 0 To Mn
                ha(j) = 0
            Next
            ' A hinge end gets keis × Mp and any other end gets keis × |input moment|; dati(1)=0
            ' hinges both ends and 3 neither. Only magnitudes are kept, and hogo_151/152 read them
            ' as +resf(6) at the left falling linearly to −resf(7) at the right.
            Select Case dati(1)
                Case 0
                    resf(6) = keis * resf(3)
                    resf(7) = resf(6)
                Case 1
                    resf(6) = keis * resf(3)
                    resf(7) = keis * System.Math.Abs(datf1(3))
                Case 2
                    resf(7) = keis * resf(3)
                    resf(6) = keis * System.Math.Abs(datf1(2))
                Case 3
                    resf(6) = keis * System.Math.Abs(datf1(2))
                    resf(7) = keis * System.Math.Abs(datf1(3))
            End Select
            ' Grade class 0, 1 or 2 picks the constant pairs 250/65, 200/50 or 150/40 in hogo_151
            ' and hogo_152.
            If dati(2) < 2 Then
                cm = 0
            ElseIf dati(2) < 5 Then
                cm = 1
            Else
                cm = 2
            End If

            ' User braces: k gaps from datf1(4) on, each at least EPS, with a running sum that may
            ' not pass the span; the last interval ha(k) is the remainder. Example: span 6 with
            ' gaps 2 and 1.5 gives intervals 2, 1.5 and 2.5.
            If dati(5) > 0 Then
                k = dati(5)
                xx = 0
                For j = 0 To k - 1
                    ha(j) = datf1(4 + j)
                    xx = xx + ha(j)
                    If ha(j) < EPS Or xx > datf1(0) Then
                        If ha(j) < EPS Then
                            err_300("補剛間隔")
                            Exit Function
                        End If
                        err_200("補剛位置が梁の長さをこえています", 0)
                        Exit Function
                    End If
                Next
                ha(k) = datf1(0) - xx
                hogo_152(aib, ai1b, datf1(0), datf1(1), k, ha, cm, f, resf, resi)
            Else
                ' k enters as 0 and returns with the brace count hogo_151 chose; ha returns the
                ' interval lengths.
                hogo_151(aib, ai1b, datf1(0), datf1(1), k, ha, cm, f, resf, resi)
                dati(10) = k
            End If

            ' k braces give k+1 intervals, copied to resf(8) through resf(8+k).
            For j = 0 To k
                resf(8 + j) = ha(j)
            Next
        End If
        hogo_150 = 1
    End Function

    '   横座屈補剛Ｌｂの算定（スパン部分を区間に分割し補剛点を仮定する）
    Private Sub hogo_151(ByVal ai0() As Single, ByVal ai1() As Single, ByVal span As Single, ByVal jl As Single, ByRef nh As Integer, ByRef lb() As Single, ByVal sc As Integer, ByVal ft() As Single, ByRef resf() As Single, ByRef resi() As Integer)
        ' Walks inward from each end in steps of dlt and adds an interval while the moment at the
        ' step's near end is still at least the smaller My. Each walk stops at the zero point of
        ' the linear moment diagram. The intervals go to lb and the brace count to nh, then
        ' hogo_152 checks them.
        Dim ma As Single, i As Integer, lac As Integer, aa As Single, x As Single, m As Single, y As Single, mmax As Single
        Dim c(1) As Integer, dlt As Single, L1 As Single
        Dim f(1, 11) As Single
        Dim nn As Integer

        nn = 0
        lac = 0
        c(0) = 0
        c(1) = 0

        For i = 0 To Mn
            f(0, i) = 0
            f(1, i) = 0
            lb(i) = 0
        Next

        y = resf(6)
        m = resf(7)
        ' ma is the slope of the moment from +y at the left to −m at the right, which crosses zero
        ' at span·y/(y+m).
        ma = -(y + m) / span
        If sc = 0 Then
            aa = 250
            x = 65
        ElseIf sc = 1 Then
            aa = 200
            x = 50
        Else
            aa = 150
            x = 40
        End If

        ' The step is aa·(1)/(0), capped at x·(2), taking the smaller of the two sections and
        ' dividing by 100. This is the same value hogo_152 uses as the allowable length, so no
        ' full step exceeds it.
        mmax = aa * ai0(1) / ai0(0)
        If mmax > x * ai0(2) Then mmax = x * ai0(2)
        dlt = aa * ai1(1) / ai1(0)
        If dlt > x * ai1(2) Then dlt = x * ai1(2)
        If mmax < dlt Then
            dlt = mmax
        End If
        dlt = dlt / 100

        ' mmax is reused here as the smaller of the two My values, the threshold for adding
        ' intervals.
        If resf(4) < resf(5) Then
            mmax = resf(4)
        Else
            mmax = resf(5)
        End If

        ' When one step covers the whole span, a single full-span interval is checked and no
        ' braces are added.
        If dlt > span Then
            lb(0) = span
            hogo_152(ai0, ai1, span, jl, nn, lb, sc, ft, resf, resi)
            nh = 0
            Exit Sub
        End If

        ' Example: span 6, y = m = 100, dlt 1, My 60. Each side adds segments starting at moments
        ' 100 and 66.7, then stops at 33.3, so nn = 4 and lb = 1, 1, 2, 1, 1.
        For i = 0 To 1
            L1 = 0
            If i = 0 Then
                ' i=0 walks from the left toward the zero point at x; i=1 walks from the right,
                ' with x turned into the distance from the right end and the moment starting at m.
                x = span * y / (y + m)
                aa = y
            Else
                x = span - x
                aa = m
            End If
            Do
                ' After the first pass the moment drops by dlt·|ma|, so each pass tests the moment
                ' at the start of the segment it would add.
                If L1 > 0 Then aa = aa + dlt * ma
                L1 = L1 + dlt
                ' Twelve intervals per side is the cap.
                If aa < mmax Or c(i) >= 12 Then
                    Exit Do
                End If
                If L1 < x Then
                    f(i, c(i)) = dlt
                    c(i) = c(i) + 1
                Else
                    ' Reaching the zero point adds the short remainder dlt − L1 + x; lac records
                    ' that the left walk already ended there, so the right walk does not add a
                    ' second segment ending at the same point.
                    If i <> 0 And lac <> 0 Then
                        Exit Do
                    Else
                        f(i, c(i)) = dlt - L1 + x
                        c(i) = c(i) + 1
                        lac = lac + 1
                        Exit Do
                    End If
                End If
            Loop
        Next

        nn = c(0) + c(1)
        ' More than eleven braces: message 25, and the span falls back to one unbraced interval.
        If nn >= 12 Then
            err_100(25, 0)
            nn = 0
            c(0) = 0
            c(1) = 0
        End If

        x = 0
        For i = 0 To c(0) - 1
            lb(i) = f(0, i)
            x = x + lb(i)
        Next
        ' Right-side intervals fill lb backward from index nn, and lb(c(0)) takes whatever length
        ' is left in the middle.
        For i = 0 To c(1) - 1
            lb(nn - i) = f(1, i)
            x = x + lb(nn - i)
        Next
        lb(c(0)) = span - x
        hogo_152(ai0, ai1, span, jl, nn, lb, sc, ft, resf, resi)
        nh = nn
    End Sub

    '   計算モーメントＭｘと最大曲げモーメントMyの比較による検討
    Private Sub hogo_152(ByVal ai0() As Single, ByVal ai1() As Single, ByVal span As Single, ByVal jl As Single, ByRef nh As Integer, ByRef lb() As Single, ByVal sc As Integer, ByVal ft() As Single, ByRef resf() As Single, ByRef resi() As Integer)
        ' Checks nh+1 intervals of lb. ai0 and ai1 receive hogo_150's derived end and center
        ' values, not raw shape data. An interval whose larger moment exceeds My gets a length
        ' check (resi ±1, allowable length in resf(32+)). Any other interval gets a reduced-moment
        ' check (resi ±2, allowable moment in resf(44+)). A positive resi means the interval
        ' passes.
        Dim es As Single, fc As Single, aa As Single, x As Single, m As Single, y As Single, myc As Single
        Dim ic(11) As Integer, ans(12) As Single, am(12) As Single, lbr As Single, mdx As Single
        Dim myril As Single, myrir As Single, myi As Single, mpnm As Single
        Dim mlim As Single, ij As Integer

        Call set_young(es)
        If unit_si = 1 Then es = 10 * es

        y = resf(6)
        m = resf(7)
        mdx = resf(4)
        myc = resf(5)
        ' am holds the moment magnitude at each boundary and ans its position on a linear diagram
        ' with its zero at aa. Example: span 6, y 100, m 50 gives aa 4, so a brace at 2 has 50 and
        ' a brace at 5 has 25.
        am(0) = y
        am(nh + 1) = m
        ans(0) = 0
        ans(nh + 1) = span
        aa = span * y / (y + m)
        x = 0
        For ij = 1 To nh
            x = x + lb(ij - 1)
            If x < aa Then
                am(ij) = y * (aa - x) / aa
            Else
                am(ij) = m * (x - aa) / (span - aa)
            End If
            ans(ij) = x
        Next

        ' resf(20+ij) holds the larger of the interval's two end magnitudes.
        For ij = 0 To nh
            If am(ij) > am(ij + 1) Then
                resf(20 + ij) = am(ij)
            Else
                resf(20 + ij) = am(ij + 1)
            End If
        Next

        ' Zone from the joint length jl = datf1(1). Zone 0 uses the end section: no joint, an
        ' interval lying wholly inside jl from the left, or one starting inside the right end
        ' zone. Zone 1 uses the center section when the interval is wholly inside. Zone 2
        ' straddles a boundary and takes the weaker of both.
        For ij = 0 To nh
            If jl < EPS Then
                ic(ij) = 0
            ElseIf ans(ij) < jl And ans(ij + 1) < jl Then
                ic(ij) = 0
            ElseIf ans(ij) > span - jl Then
                ic(ij) = 0
            ElseIf ans(ij) > jl And ans(ij + 1) < span - jl Then
                ic(ij) = 1
            Else
                ic(ij) = 2
            End If
        Next

        If sc = 0 Then
            mpnm = 250
            mlim = 65
        ElseIf sc = 1 Then
            mpnm = 200
            mlim = 50
        Else
            mpnm = 150
            mlim = 40
        End If
        ' Allowable lengths per section before the /100 scaling: mpnm·(1)/(0), capped at mlim·(2),
        ' with the grade constants.
        myril = mpnm * ai0(1) / ai0(0)
        If myril > mlim * ai0(2) Then myril = mlim * ai0(2)
        myrir = mpnm * ai1(1) / ai1(0)
        If myrir > mlim * ai1(2) Then myrir = mlim * ai1(2)

        ' mpnm and mlim are reused per interval: mpnm becomes π²E/(0.6F), using the strength of
        ' the zone's section, and myi becomes that section's My.
        For ij = 0 To nh
            If ic(ij) = 1 Then
                myi = myc
                mpnm = 9.869605 * es / (0.6 * ft(1))
            Else
                myi = mdx
                mpnm = 9.869605 * es / (0.6 * ft(0))
            End If

            ' Length check: take the zone's allowable length (the smaller one when straddling),
            ' scale by 1/100, and pass when lb does not exceed it by more than EPS.
            If resf(20 + ij) > myi Then
                If ic(ij) = 0 Then
                    resf(32 + ij) = myril
                ElseIf ic(ij) = 1 Then
                    resf(32 + ij) = myrir
                Else
                    If myril < myrir Then
                        resf(32 + ij) = myril
                    Else
                        resf(32 + ij) = myrir
                    End If
                End If
                resf(32 + ij) = resf(32 + ij) / 100
                If lb(ij) < resf(32 + ij) + EPS Then
                    resi(ij) = 1
                Else
                    resi(ij) = -1
                End If
            Else
                ' r is the smaller end moment over the larger, negated when the zero point lies
                ' inside the interval; fc = 1.75 − 1.05r + 0.3r², clamped to 1…2.3. Examples: r
                ' 0.5 gives 1.3, r −1 gives 3.1 clamped to 2.3, r 1 gives 1.0.
                If am(ij) < am(ij + 1) Then
                    mlim = am(ij) / am(ij + 1)
                Else
                    mlim = am(ij + 1) / am(ij)
                End If
                If ans(ij) < aa And ans(ij + 1) > aa Then mlim = -mlim
                fc = 1.75 - 1.05 * mlim + 0.3 * mlim * mlim
                If fc > 2.3 Then
                    fc = 2.3
                ElseIf fc < 1 Then
                    fc = 1
                End If

                ' Ratio divisor from value (3) of the zone's section, or the smaller of the two
                ' when straddling.
                If ic(ij) = 0 Then
                    lbr = ai0(3)
                ElseIf ic(ij) = 1 Then
                    lbr = ai1(3)
                Else
                    If ai0(3) > ai1(3) Then
                        lbr = ai1(3)
                    Else
                        lbr = ai0(3)
                    End If
                End If
                ' λ = 100·lb/(3), and the allowable moment is (1 − 0.4λ²/(fc·mpnm))·My; the
                ' interval passes with +2 only when its largest moment is strictly below that.
                lbr = 100 * lb(ij) / lbr
                lbr = 1 - 0.4 * lbr * lbr / fc / mpnm
                resf(44 + ij) = lbr * myi
                If resf(20 + ij) < resf(44 + ij) Then
                    resi(ij) = 2
                Else
                    resi(ij) = -2
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stores one record in slot n of FilWrk, starting at 1-based byte (n−1)·datsize+1. flag 0 runs
    ''' hogo_150 first and writes nothing if it fails; flag 1 stores the arrays as they are. Returns
    ''' 1 once written, and leaves resi(11) packed in the caller's array.
    ''' </summary>
    Public Function hogo_170(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal keisu() As Single, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim i, j As Integer
        Dim s As Short
        Dim sv As Short

        hogo_170 = 0
        If flag = 0 Then
            If hogo_150(datf1, datf2, dati, keisu, resf, resi) = 0 Then
                Exit Function
            End If
        End If
        ' File number 1 is also opened by hogo_ref, shape_check and the coefficient routines;
        ' opening it while another holds it fails.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        Try
        ' The title goes first at the slot start; FilePut calls without a position then continue
        ' sequentially after it.
        title_fil(title, 0, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FilePut(1, datf1(i))
        Next

        For i = 0 To 1
            For j = 0 To 7
                FilePut(1, datf2(i, j))
            Next
        Next

        For i = 0 To Rn
            FilePut(1, resf(i))
        Next

        For i = 0 To 3
            FilePut(1, keisu(i))
        Next
        ' The center grade is folded into dati(2) as 10·(dati(Sn)+1)+dati(2), so center 3 and end
        ' 1 store 41; dati(2) is restored afterward because the array belongs to the caller.
        sv = dati(2)
        dati(2) = 10 * (dati(Sn) + 1) + dati(2)
        ' Only dati(0) to dati(10) are written, each as a Short.
        For i = 0 To SnOld
            s = dati(i)
            FilePut(1, s)
        Next
        dati(2) = sv

        ' dati(11) to dati(13) become decimal digits above |resi(11)|, with the sign kept:
        ' resi(11) = −1 and dati values 2, 0, 1 store −1021. The round trip holds only while each
        ' part fits its digit and the total fits a Short.
        s = System.Math.Abs(resi(11))
        s = s + 10 * dati(11) + 100 * dati(12) + 1000 * dati(13)
        If resi(11) < 0 Then
            s = -s
        End If
        resi(11) = s
        For i = 0 To Mn
            s = resi(i)
            FilePut(1, s)
        Next
        Finally
            FileClose(1)
        End Try
        hogo_170 = 1
    End Function

    ''' <summary>
    ''' Reads slot n in the same order hogo_170 wrote it and unpacks the folded values; it returns 1
    ''' whenever it completes.
    ''' </summary>
    Public Function hogo_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef keisu() As Single, ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String, ByVal n As Integer) As Integer
        Dim i, j As Integer
        Dim s As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FileGet(1, datf1(i))
        Next

        For i = 0 To 1
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next
        Next

        For i = 0 To Rn
            FileGet(1, resf(i))
        Next

        For i = 0 To 3
            FileGet(1, keisu(i))
        Next


        For i = 0 To SnOld
            FileGet(1, s)
            dati(i) = s
        Next

        For i = 0 To Mn
            FileGet(1, s)
            resi(i) = s
        Next

        ' Unpacking −1021 gives dati(11) = 2, dati(12) = 0, dati(13) = 1 and resi(11) = −1.
        s = System.Math.Abs(resi(Mn))
        dati(Mn) = (s Mod 100) \ SnOld
        dati(12) = (s Mod 1000) \ 100
        dati(13) = s \ 1000

        '旧形式の場合、Sn変換
        If dati(2) < SnOld Then
            ' A value below 10 has no folded center grade, so the center takes the end grade.
            dati(Sn) = dati(2)
        Else
            ' Example: a stored 41 gives center grade 3 and end grade 1.
            dati(Sn) = CInt(dati(2) \ SnOld) - 1
            dati(2) = (dati(2) Mod SnOld)
        End If

        'SIフラグの設定と変換
        If resi(Mn) >= 0 Then
            resi(Mn) = s Mod SnOld
        Else
            resi(Mn) = 0 - (s Mod SnOld)
        End If

        FileClose(1)
        hogo_ref = 1
    End Function

    ''' <summary>
    ''' Clears every input and result array, loads coefficients through get_keisu (from sc_usr or
    ''' the defaults) and empties the title; hogo_200 calls it before each imported record, so
    ''' elements that are not read stay zero.
    ''' </summary>
    Public Sub hogo_init(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef keisu() As Single, ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String)
        Dim i, j As Integer

        For i = 0 To Dn
            datf1(i) = 0
        Next

        For i = 0 To 1
            For j = 0 To 7
                datf2(i, j) = 0
            Next
        Next

        For i = 0 To Sn
            dati(i) = 0
        Next

        For i = 0 To Rn
            resf(i) = 0
        Next

        For i = 0 To Mn
            resi(i) = 0
        Next

        get_keisu(keisu)
        title = ""
    End Sub

    ''' <summary>
    ''' Fills m_dsp and dsp_flag up to max_dsp, which must not exceed 3. Uniform placement shows the
    ''' computed count in m_dsp(2), plus "&gt; n" with flag 1 when the user gave fewer braces. The
    ''' other placement shows both My values as text.
    ''' </summary>
    Public Sub hogo_dsp(ByVal dati() As Integer, ByVal resf() As Single, ByVal dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim i As Integer

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next

        If dati(0) = 0 Then
            m_dsp(2) = dati(10)
            If dati(5) > 0 Then
                If dati(5) < dati(10) Then
                    m_dsp(3) = "> " & " " & dati(5)
                    dsp_flag(3) = 1
                End If
            End If
        Else
            For i = 0 To 1
                m_dsp(i) = float_to_int_to_str(resf(i + 4))
            Next
        End If
    End Sub

    ''' <summary>
    ''' In every record, a type-4 member whose shape number exceeds h_pat is replaced. With h_pat 0
    ''' it becomes a fixed member; otherwise it becomes shape h_pat. Only the position that matches
    ''' is rewritten, and message 52 reports any change.
    ''' </summary>
    Public Sub shape_check()
        ' Each record slot is patched in place through file number 1.
        Dim count As Integer, addr As Integer, htc As Integer, i As Integer
        Dim mem(1) As Short, hsh(1) As Short

        count = 0
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For i = 1 To counter
            ' Slot start; the two Shorts at offsets 0 and 2 and the two at offsets 6 and 8 are
            ' read and written back as pairs.
            addr = (i - 1) * datsize + 1
            FileGet(1, mem(0), addr)
            FileGet(1, mem(1))
            FileGet(1, hsh(0), addr + 6)
            FileGet(1, hsh(1))
            ' And binds tighter than Or, so this is (position 0 matches) Or (position 1 matches).
            If mem(0) = 4 And hsh(0) > h_pat Or mem(1) = 4 And hsh(1) > h_pat Then
                count = count + 1
                For htc = 0 To 1
                    If mem(htc) <> 4 Or hsh(htc) <= h_pat Then Continue For
                    If h_pat = 0 Then
                        mem(htc) = 2
                        hsh(htc) = 73
                    Else
                        hsh(htc) = h_pat
                    End If
                Next
                FilePut(1, mem(0), addr)
                FilePut(1, mem(1))
                FilePut(1, hsh(0), addr + 6)
                FilePut(1, hsh(1))
            End If
        Next
        FileClose(1)
        ' One message covers the whole pass, however many records changed.
        If count > 0 Then
            err_100(52, 0)
        End If
    End Sub

    ''' <summary>
    ''' Prints one page starting at record pr_data_count and returns the next record index when the
    ''' page fills; it returns 0 when the loop ends or a read fails, which hogo_pdf treats as done.
    ''' </summary>
    Public Function hogo_180(ByVal g As Graphics) As Integer
        Dim m, m1, c, s1 As Integer
        Dim datf1(Dn) As Single, datf2(1, 7) As Single
        Dim dati(Sn) As Integer
        Dim resf(Rn) As Single
        Dim resi(Mn) As Integer, keisu(3) As Single
        Dim page_count, data_count As Integer
        m1 = 0

        page_count = pr_page_count
        m = pr_data_count

        cur_x = origin_x
        cur_y = origin_y

        pr_page(g, page_count)
        If page_count = 1 Then
            pr_caption_print(g)
        End If

        Dim s As String = ""
        Dim n1 As Integer = 0

        ' With selection on, printing ends at the last selected record, and records whose onoff is
        ' 0 are skipped.
        If pr_some_data = 0 Then
            data_count = counter
        Else
            data_count = 0
            For c = 1 To counter
                If onoff(c) = 1 Then data_count = c
            Next
        End If

        For c = m To data_count
            s1 = 1
            If pr_some_data = 1 Then
                s1 = onoff(c)
            End If

            If s1 <> 0 Then
                If hogo_ref(datf1, datf2, dati, keisu, resf, resi, s, c) > 0 Then
                    hogo_181(g, datf1, datf2, dati, keisu, resf, resi, s)
                    m1 = m1 + 1
                    ' A break is only considered while records remain: after pr_yn rows the first
                    ' column moves to the second, unless the layout has one column. Once the
                    ' second column is full, the next index is returned. Example: pr_yn 3, two
                    ' columns, start 1 prints 1-6 and returns 7.
                    If c < data_count Then
                        If m1 = pr_yn Then
                            m1 = 0
                            If pr_xn = 1 Or n1 = 1 Then
                                Return c + 1
                            Else
                                n1 = 1
                            End If
                        End If
                    End If
                    ' pr_set_info passes the current column n1 and row m1 for placing the next
                    ' block.
                    pr_set_info(n1, m1)
                Else
                    Return 0
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Prints one record block: members, grade, joint, placement, then either the slenderness line
    ''' or the interval table, then the diagram drawn by hogo_183.
    ''' </summary>
    Public Sub hogo_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal keisu() As Single, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String)
        Dim fnt As Font, s(2) As String
        Dim aib(7) As Single, ai1b(7) As Single, i, j, kl As Integer
        Dim lb(11) As Single, ml, mr As Single, n As Integer, s4(5) As String
        Dim s1 As Single, m1 As Integer

        ReDim s(1), s4(5)
        fnt = New Font(pr_font_name, pr_font_size1)
        pr_scale_x = 1 : pr_scale_y = 1

        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        ' m1 = 34 is the left character column of the interval table; s1 counts rows for the
        ' left-side lines, reaching row 8 at the first line.
        m1 = 34 : s1 = 7

        For i = 0 To 1
            If i = 0 Then
                s4(0) = "端部"
                s4(1) = stl_c(dati(2))
            Else
                s4(0) = "中央"
                s4(1) = stl_c(dati(Sn))
            End If
            ' For catalog members the looked-up dimensions are copied into datf2(i, 4..7) of the
            ' caller's array, so prn_stl gets all eight values.
            If dati(i + 3) < 3 Then
                stl_shp(dati(i + 6), aib, ai1b)
                For j = 0 To 3
                    datf2(i, j + 4) = aib(j)
                Next
            End If

            For j = 0 To 7
                aib(j) = datf2(i, j)
            Next

            If dati(i + 3) < 4 Then
                prn_stl(dati(i + 3), aib, -1, s(0))
            Else
                prn_stl(Dn, aib, -1, s(0))
            End If
            s(0) = Trim(s(0)) & "(" & s4(1) & ")"

            s1 = s1 + 1
            pr_print2(g, fnt, s1, 2, s4(0), 7, s(0))
        Next

        ' Integer division puts dati(2) values 0 and 1 in the first class and 2 and up in the
        ' second.
        kl = dati(2) \ 2
        If kl = 0 Then
            s4(0) = "400N級"
        Else
            s4(0) = "490N級"
        End If

        If datf1(1) > EPS Then
            s4(1) = ", 継手長: "
            num_out_22(datf1(1), s(0))
            s4(1) = s4(1) & s(0) & "m"
        Else
            s4(1) = ""
        End If

        s1 = s1 + 1
        pr_print1(g, fnt, s1, 2, "鋼材種別: " & s4(0) & s4(1))

        If dati(0) = 0 Then
            s4(0) = "均等配置"
        Else
            s4(0) = "主として端部に配置"
        End If
        s1 = s1 + 1
        pr_print1(g, fnt, s1, 2, "配置方法: " & s4(0))

        If dati(5) > 0 Then
            n = dati(5)
        Else
            n = dati(10)
        End If

        If dati(0) = 0 Then
            s1 = s1 + 1
            If resf(0) > resf(1) Then
                mr = resf(1)
            Else
                mr = resf(0)
            End If
            num_out_32(mr, s(0))
            s4(0) = "iy = " & Trim(s(0))
            num_out_42(resf(2), s(0))
            s4(1) = ", λy = " & Trim(s(0))
            ' Shows the same rule hogo_150 used: λy against resi(0) + 20n, with n the user count
            ' when given, otherwise the computed one.
            mr = resi(0) + 20 * n
            If resf(2) < mr Then
                s4(2) = "  < "
            Else
                s4(2) = "  > "
            End If
            s4(2) = s4(2) & Format(resi(0), "####") & " + 20n = " & Format(resi(0) + 20 * n, "####")
            s1 = s1 + 1
            pr_print1(g, fnt, s1, 2, s4(0) & s4(1) & s4(2))
        Else
            Select Case dati(1)
                Case 0
                    s4(0) = "両端"
                Case 1
                    s4(0) = "左端"
                Case 2
                    s4(0) = "右端"
                Case 3
                    s4(0) = "なし"
            End Select
            If dati(1) = 0 Then
                s4(1) = " (第一種横補剛)"
            Else
                s4(1) = " (第二種横補剛)"
            End If
            s1 = s1 + 1
            pr_print1(g, fnt, s1, 2, "塑性ヒンジ: " & s4(0) & s4(1))

            s4(0) = "Mp = " & Trim(hogo_182(resf(3)))
            num_out_32(resf(0), s(0))
            s4(1) = ",  iy = " & Trim(s(0))
            s1 = s1 + 1
            pr_print1(g, fnt, s1, 4, s4(0) & s4(1))

            s4(0) = "My = " & Trim(hogo_182(resf(4))) & "(端部)"
            s4(1) = "  " & Trim(hogo_182(resf(5))) & "(中央)"
            s1 = s1 + 1
            pr_print1(g, fnt, s1, 4, s4(0) & s4(1))

            ' The table starts again from the top row, one column right of m1.
            s1 = 0
            m1 = m1 + 1
            s1 = s1 + 1
            pr_print1(g, fnt, s1, m1 + 7, "lb")
            pr_print1(g, fnt, s1, m1 + 12, "最大曲げ")
            pr_print1(g, fnt, s1, m1 + 22, "許容lb")
            pr_print1(g, fnt, s1, m1 + 31, "許容曲げ")
            s1 = s1 + 1
            pr_print1(g, fnt, s1, m1, "区間")
            pr_print1(g, fnt, s1, m1 + 7, "(m)")
            pr_print1(g, fnt, s1, m1 + 13, "M(kN･m)")
            pr_print1(g, fnt, s1, m1 + 27, "(m)")
            pr_print1(g, fnt, s1, m1 + 33, "(kN･m)")
            pr_print1(g, fnt, s1, m1 + 40, "判定")

            m1 = m1 + 1
            ' Rows continue until the first interval with resi 0 or zero length; |resi| = 1 fills
            ' the length columns, any other value the moment columns, and the sign picks the
            ' comparison and verdict marks.
            For i = 0 To Mn
                If resi(i) = 0 Or resf(8 + i) < EPS Then
                    Exit For
                Else
                    s(0) = Format(i + 1, "##") & " "
                    If i < 9 Then
                        s(0) = " " & s(0)
                    End If
                    num_out_32(resf(8 + i), s(1))
                    s4(1) = s(1)
                    s4(2) = hogo_182(resf(20 + i))
                    If System.Math.Abs(resi(i)) = 1 Then
                        s(1) = ">"
                    Else
                        s(1) = "<"
                    End If
                    s4(2) = s4(2) & s(1) & "My"

                    s4(3) = "         "
                    s4(4) = "          "
                    If System.Math.Abs(resi(i)) = 1 Then
                        num_out_32(resf(32 + i), s(1))
                        s4(3) = s(1)
                        If resi(i) > 0 Then
                            s(1) = ">"
                        Else
                            s(1) = "<"
                        End If
                        s4(3) = s4(3) & s(1) & "lb"
                    Else
                        s4(4) = hogo_182(resf(44 + i))
                        If resi(i) > 0 Then
                            s(1) = ">"
                        Else
                            s(1) = "<"
                        End If
                        s4(4) = s4(4) & s(1) & "M "
                    End If

                    If resi(i) > 0 Then
                        s4(5) = STR_OK
                    Else
                        s4(5) = STR_NO
                    End If
                    s1 = s1 + 1
                    pr_print1(g, fnt, s1, m1, s(0))
                    pr_print1(g, fnt, s1, m1 + 3, s4(1))
                    pr_print1(g, fnt, s1, m1 + 9, s4(2))
                    pr_print1(g, fnt, s1, m1 + 19, s4(3))
                    pr_print1(g, fnt, s1, m1 + 29, s4(4))
                    pr_print1(g, fnt, s1, m1 + 40, s4(5))
                End If
            Next
            ' Vertical separators at the table column boundaries, and a rule under the two header
            ' rows.
            m1 = m1 - 1
            pr_line(g, m1 * chrx, line_h, m1 * chrx, (pr_yw - 1) * line_h, 0, 1)
            pr_line(g, (m1 + 5) * chrx, line_h, (m1 + 5) * chrx, (pr_yw - 1) * line_h, 0, 1)
            pr_line(g, (m1 + 11) * chrx, line_h, (m1 + 11) * chrx, (pr_yw - 1) * line_h, 0, 1)
            pr_line(g, (m1 + 21) * chrx, line_h, (m1 + 21) * chrx, (pr_yw - 1) * line_h, 0, 1)
            pr_line(g, (m1 + 31) * chrx, line_h, (m1 + 31) * chrx, (pr_yw - 1) * line_h, 0, 1)
            pr_line(g, (m1 + 40) * chrx, line_h, (m1 + 40) * chrx, (pr_yw - 1) * line_h, 0, 1)
            pr_line(g, m1 * chrx, 3 * line_h, pr_xw * chrx, 3 * line_h, 0, 1)
        End If

        ' Diagram data: uniform placement uses equal intervals of span/(n+1) and no moment line.
        ' User braces stop at the first zero gap, so n may shrink. Automatic braces come from
        ' resf(8) on.
        If dati(0) = 0 Then
            ReDim lb(n)
            For kl = 0 To n
                lb(kl) = datf1(0) / (n + 1)
            Next
            ml = 0 : mr = 0
        Else
            If dati(5) > 0 Then
                s1 = 0
                For kl = 0 To dati(5) - 1
                    If datf1(4 + kl) < EPS Then
                        n = kl
                        Exit For
                    Else
                        lb(kl) = datf1(4 + kl)
                        s1 = s1 + lb(kl)
                    End If
                Next
                lb(n) = datf1(0) - s1
            Else
                For kl = 0 To n
                    lb(kl) = resf(8 + kl)
                Next
            End If
            ml = resf(6) : mr = resf(7)
        End If

        ' cur_y is saved and restored around the diagram; the scale maps 250 drawing units to 30
        ' character widths.
        s1 = cur_y
        pr_scale_x = 30 * chrx / 250
        pr_scale_y = pr_scale_x

        cur_x = cur_x + chrx
        cur_y = cur_y + line_h
        hogo_183(g, n, datf1(0), ml, mr, lb)
        cur_y = s1
        fnt.Dispose()
    End Sub

    ''' <summary>
    ''' An empty num_out_60 result is replaced by a zero padded to six characters, keeping table
    ''' columns aligned.
    ''' </summary>
    Private Function hogo_182(ByVal s As Single) As String
        Dim s1 As String
        num_out_60(s, s1)
        If s1 = "" Then s1 = "     0"
        hogo_182 = s1
    End Function

    ''' <summary>
    ''' Draws a 120-unit beam from x 80 at height 70, the span dimension above it, brace marks as
    ''' boxed crosses at proportional positions, interval dimensions below, and a straight moment
    ''' line; L1 holds n+2 boundary positions.
    ''' </summary>
    Private Sub hogo_183(ByRef g As Graphics, ByVal n As Integer, ByVal l As Single, ByVal ml As Single, ByVal mr As Single, ByVal lb() As Single)
        Dim fnt As Font
        Dim s As String
        Dim xsta, y, d, fz, ysta, yty, ytya, xr, xtx As Single
        Dim xlb, yr As Single
        Dim i As Integer, L1(n + 1) As Single
        xsta = 80 : fz = 70
        fnt = New Font(pr_font_name, pr_font_size2)
        yty = chry * pr_font_size2 / pr_font_size1
        ytya = yty / 2

        xr = 120
        ' 長さ方向寸法
        ysta = 20
        pr_line(g, xsta - 1, fz, xsta + xr + 1, fz, 0, 1)
        pr_line(g, xsta - 1, fz - 5, xsta - 1, fz + 5, 0, 1)
        pr_line(g, xsta + xr + 1, fz - 5, xsta + xr + 1, fz + 5, 0, 1)
        ' The dimension line sits 34 units above the beam; labels are centered using half the
        ' small-font height as the width of each character.
        y = fz - ysta - 14
        pr_line(g, xsta, y, xsta, y + 8, 0, 0)
        pr_line(g, xsta + xr, y, xsta + xr, y + 8, 0, 0)
        pr_line(g, xsta, y, xsta + xr, y, 0, 0)
        num_out_22(l, s)
        pr_print0(g, fnt, xsta + xr / 2 - Len(s) * ytya / 2, y - 4 - yty, s)

        '補剛点
        If n = 0 Then fnt.Dispose() : Exit Sub
        xtx = xr
        d = 4
        L1(0) = xsta
        L1(n + 1) = xsta + xr
        For i = 1 To n
            ' Positions scale by 120/span: span 6 with a first interval of 2 puts the first mark
            ' at 80 + 120·2/6 = 120.
            L1(i) = L1(i - 1) + xtx * lb(i - 1) / l
            pr_line(g, L1(i) - d, fz - d, L1(i) + d, fz + d, 0, 0)
            pr_line(g, L1(i) + d, fz - d, L1(i) - d, fz + d, 0, 0)
            pr_line(g, L1(i) - d, fz - d, L1(i) + d, fz - d, 0, 0)
            pr_line(g, L1(i) - d, fz + d, L1(i) + d, fz + d, 0, 0)
        Next

        y = fz + ysta + 6
        For i = 0 To n
            num_out_22(lb(i), s)
            xlb = (L1(i) + L1(i + 1)) / 2 - Len(s) * ytya / 2
            ' Labels alternate below and above the dimension line, so neighbours on short
            ' intervals do not overlap.
            If i Mod 2 = 0 Then
                pr_print0(g, fnt, xlb, y + 8, s)
            Else
                pr_print0(g, fnt, xlb, y + 4 - yty, s)
            End If
            If i > 0 Then
                pr_line(g, L1(i), y, L1(i), y + 8, 0, 0)
            End If
        Next

        pr_line(g, xsta, y, xsta, y + 8, 0, 0)
        pr_line(g, xsta + xr, y, xsta + xr, y + 8, 0, 0)
        pr_line(g, xsta, y + 8, xsta + xr, y + 8, 0, 0)

        ' The larger end moment is drawn 20 units tall and the other in proportion (ml 100, mr 50
        ' give 20 and 10); the left end goes below the beam and the right above, joined by one
        ' straight line.
        If ml < EPS And mr < EPS Then fnt.Dispose() : Exit Sub
        If ml > mr Then
            y = ysta
            yr = y * (mr / ml)
        Else
            yr = ysta
            y = yr * (ml / mr)
        End If
        s = float_to_int_to_str(ml)
        pr_print0(g, fnt, xsta - (Len(s) + 2) * ytya, fz + y / 2 - yty / 2, s)
        s = float_to_int_to_str(mr)
        pr_print0(g, fnt, xsta + xr + 4, fz - yr / 2 - yty / 2, s)
        pr_line(g, xsta, fz, xsta, fz + y, 0, 0)
        pr_line(g, xsta + xr, fz - yr, xsta + xr, fz, 0, 0)
        pr_line(g, xsta, fz + y, xsta + xr, fz - yr, 0, 0)
        fnt.Dispose()
    End Sub

    ''' <summary>
    ''' Writes every record as XML to XmlFileName through file number 2, since hogo_ref opens and
    ''' closes number 1 for each record. Optionally converts the XML to HTML with ExportHtm. The
    ''' stylesheet is either the sample Sample_S plus two-digit job_id from xsl_path, which must
    ''' exist, or XslFileName.
    ''' </summary>
    Public Sub hogo_190(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal keisu() As Single, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String)
        Dim c As Integer, xslname As String, fname As String
        Dim xslfile As String
        Dim htmFile As String
        Dim xrName As String
        fname = XmlFileName
        xrName = XmlRootName

        ' The whole document is written before any HTML conversion, so a missing stylesheet still
        ' leaves the XML.
        FileOpen(2, fname, OpenMode.Output)
        PutDeclare()
        PutTagOpen(xrName, "", -1)

        For c = 1 To counter
            If hogo_ref(datf1, datf2, dati, keisu, resf, resi, title, c) > 0 Then
                PutTagOpen("Record", "", 0)
                hogo_191(datf1, datf2, dati, keisu, resf, resi, title)
                PutTagClose("Record", 0)
            End If
        Next

        PutTagClose(xrName, -1)

        FileClose(2)

        If bMakeHtm Then
            htmFile = HtmFileName
            If bSampleXsl Then
                xslname = "Sample_S" & Format(job_id, "00") & ".Xsl"
                xslfile = xsl_path & "\" & xslname
                If System.IO.File.Exists(xslfile) = False Then
                    err_200("スタイルシート " & xslname & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                xslfile = XslFileName
            End If
            ExportHtm(fname, xslfile, htmFile)
        End If
    End Sub

    ''' <summary>
    ''' Writes one Record's children. The ID attributes, member texts, L and 継手長 are what hogo_201
    ''' reads back; the remaining elements only report results. Like hogo_181, it copies catalog
    ''' dimensions into datf2.
    ''' </summary>
    Public Sub hogo_191(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal keisu() As Single, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String)
        Dim aib(7) As Single, ai1b(7) As Single
        Dim i, j, kl, n As Integer
        Dim s As String, p As String
        Dim mr As Single

        PutElement("Name", "", title, 1, 0)

        If dati(0) = 0 Then
            s = "均等配置"
        Else
            s = "主として端部に配置"
        End If
        p = MakeStrProp("ID", dati(0))
        PutElement("配置方法", p, s, 1, 0)

        For i = 0 To 1
            If dati(i + 3) < 3 Then
                stl_shp(dati(i + 6), aib, ai1b)
                For j = 0 To 3
                    datf2(i, j + 4) = aib(j)
                Next
            End If

            For j = 0 To 7
                aib(j) = datf2(i, j)
            Next

            If dati(i + 3) < 4 Then
                prn_stl(dati(i + 3), aib, -1, s)
            Else
                prn_stl(Dn, aib, -1, s)
            End If

            If i = 0 Then
                p = MakeStrProp("ID", dati(3 + i))
                PutElement("部材-端部", p, s, 1, 0)
                p = MakeStrProp("ID", dati(2))
                PutElement("鉄骨材料-端部", p, stl_c(dati(2)), 1, 0)
            Else
                p = MakeStrProp("ID", dati(3 + i))
                PutElement("部材-中央", p, s, 1, 0)
                p = MakeStrProp("ID", dati(Sn))
                PutElement("鉄骨材料-中央", p, stl_c(dati(Sn)), 1, 0)
            End If
        Next

        num_out_22(datf1(0), s)
        PutElement("L", "", s, 1, 0)

        num_out_22(datf1(1), s)
        PutElement("継手長", "", s, 1, 0)

        ' The 鋼材種別 ID is the class dati(2)\2, not the grade itself.
        kl = dati(2) \ 2
        If kl = 0 Then
            s = "400N級"
        Else
            s = "490N級"
        End If
        p = MakeStrProp("ID", kl)
        PutElement("鋼材種別", p, s, 1, 0)

        If dati(5) > 0 Then
            n = dati(5)
        Else
            n = dati(10)
        End If
        PutElement("補剛数", "", n, 1, 0)

        ' Status is 1 when λy is below base + 20n, matching the printed comparison.
        Dim okNg As Integer
        If dati(0) = 0 Then
            If resf(0) > resf(1) Then
                mr = resf(1)
            Else
                mr = resf(0)
            End If
            PutElement("iy", "", Format(mr, "###0.00"), 1, 0)
            PutElement("λy", "", Format(resf(2), "###0.00"), 1, 0)
            p = MakeStrProp("Parameter", resi(0))
            mr = resi(0) + 20 * n
            If resf(2) < mr Then
                okNg = 1
            Else
                okNg = 0
            End If
            p = p & MakeStrProp("Status", okNg)
            PutElement("判定値", p, resi(0) + 20 * n, 1, 0)
        Else
            p = MakeStrProp("ID", dati(1))
            Select Case dati(1)
                Case 0
                    s = "両端"
                Case 1
                    s = "左端"
                Case 2
                    s = "右端"
                Case 3
                    s = "なし"
            End Select
            PutElement("塑性ヒンジ位置", p, s, 1, 0)
            PutElement("Mp", "", float_to_int_to_str(resf(3)), 1, 0)
            PutElement("iy", "", Format(resf(0), "###0.00"), 1, 0)
            PutElement("My-端部", "", float_to_int_to_str(resf(4)), 1, 0)
            PutElement("My-中央", "", float_to_int_to_str(resf(5)), 1, 0)
            ' The factor shown uses the same grade split that hogo_150 used to choose keis.
            PutElement("応力割増率", "", Format(keisu(If(dati(2) < 2, 0, 1)), "###0.00"), 1, 0)

            okNg = 0
            ' Place elements are numbered from 1, and their Status carries resi, whose magnitude
            ' tells which check applied.
            For i = 0 To Mn
                If resi(i) = 0 Or resf(8 + i) < EPS Then Exit For
                okNg = okNg + 1
                p = MakeStrProp("Num", okNg)
                p = p & MakeStrProp("Status", resi(i))
                PutTagOpen("Place", p, 1)
                num_out_32(resf(8 + i), s)
                PutElement("lb", "", s, 2, 0)
                PutElement("最大曲げ", "", float_to_int_to_str(resf(20 + i)), 2, 0)
                If Math.Abs(resi(i)) = 1 Then
                    num_out_32(resf(32 + i), s)
                    PutElement("許容lb", "", s, 2, 0)
                Else
                    PutElement("許容曲げ", "", float_to_int_to_str(resf(44 + i)), 2, 0)
                End If
                PutTagClose("Place", 1)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Replaces the work file with the records read from XmlFileName and returns how many were
    ''' imported, or 0 when none were or when parsing failed.
    ''' </summary>
    Public Function hogo_200(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal keisu() As Single, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String) As Integer
        Dim errFlag As Integer
        Dim reader As XmlTextReader

        errFlag = 0
        reader = New XmlTextReader(XmlFileName)
        ' With no resolver, external resources referenced by the document are not fetched.
        reader.XmlResolver = Nothing

        ' The current work file moves to FilTmp, so imported records fill slots from 1 and the old
        ' data can be restored.
        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If

        Try
            While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        hogo_init(datf1, datf2, dati, keisu, resf, resi, title)
                        ' errFlag is both the count and the slot number; flag 1 stores the record
                        ' without running hogo_150, so results keep hogo_init's zeros.
                        If hogo_201(datf1, datf2, dati, keisu, resf, resi, title, reader) > 0 Then
                            errFlag = errFlag + 1
                            hogo_170(datf1, datf2, dati, keisu, resf, resi, title, errFlag, 1)
                        End If
                    End If
                End If
            End While
        Catch
            ' Any exception, including the one hogo_201 rethrows, counts as nothing imported,
            ' which triggers the restore below.
            errFlag = 0
        End Try

        reader.Close()
        ' FilTmp is copied back only if a backup was made.
        If errFlag = 0 Then
            err_100(80, 0)
            '作業ファイルを元に戻す
            'No data has been imported.
            If System.IO.File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If

        '仮ファイル削除
        If System.IO.File.Exists(FilTmp) Then
            System.IO.File.Delete(FilTmp)
        End If

        hogo_200 = errFlag
    End Function

    ''' <summary>
    ''' Consumes nodes up to the current Record's end tag and returns 1 there, or 0 if the stream
    ''' ends first; a failure shows message 81 and is rethrown to hogo_200.
    ''' </summary>
    Private Function hogo_201(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef keisu() As Single, ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String, ByRef reader As XmlTextReader) As Integer
        Dim aib(7) As Single
        Dim j As Integer
        Dim strName As String
        Dim text As String
        Dim stlCode, stlNo, posId As Integer
        Try
            While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    ' strName keeps the last element name, so the following Text node is assigned
                    ' to that element.
                    strName = reader.Name
                    Select Case strName
                        Case "配置方法"
                            dati(0) = GetIntAttr(reader, "ID")
                        Case "鉄骨材料-端部"
                            dati(2) = GetIntAttr(reader, "ID")
                        Case "鉄骨材料-中央"
                            dati(Sn) = GetIntAttr(reader, "ID")
                        Case "塑性ヒンジ位置"
                            dati(1) = GetIntAttr(reader, "ID")
                    End Select
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    text = reader.Value
                    Select Case strName
                        Case "Name"
                            title = text
                        Case "部材-端部", "部材-中央"
                            If strName = "部材-端部" Then
                                posId = 0
                            Else
                                posId = 1
                            End If
                            ' The parsed code is mapped back to a type index through DATA_TO_SNUM;
                            ' an unknown code leaves the type as hogo_init set it.
                            get_stl_memb(text, stlCode, stlNo, aib, 0)
                            dati(6 + posId) = stlNo
                            For j = 0 To 4
                                If stlCode = DATA_TO_SNUM(j) Then
                                    dati(3 + posId) = j
                                    Exit For
                                End If
                            Next
                            For j = 0 To 7
                                datf2(posId, j) = aib(j)
                            Next

                        Case "L"
                            datf1(0) = str_to_float(text)
                        Case "継手長"
                            datf1(1) = str_to_float(text)
                    End Select

                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    If reader.Name = "Record" Then
                        hogo_201 = 1
                        Exit Function
                    End If
                End If
            End While
        Catch
            'エラーの場合
            err_100(81, 0)
            Throw
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Fills keisu from four Integers stored in sc_usr, or from keisu_def when the file is too
    ''' short or a read throws; each slot below 0.01 falls back to its own default.
    ''' </summary>
    Public Sub get_keisu(ByRef keisu() As Single)
        Dim fincf As IO.FileInfo
        Dim i As Integer
        Dim keis(3) As Integer
        fincf = New IO.FileInfo(sc_usr)
        ' A file shorter than KEISU_HEAD+4 bytes holds no stored coefficients.
        If fincf.Length < KEISU_HEAD + 4 Then
            For i = 0 To 3
                keisu(i) = keisu_def(i)
            Next
            Exit Sub
        End If
        Try

            FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Read)
            FileGet(1, keis(0), KEISU_HEAD)
            For i = 1 To 3
                FileGet(1, keis(i))
            Next
            ' The first two are stored ×100 (120 reads as 1.2); the last two are stored as they
            ' are.
            keisu(0) = keis(0) / 100
            keisu(1) = keis(1) / 100
            keisu(2) = keis(2)
            keisu(3) = keis(3)
            FileClose(1)
            For i = 0 To 3
                If keisu(i) < 0.01 Then
                    keisu(i) = keisu_def(i)
                End If
            Next
        Catch
            FileClose(1)
            For i = 0 To 3
                keisu(i) = keisu_def(i)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Inverse of get_keisu; a write failure shows an error and closes the file.
    ''' </summary>
    Public Sub put_keisu(ByVal keisu() As Single)
        Dim i As Integer
        Dim keis(3) As Integer
        ' Integer conversion rounds rather than truncates, so 1.15 stored as a Single still
        ' becomes 115.
        keis(0) = 100 * keisu(0)
        keis(1) = 100 * keisu(1)
        keis(2) = keisu(2)
        keis(3) = keisu(3)
        Try
            FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, keis(0), KEISU_HEAD)
            For i = 1 To 3
                FilePut(1, keis(i))
            Next
            FileClose(1)
        Catch
            err_200("データの書き込みに失敗しました", 0)
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Starts at page 1 and record 1; when pdf_init leaves no rows or columns, the counters are
    ''' reset and nothing is produced.
    ''' </summary>
    Public Sub hogo_pdf()
        pr_page_count = 1
        pr_data_count = 1
        Call pdf_init()
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If
        ' hogo_180 is called with no Graphics while _pdf is 1, and _pdf is cleared before saving.
        _pdf = 1
        ' Each nonzero return is the next record to print and adds a PDF page; 0 ends the loop
        ' without an empty trailing page.
        Do
            pr_data_count = hogo_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop
        _pdf = 0
        _c1pdf.Save(PdfFileName)
        ' A reply of 1 opens the saved file with the system's default handler, and a failure to
        ' start it shows an error.
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each loader stores the active form's position in cur_left/cur_top, shows its dialog modally
    ''' and disposes it; the function loaders return 1 only for DialogResult.OK.
    ''' </summary>
    Public Sub load_prn_style()
        Dim fhld As System.Windows.Forms.Form
        Dim fprs As frmPrnStyle
        fhld = Form.ActiveForm
        fprs = New frmPrnStyle
        cur_left = fhld.Left : cur_top = fhld.Top
        Call fprs.ShowDialog()
        Call fprs.Dispose()
    End Sub

    ''' <summary>
    ''' The result is captured before Dispose, so disposing the form does not affect the return
    ''' value.
    ''' </summary>
    Public Function load_print_data() As Integer
        Dim fhld As System.Windows.Forms.Form
        Dim fdat As frmPrnData
        Dim result As DialogResult
        fhld = Form.ActiveForm
        fdat = New frmPrnData
        cur_left = fhld.Left : cur_top = fhld.Top
        result = fdat.ShowDialog()
        load_print_data = If(result = DialogResult.OK, 1, 0)
        Call fdat.Dispose()
    End Function


    Public Function load_title() As Integer
        Dim fhld As System.Windows.Forms.Form
        Dim ftitle As frmTitle
        Dim result As DialogResult
        fhld = Form.ActiveForm
        ftitle = New frmTitle
        cur_left = fhld.Left : cur_top = fhld.Top
        result = ftitle.ShowDialog()
        load_title = If(result = DialogResult.OK, 1, 0)
        Call ftitle.Dispose()
    End Function

    Public Function load_delete() As Integer
        Dim fhld As System.Windows.Forms.Form
        Dim frmDel As frmDelete
        Dim result As DialogResult
        fhld = Form.ActiveForm
        frmDel = New frmDelete
        cur_left = fhld.Left : cur_top = fhld.Top
        result = frmDel.ShowDialog()
        Call frmDel.Dispose()
        load_delete = If(result = DialogResult.OK, 1, 0)
    End Function

    Public Function load_sort() As Integer
        Dim fhld As System.Windows.Forms.Form
        Dim frmSrt As frmSort
        Dim result As DialogResult
        fhld = Form.ActiveForm
        frmSrt = New frmSort
        cur_left = fhld.Left : cur_top = fhld.Top
        result = frmSrt.ShowDialog()
        Call frmSrt.Dispose()
        load_sort = If(result = DialogResult.OK, 1, 0)
    End Function

    Public Sub load_jis()
        Dim fhld As System.Windows.Forms.Form
        Dim frjs As frmMatJis
        fhld = Form.ActiveForm
        frjs = New frmMatJis
        cur_left = fhld.Left : cur_top = fhld.Top
        Call frjs.ShowDialog()
        Call frjs.Dispose()
    End Sub

    Public Sub load_hogo1()
        Dim fhld As System.Windows.Forms.Form
        Dim ffi1 As frmHogo1
        fhld = Form.ActiveForm
        ffi1 = New frmHogo1
        cur_left = fhld.Left : cur_top = fhld.Top
        Call ffi1.ShowDialog()
        Call ffi1.Dispose()
    End Sub

    ''' <summary>
    ''' Prepares svf1 (span, left moment, right moment), svf2 (interval lengths) and svi1(0) (brace
    ''' count) for frmHogo2, using the same interval rules as the diagram in hogo_181.
    ''' </summary>
    Public Sub load_hogo2(ByVal datf1() As Single, ByVal dati() As Integer, ByVal resf() As Single)
        Dim i, n As Integer
        Dim sing1, suml As Single
        Dim fhld As System.Windows.Forms.Form
        Dim ffi2 As frmHogo2
        For i = 0 To Mn
            svf2(i) = 0
        Next

        If dati(0) = 0 Then
            If dati(5) > 0 Then
                n = dati(5)
            Else
                n = dati(10)
            End If

            If n > 0 Then
                ' ReDim clears svf2 and sizes it to at least Mn+1 entries, more when n is larger;
                ' uniform placement passes zero moments.
                ReDim svf2(Math.Max(n, Mn))
                For i = 0 To n
                    svf2(i) = datf1(0) / (n + 1)
                Next
                sing1 = 0
                suml = 0
            End If
        Else
            If dati(5) > 0 Then
                n = dati(5)
                sing1 = 0
                For i = 0 To dati(5) - 1
                    If datf1(4 + i) < EPS Then
                        n = i
                        Exit For
                    Else
                        svf2(i) = datf1(4 + i)
                        sing1 = sing1 + svf2(i)
                    End If
                Next
                svf2(n) = datf1(0) - sing1
            Else
                n = dati(10)
                If n > 0 Then
                    For i = 0 To n
                        svf2(i) = resf(8 + i)
                    Next
                End If
            End If
            ' sing1 first summed the user gaps and is reused here as the left end moment.
            sing1 = resf(6)
            suml = resf(7)
        End If

        svi1(0) = n
        svf1(0) = datf1(0)
        svf1(1) = sing1
        svf1(2) = suml
        fhld = Form.ActiveForm
        ffi2 = New frmHogo2
        cur_left = fhld.Left : cur_top = fhld.Top
        Call ffi2.ShowDialog()
        Call ffi2.Dispose()
    End Sub

    Public Function load_exp_xml() As Integer
        Dim fhld As System.Windows.Forms.Form
        Dim frmExp As frmExpXml
        Dim result As DialogResult
        fhld = Form.ActiveForm
        frmExp = New frmExpXml
        cur_left = fhld.Left : cur_top = fhld.Top
        result = frmExp.ShowDialog()
        Call frmExp.Dispose()
        load_exp_xml = If(result = DialogResult.OK, 1, 0)
    End Function


End Module
