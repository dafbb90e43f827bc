' Checks a steel column base (steel section, base plate, anchor bolts) set in a concrete
' encasement column (根巻き柱), and keeps the records on file, in print, in PDF and in XML. Each
' record travels as three parallel arrays: datf holds Single inputs, dati holds Integer inputs and
' list selections, and resf holds results, with the index meanings listed in the comments below.
' base_n_150 validates and evaluates a record, base_n_170 stores it as a fixed-stride binary
' record in FilWrk, and base_n_ref reads it back. Printing (base_n_180/181), XML export
' (base_n_190/191) and XML import (base_n_200/201) all work on records read or written through
' that file. ext_def must fill the bar tables first, because the bar selections in dati index into
' bar_n, bar_at and bar_mat.
Imports System.Xml
Imports System.IO
Imports System.Drawing
Imports C1.C1Pdf
Imports Project.S6Mod
Imports Project.XmlMod

Public Module Base_n

    '***********************************************************************
    '       Ｇ Ｌ Ｏ Ｂ Ａ Ｌ
    '***********************************************************************
    Public frmMain As frmBase_n
    ''' <summary>
    ''' Threshold used by the "value is present / positive" tests in the calculation, printing and
    ''' XML export.
    ''' </summary>
    Private Const EPS As Single = 0.001  'ゼロ判定用
    Private Const EPP As Single = 0.0001  'ゼロ判定用
    ''' <summary>
    ''' ext_def copies both lengths into datsize and datsize_old; datsize is the byte stride between
    ''' records in the data file.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 203  '旧ファイルレコード長
    Private Const DATA_BYTE As Integer = 233  'ファイルレコード長

    'datf0(0)..コンクリート幅
    '       (1)..柱高さ
    '       (2)..Ｎ
    '       (3)..Ｍ
    '       (4)..Ｑ
    '       (5)..根巻き柱主筋比
    '       (6)..根巻き柱フープ筋比
    '       (7)..ft
    '       (8)..dt
    '       (9)..コンクリート強度
    '       (10)..根巻コンクリート幅
    '       (11)..根巻き柱せい
    '       (12)..長期面圧
    '       (13)..鉄骨長さ
    '       (14)..付着
    '       (15)
    '       (16)..弾性限界（ｋｎ/ｃｍ2）
    '       (17)..極限強度（ｋｎ/ｃｍ2）
    '       (18)..
    '       (19)..
    '       (20)..鉄骨座屈長さ
    Public Const Dn As Integer = 14
    '       (21)..
    '       (22)..接着強度スライス量
    '       (23)..
    '       (25)..ワンス分割数
    '       (26)..鉄骨細長比
    '
    '   <<<  強度実験用処理のための追加項目   >>>
    'datf0(Dn+1)..疲労強度低下係数
    'datf0(Dn+2)..細長比からの座屈強度低下係数

    'dati(0)..鉄骨幅
    '    (1)..
    '    (2)..ベースプレート幅方向長さ
    '    (3)..
    '    (4)..アンカーボルト径
    Public Const Sn As Integer = 15
    '    (5)..アンカーボルト本数
    '    (6)..
    '    (7)..
    '    (8)..せん断補強筋径
    '    (9)..コンクリート強度
    '   (10)..
    '   (11)..性能評価位置
    '   (12)..根巻コンクリート幅
    '   （13)..
    '   (14)..ベースプレート長さ
    '*
    'resf(0)..σc
    '   (1)..Fc
    '   (2)..σc/fc
    '   (3)..
    '   (4)..
    '   (5)..
    '   (6)..
    '   (7)..σt
    '   (8)..ft
    '   (9)..σt/ft
    '  (10)..
    '  (11)..反曲点高
    '  (12)..根巻き主筋必要at
    Public Const Rn As Integer = 21
    '  (13)..根巻き主筋at
    '  (14)..
    '  (15)..
    '  (16)..根巻き帯筋による補強せん断耐力
    '  (17)..せん断耐力
    '  (18)..ベースプレート下面の力
    '  (19)..ベースプレート下面の摩擦力
    '  (20)..
    '*
    Public Const MAX_RESF As Integer = 7

    '//  鉄骨性能定数
    Public stl_mat As Integer  '鉄骨種類
    Public stl_c(8) As String  '鉄骨材料
    Public stl_f(8) As Single  'σy
    Public stl_40(8) As Single  'σy'40mm以内
    '//  ベースプレート定数
    Public blt_n As Integer  'ベースプレート本数
    Public blt_c(4) As String  'ベースプレート材料
    Public blt_r(4) As Single  'ベースプレートσy
    Public blt_d As Integer  'アンカーボルト径
    Public blt_p As Integer  'アンカーボルト本数
    Public blt_h As Single  '付着強度
    '//  根巻き性能定数
    Public htb_mat As Integer  'HOOP筋種類
    Public htb_c(2) As String  'コンクリート,主筋,HOOP筋
    Public svf1(3) As Single  '
    Public svi1(3) As Integer  '補強筋種類
    '//  根巻き鉄筋性能定数
    Public Const MAX_BAR As Integer = 10
    ''' <summary>
    ''' bar_n (nominal size, printed after "D") and bar_at (area in cm², printed ×100 as mm²) are
    ''' parallel tables indexed 0..MAX_BAR. The main-bar selection dati(7) and the hoop selection
    ''' dati(8) pick their entries.
    ''' </summary>
    Public bar_n(MAX_BAR) As Integer  '
    Public bar_at(MAX_BAR) As Single  '
    Public bar_mat(2) As String  '
    '//  印刷用文字列
    Public m_dsp(7) As String

    ''' <summary>
    ''' The main form is only created when get_user_info succeeds; otherwise the application exits
    ''' without showing a window.
    ''' </summary>
    Public Sub Main()

        '//  ユーザー情報読み込み
        If get_user_info() = False Then
            Application.Exit()
        Else
            Application.EnableVisualStyles()
            Application.Run(New frmBase_n())
        End If

    End Sub

    '****************************************************************************
    '       Ｇ Ｌ Ｏ Ｂ Ａ Ｌ   初 期 設 定 ま わ り
    '****************************************************************************
    Sub ext_def()

        ' Resets the record count, the current record and the print settings, then fills the bar
        ' tables. It must run before any calculation, print or XML read that looks up bar_n,
        ' bar_at or bar_mat.
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        ' The record stride used by base_n_170 and base_n_ref when they position record n at (n -
        ' 1) * datsize + 1.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        cur_name = ""
        cur_path = ""

        '//  印刷１
        pr_xw = 77
        pr_yw = 12
        '//  印刷２
        PicScale = 0.686
        '//  初期画面
        MainFormWidth = 580
        MainFormHeight = 488

        '///****
        bar_n(0) = MAX_BAR
        ' Index 0 comes from MAX_BAR, which is 10, so labels run D10, D13 … D41 in base_n_201's
        ' lookup list s0.
        bar_n(1) = 13
        bar_n(2) = 16
        bar_n(3) = 19
        bar_n(4) = 22
        bar_n(5) = 25
        bar_n(6) = 29
        bar_n(7) = 32
        bar_n(8) = 35
        bar_n(9) = 38
        bar_n(MAX_BAR) = 41
        ' bar_at(i) is the area belonging to bar_n(i); the index pairs must stay aligned.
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
        bar_at(MAX_BAR) = 13.4
        ' Index 0..2 is selected by dati(9) for the main bars and dati(MAX_BAR) for the hoops, and
        ' it is printed by name.
        bar_mat(0) = "SD295"
        bar_mat(1) = "SD345"
        bar_mat(2) = "SD390"

        '//  データファイル権串
        Call get_file_name()

    End Sub

    '****************************************************************************
    '       Ｇ Ｌ Ｏ Ｂ Ａ Ｌ   演 算 ま わ り
    '****************************************************************************
    Function base_n_150( _
        ByRef datf0() As Single, _
        ByRef dati() As Integer, _
        ByRef resf() As Single _
    ) As Integer 'Wmain_10:

        ' The evaluation works on a local copy, so the caller's datf keeps the entered units;
        ' base_n_170 writes those unconverted values to the file.
        Dim datf(Dn) As Single

        Dim i As Integer
        Dim ret As Integer
        Dim a As Single, c As Single, e As Single, f As Single
        Dim h As Single, j As Single, k As Single, l As Single
        Dim n As Single

        ret = 0

        '//  入力データのコピー
        For i = 0 To Dn
            datf(i) = datf0(i)
        Next i
        '//  単位のkN→t変換
        For i = 2 To 4
            ' N, M and Q (indices 2..4) are converted from kN to t before any check. M and Q are
            ' then made positive, so a negative moment or shear is evaluated by its size.
            datf(i) = kn_to_t(datf(i))
        Next i
        '//  コピー計算情報
        For i = 3 To 4
            datf(i) = Math.Abs(datf(i))
        Next i 'Mの値は常に正
        ' datf(MAX_BAR) is added to N below to form the total axial force h, so it gets the same
        ' kN→t conversion.
        datf(MAX_BAR) = kn_to_t(datf(MAX_BAR))
        ' Only with unit_si = 1 are the bolt stresses (6, 7) rescaled and the concrete strength
        ' multiplied by 10. For example, 21 becomes 210, which later yields fc = 140.
        If unit_si = 1 Then
            For i = 6 To 7
                datf(i) = kn_to_t(datf(i)) / 10
            Next i  '／cm2->／mm2
            datf(9) = 10 * datf(9)  'kn/cm2 ->t/cm2
        End If
        '//  単位系がｍｍ系ならば
        datf(0) = 0.1 * datf(0)
        ' Widths 0 and 11, height 1 and dt 8 go from mm to cm, so a 500 mm column becomes 50.
        datf(1) = 0.1 * datf(1)
        datf(8) = 0.1 * datf(8)
        datf(11) = 0.1 * datf(11)
        ' Scaled by 100 so a given inflection-point height lands in the same cm units as 100·M/Q
        ' below.
        datf(5) = 100 * datf(5)  '%->/100

        '//  結果データクリアー
        For i = 0 To Rn
            ' Every result slot 0..Rn is zeroed, so results a branch does not compute (for example
            ' resf(16) with no hoop spacing) stay 0.
            resf(i) = 0
        Next i

        '//  入力データチェック
        For i = 0 To 11
            '//  ゼロ判定
            If (i <> 2) And (i <> 5) And (i <> 6) And (i <> MAX_BAR) And (datf(i) < EPS) Then
                ' Indices 2, 5, 6 and MAX_BAR may be zero. Any other index below EPS that has a
                ' case here aborts with a message, and Exit Function leaves the function value at
                ' its default 0, which callers treat as failure.
                Select Case (i)
                    Case 0, 11
                        Call err_300("RC柱の断面寸法")
                        Exit Function
                    Case 1
                        Call err_300("柱の高さ")
                        Exit Function
                    Case 3
                        Call err_300("M")
                        Exit Function
                    Case 4
                        Call err_300("Q")
                        Exit Function
                    Case 7
                        Call err_300("ft")
                        Exit Function
                    Case 8
                        Call err_300("dt")
                        Exit Function
                    Case 9
                        Call err_300("コンクリート強度")
                        Exit Function
                End Select
            End If
        Next i
        ' Only dati(0) and dati(2) are tested in this loop; dati(1) and dati(3) pass through
        ' unchecked.
        For i = 0 To 3
            '//  ゼロ判定
            If dati(i) <= 0 Then
                Select Case (i)
                    Case 0
                        Call err_300("鉄骨の断面寸法")
                        Exit Function
                    Case 2
                        Call err_300("ベースプレートの断面寸法")
                        Exit Function
                End Select
            End If
        Next i
        ' Steel depth and plate depth are checked separately from the widths tested in the loop
        ' above.
        If dati(12) <= 0 Then
            Call err_300("鉄骨の断面寸法")
            Exit Function
        End If
        If dati(13) <= 0 Then
            Call err_300("ベースプレートの断面寸法")
            Exit Function
        End If
        ' Both the bolt diameter dati(4) and the bolt count dati(Dn) must be positive, since the
        ' tension branch divides by them.
        If (dati(4) <= 0) Or (dati(Dn) <= 0) Then
            Call err_200("アンカーボルトの本数または径に誤りがあります", 0)
            Exit Function
        End If
        ' The plate must be strictly larger than the steel section in both width and depth.
        If (dati(0) >= dati(2)) Or (dati(12) >= dati(13)) Then
            Call err_200("ベースプレート形状に誤りがあります", 0)
            Exit Function
        End If
        ' Plate width and depth are scaled to cm to compare with the pedestal, e.g. 300 mm gives 30.
        If (datf(0) <= dati(2) / 10) Or (datf(11) <= dati(13) / 10) Then
            Call err_200("根巻き柱形状に誤りがあります", 0)
            Exit Function
        End If
        ' The column must exceed twice dt in both directions; otherwise the lever arm (c - dt)·7/8
        ' could be zero or negative.
        If (datf(0) <= 2 * datf(8)) Or (datf(11) <= 2 * datf(8)) Then
            Call err_200("根巻き柱形状またはdtの値に誤りがあります", 0)
            Exit Function
        End If

        '//　86年版より、正面文字列
        h = datf(2) + datf(MAX_BAR)
        ' A positive total axial force takes the compression check on the plate; zero or negative
        ' takes the bolt tension check.
        If h > 0 Then
            '//  圧縮時
            a = dati(2) / 10
            c = dati(13) / 10
            j = dati(3) / 10
            ' Stress is 1000·h over the plate area in cm². For h = 50 t on a 400×400 plate:
            ' 1000·50 / (40·40) = 31.25, and with datf(9) = 210 the ratio is 31.25 / 140 ≈ 0.22.
            resf(0) = 1000 * h / (a * c)
            resf(1) = datf(9) * 2 / 3
            resf(2) = resf(0) / resf(1)
        Else
            '//  引張時
            k = dati(4) / 10
            k = PI * k * k / 4
            ' h is negative here, so the sign flip yields a positive stress. For h = -10 t with
            ' four 20 mm bolts: k = π·2²/4 ≈ 3.14 and resf(7) ≈ 10000 / 12.57 ≈ 796. When h = 0,
            ' resf(7) is 0 and the print and XML steps skip the tension line.
            resf(7) = -1000 * h / (dati(Dn) * k)
            resf(8) = 1000 * datf(7) * 0.75
            resf(9) = resf(7) / resf(8)
        End If

        '//  根巻き柱計算
        a = datf(0)
        c = datf(11)
        ' Deduction depends on the main-bar size. For D22 (dati(7) = 4): k = 6.6 + 6 = 12.6, so 13
        ' is subtracted, and a 60 cm column gives rL = 47. The line after the comment stops the
        ' calculation when rL ≤ 0.
        k = 3 * bar_n(dati(7)) / 10 + 6
        resf(MAX_BAR) = datf(1) - (Int(k) + 1)
        ' The single-line If runs both the error and Exit Function only when rL is zero or
        ' negative.
        If (resf(MAX_BAR) <= 0) Then Call err_200("根巻き柱の有効な高さが確保出来ません", 0) : Exit Function

        ' With no height entered, L = 100·M/Q in cm. For M = 20 t·m and Q = 10 t, L = 200. Q
        ' cannot be zero here because the input check above rejects it.
        If (datf(5) < EPS) Then
            resf(11) = 100 * datf(3) / datf(4)
        Else
            resf(11) = datf(5)
        End If
        ' The main-bar factor f depends on the material index dati(9) (0, 1, or any other value).
        ' It also depends on whether unit_si and unit_conv are both nonzero, which picks the
        ' second value of each pair.
        If dati(9) = 0 Then
            If (unit_si = 0) Or (unit_conv = 0) Then
                f = 3.0
            Else
                f = 2.95
            End If
        ElseIf dati(9) = 1 Then
            If (unit_si = 0) Or (unit_conv = 0) Then
                f = 3.5
            Else
                f = 3.45
            End If
        Else
            If (unit_si = 0) Or (unit_conv = 0) Then
                f = 4.0
            Else
                f = 3.9
            End If
        End If

        ' The same lever arm is recomputed in the dati(11) ≠ 0 branch below.
        l = (c - datf(8)) * 7 / 8
        ' Required main-bar area: M is turned into t·cm by the factor 100, then divided by f times
        ' the lever arm.
        resf(12) = 100 * datf(3) / (f * l)
        ' A count of 0 means "choose automatically". It is the integer part of required/area plus
        ' one, so an exact multiple still gets an extra bar. Because the array is shared with the
        ' caller, the computed count is what base_n_170 saves.
        If dati(5) = 0 Then
            dati(5) = Int(resf(12) / bar_at(dati(7))) + 1
        End If
        resf(13) = dati(5) * bar_at(dati(7))
        ' The hoop factor uses the hoop material dati(MAX_BAR) only when both unit flags are
        ' nonzero; otherwise it stays at a single value.
        If (unit_si = 0) Or (unit_conv = 0) Then
            f = 3000
        Else
            If dati(MAX_BAR) = 0 Then
                f = 2950
            ElseIf dati(MAX_BAR) = 1 Then
                f = 3450
            Else
                f = 3900
            End If
        End If

        '//  ｋ
        e = datf(9) / 30
        ' Concrete factor Fc/30, capped at 4.9 + Fc/100, then ×1.5. For Fc = 210: 7.0 is not above
        ' the cap 7.0, so e = 10.5. For Fc = 21: e = 0.7·1.5 = 1.05.
        If e > 4.9 + datf(9) / 100 Then e = 4.9 + datf(9) / 100
        e = 1.5 * e
        ' Design shear amplified by L/rL (printed as Q･L/rL). For Q = 10, L = 200 and rL = 47 it
        ' is about 42.6.
        resf(Dn) = datf(4) * resf(11) / resf(MAX_BAR)

        ' Effective width is the column width minus the steel width, both in cm.
        j = a - dati(0) / 10
        resf(Sn) = j * l * e / 1000
        If dati(6) > 0 Then
            ' Two hoop legs divided by width times spacing in cm. With spacing 0 this block is
            ' skipped and the hoop term stays 0.
            k = 2 * bar_at(dati(8))
            k = k / (j * dati(6) / 10)
            resf(16) = j * l * f * k / 2 / 1000
        End If
        ' The capacity compared against resf(Dn) in printing, display and XML.
        resf(17) = resf(Sn) + resf(16)

        ' dati(11) selects how the shear under the plate is checked. With 0, nothing is computed
        ' unless the column is in compression, so resf(18) and resf(19) stay 0 and the print and
        ' XML steps skip that line.
        If dati(11) = 0 Then
            '//  鉄骨を折曲部から差し引く場合
            If h > 0 Then
                '//  鉄骨を折曲部から差し引く場合
                resf(18) = (resf(11) - resf(MAX_BAR)) * datf(4) / resf(MAX_BAR)
                ' Friction capacity is taken as 0.4 times the total compressive axial force.
                resf(19) = 0.4 * h
            End If
        Else
            '//  鉄骨を折曲部に包含させる場合
            resf(18) = (resf(11) - resf(MAX_BAR)) * datf(4) / resf(MAX_BAR)
            '
            k = (c - datf(8)) * 7 / 8
            j = datf(9) / 30
            If j > 4.9 + datf(9) / 100 Then j = 4.9 + datf(9) / 100
            j = 1.5 * j
            n = a - 0.1 * dati(2)
            ' Here the capacity uses the width left beside the plate (column width minus plate
            ' width in cm) with the same capped concrete factor and lever arm as above.
            resf(19) = 0.004 * n * k * j
        End If

        ' Reaching this point is the only way to return 1.
        ret = 1

        '//  計算終了
        base_n_150 = ret

    End Function

    '****************************************************************************
    '  Ｇ Ｌ Ｏ Ｂ Ａ Ｌ   デ ィ ス プ レ イ ま わ り
    '****************************************************************************

    '//  表示用文字列作成（表示にない項目の追加）
    Sub base_n_dsp( _
        ByVal resf() As Single, _
        ByRef dsp_flag() As Integer, _
        ByVal max_dsp As Integer _
    )

        ' Builds the m_dsp strings and dsp_flag marks from a computed resf. m_no maps nine source
        ' indices to eight display slots: source 0 goes to slot 0, source 1 is formatted but
        ' dropped, and source i ≥ 2 goes to slot i - 1.
        Dim i As Integer
        Dim m_dsp0 As String
        Dim sum As Single
        Dim m_no(8) As Integer

        '
        m_no(0) = 2
        m_no(1) = 6
        m_no(2) = 9
        m_no(3) = 12
        m_no(4) = 13
        m_no(5) = 17
        m_no(6) = 14
        m_no(7) = 18
        m_no(8) = 19

        '//  出力項目最大数クリアー
        For i = 0 To max_dsp
            ' m_dsp holds slots 0..7, so max_dsp must not exceed 7, and dsp_flag must have at
            ' least max_dsp + 1 elements.
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i

        '//  土台戻しところ部分計算がない場合は、計算出力を行わない
        sum = 0
        ' Adds the three stress ratios. If all are zero (no evaluated record), the strings stay
        ' empty and every flag stays 0.
        For i = 0 To 2
            sum = sum + resf(m_no(i))
        Next i
        If sum < 0.00001 Then Exit Sub

        '//  印刷用文字列の作成
        For i = 0 To 8
            ' Slots from the first three sources keep decimals via num_out_22. At areas are shown
            ' ×100 (cm² to mm²), and forces are converted t→kN and shown as integers.
            If i <= 2 Then
                Call num_out_22(resf(m_no(i)), m_dsp0)
            ElseIf i <= 4 Then  '(5以上は百分率表示)
                m_dsp0 = float_to_int_to_str(100 * resf(m_no(i)))
            Else
                m_dsp0 = float_to_int_to_str(t_to_kn(resf(m_no(i))))
            End If
            If (i = 0) Then
                m_dsp(i) = m_dsp0
            ElseIf (i <> 1) Then
                m_dsp(i - 1) = m_dsp0
            End If
        Next i

        '//     判定（資料にない）
        '//  おさまり
        If resf(m_no(0)) > 1 Then
            ' dsp_flag(0) and dsp_flag(1) mark a stress ratio above 1 (compression and bolt
            ' tension respectively).
            dsp_flag(0) = 1
        End If
        If resf(m_no(2)) > 1 Then
            dsp_flag(1) = 1
        End If
        ' m_dsp(3) holds the provided area; its flag is set when the required area is not below
        ' it.
        If resf(m_no(3)) < resf(m_no(4)) Then
            m_dsp(3) = "< " & m_dsp(3)
        Else
            m_dsp(3) = "> " & m_dsp(3)
            dsp_flag(3) = 1
        End If
        ' m_dsp(5) holds rQ; its flag is set when the shear capacity resf(17) does not exceed it.
        If resf(m_no(5)) > resf(m_no(6)) Then
            m_dsp(5) = "> " & m_dsp(5)
        Else
            m_dsp(5) = "< " & m_dsp(5)
            dsp_flag(5) = 1
        End If
        ' Compares the plate-bottom force with its capacity and flags the case where the force is
        ' not below the capacity.
        If m_dsp(7) <> "" Then
            If resf(m_no(7)) < resf(m_no(8)) Then
                m_dsp(7) = "< " & m_dsp(7)
            Else
                m_dsp(7) = "> " & m_dsp(7)
                dsp_flag(7) = 1
            End If
        End If

    End Sub

    '****************************************************************************
    ' Ｇ Ｌ Ｏ Ｂ Ａ Ｌ   フ ァ イ ル   入 出 力 ま わ り
    '****************************************************************************

    '//  データファイル書き込み
    Function base_n_170( _
        ByVal datf() As Single, _
        ByVal dati() As Integer, _
        ByVal resf() As Single, _
        ByVal title As String, _
        ByVal n As Integer, _
        Optional ByVal flag As Integer = 0 _
    ) As Integer
        ' Writes record n. With flag = 0 it first recalculates through base_n_150 and writes
        ' nothing on failure. The XML import passes 1 to store the parsed inputs as they are.
        Dim i As Integer
        Dim wr_dati As Short
        Dim tmp(0) As Integer

        '//  追加処理による再計算の時
        If (flag = 0) Then
            ' Any dati(5) chosen by the calculation is written back into the shared array before
            ' the save.
            If base_n_150(datf, dati, resf) = 0 Then
                base_n_170 = 0
                Exit Function
            End If
        End If

        '//  データファイル書き込みモードでオープン
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        '//  データファイルのヘッダー部分書き込み
        Call title_fil(title, 0, (n - 1) * datsize + 1)

        '//  データファイルの本体部分書き込み
        For i = 0 To Dn
            ' The record body is 15 Singles, 16 Shorts, 22 Singles and a closing Short, 182 bytes
            ' written right after the header from title_fil. base_n_ref must read them in exactly
            ' this order.
            FilePut(1, datf(i))
        Next i
        For i = 0 To Sn
            ' Integer inputs are narrowed to Short on disk, so each must fit in the Short range.
            wr_dati = dati(i)
            FilePut(1, wr_dati)
        Next i
        For i = 0 To Rn
            FilePut(1, resf(i))
        Next i
        ' The trailing Short is always written as 0 and skipped on reading.
        wr_dati = 0
        FilePut(1, wr_dati)

        '//  データファイルクローズ
        tmp(0) = 1
        ' FileClose takes a list of file numbers; only channel 1 is closed.
        FileClose(tmp)

        '//  計算終了
        base_n_170 = 1

    End Function

    '//  データファイル読み込み
    Function base_n_ref( _
        ByRef datf() As Single, _
        ByRef dati() As Integer, _
        ByRef resf() As Single, _
        ByRef title As String, _
        ByVal n As Integer _
    ) As Integer  'Wmain_07
        ' Reads record n with the same layout base_n_170 writes and returns 1 whenever it
        ' completes.
        Dim i As Integer
        Dim wr_dati As Short
        Dim tmp(0) As Integer

        '//  データファイルオープン
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        '//  データファイルのヘッダー部分読み込み
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        '//  データファイル本体部分読み込み
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i
        For i = 0 To Sn
            ' Each Short from disk is widened back into the Integer array.
            FileGet(1, wr_dati)
            dati(i) = wr_dati
        Next i
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i
        FileGet(1, wr_dati)
        tmp(0) = 1
        FileClose(tmp)

        '初期値
        If datf(11) < 0.1 Then datf(11) = datf(0)
        ' Zero values in the depth fields and the bolt count are filled from the widths and a
        ' count of 4. A record without those fields then reads as square sections with four bolts.
        If dati(12) = 0 Then dati(12) = dati(0)
        If dati(13) = 0 Then dati(13) = dati(2)
        If dati(Dn) = 0 Then dati(Dn) = 4

        '//  計算終了
        base_n_ref = 1

    End Function

    ''' <summary>
    ''' Blanks a record and sets the entry defaults: dt 60, both bolt stress fields from
    ''' steel_si(0), concrete 21, hoop spacing 100, main bar D22 (index 4) and main-bar material
    ''' SD345 (index 1).
    ''' </summary>
    Sub base_n_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String)  'Wmain_03

        Dim i As Integer

        For i = 0 To Dn
            datf(i) = 0
        Next i
        datf(8) = 60

        '//  材料の種類初期化
        datf(6) = steel_si(0)
        datf(7) = steel_si(0)

        '//  コンクリート強度
        datf(9) = 21.0#

        For i = 0 To Sn
            dati(i) = 0
        Next i
        dati(6) = 100
        dati(7) = 4
        dati(9) = 1

        For i = 0 To Rn
            resf(i) = 0
        Next i
        title = ""

    End Sub

    '****************************************************************************
    '  Ｇ Ｌ Ｏ Ｂ Ａ Ｌ   プ リ ン ト ま わ り
    '****************************************************************************
    Function base_n_180(ByVal g As Graphics) As Integer  '  印刷位置の設定（Ｙ方向のみ）

        ' Prints one page starting at record pr_data_count. It returns the record index for the
        ' next page, or 0 when nothing is left or a record cannot be read.
        Dim datf(Dn) As Single
        Dim i As Integer, j As Integer, ii As Integer
        Dim resf(Rn) As Single
        Dim dati(Sn) As Integer
        Dim page_count As Integer, data_count As Integer
        Dim title As String
        Dim next_page As Integer, next_line As Integer

        next_page = 0
        next_line = 0

        '//  縦応力用処理
        page_count = pr_page_count
        ' pr_page_count and pr_data_count are set by the caller; base_n_pdf starts both at 1.
        data_count = pr_data_count

        cur_x = origin_x
        cur_y = origin_y

        Call pr_page(g, page_count)

        If page_count = 1 Then
            Call pr_caption_print(g)
        End If

        '//  最後のデータを求める
        Dim last_data As Integer
        last_data = 0
        ' With a subset selected, printing stops at the highest record whose onoff flag is 1.
        If pr_some_data = 0 Then
            last_data = counter
        Else
            For j = 1 To counter
                If onoff(j) = 1 Then
                    last_data = j
                End If
            Next j
        End If

        For ii = data_count To last_data
            i = 1
            ' In subset mode, records with onoff = 0 are skipped without taking a layout slot.
            If pr_some_data = 1 Then
                i = onoff(ii)
            End If
            If i <> 0 Then
                ' Each record is re-read from the data file, so only stored results are printed.
                If base_n_ref(datf, dati, resf, title, ii) > 0 Then
                    Call base_n_181(g, datf, dati, resf, title)
                    next_line = next_line + 1
                    ' With pr_xn = 1 a page holds pr_yn records; otherwise next_page marks a
                    ' second block and a page holds 2*pr_yn. Record last_data never forces a page
                    ' break.
                    If ii < last_data And next_line = pr_yn Then
                        next_line = 0
                        If pr_xn = 1 Or next_page = 1 Then
                            ' The returned index lets the caller resume on a new page after the
                            ' record just printed.
                            Return ii + 1
                        End If
                        next_page = 1
                    End If
                    ' Moves the print origin to the slot for the next record.
                    Call pr_set_info(next_page, next_line)
                Else
                    ' A failed read stops printing entirely.
                    Return 0
                End If
            End If
        Next

        ' Every requested record is printed, so the caller stops paging.
        Return 0

    End Function

    ''' <summary>
    ''' Draws one record block: the title, a frame, the shapes, the design forces, and each check
    ''' row. Rows are numbered by text_row, and conditional checks are left out without leaving
    ''' gaps.
    ''' </summary>
    Private Sub base_n_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String)

        Dim n As String
        Dim w_nd(3) As String
        Dim f As Single
        Dim text_row As Single
        Dim f1 As New Font(pr_font_name, pr_font_size1)

        '//  印刷尺
        pr_scale_x = 1
        ' Both scales are forced to 1 before the helper calls that follow.
        pr_scale_y = 1

        '//  タイトル印刷
        Call pr_title_print(g, title, 0)
        ' The frame is pr_xw characters wide and pr_yw - 1 lines high, starting one line below the
        ' title.
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)  '外枠

        '//  幅
        text_row = 0
        '
        w_nd(0) = Format(dati(0), "####") & "(幅)"
        ' Steel depth sits beside the width as "width x depth".
        w_nd(1) = Format(dati(12), "####") & "(せい)"
        w_nd(0) = "鉄骨形状 " & w_nd(0) & " x " & w_nd(1)
        '//【文字列：　：印刷指示】
        text_row = text_row + 1 'Isei(4)
        pr_print1(g, f1, text_row, 2, w_nd(0))

        w_nd(0) = Format(dati(2), "####") & "(幅)"
        w_nd(1) = Format(dati(13), "####") & "(せい)"
        w_nd(2) = CStr(dati(Dn)) & "-" & Format(dati(4), "###") & "φ"
        w_nd(0) = "ベースプレート形状 " & w_nd(0) & " x " & w_nd(1) & ", " & "アンカーボルト " & w_nd(2)
        '//【文字列：　：印刷指示】
        text_row = text_row + 1 'Isei(4)
        pr_print1(g, f1, text_row, 2, w_nd(0))

        '//【文字列：根巻き柱断面：印刷指示】
        w_nd(0) = Format(datf(0), "####0") & " x " & Format(datf(11), "####0") & "mm"
        n = Format(datf(1), "####0")
        w_nd(1) = n & "mm"
        ' rL is kept in cm, so it is multiplied by 10 to show mm next to the mm heights.
        n = Format(10 * resf(MAX_BAR), "####0")
        w_nd(2) = " (rL = " & n & ")"
        text_row = text_row + 1
        pr_print1(g, f1, text_row, 2, "根巻き柱断面 " & w_nd(0) & ", 根巻きの高さ " & w_nd(1) & w_nd(2))

        '//【文字列：設計応力：印刷指示】
        w_nd(0) = "N = " & float_to_str(datf(2) + datf(MAX_BAR), 0)
        w_nd(1) = ", M = " & float_to_str(datf(3), 0)
        w_nd(2) = " (反曲点高 L = " & Format(0.01 * resf(11), "###0.00") & "m)"
        w_nd(3) = ", Q = " & float_to_str(datf(4), 0)
        text_row = text_row + 1
        pr_print1(g, f1, text_row, 2, "設計応力  " & w_nd(0) & w_nd(1) & w_nd(2) & w_nd(3))

        ' Leaves an empty row between the design forces and the check rows.
        text_row = text_row + 1
        '//【文字列：　：印刷指示】
        If resf(0) > EPS Then
            w_nd(0) = "σc/fc = " & Format(resf(2), "#0.00")
            ' resf(1) is shown divided by 10, and the grade is taken from the stored strength
            ' rounded down.
            f = 0.1 * resf(1)
            w_nd(1) = " (fc = " & Format(f, "###0.0")
            w_nd(2) = ", Fc" & Format(Int(datf(9) + EPS), "####") & ")"
            text_row = text_row + 1
            pr_print1(g, f1, text_row, 2, "コンクリートの圧縮  " & w_nd(0) & w_nd(1) & w_nd(2))
        End If
        '
        If resf(7) > EPS Then
            w_nd(0) = "σt/ft = " & Format(resf(9), "#0.00")
            ' The stored record holds unconverted inputs, so ft is recomputed from datf(7) here
            ' rather than taken from resf(8).
            f = datf(7) * 0.75
            w_nd(1) = " (ft = " & Format(Int(f + 0.1), "######0") & ")"
            text_row = text_row + 1
            pr_print1(g, f1, text_row, 2, "アンカーボルトの引張り  " & w_nd(0) & w_nd(1))
        End If
        ' The sign between required and provided area is chosen by comparison, not by the display
        ' flags.
        w_nd(0) = Format(100 * resf(12), "#####0") & "mm2"
        w_nd(1) = "at = " & Format(100 * resf(13), "#####0")
        w_nd(1) = w_nd(1) & " (" & Format(dati(5), "###") & "-D" & Format(bar_n(dati(7)), "##")
        w_nd(1) = w_nd(1) & ", " & bar_mat(dati(9)) & ")"
        If resf(12) < resf(13) Then
            w_nd(0) = w_nd(0) & " < "
        Else
            w_nd(0) = w_nd(0) & " > "
        End If
        text_row = text_row + 1
        pr_print1(g, f1, text_row, 2, "根巻き柱主筋の必要at  " & w_nd(0) & w_nd(1))

        Call num_out_60(t_to_kn(resf(Sn)), n)
        w_nd(0) = n & "(コンクリート)"
        ' The hoop part is printed only when a spacing is set, which is also when resf(16) can be
        ' nonzero.
        If dati(6) > 0 Then
            w_nd(1) = " + " & float_to_str(t_to_kn(resf(16)), 1)
            w_nd(1) = w_nd(1) & " (HOOP D" & Format(bar_n(dati(8)), "##") & "@" & Format(dati(6), "###")
            w_nd(1) = w_nd(1) & "," & bar_mat(dati(MAX_BAR)) & ")"
        Else
            w_nd(1) = ""
        End If
        text_row = text_row + 1
        pr_print2(g, f1, text_row, 2, "せん断耐力", 14, w_nd(0) & w_nd(1))

        Call num_out_60(t_to_kn(resf(17)), n)
        w_nd(0) = n & "kN"
        w_nd(1) = float_to_str(t_to_kn(resf(Dn)), 1) & " (Q･L/rL)"
        ' Compares capacity resf(17) with rQ, which is printed with its formula.
        If resf(17) > resf(Dn) Then
            w_nd(0) = w_nd(0) & " > rQ = "
        Else
            w_nd(0) = w_nd(0) & " < rQ = "
        End If
        text_row = text_row + 1
        pr_print1(g, f1, text_row, 13, "=" & w_nd(0) & w_nd(1))

        '//【文字列：　ベースプレート下面のせん断力　：印刷指示】
        If resf(19) > EPS Then
            ' The plate-bottom row appears only when a capacity was computed. Its wording follows
            ' dati(11): friction for method 0, column shear capacity otherwise.
            w_nd(0) = float_to_str(t_to_kn(resf(18)), 1)
            w_nd(0) = w_nd(0) & "kN"
            w_nd(1) = float_to_str(t_to_kn(resf(19)), 1)
            If dati(11) = 0 Then
                If resf(18) < resf(19) Then
                    w_nd(0) = w_nd(0) & " < 0.4N = "
                Else
                    w_nd(0) = w_nd(0) & " > 0.4N = "
                End If
                w_nd(2) = " (ベース下の摩擦力)"
            Else
                If resf(18) < resf(19) Then
                    w_nd(0) = w_nd(0) & " < "
                Else
                    w_nd(0) = w_nd(0) & " > "
                End If
                w_nd(2) = " (根巻き柱のせん断耐力)"
            End If
            text_row = text_row + 1
            pr_print1(g, f1, text_row, 2, "ベースプレート下面のせん断力  " & w_nd(0) & w_nd(1) & w_nd(2))
        End If
        ' The font is created for each record and released here.
        f1.Dispose()

    End Sub

    '****************************************************************************
    ' Ｘ Ｍ Ｌ   Ｉ Ｏ  
    '****************************************************************************

    Public Sub base_n_190(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String)
        ' Writes all records 1..counter as Record elements under the root tag. It optionally
        ' transforms the file to HTML, with either a numbered sample stylesheet or a user-chosen
        ' one.
        Dim n As Integer
        Dim s As String
        Dim xsl_name As String
        Dim tag As String
        Dim xmlname As String
        xmlname = XmlFileName
        tag = XmlRootName
        ' XML is written through file channel 2 with the PutDeclare and PutTag helpers; records
        ' that fail to read are left out.
        FileOpen(2, xmlname, OpenMode.Output)
        Call PutDeclare()
        Call PutTagOpen(tag, "", -1)
        For n = 1 To counter
            If base_n_ref(datf, dati, resf, title, n) > 0 Then
                Call PutTagOpen("Record", "", 0)
                Call base_n_191(datf, dati, resf, title)
                Call PutTagClose("Record", 0)
            End If
        Next
        Call PutTagClose(tag, -1)
        FileClose(2)
        ' HTML is produced only after the XML file is closed, so the transform reads the complete
        ' file.
        If bMakeHtm Then
            Dim outfile As String
            outfile = HtmFileName
            If bSampleXsl Then
                ' Sample stylesheet names carry job_id as two digits, so job 5 uses
                ' Sample_S05.Xsl.
                xsl_name = "Sample_S" & Format(job_id, "00") & ".Xsl"
                s = xsl_path & "\" & xsl_name
                If Not System.IO.File.Exists(s) Then
                    Call err_200("スタイルシート " & xsl_name & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                s = XslFileName
            End If
            ' If the sample stylesheet is missing, the sub exits before this line, leaving the XML
            ' file written but no HTML.
            Call ExportHtm(xmlname, s, outfile)
        End If
    End Sub

    ''' <summary>
    ''' Writes one record's groups and tags. base_n_201 relies on these names and on the group
    ''' nesting to tell apart B, D and HOOP that repeat in several groups.
    ''' </summary>
    Public Sub base_n_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String)
        Dim s As String
        Dim value As String
        Dim i As Integer
        Call PutElement("Name", "", title, 1, 0)

        '===	鉄骨部材
        Call PutTagOpen("鉄骨部材", "", 1)
        Call PutElement("B", "", CStr(dati(0)), 2, 0)
        Call PutElement("D", "", CStr(dati(12)), 2, 0)
        Call PutTagClose("鉄骨部材", 1)

        '===	ベースプレート
        Call PutTagOpen("ベースプレート", "", 1)
        Call PutElement("B", "", CStr(dati(2)), 2, 0)
        Call PutElement("D", "", CStr(dati(13)), 2, 0)
        Call PutTagClose("ベースプレート", 1)

        '===	アンカーボルト
        Call PutTagOpen("アンカーボルト", "", 1)
        Call PutElement("本数", "", CStr(dati(Dn)), 2, 0)
        Call PutElement("径", "", CStr(dati(4)), 2, 0)
        ' Bolt stress comes from the raw input, and the ratio appears only for records in tension.
        Call PutElement("F", "", float_to_int_to_str(datf(7)), 2, 0)
        If resf(7) > EPS Then
            Call PutElement("σt_ft", "", Format(resf(9), "#0.00"), 2, 0)
        End If
        Call PutTagClose("アンカーボルト", 1)

        '===	根巻き柱
        Call PutTagOpen("根巻き柱", "", 1)
        Call PutElement("コンクリート材料", "", "Fc" & float_to_int_to_str(datf(9)), 2, 0)
        Call PutElement("B", "", float_to_int_to_str(datf(0)), 2, 0)
        Call PutElement("D", "", float_to_int_to_str(datf(11)), 2, 0)
        Call PutElement("H", "", float_to_int_to_str(datf(1)), 2, 0)
        Call PutElement("rL", "", float_to_int_to_str(10 * resf(MAX_BAR)), 2, 0)
        If resf(0) > EPS Then
            Call PutElement("σc_fc", "", Format(resf(2), "#0.00"), 2, 0)
        End If
        ' Main bars are written as "count-Dsize" and hoops as "Dsize@spacing"; get_bar_data1 and
        ' get_bar_data2 parse these forms on import.
        s = Format(dati(5), "###") & "-D" & Format(bar_n(dati(7)), "##")
        Call PutElement("主筋", "", s, 2, 0)
        Call PutElement("主筋材料", "", bar_mat(dati(9)), 2, 0)
        s = "D" & Format(bar_n(dati(8)), "##") & "@" & Format(dati(6), "###")
        Call PutElement("HOOP", "", s, 2, 0)
        Call PutElement("HOOP筋材料", "", bar_mat(dati(MAX_BAR)), 2, 0)
        ' The Status attribute is 1 when the provided area exceeds the required area. This is the
        ' opposite sense of dsp_flag in base_n_dsp.
        If resf(12) < resf(13) Then
            i = 1
        Else
            i = 0
        End If
        value = MakeStrProp("Status", i)
        Call PutElement("at", value, float_to_int_to_str(100 * resf(13)), 2, 0)
        Call PutElement("必要at", "", float_to_int_to_str(100 * resf(12)), 2, 0)
        Call PutTagClose("根巻き柱", 1)

        '===	軸力、曲げ、せん断力のタグ
        Call PutElement("NL", "", float_to_int_to_str(datf(2)), 1, 0)
        ' NS is NL + NE for reading; the import takes only NL and NE.
        Call PutElement("NE", "", float_to_int_to_str(datf(MAX_BAR)), 1, 0)
        Call PutElement("NS", "", float_to_int_to_str(datf(2) + datf(MAX_BAR)), 1, 0)
        Call PutElement("MS", "", float_to_int_to_str(datf(3)), 1, 0)
        Call PutElement("QS", "", float_to_int_to_str(datf(4)), 1, 0)
        Call PutElement("反曲点高", "", Format(0.01 * resf(11), "###0.00"), 1, 0)

        '===	せん断耐力(SUS)のタグ,属性
        Call PutTagOpen("せん断耐力", "", 1)
        Call PutElement("コンクリート", "", float_to_int_to_str(t_to_kn(resf(Sn))), 2, 0)
        Call PutElement("HOOP", "", float_to_int_to_str(t_to_kn(resf(16))), 2, 0)
        ' Status 1 means capacity above rQ.
        If resf(17) > resf(Dn) Then i = 1 Else i = 0
        value = MakeStrProp("Status", i)                                 'ｾﾝﾀﾞﾝ
        Call PutElement("Qa", value, float_to_int_to_str(t_to_kn(resf(17))), 2, 0)
        Call PutElement("rQ", "", float_to_int_to_str(t_to_kn(resf(Dn))), 2, 0)
        If resf(19) > EPS Then
            Call PutElement("ベースプレート下面のせん断力", "", float_to_int_to_str(t_to_kn(resf(18))), 2, 0)
            ' The Method attribute carries dati(11) so the output can tell which plate-bottom
            ' check was used.
            value = MakeStrProp("Method", dati(11))
            Call PutElement("ベースプレート下面のせん断耐力", value, float_to_int_to_str(t_to_kn(resf(19))), 2, 0)
        End If

        Call PutTagClose("せん断耐力", 1)

    End Sub

    ''' <summary>
    ''' Imports Record elements from XmlFileName, replacing the work file. It returns the number of
    ''' records stored, or 0 on failure, in which case the previous work file is restored.
    ''' </summary>
    Public Function base_n_200(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String) As Integer

        '//  ＸＭＬデータファイルを読込み
        Dim n As Integer
        n = 0
        Dim xmlfile As String
        xmlfile = XmlFileName
        Dim reader As New XmlTextReader(xmlfile)
        ' Keeps the reader from resolving external resources referenced by the document.
        reader.XmlResolver = Nothing
        ' The current work file is moved aside to FilTmp, so imported records are written into a
        ' fresh file from record 1.
        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If
        Try
            Do While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        '最初に現場初期設定項目を初期化
                        Call base_n_init(datf, dati, resf, title)
                        If base_n_201(datf, dati, resf, title, reader) > 0 Then
                            n += 1
                            ' Flag 1 stores inputs without recalculation, so results stay at the
                            ' zeros set by base_n_init.
                            Call base_n_170(datf, dati, resf, title, n, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            ' Any exception, including the one rethrown by base_n_201, discards the count. That
            ' means the backup is restored even if some records were already written.
            n = 0
        End Try
        reader.Close()
        ' With nothing imported, message 80 is shown and the saved file is copied back.
        If n = 0 Then
            Call err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If
        ' The backup is removed in every case once it is no longer needed.
        If System.IO.File.Exists(FilTmp) Then
            System.IO.File.Delete(FilTmp)
        End If
        Return n

    End Function

    ''' <summary>
    ''' Reads nodes after a Record start tag until its end tag. It returns 1 only when
    ''' &lt;/Record&gt; is reached, and 0 if the document ends first.
    ''' </summary>
    Private Function base_n_201( _
        ByRef datf() As Single, _
        ByRef dati() As Integer, _
        ByRef resf() As Single, _
        ByRef title As String, _
        ByRef reader As XmlTextReader _
    ) As Integer
        Dim s0(MAX_BAR) As String

        Dim i As Integer, j As Integer, k As Integer, l As Integer
        ' Builds the "D" labels (D10 … D41) that the bar-string parsers match against.
        For i = 0 To MAX_BAR
            s0(i) = "D" & CStr(bar_n(i))
        Next

        '//  タグ,属性,タグ値
        Dim state As Integer

        Dim tag As String
        ' k records the enclosing group: 1 steel, 2 plate, 3 bolts, 4 encasement column, 0 none.
        ' It lets the same tag map to different slots.
        k = 0
        Dim s As String
        Try
            Do While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    ' The last element name stays in tag and decides where the following text node
                    ' goes.
                    tag = reader.Name
                    Select Case tag
                        Case "鉄骨部材"
                            k = 1
                        Case "ベースプレート"
                            k = 2
                        Case "アンカーボルト"
                            k = 3
                        Case "根巻き柱"
                            k = 4
                    End Select
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    s = reader.Value
                    Select Case tag
                        Case "Name"
                            title = s
                        ' B and D fill the width and depth of whichever group is open; outside a
                        ' group they are ignored.
                        Case "B"
                            If k = 1 Then
                                dati(0) = str_to_int(s, 0)
                            ElseIf k = 2 Then
                                dati(2) = str_to_int(s, 0)
                            ElseIf k = 4 Then
                                datf(0) = str_to_float(s)
                            End If
                        Case "D"
                            If k = 1 Then
                                dati(12) = str_to_int(s, 0)
                            ElseIf k = 2 Then
                                dati(13) = str_to_int(s, 0)
                            ElseIf k = 4 Then
                                datf(11) = str_to_float(s)
                            End If
                        Case "F"
                            If k = 3 Then
                                datf(7) = str_to_float(s)
                            End If
                        Case "径"
                            If k = 3 Then
                                dati(4) = str_to_int(s, 0)
                            End If
                        Case "本数"
                            If k = 3 Then
                                dati(Dn) = str_to_int(s, 0)
                            End If
                        Case "コンクリート材料"
                            If k = 4 Then
                                ' The concrete label written by base_n_191 ("Fc" plus strength) is
                                ' handed over with datf(9); the j output is not used.
                                Call get_concrete_data(s, j, datf(9))
                            End If
                        Case "H"
                            If k = 4 Then
                                datf(1) = str_to_float(s)
                            End If
                        Case "主筋"
                            If k = 4 Then
                                ' The count and bar index are parsed out of the "count-Dsize"
                                ' string; l is a discarded output.
                                Call get_bar_data1(s, s0, MAX_BAR, dati(5), l, dati(7))
                            End If
                        Case "主筋材料"
                            If k = 4 Then
                                dati(9) = get_list_index(s, bar_mat, 2)
                            End If
                        Case "HOOP"
                            If k = 4 Then
                                ' Only HOOP inside the column group is read. The numeric HOOP
                                ' under せん断耐力 comes after the group closes, so k is 0 and it is
                                ' ignored.
                                Call get_bar_data2(s, s0, MAX_BAR, j, dati(8), dati(6))
                            End If
                        Case "HOOP筋材料"
                            If k = 4 Then
                                dati(MAX_BAR) = get_list_index(s, bar_mat, 2)
                            End If
                        ' Force tags are read at any nesting level; other tags, such as rL or at,
                        ' are ignored because results are not imported.
                        Case "NL"
                            datf(2) = str_to_float(s)
                        Case "NE"
                            datf(MAX_BAR) = str_to_float(s)
                        Case "MS"
                            datf(3) = str_to_float(s)
                        Case "QS"
                            datf(4) = str_to_float(s)
                    End Select
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    Select Case reader.Name
                        Case "鉄骨部材", "ベースプレート", "アンカーボルト", "根巻き柱"
                            ' Closing a group resets k, so later tags with the same names are not
                            ' assigned to it.
                            k = 0
                        Case "Record"
                            ' Stops reading at the record end, so the caller's loop continues with
                            ' the next Record.
                            state = 1
                            Exit Do
                    End Select
                End If
            Loop
        Catch
            ' A parse error is reported with message 81 and passed on, so base_n_200 discards the
            ' whole import.
            Call err_100(81, 0)
            Throw
        End Try
        ' state stays 0 when the input ends without a closing Record tag.
        Return state

    End Function

    '***************************
    'ＰＤＦ出力
    '***************************
    Public Sub base_n_pdf()

        ' Paging starts at page 1 with record 1; pdf_init runs before the layout counts are
        ' checked.
        pr_page_count = 1 '総ページを１にする
        pr_data_count = 1 '処理データを１にする
        pdf_init()

        ' A layout with zero columns or rows per page produces no output and resets the counters.
        If (pr_xn = 0) Or (pr_yn = 0) Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        ' The flag is raised only around the page loop and cleared before saving.
        _pdf = 1

        Do
            ' Each call draws one page and returns the record for the next page. A 0 ends the loop
            ' without adding a new page.
            pr_data_count = base_n_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1 '総ページ数を＋１する
            ' A new page is added only when more records remain.
            _c1pdf.NewPage()
        Loop

        _pdf = 0
        ' Saved whether or not any record was drawn; opening it afterwards is optional.
        _c1pdf.Save(PdfFileName)
        If (inf_200("このPDF文書を開きますか？") = 1) Then
            Try
                ' Opens the file with its associated application; any failure is reported instead
                ' of thrown.
                System.Diagnostics.Process.Start(PdfFileName)
            Catch ex As Exception
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub

    '****************************************************************************
    '       プ リ ン ト・ウ ィ ン ド ウ   設 定 画 面 
    '****************************************************************************
    Sub load_prn_style()  ' Wlibrary_52

        Dim form_bak As Form, dlg As New frmPrnStyle

        ' The active form's position goes to cur_left and cur_top for the dialog to use. The same
        ' steps repeat in each helper below.
        form_bak = Form.ActiveForm
        cur_left = form_bak.Left
        cur_top = form_bak.Top
        dlg.ShowDialog()
        dlg.Dispose()

    End Sub

    '****************************************************************************
    '       印 刷 す る デ ー タ を 指 定 す る ウ ィ ン ド ウ
    '****************************************************************************
    Function load_print_data() As Integer  ' Wlibrary_53

        Dim form_bak As Form, dlg As New frmPrnData


        form_bak = Form.ActiveForm
        cur_left = form_bak.Left
        cur_top = form_bak.Top
        load_print_data = 0
        ' Returns 1 only when the dialog closes with OK, and 0 otherwise.
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If
        dlg.Dispose()

    End Function

    '****************************************************************************
    '       タ イ ト ル 編 集
    '****************************************************************************
    Function load_title() As Integer  ' Wlibrary_54

        Dim form_bak As Form, dlg As New frmTitle

        form_bak = Form.ActiveForm
        cur_left = form_bak.Left
        cur_top = form_bak.Top
        load_title = 0
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        dlg.Dispose()

    End Function

    Function load_delete() As Integer
        Dim form_bak As Form, dlg As New frmDelete
        form_bak = Form.ActiveForm
        cur_left = form_bak.Left
        cur_top = form_bak.Top
        load_delete = 0
        ' Returns 1 on OK; the dialog is disposed either way.
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        dlg.Dispose()
    End Function

    '****************************************************************************
    '       デ ー タ の 並 び を 変 更 す る
    'Take =0 : Ｗ側を手前に持ってくる（データをつめる）
    'Take !=0 : Ｗ-１側を手前に持ってくる（データを押し上げる）
    '****************************************************************************
    Function load_sort() As Integer  ' Wraster_67

        Dim form_bak As Form, dlg As New frmSort

        form_bak = Form.ActiveForm
        cur_left = form_bak.Left
        cur_top = form_bak.Top

        load_sort = 0
        ' Returns 1 on OK and 0 on any other close.
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        dlg.Dispose()

    End Function

    Function load_exp_xml() As Integer

        Dim form_bak As Form, dlg As New frmExpXml()

        form_bak = Form.ActiveForm
        cur_left = form_bak.Left
        cur_top = form_bak.Top

        load_exp_xml = 0
        ' Returns 1 on OK; the export settings are left to the dialog.
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        dlg.Dispose()

    End Function

End Module
