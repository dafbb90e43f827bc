' Computes allowable bearing capacities for a list of up to sixteen piles, then prints, exports
' and re-imports them, for three pile kinds: cast-in-place, precast PC/PHC and steel pipe. Inputs
' live in the shared arrays datq, opt, dati and datf, and ext_def must fill the alf and alm tables
' before any calculation. pile_f_121, pile_f_122 or pile_f_123 (chosen by kind) then fill resf row
' by row. pile_f_180 (screen, printer or PDF through pile_f_pdf) and pile_f_191 (XML) read the
' same arrays back, each decoding p_w from opt again. pile_f_200 restores only the inputs from
' XML, after pile_f_init has cleared them.
Option Explicit On

Imports System.Diagnostics
Imports System.Xml
Imports System.Drawing.Printing
Imports C1.C1Pdf

Public Module Pile_f

    '定数の定義

    Public Const MP As Integer = 15         '杭符号（０～１５）
    ''' <summary>
    ''' Upper index of datq. From the printing and XML code, its slots are 0 N, 1 α, 2 Ns, 3 Ls, 4
    ''' qu, 5 Lc, 6 γ, 7 pile length and 8 the embedment-depth ratio used for steel piles.
    ''' </summary>
    Public Const Dn As Integer = 8         '計算データ最大数
    ''' <summary>
    ''' Upper column index of resf: 0 R1, 1 R2, 2 W, 3 Ra, 4 L/d, 5 L/d reduction, 6 Ra1, 7 Ra2, 8 β
    ''' (cast-in-place) or the welded-joint reduction (precast and steel).
    ''' </summary>
    Public Const Rn As Integer = 8         '結果データ最大数

    '変数の定義

    Public c_n As Integer           '許容応力度: N
    ''' <summary>
    ''' Encoded pile kind. 0 or 1 means cast-in-place grade A or B. For precast piles the tens digit
    ''' is opt(1) (0 gives values below 11, printed as driven), and p_w Mod 10 from 1 to 4 prints as
    ''' PC, otherwise PHC. 99 means steel pipe.
    ''' </summary>
    Public p_w As Integer           '杭の種類 
    Public c_def As Integer         'アクティブシートのディフォールトセット値
    ''' <summary>
    ''' Coefficients on Ns·Ls and qu·Lc in the friction term; pile_f_init sets 3.3 and 0.5.
    ''' </summary>
    Public c_n1, c_n2 As Single       '許容応力度: Ns,qu
    Public datq(Dn) As Single         '入力データ
    ''' <summary>
    ''' opt(0) is the kind (0 or 1 cast-in-place grade, 2 PHC formula, 3 PC formula, 4 steel).
    ''' opt(1) is the method digit and opt(2) the precast grade. opt(3)=1 takes Ra2 from dat0.
    ''' opt(4)=2 disables the cast-in-place L/d reduction. opt(5)≠0 zeroes precast Ra2. opt(6) picks
    ''' the steel grade.
    ''' </summary>
    Public opt(6) As Integer        '入力データ（選択項目）
    ''' <summary>
    ''' Columns per pile: 0 outer diameter in mm, 1 second diameter (cast-in-place) or plate
    ''' thickness (steel), 2 number of welded joints, 3 design value. A zero in column 0 ends the
    ''' pile list for every routine here.
    ''' </summary>
    Public dati(MP, 3) As Integer   '入力データ（杭径等）
    ''' <summary>
    ''' Neighbouring-pile reduction factor per pile. pile_f_121 multiplies Ra1 and Ra2 by it and
    ''' replaces values below 0.001 with 1.
    ''' </summary>
    Public datf(MP) As Single
    ''' <summary>
    ''' Indexed by p_w (0 or 1) and multiplied by the base area when opt(3)=1 to give Ra2 for
    ''' cast-in-place piles.
    ''' </summary>
    Public dat0(1) As Single        'テーブルのデータ

    Public resf(MP, Rn) As Single     '計算結果

    Public con_use As Single        'コンクリート使用量（隣接杭なし）
    Public con_mat As Integer       'コンクリート強度

    ''' <summary>
    ''' Read by pile_f_121 as five rows of fourteen: the row is 9 - integer L/d and the column is
    ''' (diameter\10 - 70)\10. For example kk=5 and a 2000 mm pile give 14*4+13 = 69, the last slot.
    ''' </summary>
    Public l_d(69) As Integer
    ''' <summary>
    ''' Four groups of nine, indexed 9*(p_w*2 + kn) + (de-70)\10. Group 0 is p_w 0 with α=1, group 1
    ''' is p_w 0 with α&lt;1, groups 2 and 3 are the same for p_w 1. The nine steps cover de 70 to
    ''' 150.
    ''' </summary>
    Public alf(35) As Integer
    ''' <summary>
    ''' Ten groups of six. The group is precast grade idx 1 to 10 and the position is diameter class
    ''' h 0 to 5. pile_f_122 also reads alm(h) directly, that is group 1, for Ra2 of driven piles.
    ''' </summary>
    Public alm(59) As Integer

    '***********************************************************************************
    '   (Main)
    '   手順　：スタートアップフォーム呼び出し
    '***********************************************************************************

    Sub Main()

        '利用者認証

        If get_user_info() = False Then
            Application.Exit()
            Exit Sub
        End If

        ' Visual styles are enabled before the first form is created, because Application.Run
        ' builds the main form immediately afterwards.
        Application.EnableVisualStyles()
        Application.Run(New frmPile_f)

    End Sub

    '***********************************************************************************
    '   (ext_def)
    '   手順　：初期設定（他）
    '***********************************************************************************

    Sub ext_def()

        '初期設定（他）

        counter = 0             'アクティブシート数
        current = 0             '開かれているシート数
        mode = 0                '編集モード
        t_count = 0             'タブコントロール選択

        cur_name = ""           'アクティブシートのファイル名称
        cur_path = ""           'アクティブシートのパス名称

        ' Report width in character columns; pile_f_pdf sets the same 80 before laying out a page.
        pr_xw = 80              '用紙の幅
        PicScale = 1.0          'ズームスケール
        MainFormWidth = 620
        MainFormHeight = 500

        '杭データテーブル
        ' 場所打ち杭

        alf(0) = 100
        alf(1) = 130
        alf(2) = 160
        alf(3) = 200
        alf(4) = 240
        alf(5) = 280
        alf(6) = 330
        alf(7) = 385
        alf(8) = 440

        ' alf(9..17) is the second group, used when p_w is 0 and α is below 1 (kn=1).
        alf(9) = 85
        alf(10) = 110
        alf(11) = 135
        alf(12) = 170
        alf(13) = 205
        alf(14) = 240
        alf(15) = 280
        alf(16) = 325
        alf(17) = 375

        ' alf(18..26) and the following alf(27..35) serve p_w 1, first with kn 0 and then with kn
        ' 1.
        alf(18) = 85
        alf(19) = 110
        alf(20) = 135
        alf(21) = 170
        alf(22) = 205
        alf(23) = 240
        alf(24) = 280
        alf(25) = 325
        alf(26) = 375

        '場所打ち２（φ～３０，７５～９５）

        alf(27) = 75
        alf(28) = 95
        alf(29) = 120
        alf(30) = 150
        alf(31) = 175
        alf(32) = 210
        alf(33) = 245
        alf(34) = 285
        alf(35) = 330

        'テーブルのデータ

        alm(0) = 45
        ' alm(0..5) is grade group 1 and each later run of six is the next grade. pile_f_122 reads
        ' alm(6*(idx-1)+h).
        alm(1) = 60
        alm(2) = 80
        alm(3) = 100
        alm(4) = 130
        alm(5) = 160
        alm(6) = 35
        alm(7) = 45
        alm(8) = 65
        alm(9) = 75
        alm(10) = 90
        alm(11) = 130
        alm(12) = 15
        alm(13) = 20
        alm(14) = 30
        alm(15) = 40
        alm(16) = 45
        alm(17) = 70
        alm(18) = 10
        alm(19) = 10
        alm(20) = 15
        alm(21) = 20
        alm(22) = 25
        alm(23) = 35
        alm(24) = 70
        alm(25) = 80
        alm(26) = 105
        alm(27) = 130
        alm(28) = 165
        alm(29) = 225
        alm(30) = 65
        alm(31) = 85
        alm(32) = 105
        alm(33) = 130
        alm(34) = 165
        alm(35) = 230
        alm(36) = 60
        alm(37) = 75
        alm(38) = 90
        alm(39) = 115
        alm(40) = 145
        alm(41) = 200
        alm(42) = 50
        alm(43) = 65
        alm(44) = 75
        alm(45) = 100
        alm(46) = 125
        alm(47) = 170
        alm(48) = 40
        alm(49) = 50
        alm(50) = 60
        alm(51) = 80
        alm(52) = 100
        alm(53) = 140
        alm(54) = 30
        alm(55) = 40
        alm(56) = 50
        alm(57) = 65
        alm(58) = 80
        alm(59) = 115


        'ファイル名称設定

        get_file_name()

    End Sub

    '***********************************************************************************
    '   (pile_f_121)
    '   手順　：算定
    '***********************************************************************************

    Function pile_f_121() As Integer

        ' Cast-in-place calculation. It returns 0 without computing when the first pile has no
        ' diameter. Otherwise it fills resf for each listed pile and returns 1, including when a
        ' diameter error stops the loop early; piles before that point keep their results.
        Dim dk, dh As Single
        Dim kk As Integer
        Dim dz, de As Integer
        Dim ddk As Single
        Dim kn, i, k As Integer
        Dim L, L1, L2, dT, dT0 As Single

        pile_f_121 = 0

        ' All rows are cleared first, so rows after the last pile, and columns skipped for small
        ' or short piles, read as zero in the report and XML.
        For i = 0 To MP
            For k = 0 To Rn : resf(i, k) = 0 : Next k
        Next i

        '入力チェック

        If dati(0, 0) <> 0 Then
            ' Only the first limit exceeded is reported. The calculation still runs, with each
            ' value clamped to its limit on the following lines.
            If datq(0) > 60.001 Then
                err_200("「N」の値は60を超えることは出来ません", 0)
            ElseIf datq(2) > 30.001 Then
                err_200("「Ns」の値は30を超えることは出来ません", 0)
            ElseIf datq(4) > 200.001 Then
                err_200("「qu」の値は200を超えることは出来ません", 0)
            End If
            L = datq(0) : If L > 60 Then L = 60
            L1 = datq(2) : If L1 > 30.001 Then L1 = 30
            ' Friction inputs become c_n1·Ns·Ls and c_n2·qu·Lc. For example Ns=10, Ls=5 with c_n1
            ' 3.3 gives 165.
            L1 = c_n1 * L1 * datq(3)
            L2 = datq(4) : If L2 > 200.001 Then L2 = 200
            L2 = c_n2 * L2 * datq(5)
            kn = 0
            ' An α below 1 sets kn, which selects the second alf group of a pair and the 0.85
            ' factor for large diameters.
            If datq(1) < 0.999F Then kn = 1
            p_w = opt(0)
        Else
            Exit Function
        End If

        '算定（roop）

        For i = 0 To MP
            If dati(i, 0) = 0 Then Exit For
            ' An undersized diameter ends the loop, so later piles stay zeroed, but the function
            ' still returns 1.
            If dati(i, 0) < 200 Then err_200("径が200mm以下の杭は取り扱えません", 0) : Exit For
            ' A missing neighbour factor is written back to datf as 1, so the report and XML show
            ' 1.00 afterwards.
            If datf(i) < 0.001F Then datf(i) = 1
            dk = CSng(0.001 * dati(i, 0))       '外径(m)
            dh = CSng(0.001 * dati(i, 1))       '内径(m)
            ' Without a second diameter, the tip area is based on the outer diameter.
            If dh < 0.001F Then dh = dk

            ' β falls linearly above 1.5 m. For example dh=2.0 gives 1 - 0.3*0.5/2.5 = 0.94, and
            ' dh=4.0 gives 0.7.
            If (dh > 1.501F) Then
                resf(i, 8) = CSng(1 - 0.3 * (dh - 1.5) / 2.5)   'β
            Else
                resf(i, 8) = 1.0
            End If

                                                    'R1
            resf(i, 0) = c_n * L * datq(1) * resf(i, 8)
            ' R1 = c_n·N·α·β·(π·dh²/4)/3. For example 150·60·1·1·0.7854/3 gives about 2356 for a
            ' 1.0 m base.
            resf(i, 0) = CSng(resf(i, 0) * CSng(Math.PI) * dh * dh / 4.0 / 3.0)

                                                    'R2
            resf(i, 1) = CSng((L1 + L2) * dk * CSng(Math.PI) / 3.0)

                                                    'W
            resf(i, 2) = CSng(datq(6) * (CSng(Math.PI) * dk * dk / 4.0) * datq(7))

            ' Ra subtracts the self-weight W (γ × shaft area × length) from tip plus friction.
            resf(i, 3) = resf(i, 0) + resf(i, 1) - resf(i, 2)           'Ra
            resf(i, 4) = CSng(datq(7) / dk)                             'L/d
            ' kk is L/d truncated, for example 7.6 becomes 7. It chooses the l_d row, and ddk
            ' below keeps the fraction.
            kk = CInt(Int(resf(i, 4)))

                                                    '低減率

            dz = dati(i, 0) \ 10
            ' Diameters under 700 mm, L/d under 5, or p_w 1 above 1500 mm jump straight to the
            ' clamping loop. Ra1, Ra2 and the reduction then stay 0 and datf is not applied.
            If dz < 70 Or kk < 5 Then GoTo L1
            If dz > 150 And p_w = 1 Then GoTo L1

            ' The table is looked up with the larger of the two diameters.
            If dati(i, 1) > dati(i, 0) Then
                de = dati(i, 1) \ 10
            Else
                de = dati(i, 0) \ 10                   'Ra2
            End If

            If opt(3) = 1 Then
                resf(i, 7) = CSng(dat0(p_w) * (dh * dh * CSng(Math.PI) / 4.0))
            ElseIf de <= 150 Then
                ' Example: p_w 1, kn 0, de 100 gives index 9*2+3 = 21, so alf(21)=170, which
                ' becomes 1700 when unit_si is 1.
                resf(i, 7) = alf(9 * (p_w * 2 + kn) + (de - 70) \ 10)
                If unit_si = 1 Then resf(i, 7) = 10 * resf(i, 7)
            Else
                ' Above 1500 mm, Ra2 is 250 times the base area in m², scaled by 0.85 for α<1 and
                ' by 10 when unit_si is 1.
                resf(i, 7) = CSng(250 * (dh * dh * CSng(Math.PI) / 4.0))
                If kn = 1 Then resf(i, 7) = CSng(resf(i, 7) * 0.85)
                If unit_si = 1 Then resf(i, 7) = 10 * resf(i, 7)
            End If

            ' The L/d reduction applies only when opt(4) is not 2 and L/d is below 10; otherwise
            ' resf(i,5) stays 0.
            If opt(4) <> 2 And kk < 10 Then

                If dz <= 200 Then

                    ddk = resf(i, 4) - kk
                    ' dT is the l_d entry for the current integer L/d. dT0 is its difference from
                    ' the entry for kk+1, so the next line interpolates linearly across the
                    ' fractional part.
                    dT = l_d(14 * (9 - kk) + (dz - 70) \ 10)

                    ' At kk=9 there is no row for 10, so dT0=dT makes the reduction fall to zero
                    ' as L/d reaches 10.
                    If kk = 9 Then
                        dT0 = dT
                    Else
                        dT0 = dT - l_d(14 * (8 - kk) + (dz - 70) \ 10)
                    End If

                    ' Example: dT 40, dT0 10, ddk 0.5 gives 0.1*(40 - 5) = 3.5.
                    resf(i, 5) = CSng(0.1 * (dT - ddk * dT0))
                    If unit_si = 1 And opt(4) = 0 Then resf(i, 5) = 10 * resf(i, 5)
                Else
                    ' Diameters above 2000 mm use 10·area·(10-kk), then ×10. For example 2.1 m and
                    ' kk 7 give 10·3.4636·3 ≈ 103.9, then 1039.
                    resf(i, 5) = CSng(10.0 * dk * dk * CSng(Math.PI) / 4.0 * (10 - kk))
                    resf(i, 5) = 10 * resf(i, 5)
                End If

            End If

            ' Ra1 scales Ra by the neighbour factor. Ra2 subtracts the L/d reduction from the
            ' table value before scaling.
            resf(i, 6) = datf(i) * resf(i, 3)
            resf(i, 7) = datf(i) * (resf(i, 7) - resf(i, 5))

' Also the GoTo target for skipped piles: any negative result, such as Ra when W exceeds R1+R2, is
' shown as 0.
L1:         For k = 0 To Rn
                If resf(i, k) < 0.0 Then resf(i, k) = 0
            Next k

        Next i

        pile_f_121 = 1

    End Function

    '***********************************************************************************
    '   (pile_f_122)
    '   手順　：算定
    '***********************************************************************************

    Function pile_f_122() As Integer

        ' Precast PC/PHC calculation. It follows the same clearing, checking and
        ' stop-at-zero-diameter pattern as pile_f_121, but has no α, β or W, and both Ra1 and Ra2
        ' come from tables indexed by diameter class.
        Dim dk, wt As Single
        Dim dz, h As Integer
        Dim dalm(2, 5) As Integer
        Dim i, k As Integer
        Dim ks As Single
        Dim idx As Integer
        Dim L, L1, L2 As Single

        pile_f_122 = 0

        For i = 0 To MP
            For k = 0 To Rn : resf(i, k) = 0 : Next k
        Next i

        '入力チェック

        If dati(0, 0) <> 0 Then

            'データ設定

            dalm(0, 0) = 29
            dalm(0, 1) = 40
            dalm(0, 2) = 52
            dalm(0, 3) = 66
            dalm(0, 4) = 82
            dalm(0, 5) = 118

            dalm(1, 0) = 24
            dalm(1, 1) = 32
            dalm(1, 2) = 42
            dalm(1, 3) = 53
            dalm(1, 4) = 65
            dalm(1, 5) = 94

            dalm(2, 0) = 18
            dalm(2, 1) = 24
            dalm(2, 2) = 31
            dalm(2, 3) = 40
            dalm(2, 4) = 49
            dalm(2, 5) = 71

            ' Same encoding as pile_f_180 and pile_f_191. For example opt(0)=2, opt(1)=1, opt(2)=0
            ' gives p_w 15.
            If opt(0) = 2 Then
                p_w = 5 + 10 * opt(1) + opt(2)
            Else
                p_w = 2 + 10 * opt(1) + opt(2)
            End If

            L = datq(0)
            L1 = datq(2)
            L2 = datq(4)
            If L > 60.001 Then
                err_200("「N」の値は60を超えることは出来ません", 0)
            ElseIf L1 > 30.001 Then
                err_200("「Ns」の値は30を超えることは出来ません", 0)
            ElseIf L2 > 200.001 Then
                err_200("「qu」の値は200を超えることは出来ません", 0)
            End If

            If L > 60 Then L = 60
            If L1 > 30 Then L1 = 30
            If L2 > 200 Then L2 = 200

            L1 = c_n1 * L1 * datq(3)
            L2 = c_n2 * L2 * datq(5)
            ' idx is the grade position 1 to 10, with Mod 10 = 0 mapped to 10. It selects the alm
            ' group and the L/d limit ks (80 below idx 5, 85 from 5 on).
            idx = p_w Mod 10
            If idx = 0 Then idx = 10

            If idx < 5 Then
                ks = 80.0
            Else
                ks = 85.0
            End If

        Else
            Exit Function
        End If

        '算定（roop）

        For i = 0 To MP

            If dati(i, 0) = 0 Then Exit For
            If dati(i, 0) < 200 Then err_200("径が200mm以下の杭は取り扱えません　", 0) : Exit For

            dk = CSng(0.001 * dati(i, 0))       '外径(m)
            ' R1 uses the full outer-diameter area with no α or β, and Ra on the next lines has no
            ' self-weight term.
            resf(i, 0) = CSng(c_n * L * (CSng(Math.PI) * dk * dk / 4.0) / 3.0)
            resf(i, 1) = CSng((L1 + L2) * dk * CSng(Math.PI) / 3.0)
            resf(i, 3) = resf(i, 0) + resf(i, 1)                'Ra
            resf(i, 4) = CSng(datq(7) / dk)                     'L/d
            dz = dati(i, 0) \ 10

            ' Only diameters of 300, 350, 400, 450, 500 and 600 mm have table entries. Any other
            ' value gives h=6, which skips the table step below.
            Select Case dz
                Case 30
                    h = 0
                Case 35
                    h = 1
                Case 40
                    h = 2
                Case 45
                    h = 3
                Case 50
                    h = 4
                Case 60
                    h = 5
                Case Else
                    h = 6
            End Select

            ' Piles beyond ks+25 in L/d, or of an untabled diameter, keep R1, R2, Ra and L/d but
            ' get zero Ra1 and Ra2.
            If resf(i, 4) > ks + 25 Or h > 5 Then GoTo L1

            ' Driven piles (p_w<11) take Ra2 from alm(h). Embedded piles interpolate between dalm
            ' rows by N, and get 0 below N 30.
            If opt(5) = 0 Then
                If p_w < 11 Then
                    resf(i, 7) = alm(h)
                ElseIf L > 29.999F Then
                    If L > 49.999F Then
                        resf(i, 7) = dalm(0, h)
                    Else
                        If L > 39.999F Then
                            ' Example: h=2, N=45 gives wt 42 and step 52-42=10, so 42 + 5·10/10 =
                            ' 47, scaled to 470 below. dk is reused here only as a temporary.
                            wt = dalm(1, h) : dk = dalm(0, h) - wt : resf(i, 7) = CSng(wt + (L - 40.0) * dk / 10.0)
                        Else
                            wt = dalm(2, h) : dk = dalm(1, h) - wt : resf(i, 7) = CSng(wt + (L - 30.0) * dk / 10.0)
                        End If
                    End If
                Else
                    resf(i, 7) = 0
                End If
                ' The factor of 10 is applied without checking unit_si, unlike pile_f_121.
                resf(i, 7) = 10 * resf(i, 7)
            Else
                resf(i, 7) = 0
            End If
            resf(i, 6) = alm(6 * (idx - 1) + h)

            ' L/d beyond ks reduces Ra1 by 1% per unit, and each welded joint takes a further 5%.
            If resf(i, 4) > ks Then resf(i, 5) = CSng((resf(i, 4) - ks) / 100.0)
            If dati(i, 2) > 0 Then resf(i, 8) = CSng(0.05 * dati(i, 2))
            ' Example: idx 5, h 2 gives alm(26)=105. L/d 95 against ks 85 and two joints give
            ' 105·(1-0.10-0.10)=84, stored as 840.
            resf(i, 6) = CSng(resf(i, 6) * (1.0 - resf(i, 5) - resf(i, 8)))
            resf(i, 6) = 10 * resf(i, 6)

L1:         For k = 0 To Rn
                If resf(i, k) < 0.0 Then resf(i, k) = 0
            Next k

        Next i

        pile_f_122 = 1

    End Function

    '***********************************************************************************
    '   (pile_f_123)
    '   手順　：算定
    '***********************************************************************************

    Function pile_f_123() As Integer

        ' Steel pipe calculation. It returns 0 when the embedment ratio datq(8) is under 0.1, and
        ' otherwise computes R1 with a plugging factor η, then Ra1 from the steel section.
        Dim dk, sa As Single
        Dim dt, dh, ka As Single
        Dim i, k As Integer

        pile_f_123 = 0

        For i = 0 To MP
            For k = 0 To Rn : resf(i, k) = 0 : Next k
        Next i

        '入力チェック

        If dati(0, 0) <> 0 Then

            ' This path leaves pile_f_123 at 0 and computes nothing.
            If datq(8) < 0.1 Then
                err_300("根入れ深さ/外径")
            Else

                Dim L, L1, L2 As Single

                L = datq(0)
                L1 = datq(2)
                L2 = datq(4)

                If L > 60.001 Then
                    err_200("「N」の値は60を超えることは出来ません", 0)
                ElseIf L1 > 30.001 Then
                    err_200("「Ns」の値は30を超えることは出来ません", 0)
                ElseIf L2 > 200.001 Then
                    err_200("「qu」の値は200を超えることは出来ません", 0)
                End If

                If L > 60 Then L = 60
                If L1 > 30 Then L1 = 30
                If L2 > 200 Then L2 = 200

                L1 = c_n1 * L1 * datq(3)
                L2 = c_n2 * L2 * datq(5)

                ka = 100.0

                '算定（roop）

                For i = 0 To MP

                    If dati(i, 0) = 0 Then Exit For
                    If dati(i, 0) < 200 Then err_200("径が200mm以下の杭は取り扱えません", 0) : Exit For
                    ' Plate thickness is required because both the inner diameter and the steel
                    ' area depend on it.
                    If dati(i, 1) = 0 Then err_200("板厚を入力してください", 0) : Exit For

                    dk = CSng(0.001 * dati(i, 0))       '外径(m)
                    dt = CSng(0.001 * (dati(i, 0) - 2 * dati(i, 1)))
                    ' The ratio is scaled by outer/inner diameter. For example d 600, t 12,
                    ' datq(8) 3 gives 0.6·3/0.576 = 3.125.
                    dt = dk * datq(8) / dt              '根入れ長/外径

                    ' η = 0.16 × ratio, capped at 0.8 from 5 upward. The example 3.125 gives 0.5.
                    ' A ratio below 2 stops the loop, leaving later piles zeroed.
                    If dt < 2 Then
                        err_200("「根入れ長/外径」の値が2.0を下回っています", 0)
                        Exit For
                    Else
                        If dt < 5.001 Then
                            dh = CSng(0.16 * dt)
                        Else
                            dh = 0.8
                        End If
                    End If

                    resf(i, 0) = CSng(dh * c_n * L * (CSng(Math.PI) * dk * dk / 4.0) / 3.0)
                    resf(i, 1) = CSng((L1 + L2) * dk * CSng(Math.PI) / 3.0)
                    resf(i, 3) = resf(i, 0) + resf(i, 1)                'Ra
                    resf(i, 4) = CSng(datq(7) / dk)                     'L/d

                    ' Above L/d 130 only R1, R2, Ra and L/d are kept.
                    If resf(i, 4) > ka + 30.0 Then GoTo L1

                    ' Base allowable stress: 235 for opt(6)=0, otherwise 315, matching the
                    ' SKK400/SKK490 labels in the report.
                    If opt(6) = 0 Then
                        sa = 235
                    Else
                        sa = 315
                    End If

                    ' Thin walls reduce the stress. Example: d 600, t 12 gives 11/299 ≈ 0.0368, so
                    ' 235·(0.8+0.092) ≈ 209.6.
                    dt = CSng((dati(i, 1) - 1) / (dati(i, 0) / 2 - 1))
                    If dt < 0.0801 Then sa = CSng(sa * (0.8 + 2.5 * dt))
                    dk = CSng(dati(i, 0) / 2 - 1)
                    dh = CSng(dati(i, 0) / 2 - dati(i, 1))
                    ' Ra1 = π·0.001·(r_o² - r_i²)·sa/1.5, with r_o=d/2-1 and r_i=d/2-t in mm. The
                    ' example gives π·0.001·6457·209.6/1.5 ≈ 2834.
                    resf(i, 6) = CSng(CSng(Math.PI) * 0.001 * (dk * dk - dh * dh) * sa / 1.5)

                    ' Same reductions as precast, but the L/d threshold is 100 and no factor of 10
                    ' is applied.
                    If resf(i, 4) > ka Then resf(i, 5) = CSng((resf(i, 4) - ka) / 100.0)
                    If dati(i, 2) > 0 Then resf(i, 8) = CSng(0.05 * dati(i, 2))
                    resf(i, 6) = CSng(resf(i, 6) * (1.0 - resf(i, 5) - resf(i, 8)))

L1:                 For k = 0 To Rn
                        If resf(i, k) < 0.0 Then resf(i, k) = 0
                    Next k

                Next i

                ' Reached only when embedment was valid, even if a pile error ended the loop
                ' early.
                pile_f_123 = 1

            End If

        Else
            Exit Function
        End If

    End Function

    '***********************************************************************************
    '   (pile_f_init)
    '   手順　：データ関連の初期設定　
    '***********************************************************************************

    Sub pile_f_init()

        ' Clears inputs and results before new data or an XML import. It resets only opt(0..2), so
        ' opt(3) to opt(6) keep their previous values.
        Dim i, j As Integer

        For i = 0 To Dn : datq(i) = 0.0 : Next i
        For i = 0 To 2 : opt(i) = 0 : Next i

        ' α defaults to 1 so that pile_f_121 treats cast-in-place piles as kn 0 unless it is
        ' changed.
        datq(1) = 1.0

        c_n = 150
        c_n1 = 3.3
        c_n2 = 0.5
        p_w = 0

        For i = 0 To MP
            datf(i) = 0
            For j = 0 To 3 : dati(i, j) = 0 : Next j
            For j = 0 To Rn : resf(i, j) = 0 : Next j
        Next i

    End Sub

    '***********************************************************************************
    '   (pile_f_180)
    '   手順　：PDF処理　*** MSFT VERSION ***
    '***********************************************************************************

    Sub pile_f_180(ByVal g As Graphics)

        ' Lays out the whole report through the pr_* helpers. g is Nothing when pile_f_pdf calls
        ' it, and the _pdf flag then changes positions and suppresses the underscore marks. The
        ' table layout depends on the pile kind decoded below.
        Dim dk As Single
        Dim dats(13) As String
        Dim dhgc_font As Font = New Font(pr_font_name, CSng(pr_font_size1))
        Dim np, pn, j, k As Integer

        pn = pr_page_count
        pr_scale_x = 1.0
        pr_scale_y = 1.0

        pr_page(g, pn)
        pr_caption_print(g)
        line_h = chry
        ' dk stays 0 here and serves only as the vertical offset for the underscore marks.
        dk = 0.0

        np = pile_f_np()

        ' p_w is decoded from opt here, not taken from the calculation, so the labels follow the
        ' current options.
        If opt(0) < 2 Then
            p_w = opt(0)
        ElseIf opt(0) = 2 Then
            p_w = 5 + 10 * opt(1) + opt(2)
        ElseIf opt(0) < 4 Then
            p_w = 2 + 10 * opt(1) + opt(2)
        Else
            p_w = 99
        End If

        ' Grade letter by p_w. Values outside the listed cases, including 99, leave it empty.
        Select Case p_w
            Case 0, 2, 5, 12, 15 : dats(0) = "Ａ"
            Case 1, 3, 6, 13, 16 : dats(0) = "Ｂ"
            Case 4, 7, 14, 17 : dats(0) = "Ｃ"
            Case 8, 18 : dats(0) = "Ｄ"
            Case 9, 19 : dats(0) = "Ｅ"
            Case 10, 20 : dats(0) = "Ｆ"
            Case Else : dats(0) = ""
        End Select

        If p_w = 99 Then
            dats(0) = "鋼管杭"
        ElseIf p_w < 2 Then
            dats(0) = "場所打ち杭 " + dats(0)
        ElseIf (p_w Mod 10 > 0) And (p_w Mod 10 < 5) Then
            dats(0) = "ＰＣ杭 " + dats(0) + "種"
        Else
            dats(0) = "ＰＨＣ杭 " + dats(0) + "種"
        End If

        If p_w = 99 Then
            If opt(6) = 0 Then
                dats(0) = dats(0) + " （SKK400）"
            Else
                dats(0) = dats(0) + " （SKK490）"
            End If
        ElseIf p_w > 1 Then
            If p_w < 11 Then
                dats(0) = dats(0) + " （打込み）"
            Else
                dats(0) = dats(0) + " （埋込み）"
            End If
        End If

        pr_print1(g, dhgc_font, 2, 2, "杭種別 ：  " + dats(0))
        num_out_32(datq(7), dats(1))
        pr_print1(g, dhgc_font, 4, 2, "杭長   ： " + dats(1) + "m")
        pr_print1(g, dhgc_font, 6, 2, "算定式及び計算条件")

        ' Builds the formula line. The α, β and "- W" parts appear only for cast-in-place piles.
        dats(4) = "Ｒa =    ｛"
        dats(4) = dats(4) + Format(c_n, "###")
        If p_w < 2 Then dats(4) = dats(4) + "αβ"
        dats(4) = dats(4) + "ＮＡp + ( " + Format(c_n1, "#0.00") + "Ｎs･Ｌs"
        dats(4) = dats(4) + " + " + Format(c_n2, "#0.00") + "ｑu･Ｌc )･φ｝"

        If p_w < 2 Then dats(4) = dats(4) + "- Ｗ"
        pr_print1(g, dhgc_font, 8, 7, dats(4))

        ' "1" above and "3" below the rule drawn after them print the 1/3 factor of the formula.
        pr_print1(g, dhgc_font, 7.3, 14, "1")

        ' The underscore marks are printed only on screen and printer output, never in the PDF.
        If _pdf = 0 Then

            If p_w < 2 Then
                pr_print1(g, dhgc_font, CSng(6.9 + dk), 25.75, "_")
                pr_print1(g, dhgc_font, CSng(6.9 + dk), 40.5, "_")
                pr_print1(g, dhgc_font, CSng(6.9 + dk), 54.5, "_")
            Else
                pr_print1(g, dhgc_font, CSng(6.9 + dk), 21.75, "_")
                pr_print1(g, dhgc_font, CSng(6.9 + dk), 36.5, "_")
                pr_print1(g, dhgc_font, CSng(6.9 + dk), 50.5, "_")
            End If

        End If

        pr_print1(g, dhgc_font, 8.7, 14, "3")
        If _pdf = 0 Then
            ' The PDF uses slightly different rule coordinates from screen and printer output.
            pr_line(g, CSng(13.5 * chrx), CSng(8.5 * line_h), CSng(16.5 * chrx), CSng(8.5 * line_h), 0, 1)
        Else
            pr_line(g, CSng(13.2 * chrx), CSng(8.7 * line_h), CSng(16.2 * chrx), CSng(8.7 * line_h), 0, 1)
        End If

        ' Clearing dats(5) and dats(6) leaves the α/γ line blank for precast and steel piles.
        For j = 0 To 6
            dats(j) = ""
        Next j

        num_out_41(datq(0), dats(0))
        num_out_41(datq(2), dats(1))
        num_out_41(datq(4), dats(2))
        num_out_32(datq(3), dats(3))
        num_out_32(datq(5), dats(4))

        ' Inputs that num_out_* returns as empty are printed as a padded 0.
        For j = 0 To 4
            If dats(j) = "" Then
                dats(j) = "     0"
            End If
        Next j

        dats(0) = "Ｎ  =" + dats(0)
        dats(1) = ", Ｎs =" + dats(1)
        dats(2) = ", ｑu =" + dats(2)
        dats(3) = ", Ｌs =" + dats(3)
        dats(4) = ", Ｌc =" + dats(4)

        If p_w < 2 Then
            num_out_32(datq(1), dats(5))
            num_out_41(datq(6), dats(6))
            For j = 5 To 6
                If dats(j) = "" Then dats(j) = "     0"
            Next j
            dats(5) = "α  =" + dats(5)
            dats(6) = ", γ  =" + dats(6)
        End If

        pr_print1(g, dhgc_font, 11, 8, dats(0) + dats(1) + dats(2) + dats(3) + dats(4))
        pr_print1(g, dhgc_font, 12, 8, dats(5) + dats(6))

        If _pdf = 0 Then
            pr_print1(g, dhgc_font, CSng(9.9 + dk), 8.5, "_")
            pr_print1(g, dhgc_font, CSng(9.9 + dk), 21.75, "_")
            pr_print1(g, dhgc_font, CSng(9.9 + dk), 35.25, "_")
        End If

        '許容支持力

        pr_print1(g, dhgc_font, 14, 2, "許容支持力")

        If p_w < 2 Then

            pr_print3(g, dhgc_font, 16, 9, "設計", 50, "L/d", 56, "隣地")
            pr_print5(g, dhgc_font, 17, 2, "軸部径", 9, "拡底径", 16, "β", 21, "Ｒ1", 27, "Ｒ2")
            pr_print5(g, dhgc_font, 17, 33, "Ｗ", 39, "Ｒa", 45, "L/d", 50, "低減", 56, "低減")
            pr_print3(g, dhgc_font, 17, 61, "Ｒa1", 67, "Ｒa2", 73, "設計")

            dats(0) = "(mm)" : dats(1) = "(kN)"
            pr_print4(g, dhgc_font, 18.25, 4, dats(0), 11, dats(0), 21, dats(1), 27, dats(1))
            pr_print4(g, dhgc_font, 18.25, 33, dats(1), 39, dats(1), 51, dats(1), 62, dats(1))
            pr_print2(g, dhgc_font, 18.25, 68, dats(1), 74, dats(1))


            ' Notes go below the last data row at np+21 to np+23, so they move down with the pile
            ' count.
            pr_print1(g, dhgc_font, CInt(np + 21), 5, "Ｒ1  : 先端支持力による耐力．Ｒ2  : 摩擦による耐力．Ｗ : 杭自重")
            pr_print1(g, dhgc_font, CInt(np + 22), 5, "Ｒa1 : Ｒa に行政指導による低減値を考慮したもの")
            pr_print1(g, dhgc_font, CInt(np + 23), 5, "Ｒa2 : 行政指導による最大耐力値")

            For j = 0 To np - 1

                For k = 0 To 12 : dats(k) = "" : Next k
                For k = 0 To 1
                    ' Zero diameters print blank, and four-digit values are trimmed so that they
                    ' fit the column.
                    If dati(j, k) > 0 Then
                        dats(k) = Str(dati(j, k))
                        If dati(j, k) > 999 Then dats(k) = Trim(dats(k))
                    End If
                Next k
                dats(2) = Format(resf(j, 8), "0.00")
                For k = 0 To 3 : num_out_60(resf(j, k), dats(3 + k)) : Next k
                num_out_31(resf(j, 4), dats(7))
                num_out_50(resf(j, 5), dats(8))
                dats(9) = Format(datf(j), "0.00")
                For k = 0 To 1 : num_out_60(resf(j, 6 + k), dats(10 + k)) : Next k

                If dati(j, 3) > 0 Then
                    dats(12) = Str(dati(j, 3))
                    If dati(j, 3) < 1000 Then dats(12) = " " + dats(12)
                Else
                    dats(12) = ""
                End If

                pr_print4(g, dhgc_font, CInt(20 + j), 3, dats(0), 9, dats(1), 15, dats(2), 19, dats(3))
                pr_print4(g, dhgc_font, CInt(20 + j), 25, dats(4), 31, dats(5), 37, dats(6), 44, dats(7))
                pr_print4(g, dhgc_font, CInt(20 + j), 49, dats(8), 56, dats(9), 60, dats(10), 66, dats(11))
                pr_print1(g, dhgc_font, CInt(20 + j), 73, dats(12))
            Next j

            pr_box(g, CSng(2.0 * chrx), CSng(15.5 * line_h), CSng(79 * chrx), CSng((np + 20.5) * line_h), 1)
            pr_line(g, CSng(2.0 * chrx), CSng(19.5 * line_h), CSng(79 * chrx), CSng(19.5 * line_h), 0, 1)

        ElseIf p_w < 99 Then

            pr_print2(g, dhgc_font, 16, 32, "L/d", 46, "溶接")

            pr_print5(g, dhgc_font, 17, 3, "杭径", 10, "Ｒ1", 16, "Ｒ2", 22, "Ｒa", 28, "L/d")
            pr_print2(g, dhgc_font, 17, 32, "低減率", 39, "継手数")
            pr_print4(g, dhgc_font, 17, 46, "低減", 52, "Ｒa1", 58, "Ｒa2", 64, "設計")

            dats(0) = "(kN)"
            pr_print1(g, dhgc_font, 18.25, 4, "(mm)")
            pr_print3(g, dhgc_font, 18.25, 10, dats(0), 16, dats(0), 22, dats(0))
            pr_print3(g, dhgc_font, 18.25, 53, dats(0), 59, dats(0), 65, dats(0))

            pr_print1(g, dhgc_font, CInt(np + 21), 5, "Ｒ1  : 先端支持力による耐力．Ｒ2  : 摩擦による耐力")
            pr_print1(g, dhgc_font, CInt(np + 22), 5, "Ｒa1 : 行政指導による、杭材から定まる許容耐力")
            If p_w < 11 Then
                pr_print1(g, dhgc_font, CInt(np + 23), 5, "Ｒa2 : 行政指導による、地盤から定まる許容支持力")
            Else
                pr_print1(g, dhgc_font, CInt(np + 23), 5, "Ｒa2 : 行政指導による最大耐力値")
            End If

            For j = 0 To np - 1

                For k = 0 To 12 : dats(k) = "" : Next k

                dats(0) = Str(dati(j, 0))
                If dati(j, 0) > 999 Then dats(0) = Trim(dats(0))

                ' Column k=2 (W) is skipped because precast piles have no self-weight term.
                For k = 0 To 3
                    If k <> 2 Then num_out_60(resf(j, k), dats(1 + k))
                Next k

                num_out_50(resf(j, 4), dats(5))
                num_out_32(resf(j, 5), dats(6))
                dats(7) = Str(dati(j, 2))
                dats(8) = Format(resf(j, 8), "0.00")
                For k = 0 To 1 : num_out_60(resf(j, 6 + k), dats(9 + k)) : Next k

                If dati(j, 3) > 0 Then
                    dats(11) = Str(dati(j, 3))
                    If dati(j, 3) < 1000 Then dats(11) = " " + dats(11)
                Else
                    dats(11) = ""
                End If

                pr_print4(g, dhgc_font, CInt(20 + j), 3, dats(0), 8, dats(1), 14, dats(2), 20, dats(4))
                pr_print3(g, dhgc_font, CInt(20 + j), 26, dats(5), 32, dats(6), 41, dats(7))
                pr_print4(g, dhgc_font, CInt(20 + j), 46, dats(8), 51, dats(9), 57, dats(10), 64, dats(11))

            Next j

            pr_box(g, CSng(2.0 * chrx), CSng(15.5 * line_h), CSng(70 * chrx), CSng((np + 20.5) * line_h), 1)
            pr_line(g, CSng(2.0 * chrx), CSng(19.5 * line_h), CSng(70 * chrx), CSng(19.5 * line_h), 0, 1)

        Else

            pr_print1(g, dhgc_font, 16, 44, "L/d")
            pr_print1(g, dhgc_font, 16, 58, "溶接")
            pr_print5(g, dhgc_font, 17, 3, "杭径", 9, "板厚", 16, "η", 22, "Ｒ1", 28, "Ｒ2")
            pr_print2(g, dhgc_font, 17, 34, "Ｒa", 40, "L/d")
            pr_print2(g, dhgc_font, 17, 44, "低減率", 51, "継手数")
            pr_print3(g, dhgc_font, 17, 58, "低減", 63, "Ｒa1", 69, "設計")

            dats(0) = "(kN)"
            pr_print2(g, dhgc_font, 18.25, 4, "(mm)", 10, "(mm)")
            pr_print3(g, dhgc_font, 18.25, 22, dats(0), 28, dats(0), 34, dats(0))
            pr_print2(g, dhgc_font, 18.25, 64, dats(0), 70, dats(0))

            ' The embedment ratio is shown in the η note line.
            num_out_22(datq(8), dats(0))
            dats(0) = " ( 支持層への根入れ深さ / 杭の外径 =" + dats(0) + " )"

            pr_print1(g, dhgc_font, CInt(np + 21), 5, "η   : 閉塞効率" + dats(0))
            pr_print1(g, dhgc_font, CInt(np + 22), 5, "Ｒ1  : 先端支持力による耐力．Ｒ2  : 摩擦による耐力")
            pr_print1(g, dhgc_font, CInt(np + 23), 5, "Ｒa1 : 行政指導による、杭材から定まる許容耐力")

            For j = 0 To np - 1

                For k = 0 To 13 : dats(k) = "" : Next k

                dats(0) = Str(dati(j, 0))
                If dati(j, 0) > 999 Then dats(0) = Trim(dats(0))

                For k = 0 To 3
                    If k <> 2 Then num_out_60(resf(j, k), dats(1 + k))
                Next k

                num_out_50(resf(j, 4), dats(5))
                num_out_32(resf(j, 5), dats(6))
                dats(7) = Str(dati(j, 2))
                dats(8) = Format(resf(j, 8), "0.00")
                num_out_60(resf(j, 6), dats(9))

                If dati(j, 3) > 0 Then
                    dats(11) = Str(dati(j, 3))
                    If dati(j, 3) < 1000 Then dats(11) = " " + dats(11)
                Else
                    dats(11) = ""
                End If

                dats(12) = Str(dati(j, 1))
                If dati(j, 1) < 10 Then dats(12) = " " + dats(12)

                ' η is recomputed here with the same formula as pile_f_123, because resf holds no
                ' η column.
                dk = CSng(0.001 * (dati(j, 0) - 2 * dati(j, 1)))
                dk = CSng(0.001 * dati(j, 0) * datq(8) / dk)

                ' For a ratio below 2 the η cell stays blank, as pile_f_123 stopped at that pile.
                If dk < 2 Then GoTo ssk2

                If dk < 5.001 Then
                    dk = CSng(0.16 * dk)
                Else
                    dk = 0.8
                End If

                num_out_22(dk, dats(13))

ssk2:           pr_print3(g, dhgc_font, CInt(20 + j), 3, dats(0), 9, dats(12), 14, dats(13))
                pr_print3(g, dhgc_font, CInt(20 + j), 20, dats(1), 26, dats(2), 32, dats(4))
                pr_print3(g, dhgc_font, CInt(20 + j), 38, dats(5), 44, dats(6), 53, dats(7))
                pr_print3(g, dhgc_font, CInt(20 + j), 58, dats(8), 62, dats(9), 69, dats(11))

            Next j

            pr_box(g, CSng(2.0 * chrx), CSng(15.5 * line_h), CSng(75 * chrx), CSng((np + 20.5) * line_h), 1)
            pr_line(g, CSng(2.0 * chrx), CSng(19.5 * line_h), CSng(75 * chrx), CSng(19.5 * line_h), 0, 1)

        End If

        ' The font is created per call, so it is disposed here.
        dhgc_font.Dispose()

    End Sub

    '***********************************************************************************
    '   (pile_f_np)
    '   手順　：算定する杭数の計算
    '***********************************************************************************

    Function pile_f_np() As Integer

        ' Counts leading rows with a nonzero diameter, from 0 to 16, stopping at the first zero as
        ' the calculators do.
        Dim i, n As Integer

        n = 0

        For i = 0 To MP
            If dati(i, 0) = 0 Then Exit For
            n = n + 1
        Next i

        pile_f_np = n

    End Function

    '***********************************************************************************
    '   (pile_f_190)
    '   手順　：ＸＭＬ出力
    '***********************************************************************************

    Sub pile_f_190()

        ' Writes the XML export and optionally transforms it to HTML. File number 2 is opened
        ' before the Put* calls and closed only after the root tag is closed.
        Dim fName, hName, dat, sName, sPath As String


        fName = XmlFileName
        dat = XmlRootName

        FileOpen(2, fName, OpenMode.Output)

        PutDeclare()
        PutTagOpen(dat, "", -1)

        pile_f_191()

        PutTagClose(dat, -1)

        FileClose(2)

        'スタイルシート適用＆ＨＴＭファイル生成（必要な場合）

        If bMakeHtm = True Then

            hName = HtmFileName
            If bSampleXsl = True Then
                ' For example job_id 5 gives "Sample_R05.Xsl".
                sName = "Sample_R" + Format(job_id, "00") + ".Xsl"
                sPath = xsl_path & "\" & sName
                ' If the stylesheet is missing, the XML stays written and only the HTML step is
                ' dropped.
                If System.IO.File.Exists(sPath) = False Then
                    err_200("スタイルシート " & sName & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                sPath = XslFileName
            End If
            Call ExportHtm(fName, sPath, hName)
        End If

    End Sub

    ''' <summary>
    ''' Writes the kind, options, inputs and one Result element per pile. The kind, grade, method
    ''' and material IDs written here are the ones pile_f_200 decodes back into opt.
    ''' </summary>
    Private Sub pile_f_191()

        Dim k, k0, np As Integer
        Dim dat, st1 As String

        np = pile_f_np()

        If opt(0) < 2 Then
            p_w = opt(0)
        ElseIf opt(0) = 2 Then
            p_w = 5 + 10 * opt(1) + opt(2)
        ElseIf opt(0) < 4 Then
            p_w = 2 + 10 * opt(1) + opt(2)
        Else
            p_w = 99
        End If

        ' Kind IDs are 0 cast-in-place, 1 PC, 2 PHC and 3 steel. pile_f_200 maps them to opt(0) 0,
        ' 3, 2 and 4.
        If p_w < 2 Then
            st1 = "場所打ち杭"
            k = 0
        ElseIf p_w = 99 Then
            st1 = "鋼管杭"
            k = 3
        ElseIf (p_w Mod 10 > 0) And (p_w Mod 10 < 5) Then
            st1 = "PC杭"
            k = 1
        Else
            st1 = "PHC杭"
            k = 2
        End If
        dat = MakeStrProp("ID", CStr(k))
        PutElement("杭の種類", dat, st1, 1, 0)

        If p_w <> 99 Then

            ' The grade ID equals opt(2) for precast piles and p_w for cast-in-place piles, so an
            ' import recovers it.
            Select Case p_w
                Case 0, 2, 5, 12, 15 : st1 = "A" : k = 0
                Case 1, 3, 6, 13, 16 : st1 = "B" : k = 1
                Case 4, 7, 14, 17 : st1 = "C" : k = 2
                Case 8, 18 : st1 = "D" : k = 3
                Case 9, 19 : st1 = "E" : k = 4
                Case 10, 20 : st1 = "F" : k = 5
            End Select
            dat = MakeStrProp("ID", CStr(k))
            PutElement("杭の種別", dat, st1, 1, 0)

        Else

            If opt(6) = 0 Then
                st1 = "SKK400"
            Else
                st1 = "SKK490"
            End If
            dat = MakeStrProp("ID", CStr(opt(6)))
            PutElement("材質", dat, st1, 1, 0)

        End If

        ' The method element is written only for precast piles, and its ID is the tens digit of
        ' p_w (opt(1)).
        If p_w > 1 And p_w < 99 Then
            If p_w < 11 Then
                st1 = "打込み"
                k = 0
            Else
                st1 = "埋込み"
                k = 1
            End If
            dat = MakeStrProp("ID", CStr(k))
            PutElement("杭の工法", dat, st1, 1, 0)
        End If

        num_out_32(datq(7), st1)
        PutElement("杭長", "", st1, 1, 0)

        PutElement("n1", "", Format(c_n, "####"), 1, 0)
        PutElement("n2", "", Format(c_n1, "##0.00"), 1, 0)
        PutElement("n3", "", Format(c_n2, "##0.00"), 1, 0)

        num_out_41(datq(0), st1)
        PutElement("N", "", st1, 1, 0)
        num_out_41(datq(2), st1)
        PutElement("Ns", "", st1, 1, 0)
        num_out_41(datq(4), st1)
        PutElement("qu", "", st1, 1, 0)
        num_out_32(datq(3), st1)
        PutElement("Ls", "", st1, 1, 0)
        num_out_32(datq(5), st1)
        PutElement("Lc", "", st1, 1, 0)

        If p_w < 2 Then

            num_out_32(datq(1), st1)
            PutElement("α", "", st1, 1, 0)
            num_out_41(datq(6), st1)
            PutElement("γ", "", st1, 1, 0)

        ElseIf p_w = 99 Then

            num_out_22(datq(8), st1)
            PutElement("LB", "", st1, 1, 0)

        End If

        ' Cast-in-place rows carry both diameters, β and W. The other kinds write t only for
        ' steel.
        If p_w < 2 Then

            For k0 = 0 To np - 1

                PutTagOpen("Result", "", 1)

                PutElement("d", "", CStr(dati(k0, 0)), 2, 0)
                PutElement("D", "", CStr(dati(k0, 1)), 2, 0)
                PutElement("β", "", Format(resf(k0, 8), "#0.00"), 2, 0)
                PutElement("R1", "", float_to_int_to_str(resf(k0, 0)), 2, 0)
                PutElement("R2", "", float_to_int_to_str(resf(k0, 1)), 2, 0)
                PutElement("W", "", float_to_int_to_str(resf(k0, 2)), 2, 0)
                PutElement("Ra", "", float_to_int_to_str(resf(k0, 3)), 2, 0)
                num_out_31(resf(k0, 4), st1)
                PutElement("L_d", "", st1, 2, 0)

                PutElement("L_d低減", "", float_to_int_to_str(resf(k0, 5)), 2, 0)
                PutElement("隣地低減", "", Format(datf(k0), "0.00"), 2, 0)
                PutElement("Ra1", "", float_to_int_to_str(resf(k0, 6)), 2, 0)
                PutElement("Ra2", "", float_to_int_to_str(resf(k0, 7)), 2, 0)
                PutElement("設計", "", CStr(dati(k0, 3)), 2, 0)

                PutTagClose("Result", 1)

            Next k0

        Else

            For k0 = 0 To np - 1

                PutTagOpen("Result", "", 1)

                PutElement("d", "", CStr(dati(k0, 0)), 2, 0)
                If p_w = 99 Then PutElement("t", "", CStr(dati(k0, 1)), 2, 0)

                PutElement("R1", "", float_to_int_to_str(resf(k0, 0)), 2, 0)
                PutElement("R2", "", float_to_int_to_str(resf(k0, 1)), 2, 0)
                PutElement("Ra", "", float_to_int_to_str(resf(k0, 3)), 2, 0)
                ' Precast and steel L/d is written as an integer string, while cast-in-place uses
                ' num_out_31.
                PutElement("L_d", "", float_to_int_to_str(resf(k0, 4)), 2, 0)

                num_out_32(resf(k0, 5), st1)
                PutElement("L_d低減", "", st1, 2, 0)

                PutElement("継手数", "", CStr(dati(k0, 2)), 2, 0)
                PutElement("溶接低減", "", Format(resf(k0, 8), "#0.00"), 2, 0)

                PutElement("Ra1", "", float_to_int_to_str(resf(k0, 6)), 2, 0)
                PutElement("Ra2", "", float_to_int_to_str(resf(k0, 7)), 2, 0)
                PutElement("設計", "", CStr(dati(k0, 3)), 2, 0)

                PutTagClose("Result", 1)

            Next k0

        End If

    End Sub

    '***********************************************************************************
    '   (pile_f_200)
    '   手順　：ＸＭＬ取込
    '***********************************************************************************

    Function pile_f_200() As Integer

        ' Restores inputs from an XML export. Only the kind and option IDs, scalar inputs,
        ' diameters, thickness, joints, neighbour factor and design value are read; computed
        ' results in the file are ignored. It returns 1, or 0 after err_100 on a parse failure.
        Dim elmnt As String = Nothing
        Dim nowType As Integer
        ' Index of the current Result row. It stays -1 until the first Result element is seen.
        Dim Ra As Integer = -1

        Dim xmlIn As New XmlTextReader(XmlFileName)
        ' Without a resolver the reader resolves no external resources named in the document.
        xmlIn.XmlResolver = Nothing

        pile_f_init()

        Try

            Do While xmlIn.Read

                If xmlIn.NodeType = XmlNodeType.Element Then

                    ' The last element name is kept, so each text node is assigned according to
                    ' the element that encloses it.
                    elmnt = xmlIn.Name

                    Select Case elmnt
                        Case "杭の種類"
                            nowType = GetIntAttr(xmlIn, "ID")
                            If nowType = 0 Then
                                opt(0) = 0
                            ElseIf nowType = 1 Then
                                opt(0) = 3
                            ElseIf nowType = 2 Then
                                opt(0) = 2
                            Else
                                opt(0) = 4
                            End If
                        ' This depends on 杭の種類 having already set opt(0), which matches the order
                        ' pile_f_191 writes. For cast-in-place piles the grade replaces opt(0)
                        ' itself.
                        Case "杭の種別"
                            nowType = GetIntAttr(xmlIn, "ID")
                            If opt(0) < 2 Then
                                opt(0) = nowType
                            ElseIf opt(0) < 4 Then
                                opt(2) = nowType
                            End If
                        Case "杭の工法"
                            nowType = GetIntAttr(xmlIn, "ID")
                            If opt(0) = 2 Or opt(0) = 3 Then
                                opt(1) = nowType
                            End If
                        Case "材質"
                            nowType = GetIntAttr(xmlIn, "ID")
                            If opt(0) = 4 Then
                                opt(6) = nowType
                            End If
                        ' A seventeenth Result sets Ra to -1, so its values are not stored.
                        Case "Result"
                            Ra = Ra + 1
                            If Ra > MP Then Ra = -1
                    End Select

                ElseIf xmlIn.NodeType = XmlNodeType.Text Then

                    Dim sTemp As String = xmlIn.Value

                    Select Case elmnt

                        Case "杭長" : datq(7) = CType(str_to_float(sTemp), Single)
                        Case "n1" : c_n = CType(str_to_float(sTemp), Integer)
                        Case "n2" : c_n1 = str_to_float(sTemp)
                        Case "n3" : c_n2 = str_to_float(sTemp)

                        Case "N" : datq(0) = str_to_float(sTemp)
                        Case "Ns" : datq(2) = str_to_float(sTemp)
                        Case "qu" : datq(4) = str_to_float(sTemp)
                        Case "Ls" : datq(3) = str_to_float(sTemp)
                        Case "Lc" : datq(5) = str_to_float(sTemp)

                        Case "α" : datq(1) = str_to_float(sTemp)
                        Case "γ" : datq(6) = str_to_float(sTemp)

                        Case "LB" : datq(8) = str_to_float(sTemp)

                        Case "d"
                            If Ra <> -1 Then dati(Ra, 0) = str_to_int(sTemp, 0)
                        Case "D"
                            If Ra <> -1 Then dati(Ra, 1) = str_to_int(sTemp, 0)

                        Case "隣地低減"
                            If Ra <> -1 Then datf(Ra) = str_to_float(sTemp)
                        Case "設計"
                            If Ra <> -1 Then dati(Ra, 3) = str_to_int(sTemp, 0)

                        ' Thickness goes into dati column 1 only for steel piles; cast-in-place
                        ' piles use element D for that column.
                        Case "t"
                            If Ra <> -1 And opt(0) = 4 Then dati(Ra, 1) = str_to_int(sTemp, 0)
                        Case "継手数"
                            If Ra <> -1 Then dati(Ra, 2) = str_to_int(sTemp, 0)

                    End Select

                End If

            Loop

        Catch
            ' The reader is closed on both paths before returning.
            err_100(81, 0)
            xmlIn.Close()
            Return 0
        End Try

        xmlIn.Close()
        Return 1

    End Function

    '***********************************************************************************
    '   (pile_f_pdf)
    '   手順　：ＰＤＦの作成　*** C1Pdf VERSION ***
    '***********************************************************************************

    Sub pile_f_pdf()

        ' Produces the report as a PDF by running pile_f_180 against the C1Pdf document that
        ' pdf_init prepares.
        pr_page_count = 1
        pr_data_count = 1
        pr_xw = 80
        ' Page height grows by two units per pile, for example three piles give 33.
        pr_yw = 2 * CInt(pile_f_np()) + 27

        pdf_init()

        ' If pdf_init leaves no page size, the counters are reset and nothing is saved.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        ' _pdf must be 1 only during this call, because pile_f_180 uses it to pick PDF coordinates
        ' and skip the underscore marks.
        _pdf = 1

        Call pile_f_180(Nothing)

        pr_page_count = 0
        _pdf = 0

        _c1pdf.Save(PdfFileName)

        ' Opening the saved file is optional, and a failure to start a viewer is passed to
        ' err_200.
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub

    '***********************************************************************************
    '   (load_prn_style)
    '   手順　：印刷スタイルデータの取込および入力部印刷処理
    '***********************************************************************************

    Sub load_prn_style()

        ' Records the active form's position in cur_left and cur_top before showing the
        ' print-style dialog modally.
        Dim ba As Form = Form.ActiveForm
        Dim fr_style As New frmPrnStyle()

        cur_left = ba.Left : cur_top = ba.Top
        fr_style.ShowDialog()
        fr_style.Dispose()

    End Sub

    '***********************************************************************************
    '   (load_exp_xml)
    '   手順　：XMLファイル保存条件フォーム呼び出し
    '***********************************************************************************

    Function load_exp_xml() As Integer

        ' Returns 1 only when the export-settings dialog closes with OK, otherwise 0, and disposes
        ' the dialog in both cases.
        Dim ba As Form = Form.ActiveForm
        Dim fr_style As New frmExpXml()

        cur_left = ba.Left : cur_top = ba.Top
        load_exp_xml = 0

        If fr_style.ShowDialog = DialogResult.OK Then
            load_exp_xml = 1
        End If

        fr_style.Dispose()

    End Function

End Module
