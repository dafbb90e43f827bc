' Holds module-wide tables and settings and runs an earth-pressure design calculation. Main starts
' the program only when get_user_info succeeds, and ext_def fills the bar-name, area and pitch
' tables that the bar selection needs, so it must run first. yoh_150 is the entry point for one
' calculation: it copies and rescales the input, validates it, then hands off to yoh_150_a or
' yoh_150_b depending on opt(14). yoh_150_a puts earth-pressure coefficients in res1 for the
' normal case and res3 for the seismic case. yoh_152 then turns them into section results in
' res2/res4 and chooses or checks bars against the atf and atp tables.
Imports System.Math

Partial Public Module Yoh
    Public Const Dn = 30
    Public Const MAX_RESF = 30
    Public Const KeiErr = 9

    Private Const DATA_BYTE_OLD = 711
    ''' <summary>
    ''' Copied into datsize by ext_def, with DATA_BYTE_OLD going to datsize_old.
    ''' </summary>
    Private Const DATA_BYTE = 741
    Public frmMain As frmYoh

    Public con_use As Single

    Public con_mat As Integer
    Public con_g As Single
    Public load_case As Integer

    Public pr_index(,) As Integer
    Public pr_index_count As Integer

    Public bar_ft(3, 2) As Single
    Public bar_at(11) As Single
    ''' <summary>
    ''' Read by yoh_152 as kei_ft(size index, l_case), with rows lining up with the kei labels and
    ''' column 0 or 1 chosen by the load case.
    ''' </summary>
    Public kei_ft(9, 2) As Single
    Public kei(9) As String
    Public at_n(11) As String
    Public bar_m_c(3) As String
    Public bar_d_c(11) As String
    ''' <summary>
    ''' Indexed (bar size, pitch index). Rows 0 to 8 follow the kei list and columns 0 to 10 follow
    ''' the at_n labels. ext_def fills both atf and atp, and yoh_152 compares demands against them.
    ''' </summary>
    Public atf(8, 10) As Single
    Public atp(8, 10) As Single
    Public svi1(23) As Integer
    Public svf1(7) As Single
    Public svf2(7) As Single
    Public svf3(7) As Single
    Public m_dsp(30) As String


    <STAThread()>
    Public Sub Main()
        ' Startup stops before any form is created when get_user_info returns False.
        If get_user_info() = False Then
            Windows.Forms.Application.Exit()
            Exit Sub
        End If

        Windows.Forms.Application.EnableVisualStyles()
        Windows.Forms.Application.Run(New frmYoh)
    End Sub

    ''' <summary>
    ''' Must run before yoh_152, whose bar selection reads atf and atp. It also resets the concrete,
    ''' load-case and display settings to defaults and ends by calling get_file_name.
    ''' </summary>
    Public Sub ext_def()
        Dim pich As Single
        Dim pitch_ss(10) As Single
        Dim i As Integer, j As Integer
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

        '面積の単位はcm2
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

        ' Index i here matches row i of atf and atp. Mixed entries such as D10D13 pair with the
        ' averaged pitch_ss values at odd indices 1, 3 and 5.
        kei(0) = "   D10"
        kei(1) = "D10D13"
        kei(2) = "   D13"
        kei(3) = "D13D16"
        kei(4) = "   D16"
        kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"


        ' Label j is @ followed by 50 + 25 * j, the same spacing that pich takes in the table
        ' loops below.
        at_n(0) = "@50 "
        at_n(1) = "@75 "
        at_n(2) = "@100"
        at_n(3) = "@125"

        at_n(4) = "@150"
        at_n(5) = "@175"
        at_n(6) = "@200"
        at_n(7) = "@225"
        at_n(8) = "@250"

        at_n(9) = "@275"
        at_n(10) = "@300"


        con_use = 21
        con_g = 24
        con_mat = 0
        load_case = 0

        counter = 0
        current = 0
        mode = 0
        t_count = 0

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        cur_name = ""
        cur_path = ""
        pr_xw = 80
        pr_yw = 48
        PicScale = 0.5

        MainFormWidth = 740
        MainFormHeight = 540

        ' Indices 0, 2, 4, 6, 7 and 8 take the bar_at areas of D10 to D25. Indices 1, 3 and 5 are
        ' midpoints of their neighbours, and indices 9 and 10 are never read.
        pitch_ss(0) = 0.71
        pitch_ss(2) = 1.27
        pitch_ss(4) = 1.99
        pitch_ss(6) = 2.87
        pitch_ss(7) = 3.87
        pitch_ss(8) = 5.07

        pitch_ss(1) = (pitch_ss(0) + pitch_ss(2)) / 2
        pitch_ss(3) = (pitch_ss(2) + pitch_ss(4)) / 2
        pitch_ss(5) = (pitch_ss(4) + pitch_ss(6)) / 2
        pich = 25

        ' pich runs 50, 75, ... 300 as j goes from 0 to 10, so atf(i, j) is the value times 1000
        ' over the spacing. For example, atf(0, 0) = 0.71 * 1000 / 50 = 14.2 and atf(0, 10) = 710
        ' / 300 ≈ 2.37, so values fall as j grows.
        For j = 0 To 10
            pich = pich + 25
            For i = 0 To 8
                atf(i, j) = pitch_ss(i) * 1000 / pich
            Next
        Next
        ''@ 50.  75.  100. 125.  
        ''@ 150.  175.  200.  225.  250.
        ''@ 275.  300.   
        pitch_ss(0) = 3.0
        pitch_ss(2) = 4.0
        pitch_ss(4) = 5.0
        pitch_ss(6) = 6.0
        pitch_ss(7) = 7.0
        pitch_ss(8) = 8.0
        pitch_ss(1) = (pitch_ss(0) + pitch_ss(2)) / 2
        pitch_ss(3) = (pitch_ss(2) + pitch_ss(4)) / 2
        pitch_ss(5) = (pitch_ss(4) + pitch_ss(6)) / 2
        pich = 25

        ' atp uses the same layout, built from the second set of values 3 to 8 with midpoints 3.5,
        ' 4.5 and 5.5. For example, atp(0, 0) = 3 * 1000 / 50 = 60.
        For j = 0 To 10
            pich = pich + 25
            For i = 0 To 8
                atp(i, j) = pitch_ss(i) * 1000 / pich
            Next
        Next

        get_file_name()
    End Sub

    '------------------------------------
    Public Function yoh_150(ByRef datf0() As Single, ByRef bar_pla() As Integer,
                            ByRef opt() As Integer, ByRef res1() As Single,
                            ByRef res2(,) As Single, ByRef res3() As Single, ByRef res4(,) As Single, ByVal kei_mat() As Integer) As Integer
        Dim i As Integer
        ' Works on a local copy, so the scaling below never changes the caller's datf0, which
        ' needs at least 31 elements. yoh_150_a may still alter and restore datf(16) in this copy.
        Dim datf(30) As Single
        For i = 0 To 30
            datf(i) = datf0(i)

        Next i
        ' When unit_si is 1, kn_to_t is applied to the listed loads, and datf(19) and datf(24) are
        ' rescaled by 10 and 0.1.
        If unit_si = 1 Then
            datf(2) = kn_to_t(datf(2))
            datf(3) = kn_to_t(datf(3))
            datf(18) = kn_to_t(datf(18))
            datf(19) = 10 * datf(19)
            datf(20) = kn_to_t(datf(20))
            datf(24) = 0.1 * datf(24)
            datf(25) = kn_to_t(datf(25))
            datf(28) = kn_to_t(datf(28))

        End If
        ' Applied in every unit system: inputs 4 to 13, 15 and 22 are divided by 10. An entry of
        ' 3000 becomes 300 here and 3.0 after the 0.01 factor in yoh_152.
        For i = 4 To 13
            datf(i) = 0.1 * datf(i)
        Next i
        datf(15) = 0.1 * datf(15)
        datf(22) = 0.1 * datf(22)

        Dim err As Integer
        Dim a1 As Single
        Dim b As Single
        Dim zo_x As Single
        Dim t1 As Single
        Dim ang_kappa As Single
        ' Checks run in If/ElseIf order, so only the first failing input reports a message through
        ' err_200. The second block runs only when this one passed.
        If opt(12) = 0 Then
            If datf(0) < 0.001 Then
                err_200(" 土圧係数を入力して下さい ", 0)
                err = 1
            End If
        Else
            If datf(17) < 0.001 Then
                err_200(" 内部摩擦角を入力して下さい ", 0)
                err = 1
            ElseIf opt(12) <> 3 And datf(16) > datf(17) Then
                err_200(" 地盤の傾斜角が内部摩擦角よりも大きい ", 0)
                err = 1

            ElseIf opt(12) = 3 And datf(27) < 0.1 Then
                err_200(" 地盤のかさ上げ高(H0)を入力して下さい ", 0)
                err = 1
            End If

        End If

        If err = 0 Then
            If datf(1) < 0.001 Then
                err_200(" 摩擦係数を入力して下さい ", 0)
                err = 1

            ElseIf datf(15) < -0.1 Then
                err_200(" t3 の値を負にすることはできません ", 0)
                err = 1
            ElseIf opt(16) = 1 And
                datf(6) + datf(7) + datf(8) <= datf(22) Then
                err_200("突起までの距離の値が誤っています", 0)
                err = 1
            ElseIf opt(15) <> 0 Then
                If datf(17) < 0.001 Then
                    err_200("内部摩擦角を入力して下さい", 0)
                    err = 1
                ElseIf datf(21) < 0.001 Then
                    err_200("震度を入力して下さい", 0)
                    err = 1

                Else
                    ' t1 is the angle whose tangent is datf(21). With datf(21) = 0.2 it is about
                    ' 0.197 rad (11.3 degrees), so datf(16) = 20 and datf(17) = 30 fail the first
                    ' check because 31.3 > 30.
                    t1 = Atan(datf(21))
                    b = PI * datf(16) / 180
                    ang_kappa = PI * datf(17) / 180
                    ' a1 is the angle of datf(15) over the height datf(4) + datf(5) - datf(10).
                    ' The second check rejects a1 + t1 + half of datf(17) in radians when the sum
                    ' is above PI / 2.
                    a1 = Atan(datf(15) / (datf(4) + datf(5) - datf(10)))
                    zo_x = ang_kappa / 2

                    If (datf(16) + t1 * 180 / PI) > datf(17) Then
                        err_200(" 地盤の傾斜角が地震時土圧公式の適用外です ", 0)
                        err = 1

                    ElseIf (a1 + zo_x + t1) > (PI / 2) Then
                        err_200(" 震度または内部摩擦角が地震時土圧公式の適用外です ", 0)
                        err = 1
                    End If
                End If
            End If
        End If
        ' A return of 0 means the input was rejected, and res1 to res4 are left unchanged.
        If err = 1 Then
            yoh_150 = 0
            Exit Function
        End If

        '-------------------------------------------------
        If opt(14) = 0 Then
            yoh_150 = yoh_150_a(datf, bar_pla, opt, res1, res2, res3, res4, kei_mat)
        Else
            yoh_150 = yoh_150_b(datf, opt, res1, res2, res3, res4)

        End If
        ' datf(28) is added to element 1 of both result sets only after a successful run, using
        ' its value after unit conversion.
        If yoh_150 = 1 Then
            res1(1) = res1(1) + datf(28)
            res3(1) = res3(1) + datf(28)
        End If

    End Function
    Private Function yoh_150_a(ByRef datf() As Single, ByRef bar_pla() As Integer,
                            ByRef opt() As Integer, ByRef res1() As Single,
                            ByRef res2(,) As Single, ByRef res3() As Single, ByRef res4(,) As Single, ByVal kei_mat() As Integer) As Integer
        Dim i As Integer, j As Integer
        Dim a1 As Single
        Dim sp_ka1 As Single
        Dim s As Single
        Dim t0 As Single
        Dim ka_t2 As Single
        Dim u_ka_t2 As Single

        ' Any near-zero dimension, or a bar centroid distance not below T1 or D1, rejects the
        ' input. The ElseIf chain below names the first failing item in the same order.
        If datf(6) + datf(7) < 0.001 Or datf(4) < 0.001 Or datf(8) < 0.001 _
          Or datf(10) < 0.001 Or datf(3) < 0.001 Or
           datf(8) - datf(12) < 0.001 Or datf(10) - datf(13) < 0.001 _
          Or datf(19) < 0.001 Or datf(20) < 0.001 Then
            If datf(6) + datf(7) < 0.001 Then
                err_400("L1", "L2")
            ElseIf datf(4) < 0.001 Then
                err_300("H1")
            ElseIf datf(8) < 0.001 Then
                err_300("T1")
            ElseIf datf(10) < 0.001 Then
                err_300("D1")
            ElseIf datf(3) < 0.001 Then
                err_300("土の重量")
            ElseIf datf(8) - datf(12) < 0.001 Then
                err_400("T1", "鉄筋の重心位置")
            ElseIf datf(10) - datf(13) < 0.001 Then
                err_400("D1", "鉄筋の重心位置")
            ElseIf datf(19) < 0.001 Then
                err_300("コンクリート強度")
            Else
                err_300("コンクリートの単位重量")
            End If
            yoh_150_a = 0
            Exit Function
        End If

        ' Clears both result sets so that values from an earlier run cannot remain in entries this
        ' run does not set.
        For i = 0 To Rn
            res1(i) = 0
            res3(i) = 0
        Next i
        For i = 0 To 5
            For j = 0 To 3
                res2(i, j) = 0
                res4(i, j) = 0
            Next j
        Next i
        ' sp_ka1 goes to res1(0), and a1 goes to res1(31), which yoh_152 later uses as ut4 for
        ' columns 0 and 1. For opt(12) = 0 or any other value, both take the entered datf(0).
        If opt(12) = 1 Or opt(12) = 2 Then
            Call yoh_ka1(opt(12), datf, sp_ka1, a1, s)
            res1(17) = s
        ElseIf opt(12) = 3 Then
            If datf(16) < 0.001 Or datf(27) < 0.001 Then
                Call yoh_ka1(1, datf, sp_ka1, a1, s)
                res1(17) = s
            Else
                ' With a slope and datf(27) set, yoh_ka2 mode 0 gives a1. sp_ka1 then depends on
                ' whether 100 * datf(27) / Tan(GtoR(datf(16))) falls short of datf(7) + datf(15).
                Call yoh_ka2(0, 0, datf, a1, s, ka_t2)
                If datf(7) > 0.001 Then
                    If 100 * datf(27) / Tan(GtoR(datf(16))) < datf(7) + datf(15) Then
                        u_ka_t2 = datf(16)
                        ' datf(16) is zeroed only for this yoh_ka1 call and restored right after,
                        ' because datf is shared by reference with the seismic block and the later
                        ' design steps. t0 takes the a1 output, so a1 from yoh_ka2 is kept.
                        datf(16) = 0
                        Call yoh_ka1(1, datf, sp_ka1, t0, s)
                        datf(16) = u_ka_t2
                    Else
                        Call yoh_ka2(1, 0, datf, sp_ka1, s, ka_t2)
                        res1(33) = ka_t2
                    End If
                Else
                    ' With datf(7) near zero, both coefficients are the yoh_ka2 mode 0 value.
                    sp_ka1 = a1
                End If
                res1(17) = s
            End If
        Else
            sp_ka1 = datf(0)
            a1 = datf(0)
        End If
        res1(0) = sp_ka1
        res1(31) = a1

        ' The seismic branch mirrors the one above using yoh_ka_e and writes to res3. When opt(12)
        ' = 0, sp_ka1 and a1 still hold datf(0), so res3(0) and res3(31) both get datf(0).
        If opt(15) > 0 Then
            If opt(12) = 1 Or opt(12) = 2 Then
                Call yoh_ka_e(datf, sp_ka1, a1, s)
                res3(17) = s
            ElseIf opt(12) = 3 Then
                If datf(16) < 0.001 Or datf(27) < 0.001 Then
                    Call yoh_ka_e(datf, sp_ka1, a1, s)
                    res3(17) = s
                Else
                    Call yoh_ka2(0, 1, datf, a1, s, ka_t2)
                    If datf(7) > 0.001 Then
                        If 100 * datf(27) / Tan(GtoR(datf(16))) < datf(7) + datf(15) Then
                            u_ka_t2 = datf(16)
                            datf(16) = 0
                            Call yoh_ka_e(datf, sp_ka1, t0, s)
                            datf(16) = u_ka_t2
                        Else
                            Call yoh_ka2(1, 1, datf, sp_ka1, s, ka_t2)
                            res3(33) = ka_t2
                        End If
                    Else
                        sp_ka1 = a1
                    End If
                    res3(17) = s
                End If


            End If

            res3(0) = sp_ka1
            res3(31) = a1

        End If
        ' Module fields are set from this run's input; yoh_152 sets them again from the same
        ' elements.
        con_use = datf(19)
        con_g = datf(20)

        ' Order matters: yoh_152 reads res1 entries 3, 12, 14, 15, 18, 19, 25, 26 and 31, and it
        ' runs only after yoh_des_a and yoh_151.
        Call yoh_des_a(datf, opt, res1, res3)
        Call yoh_151(datf, opt, res1)
        If opt(15) > 0 Then
            Call yoh_151(datf, opt, res3)
        End If
        ' The normal case runs first with l_case 0, so bar_pla already holds its choices when the
        ' seismic call runs. A section marked 1 or -1 is not reselected for l_case 1 and is only
        ' rated again.
        Call yoh_152(datf, bar_pla, opt, res1, res2, kei_mat, 0)
        If opt(15) > 0 Then
            Call yoh_152(datf, bar_pla, opt, res3, res4, kei_mat, 1)
        End If

        yoh_150_a = 1

    End Function
    ''' <summary>
    ''' Checks only H1, T1, T2, soil weight and datf(20), picks coefficients, then runs yoh_des_b
    ''' and yoh_151. res2 and res4 are zeroed and stay zero, since no later call here receives them.
    ''' </summary>
    Private Function yoh_150_b(ByRef datf() As Single, ByRef opt() As Integer, ByRef res1() As Single,
                            ByRef res2(,) As Single, ByRef res3() As Single, ByRef res4(,) As Single) As Integer
        Dim i As Integer, j As Integer
        Dim a1 As Single
        Dim sp_ka1 As Single
        Dim s As Single
        Dim ka_t2 As Single
        If datf(4) < 0.001 Or datf(8) < 0.001 Or datf(9) < 0.001 _
          Or datf(3) < 0.001 Or datf(20) < 0.001 Then
            If datf(4) < 0.001 Then
                err_300("H1")
            ElseIf datf(8) < 0.001 Or datf(9) < 0.001 Then
                err_400("T1", "T2")
            ElseIf datf(3) < 0.001 Then
                err_300("土の重量")
            Else
                err_300("コンクリートの重量")
            End If
            yoh_150_b = 0
            Exit Function
        End If


        For i = 0 To Rn
            res1(i) = 0
            res3(i) = 0
        Next i
        For i = 0 To 5
            For j = 0 To 3
                res2(i, j) = 0
                res4(i, j) = 0
            Next j
        Next i
        If opt(12) = 1 Or opt(12) = 2 Then

            Call yoh_ka1(opt(12), datf, sp_ka1, a1, s)
            res1(17) = s
        ElseIf opt(12) = 3 Then
            If datf(16) < 0.001 Or datf(27) < 0.001 Then
                Call yoh_ka1(1, datf, sp_ka1, a1, s)
            Else
                Call yoh_ka2(0, 0, datf, sp_ka1, s, ka_t2)
                res1(33) = ka_t2
            End If
            res1(17) = s
        Else
            sp_ka1 = datf(0)
        End If
        res1(0) = sp_ka1

        If opt(15) > 0 Then
            If opt(12) = 1 Or opt(12) = 2 Then
                Call yoh_ka_e(datf, sp_ka1, a1, s)
            ElseIf opt(12) = 3 Then
                If datf(16) < 0.001 Or datf(27) < 0.001 Then
                    Call yoh_ka_e(datf, sp_ka1, a1, s)
                Else
                    Call yoh_ka2(0, 1, datf, sp_ka1, s, ka_t2)
                    res1(33) = ka_t2
                End If
            End If

            ' When opt(12) is 0, sp_ka1 keeps datf(0) from above, so res3(0) gets the entered
            ' coefficient.
            res3(0) = sp_ka1
            res3(17) = s
        End If
        con_g = datf(20)
        Call yoh_des_b(datf, opt, res1, res3)
        Call yoh_151(datf, opt, res1)
        If opt(15) > 0 Then
            Call yoh_151(datf, opt, res3)
        End If
        yoh_150_b = 1
    End Function

    '-----------------------------------------

    Private Sub yoh_152(ByRef datf() As Single, ByRef bar_pla() As Integer, ByRef opt() As Integer, ByRef res1() As Single,
                        ByRef res2(,) As Single, ByVal kei_mat() As Integer, ByVal l_case As Integer)
        ' For four sections (columns 0 to 3 of res2), computes a load resultant in row 2 and its
        ' moment in row 0, plus three scaled demands in rows 1, 3 and 4. For each section it then
        ' picks a bar size and pitch or rates the bar given in bar_pla, writing the rating in row
        ' 5.
        Dim i As Integer, j As Integer

        Dim a1 As Single, f11 As Single, f12 As Single
        Dim u4 As Single, ut3 As Single, ut2 As Single, ut4 As Single

        Dim kei_fti(3) As Single
        ' These run before kei_ft is read in the bar lookup below.
        Call set_bar_ft1(bar_ft, 0)
        Call bar_310(kei_mat)

        con_use = datf(19)
        con_g = datf(20)
        Dim H1, H2, l1, l2, T1, t2,
        D1, D2, T1_tt As Single
        Dim tt_dd As Single
        H1 = 0.01 * datf(4)
        H2 = 0.01 * datf(5)
        l1 = 0.01 * datf(6)
        l2 = 0.01 * datf(7)
        T1 = 0.01 * datf(8)
        t2 = 0.01 * datf(9)
        D1 = 0.01 * datf(10)
        D2 = 0.01 * datf(11)
        ' tt_dd, the mean of D1 and D2, times phi and a length gives the uniform deductions for
        ' columns 2 and 3.
        tt_dd = (D1 + D2) / 2

        Dim zd_h, zd_x As Single
        ' zd_h is the height used by columns 0 and 1. T1_tt is the full width l1 + l2 + T1 over
        ' which the base distribution runs.
        zd_h = H1 + H2 - D1
        zd_x = H1 + H2

        T1_tt = l1 + l2 + T1
        Dim phi As Single

        '----------------
        phi = con_g
        ut4 = res1(31)
        Dim ac1 As Single
        ' res1(19) is added only for l_case 0; the seismic run uses 0.
        If l_case = 0 Then
            ac1 = res1(19)
        Else
            ac1 = 0
        End If
        ' Below 1/6, the distribution is linear from ut2 at the l1 end to ut3 at the l2 end, and
        ' f11 and f12 are its values at l1 and l1 + T1. For example, ut2 = 20, ut3 = 10, T1_tt = 4
        ' and l1 = 1 give f11 = 17.5, res2(2, 2) = 18.75 and res2(0, 2) ≈ 9.58 before deductions.
        If res1(25) < 0.16666666666666666 Then
            ut2 = res1(14)
            ut3 = res1(15)
            f11 = ut3 + (ut2 - ut3) / T1_tt * (T1_tt - l1)
            f12 = ut3 + (ut2 - ut3) / T1_tt * (T1_tt - l1 - T1)

            res2(0, 2) = f11 * l1 * l1 / 2 + (ut2 - f11) * l1 * l1 / 3
            ' Column 3 uses the same line from f12 to ut3 over l2. It then subtracts the uniform
            ' load res1(3) plus the tt_dd self-weight, and the end load res1(18) + ac1.
            res2(0, 3) = ut3 * l2 * l2 / 2 + (f12 - ut3) * l2 * l2 / 6
            res2(0, 3) = res2(0, 3) - (res1(3) + phi * tt_dd * l2) * l2 / 2
            res2(0, 3) = res2(0, 3) - (res1(18) + ac1) * l2

            res2(2, 2) = f11 * l1 + (ut2 - f11) * l1 / 2
            res2(2, 3) = ut3 * l2 + (f12 - ut3) * l2 / 2 - (res1(3) + phi * tt_dd * l2 + res1(18) + ac1)
        Else
            ' Otherwise the distribution is a triangle of length a1 = 3 * res1(12), falling from
            ' ut2 to zero. With res1(12) = 1, ut2 = 30 and l1 = 1, this gives a1 = 3 and f11 = 20.
            ut2 = res1(14)
            a1 = 3 * res1(12)
            If l1 > 0.1 And l1 < a1 Then
                f11 = ut2 * (a1 - l1) / a1
                res2(0, 2) = f11 * l1 * l1 / 2 + (ut2 - f11) * l1 * l1 / 3
                res2(2, 2) = f11 * l1 + (ut2 - f11) * l1 / 2
            ElseIf l1 > a1 Then
                res2(0, 2) = ut2 * a1 / 2 * (l1 - a1 / 3)
                res2(2, 2) = ut2 * a1 / 2
            End If
            ' Column 3 gets only the part of the triangle beyond l1 + T1. When f12 is 0.1 or less,
            ' column 3 stays zero with no deduction.
            If l2 > 0.1 Then
                f12 = ut2 * (a1 - l1 - T1) / a1
                If f12 > 0.1 Then
                    res2(0, 3) = f12 * (a1 - l1 - T1) * (a1 - l1 - T1) / 6
                    res2(0, 3) = res2(0, 3) - (res1(3) + phi * tt_dd * l2) * l2 / 2
                    res2(0, 3) = res2(0, 3) - (res1(18) + ac1) * l2
                    res2(2, 3) = f12 * (a1 - l1 - T1) / 2 - (res1(3) + phi * tt_dd * l2 + res1(18) + ac1)
                End If
            End If
        End If

        ' opt(13) = 1 adds res1(26) to the self-weight deducted over l1.
        If opt(13) = 1 Then
            res2(0, 2) = res2(0, 2) - (res1(26) + phi * tt_dd * l1) * l1 / 2
            res2(2, 2) = res2(2, 2) - (res1(26) + phi * tt_dd * l1)
        Else
            res2(0, 2) = res2(0, 2) - phi * tt_dd * l1 * l1 / 2
            res2(2, 2) = res2(2, 2) - phi * tt_dd * l1
        End If
        ' u4 is zd_h times (1 - datf(14)), and ut3 is reused for the thickness interpolated
        ' between datf(9) and datf(8). For example, datf(14) = 0.5, zd_h = 4, datf(8) = 40 and
        ' datf(9) = 30 give u4 = 2 and ut3 = 35, which sets the column 1 depth below.
        u4 = zd_h * (1 - datf(14))
        ut3 = datf(9) + (datf(8) - datf(9)) * (1 - datf(14))
        ' Columns 0 and 1 take a triangular load of slope ut4 * datf(3) over heights zd_h and u4,
        ' with moment h^3/6 and resultant h^2/2. The normal case adds a uniform datf(2) term.
        res2(0, 0) = ut4 * datf(3) * zd_h * zd_h * zd_h / 6
        res2(0, 1) = ut4 * datf(3) * u4 * u4 * u4 / 6
        res2(2, 0) = ut4 * datf(3) * zd_h * zd_h / 2
        res2(2, 1) = ut4 * datf(3) * u4 * u4 / 2
        If l_case = 0 Then
            res2(0, 0) = res2(0, 0) + ut4 * datf(2) * zd_h * zd_h / 2
            res2(0, 1) = res2(0, 1) + ut4 * datf(2) * u4 * u4 / 2
            res2(2, 0) = res2(2, 0) + ut4 * datf(2) * zd_h
            res2(2, 1) = res2(2, 1) + ut4 * datf(2) * u4
        End If

        ' When opt(18) is 0, res1(32) gets an angle in degrees. It is datf(16) for opt(12) = 2
        ' with a slope; otherwise it is the angle of datf(15) over H1 + H2 plus 2/3 of datf(17),
        ' or plus half of datf(17) in the seismic run. In all other cases the earlier res1(32) is
        ' kept.
        If opt(18) = 0 Then
            If l_case = 0 Then
                If opt(12) = 2 And datf(16) > 0.001 Then
                    res1(32) = datf(16)
                ElseIf opt(12) = 1 Or opt(12) = 3 Then
                    f11 = Atan(datf(15) / (datf(4) + datf(5)))
                    res1(32) = RtoG(f11) + 2 * datf(17) / 3
                End If

            Else
                f11 = Atan(datf(15) / (datf(4) + datf(5)))
                res1(32) = RtoG(f11) + datf(17) / 2
            End If
        End If


        ' Only rows 0 and 2 of columns 0 and 1 are scaled by the cosine of res1(32).
        a1 = Cos(GtoR(res1(32)))
        res2(0, 0) = res2(0, 0) * a1
        res2(0, 1) = res2(0, 1) * a1
        res2(2, 0) = res2(2, 0) * a1
        res2(2, 1) = res2(2, 1) * a1
        ' The seismic run adds datf(21) terms over heights zd_h and u4: a resultant of phi * h *
        ' (T1 + t2) * datf(21) / 2, and a moment of phi * h^2 * (T1 + 2 * t2) * datf(21) / 6.
        If l_case = 1 Then
            res2(2, 0) = res2(2, 0) + phi * zd_h * (T1 + t2) * datf(21) / 2
            res2(2, 1) = res2(2, 1) + phi * u4 * (T1 + t2) * datf(21) / 2
            res2(0, 0) = res2(0, 0) + phi * zd_h * zd_h * (T1 + 2 * t2) * datf(21) / 6
            res2(0, 1) = res2(0, 1) + phi * u4 * u4 * (T1 + 2 * t2) * datf(21) / 6
        End If

        ''''''''''''''''''''''''''''''''''''''
        res2(4, 0) = res2(2, 0) * 1000! / (100 * (datf(8) - datf(12)) * 0.875)
        ' Row 4 divides each resultant by 0.875 times the depth datf(8) - datf(12), ut3 - datf(12)
        ' or datf(10) - datf(13). yoh_150_a requires the first and last of these depths to be at
        ' least 0.001.
        res2(4, 1) = res2(2, 1) * 1000! / (100 * (ut3 - datf(12)) * 0.875)
        res2(4, 2) = res2(2, 2) * 1000! / (100 * (datf(10) - datf(13)) * 0.875)
        res2(4, 3) = res2(2, 3) * 1000! / (100 * (datf(10) - datf(13)) * 0.875)


        ' kei_fti(i) takes the row for the size already in bar_pla(i + 4), or the opt(3 * i) size
        ' when none is set, in the column for this load case.
        For i = 0 To 3
            If bar_pla(i + 4) <= 0 Then
                kei_fti(i) = kei_ft(opt(3 * i), l_case)
            Else
                kei_fti(i) = kei_ft(bar_pla(i + 4), l_case)
            End If
        Next
        ' Row 1 is the demand compared with atf below: the moment divided by kei_fti times the
        ' same 0.875 times depth.
        res2(1, 0) = 100 * res2(0, 0) / (kei_fti(0) * (datf(8) - datf(12)) * 0.875)
        res2(1, 1) = 100 * res2(0, 1) / (kei_fti(1) * (ut3 - datf(12)) * 0.875)
        res2(1, 2) = 100 * res2(0, 2) / (kei_fti(2) * (datf(10) - datf(13)) * 0.875)
        res2(1, 3) = 100 * res2(0, 3) / (kei_fti(3) * (datf(10) - datf(13)) * 0.875)

        Dim u_sfa1_ft As Single
        Dim u_sfa3_ft As Single
        ' The default limit is con_use / 10 capped at 13.5 + con_use / 25, so con_use = 21 gives
        ' 2.1; the cap only applies above con_use = 225. Column 3 switches to con_use / 15 when
        ' its moment is negative and datf(10) - datf(13) exceeds 30. The seismic run multiplies
        ' both limits by 1.5.
        If user_mat = 0 Then
            u_sfa1_ft = con_use / 10
            If u_sfa1_ft > (13.5 + con_use / 25) Then
                u_sfa1_ft = 13.5 + con_use / 25
            End If
            u_sfa3_ft = u_sfa1_ft
            If res2(0, 3) < 0 And datf(10) - datf(13) > 30 Then
                u_sfa3_ft = con_use / 15
                If u_sfa3_ft > (9 + 2 * con_use / 75) Then
                    u_sfa3_ft = 9 + 2 * con_use / 75
                End If
            End If
            If l_case = 1 Then
                u_sfa1_ft = 1.5 * u_sfa1_ft
                u_sfa3_ft = 1.5 * u_sfa3_ft
            End If
        Else
            ' The user value comes from user_con(2 + l_case), times 10 when unit_si is 1, and is
            ' used for all four columns.
            u_sfa1_ft = user_con(2 + l_case)
            If unit_si = 1 Then
                u_sfa1_ft = 10 * u_sfa1_ft
            End If
            u_sfa3_ft = u_sfa1_ft
        End If
        res2(3, 0) = 1000! * res2(2, 0) / (u_sfa1_ft * (datf(8) - datf(12)) * 0.875)
        res2(3, 1) = 1000! * res2(2, 1) / (u_sfa1_ft * (ut3 - datf(12)) * 0.875)
        res2(3, 2) = 1000! * res2(2, 2) / (u_sfa1_ft * (datf(10) - datf(13)) * 0.875)

        res2(3, 3) = 1000! * res2(2, 3) / (u_sfa3_ft * (datf(10) - datf(13)) * 0.875)
        ' Rows 1, 3 and 4 are made non-negative for the table comparisons, while rows 0 and 2 keep
        ' their sign. The res2(0, 3) sign test above runs before this step.
        For i = 0 To 3
            For j = 0 To 4
                If j = 0 Or j = 2 Then GoTo NEXT_DD
                If res2(j, i) < 0 Then
                    res2(j, i) = -res2(j, i)
                End If
NEXT_DD:
            Next
        Next

        ' bar_pla(i) = 0 asks for a choice, and 1 means a size is set in bar_pla(4 + i) and a
        ' pitch index in bar_pla(8 + i). A negative value skips the section, including row 5.
        For i = 0 To 3
            If bar_pla(i) >= 0 Then
                If bar_pla(i) = 0 Then
                    ' Table values fall as the pitch index grows, so a demand that exceeds either
                    ' table at opt(3 * i + 1) fails at every later pitch, and the section is
                    ' marked -1.
                    If res2(1, i) > atf(opt(3 * i), opt(3 * i + 1)) Or
                    res2(3, i) > atp(opt(3 * i), opt(3 * i + 1)) Then
                        bar_pla(i) = -1
                    Else
                        ' The loop has no exit, so the last index that passes both strict tests is
                        ' kept, which is the widest passing spacing. For example, with size 0 and
                        ' a row 1 demand of 5, j = 3 passes (710 / 125 = 5.68) and j = 4 fails
                        ' (4.73).
                        For j = opt(3 * i + 1) To opt(3 * i + 2)
                            If (res2(1, i) < atf(opt(3 * i), j) And
                                res2(3, i) < atp(opt(3 * i), j)) Then
                                bar_pla(i) = 1
                                bar_pla(4 + i) = opt(3 * i)
                                bar_pla(8 + i) = j
                            End If
                        Next
                    End If
                End If
                If bar_pla(i) <> -1 Then
                    ' Row 5 is the demand divided by the table value for the chosen bar, so a
                    ' result below 1 is within the table.
                    res2(5, i) = res2(1, i) / atf(bar_pla(4 + i), bar_pla(8 + i))
                End If
            End If
        Next

    End Sub

End Module
