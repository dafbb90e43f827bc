' Checks steel deck-plate floor slabs for bending stress and deflection, and keeps each checked
' case as a fixed-size record in a binary working file. Every routine shares three arrays: datf
' holds section, concrete, span and load values, dati holds the mode and choice indices, and resf
' holds the results. deck_170 validates and computes these through deck_150 and its helpers before
' writing a record, and deck_ref reads record n back in the same field order. Printing (deck_180
' to deck_184), PDF output, XML export and XML import all go through deck_ref or deck_170, so they
' depend on that layout and on module state such as counter, datsize and the pr_ settings. ext_def
' must run before any record access, because it sets datsize and scales bar_si.
Option Strict Off
Option Explicit On
Imports C1.C1Pdf

Module Deck

    '***************************************************************************
    '* *
    '*     Deck.vb  --- Deck Plate                                             *
    '* *
    '***************************************************************************

    Public frmMain As frmDeck
    Public Const MAX_RESF As Integer = 7
    Public Const MAX_DECK_NUM As Integer = 9      'デッキプレートの最大数
    Public Const MAX_DECK_COUNT As Integer = 9    'デッキプレートの最大データ数
    ''' <summary>
    ''' Index of rd in datf, and also the last datf index, so datf has 18 slots. Going by the XML
    ''' names and the printed labels, they are: 0 H, 1 B, 2 b, 3 b1, 4 t, 5 A, 6 y, 7 I, 8 Ze+, 9
    ''' Ze-, 10 concrete thickness S, 11 Fc, 12 concrete unit weight, 13 span L in m, 14 finishing
    ''' load, 15 service live load, 16 construction live load, 17 rd.
    ''' </summary>
    Public Const Dn As Integer = 17         'rd
    Private Const DATA_BYTE_OLD As Integer = 197 '１件のデータサイズ（バージョン0.0.0.2）
    ''' <summary>
    ''' Stride between records in the working file. deck_170 and deck_ref place record n at byte
    ''' (n-1)*datsize+1, so with 227 record 3 starts at byte 455. Changing this value or the field
    ''' order shifts every record of an existing working file.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 227 '１件のデータサイズ（バージョン0.0.0.3, MAX_DECK_NUM 9）
    ''' <summary>
    ''' Last index of dati. The six values are: 0 design mode (0, 1 or 2), 1 support case passed to
    ''' deck_151 as sp, 2 number of bars, 3 bar size index, 4 selector for deck_si, 5 rebar grade
    ''' index. deck_170 stores all six as Short.
    ''' </summary>
    Public Const Sn As Integer = 5
    ''' <summary>
    ''' Last index of resf, giving 23 results per record. Approximate map: 0 dead load, 1-4
    ''' construction ratios and deflection, 5-9 service ratios and deflection, 10-12 loads, 13-16
    ''' moments, 17-19 section moduli, 20-21 negative-moment stress and its limit. resf(Rn) holds
    ''' the moment of inertia used for the service deflection.
    ''' </summary>
    Public Const Rn As Integer = 22

    '床版プレート定義用一時記憶
    Public stl_f(5) As Single
    Public stl_40(5) As Single
    Public stl_c(5) As String

    'モードレスダイアログ定義用一時記憶
    Public svf1(Dn) As Single        'モードレスダイアログ入力用
    ''' <summary>
    ''' Mirrors svf1 for the integer inputs; load_deck1 copies all six dati values here just before
    ''' the input dialog opens.
    ''' </summary>
    Public svi1(Sn) As Integer      '〃
    Public blt_r(4) As Single
    Public blt_c(4) As String
    Public htb_c(2) As String
    ''' <summary>
    ''' Indexed by dati(3) when the bar label is printed or exported. get_bar_data1 receives this
    ''' table to turn an imported bar label back into that index.
    ''' </summary>
    Public bar_c(Sn) As String       '鉄筋記号
    Public stl_mat As Integer       '決定した鋼材の鋼種
    Public blt_n As Integer         '決定したボルトの本数
    Public htb_mat As Integer       '決定した高力ボルトの鋼種
    Public blt_d As Integer         'ケレン・非ケレン
    Public blt_p As Integer         'ピッチ
    Public blt_h As Single          'ゲージ line 
    ''' <summary>
    ''' Set by ext_def, which multiplies every entry by ten. deck_153 reads entries 0, 2 and 6 and
    ''' uses one hundredth of the chosen value as the divisor for the bar stress ratio.
    ''' </summary>
    Public bar_si(MAX_DECK_NUM - 1) As Integer
    ''' <summary>
    ''' Set by get_deck_list from the registered section table.
    ''' </summary>
    Public deck_count As Integer       'デッキプレートのデータ数
    Public deck_size(MAX_DECK_NUM, 9) As Single
    '0; H, 1; B, 2; b, 3; b1
    '4; t, 5; A, 6; y, 7; I, 8; Z1, 9; Z2
    'm_dsp   一時データ表示欄
    Public m_dsp(7) As String

    '*******************************************************************************
    '* Sub Main - Load user information                                            *
    '*******************************************************************************
    Sub Main()
        ' If get_user_info fails, the program ends without creating the main form.
        If get_user_info() = False Then
            Application.Exit()
        Else
            Application.EnableVisualStyles()
            Application.Run(New frmDeck)
        End If
    End Sub

    '*******************************************************************************
    '* Sub ext_def - Rading external definition files                              *
    '*******************************************************************************
    Sub ext_def()
        ' Resets the record count, cursor and mode, and fixes the record sizes used to address the
        ' working file, before any record is read or written.
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        pr_xw = 77
        pr_yw = 16
        PicScale = 0.91
        MainFormWidth = 612
        MainFormHeight = 528

        '  鉄筋記号の定義
        bar_c(0) = "D10" : bar_c(1) = "D13" : bar_c(2) = "D16" : bar_c(3) = "D19" : bar_c(4) = "D22" : bar_c(5) = "D25"

        ' Nine entries are filled here, matching MAX_DECK_NUM, so the scaling loop below touches
        ' every one of them.
        bar_si(0) = 195 : bar_si(1) = 295 : bar_si(2) = 215 : bar_si(3) = 345 : bar_si(4) = 215 : bar_si(5) = 395
        bar_si(6) = 195 : bar_si(7) = 195 : bar_si(8) = 295

        ' After this loop each entry is ten times its listed value. For example 195 becomes 1950,
        ' so deck_153 takes 0.01 * 1950 = 19.5 as cf.
        For i As Integer = 0 To MAX_DECK_NUM - 1
            bar_si(i) *= 10
        Next

        ' stl_def and get_file_name run last, after the bar tables above are filled.
        stl_def()
        Call get_file_name()

    End Sub

    '*******************************************************************************
    '* Function deck_150 - Check input data of deck and beam (Return = 0; error)   *
    '*******************************************************************************
    Function deck_150(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single) As Integer
        ' Returns 1 once resf has been computed, and returns 0 after err_300 reports the first
        ' missing value. Indices 0-9 and 13 must be at least 0.001 in every mode. Indices 10-12
        ' (concrete) are required only when dati(0) is below 2, because mode 2 checks the bare
        ' deck.
        Dim j, i As Integer
        Dim f As Single
        Dim w1, w2 As Single

        deck_150 = 0

        For j = 0 To 13
            If (j <= 9 Or j = 13) And datf(j) < 0.001 Then
                If j <= 9 Then
                    err_300("デッキプレートの断面性能") : Exit Function
                Else
                    err_300("スパン長") : Exit Function
                End If
            End If
            If j >= 10 And j <= 12 Then
                If dati(0) < 2 And datf(j) < 0.001 Then
                    Select Case j
                        Case 10 : err_300("コンクリート厚") : Exit Function
                        Case 11 : err_300("コンクリート強度") : Exit Function
                        Case 12 : err_300("コンクリートの単位重量") : Exit Function
                    End Select
                End If
            End If
        Next

        ' Mode 1 also needs a non-zero bar count and a positive rd. When both are missing, the bar
        ' count is the one reported.
        If dati(0) = 1 And (dati(2) = 0 Or datf(Dn) < 0.001) Then
            If dati(2) = 0 Then
                err_300("鉄筋本数")
            Else
                err_300("rd")
            End If
            Exit Function
        End If

        '初期化
        For i = 0 To Rn
            resf(i) = 0.0
        Next

        ' w1 is a tenth of the deck_si entry chosen by dati(4). It is the allowable stress that
        ' deck_151 and deck_152 divide by.
        If dati(4) = 0 Then
            w1 = 0.1 * deck_si(0)
        Else
            w1 = 0.1 * deck_si(1)
        End If
        If datf(10) > 0.001 Then             '合成スラブ
            ' Concrete weight uses the topping thickness in cm plus the rib fill H*(b+b1)/2 spread
            ' over the pitch B, then multiplies by a hundredth of the unit weight. Example: S=80,
            ' H=50, b=50, b1=100, B=200 gives 8 + 1.875 = 9.875; with a unit weight of 24 this
            ' becomes about 2.37 kN/m2.
            w2 = 0.1 * datf(10) + 0.1 * (datf(0) * (datf(2) + datf(3)) / 2.0) / datf(1)
            w2 = 0.01 * datf(12) * w2  '(kN/m2)
        Else
            w2 = 0.0
        End If
        ' Deck self-weight is 0.0077 times the section area A. resf(0) below is the total dead
        ' load, which both the construction check (adding datf(16)) and every service check build
        ' on.
        f = 0.0077 * datf(5) ' (kN/m2)
        resf(0) = w2 + f    ' (kN/m2)
        '（施工時のチェック）
        deck_151(datf, resf, w1, resf(0) + datf(16), dati(1), 0)

        '（常時のチェック）
        If dati(0) = 0 Then
            ' Service check by mode. Mode 0 uses the deck as reinforcement, and mode 1 uses the
            ' bars at depth rd. Mode 2 reuses deck_151 with lc=1 and the load dead + finishing +
            ' service live, which writes resf(6)-(9) instead of resf(1)-(4).
            deck_152(datf, w1, resf)
        ElseIf dati(0) = 1 Then
            deck_153(datf, dati, resf)
        Else
            deck_151(datf, resf, w1, resf(0) + datf(14) + datf(15), dati(1), 1)
        End If

        deck_150 = 1

    End Function

    '*******************************************************************************
    '* Sub deck_151 - Check deck plate during construction                         *
    '*          lc status (0; initial, 1; service)                                 *
    '*******************************************************************************
    Private Sub deck_151(ByVal datf() As Single, ByRef resf() As Single, ByVal f As Single, ByVal w As Single, ByVal sp As Integer, ByVal lc As Integer)
        ' Computes bending stress ratios and midspan deflection of the plate per metre of width.
        ' The offset i lets the same formulas fill resf(1)-(4) for the construction stage or
        ' resf(6)-(9) for service. f is the allowable stress, and w is the load already summed by
        ' deck_150.
        Dim cf, mf, mfn, ge, bh, ff, md, Ie As Single
        Dim i As Integer

        mfn = 0.0
        cf = 1.0
        ff = f
        ' In the construction stage the allowable stress is raised 1.5 times and the load goes to
        ' resf(10). In service the allowable stress is unchanged and the load goes to resf(11).
        If lc = 0 Then  'initial
            ff = 1.5 * ff
            i = 1
            resf(10) = w
        Else 'service
            i = 6
            resf(11) = w
        End If
        md = datf(13)
        bh = 1.0   'm
        '支点支持条件

        If sp = 0 Then
            ' Moments by sp. For 0, simple span: M+ = wL²/8 and no negative moment. For 1: M+ =
            ' wL²/16 and M- = wL²/8. For any other value: M+ = 0.08wL² and M- = wL²/10. Example:
            ' sp=0, w=3, L=3 gives 3.375 kN·m.
            mf = bh * w * md * md / 8.0 '(両端支持, kN.m)
        ElseIf sp = 1 Then
            mf = bh * w * md * md / 16.0 '(等分布荷重)
            mfn = 2.0 * mf
        Else
            mf = 8.0 * bh * w * md * md / 100.0
            mfn = bh * w * md * md / 10.0
        End If
        ' Each ratio is 100*M/Z divided by the allowable stress, using Ze+ (datf(8)) for M+ and
        ' Ze- (datf(9)) for M-. With sp=0, mfn stays zero, so resf(i+1) is zero.
        resf(i) = 100.0 * mf / datf(8) / ff '引張応力度(N/mm2)
        resf(i + 1) = 100.0 * mfn / datf(9) / ff '圧縮応力度
        ' The deflection factor stays 1.0 unless B-b1 exceeds 50 times t. It then becomes 1.2 in
        ' the construction stage or 1.16 in service.
        If datf(1) - datf(3) > 50.0 * datf(4) Then
            If lc = 0 Then
                cf = 1.2
            Else
                cf = 1.16
            End If
        End If

        ' From here md is in cm and w is rescaled. w is a ByVal copy, and resf(10) or resf(11)
        ' already holds the unscaled load.
        md = 100.0 * md   'cm
        w = 0.00001 * w   'kN/cm
        Ie = datf(7)

        ' The modulus is 2100 when unit_si is zero; otherwise it is 10 * steel_mat.
        If unit_si = 0 Then
            ge = 2100.0
        Else
            ge = 10.0 * steel_mat
        End If
        ' Deflection coefficients, each multiplied by cf: 5/384 for a simple span, 1/185 for sp=1
        ' and 1/145 otherwise.
        If sp = 0 Then ' (両端支持)
            resf(i + 2) = cf * 5.0 * w * md * md * md * md / (384.0 * ge * Ie)
        ElseIf sp = 1 Then
            resf(i + 2) = cf * w * md * md * md * md / (185.0 * ge * Ie)
        Else
            resf(i + 2) = cf * w * md * md * md * md / (145.0 * ge * Ie)
        End If
        ' Span-to-deflection ratio, with the span converted to cm. For example, L = 3 m with 1 cm
        ' deflection gives 300. Values above the display caps print as 9999.
        resf(i + 3) = 100.0 * datf(13) / resf(i + 2)

        If lc = 0 Then
            resf(13) = mf '(kN.m)
            resf(14) = mfn '(kN.m)
        Else
            resf(15) = mf '(kN.m)
            resf(16) = mfn '(kN.m)
            resf(17) = datf(8)       'Ze+
            resf(18) = datf(9)       'Ze-
            resf(22) = datf(7)       'I
        End If


    End Sub

    '*******************************************************************************
    '* Sub deck_152 - Check deck plate and beam (Composite Slab)                   *
    '*******************************************************************************
    Private Sub deck_152(ByVal datf() As Single, ByVal ft As Single, ByRef resf() As Single)
        ' Service check for mode 0, where the deck plate acts as tension reinforcement of the
        ' concrete. It first uses a cracked section transformed with modular ratio n for the
        ' positive moment under full load. It then uses an uncracked section with the mean rib
        ' width for the negative moment under long-term load. Last, it computes the deflection
        ' from the cracked inertia. Dimensions are converted from mm to cm and taken per pitch B,
        ' then scaled to one metre by 100/bh.
        Dim bh, be, hu, fc, Ak, Ib, fb, Qk, Ic, Md1, ku, kc, lc, yk, Zk, wl, md, wd, ge As Single
        Dim n As Single

        n = 15.0     'コンクリートのヤング係数比

        bh = 0.1 * datf(1) '(cm)
        be = 0.1 * datf(3) '(cm)
        hu = 0.1 * datf(0) '(cm)

        fc = 0.1 * datf(10) 'コンクリート厚さ(cm)
        Ak = datf(5) * bh / 100.0   '鋼板面積(cm2)
        Ib = datf(7) * bh / 100.0   '鋼板の断面二次モーメント(cm4)
        fb = datf(6) + 0.1 * datf(10)   '鋼板図心（コンクリート上面から)(cm)
        ' Neutral-axis depth from the top surface, as the root of bh*x²/2 = n*Ak*(fb-x). This
        ' holds while the axis stays inside the topping.
        Qk = (-n * Ak + Math.Sqrt(n * n * Ak * Ak + 2.0 * n * bh * Ak * fb)) / bh  '(cm)
        ' If the axis falls below the topping depth fc, it is recomputed for a T-shape where only
        ' the rib width be continues below fc.
        If Qk < 0.1 * datf(10) Then
            Ic = bh * Qk * Qk * Qk / 3.0 '(cm4)
            Md1 = n * Ib + n * Ak * (fb - Qk) * (fb - Qk)
        Else
            ku = fc * (bh - be) + n * Ak
            kc = fc * fc * (bh - be) + 2.0 * n * Ak * fb
            Qk = (-ku + Math.Sqrt(ku * ku + be * kc)) / be
            ku = Qk - fc / 2.0
            kc = Qk - fc
            Ic = bh * fc * fc * fc / 12.0 + bh * fc * ku * ku + be * kc * kc * kc / 3.0
            Md1 = n * Ib + n * Ak * (fb - Qk) * (fb - Qk)
        End If

        ' lc is the cracked moment of inertia per metre of width. yk is the section modulus on the
        ' concrete compression side, and Zk the one on the steel side divided by n. lc is reused
        ' later for the deflection.
        lc = (Ic + Md1) * 100.0 / bh
        yk = lc / Qk
        Zk = lc / (n * (hu + fc - Qk))

        ' The service load is dead + finishing + service live, and the moment is the simple-span
        ' wL²/8.
        wl = resf(0) + datf(14) + datf(15)
        md = datf(13)
        wd = wl * md * md / 8.0 'kN.m
        ku = 0.1 * datf(11)    'N/mm2
        ' resf(6) is the steel tension ratio against the allowable ft passed in. resf(5) is the
        ' concrete compression ratio against one third of a tenth of Fc.
        resf(6) = 100.0 * wd / Zk / ft
        resf(5) = 100.0 * wd / yk / (ku / 3.0)
        resf(11) = wl  'kN/m2
        resf(15) = wd '(kN.m)
        ' When unit_si is zero, only the stored moment is scaled by 0.001; the stresses above
        ' already used the unscaled wd.
        If unit_si = 0 Then
            resf(15) = 0.001 * wd
        End If
        resf(17) = Zk        'Z, ft
        resf(18) = yk        'Z, fc

        ' Negative-moment section: uncracked, ribs replaced by their mean width (b+b1)/2 and the
        ' steel transformed by n. Qk is the centroid depth from the top.
        be = 0.1 * (datf(2) + datf(3)) / 2.0
        Qk = (bh * fc * fc / 2.0 + hu * be * (fc + hu / 2.0) + n * Ak * fb) / (bh * fc + hu * be + n * Ak)
        ku = Qk - fc / 2.0
        kc = fc + hu / 2.0 - Qk
        Ic = bh * fc * fc * fc / 12.0 + bh * fc * ku * ku + be * hu * hu * hu / 12.0 + be * hu * kc * kc
        Ic = Ic + n * (Ib + Ak * (fb - Qk) * (fb - Qk))
        Ic = Ic * 100.0 / bh
        Zk = Ic / Qk
        '各荷重作用下の応力度の計算(deck) ***************
        ' ***長期にかかる荷重
        wl = datf(14) + datf(15)
        ' Negative moment is wL²/12 using only finishing + service live load. Its stress resf(20)
        ' is compared with the limit 0.62√Fc in resf(21), and the ratio goes to resf(7).
        wd = wl * md * md / 12.0 'kN.m
        resf(20) = 1000.0 * wd / Zk 'N/mm2
        resf(21) = 0.62 * Math.Sqrt(datf(11))
        resf(7) = resf(20) / resf(21)
        resf(12) = wl
        resf(16) = wd
        If unit_si = 0 Then
            resf(16) = 0.001 * wd
        End If
        resf(19) = Zk
        '各荷重作用下のたわみの計算(deck) ***************
        n = 15.0
        ' The deflection coefficient 7.5/384 equals 1.5 × 5/384, which matches the factor 1.5 that
        ' deck_181 prints. lc is divided by n to bring it to steel units, then stored in resf(Rn).
        wl = 0.00001 * (datf(14) + datf(15)) '（kN/cm)
        md = 100.0 * md  '(cm)
        ge = 10.0 * steel_mat
        lc = lc / n
        resf(8) = 7.5 * wl * md * md * md * md / (384.0 * ge * lc)
        resf(9) = md / resf(8)
        resf(Rn) = lc
        '******************end of deck 152()***********************************
    End Sub

    ''' <summary>
    ''' Service check for mode 1, following deck_152 except that the reinforcement is the bars at
    ''' depth rd. The deck plate contributes only its inertia to the deflection. cf is the divisor
    ''' for the bar stress ratio. If the bars do not lie below the neutral axis, everything after
    ''' the first section is skipped.
    ''' </summary>
    Private Sub deck_153(ByVal datf() As Single, ByVal dati() As Integer, ByRef resf() As Single)
        Dim n As Single = 15.0     'コンクリートのヤング係数比
        Dim Aw, as1, cf, bh, be, hu, fc, Nd, Qk, Ic, Md1, ku, kc, lc, yk, Zk As Single
        Dim wl, md, wd, ge, y1, y2, Ig As Single

        ' Bar area in cm² by size index dati(3); an index outside 0-10 leaves as1 at zero.
        ' Example: the default index 1 with 5 bars gives Aw = 6.35 cm².
        Select Case dati(3)
            Case 0
                as1 = 0.71
            Case 1
                as1 = 1.27
            Case 2
                as1 = 1.99
            Case 3
                as1 = 2.87
            Case 4
                as1 = 3.87
            Case 5
                as1 = 5.07
            Case 6
                as1 = 6.42
            Case 7
                as1 = 7.94
            Case 8
                as1 = 9.57
            Case 9
                as1 = 11.4
            Case 10
                as1 = 13.4
        End Select

        Aw = as1 * dati(2) '(cm2)
        ' With dati(5)=0, cf is bar_si(0)/100. Otherwise it is bar_si(2)/100 for size indices
        ' below 6 and bar_si(6)/100 from 6 up. After ext_def these give 19.5, 21.5 and 19.5.
        If dati(5) = 0 Then
            cf = 0.01 * bar_si(0)
        Else
            If dati(3) < 6 Then
                cf = 0.01 * bar_si(2)
            Else
                cf = 0.01 * bar_si(6)
            End If
        End If

        bh = 0.1 * datf(1) '(cm)
        be = 0.1 * datf(3) '(cm)
        hu = 0.1 * datf(0) '(cm)

        fc = 0.1 * datf(10) 'コンクリート厚さ(cm)
        ' rd is measured down from the concrete top in mm and converted to cm. deck_184 draws the
        ' bars the same distance below the topping surface.
        Nd = 0.1 * datf(Dn)   '(cm)

        Qk = (-n * Aw + Math.Sqrt(n * n * Aw * Aw + 2.0 * n * bh * Aw * Nd)) / bh  '(cm)
        If Qk < 0.1 * datf(10) Then
            Ic = bh * Qk * Qk * Qk / 3.0 '(cm4)
            Md1 = n * Aw * (Nd - Qk) * (Nd - Qk)
        Else
            ku = fc * (bh - be) + n * Aw
            kc = fc * fc * (bh - be) + 2.0 * n * Aw * Nd
            Qk = (-ku + Math.Sqrt(ku * ku + be * kc)) / be
            ku = Qk - fc / 2.0
            kc = Qk - fc
            Ic = bh * fc * fc * fc / 12.0 + bh * fc * ku * ku + be * kc * kc * kc / 3.0
            Md1 = n * Aw * (Nd - Qk) * (Nd - Qk)
        End If
        ' When the bars lie at or above the neutral axis, the routine returns here, and every
        ' service result keeps the zero that deck_150 set.
        If Nd - Qk < 0.001 Then Exit Sub
        lc = (Ic + Md1) * 100.0 / bh
        yk = lc / Qk
        Zk = lc / (n * (Nd - Qk))
        wl = resf(0) + datf(14) + datf(15) 'コンクリート部の荷重(kN/m2)
        md = datf(13) 'SPAN LENGTH (m)
        wd = wl * md * md / 8.0         'kN.m
        ku = 0.1 * datf(11)    'N/mm2
        ' Concrete compression ratio against a third of 0.1·Fc, and bar tension ratio against cf.
        ' Unlike deck_152, resf(15) is stored without the unit_si scaling.
        resf(5) = 100.0 * wd / yk / (ku / 3.0)
        resf(6) = 100.0 * wd / Zk / cf
        resf(11) = wl 'kN/m2
        resf(15) = wd '(kN.m)
        resf(17) = Zk
        resf(18) = yk

        ' Uncracked section: y2 is the depth given to the rib area and y1 is the centroid of
        ' topping plus rib. Ig is their inertia about y1. The bars are then added, transformed by
        ' n, around the new centroid Qk.
        be = 0.1 * (datf(2) + datf(3)) / 2.0
        ku = bh * fc
        kc = be * hu
        y2 = fc + hu * datf(2) / (datf(2) + datf(3))
        y1 = (ku * fc / 2.0 + kc * y2) / (ku + kc)
        Ig = bh * fc * fc * fc / 12.0 + ku * (y1 - fc / 2.0) * (y1 - fc / 2.0)
        Ig = Ig + be * hu * hu * hu / 12.0 + kc * (y2 - y1) * (y2 - y1)
        Qk = ((ku + kc) * y1 + n * Aw * Nd) / (ku + kc + n * Aw)
        Ic = Ig + (ku + kc) * (y1 - Qk) * (y1 - Qk) + n * Aw * (Qk - Nd) * (Qk - Nd)
        Ic = Ic * 100.0 / bh
        Zk = Ic / Qk
        '各荷重作用下の応力度の計算(deck) ***************
        ' ***長期にかかる荷重
        wl = datf(14) + datf(15)
        ' Same long-term negative-moment check as deck_152: wL²/12 against 0.62√Fc.
        wd = wl * md * md / 12.0 'kN.m
        resf(20) = 1000.0 * wd / Zk 'N/mm2
        resf(21) = 0.62 * Math.Sqrt(datf(11))
        resf(7) = resf(20) / resf(21)
        resf(12) = wl
        resf(16) = wd
        If unit_si = 0 Then
            resf(16) = 0.001 * wd
        End If
        resf(19) = Zk
        n = 15.0
        '各荷重作用下のたわみの計算(deck) ***************
        wl = 0.00001 * (datf(14) + datf(15)) '（kN/cm)
        md = 100.0 * md  '(cm)
        ge = 10.0 * steel_mat
        lc = lc / n + datf(7)
        resf(8) = 7.5 * wl * md * md * md * md / (384.0 * ge * lc)
        resf(9) = md / resf(8)
        resf(Rn) = lc

    End Sub

    '*******************************************************************************
    '* function deck_170 - Write data to working file                              *
    '*******************************************************************************
    Function deck_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        ' Writes record n and returns 1. With flag 0 (the default) it first runs deck_150 and
        ' writes nothing when that rejects the input, returning 0. The import passes 1 to store
        ' the values as given. The file is opened as number 1. title_fil handles the title at the
        ' record start, then 18 datf values, 23 resf values and 6 dati values follow in the order
        ' deck_ref reads them.
        Dim i As Integer
        Dim istr As Short

        deck_170 = 0
        If flag = 0 Then
            If deck_150(datf, dati, resf) = 0 Then Exit Function
        End If

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        Call title_fil(title, 0, (n - 1) * datsize + 1)

        For i = 0 To Dn  '0 to 17
            FilePut(1, datf(i))
        Next i

        For i = 0 To Rn  '0 to 22
            FilePut(1, resf(i))
        Next i

        For i = 0 To 5  '0 to 5
            ' Each dati value is narrowed to a 2-byte Short. An Integer outside the Short range
            ' raises an overflow exception on this conversion.
            istr = dati(i)
            FilePut(1, istr)
        Next i
        FileClose(1)

        deck_170 = 1

    End Function

    '*******************************************************************************
    '* function deck_ref - Read Data from working file                             *
    '*******************************************************************************
    Function deck_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer
        Dim i As Integer
        Dim istr As Short

        ' Reads record n in the same field order deck_170 wrote it, with title_fil in mode 1
        ' supplying the title. It returns 1 once all fields are read.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        title_fil(title, 1, (n - 1) * datsize + 1)

        For i = 0 To Dn  ' 0 to 17
            FileGet(1, datf(i))
        Next

        For i = 0 To Rn ' 0 to 22
            FileGet(1, resf(i))
        Next

        For i = 0 To 5 ' 0 to 5
            FileGet(1, istr)
            dati(i) = istr
        Next

        FileClose(1)

        deck_ref = 1

    End Function

    '*******************************************************************************
    '* sub deck_init - Initialization of input values                              *
    '*******************************************************************************
    Sub deck_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String)
        Dim i As Integer

        ' Defaults: Fc 21, unit weight 24 and construction live load 1.5, with every other datf
        ' entry zero. dati is all zero except the size index, which is 1.
        For i = 0 To Dn
            If i = 11 Then
                datf(i) = 21.0
            ElseIf i = 12 Then
                datf(i) = 24
            ElseIf i = 16 Then
                datf(16) = 1.5
            Else
                datf(i) = 0.0
            End If
        Next

        For i = 0 To 5 ' ( Sn = 5)
            dati(i) = 0
        Next i
        dati(3) = 1    'D13

        For i = 0 To Rn ' 0 to 22
            resf(i) = 0.0
        Next

        title = ""

    End Sub

    '*******************************************************************************
    '* sub deck_dsp - Data display in line 3                                       *
    '*******************************************************************************
    Sub deck_dsp(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        ' Fills m_dsp for one list row and sets dsp_flag(i) to 1 for each value over its limit.
        ' Entries 0-2 are the governing ratios: the larger of resf(1) and (2), the larger of
        ' resf(5) and (6), and resf(7). Each is flagged above 1.0.
        Dim i As Integer
        Dim wf(2), w1, w2 As Single
        Dim msg As String

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next

        If resf(1) > resf(2) Then
            wf(0) = resf(1)
        Else
            wf(0) = resf(2)
        End If
        If resf(5) > resf(6) Then
            wf(1) = resf(5)
        Else
            wf(1) = resf(6)
        End If
        wf(2) = resf(7)
        w2 = 0.0
        For i = 0 To 2
            If wf(i) > 1.0 Then
                dsp_flag(i) = 1
            End If
            num_out_22(wf(i), msg)
            m_dsp(i) = msg
            w2 = w2 + wf(i)
        Next

        ' If the three ratios sum to nearly zero, the record has no results (for example, imported
        ' without recalculation), so the deflection columns stay blank.
        If w2 < 0.00001 Then Exit Sub

        For i = 0 To 1
            ' i=0 is the construction stage and i=1 service. The deflection in mm (10 × cm) goes
            ' to entries 3 and 4, and the span ratio goes to 5 and 6 as "1/ n", capped at 9999.
            ' Example: 312.6 shows as "1/ 312".
            m_dsp(3 + i) = Format(10.0 * resf(3 + 5 * i), "###0.0")
            If resf(4 + 5 * i) > 9999.0 Then
                msg = "9999"
            Else
                msg = Format(Int(resf(4 + 5 * i) + 0.001), "####")
            End If
            m_dsp(5 + i) = "1/ " + msg
        Next

        ' resf(9) is the service span ratio; below 250 it flags column 6.
        If resf(9) < 250 Then
            dsp_flag(6) = 1
        End If

        ' Mode 0 only: the span-to-depth ratio from get_t_lx, flagged above 25.
        If dati(0) = 0 Then
            w1 = get_t_lx(datf)
            m_dsp(7) = "1/ " + Format(Int(w1 + 0.001), "######")
            If w1 > 25.0 Then
                dsp_flag(7) = 1
            End If
        End If

    End Sub

    '*******************************************************************************
    '* function deck_180 - Print data (Deck, Beam, and Filler)                     *
    '*******************************************************************************
    Function deck_180(ByVal g As Graphics) As Integer
        ' Draws one page starting at record pr_data_count (c_max). It returns the record that
        ' should start the next page, or 0 when every record is printed or deck_ref fails. Records
        ' fill pr_yn rows per column, and a second column is used when pr_xn allows.
        Dim resf(Rn) As Single
        Dim dati(Sn), max_data, m_data, k, r_max, c_max As Integer
        Dim datf(Dn) As Single
        Dim s As String

        r_max = pr_page_count
        c_max = pr_data_count

        '描画開始位置を固定
        cur_x = origin_x
        cur_y = origin_y

        Call pr_page(g, r_max)

        If r_max = 1 Then
            Call pr_caption_print(g)
        End If

        Dim k1, k2 As Integer

        k1 = 0 : k2 = 0

        ' pr_some_data 0 prints every record. Otherwise the last k with onoff(k)=1 ends the loop,
        ' and records whose flag is 0 are skipped.
        If pr_some_data = 0 Then ' all data
            max_data = counter
        Else
            max_data = 0
            For k = 1 To counter
                If onoff(k) = 1 Then
                    max_data = k
                End If
            Next
        End If

        For k = c_max To max_data
            m_data = 1
            If pr_some_data = 1 Then
                m_data = onoff(k)
            End If
            If m_data <> 0 Then
                If deck_ref(datf, dati, resf, s, k) > 0 Then  '-解析結果 
                    Call deck_181(g, datf, dati, resf, s)
                    k2 = k2 + 1 '印刷行数
                    '***********************************************************
                    '改頁印刷を基本とする最終データでない場合
                    '改頁処理（f<maxの場合）
                    If k < max_data And k2 = pr_yn Then
                        k2 = 0
                        If pr_xn = 1 Or k1 = 1 Then
                            Return k + 1
                        End If
                        k1 = 1
                    End If
                    '繰り返し印刷情報の設定
                    '全データを一度に印刷の場合もpr_set_infoを呼び出すこと
                    Call pr_set_info(k1, k2)
                    '***********************************************************
                Else
                    Return 0
                End If
            End If
        Next

        Return 0

    End Function
    '*******************************************************************************
    '* Sub deck_181 - Print data (deck)                                            *
    '* Called from Function deck_180()                                             *
    '*******************************************************************************
    Sub deck_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String)
        ' Prints one record block from cur_x and cur_y: text rows advanced by ln, two separator
        ' lines, then the cross-section sketch from deck_184.
        Dim s, s1(3) As String
        Dim dt_font As New Font(pr_font_name, pr_font_size1)
        Dim t, w As Single
        Dim ln As Single = 0.0  '印刷行

        pr_scale_x = 1.0 : pr_scale_y = 1.0  '倍率
        '*******************************************************************************
        'head
        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0.0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        Dim itemp As Integer

        w = 37.0

        s1(0) = "設計条件: "
        If dati(0) = 0 Then
            s1(1) = "合成スラブ"
        Else
            If dati(0) = 1 Then
                s1(1) = "複合スラブ"
            Else
                s1(1) = "構造スラブ"
            End If
        End If


        ln = ln + 1
        Call pr_print2(g, dt_font, ln, 2, s1(0) + s1(1), w, "デッキプレートの断面性能 (幅1mあたり)")

        s1(0) = "A = " + float_to_str(datf(5), 0)
        s1(1) = ", I = " + float_to_str(datf(7), 0)
        ln = ln + 1
        Call pr_print1(g, dt_font, ln, w + 2.0, s1(0) + s1(1))

        s1(0) = "Ze+ = " + float_to_str(datf(8), 0)
        s1(1) = ", Ze- = " + float_to_str(datf(9), 0)
        s1(2) = ", ft = "
        ' The ft value printed is the deck_si entry selected by dati(4), the same choice deck_150
        ' made for the check.
        If dati(4) = 0 Then
            itemp = deck_si(0)
        Else
            itemp = deck_si(1)
        End If

        ln = ln + 1
        Call pr_print1(g, dt_font, ln, w + 2.0, s1(0) + s1(1) + s1(2) + CStr(itemp))

        ln = ln + 1
        If datf(10) > 0.001 Then
            s1(0) = "コンクリート Fc" + Format(Int(datf(11) + 0.001), "####")
            s1(1) = " (単位重量 "
            s1(1) = s1(1) + float_to_str(datf(12), 0) + "kN/m3)"
            Call pr_print1(g, dt_font, ln, w, s1(0) + s1(1))
        End If

        ln = ln + 1
        ' Mode 1 adds the bar line: count, size label from bar_c(dati(3)), and a grade label
        ' chosen by dati(5).
        If dati(0) = 1 Then   '複合スラブ

            s1(0) = "鉄筋 " + Format(dati(2), "##") + "-" + bar_c(dati(3))
            If dati(5) = 0 Then
                s1(1) = "(SD295)"
            ElseIf dati(5) = 1 Then
                s1(1) = "(SD345)"
            Else
                s1(1) = "(SD390)"
            End If
            Call pr_print1(g, dt_font, ln, w, s1(0) + " " + s1(1))
        End If

        s = deck_182(resf(0)) : s = s + "kN/㎡"
        s1(0) = "固定荷重   " + s
        ln = ln + 1
        Call pr_print1(g, dt_font, ln, w, s1(0))

        s1(0) = "仕上荷重   " + deck_182(datf(14))
        ln = ln + 1
        Call pr_print1(g, dt_font, ln, w, s1(0))

        num_out_32(datf(13), s)
        s1(0) = "スパン長 " + Trim(s) + "m"

        ' t/lx is appended only in mode 0 and only when get_t_lx returns a positive value.
        If dati(0) = 0 Then
            t = get_t_lx(datf)
            If t > 0.001 Then
                s1(0) = s1(0) + ", t/lx = 1/" + Format(Int(t + 0.001), "######")
            End If
        End If

        s1(1) = "積載荷重   " + "常時: " + deck_182(datf(15))
        s1(2) = ", 施工時: " + deck_182(datf(16))
        ln = ln + 1
        Call pr_print2(g, dt_font, ln, 2, s1(0), w, s1(1) + s1(2))
        '********************************
        ' algorithm
        s1(0) = "施工時   " + "w = " + deck_182(resf(10))
        s1(0) = s1(0) + ", " + "M+ = " + deck_183(resf(13))
        num_out_22(resf(1), s)
        s1(1) = " → σt/ft =" + s
        ' The second construction ratio and M- are printed only when dati(1) is 1.
        If dati(1) = 1 Then
            s1(2) = ", " + "M- = " + deck_183(resf(14))
            num_out_22(resf(2), s)
            s1(2) = s1(2) + " → σt/ft =" + s
        Else
            s1(2) = ""
        End If
        ln = ln + 1
        Call pr_print1(g, dt_font, ln, 2, s1(0) + s1(1) + s1(2))
        '********************************
        If dati(1) = 0 Then
            s1(0) = "(単純梁) "
        Else
            s1(0) = "(二連梁) "
        End If
        num_out_41(10.0 * resf(3), s)
        s1(1) = "δ = " + Trim(s) + "mm = 1/"
        ' The construction span ratio prints as 9999 when it exceeds 10000.
        If resf(4) > 10000.0 Then
            s = "9999"
        Else
            s = Format(Int(resf(4)), "####")
        End If
        ln = ln + 1
        Call pr_print1(g, dt_font, ln, 1, s1(0) + s1(1) + s)

        s1(0) = "正曲げ  " + "w = " + deck_182(resf(11))
        s1(1) = ", " + "M = " + deck_183(resf(15))
        num_out_51(resf(17), s)

        ' Mode 2 labels the plate modulus Z; modes 0 and 1 label the transformed tension-side
        ' modulus cZt.
        If dati(0) = 2 Then
            s1(2) = "Z = " + Trim(s)
        Else
            s1(2) = "cZt =" + s
        End If

        num_out_22(resf(6), s)
        s1(3) = ", σt/ft =" + s
        ln = ln + 1
        Call pr_print3(g, dt_font, ln, 2, "常時", 7, s1(0) + s1(1), w, s1(2) + s1(3))

        ' Modes 0 and 1 add the compression line and a negative-moment line comparing σt with the
        ' 0.62√Fc limit. Mode 2 with dati(1)=1 prints M- against Ze- and resf(7). Any other case
        ' advances ln by one row, so the following rows stay aligned.
        If dati(0) < 2 Then
            num_out_51(resf(18), s)
            s1(0) = "cZc =" + s
            num_out_22(resf(5), s)
            s1(1) = ", σc/fc =" + s
            ln = ln + 1
            Call pr_print1(g, dt_font, ln, w, s1(0) + s1(1))

            s1(0) = "負曲げ  " + "w = " + deck_182(resf(12))
            s1(1) = ", " + "M = " + deck_183(resf(16))
            num_out_51(resf(19), s)
            s1(2) = " Z  =" + s
            num_out_32(resf(20), s)
            s1(3) = ", σt =" + s
            If resf(20) > resf(21) Then
                s1(3) = s1(3) + " > "
            Else
                s1(3) = s1(3) + " < "
            End If
            num_out_22(resf(21), s)
            s1(3) = s1(3) + s
            ln = ln + 1
            Call pr_print2(g, dt_font, ln, 7, s1(0) + s1(1), w, s1(2) + s1(3))

        ElseIf dati(1) = 1 Then

            s1(0) = "負曲げ   " + "M = " + deck_183(resf(16))
            num_out_51(resf(18), s)
            s1(1) = ", Z =" + s
            num_out_22(resf(7), s)
            s1(2) = ", σt/ft =" + s
            ln = ln + 1
            Call pr_print1(g, dt_font, ln, 2, s1(0) + s1(1) + s1(2))

        Else
            ln = ln + 1
        End If

        num_out_41(10.0 * resf(8), s)
        s1(0) = "変位量 " + "δ = " + Trim(s) + "mm = 1/"
        If resf(9) > 10000.0 Then
            s = "9999"
        Else
            s = Format(Int(resf(9)), "####")
        End If
        s1(0) = s1(0) + s
        ' resf(Rn) is the inertia used for the service deflection. The 1.5 deflection factor is
        ' mentioned only for modes 0 and 1.
        s = Format(resf(Rn), "#######.0")
        If dati(0) = 2 Then
            s1(1) = " ( I = " + s + " )"
        Else
            s1(1) = " ( I = " + s + ", 変形増大係数 1.5 )"
        End If
        ln = ln + 1
        Call pr_print1(g, dt_font, ln, 7, s1(0) + s1(1))

        '*******************************************************************************
        Call pr_line(g, 0.0, 9.0 * line_h, pr_xw * chrx, 9.0 * line_h, 0, 1)
        Call pr_line(g, 0.0, 11.0 * line_h, pr_xw * chrx, 11.0 * line_h, 0, 1)

        ' The sketch is drawn at a reduced scale, one character right and one line down. cur_y is
        ' restored afterwards so the next record's position is unaffected.
        t = cur_y
        pr_scale_x = 23.0 * chrx / 200.0 : pr_scale_y = pr_scale_x
        cur_x = cur_x + chrx
        cur_y = cur_y + line_h
        Call deck_184(g, datf, dati)
        cur_y = t
        dt_font.Dispose()

    End Sub
    '****************
    Private Function deck_182(ByVal s As Single) As String

        Dim row As String

        ' Load-value text for the printout: num_out_42 formatting with the padding trimmed.
        num_out_42(s, row)
        deck_182 = Trim$(row)

    End Function
    '****************
    Private Function deck_183(ByVal s As Single) As String

        Dim row As String

        ' Moment text for the printout: num_out_31 formatting, trimmed.
        num_out_31(s, row)
        deck_183 = Trim$(row)

    End Function
    '*******************************************************************************
    '* Sub deck_184 - Deck Sketch (0; Dimension, 1; Deck Plate, 2; Beam)           *
    '*******************************************************************************
    Private Sub deck_184(ByRef g As Graphics, ByVal datf() As Single, ByVal dati() As Integer)
        ' Draws two pitches of the deck profile with topping, dimensions and optional bars. m()
        ' holds horizontal positions; y is the plate top, p(0) the concrete top and p(1) the rib
        ' bottom.
        Dim m(9), p(2), h1, h2, h3, h4, h5, t, w, w2, w3 As Single
        Dim dt_font As New Font(pr_font_name, pr_font_size2)  '文字定義
        Dim i As Integer
        Dim s As String
        '*******************************************************************************
        Dim yoff As Single = 60          '描画位置
        Dim y As Single = 80

        w3 = chry * pr_font_size2 / pr_font_size1 : w2 = w3 / 2.0
        ' h4 = B/50, so each pitch spans 50 drawing units and the two pitches span 100 from yoff.
        ' Example: B=200 gives h4=4, and H=50 then draws ribs 12.5 deep.
        h4 = 2.0 * datf(1) / 100.0 : h1 = datf(0) / h4

        h2 = datf(1) / h4 : h3 = datf(2) / h4 : h5 = datf(3) / h4
        ' m(1)-m(2) and m(3)-m(4) are the rib openings of width b1 at the plate top. m(6)-m(7) and
        ' m(8)-m(9) are the rib bottoms of width b, centred beneath them, and slanted lines join
        ' the two.
        m(0) = yoff : m(1) = yoff + (h2 - h5) / 2.0 : m(2) = m(1) + h5
        m(3) = m(2) + h2 - h5 : m(4) = m(3) + h5 : m(5) = m(4) + (h2 - h5) / 2.0
        m(6) = m(1) + (h5 - h3) / 2.0 : m(7) = m(6) + h3
        m(8) = m(3) + (h5 - h3) / 2.0 : m(9) = m(8) + h3
        p(0) = y - 1.0 * datf(10) / h4 : p(1) = y + h1

        '（デッキプレート）
        Call pr_line(g, m(0), y, m(1), y, 0, 1) : Call pr_line(g, m(2), y, m(3), y, 0, 1)
        Call pr_line(g, m(4), y, m(5), y, 0, 1) : Call pr_line(g, m(6), p(1), m(7), p(1), 0, 1)
        Call pr_line(g, m(8), p(1), m(9), p(1), 0, 1)
        Call pr_line(g, m(1), y, m(6), p(1), 0, 1) : Call pr_line(g, m(2), y, m(7), p(1), 0, 1)
        Call pr_line(g, m(3), y, m(8), p(1), 0, 1) : Call pr_line(g, m(4), y, m(9), p(1), 0, 1)

        If datf(10) > 0.001 Then   '（コンクリート）
            Call pr_line(g, m(0), p(0), m(5), p(0), 0, 1)
        End If

        ' Two pairs of hatch lines are drawn across the topping at the centres of the first two
        ' flanges, each slanting by the topping depth.
        h3 = 0.0 : w = (m(0) + m(1)) / 2.0
        t = 1.0 * datf(10) / h4
        Call pr_line(g, w + t, p(0) + h3, w, y - h3, 0, 0)
        Call pr_line(g, w + t + 2.0, p(0) + h3, w + 2.0, y - h3, 0, 0)
        w = (m(2) + m(3)) / 2.0
        Call pr_line(g, w + t, p(0) + h3, w, y - h3, 0, 0)
        Call pr_line(g, w + t + 2.0, p(0) + h3, w + 2.0, y - h3, 0, 0)

        ' Dimensions: b1 over the second opening, B between opening centres, b under the second
        ' rib, S and H on the right, and t as text below.
        s = float_to_str(datf(3), 0)
        Call pr_print0(g, dt_font, (m(3) + m(4)) / 2.0, p(0) - 16.0 - w3, s)
        Call pr_line(g, m(3), p(0) - 12.0, m(4), p(0) - 12.0, 0, 0)
        Call pr_line(g, m(3), p(0) - 12.0, m(3), p(0) - 4.0, 0, 0)
        Call pr_line(g, m(4), p(0) - 12.0, m(4), p(0) - 4.0, 0, 0)

        s = float_to_str(datf(1), 0)
        Call pr_print0(g, dt_font, (m(1) + m(2) + m(3) + m(4)) / 4.0 - Len(s) * w2 / 2.0, p(0) - 24.0 - w3, s)
        Call pr_line(g, (m(1) + m(2)) / 2.0, p(0) - 20.0, (m(3) + m(4)) / 2.0, p(0) - 20.0, 0, 0)
        Call pr_line(g, (m(1) + m(2)) / 2.0, p(0) - 20.0, (m(1) + m(2)) / 2.0, p(0) - 4.0, 0, 0)
        Call pr_line(g, (m(3) + m(4)) / 2.0, p(0) - 20.0, (m(3) + m(4)) / 2.0, p(0) - 4.0, 0, 0)

        s = float_to_str(datf(2), 0)
        Call pr_print0(g, dt_font, (m(8) + m(9)) / 2.0 - Len(s) * w2 / 2.0, p(1) + 12.0, s)
        Call pr_line(g, m(8), p(1) + 12.0, m(9), p(1) + 12.0, 0, 0)
        Call pr_line(g, m(8), p(1) + 4.0, m(8), p(1) + 12.0, 0, 0)
        Call pr_line(g, m(9), p(1) + 4.0, m(9), p(1) + 12.0, 0, 0)

        If datf(10) > 0.001 Then
            s = float_to_str(datf(10), 0)
            Call pr_print0(g, dt_font, m(5) + 12.0, (p(0) + y) / 2.0 - w3 / 2.0, s)
        End If

        s = float_to_str(datf(0), 0) '（高さ寸法)
        Call pr_print0(g, dt_font, m(5) + 12.0, (y + p(1)) / 2.0 - w3 / 2.0, s)


        s = float_to_str(datf(4), 0) : s = "(t = " + s + ")"
        Call pr_print0(g, dt_font, m(5), p(1) + 12.0, s)
        Call pr_line(g, m(5) + 4.0, p(0), m(5) + 12.0, p(0), 0, 0)
        Call pr_line(g, m(5) + 4.0, y, m(5) + 12.0, y, 0, 0)

        Call pr_line(g, m(5) + 4.0, p(1), m(5) + 12.0, p(1), 0, 0)
        Call pr_line(g, m(5) + 12.0, p(0), m(5) + 12.0, p(1), 0, 0)

        ' Mode 1 draws a bar circle at the centre of each opening, rd below the topping surface,
        ' with the rd dimension on the left.
        If dati(0) = 1 And datf(Dn) > 0.001 Then '鉄筋
            h3 = p(0) + datf(Dn) / h4
            For i = 0 To 1
                w = (m(i * 2 + 1) + m(i * 2 + 2)) / 2.0
                Call pr_circle(g, w, h3, 2, 1)
            Next
            s = float_to_str(datf(Dn), 0)
            Call pr_print0(g, dt_font, yoff - 16.0 - (Len(s) + 1) * w2, (p(0) + h3) / 2.0 - w3 / 2.0, s)
            Call pr_line(g, yoff - 12.0, p(0), yoff - 4.0, p(0), 0, 0)
            Call pr_line(g, yoff - 12.0, h3, yoff - 4.0, h3, 0, 0)
            Call pr_line(g, yoff - 12.0, p(0), yoff - 12.0, h3, 0, 0)
        End If
        dt_font.Dispose()

    End Sub

    '*******************************************************************************
    '* Sub deck_190 - Write to xml file (Check of Deck Plate)                      *
    '*******************************************************************************
    Sub deck_190(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String)
        ' Exports records 1 to counter into XmlFileName under root XmlRootName, skipping any
        ' record deck_ref rejects. The output is opened as file number 2. When bMakeHtm is set,
        ' the XML is then converted to HTML with a stylesheet.
        Dim count As Integer
        Dim ostr, fstr, fxsl, fhtm As String

        '****************************************************************************
        'ファイル定義
        '****************************************************************************
        fstr = XmlFileName : fxsl = XmlRootName
        FileOpen(2, fstr, OpenMode.Output)
        '****************************************************************************
        'XML ファイル出力
        '****************************************************************************
        Call PutDeclare()
        Call PutTagOpen(fxsl, "", -1)
        For count = 1 To counter
            If deck_ref(datf, dati, resf, title, count) > 0 Then
                Call PutTagOpen("Record", "", 0)
                Call deck_191(datf, dati, resf, title)
                Call PutTagClose("Record", 0)
            End If
        Next
        Call PutTagClose(fxsl, -1)
        FileClose(2)
        '****************************************************************************
        'XML ファイルの作表変換
        '****************************************************************************
        If bMakeHtm Then
            fhtm = HtmFileName
            ' The sample stylesheet name takes job_id as two digits; for example, 7 gives
            ' Sample_S07.Xsl in xsl_path. If that file is missing, an error is reported and the
            ' routine stops after the XML has been written.
            If bSampleXsl Then
                ostr = "Sample_S" + Format(job_id, "00") + ".Xsl"
                fxsl = xsl_path + "\" + ostr
                If Not System.IO.File.Exists(fxsl) Then
                    err_200("スタイルシート " + ostr + " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                fxsl = XslFileName
            End If
            Call XmlMod.ExportHtm(fstr, fxsl, fhtm)
        End If

    End Sub
    '*******************************************************************************
    '* Sub deck_191 - Create Xml Children Records (Check of Deck plate)           *
    '*******************************************************************************
    Sub deck_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String)
        ' Writes one Record's child elements. deck_201 matches inputs by these element names, so
        ' the two routines must be changed together. The result elements and 固定荷重 are exported
        ' only; the import does not read them.
        Dim out, prop As String
        Dim i As Integer

        Call PutElement("Name", "", title, 1, 0)
        prop = MakeStrProp("ID", CStr(dati(0)))
        If dati(0) = 0 Then
            out = "合成スラブ"
        ElseIf dati(0) = 1 Then
            out = "複合スラブ"
        Else
            out = "構造スラブ"
        End If
        Call PutElement("設計条件", prop, out, 1, 0)
        Call PutElement("H", "", Format(datf(0), "###0.0"), 1, 0)
        Call PutElement("B", "", Format(datf(1), "###0.0"), 1, 0)
        Call PutElement("b", "", Format(datf(2), "###0.0"), 1, 0)
        Call PutElement("b1", "", Format(datf(3), "###0.0"), 1, 0)
        Call PutElement("t", "", Format(datf(4), "###0.0"), 1, 0)
        num_out_32(datf(5), out)
        Call PutElement("A", "", out, 1, 0)
        num_out_32(datf(6), out)
        Call PutElement("y", "", out, 1, 0)
        num_out_41(datf(7), out)
        Call PutElement("I", "", out, 1, 0)
        num_out_41(datf(8), out)
        Call PutElement("Ze1", "", out, 1, 0)
        num_out_41(datf(9), out)
        Call PutElement("Ze2", "", out, 1, 0)
        ' ft is exported as the deck_si value. On import, deck_201 maps the text "155" to index 1
        ' and any other text to 0.
        Call PutElement("ft", "", CStr(deck_si(dati(4))), 1, 0)

        ' The topping thickness and the concrete element with its γ attribute are written only for
        ' modes 0 and 1.
        If dati(0) < 2 Then
            Call PutElement("S", "", float_to_int_to_str(datf(10)), 1, 0)
            num_out_31(datf(12), out)
            prop = MakeStrProp("γ", out)
            out = "Fc" + float_to_int_to_str(datf(11))
            Call PutElement("コンクリート材料", prop, out, 1, 0)

        End If

        If dati(0) = 1 Then   '複合スラブ
            out = Format(dati(2), "##") + "-" + bar_c(dati(3))    '  鉄筋サイズの記号
            Call PutElement("鉄筋", "", out, 1, 0)
            prop = MakeStrProp("ID", CStr(dati(5)))
            If dati(5) = 0 Then
                out = "SD295"
            ElseIf dati(5) = 1 Then
                out = "SD345"
            Else
                out = "SD390"
            End If
            Call PutElement("鉄筋材料", prop, out, 1, 0)
            Call PutElement("rd", "", Format(datf(Dn), "###0.0"), 1, 0)
        End If

        num_out_32(datf(13), out)
        Call PutElement("L", "", out, 1, 0)

        num_out_42(resf(0), out)
        Call PutElement("固定荷重", "", out, 1, 0)
        num_out_42(datf(14), out)
        Call PutElement("仕上荷重", "", out, 1, 0)
        num_out_42(datf(15), out)
        Call PutElement("積載荷重-常時", "", out, 1, 0)

        num_out_42(datf(16), out)
        Call PutElement("積載荷重-施工時", "", out, 1, 0)

        ' prop is not reassigned after this point, so the 常時負曲げ element below carries the same
        ' Status attribute.
        prop = MakeStrProp("Status", CStr(dati(1)))
        Call PutTagOpen("施工時", prop, 1)

        num_out_42(resf(10), out)
        Call PutElement("w", "", out, 2, 0)

        num_out_42(resf(13), out)
        Call PutElement("M1", "", out, 2, 0)      '(kN.m)
        num_out_22(resf(1), out)
        Call PutElement("検定比M1", "", out, 2, 0)

        If dati(1) = 1 Then
            num_out_42(resf(14), out)
            Call PutElement("M2", "", out, 2, 0)    '(kN.m)
            num_out_22(resf(2), out)
            Call PutElement("検定比M2", "", out, 2, 0)
        End If

        num_out_41(10.0 * resf(3), out)
        Call PutElement("δ", "", out, 2, 0)
        Call PutElement("δ_L", "", float_to_int_to_str(resf(4)), 2, 0)

        Call PutTagClose("施工時", 1)

        If dati(0) = 2 Then
            i = 0
        Else
            i = 1
        End If

        Call PutTagOpen("常時正曲げ", "", 1)

        num_out_42(resf(11), out)
        Call PutElement("w", "", out, 2, 0)      'xKN/m^2
        num_out_42(resf(15), out)
        Call PutElement("M", "", out, 2, 0)      '(kN.m)
        num_out_51(resf(17), out)
        Call PutElement("Z-引張側", "", out, 2, 0)
        num_out_22(resf(6), out)
        Call PutElement("検定比-引張側", "", out, 2, 0)

        If dati(0) < 2 Then
            num_out_51(resf(18), out)
            Call PutElement("Z-圧縮側", "", out, 2, 0)
            num_out_22(resf(5), out)
            Call PutElement("検定比-圧縮側", "", out, 2, 0)
        End If

        Call PutTagClose("常時正曲げ", 1)

        ' The negative-moment block is written for modes 0 and 1, or for mode 2 when dati(1) is 1.
        ' For modes 0 and 1 its ratio is recomputed as resf(20)/resf(21), which equals resf(7).
        If dati(0) < 2 Or dati(1) = 1 Then

            Call PutTagOpen("常時負曲げ", prop, 1)
            If dati(0) < 2 Then
                num_out_42(resf(12), out)
                Call PutElement("w", "", out, 2, 0)      'xKN/m^2
                num_out_42(resf(16), out)
                Call PutElement("M", "", out, 2, 0)      '(kN.m)
                num_out_51(resf(19), out)
                Call PutElement("Z", "", out, 2, 0)
                num_out_22(resf(20) / resf(21), out)
                Call PutElement("検定比", "", out, 2, 0)
            Else
                num_out_42(resf(16), out) '(kN.m)
                Call PutElement("M", "", out, 2, 0)
                num_out_51(resf(18), out)
                Call PutElement("Z", "", out, 2, 0)
                num_out_22(resf(7), out)
                Call PutElement("検定比", "", out, 2, 0)
            End If
            Call PutTagClose("常時負曲げ", 1)

        End If

        num_out_41(10.0 * resf(8), out)
        Call PutElement("δ", "", out, 1, 0)
        Call PutElement("δ_L", "", float_to_int_to_str(resf(9)), 1, 0)

    End Sub

    '*******************************************************************************
    '* Function deck_200 - Import Xml File (Check of Deck Plate)                   *
    '*******************************************************************************
    Function deck_200(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String) As Integer
        ' Rebuilds the working file from XmlFileName and returns the number of records stored.
        ' Each record goes through deck_170 with flag 1, so no check runs and resf keeps the zeros
        ' from deck_init until the record is rechecked. If nothing was imported or parsing failed,
        ' error 80 is shown and the previous working file is restored from FilTmp.
        Dim count As Integer
        Dim reader As System.Xml.XmlTextReader = New System.Xml.XmlTextReader(XmlFileName)
        ' Stops the reader from resolving external resources referenced by the document.
        reader.XmlResolver = Nothing
        '****************************************************************************
        'ワークファイルを削除します．ある場合には別名に退避します．
        '****************************************************************************
        If System.IO.File.Exists(FilWrk) = True Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If
        '****************************************************************************
        'Xml ファイルを読み込んで処理する
        '****************************************************************************
        count = 0
        Try
            While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        ' Defaults are loaded before parsing, so any element missing from a record
                        ' keeps its deck_init value.
                        deck_init(datf, dati, resf, title)
                        If deck_201(datf, dati, resf, title, reader) > 0 Then
                            count = count + 1
                            Call deck_170(datf, dati, resf, title, count, 1)
                        End If
                    End If
                End If
            End While
        Catch
            ' Any exception zeroes the count, so the old file is restored even if some records
            ' were already written.
            count = 0
        End Try
        reader.Close()
        '****************************************************************************
        ' Xml ファイルの読み込みが正しく行なわれたかを調べる
        '****************************************************************************
        If count = 0 Then
            Call err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If
        If System.IO.File.Exists(FilTmp) Then
            System.IO.File.Delete(FilTmp)
        End If

        Return count

    End Function

    '*******************************************************************************
    '* Function deck_201 - Read Xml File (Deck Plate)                              *
    '*******************************************************************************
    Private Function deck_201(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef reader As System.Xml.XmlTextReader) As Integer
        ' Parses from inside a Record up to its end tag and returns 1 there, or 0 if the document
        ' ends first. name keeps the most recent element name, and each text node is assigned by
        ' it. Attributes are read on the element's start tag.
        Dim name As String
        Dim ustr As String
        Dim ist, i As Integer

        Try
            While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    name = reader.Name
                    Select Case name
                        Case "設計条件"
                            dati(0) = GetIntAttr(reader, "ID")
                        Case "コンクリート材料"
                            ' datf(12) is the concrete unit weight.
                            datf(12) = GetFloatAttr(reader, "γ")
                        Case "鉄筋材料"
                            dati(5) = GetIntAttr(reader, "ID")
                        Case "施工時"
                            dati(1) = GetIntAttr(reader, "Status")
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
                    ustr = reader.Value
                    Select Case name
                        Case "Name"
                            title = ustr
                        Case "H"
                            datf(0) = str_to_float(ustr)
                        Case "B"
                            datf(1) = str_to_float(ustr)
                        Case "b"
                            datf(2) = str_to_float(ustr)
                        Case "b1"
                            datf(3) = str_to_float(ustr)
                        Case "t"
                            datf(4) = str_to_float(ustr)
                        Case "A"
                            datf(5) = str_to_float(ustr)
                        Case "y"
                            datf(6) = str_to_float(ustr)
                        Case "I"
                            datf(7) = str_to_float(ustr)
                        Case "Ze1"
                            datf(8) = str_to_float(ustr)
                        Case "Ze2"
                            datf(9) = str_to_float(ustr)
                        Case "ft"
                            If ustr = "155" Then
                                dati(4) = 1
                            Else
                                dati(4) = 0
                            End If
                        Case "S"
                            datf(10) = str_to_float(ustr)
                        Case "コンクリート材料"
                            ' Fills datf(11) from the concrete label text through
                            ' get_concrete_data.
                            Call get_concrete_data(ustr, ist, datf(11))
                        Case "鉄筋"
                            ' Parses the bar label against bar_c into the bar count dati(2) and
                            ' the size index dati(3).
                            Call get_bar_data1(ustr, bar_c, 5, dati(2), i, dati(3))
                        Case "rd"
                            datf(Dn) = str_to_float(ustr)
                        Case "L"
                            datf(13) = str_to_float(ustr)
                        Case "仕上荷重"
                            datf(14) = str_to_float(ustr)
                        Case "積載荷重-常時"
                            datf(15) = str_to_float(ustr)
                        Case "積載荷重-施工時"
                            datf(16) = str_to_float(ustr)
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.EndElement Then
                    If reader.Name = "Record" Then
                        Return 1
                    End If
                End If
            End While
        Catch
            ' The exception is reported here and passed on, so deck_200 discards the whole import.
            Call err_100(81, 0)
            Throw
        End Try
        Return 0
    End Function

    '*******************************************************************************
    '* Print data to the PDF document.（図）                                        *
    '*******************************************************************************
    Sub deck_pdf()
        ' Renders every page into the C1Pdf document by calling deck_180 with no Graphics while
        ' _pdf is 1. A new page is added whenever deck_180 reports more records. The document is
        ' then saved to PdfFileName and optionally opened.
        pr_page_count = 1 : pr_data_count = 1

        pdf_init()
        ' If pdf_init leaves zero rows or columns, nothing is rendered and both print counters are
        ' reset.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0 : pr_data_count = 0
            Exit Sub
        End If

        _pdf = 1
        While True

            pr_data_count = deck_180(Nothing)

            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit While
            End If

            pr_page_count = pr_page_count + 1 '（改頁判断用）
            _c1pdf.NewPage()

        End While
        _pdf = 0

        _c1pdf.Save(PdfFileName)

        'Display the document in the viewer.
        If (inf_200("このPDF文書を開きますか？") = 1) Then
            Try
                Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

#Region "   Show from frmDeck.vb"
    ''' <summary>
    ''' Each loader in this region stores the active form's position in cur_left and cur_top for
    ''' placing the dialog, shows the dialog modally and disposes it. The functions return 1 only
    ''' when the dialog ends with OK. Form.ActiveForm must be set, or reading its Left throws.
    ''' </summary>
    Sub load_prn_style() '印刷スタイルの設定
        Dim pdlg As Form, mdlg As frmPrnStyle

        pdlg = Form.ActiveForm
        mdlg = New frmPrnStyle

        cur_left = pdlg.Left
        cur_top = pdlg.Top
        mdlg.ShowDialog()
        mdlg.Dispose()

    End Sub

    Function load_print_data() As Integer

        Dim pdlg As Form, mdlg As frmPrnData

        pdlg = Form.ActiveForm
        mdlg = New frmPrnData

        cur_left = pdlg.Left
        cur_top = pdlg.Top

        load_print_data = 0
        If mdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If

        mdlg.Dispose()

    End Function

    Function load_title() As Integer

        Dim pdlg As Form, mdlg As frmTitle

        pdlg = Form.ActiveForm
        mdlg = New frmTitle

        cur_left = pdlg.Left
        cur_top = pdlg.Top

        load_title = 0
        If mdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If

        mdlg.Dispose()

    End Function

    Function load_delete() As Integer

        Dim pdlg As Form, mdlg As frmDelete

        pdlg = Form.ActiveForm
        mdlg = New frmDelete

        cur_left = pdlg.Left
        cur_top = pdlg.Top

        load_delete = 0
        If mdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If

        mdlg.Dispose()

    End Function
    Function load_sort() As Integer

        Dim pdlg As Form, mdlg As frmSort

        pdlg = Form.ActiveForm
        mdlg = New frmSort

        cur_left = pdlg.Left
        cur_top = pdlg.Top

        load_sort = 0
        If mdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If

        mdlg.Dispose()

    End Function

    Sub load_deck1(ByVal datf() As Single, ByVal dati() As Integer)

        Dim pdlg As Form, mdlg As frmDeck1, i As Integer

        pdlg = Form.ActiveForm
        mdlg = New frmDeck1

        ' frmDeck1 works on the copies in svf1 and svi1; this routine returns no dialog result.
        For i = 0 To Dn
            svf1(i) = datf(i)
        Next
        For i = 0 To Sn
            svi1(i) = dati(i)
        Next

        cur_left = pdlg.Left
        cur_top = pdlg.Top
        mdlg.ShowDialog()
        mdlg.Dispose()

    End Sub

    '------------------------------------------------------------------------------------
    ' 登録デッキプレートの一覧 (SC7USR.TBL の 1701 バイト目から)
    '------------------------------------------------------------------------------------
    Sub get_deck_list()
        ' Reads up to ten registered sections of ten Singles each from sc_usr. The first read is
        ' positioned at byte 1701, and the later reads continue sequentially from there. Any entry
        ' with a value below 0.001 is skipped.
        Dim i As Integer
        '[2009.09.17]
        Dim d(9) As Single

        deck_count = 0          '一覧の作成
        FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Read)
        For i = 0 To 9
            Dim local_std_size As Integer = 0

            Dim j As Integer
            For j = 0 To 9
                If i = 0 And j = 0 Then
                    FileGet(1, d(j), 1701)
                Else
                    FileGet(1, d(j))
                End If
                If (d(j) < 0.001) Then
                    local_std_size = -1
                End If
            Next

            ' An accepted entry is stored at slot deck_count, then deck_count is set to one past
            ' the entry's position in the file. When all ten entries are valid, slots 0-9 are
            ' filled and the count ends at 10.
            If (local_std_size = 0) Then
                For j = 0 To 9
                    deck_size(deck_count, j) = d(j)
                Next
                deck_count = i + 1
            End If
        Next
        FileClose(1)
    End Sub

    Function load_deck2() As Integer

        Dim pdlg As Form, mdlg As frmDeck2

        pdlg = Form.ActiveForm
        mdlg = New frmDeck2

        cur_left = pdlg.Left
        cur_top = pdlg.Top

        load_deck2 = 0
        If mdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_deck2 = 1
        End If

        mdlg.Dispose()

    End Function

    Function load_exp_xml() As Integer


        Dim pdlg As Form, mdlg As frmExpXml

        pdlg = Form.ActiveForm
        mdlg = New frmExpXml

        cur_left = pdlg.Left
        cur_top = pdlg.Top

        load_exp_xml = 0
        If mdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If

        mdlg.Dispose()

    End Function
#End Region

    Private Function get_t_lx(ByVal datf() As Single) As Single

        ' Span in m × 1000 over H + S in mm, giving span to total depth. Example: L=3, H=75, S=80
        ' gives 19.35. A zero total depth returns 0.
        If (datf(0) + datf(10)) < 0.001 Then
            get_t_lx = 0.0
        Else
            get_t_lx = 1000.0 * datf(13) / (datf(0) + datf(10))
        End If

        Return get_t_lx

    End Function

End Module
