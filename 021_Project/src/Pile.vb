' Sizes and checks circular reinforced-concrete pile sections at the pile head and the pile tip,
' then stores, prints, exports and imports the results. pile_150 does the calculation: it scales a
' copy of the inputs, derives dt with bar_dtf, finds a main-bar ratio by bisection in col_rat_en
' over col_rna_en and col_rma_en, and fills resf with capacities, check ratios and shear values.
' Records sit in the binary work file FilWrk at a fixed stride of datsize bytes, written by
' pile_170 and read by pile_ref; printing, PDF, XML and binary import all go through these two.
' Head and tip share one array each, separated by the strides Dn, Sn and Rn. Most routines read
' module-level state such as con_use, con_mat, bar_use, bar_use_s and dt_s, so pile_150, pile_ref
' or a display routine must set it first.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Public Module Pile
    '***   ＲＣ杭の断面計算モジュール－平成１２年
    Public frmMain As frmPile
    ''' <summary>
    ''' pile_fcm, pile_fsm and get_n read this value. pile_150, pile_ref and the display routines
    ''' set it to ten times datf(12), so a stored 21 becomes 210.
    ''' </summary>
    Public con_use As Single '使用コンクリート強度(kgf/cm2)
    ''' <summary>
    ''' Taken from dati(8). The value 1 selects the smaller divisors and caps in pile_fcm and
    ''' pile_fsm.
    ''' </summary>
    Public con_mat As Integer '使用コンクリート泥水有無
    Public con_g As Single '使用コンクリート単位重量
    ''' <summary>
    ''' set_bar_ft1 fills this at the start of pile_150. Rows are indexed by the material class from
    ''' kei_mat, and column 1 supplies ft for bending and for hoop shear.
    ''' </summary>
    Public bar_ft(3, 2) As Single 'SD295,345,390,490の長期、短期許容応力度
    ''' <summary>
    ''' Indexed in step with bar_d_c, so bar_at(4) = 3.87 belongs to D22. Only entries 0 to 10 are
    ''' set in ext_def.
    ''' </summary>
    Public bar_at(11) As Single '鉄筋断面積(10,13,・・・)cm2
    Public load_case As Integer
    Public snow_case As Integer
    Public kei_ft(9, 2) As Single
    Public kei(9) As String
    Public at_n(11) As String
    Public bar_m_c(3) As String
    Public bar_d_c(11) As String
    ''' <summary>
    ''' The cover after pile_150 scales it (datf(13) × 0.1). bar_dtf adds bar sizes to this base
    ''' distance.
    ''' </summary>
    Public dt_s As Single
    ''' <summary>
    ''' bar_use is the main-bar index (dati(6)) into bar_d_c, bar_at and nu, and bar_use_s is the
    ''' hoop index (dati(7)). hoop is dati(9); pile_150 computes hoop shear capacity only when it is
    ''' positive.
    ''' </summary>
    Public bar_use As Integer
    Public bar_use_s As Integer
    Public hoop As Integer
    ''' <summary>
    ''' Buffers filled before dialogs open. load_mat1 and load_pile2 copy kei_mat(0..10) into svi1,
    ''' and load_pile2 puts head (row 0) and tip (row 1) values into svf2.
    ''' </summary>
    Public svi1(13) As Integer
    Public svf1(11) As Single
    Public svf2(1, 10) As Single
    Public ImpFileName As String
    ''' <summary>
    ''' Strides between the head and tip blocks: the tip diameter is datf(6), the tip bar count
    ''' dati(3) and the tip NS+ resf(9). Dnmax, Snmax and Rnmax are last indices, so datf(13) is the
    ''' cover and resf(18) the shear fs.
    ''' </summary>
    Public Const Dn = 6
    Public Const Sn = 3
    Public Const Rn = 9
    Public Const Dnmax = 13
    Public Const Snmax = 9
    Public Const Rnmax = 18
    ''' <summary>
    ''' MAX_RESF + 1 = 16 is both the number of groups pile_300 reads and the number of m_dsp
    ''' strings.
    ''' </summary>
    Public Const MAX_RESF = 15
    Public Const MAX_DATF = 7
    Public Const MAX_DATI = 5
    ''' <summary>
    ''' pile_150 and load_pile2 use entries 3 to 6 (positions 4, 5, 10 and 11) to make ME and VE of
    ''' both ends non-negative.
    ''' </summary>
    Public datf_ind(7) As Integer
    Public m_dsp(15) As String
    ''' <summary>
    ''' DATA_BYTE becomes datsize, the stride that places record n at byte (n - 1) * datsize + 1 in
    ''' FilWrk. DATA_BYTE_OLD becomes datsize_old.
    ''' </summary>
    Private Const DATA_BYTE_OLD = 191
    Private Const DATA_BYTE = 221
    ''' <summary>
    ''' UNT1 serves as the near-zero threshold for lengths, forces and ratios, and as the factor
    ''' col_rna_en applies to its axial results. col_rma_en multiplies those results back by 1000
    ''' and scales its moment by UNT2.
    ''' </summary>
    Private Const UNT1 As Single = 0.001
    Private Const UNT2 As Single = 0.00001

    ''' <summary>
    ''' The main form is shown only when get_user_info succeeds. Otherwise the application exits
    ''' without opening a window.
    ''' </summary>
    Sub Main()

        If get_user_info() = False Then
            System.Windows.Forms.Application.Exit()
        Else
            System.Windows.Forms.Application.EnableVisualStyles()
            System.Windows.Forms.Application.Run(New frmPile())
        End If
    End Sub
    ''' <summary>
    ''' Sets the lookup tables and start-up state. get_file_name runs last, after datsize and the
    ''' path variables have been reset.
    ''' </summary>
    Public Sub ext_def()
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        ' bar_d_c, bar_at and the nu and nl tables in bar_dtf all use the same index, from 0 = D10
        ' to 10 = D41.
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
        datf_ind(0) = 0
        datf_ind(1) = 2
        datf_ind(2) = 3
        datf_ind(3) = 4
        datf_ind(4) = 5
        datf_ind(5) = 10
        datf_ind(6) = 11
        datf_ind(7) = 6
        ' These defaults are in entered units; pile_150 multiplies the concrete strength by 10
        ' before use.
        con_use = 21
        con_g = 24
        con_mat = 0
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        pr_xw = 76
        pr_yw = 11
        MainFormWidth = 564
        MainFormHeight = 488

        get_file_name()
    End Sub
    ''' <summary>
    ''' Returns 1 after filling resf, or 0 after reporting an error. The caller's arrays change:
    ''' datf0(8) and datf0(9) get the head NL and NE, and datf0(1) gets the computed dt in scaled
    ''' units. dati(0) and dati(3) get a computed bar count when they were 0 on entry, or 999 when
    ''' no ratio up to 0.04 suffices.
    ''' </summary>
    Public Function pile_150(ByRef datf0() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByVal kei_mat() As Integer) As Integer
        'datf0()　[0]　杭径
        '        [1]　杭頭のdt
        '        [2]　杭頭のNL
        '        [3]　杭頭のNE
        '        [4]　杭頭のME
        '        [5]　杭頭のVE
        '        [6]　杭脚径
        '        [7]　杭脚のdt
        '        [8]　杭脚のNL
        '        [9]　杭脚のNE
        '        [10]　杭脚のME
        '        [11]　杭脚のVE
        '        [12]　コンクリート強度
        '        [13]　かぶり厚さ

        'dati(0)　杭頭の主筋本数
        '    (1)　杭頭のフープ本数
        '    (2)　杭頭のフープピッチ
        '    (3)　杭脚の主筋本数
        '    (4)　杭脚のフープ本数
        '    (5)　杭脚のフープピッチ
        '    (6)　主筋の鉄筋径
        '    (7)　フープ筋の径
        '    (8)　コンクリートの泥水
        '    (9)　フープ筋の有無

        'resf()  [0]　杭頭のNS+
        '       [1]　杭頭のNS-
        '       [2]　杭頭のNS+軸力に対する耐力
        '       [3]　杭頭のNS-軸力に対する耐力
        '       [4]　杭頭のNS+軸力検定比
        '       [5]　杭頭のNS-軸力検定比
        '       [6]　杭頭のpg
        '       [7]　杭頭のせん断応力度
        '       [8]　杭頭のせん断耐力
        '       [9]　杭脚のNS+
        '       [10]　杭脚のNS-
        '       [11]　杭脚のNS+軸力に対する耐力
        '       [12]　杭脚のNS-軸力に対する耐力
        '       [13]　杭脚のNS+軸力検定比
        '       [14]　杭脚のNS-軸力検定比
        '       [15]　杭脚のpg
        '       [16]　杭脚のせん断応力度
        '       [17]　杭脚のせん断耐力
        '       [18]  許容応力度計算用fs

        'kei_mat()　鉄筋径ごとの材料区分

        Dim a, b, c, fc As Single
        Dim i, k As Integer
        Dim mrp As Single
        Dim rmb As Single
        Dim ttb As Single
        Dim nd As Single
        Dim npg_f As Integer
        Dim fs As Single, ft As Single
        Dim tp(1) As Single
        Dim pd As Single
        Dim pw As Single

        ' The tip uses the head's axial loads, so they are copied before the working copy is made.
        datf0(8) = datf0(2)
        datf0(9) = datf0(3)
        Dim datf(13) As Single
        ' Work is done on a local copy, so the unit changes below do not reach the caller; only dt
        ' is written back at the end.
        For i = 0 To Dnmax
            datf(i) = datf0(i)
        Next
        ' Forces at indices 2 to 5 and 8 to 11 go through kn_to_t, so every force term matches
        ' bar_ft, fc and fs.
        For k = 0 To 1
            For i = 2 To 5
                datf(k * 6 + i) = kn_to_t(datf(k * 6 + i))
            Next
        Next
        ' Strength is multiplied by 10, and both diameters and the cover by 0.1. An entered
        ' diameter of 1000 becomes 100, and a cover of 100 becomes dt_s = 10.
        datf(12) = 10 * datf(12)
        datf(Dn * 0) = 0.1 * datf(Dn * 0)
        datf(Dn * 1) = 0.1 * datf(Dn * 1)
        datf(Dnmax) = 0.1 * datf(Dnmax)

        ' Only the magnitude of ME and VE is checked. NE keeps its sign, because pile_des uses it
        ' for NS-.
        For i = 3 To 6
            datf(datf_ind(i)) = Math.Abs(datf(datf_ind(i)))
        Next
        ' bar_ft must be loaded before ft is read from it below.
        set_bar_ft1(bar_ft, 0)
        For i = 0 To Rnmax
            resf(i) = 0
        Next
        con_use = datf(12)
        dt_s = datf(Dnmax)
        bar_use = dati(Sn * 2)
        bar_use_s = dati(Sn * 2 + 1)
        con_mat = dati(Sn * 2 + 2)
        hoop = dati(Sn * 2 + 3)

        ' A scaled diameter under 10 (100 as entered) or a zero strength is rejected. A zero tip
        ' diameter falls back to the head diameter.
        If datf(0) < 10 Then '杭頭経100mm以下
            err_200("径が100mm以下の断面は取り扱えません　", 0)
            pile_150 = 0
            Exit Function
        ElseIf con_use < UNT1 Then 'コンクリート強度
            err_300("コンクリート強度")
            pile_150 = 0
            Exit Function
        ElseIf datf(Dn * 1) < UNT1 Then 'dt
            datf(Dn * 1) = datf(Dn * 0)
        End If
        ' Keeps the tip NL and NE equal to the head's converted values.
        For i = 2 To 3
            datf(Dn + i) = datf(i)
        Next i
        ' pile_dtf replaces any dt given in datf(1) and datf(7) with the value derived from the
        ' cover and bar sizes. pile_des then forms NS+ = NL + NE and NS- = NL - NE for each end;
        ' NL 100 and NE 30 give 130 and 70.
        pile_dtf(datf)
        pile_des(datf, resf)
        ' pile_fcm derives one fc from the current con_use and con_mat, and both ends use it.
        pile_fcm(fc)

        '長期許容ft=値
        '　　　ｆｔ+0.5*fs
        '短期許容ft=値
        '　　　ｆｔ
        '軸力,モーメントに対する耐力,検定比の計算
        '鉄筋比,せん断応力度,せん断応力度に対する耐力の計算

        ft = bar_ft(kei_mat(bar_use), 1)
        ' An end whose effective depth D - dt is at or below UNT1 stops the whole calculation.
        ' Bars are sized only when the end's count is not positive and both D and ME are positive;
        ' an entered count is kept.
        For k = 0 To 1
            If datf(k * Dn + 0) - datf(k * Dn + 1) < UNT1 Then '有効せい
                err_200("杭の有効せいが確保できません", 0)
                pile_150 = 0
                Exit Function
            End If
            If dati(Sn * k) > 0 Or datf(k * Dn + 0) < UNT1 Or datf(k * Dn + 4) < UNT1 Then
            Else
                '主筋本数の計算
                For i = 0 To 1
                    ' NS+ (i = 0) and NS- (i = 1) are sized separately and the larger pg is used.
                    npg_f = col_rat_en(datf(k * Dn + 0), datf(k * Dn + 1), fc, ft, resf(k * Rn + i), datf(k * Dn + 4), pd)
                    ' No ratio up to 0.04 satisfied this axial case. The 999 marks the end as
                    ' failed, so the pg and capacity steps below skip it.
                    If npg_f = 0 Then
                        dati(k * Sn) = 999
                        Exit For
                    Else
                        tp(i) = pd
                    End If
                Next
                ' The larger of the NS+ and NS- ratios governs, raised to at least 0.004. For D =
                ' 100 and pd = 0.004, the steel needed is 0.004 × 7854 = 31.4 cm²; with D22 (3.87)
                ' that is Int(8.11) + 1 = 9 bars.
                If dati(k * Sn) = 0 Then
                    If tp(0) > tp(1) Then
                        pd = tp(0)
                    Else
                        pd = tp(1)
                    End If
                    If pd < 0.004 Then '最小鉄筋比量,杭経δ=80cm以上の時
                        pd = 0.004
                    End If
                    dati(k * Sn) = Int(pd * CSng(Math.PI) * (datf(k * Dn + 0) * datf(k * Dn + 0) / 4) / bar_at(bar_use)) + 1
                End If
            End If
        Next
        ' pg is the ratio of the bars actually chosen, for example 9 × 3.87 / 7854 = 0.00443. It
        ' is stored for every end not marked 999, whether the count was entered or computed.
        For i = 0 To 1
            If dati(Sn * i) <> 999 Then
                resf(i * Rn + 6) = dati(Sn * i) * bar_at(bar_use) / (CSng(Math.PI) * datf(Dn * i) * datf(Dn * i) / 4)
            End If
        Next
        '軸力に対する耐力
        For k = 0 To 1
            ' For each axial case, col_rna_en supplies the limits. A moment capacity is computed
            ' only when the axial force lies strictly between the tension limit rmb and the
            ' compression limit mrp. A capacity at or below UNT1 stores the ratio 99.999, which
            ' pile_dsp flags as greater than 1.
            If datf(k * Dn + 0) < UNT1 Or datf(k * Dn + 4) < UNT1 Or dati(Sn * k) = 999 Then

            Else
                For i = 0 To 1
                    nd = resf(Rn * k + i)
                    col_rna_en(datf(k * Dn + 0), datf(k * Dn + 1), fc, ft, resf(k * Rn + 6), a, b, c, mrp, rmb, ttb)
                    If nd < mrp And nd > rmb Then
                        col_rma_en(datf(k * Dn + 0), datf(k * Dn + 1), fc, ft, resf(k * Rn + 6), nd, a, b, c, ttb, pd)
                    Else
                        pd = 0
                    End If
                    If pd > UNT1 Then
                        resf(Rn * k + 2 + i) = pd
                        ' The check ratio is ME divided by the capacity; pile_dsp flags values
                        ' above 1.
                        resf(Rn * k + 4 + i) = Math.Abs(datf(Dn * k + 4) / pd)
                    Else
                        resf(Rn * k + 4 + i) = 99.999
                    End If
                Next
            End If
        Next

        'せん断力に対する耐力
        pile_fsm(fs)
        ' fs is kept in resf(18) so display and printing use the same value. pile_170 does not
        ' write resf(18), and pile_ref recomputes it.
        resf(Rnmax) = fs
        Dim qa As Single
        For i = 0 To 1
            If datf(i * Dn + 5) < UNT1 Then Continue For
            ' Mean shear stress is 10000 / 7.5 × VE / area. For VE = 50 and D = 100 that is 1333.3
            ' × 50 / 7854 = 8.49.
            resf(i * Rn + 7) = 10000.0# / 7.5 * datf(i * Dn + 5) / (CSng(Math.PI) * datf(Dn * i) * datf(Dn * i) / 4)
            ' Hoop capacity needs hoops switched on and a positive pitch. The circle becomes a
            ' square of equal area (side √7854 = 88.62 for D = 100), and pw = 2 × hoop area / (0.1
            ' × side × pitch). D10 hoops at pitch 50 give 1.42 / 443.1 = 0.0032.
            If hoop > 0 And dati(i * Sn + 2) > 0 Then
                tp(0) = Math.Sqrt(CSng(Math.PI) * datf(Dn * i) * datf(Dn * i) / 4)
                tp(1) = tp(0)
                pw = 2 * bar_at(bar_use_s) / (0.1 * tp(0) * dati(i * Sn + 2))
                ' When unit_si is 0 the hoop stress is fixed at 3000. Otherwise it comes from
                ' bar_ft for the hoop's material class.
                If unit_si = 0 Then '単位系により場合わけ
                    ft = 3000
                Else
                    ft = bar_ft(kei_mat(bar_use_s), 1)
                End If
                col_rqa(tp(0), tp(1), datf(i * Dn + 1), fs, ft, pw, qa)
                ' Only a positive capacity is stored. Otherwise resf(8) or resf(17) stays 0, and
                ' printing omits the Qa line.
                If qa > UNT1 Then
                    resf(i * Rn + 8) = qa
                End If
            End If
        Next
        ' Only dt goes back to the caller, already scaled. That is why printing and export
        ' multiply datf(1) by 10.
        datf0(1) = datf(1)
        pile_150 = 1
    End Function
    ''' <summary>
    ''' Skips an end when both NE and ME are below UNT1, leaving its NS+ and NS- at the zero
    ''' pile_150 set. Otherwise it writes NL ± NE to resf(0) and resf(1), or to resf(9) and
    ''' resf(10).
    ''' </summary>
    Private Sub pile_des(ByVal datf() As Single, ByRef resf() As Single)
        '検定表用のデータ
        Dim i As Integer
        For i = 0 To 1
            If datf(6 * i + 3) < UNT1 And datf(6 * i + 4) < UNT1 Then
            Else
                resf(9 * i) = datf(6 * i + 2) + datf(6 * i + 3)
                resf(9 * i + 1) = datf(6 * i + 2) - datf(6 * i + 3)
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Both ends get the same dt, because bar_dtf depends only on the module-level dt_s, bar_use
    ''' and bar_use_s; these must be set first.
    ''' </summary>
    Private Sub pile_dtf(ByRef datf() As Single)
        Dim dt As Single

        bar_dtf(0, 0, dt)
        datf(1) = dt
        datf(7) = dt
    End Sub
    ''' <summary>
    ''' fc is twice fcm. With con_use 210 and no mud water, fcm = 210 / 4 = 52.5 and fc = 105. With
    ''' con_mat 1, fcm = 210 / 4.5 = 46.7, and the cap is 60 instead of 70.
    ''' </summary>
    Public Sub pile_fcm(ByRef fc As Single)
        Dim fcm As Single
        '軸力に対する許容応力度の計算
        'コンクリート許容圧縮応力度の計算  単位kg/cm2
        If con_mat = 1 Then
            fcm = con_use / 4.5
            If fcm > 60 Then
                fcm = 60
            End If
        Else
            fcm = con_use / 4
            If fcm > 70 Then
                fcm = 70
            End If
        End If
        fc = 2 * fcm
    End Sub
    ''' <summary>
    ''' With user_mat 0, fsm is the smaller of con_use / 40 and 0.75 × (4.9 + con_use / 100); with
    ''' mud water it is the smaller of con_use / 45 and (4.9 + con_use / 100) / 1.5. Then fs = 1.5 ×
    ''' fsm. For con_use 240 without mud water, 6 exceeds 5.475, so fs = 8.21. When user_mat is set,
    ''' user_con(1) is used instead, multiplied by 10 when unit_si is not 0.
    ''' </summary>
    Public Sub pile_fsm(ByRef fs As Single)
        Dim fsm As Single
        Dim rfs As Single
        'せん断応力に対する耐力計算
        'rfs = fsm*b*j 単位Kgf
        If user_mat = 0 Then
            'コンクリート許容せん断応力度の計算  単位kg/cm2
            If con_mat = 1 Then
                fsm = con_use / 45
                rfs = (4.9 + con_use / 100) / 1.5
                If fsm > rfs Then
                    fsm = rfs
                End If
            Else
                fsm = con_use / 40
                rfs = (4.9 + con_use / 100) * 3 / 4
                If fsm > rfs Then
                    fsm = rfs
                End If
            End If
            fs = 1.5 * fsm
        Else
            If unit_si = 0 Then
                fs = user_con(1)
            Else
                fs = 10 * user_con(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Finds the smallest main-bar ratio pg whose moment capacity under axial force nd exceeds md.
    ''' It returns 1 with pg, or 0 when even pg = 0.04 fails. If pg = 0 already suffices, it returns
    ''' 1 with pg = 0, and pile_150 then applies its 0.004 minimum.
    ''' </summary>
    Public Function col_rat_en(ByVal d As Single, ByVal dt As Single, ByVal fc As Single, _
         ByVal ft As Single, ByVal nd As Single, ByVal md As Single, ByRef pg As Single) As Integer
        Dim b3, a1, b1, b2, ma As Single
        Dim pg1, pgtmp, pg2, ptol, pt As Single
        Dim a3 As Single
        Dim tp As Single
        pg1 = 0.0#
        pg2 = 0.04
        ptol = 0.0001
        pg = 0
        col_rna_en(d, dt, fc, ft, pg1, a1, b1, b2, a3, b3, tp)
        If nd < a3 And nd > b3 Then
            col_rma_en(d, dt, fc, ft, pg1, nd, a1, b1, b2, tp, ma)
            If ma > md Then
                col_rat_en = 1 'ok
                Exit Function
            End If
        End If
        col_rna_en(d, dt, fc, ft, pg2, a1, b1, b2, a3, b3, tp)
        If nd > a3 Or nd < b3 Then
            col_rat_en = 0 'NG
            Exit Function
        End If
        col_rma_en(d, dt, fc, ft, pg2, nd, a1, b1, b2, tp, ma)
        If ma < md Then
            col_rat_en = 0 'NG
            Exit Function
        End If
        ' Bisection on [pg1, pg2]: a ratio outside the axial range, or with too little capacity,
        ' raises the lower end; a sufficient ratio lowers the upper end. The 0.04 width halves
        ' until it is at most 0.0001, which takes 9 passes (0.04 / 512 ≈ 0.000078). The upper end,
        ' the last ratio that passed, is returned.
        Do
            pgtmp = (pg1 + pg2) / 2
            col_rna_en(d, dt, fc, ft, pgtmp, a1, b1, b2, a3, b3, tp)
            If nd > a3 Or nd < b3 Then
                pg1 = pgtmp
            Else
                col_rma_en(d, dt, fc, ft, pgtmp, nd, a1, b1, b2, tp, ma)
                If ma > md Then
                    pg2 = pgtmp
                Else
                    pg1 = pgtmp
                End If
            End If
            pt = pg2 - pg1
        Loop Until pt <= ptol
        pg = pg2

        col_rat_en = 1 'OK
    End Function
    ''' <summary>
    ''' Moment capacity of the circular section under axial force d1 at ratio pg. d1, b1, b2 and b3
    ''' arrive in col_rna_en's UNT1-scaled units (b1 = bn1, b2 = bn2, b3 = bn3) and are multiplied
    ''' back by 1000. The result is scaled by UNT2.
    ''' </summary>
    Public Sub col_rma_en(ByVal d As Single, ByVal dt As Single, ByVal fc As Single, _
    ByVal ft As Single, ByVal pg As Single, ByVal d1 As Single, ByVal b1 As Single, ByVal b2 As Single, _
    ByVal b3 As Single, ByVal ttb As Single, ByRef rma As Single)
        '冬季の鉄筋比がpg、ｆｃをコンクリート圧縮強度、軸力が負担できる曲げ
        'モーメントを求める(領域は中立軸が主筋の配置上項を中心として
        '上方にあり、４つの領域があります。〕
        '[注意 単位系は図面単位として引数を取る、すなわち図面単位＝検定単位]
        Dim n As Single
        Dim cs, r, a1, b, dd, b11, b22, b33 As Single
        ' n comes from get_n using the global con_use, so con_use must already be set. dd is the
        ' radius of the bar circle as a fraction of r.
        n = get_n(con_use)
        b22 = d1 * 1000
        b = b1 * 1000
        b11 = b2 * 1000
        b33 = b3 * 1000
        r = d / 2
        dd = (r - dt) / r
        ' The branch depends on where the axial force falls against bn1, bn2 and bn3. Above bn1
        ' and below bn3 closed forms are used; the two middle ranges search for the angle.
        If b22 > b Then 'n*ft
            cs = -(1 + n * pg) / (b22 / (fc * CSng(Math.PI) * r * r) - n * pg - 1)
            rma = fc * r * r * r / cs * (0.7853981852531433 * (1 + 2 * n * pg * dd * dd) + 3.1415927410125732 * (1 + n * pg) * (cs - 1) * (cs - 1)) - r * b22 * (cs - 1)
        ElseIf b22 > b11 Then 'fc>st>ft
            Dim t1, t2, tmp, _
                cs1, sn1 As Single
            ' Bisects the angle between ttb and π. It stops when the axial force a1 for that angle
            ' is within 100 (unscaled) of the target, or when the interval falls below 0.00001
            ' radians. rma is then taken at that angle.
            t1 = ttb
            t2 = CSng(Math.PI)
            Do
                tmp = (t1 + t2) / 2
                cs1 = Math.Cos(tmp)
                sn1 = Math.Sin(tmp)
                a1 = fc * r * r / (1 - cs1) * (0.33 * sn1 * (2 + cs1 * cs1) - tmp * cs1 - n * pg * CSng(Math.PI) * cs1)
                If b22 - a1 > 100 And (t2 - t1) > 0.00001 Then
                    t1 = tmp
                ElseIf b22 - a1 < -100 And (t2 - t1) > 0.00001 Then
                    t2 = tmp
                Else
                    rma = fc * r * r * r / (1 - cs1) * (tmp * (0.25 + cs1 * cs1) - sn1 * cs1 * (1.08 + 0.17 * cs1 * cs1) + n * CSng(Math.PI) * pg * (0.5 * dd * dd + cs1 * cs1)) + b22 * r * cs1
                    Exit Do
                End If
            Loop

        ElseIf b22 > b33 Then 'ft>st
            Dim t1, t2, tmp, _
                cs1, sn1 As Single
            ' The same search runs between 0 and ttb with ft in place of fc. This loop ends only
            ' when a1 comes within 100 of the target; there is no interval limit.
            t1 = 0
            t2 = ttb
            Do
                tmp = (t1 + t2) / 2
                cs1 = Math.Cos(tmp)
                sn1 = Math.Sin(tmp)
                a1 = ft * r * r / (n * (dd + cs1)) * (0.33 * sn1 * (2 + cs1 * cs1) - tmp * cs1 - n * pg * CSng(Math.PI) * cs1)
                If b22 - a1 > 100 Then
                    t1 = tmp
                ElseIf b22 - a1 < -100 Then
                    t2 = tmp
                Else
                    rma = ft * r * r * r / (n * (dd + cs1)) * (tmp * (0.25 + cs1 * cs1) - sn1 * cs1 * (1.08 + 0.17 * cs1 * cs1) + n * CSng(Math.PI) * pg * (0.5 * dd * dd + cs1 * cs1)) + b22 * r * cs1
                    Exit Do
                End If
            Loop
        Else
            ' Below bn3 no search is needed, and the moment follows directly from ft, pg and the
            ' axial term.
            rma = 1.5707963705062866 * r * r * r * dd * (ft * pg + b22 / (CSng(Math.PI) * r * r))
        End If

        ' Puts the moment in the same unit as ME, so pile_150 and col_rat_en can compare them.
        rma = rma * UNT2

    End Sub
    ''' <summary>
    ''' For ratio pg, computes the compression limit rnc = πr²(fc + pg·ft), the tension limit rnt =
    ''' -πr²·pg·ft, the boundaries bn1, bn2 and bn3 used by col_rma_en, and the angle ttb. All axial
    ''' results are multiplied by UNT1. With pg = 0, both rnt and bn3 are 0.
    ''' </summary>
    Public Sub col_rna_en(ByVal d As Single, ByVal dt As Single, ByVal fc As Single, _
     ByVal ft As Single, ByVal pg As Single, ByRef bn1 As Single, ByRef bn2 As Single, _
     ByRef bn3 As Single, ByRef rnc As Single, ByRef rnt As Single, ByRef ttb As Single)
        '断面(単位幅)の応力度が圧縮コンクリート強度、引張補強筋強度に達した時の
        '軸力を求める
        '[注意 単位系は図面単位として引数を取る,すなわち図面単位=検定単位]

        Dim n As Single
        Dim dd As Single
        Dim RC1, r, h, cs1 As Single
        Dim sn1 As Single
        n = get_n(con_use)

        r = d / 2
        dd = (r - dt) / r
        rnc = CSng(Math.PI) * r * r * (fc + pg * ft)
        rnt = -CSng(Math.PI) * r * r * pg * ft
        ' RC1 is the distance from the centre to the neutral axis when concrete reaches fc and the
        ' bars reach ft together. ttb is the half-angle at which that axis meets the circle. The
        ' Else branch covers an axis at or beyond the centre.
        RC1 = r - (1 - dt / d) * n * fc * d / (ft + n * fc)
        h = Math.Sqrt(r * r - RC1 * RC1)
        If RC1 > 0 Then
            ttb = Math.Atan(h / RC1)
        Else
            ttb = Math.Atan(-h / RC1) + 1.5707963705062866
        End If
        cs1 = Math.Cos(ttb)
        sn1 = Math.Sin(ttb)
        bn1 = 0.5 * fc * 3.1415927410125732 * r * r * (n * pg + 1)
        bn2 = fc * r * r / (1 - cs1) * (0.33 * sn1 * (2 + cs1 * cs1) - ttb * cs1 - n * pg * CSng(Math.PI) * cs1)
        bn3 = -CSng(Math.PI) * r * r * ft * pg / (dd + 1)
        rnc = rnc * UNT1
        rnt = rnt * UNT1
        bn1 = bn1 * UNT1
        bn2 = bn2 * UNT1
        bn3 = bn3 * UNT1
    End Sub
    ''' <summary>
    ''' rqa = 0.001 × b × (d - dt) × 0.875 × (fs + 0.5 × ft × (pw - min_pw)), with pw capped at
    ''' max_pw. pile_150 passes the equal-area square side as both b and d. For side 88.62, dt
    ''' 12.35, fs 7.875, ft 3000 and pw 0.0032: 0.001 × 88.62 × 76.27 × 0.875 × (7.875 + 1.8) =
    ''' 57.2. A pw below min_pw is not raised, so the hoop term then lowers rqa.
    ''' </summary>
    Public Sub col_rqa(ByVal b As Single, ByVal d As Single, ByVal dt As Single, _
         ByVal fs As Single, ByVal ft As Single, ByVal pw As Single, ByRef rqa As Single)

        '矩形補強筋を有する断面のせん断耐力(単位 tf)
        '
        '     [引数]
        '     b   : 杭断面幅
        '     d   : 杭断面せい
        '     dt  : 有効せい
        '     fs  : コンクリートせん断応力度 ( tf / cm^2 )
        '     ft  : 補強筋の引張強度 ( tf / cm^2 )   < 短期用 >
        '     pw  : 補強筋比(補強筋断面積/横断面積)
        '           ( pw = x * At / (b * dt) )
        '     x   : 有効断面に対する横断面の比

        'フープ筋の場合
        '     b   : コンクリート断面幅
        '     d   : コンクリート断面せい
        '     dt  : 有効せい
        '     fs  : コンクリートせん断応力度 ( tf / cm^2 )
        '     ft  : 補強筋の引張強度 ( tf / cm^2 )   < 短期用 >
        '     pw  : 補強筋比(補強筋断面積/横断面積)
        '           ( pw = 2*At / (b * s) )
        '     s   : 補強筋の量

        '適用範囲
        '0.2% <= pw <= 1.2%

        Dim min_pw As Single
        Dim max_pw As Single

        ' Hoop indices above 10 take their limits from hi_bar_data instead of the fixed 0.2% and
        ' 1.2%.
        If bar_use_s > 10 Then  '鉄筋がD10より小さい場合
            min_pw = hi_bar_data(4)
            max_pw = 0.01 * hi_bar_data(5)
        Else
            min_pw = 0.002
            max_pw = 0.012
        End If

        If pw > max_pw Then
            pw = max_pw
        End If
        rqa = 0.001 * b * (d - dt) * 0.875 * (fs + 0.5 * ft * (pw - min_pw))

    End Sub

    ''' <summary>
    ''' dt = dt_s + 0.1 × (hoop nu entry + 0.5 × main-bar nu entry). For dt_s 10 with D10 hoops (11)
    ''' and D22 bars (25): 10 + 0.1 × (11 + 12.5) = 12.35. n1 and n2 are the bar counts of two
    ''' layers; when n2 &gt; 0 the result is their weighted mean. pile_dtf passes 0 and 0, so that
    ''' branch does not run there.
    ''' </summary>
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByRef dt As Single)
        Dim dt1 As Single
        Dim dt2 As Single
        Dim nu() As Integer = New Integer(10) {}
        Dim nl() As Integer = New Integer(10) {}

        'nu()     :主筋径による有効せいdtの読み込み
        'nl()     :フープ径による有効せいdtの読み込み

        nu(0) = 11
        nu(1) = 14
        nu(2) = 18
        nu(3) = 21
        nu(4) = 25
        nu(5) = 28
        nu(6) = 33
        nu(7) = 36
        nu(8) = 40
        nu(9) = 43
        nu(10) = 47
        nl(0) = 10
        nl(1) = 13
        nl(2) = 16
        nl(3) = 19
        nl(4) = 22
        nl(5) = 25
        nl(6) = 29
        nl(7) = 32
        nl(8) = 35
        nl(9) = 38
        nl(10) = 41

        '    dt_s:杭心から主筋中心までの長さcm
        '    bar_use:主筋径のindex
        '    nu():主筋径による有効せいdtの設定
        '    dt1:鉄筋量のdt

        If bar_use_s > 10 Then  '鉄筋がD10より小さい場合
            dt1 = hi_bar_data(0)
        Else
            dt1 = nu(bar_use_s)
        End If
        dt1 = dt_s + 0.1 * (dt1 + 0.5 * nu(bar_use))

        '    hoop:フープ筋の径のindex
        '    bar_use_s:フープ筋があるとき
        '    nl():フープ径による有効せいdtの読み込み
        '    dt2:フープ筋のdt

        If n2 > 0 Then
            '        計算上のフープ筋のdt
            dt2 = 1.5 * nl(bar_use)
            ' dt2 is 1.5 × nl(bar_use) but at least 31.25 before the 0.1 factor; D22 gives 1.5 ×
            ' 22 = 33.
            If dt2 < 31.25 Then  'フープ筋の作るかぶりコンクリートを考慮
                dt2 = 31.25
            End If
            dt2 = dt1 + 0.1 * (dt2 + nu(bar_use))
            ' Weighted by layer counts: n1 = 4 and n2 = 2 give (4·dt1 + 2·dt2) / 6. The n2 > 0
            ' test keeps the divisor from being zero.
            dt1 = (dt1 * n1 + dt2 * n2) / (n1 + n2)
        End If

        dt = dt1

    End Sub
    ''' <summary>
    ''' Writes one record into slot n of FilWrk on file number 1, which must not already be open.
    ''' With flag 0 it runs pile_150 first and writes nothing if that fails; with flag 1 the arrays
    ''' are stored as they are. After the title come datf(0..11), resf(0..17), datf(13), datf(12),
    ''' dati(0..5), kei_mat(0..10) and dati(6..9). The integers are narrowed to Short, so 170 bytes
    ''' of numbers follow the title. pile_ref must read in exactly this order.
    ''' </summary>
    Public Function pile_170(ByVal datf() As Single, ByVal dati() As Integer, _
    ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer, _
    ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer

        Dim i As Integer
        Dim dati1 As Short

        If flag = 0 Then
            If pile_150(datf, dati, resf, kei_mat) = 0 Then
                pile_170 = 0
                Exit Function
            End If
        End If

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        ' The record starts at byte (n - 1) × datsize + 1; record 3 with datsize 221 starts at
        ' byte 443.
        title_fil(title, 0, (n - 1) * datsize + 1)
        '1.　杭径,dt,NL,NE,ME,VE,杭脚径,dt,NL,NE,ME,VE
        For i = 0 To 11
            FilePut(1, datf(i))
        Next i
        '2.　ＮS+,ＮS-,ＮS+軸力に対する耐力,ＮS-軸力に対する耐力,ＮS+軸力検定比,ＮS-軸力検定比,
        '　　　　　　　　　　　   pg,せん断応力度(tf/cm^2), せん断力に対する耐力 * 2
        For i = 0 To Rnmax - 1
            FilePut(1, resf(i))
        Next i

        '3.　かぶり厚,コンクリート強度
        FilePut(1, datf(Dnmax))
        FilePut(1, datf(12))

        For i = 0 To 5
            dati1 = dati(i)
            FilePut(1, dati1)
        Next i

        ' 1.　主筋区分.フープ筋区分 4 * 3 = 12
        For i = 0 To 10
            dati1 = kei_mat(i)
            FilePut(1, dati1)
        Next
        ' 2.　主筋径,コンクリートの泥水,フープ筋径,フープ筋数 4 * 4 = 16
        For i = Sn * 2 + 0 To Sn * 2 + Sn
            dati1 = dati(i)
            FilePut(1, dati1)
        Next i
        FileClose(1)
        pile_170 = 1
    End Function
    ''' <summary>
    ''' Reads slot n in pile_170's field order. It also sets the global con_use and con_mat from the
    ''' record and refills resf(18) through pile_fsm, so later display or print code sees this
    ''' record's concrete. Every path that completes returns 1.
    ''' </summary>
    Public Function pile_ref(ByRef datf() As Single, ByRef dati() As Integer, _
     ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim i As Integer
        Dim fs As Single
        Dim dati1 As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        title_fil(title, 1, (n - 1) * datsize + 1)

        ' 1.　杭径,dt,NL,NE,ME,VE,杭脚径,dt,NL,NE,ME,VE
        For i = 0 To 11
            FileGet(1, datf(i))
        Next i

        ' 2.　NS+,NS-,NS+軸力に対する耐力,NS-軸力に対する耐力,NS+軸力検定比,NS-軸力検定比,
        '                               pg,せん断応力度(tf/cm^2), せん断力に対する耐力 * 2
        For i = 0 To Rnmax - 1
            FileGet(1, resf(i))
        Next i

        ' 3.　かぶり厚,コンクリート強度
        FileGet(1, datf(Dnmax))
        FileGet(1, datf(12))

        For i = 0 To 5
            FileGet(1, dati1)
            dati(i) = dati1
        Next i

        ' 1.　主筋区分.フープ筋区分 4 * 3 = 12
        For i = 0 To 10
            FileGet(1, dati1)
            kei_mat(i) = dati1
        Next
        ' 2.　主筋径,コンクリートの泥水,フープ筋径,フープ筋数 4 * 4 = 16
        For i = Sn * 2 + 0 To Sn * 2 + Sn
            FileGet(1, dati1)
            dati(i) = dati1
        Next i
        FileClose(1)
        con_use = 10 * datf(12)
        con_mat = dati(8)
        pile_fsm(fs)
        resf(Rnmax) = fs
        pile_ref = 1
    End Function
    ''' <summary>
    ''' Defaults for a new record: all loads and diameters 0, strength 21, cover 100, and two hoops
    ''' per end (dati(1), dati(4)) with no bar count or pitch. The main bar is index 4 (D22), the
    ''' hoop index 0 (D10), mud water 1 and hoops off.
    ''' </summary>
    Public Sub pile_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer)
        Dim i As Integer

        For i = 0 To Dn * 2 - 1
            datf(i) = 0
        Next i
        datf(Dn * 2) = 21
        datf(Dnmax) = 100
        For i = 0 To Sn * 2 - 1
            If i Mod Sn = 1 Then
                dati(i) = 2
            Else
                dati(i) = 0
            End If
        Next i
        dati(Sn * 2) = 4
        dati(Sn * 2 + 1) = 0
        dati(Sn * 2 + 2) = 1
        dati(Sn * 2 + 3) = 0

        For i = 0 To Rnmax
            resf(i) = 0
        Next i

        title = ""

    End Sub
    ''' <summary>
    ''' Formats one record's results into m_dsp, and sets dsp_flag to 1 for a ratio above 1, a shear
    ''' stress above fs, or a pg below 0.4%. Entries 0 to max_dsp are cleared first, so any index
    ''' not written below stays empty. con_use and con_mat come from the record before pile_fsm
    ''' runs.
    ''' </summary>
    Public Sub pile_dsp(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        '0 杭頭軸力 Ns-
        '1 杭頭軸力 Ns+
        '2 杭脚軸力 Ns-
        '3 杭脚軸力 Ns+
        '4 杭頭検定 Ns-
        '5 杭頭検定 Ns+
        '6 杭脚検定 Ns-
        '7 杭脚検定 Ns+
        '8 杭頭斜引張応力度
        '9 短期許容斜引張応力度
        '10 杭頭のせん断耐力
        '11 杭脚斜引張応力度
        '12 短期許容斜引張応力度
        '13 杭脚のせん断耐力
        '14 主筋比 杭頭
        '15 主筋比 杭脚
        Dim l As Integer
        Dim i As Integer
        Dim fs As Single

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next
        con_use = datf(12)
        con_use = 10 * con_use
        con_mat = dati(8)
        pile_fsm(fs)

        ' Entries 0 and 2 get only the head NS+ and NS-; the tip values in resf(9) and resf(10)
        ' are not shown here.
        m_dsp(0) = float_to_int_to_str(t_to_kn(resf(0)))
        m_dsp(2) = float_to_int_to_str(t_to_kn(resf(1)))

        For l = 0 To 1
            num_out_32(resf(l * Rn + 4), m_dsp(4 + l))
            num_out_32(resf(l * Rn + 5), m_dsp(6 + l))
            If resf(l * Rn + 4) > 1 Then
                dsp_flag(4 + l) = 1
            End If
            If resf(l * Rn + 5) > 1 Then
                dsp_flag(6 + l) = 1
            End If

            ' For l = 0 (head) and l = 1 (tip), the shear stress is shown divided by 10, and the
            ' limit as 0.1 × fs. The limit appears only when the stress exceeds UNT1.
            num_out_32(resf(l * Rn + 7) / 10, m_dsp(8 + l))
            If resf(l * Rn + 7) > UNT1 Then
                num_out_32(0.1 * fs, m_dsp(10 + l))
                If resf(l * Rn + 7) > fs Then
                    dsp_flag(8 + l) = 1
                End If
            End If
            m_dsp(12 + l) = float_to_int_to_str(t_to_kn(resf(l * Rn + 8)))
            If resf(l * Rn + 6) > UNT1 Then
                num_out_32(100 * resf(l * Rn + 6), m_dsp(14 + l))
                ' pg is shown as a percentage and is flagged below 0.4, the 0.004 minimum applied
                ' in pile_150.
                If (100 * resf(l * Rn + 6)) < 0.4 Then
                    dsp_flag(14 + l) = 1
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Prints one page starting at record pr_data_count. Returns the record that starts the next
    ''' page, or 0 when no records remain. Records fill a column of pr_yn rows, and a second column
    ''' when pr_xn allows it. With pr_some_data 1, only records whose onoff entry is 1 are printed,
    ''' and the last such index ends the loop.
    ''' </summary>
    Public Function pile_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim datc(Dnmax) As Single
        Dim dati(Dnmax - 4) As Integer

        Dim i As Integer
        Dim i_flag As Integer
        Dim data_counter As Integer
        Dim page_counter As Integer
        Dim data_str As String
        Dim kei_mat(Dnmax - 3) As Integer
        Dim datf(18) As Single
        '印刷データを読み込む
        page_counter = pr_page_count
        data_counter = pr_data_count
        '最初の印刷位置を初期化
        cur_x = origin_x
        cur_y = origin_y
        pr_page(g, page_counter)
        If page_counter = 1 Then pr_caption_print(g)

        'ループ
        i_flag = 0
        Dim j_s As Integer
        j_s = 0
        Dim pr_ok As Integer
        If pr_some_data = 0 Then
            pr_ok = counter
        Else
            pr_ok = 0
            For i = 1 To counter
                If onoff(i) = 1 Then pr_ok = i
            Next
        End If
        Dim k As Integer
        Dim k_end As Integer = pr_ok
        ' The For bounds are evaluated once, so reusing pr_ok inside as the per-record switch does
        ' not change the range. k_end keeps the original last index for the page-end test.
        For k = data_counter To pr_ok
            pr_ok = 1
            If pr_some_data = 1 Then
                pr_ok = onoff(k)
            End If
            If pr_ok <> 0 Then
                If pile_ref(datc, dati, datf, data_str, kei_mat, k) > 0 Then
                    '印字処理
                    pile_181(g, datc, dati, datf, data_str, kei_mat)
                    j_s = j_s + 1
                    '行数が設定値と等しくなったらＣＲ
                    If k < k_end And j_s = pr_yn Then
                        j_s = 0
                        If pr_xn = 1 Or i_flag = 1 Then
                            '列数が一のときは、一行出力したとき
                            'または二列出力したとき
                            Return k + 1
                        Else
                            '一列目は改列
                            i_flag = 1
                        End If
                    End If
                    pr_set_info(i_flag, j_s)
                Else
                    Return 0
                End If
            End If
        Next
        Return 0
    End Function
    Public Sub pile_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim pr_font As System.Drawing.Font
        Dim data_str(2) As String
        Dim x As Single
        Dim tab_x As Single
        Dim d1 As Integer
        Dim w1 As String
        Dim ipr As Integer
        pr_font = New System.Drawing.Font(pr_font_name, pr_font_size1)
        pr_scale_x = 1
        pr_scale_y = 1
        pr_title_print(g, title, 0)
        ' 印 刷 関 数

        pr_box(g, 0 * chrx, 1 * line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        x = 0
        pr_print2(g, pr_font, pp(x), 16, "杭頭", 29, "杭脚")
        pr_print1(g, pr_font, pp(x), 1, "直径")
        pr_print1(g, pr_font, pp(x), 1, "主筋")
        pr_print2(g, pr_font, pp(x), 1, "dt,", 6, "pg(%)")

        pr_print1(g, pr_font, pp(x), 1, "HOOP")
        pr_print2(g, pr_font, pp(x), 1, "NL,", 6, "NE")
        pr_print2(g, pr_font, pp(x), 1, "NS+,", 6, "NS-")
        pr_print2(g, pr_font, pp(x), 1, "MS+", 5, "(検定)")
        pr_print2(g, pr_font, pp(x), 1, "MS-", 5, "(検定)")
        x = 1

        num_out_60(datf(0), data_str(0))
        num_out_60(datf(6), data_str(1))
        pr_print2(g, pr_font, pp(x), 11, data_str(0), 24, data_str(1))
        ' pile_183 pads bar strings such as 9-D22 on the left to the 10-character template width,
        ' so they right-align. A count of 0 prints nothing.
        For ipr = 0 To 1
            d1 = dati(Sn * ipr)
            If d1 > 0 Then
                data_str(ipr) = CStr(d1) & "-" & bar_d_c(dati(Sn * 2))
                pile_183("9999999999", data_str(ipr))
            Else
                data_str(ipr) = ""
            End If
        Next ipr
        pr_print2(g, pr_font, pp(x), 13, data_str(0), 26, data_str(1))

        ' dt is printed as datf(1) × 10, which reverses the scaling pile_150 applied before
        ' writing it back; the same datf(1) is used for head and tip. pg is printed in percent.
        For ipr = 0 To 1
            If resf(ipr * Rn + 6) > UNT2 Then
                num_out_60(datf(1) * 10, data_str(ipr))
                num_out_22(resf(ipr * Rn + 6) * 100, w1)
                data_str(ipr) = data_str(ipr) & "," & w1
            Else
                data_str(ipr) = ""
            End If
        Next ipr
        pr_print2(g, pr_font, pp(x), 11, data_str(0), 24, data_str(1))

        ' Hoops print as count-size@pitch, and only when a pitch is set.
        For ipr = 0 To 1
            If dati(Sn * ipr + 2) > 0 Then
                data_str(ipr) = CStr(dati(Sn * ipr + 1)) & "-" & bar_d_c(dati(Sn * 2 + 1))
                data_str(ipr) = data_str(ipr) & "@" & CStr(dati(Sn * ipr + 2))
                pile_183("9999999999", data_str(ipr))
            Else
                data_str(ipr) = ""
            End If
        Next ipr
        pr_print2(g, pr_font, pp(x), 13, data_str(0), 26, data_str(1))
        For ipr = 0 To 1
            num_out_60(datf(ipr * Dn + 2), data_str(ipr))
            num_out_50(datf(ipr * Dn + 3), w1)
            data_str(ipr) = data_str(ipr) & "," & w1
        Next ipr
        pr_print2(g, pr_font, pp(x), 11, data_str(0), 24, data_str(1))
        For ipr = 0 To 1
            num_out_60(t_to_kn(resf(ipr * Rn + 0)), data_str(ipr))
            num_out_50(t_to_kn(resf(ipr * Rn + 1)), w1)
            data_str(ipr) = data_str(ipr) & "," & w1
        Next ipr
        pr_print2(g, pr_font, pp(x), 11, data_str(0), 24, data_str(1))
        ' Each moment line shows ME followed by its check ratio in brackets, through pile_182.
        For ipr = 0 To 1
            data_str(ipr) = pile_182(datf(ipr * Dn + 4), resf(ipr * Rn + 4))
        Next ipr
        pr_print2(g, pr_font, pp(x), 11, data_str(0), 24, data_str(1))
        For ipr = 0 To 1
            data_str(ipr) = pile_182(datf(ipr * Dn + 4), resf(ipr * Rn + 5))
        Next ipr
        pr_print2(g, pr_font, pp(x), 11, data_str(0), 24, data_str(1))

        tab_x = 39
        x = 1

        pr_print1(g, pr_font, pp(x), tab_x, "せん断力に関する計算")
        con_use = datf(12)
        con_use = 10 * con_use
        con_mat = dati(8)
        Dim qa As Single
        ' qa receives the concrete shear fs, recomputed from this record's concrete. resf(7) is
        ' compared with qa directly, while the printed limit is 0.1 × qa and τ is printed as
        ' resf(7) / 9.80665.
        pile_fsm(qa)  '単位Kg/cm2
        For ipr = 0 To 1
            If datf(ipr * Dn + 5) > UNT1 Then
                If ipr = 0 Then
                    data_str(0) = "杭頭"
                Else
                    data_str(0) = "杭脚"
                End If
                data_str(1) = "Qd = " & float_to_str(datf(ipr * Dn + 5), 1)
                data_str(1) = data_str(1) & ", " & "τ = " & Format(resf(ipr * Rn + 7) / 9.80665F, "##0.00")
                If resf(ipr * Rn + 7) > qa Then
                    data_str(2) = " > "
                Else
                    data_str(2) = " < "
                End If

                data_str(2) = data_str(2) & Format(0.1 * qa, "##0.00")
                pr_print2(g, pr_font, pp(x), tab_x + 2, data_str(0), tab_x + 7, data_str(1) & data_str(2))

                If resf(ipr * Rn + 8) > UNT1 Then
                    data_str(1) = "Qa = " & float_to_str(t_to_kn(resf(ipr * Rn + 8)), 1) _
                    & " (HOOP筋を考慮)"
                    pr_print1(g, pr_font, pp(x), tab_x + 7, data_str(1))
                End If
            End If
        Next

        data_str(0) = "Fc"
        ' UNT1 is added before Int so that a stored 20.9999 still prints as Fc21.
        data_str(0) = data_str(0) & Format(Int(datf(12) + UNT1), "####")
        If dati(8) = 0 Then
            data_str(0) = data_str(0) & "(泥水無)"
        Else
            data_str(0) = data_str(0) & "(泥水有)"
        End If
        pr_print1(g, pr_font, pp(x), tab_x, "使用コンクリート " & data_str(0))

        data_str(0) = bar_m_c(kei_mat(dati(6))) & "(主筋)"
        data_str(0) = data_str(0) & ", " & bar_m_c(kei_mat(dati(7))) & "(HOOP)"
        pr_print1(g, pr_font, pp(x), tab_x, "使用鉄筋 " & data_str(0))

        data_str(0) = float_to_str(datf(Dnmax), 0)
        pr_print1(g, pr_font, pp(x), tab_x, "鉄筋のかぶり厚 " & data_str(0))

        pr_line(g, 0 * chrx, 2 * line_h, 38 * chrx, 2 * line_h, 0, 1)
        pr_line(g, 0 * chrx, 6 * line_h, 38 * chrx, 6 * line_h, 0, 1)
        pr_line(g, 12 * chrx, 1 * line_h, 12 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 25 * chrx, 1 * line_h, 25 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 38 * chrx, 1 * line_h, 38 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_font.Dispose()

    End Sub
    ''' <summary>
    ''' Returns v1 as text with v2 in brackets, or an empty string when num_out_60 produces nothing
    ''' for v1, so no bare ratio is printed.
    ''' </summary>
    Private Function pile_182(ByVal v1 As Single, ByVal v2 As Single) As String
        Dim w1 As String
        Dim s1 As String = ""
        num_out_60(v1, s1)
        If s1 <> "" Then
            num_out_22(v2, w1)
            s1 = s1 & "(" & w1 & ")"
        End If
        pile_182 = s1
    End Function
    ''' <summary>
    ''' Left-pads str2 with spaces to the length of str1; a str2 of equal or greater length is
    ''' unchanged. For a 10-character str1 and 9-D22, five spaces are added.
    ''' </summary>
    Private Sub pile_183(ByRef str1 As String, ByRef str2 As String)
        Dim str1_len As Integer
        Dim str2_len As Integer
        Dim i As Integer
        str1_len = Len(str1)
        str2_len = Len(str2)
        If str1_len > str2_len Then
            For i = 1 To str1_len - str2_len
                str2 = " " & str2
            Next
        End If
    End Sub
    ''' <summary>
    ''' Increments k in place and returns it, so successive calls give 1, 2, 3 and so on as line
    ''' positions.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        pp = k
    End Function

    ''' <summary>
    ''' Exports records 1 to counter to XmlFileName on file number 2, loading each with pile_ref
    ''' into the caller's arrays; those arrays, con_use and con_mat end up holding the last record.
    ''' With bMakeHtm, ExportHtm converts the XML with the chosen stylesheet, or with a sample named
    ''' from job_id (job_id 5 gives Sample_R05.Xsl in xsl_path). A missing sample shows an error and
    ''' produces no HTML.
    ''' </summary>
    Public Function pile_190(ByVal datf() As Single, ByVal dati() As Integer, _
     ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer) As Integer

        Dim i, j As Integer
        Dim xml_file_name As String
        Dim htm_file_name As String
        Dim xsl_file_name As String
        Dim sample_xsl As String
        Dim top_name As String

        xml_file_name = XmlFileName
        top_name = XmlRootName

        FileOpen(2, xml_file_name, OpenMode.Output)

        PutDeclare()    '宣言部分
        PutTagOpen(top_name, "", -1)
        For i = 1 To counter
            j = pile_ref(datf, dati, resf, title, kei_mat, i)
            If j > 0 Then
                PutTagOpen("Record", "", 0)
                pile_191(datf, dati, resf, title, kei_mat)
                PutTagClose("Record", 0)
            End If
        Next i
        PutTagClose(top_name, -1)


        FileClose(2)


        If bMakeHtm Then
            htm_file_name = HtmFileName
            If bSampleXsl Then
                sample_xsl = "Sample_R" & Format(job_id, "00") & ".Xsl"
                xsl_file_name = xsl_path & "\" & sample_xsl
                If System.IO.File.Exists(xsl_file_name) = False Then
                    err_200("スタイルシート " & sample_xsl & " が見つかりません", 0)
                    GoTo Quit190
                End If
            Else
                xsl_file_name = XslFileName
            End If
            ExportHtm(xml_file_name, xsl_file_name, htm_file_name)
        End If
Quit190:
    End Function

    ''' <summary>
    ''' Writes the children of one Record. The material elements carry ID attributes, and the hoop
    ''' element also carries the cover; pile_201 reads them back from there. For each end, input
    ''' loads are written as stored, dt × 10, NS and capacities through t_to_kn, pg in percent and τ
    ''' as 0.1 × resf(7).
    ''' </summary>
    Public Sub pile_191(ByVal datf() As Single, ByVal dati() As Integer, _
    ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim s As String
        Dim i As Integer

        PutElement("Name", "", title, 1, 0)
        s = MakeStrProp("ID", CStr(dati(8)))
        PutElement("コンクリート材料", s, "Fc" & Format(Int(datf(12) + UNT1), "####"), 1, 0)
        s = MakeStrProp("ID", CStr(kei_mat(dati(6))))
        PutElement("主筋材料", s, bar_m_c(kei_mat(dati(6))), 1, 0)
        s = MakeStrProp("ID", CStr(kei_mat(dati(7))))
        s = s & MakeStrProp("かぶり厚", float_to_int_to_str(datf(Dnmax)))
        PutElement("フープ筋材料", s, bar_m_c(kei_mat(dati(7))), 1, 0)

        For i = 0 To 1
            If i = 0 Then
                s = MakeStrProp("Name", "杭頭")
            Else
                s = MakeStrProp("Name", "杭脚")
            End If
            PutTagOpen("Place", s, 1)
            PutElement("D", "", float_to_int_to_str(datf(6 * i)), 2, 0)
            PutElement("dt", "", float_to_int_to_str(10 * datf(6 * i + 1)), 2, 0)
            PutElement("NL", "", float_to_int_to_str(datf(6 * i + 2)), 2, 0)
            PutElement("NE", "", float_to_int_to_str(datf(6 * i + 3)), 2, 0)
            PutElement("ME", "", float_to_int_to_str(datf(6 * i + 4)), 2, 0)
            PutElement("Qd", "", float_to_int_to_str(datf(6 * i + 5)), 2, 0)
            PutElement("NS1", "", float_to_int_to_str(t_to_kn(resf(9 * i))), 2, 0)
            PutElement("NS2", "", float_to_int_to_str(t_to_kn(resf(9 * i + 1))), 2, 0)
            s = CStr(dati(3 * i)) & "-" & bar_d_c(dati(6))
            PutElement("主筋", "", s, 2, 0)
            PutElement("pg", "", Format(100 * resf(9 * i + 6), "##0.00"), 2, 0)
            PutElement("耐力MS1", "", float_to_int_to_str(t_to_kn(resf(9 * i + 2))), 2, 0)
            PutElement("耐力MS2", "", float_to_int_to_str(t_to_kn(resf(9 * i + 3))), 2, 0)
            PutElement("検定比MS1", "", Format(resf(9 * i + 4), "##0.00"), 2, 0)
            PutElement("検定比MS2", "", Format(resf(9 * i + 5), "##0.00"), 2, 0)
            s = CStr(dati(3 * i + 1)) & "-" & bar_d_c(dati(7))
            s = s & "@" & Format(dati(3 * i + 2), "###")
            PutElement("HOOP", "", s, 2, 0)
            num_out_32(0.1 * resf(9 * i + 7), s)
            PutElement("τ", "", s, 2, 0)
            PutElement("QA", "", float_to_int_to_str(t_to_kn(resf(9 * i + 8))), 2, 0)
            PutTagClose("Place", 1)
        Next

    End Sub
    ''' <summary>
    ''' Imports records from XmlFileName into a fresh FilWrk. The old work file moves to FilTmp
    ''' first and is copied back when nothing is imported or reading throws; FilTmp is then removed.
    ''' The local counter shadows any other counter of that name, so the count is known only from
    ''' the return value. pile_170 stores each record with flag 1, so no calculation runs and resf
    ''' keeps pile_init's zeros.
    ''' </summary>
    Public Function pile_200(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer) As Integer
        Dim counter As Integer
        Dim reader As System.Xml.XmlTextReader

        counter = 0

        reader = New System.Xml.XmlTextReader(XmlFileName)
        ' With no resolver, the reader does not fetch external entities or DTDs that the file
        ' references.
        reader.XmlResolver = Nothing

        If System.IO.File.Exists(FilWrk) = True Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If
        Try
            Do While reader.Read
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        ' pile_init runs before each Record, so values missing from the XML take
                        ' the defaults rather than the previous record's values.
                        pile_init(datf, dati, resf, title, kei_mat)
                        If pile_201(datf, dati, resf, title, kei_mat, reader) > 0 Then
                            counter = counter + 1
                            pile_170(datf, dati, resf, title, kei_mat, counter, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            ' Any failure discards records already written, because a counter of 0 triggers the
            ' restore below.
            counter = 0
        End Try

        reader.Close()
        If counter = 0 Then
            err_100(80, 0)
            If System.IO.File.Exists(FilTmp) = True Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If
        If System.IO.File.Exists(FilTmp) = True Then
            System.IO.File.Delete(FilTmp)
        End If

        pile_200 = counter
    End Function

    ''' <summary>
    ''' Reads from the reader's current position to the end of the Record. pos holds the latest
    ''' start-element name, and the next text node is stored according to it. place is 0 or 1 inside
    ''' a Place named 杭頭 or 杭脚, and -1 otherwise, so per-end values outside a known Place are
    ''' ignored. Only inputs are read; the computed fields in the XML are skipped.
    ''' </summary>
    Public Function pile_201(ByRef datf() As Single, ByRef dati() As Integer, _
    ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, _
    ByRef reader As System.Xml.XmlTextReader) As Integer

        Dim s, pos, p As String
        Dim place As Integer
        Dim mat As Integer

        pos = ""
        place = -1

        Try
            Do While reader.Read
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    pos = reader.Name
                    If pos = "コンクリート材料" Then '材料区分eg
                        dati(8) = GetIntAttr(reader, "ID")
                    ElseIf pos = "フープ筋材料" Then
                        datf(Dnmax) = GetFloatAttr(reader, "かぶり厚")
                    ElseIf pos = "Place" Then
                        p = GetStrAttr(reader, "Name")
                        If p = "杭頭" Then
                            place = 0
                        ElseIf p = "杭脚" Then
                            place = 1
                        Else
                            place = -1
                        End If
                    End If
                ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then 'Text
                    s = reader.Value

                    If pos = "Name" Then
                        title = s
                    ElseIf pos = "コンクリート材料" Then '材料区分eg
                        get_concrete_data(s, mat, datf(12))
                    ElseIf pos = "D" Then
                        If place <> -1 Then
                            datf(place * Dn) = str_to_float(s)
                        End If
                    ElseIf pos = "NL" Then
                        If place <> -1 Then
                            datf(place * Dn + 2) = str_to_float(s)
                        End If
                    ElseIf pos = "NE" Then
                        If place <> -1 Then
                            datf(place * Dn + 3) = str_to_float(s)
                        End If
                    ElseIf pos = "ME" Then
                        If place <> -1 Then
                            datf(place * Dn + 4) = str_to_float(s)
                        End If
                    ElseIf pos = "Qd" Then
                        If place <> -1 Then
                            datf(place * Dn + 5) = str_to_float(s)
                        End If
                    ElseIf pos = "主筋" Then
                        If place <> -1 Then
                            ' get_bar_data1 parses a string such as 9-D22 into this end's bar
                            ' count and the shared main-bar index dati(6), matching against the 11
                            ' names in bar_d_c.
                            get_bar_data1(s, bar_d_c, 11, dati(place * Sn), mat, dati(Sn * 2))
                        End If
                    ElseIf pos = "HOOP" Then
                        If place <> -1 Then
                            ' A hoop string such as 2-D10@100 gives this end's hoop count and
                            ' pitch, and the shared hoop index dati(7).
                            get_bar_data2(s, bar_d_c, 11, dati(place * Sn + 1), dati(Sn * 2 + 1), dati(place * Sn + 2))
                        End If
                    End If
                ElseIf reader.NodeType = System.Xml.XmlNodeType.EndElement Then
                    If reader.Name = "Place" Then
                        place = -1
                    ElseIf reader.Name = "Record" Then
                        ' Returns 1 at the end of a Record, and 0 when input ends first. A reading
                        ' error is reported and passed on.
                        pile_201 = 1
                        Exit Function
                    End If
                End If
            Loop
        Catch
            err_100(81, 0)
            Throw
        End Try

        pile_201 = 0
        Exit Function
    End Function

    ''' <summary>
    ''' Imports pile groups from the binary file ImpFileName. After the header checks, it reads 16
    ''' groups of 12 Singles from byte 190. It keeps field 0 × 10 as the diameter, and fields 7, 8
    ''' and 11 through t_to_kn as head moment, tip moment and shear. if_data is Integer, so these
    ''' values are rounded to whole numbers. Records are written with pile_170 flag 1 from slot 1
    ''' until the first group with zero diameter.
    ''' </summary>
    Public Function pile_300(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer) As Integer
        Dim tmp As Single
        Dim buf1 As Short
        Dim buf2, const_buf As Short
        Dim i, j, k As Integer
        Dim if_data(MAX_RESF, 3) As Integer

        FileOpen(1, ImpFileName, OpenMode.Binary, OpenAccess.Read)
        FileGet(1, buf1)
        FileGet(1, buf2)

        const_buf = 1707
        ' Only the two header values shown are accepted; any other value is reported and nothing
        ' is imported.
        If buf2 <> 1610 And buf2 <> const_buf Then
            err_100(38, 0)
            FileClose(1)
            Return 0
        End If
        ' Reading continues from byte 1054, and the third Short read there must be 0 for the file
        ' to be accepted.
        FileGet(1, buf1, 1054)
        FileGet(1, buf1)
        FileGet(1, buf1)
        If buf1 <> 0 Then '0 を出力するのは地盤：場所打杭 return value
            err_200("このファイルには場所打杭のデータがありません", 0)
            FileClose(1)
            Return 0
        End If

        k = 0
        For i = 0 To MAX_RESF
            For j = 0 To 11
                k = k + 1
                ' Only the first read seeks, so the 16 × 12 values are read as one contiguous run.
                If k = 1 Then 'file seek　once to save time
                    FileGet(1, tmp, 190)
                Else
                    FileGet(1, tmp)
                End If
                If j = 0 Then
                    if_data(i, 0) = tmp * 10
                ElseIf j = 7 Then
                    if_data(i, 1) = t_to_kn(tmp)
                ElseIf j = 8 Then
                    if_data(i, 2) = t_to_kn(tmp)
                ElseIf j = 11 Then
                    if_data(i, 3) = t_to_kn(tmp)
                End If
            Next j
        Next i
        FileClose(1)
        k = 0
        ' pile_init runs once before the loop, so each group overwrites the same positions and
        ' every other field keeps its default.
        pile_init(datf, dati, resf, title, kei_mat)

        For i = 0 To MAX_RESF
            If if_data(i, 0) > 0.1 Then
                datf(0) = if_data(i, 0)
                ' Head and tip share one diameter and one shear force; only the moments differ.
                datf(Dn * 1) = if_data(i, 0)
                datf(Dn * 0 + 4) = if_data(i, 1)
                datf(Dn * 1 + 4) = if_data(i, 2)
                datf(Dn * 0 + 5) = if_data(i, 3)
                datf(Dn * 1 + 5) = if_data(i, 3)
                k = k + 1
                pile_170(datf, dati, resf, title, kei_mat, k, 1)
            Else
                Exit For
            End If
        Next i
        If k = 0 Then
            err_100(80, 0)
        End If
        pile_300 = k
    End Function
    ''' <summary>
    ''' Builds a PDF by printing pages with pile_180 until it returns 0, starting at record 1 on
    ''' page 1. A zero row or column count resets both counters to 0 and creates nothing. _pdf is 1
    ''' while pages are produced and is reset before saving to PdfFileName. The user may then open
    ''' the file in the default application.
    ''' </summary>
    Public Sub pile_pdf()
        '新しい PDF ドキュメントの作成

        pr_page_count = 1  'pr_page_count : ページ数をカウントする。
        pr_data_count = 1

        pdf_init()
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        'pr_data_count = 1のときは、全てのデータを指す
        '印刷データの位置を変更する場合は、pr_data_count=その位置を格納
        _pdf = 1
        While True
            ' pile_180 is called without a Graphics object while _pdf is 1. Each non-zero return
            ' is the first record of the next page, which gets a new PDF page.
            pr_data_count = pile_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit While
            Else
                pr_page_count = pr_page_count + 1
                _c1pdf.NewPage()
            End If
        End While
        _pdf = 0
        _c1pdf.Save(PdfFileName)
        'PDFファイルを開く
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName) 'ファイルを既定のアプリケーションで開く
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Edits the material classes in frmMat1 through the shared svi1 buffer; kei_mat(0..10) changes
    ''' only when the dialog returns OK. The dialog position comes from the active form, so an
    ''' active form must exist.
    ''' </summary>
    Public Sub load_mat1(ByRef kei_mat() As Integer)
        Dim i As Integer
        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm()
        Dim frmMat1 As frmMat1
        frmMat1 = New frmMat1
        cur_left = frm1.Left
        cur_top = frm1.Top
        If frmMat1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next
        End If
        frmMat1.Dispose()
    End Sub
    ''' <summary>
    ''' Shows frmMat2 at the active form's position; the dialog result is not examined.
    ''' </summary>
    Public Sub load_mat2()
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm()
        Dim frmMat2 As frmMat2
        frmMat2 = New frmMat2
        cur_left = frm1.Left
        cur_top = frm1.Top
        frmMat2.ShowDialog()
        frmMat2.Dispose()
    End Sub
    ''' <summary>
    ''' Shows the print style dialog at the active form's position; the result is not examined.
    ''' </summary>
    Public Sub load_prn_style()
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm()
        Dim frmPrnStyle As frmPrnStyle
        frmPrnStyle = New frmPrnStyle
        cur_left = frm1.Left
        cur_top = frm1.Top
        frmPrnStyle.ShowDialog()
        frmPrnStyle.Dispose()
    End Sub
    ''' <summary>
    ''' Returns 1 when the print data dialog closes with OK, and 0 otherwise.
    ''' </summary>
    Public Function load_print_data() As Integer
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm()
        Dim frmPrnData As frmPrnData
        frmPrnData = New frmPrnData
        load_print_data = 0
        cur_left = frm1.Left
        cur_top = frm1.Top
        If frmPrnData.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If
        frmPrnData.Dispose()
    End Function
    ''' <summary>
    ''' Returns 1 only when the title dialog closes with OK.
    ''' </summary>
    Public Function load_title() As Integer
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm()
        Dim frmTitle As frmTitle
        frmTitle = New frmTitle
        load_title = 0
        cur_left = frm1.Left
        cur_top = frm1.Top
        If frmTitle.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        frmTitle.Dispose()
    End Function
    ''' <summary>
    ''' Returns 1 only when the delete dialog closes with OK.
    ''' </summary>
    Public Function load_delete() As Integer
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm()
        Dim frmDelete As frmDelete
        frmDelete = New frmDelete

        load_delete = 0
        cur_left = frm1.Left
        cur_top = frm1.Top
        If frmDelete.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        frmDelete.Dispose()
    End Function
    ''' <summary>
    ''' Returns 1 only when the sort dialog closes with OK.
    ''' </summary>
    Public Function load_sort() As Integer
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm()
        Dim frmSort As frmSort
        frmSort = New frmSort

        load_sort = 0
        cur_left = frm1.Left
        cur_top = frm1.Top
        If frmSort.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        frmSort.Dispose()
    End Function

    ''' <summary>
    ''' Returns 1 only when the XML export dialog closes with OK.
    ''' </summary>
    Public Function load_exp_xml() As Integer
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm()
        Dim frmExpXml As frmExpXml
        frmExpXml = New frmExpXml

        load_exp_xml = 0
        cur_left = frm1.Left
        cur_top = frm1.Top
        If frmExpXml.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        frmExpXml.Dispose()
    End Function

    ''' <summary>
    ''' Runs pile_150 on the caller's arrays, so computed bar counts and dt remain in them, then
    ''' builds a scaled copy, fills svf2 and svi1, and shows frmPile2. Nothing is shown when
    ''' pile_150 fails.
    ''' </summary>
    Public Sub load_pile2(ByVal datf() As Single, ByVal dati() As Integer, _
     ByVal resf() As Single, ByVal kei_mat() As Integer)
        Dim i, k As Integer
        Dim fsqa(1) As Single
        Dim datf0() As Single

        datf0 = New Single(13) {}
        If pile_150(datf, dati, resf, kei_mat) = 0 Then Exit Sub

        For i = 0 To Dnmax
            datf0(i) = datf(i)
        Next
        For k = 0 To 1
            For i = 2 To 5
                datf0(k * 6 + i) = kn_to_t(datf0(k * 6 + i))
            Next
        Next
        ' Repeats pile_150's scaling on a fresh copy: forces through kn_to_t, strength × 10,
        ' diameters and cover × 0.1, with ME and VE made non-negative.
        datf0(12) = 10 * datf0(12)
        datf0(0) = 0.1 * datf0(0)
        datf0(6) = 0.1 * datf0(6)
        datf0(Dnmax) = 0.1 * datf0(Dnmax)
        For i = 3 To 6

            datf0(datf_ind(i)) = Math.Abs(datf0(datf_ind(i)))
        Next

        For i = 0 To 1
            For k = 0 To 5
                svf2(i, k) = 0
            Next k
        Next i

        con_use = datf0(12)
        dt_s = datf0(Dnmax)
        bar_use = dati(Sn * 2)
        bar_use_s = dati(Sn * 2 + 1)
        con_mat = dati(Sn * 2 + 2)
        hoop = dati(Sn * 2 + 3)

        ' Unlike pile_150, this always sets the tip diameter to the head diameter and copies NL
        ' and NE before dt and NS± are recomputed.
        datf0(Dn) = datf0(0)
        datf0(Dn + 2) = datf0(2)
        datf0(Dn + 3) = datf0(3)
        pile_dtf(datf0)
        pile_des(datf0, resf)

        ' Row 0 is the head and row 1 the tip; columns 0 to 5 hold D, dt, NS+, NS-, ME and VE in
        ' scaled units.
        For i = 0 To 1
            For k = 0 To 1
                svf2(i, k) = datf0(i * Dn + k)
            Next
            For k = 0 To 1
                svf2(i, 2 + k) = resf(i * Rn + k)
            Next
            svf2(i, 4) = datf0(i * Dn + 4)
            svf2(i, 5) = datf0(i * Dn + 5)
        Next

        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next

        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm()
        Dim frmPile2 As frmPile2
        frmPile2 = New frmPile2
        cur_left = frm1.Left
        cur_top = frm1.Top
        frmPile2.ShowDialog()
        frmPile2.Dispose()

    End Sub
    ''' <summary>
    ''' Flag 1 backs up FilWrk to FilTmp, then rewrites every record in place after conv_sd490
    ''' adjusts its material classes, without recalculating. Any other flag restores FilTmp over
    ''' FilWrk and deletes the backup, so a run with flag 1 must come first.
    ''' </summary>
    Public Sub pile_old_file(ByVal flag As Integer)
        Dim j As Integer
        Dim datf(Dnmax) As Single
        Dim dati(9) As Integer
        Dim resf(18) As Single
        Dim kei_mat(Dnmax - 3) As Integer
        Dim i As Integer
        Dim title As String
        If flag = 1 Then
            FileCopy(FilWrk, FilTmp)
            For i = 1 To counter
                j = pile_ref(datf, dati, resf, title, kei_mat, i)
                conv_sd490(kei_mat)
                pile_170(datf, dati, resf, title, kei_mat, i, 1)
            Next
        Else
            System.IO.File.Delete(FilWrk)
            FileCopy(FilTmp, FilWrk)
            System.IO.File.Delete(FilTmp)
        End If
    End Sub
End Module
