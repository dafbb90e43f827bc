' Checks steel members (columns, beams, braces, lattices) by computing section properties,
' allowable stresses, long- and short-term stress ratios, shear ratios and width-thickness ranks,
' then keeps each member as a fixed-size record in the binary work file FilWrk. Every routine
' passes the same parallel arrays: datf1 (real input), datf2 (section dimensions), dati (integer
' switches), opt (steel choice), resf (results), resi (ranks) and title. col_n_170 writes and
' col_n_ref reads a record in the same field order; printing, PDF and XML export read records back
' through col_n_ref. The XML and text imports fill the arrays and store them through col_n_170
' with flag 1, which skips col_n_150. Shared module state (counter, datsize, FilWrk, stl_mat and
' the print settings) must be set up by ext_def before records are handled.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic

Module Col_n
    '
    'メイン
    '
    Public frmMain As frmCol_n
    '

    Private Const EPS As Single = 0.001
    Private Const EPP As Single = 0.0001
    '
    Public Const Dn As Integer = 25
    Public Const Sn As Integer = 12
    Public Const Rn As Integer = 57
    '
    Public Const DnOld As Integer = 21
    Public Const SnOld As Integer = 8
    Public Const RnOld As Integer = 53
    ''' <summary>
    ''' MAX_RESF serves three roles: datf1(22) is the seismic stress-increase factor, m_dsp(22)
    ''' holds the rank string, and 22 is the lower end of the reverse-written datf1 tail in
    ''' col_n_170 and col_n_ref.
    ''' </summary>
    Public Const MAX_RESF As Integer = 22
    '
    Public Const MAX_SHAPE As Integer = 7
    '
    Private Const DATA_BYTE_OLD As Integer = 421
    Private Const DATA_BYTE As Integer = 451
    '
    Public stl_f(8) As Single                   '設計基準強度（t/m2）
    Public stl_40(8) As Single                  '設計基準強度（t/m2:40mmフランジ）
    Public stl_c(8) As String                   '使用鋼材
    Public blt_r(4) As Single                   'ボルト孔
    Public blt_c(4) As String                   '使用ボルト
    Public stl_mat As Integer                   '使用鋼材のコード
    Public blt_n As Integer                     'ボルトの本数
    Public htb_mat As Integer                   '高力ボルト
    Public htb_c(2) As String                   '使用高力ボルト
    Public blt_d As Integer                     'ボルト孔の径の指定（0/1：標準/最大）
    Public blt_p As Integer                     'ボルトの配置（0/1：千鳥/並列）
    Public blt_h As Single                      '高力ボルトの標準径
    ''' <summary>
    ''' Snapshots that load_col_n1 fills from the current record before it opens the input dialog.
    ''' </summary>
    Public svi1(12) As Integer                  '継続処理用(共通)
    Public svf1(25) As Single                   '継続処理用(データ)
    Public svf2(7) As Single                    '継続処理用(データ)
    Public svf3(Rn) As Single                   '継続処理用(データ)
    ''' <summary>
    ''' Filled by col_n_dsp: entries 0 to 21 hold formatted result values and entry 22 holds the
    ''' rank text.
    ''' </summary>
    Public m_dsp(22) As String                  '計算結果表示用
    Public TxtFileName As String                'テキスト読込みファイル名
    Private snow_case As Integer                '小梁の建物重量の場合の積雪荷重
    Private bolt_num As Integer                 'Ｌティーのボルト本数指定（0/1:自動/２本指定）
    ''' <summary>
    ''' Maps dati(0) (0 to 7) to the section number that prn_stl and get_stl_memb use; for example
    ''' dati(0) = 4 gives 13 and 6 gives 9. col_n_201 inverts it when it reads XML.
    ''' </summary>
    Private DATA_TO_SNUM() As Integer = _
            {0, 1, 2, 3, 13, 14, 9, 15}
    '
    <STAThread()> _
    Public Sub Main()
        ' The program quits before any form is shown when the user-info check returns False.
        If Not S6Mod.get_user_info() Then
            Application.Exit()
            Exit Sub
        End If
        '
        Application.EnableVisualStyles()
        Application.Run(New frmCol_n)
    End Sub

    ''' <summary>
    ''' Resets record counters and the current file name, fixes the print grid and form size, then
    ''' loads steel tables, shape lists and file names; it must run before any record is read or
    ''' written, because datsize is set here.
    ''' </summary>
    Public Sub ext_def()
        '全体的な初期値設定
        '
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        '
        pr_xw = 77
        pr_yw = 16
        PicScale = 0.77
        MainFormWidth = 656
        MainFormHeight = 504
        '
        stl_def()
        stl_def_add()
        set_hp_shape()
        set_h_list()
        get_file_name()
    End Sub

    ''' <summary>
    ''' Validates one member and fills resf and resi; it returns 1 on success and 0 after reporting
    ''' any input error. Inputs are converted to t-based units, section properties are built by
    ''' shape type, then allowable stresses and the long-term (L), combined short-term (S) and shear
    ''' ratios are derived. resf layout: 0-1 NL, 2-5 NS±, 6-9 moments, 10-13 shears, 14-33 ratios,
    ''' 34-40 allowables, 41-42 slenderness, 43-44 width-thickness, 45 area, 46-47 section moduli.
    ''' </summary>
    Public Function col_n_150( _
            ByRef datf10() As Single, ByRef datf2() As Single, ByRef dati() As Integer, _
            ByRef opt() As Integer, ByRef resf() As Single, ByRef resi() As Integer _
        ) As Integer
        'データチェック 入力部材サイズの計算
        '       0:柱　  1:梁　    2:ブレース 3:H柱　 4:冷間成形角型鋼管　5:冷間成形円形鋼管
        '       6:圧延角型鋼管　7:構造形鋼　　8:ボックス柱　9:ラチス柱　10:山形鋼ラチス
        '
        '  fc: 格点間の断面に対する圧縮応力度（       t/m2)
        '  fb: 格点間の断面に対する曲げ応力度（       t/m2)
        '
        Dim dati1(1) As Integer
        Dim bai As Single
        Dim wk1(4) As Single
        Dim wk2(7) As Single
        Dim wk3(2) As Single
        Dim datf(25) As Single
        '
        Dim f_err, zcal As Integer
        Dim fc, fb, fty, ts1, ts2, fs1, fs2, wk, lkx, lky As Single
        Dim i, j, dm, snb1 As Integer
        '
        Dim NSautomf As Single
        '
        stl_def()
        stl_def_add()
        ' Working on the local copy means the unit conversions below never change the caller's
        ' datf10.
        For i = 0 To Dn
            datf(i) = datf10(i)
        Next
        ' Forces (indices 3 to 18) go through kn_to_t; moments and shears (7 to 18) are then made
        ' positive, while the axial forces 3 to 6 keep their sign so tension stays negative.
        For i = 3 To 18
            datf(i) = kn_to_t(datf(i))
        Next
        For i = 7 To 18
            datf(i) = Math.Abs(datf(i))
        Next
        ' The filled-concrete strength is scaled by 10 here. datf(20) is fixed at 1.0, so every
        ' later division by datf(20) leaves the value unchanged.
        datf(19) = 10.0 * datf(19)
        datf(20) = 1.0
        '
        col_n_150 = 0
        stl_mat = opt(0)
        f_err = 0
        ' Turns dati(0) into the calculation type snb1: 0 to 3 stay as they are, 4 becomes 13, 5
        ' becomes 14, 7 is handled as 0, and every other value (6 included) becomes 8, the angle
        ' lattice.
        If dati(0) < 4 Then
            snb1 = dati(0)
        Else
            If dati(0) = 4 Then         '冷間成形角形鋼管
                snb1 = 13
            ElseIf dati(0) = 5 Then     '冷間成形円形鋼管
                snb1 = 14
            ElseIf dati(0) = 7 Then     '構造形鋼
                snb1 = 0
            Else                        '山形鋼ラチス
                snb1 = 8
            End If

        End If
        ' Checks run in this order and each one stops the calculation: buckling lengths must be
        ' positive; for cold-formed square tubes with dati(9) = 1 the increase factor datf(22)
        ' must be at least 0.99; steel codes above 5 are accepted only for dati(0) = 4.
        If datf(0) < EPS Or datf(1) < EPS Then
            err_300("座屈長")
        ElseIf dati(0) = 4 And dati(9) = 1 And datf(MAX_RESF) < 0.99 Then
            err_300("冷間成形鋼管の応力割増し率")
        ElseIf dati(0) <> 4 And opt(0) > 5 Then
            err_200("使用鋼材に BCP・BCR を指定することはできません", 0)
        Else
            '      断面諸量計算（種類ごと)
            '
            If snb1 <= 2 Or snb1 = 8 Then
                '------   H形/I形/溝形綱  ------
                If dati(3) = 0 Then
                    f_err = 1
                Else
                    If dati(0) <> 7 Then
                        stl_shp(dati(3), wk1, wk2)
                    Else
                        For i = 0 To 4
                            wk1(i) = datf2(i)
                        Next
                        hp_ai(wk1, wk2)
                    End If

                End If
            Else
                '------   ▽ 共通 ▽ ------
                For i = 0 To 4
                    wk1(i) = datf2(i)
                    If snb1 = 3 And i < 4 And wk1(i) < EPS Then
                        f_err = 2
                    ElseIf i < 2 And wk1(i) < EPS Then
                        f_err = 2
                    End If

                Next
                If f_err = 0 Then
                    Select Case snb1
                        Case 3
                            ' BH
                            bh_ai(wk1, wk2)
                        Case 13
                            ' 角形鋼管
                            If wk1(0) < 2.0 * wk1(2) + EPS Then
                                err_100(27, 0)
                                Exit Function
                            ElseIf wk1(3) > EPS And wk1(3) < wk1(2) + EPS Then
                                ' 通しダイヤフラムなのにコラムウエブが薄く板厚を超えている
                                err_100(28, 0)
                                Exit Function
                            Else
                                bx_ai(wk1, wk2)
                            End If
                        Case 14
                            ' 円形鋼管
                            If wk1(0) < 2.0 * wk1(1) + EPS Then
                                err_400("直径", "板厚")
                                Exit Function
                            Else
                                pi_ai(wk1, wk2)
                            End If
                    End Select
                End If
            End If
            '------   △ 共通 △    ------
            '     使用応力度と座屈
            '
            If f_err > 0 Then
                ' f_err = 1 means no catalogue member was chosen; f_err = 2 means a dimension was
                ' missing.
                If f_err = 1 Then
                    err_200("部材を指定して下さい", 0)
                Else
                    err_300("部材サイズ")
                End If
            Else
                ' zcal = 1 switches the seismic terms below to be multiplied by the factor
                ' datf(22).
                If dati(0) = 4 And dati(9) = 1 Then
                    zcal = 1
                Else
                    zcal = 0
                End If
                '
                fty = CSng(stl_f(stl_mat) / 1.5)
                If (snb1 = 3 Or dati(0) = 7) And wk1(3) > 40.0 Then
                    fty = CSng(stl_40(stl_mat) / 1.5)
                ElseIf snb1 = 13 And wk1(2) > 40.0 Then
                    fty = CSng(stl_40(stl_mat) / 1.5)
                ElseIf snb1 = 14 And wk1(1) > 40.0 Then
                    fty = CSng(stl_40(stl_mat) / 1.5)
                End If
                ' Buckling lengths are turned from m into cm. When dati(1) = 1 (and the member is
                ' not a tube) the two inputs swap so that lkx and lky follow the section's own
                ' axes.
                If dati(1) = 0 Or snb1 >= 13 Then
                    lkx = CSng(100.0 * datf(0))
                    lky = CSng(100.0 * datf(1))
                Else
                    lky = CSng(100.0 * datf(0))
                    lkx = CSng(100.0 * datf(1))
                End If
                ' For snb1 = 8 the allowable compression comes from stl_fc2, with dati(5) and
                ' dati(6) scaled by 0.1, except when dati(2) = 1 with a positive datf(19); in that
                ' case fty is used.
                If snb1 <> 8 Then
                    stl_fc1(snb1, wk2, wk1(3), lkx, lky, fc, wk3)
                Else
                    If snb1 <= 3 Or dati(2) = 0 Or datf(19) < EPS Then
                        ts1 = CSng(0.1 * dati(5))
                        ts2 = CSng(0.1 * dati(6))
                        stl_fc2(snb1, wk2, lkx, lky, ts1, ts2, fc, wk3)
                    Else
                        fc = fty
                    End If
                End If
                '
                resf(34) = fty      '材料の許容引張応力度
                resf(35) = fc       '材料の許容圧縮応力度
                resf(36) = 1.5 * fc   '地震時
                '
                If dati(1) = 0 Or snb1 >= 13 Then
                    resf(41) = wk3(0)
                    resf(42) = wk3(1)
                Else
                    resf(41) = wk3(1)
                    resf(42) = wk3(0)
                End If
                '
                resf(37) = resf(34)
                resf(38) = resf(34)
                '
                NSautomf = 0.0
                ' bai comes from the end-moment ratio: ts1 = smaller/larger of |ML上| and |ML下|,
                ' negated when dati(11) = 1, then 1.75 − 1.05·ts1 + 0.3·ts1², limited to 1.0..2.3.
                ' Example: moments 10 and 20 give ts1 = 0.5 and bai = 1.3; with dati(11) = 1, ts1
                ' = −0.5 gives 2.35, which is cut to 2.3.
                If snb1 < 13 And datf(2) > EPS Then
                    For i = 0 To 1
                        If i = dati(1) Then
                            ts1 = Math.Abs(datf(7 + i))
                            ts2 = Math.Abs(datf(9 + i))
                            '
                            If ts1 < EPS And ts2 < EPS Then
                                bai = 1.0
                            Else
                                '
                                If ts1 < ts2 Then
                                    ts1 = ts1 / ts2
                                Else
                                    ts1 = ts2 / ts1
                                End If
                                If dati(11) = 1 Then
                                    ts1 = -ts1
                                End If
                                bai = CSng(1.75 - 1.05 * ts1 + 0.3 * ts1 * ts1)
                                If bai > 2.3 Then
                                    bai = 2.3
                                ElseIf bai < 1.0 Then
                                    bai = 1.0
                                End If
                                NSautomf = ts1
                            End If
                            If snb1 <> 8 Then
                                ' The lateral length is passed in cm. The lattice case calls
                                ' stl_fb as type 13 and passes dati(6) × 0.1 as an extra
                                ' thickness.
                                stl_fb(snb1, wk1, wk2, CSng(100.0 * datf(2)), 0.0, bai, fb, NSautomf)
                            Else
                                stl_fb(13, wk1, wk2, CSng(100.0 * datf(2)), CSng(0.1 * dati(6)), bai, fb, NSautomf)
                            End If
                            '
                            resf(37 + i) = fb
                        End If
                    Next
                End If
                ' The short-term bending allowables default to 1.5 × the tension allowable for
                ' both axes.
                resf(39) = 1.5 * resf(34)
                resf(40) = resf(39)
                '
                NSautomf = 0.0
                ' Same lateral-buckling rule as the long-term pass, but each end moment is
                ' long-term plus seismic; the result is raised by 1.5 for the short-term
                ' allowable.
                If snb1 < 13 And datf(2) > EPS Then
                    For i = 0 To 1
                        If i = dati(1) Then
                            ts1 = Math.Abs(datf(7 + i)) + Math.Abs(datf(11 + i))
                            ts2 = Math.Abs(datf(9 + i)) + Math.Abs(datf(13 + i))
                            '
                            If ts1 < EPS And ts2 < EPS Then
                                bai = 1.0
                            Else
                                '
                                If ts1 < ts2 Then
                                    ts1 = ts1 / ts2
                                Else
                                    ts1 = ts2 / ts1
                                End If
                                If dati(11) = 1 Then
                                    ts1 = -ts1
                                End If
                                bai = CSng(1.75 - 1.05 * ts1 + 0.3 * ts1 * ts1)
                                If bai > 2.3 Then
                                    bai = 2.3
                                ElseIf bai < 1.0 Then
                                    bai = 1.0
                                End If
                                NSautomf = ts1
                            End If
                            If snb1 <> 8 Then
                                stl_fb(snb1, wk1, wk2, CSng(100.0 * datf(2)), 0.0, bai, fb, NSautomf)
                            Else
                                stl_fb(13, wk1, wk2, CSng(100.0 * datf(2)), CSng(0.1 * dati(6)), bai, fb, NSautomf)
                            End If
                            '
                            resf(39 + i) = 1.5 * fb
                            '
                        End If
                    Next
                End If
                If snb1 <= 3 Then
                    '------   Ｈ・溝・ＩＢ   ------
                    If dati(7) <> 0 Then
                        ' When web bending is ignored (dati(7) <> 0), Z is recomputed from two
                        ' plates only: I = wk1(1)·(wk1(0)³ − (wk1(0) − 2·wk1(3))³)/12 and Z =
                        ' 2I/wk1(0), with all dimensions scaled by 0.1.
                        ts1 = CSng(0.1 * wk1(0))        'B
                        ts2 = CSng(0.1 * (wk1(0) - 2.0 * wk1(3)))  'B-2tw
                        wk = CSng(0.1 * wk1(1))     'tf
                        fs1 = CSng(wk * (ts1 * ts1 * ts1 - ts2 * ts2 * ts2) / 12.0)
                        wk2(3) = CSng((2.0 * fs1) / ts1)
                    ElseIf datf(21) < 0.999 Then
                        ts1 = CSng(0.1 * (wk1(0) - 2.0 * wk1(3))) '(B-2tw)
                        ts2 = CSng(0.1 * (1.0 - datf(21)) * wk1(2))
                        wk2(3) = CSng(wk2(3) - ts2 * ts1 * ts1 / 6.0)
                    End If
                ElseIf snb1 = 8 Then
                    '------   山形鋼ラチス    ------
                    ts1 = CSng(0.1 * dati(6))
                    ts2 = CSng(ts1 / 2.0 + wk2(5))
                    wk2(2) = CSng(2.0 * (wk2(2) + ts2 * ts2 * wk2(0)))
                    wk2(4) = CSng(wk2(2) / (0.1 * wk1(1) + ts1 / 2.0))
                    wk2(0) = CSng(2.0 * wk2(0))
                    wk2(1) = CSng(2.0 * wk2(1))
                    wk2(3) = CSng(2.0 * wk2(3))
                End If
                'ヘッダー部にデータセット
                resf(45) = wk2(0)
                If dati(1) = 0 Or snb1 >= 13 Then
                    resf(46) = wk2(3)
                    resf(47) = wk2(4)
                Else
                    resf(46) = wk2(4)
                    resf(47) = wk2(3)
                End If
                ' resf(0..1) hold the long-term axial force per axis.
                For i = 0 To 1
                    resf(i) = datf(3 + i)
                Next
                ' NS+ and NS− per axis are NL ± NE, with NE scaled by datf(22) when zcal = 1.
                ' Example: NL = 100, NE = 20 and a factor of 1.2 give 124 and 76.
                If zcal = 0 Then
                    resf(2) = datf(3) + datf(5)
                    resf(3) = datf(4) + datf(6)
                    resf(4) = datf(3) - datf(5)
                    resf(5) = datf(4) - datf(6)
                Else
                    resf(2) = datf(3) + datf(MAX_RESF) * datf(5)
                    resf(3) = datf(4) + datf(MAX_RESF) * datf(6)
                    resf(4) = datf(3) - datf(MAX_RESF) * datf(5)
                    resf(5) = datf(4) - datf(MAX_RESF) * datf(6)
                End If
                ' Per axis: resf(6+i) is the larger long-term end moment, resf(8+i) the larger
                ' long-plus-seismic end moment, resf(10+i) the long-term shear and resf(12+i) the
                ' long-plus-seismic shear.
                For i = 0 To 1
                    ts1 = Math.Abs(datf(7 + i))
                    ts2 = Math.Abs(datf(9 + i))
                    If ts1 > ts2 Then
                        resf(6 + i) = ts1
                    Else
                        resf(6 + i) = ts2
                    End If
                    '
                    If zcal = 0 Then
                        ts1 = Math.Abs(datf(7 + i)) + Math.Abs(datf(11 + i))
                        ts2 = Math.Abs(datf(9 + i)) + Math.Abs(datf(13 + i))
                    Else
                        ts1 = Math.Abs(datf(7 + i)) + datf(MAX_RESF) * Math.Abs(datf(11 + i))
                        ts2 = Math.Abs(datf(9 + i)) + datf(MAX_RESF) * Math.Abs(datf(13 + i))
                    End If
                    '
                    If ts1 > ts2 Then
                        resf(8 + i) = ts1
                    Else
                        resf(8 + i) = ts2
                    End If
                    '
                    resf(10 + i) = Math.Abs(datf(15 + i))
                    If zcal = 0 Then
                        resf(12 + i) = resf(10 + i) + Math.Abs(datf(17 + i))
                    Else
                        resf(12 + i) = resf(10 + i) + datf(MAX_RESF) * Math.Abs(datf(17 + i))
                    End If
                    '
                    If dati(8) = 0 Then
                        '二軸曲げの場合は？
                        If i = 0 Then
                            ts1 = ts1 + Math.Abs(datf(8))
                            ts2 = ts2 + Math.Abs(datf(10))
                        Else
                            ts1 = ts1 + Math.Abs(datf(7))
                            ts2 = ts2 + Math.Abs(datf(9))
                        End If
                    End If
                    ' dati1(i) records which end governs (0 = the upper-moment end, 1 = the
                    ' lower); the NS check later takes the other axis's moment from that same end.
                    If ts1 > ts2 Then
                        dati1(i) = 0
                    Else
                        dati1(i) = 1
                    End If
                Next
                '
                If dati(10) = 1 Then
                    resf(35) = 1.5 * resf(35)
                    resf(37) = 1.5 * resf(37)
                    resf(38) = 1.5 * resf(38)
                End If
                '
                For i = 0 To 1
                    dm = (i + 1) Mod 2
                    ' Filled tubes go through col_n_151 with one third of the concrete strength
                    ' for long-term (two thirds when dati(10) = 1) and the other axis's moment for
                    ' biaxial bending.
                    If snb1 >= 13 And dati(2) = 1 And datf(19) > EPS Then
                        If dati(10) = 0 Then
                            col_n_151(wk2, resf(34), CSng(datf(19) / 3.0), resf(i), resf(6 + i), resf(6 + dm), dati(8), wk3)
                        Else
                            col_n_151(wk2, 1.5 * resf(34), CSng(datf(19) * 2.0 / 3.0), resf(i), resf(6 + i), resf(6 + dm), dati(8), wk3)
                        End If
                        '
                        resf(14 + i) = wk3(0)
                        resf(14 + i) = resf(14 + i) / datf(20)
                        resf(16 + i) = wk3(1)
                        resf(18 + i) = wk3(2)
                    Else
                        ' Bending ratio = 100·M/Z/fb, plus the other axis's term when dati(8) = 0.
                        ' The axial ratio N/A/fc keeps the sign of N.
                        resf(14 + i) = CSng(100.0 * resf(6 + i) / resf(46 + i) / resf(37 + i))
                        If dati(8) = 0 Then
                            '二軸曲げの検討
                            resf(14 + i) = CSng(resf(14 + i) + 100.0 * resf(6 + dm) / resf(46 + dm) / resf(37 + dm))
                        End If
                        resf(14 + i) = (resf(14 + i) / datf(20))
                        resf(16 + i) = CSng((resf(i)) / resf(45) / resf(35))
                        resf(18 + i) = resf(14 + i) + resf(16 + i)
                    End If
                Next
                '
                '      ｎｓの検討
                '
                fty = CSng(1.5 * resf(34))
                fc = resf(36)
                For i = 0 To 1
                    For j = 0 To 1
                        dm = (j + 1) Mod 2
                        ' The filled-tube path uses two thirds of the concrete strength and the
                        ' other-axis moment from the governing end chosen by dati1.
                        If snb1 >= 13 And dati(2) = 1 And datf(19) > EPS Then
                            col_n_151(wk2, fty, CSng(datf(19) * 2.0 / 3.0), resf(2 + 2 * i + j), resf(8 + j), datf(7 + 2 * dati1(j) + dm), dati(8), wk3)
                            resf(20 + j) = wk3(0)
                            resf(22 + 4 * i + j) = wk3(1)
                            resf(24 + 4 * i + j) = wk3(2)
                        Else
                            ' ts1 is the short-term axial stress N/A and ts2 the bending stress
                            ' 100·M/Z. wk3 carries the other axis's bending stress as a ratio to
                            ' fb and to fty when biaxial bending applies.
                            fb = resf(39 + j)
                            ts1 = resf(2 + 2 * i + j) / resf(45)
                            ts2 = CSng(100.0 * resf(8 + j) / resf(46 + j))
                            wk3(0) = 0.0
                            wk3(1) = 0.0
                            wk3(2) = 0.0
                            If dati(8) = 0 Then
                                '二軸曲げの検討
                                wk3(0) = CSng(100.0 * datf(7 + 2 * dati1(j) + dm) / resf(46 + dm))
                                wk3(1) = wk3(0) / resf(39 + dm)
                                wk3(2) = wk3(0) / fty
                            End If
                            ' For compression, the larger of σc/fc + σb/fb and σc/ft − σb/ft
                            ' decides which allowables set the reported ratios. For tension or
                            ' zero, the larger of −σt/ft + σb/ft and σ/fb + σb/fb decides.
                            If ts1 > EPS Then
                                wk = ts1 / fc + ts2 / fb
                                fs1 = ts1 / fty - ts2 / fty
                                If wk > fs1 Then
                                    resf(22 + 4 * i + j) = ts1 / fc
                                    resf(20 + j) = ts2 / fb + wk3(1)
                                Else
                                    resf(22 + 4 * i + j) = CSng(ts1 / fty / datf(20))
                                    resf(20 + j) = ts2 / fty + wk3(2)
                                End If
                            Else
                                wk = -ts1 / fty + ts2 / fty
                                fs1 = ts1 / fb + ts2 / fb
                                If wk > fs1 Then
                                    resf(22 + 4 * i + j) = CSng(-ts1 / fty / datf(20))
                                    resf(20 + j) = ts2 / fty + wk3(2)
                                Else
                                    resf(22 + 4 * i + j) = CSng(ts1 / fb / datf(20))
                                    resf(20 + j) = ts2 / fb + wk3(1)
                                End If
                            End If
                            ' Division by datf(20), which is 1.0 here, leaves the value unchanged.
                            resf(20 + j) = resf(20 + j) / datf(20)
                            resf(24 + 4 * i + j) = resf(20 + j) + resf(22 + 4 * i + j)
                        End If
                    Next
                Next
                '
                If snb1 <= 3 Then
                    wk3(0) = CSng(0.01 * wk1(2) * (wk1(0) - 2.0 * wk1(3)) * datf(21))
                    wk3(1) = CSng(0.04 * wk1(1) * wk1(3) / 3.0)
                ElseIf snb1 = 8 Then
                    wk3(0) = CSng(0.02 * wk1(3) * (wk1(0) - 2.0 * wk1(3)))
                    wk3(1) = CSng(0.04 * wk1(1) * wk1(3) / 3.0)
                Else
                    wk3(0) = CSng(wk2(0) / 2.0)
                    wk3(1) = wk3(0)
                End If
                '
                If dati(1) = 1 Then
                    ts1 = wk3(0)
                    wk3(0) = wk3(1)
                    wk3(1) = ts1
                End If
                '
                fs2 = CSng(resf(34) / 1.73205)
                For i = 0 To 1
                    resf(30 + i) = CSng(resf(10 + i) / fs2 / wk3(i))
                    resf(32 + i) = CSng(resf(12 + i) / (1.5 * fs2) / wk3(i))
                Next
                ' With dati(10) = 1 the long-term shear ratios shrink by 1.5, which matches the
                ' raised allowable.
                If dati(10) = 1 Then
                    resf(30) = CSng(resf(30) / 1.5)
                    resf(31) = CSng(resf(31) / 1.5)
                End If
                ' Width-thickness ratios and ranks come from col_n_rnk. Lattices get zero ratios
                ' and rank −1, which col_n_dsp and the printout show as blank.
                If snb1 <> 8 Then
                    col_n_rnk(snb1, wk1, wk3, resi)
                    resf(43) = wk3(0)
                    resf(44) = wk3(1)
                Else
                    resf(43) = 0.0
                    resf(44) = 0.0
                    resi(0) = -1
                    resi(1) = -1
                End If
                ' Reached only when all checks passed and resf is complete.
                col_n_150 = 1
            End If
        End If
    End Function


    ''' <summary>
    ''' Filled-tube ratios: wk(0) is the bending ratio 100·M/Z/ft (both axes' moments when i2 = 0).
    ''' wk(1) puts on the steel only the axial force above s1 = 0.001·fc·ai(5), or all of a tension
    ''' force. wk(2) is their sum.
    ''' </summary>
    Private Sub col_n_151(ByVal ai() As Single, ByVal ft As Single, ByVal fc As Single, _
            ByVal nd As Single, ByVal md1 As Single, ByVal md2 As Single, _
            ByVal i2 As Integer, ByRef wk() As Single)
        '二軸曲げ
        wk(1) = 0.0
        If i2 = 0 Then
            wk(0) = CSng(100.0 * (md1 + md2) / ai(3) / ft)
        Else
            wk(0) = CSng(100.0 * md1 / ai(3) / ft)
        End If
        '
        Dim s1 As Single = CSng(0.001 * fc * ai(5))
        If nd > s1 Then
            wk(1) = CSng((nd - s1) / (ai(0) * ft))
        ElseIf nd < 0.0 Then
            wk(1) = -CSng(nd / (ai(0) * ft))
        End If
        wk(2) = wk(0) + wk(1)
    End Sub

    ''' <summary>
    ''' Width-thickness ranks: each ratio is compared with three thresholds scaled by HBt and gets
    ''' rank 0 to 2 for the first threshold it does not exceed, or 3 above the last. hr receives the
    ''' ratios and rnk the ranks.
    ''' </summary>
    Private Sub col_n_rnk(ByVal snb As Integer, ByVal sp() As Single, _
            ByRef hr() As Single, ByRef rnk() As Integer)
        '幅厚比の計算
        Dim i, j As Integer
        Dim rnk1(3, 2) As Single
        Dim itemp(2) As Single
        Dim HBt As Single
        '
        rnk1(0, 0) = 9.5
        rnk1(0, 1) = 12.0
        rnk1(0, 2) = 15.5 'H形　Fランク 15.5
        rnk1(1, 0) = 43.0
        rnk1(1, 1) = 45.0
        rnk1(1, 2) = 48.0
        rnk1(2, 0) = 33.0
        rnk1(2, 1) = 37.0
        rnk1(2, 2) = 48.0
        rnk1(3, 0) = 50.0
        rnk1(3, 1) = 70.0
        rnk1(3, 2) = 100.0
        ' HBt stays 1 unless the material strength exceeds 2.36; then it becomes sqrt(2.35/F) for
        ' H and box sections, while the circular branch uses 2.35/F without the root.
        HBt = 1.0
        If snb <= 3 Then
            If stl_f(stl_mat) > 2.36 Then
                HBt = CSng(Math.Sqrt(2.35 / stl_f(stl_mat)))
            End If
            ' hr(0) = sp(1)/2/sp(3) is checked against row 0 and hr(1) = (sp(0) − 2·sp(3))/sp(2)
            ' against row 1. Example with HBt = 1: hr(0) = 11 passes 9.5, fails nothing until 12,
            ' so the rank is 1; hr(0) = 16 exceeds 15.5, so the rank is 3.
            hr(0) = CSng(sp(1) / 2.0 / sp(3))
            hr(1) = CSng(((sp(0) - 2.0 * sp(3)) / sp(2)))
            For i = 0 To 2
                itemp(i) = HBt * rnk1(0, i)
            Next
            If hr(0) <= itemp(2) Then
                For i = 0 To 2
                    If hr(0) <= itemp(i) Then
                        rnk(0) = i
                        Exit For
                    End If
                Next
            Else
                rnk(0) = 3
            End If
            For i = 0 To 2
                itemp(i) = HBt * rnk1(1, i)
            Next
            If hr(1) <= itemp(2) Then
                For i = 0 To 2
                    If hr(1) <= itemp(i) Then
                        rnk(1) = i
                        Exit For
                    End If
                Next
            Else
                rnk(1) = 3
            End If
        Else
            ' Box: the larger of sp(0) and sp(1) over sp(2), against row 2 (33/37/48).
            If snb = 13 Then '箱形
                If stl_f(stl_mat) > 2.36 Then
                    HBt = CSng(Math.Sqrt(2.35 / stl_f(stl_mat)))
                End If
                'コラム幅材および梁両側梁せいのうち大きい方/コラム板厚
                If sp(0) > sp(1) Then
                    hr(0) = CSng(sp(0) / sp(2))
                Else
                    hr(0) = CSng(sp(1) / sp(2))
                End If
                i = 2
            Else 'CH
                ' Circular: sp(0)/sp(1) against row 3 (50/70/100).
                If stl_f(stl_mat) > 2.36 Then
                    HBt = CSng(2.35 / stl_f(stl_mat))
                End If
                hr(0) = CSng(sp(0) / sp(1))
                i = 3
            End If
            For j = 0 To 2
                itemp(j) = HBt * rnk1(i, j)
            Next
            If hr(0) <= itemp(2) Then
                For j = 0 To 2
                    If hr(0) <= itemp(j) Then
                        rnk(0) = j
                        Exit For
                    End If
                Next
            Else
                rnk(0) = 3
            End If
            ' Tubes have no second ratio, so rnk(1) = −1 keeps the second rank out of the display
            ' and the export.
            hr(1) = 0.0
            rnk(1) = -1
        End If
    End Sub

    ''' <summary>
    ''' Formats resf for the main form. Entries 0 to 15 are ratios with two decimals, flagged in
    ''' dsp_flag when above 1.0; 16 to 19 are allowables; 20 and 21 are slenderness with one
    ''' decimal; m_dsp(22) is the rank text.
    ''' </summary>
    Public Sub col_n_dsp(ByVal resf() As Single, ByVal resi() As Integer, _
            ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        '計算結果を表示形に
        Dim i As Integer
        Dim adrt() As Integer
        Dim ts As String
        Dim resf_sum As Single
        '
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next
        resf_sum = 0.0
        For i = 0 To 14
            resf_sum = resf_sum + Math.Abs(resf(i))
        Next
        ' When the first 15 results are all near zero (no calculation yet), every field is left
        ' blank and unflagged.
        If resf_sum < 0.001 Then Exit Sub
        '
        Dim adr(MAX_RESF - 1) As Integer
        '
        adr(0) = 16
        adr(1) = 17
        adr(2) = 18
        adr(3) = 19
        adr(4) = 30
        adr(5) = 31
        adr(6) = 22
        adr(7) = 23
        adr(8) = 24
        adr(9) = 25
        adr(10) = 26
        adr(11) = 27
        adr(12) = 28
        adr(13) = 29
        adr(14) = 32
        adr(15) = 33
        adr(16) = 35
        '-----------------------
        adr(17) = 35
        adr(18) = 37
        adr(19) = 38
        adr(20) = 41
        adr(21) = 42
        '
        adrt = adr
        ' The fixed count of 22 ties this loop to adr; max_dsp only limits the clearing loop.
        For i = 0 To 21
            If i <= 15 Then
                m_dsp(i) = Format(resf(adrt(i)), "####0.00")
                If resf(adrt(i)) > 1.0 Then
                    dsp_flag(i) = 1
                End If
            ElseIf i <= 19 Then
                m_dsp(i) = num_out_f(resf(adrt(i)))
            Else
                m_dsp(i) = Format(resf(adrt(i)), "####0.0")
            End If
        Next
        ' Builds, for example, "FB / FC"; a rank of −1 is skipped, so lattices give an empty
        ' string.
        ts = ""
        For i = 0 To 1
            If resi(i) >= 0 Then
                If i = 1 Then
                    ts = ts & " / "
                End If
                Select Case resi(i)
                    Case 0
                        ts = ts & "FA"
                    Case 1
                        ts = ts & "FB"
                    Case 2
                        ts = ts & "FC"
                    Case 3
                        ts = ts & "FD"
                End Select
            End If
        Next
        m_dsp(MAX_RESF) = ts
    End Sub

    ''' <summary>
    ''' Stores record n in FilWrk. With flag = 0 it first runs col_n_150 and writes nothing when
    ''' that fails. title_fil is given the record start (n − 1)·datsize + 1, and the FilPut calls
    ''' continue from there: Singles take 4 bytes and Shorts 2.
    ''' </summary>
    Public Function col_n_170( _
            ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, _
            ByVal opt() As Integer, ByVal resf() As Single, ByVal resi() As Integer, _
            ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0 _
        ) As Integer
        'データ出力（ファイル出力）
        Dim rc As Integer
        Dim i As Integer
        Dim s As Short
        '
        If flag = 0 Then
            rc = col_n_150(datf1, datf2, dati, opt, resf, resi)
            If rc = 0 Then
                col_n_170 = 0
                Exit Function
            End If
        End If
        'ファイル書込み
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        title_fil(title, 0, (n - 1) * datsize + 1)    'タイトル

        For i = 0 To 21
            FilePut(1, datf1(i))
        Next i
        '
        'データ以降に追加情報
        For i = 0 To 7
            FilePut(1, datf2(i))
        Next i
        For i = 0 To 53
            FilePut(1, resf(i))
        Next i
        For i = 0 To 8
            s = CShort(dati(i))
            FilePut(1, s)
        Next i
        For i = 0 To 1
            s = CShort(resi(i))
            FilePut(1, s)
        Next i
        s = CShort(opt(0))
        FilePut(1, s)

        'reverse write of reference area
        For i = 25 To MAX_RESF Step -1
            FilePut(1, datf1(i))
        Next i
        For i = 57 To 54 Step -1
            FilePut(1, resf(i))
        Next i
        For i = 12 To 9 Step -1
            s = CShort(dati(i))
            FilePut(1, s)
        Next i
        FileClose(1)
        '
        col_n_170 = 1
    End Function

    ''' <summary>
    ''' Mirror of col_n_170: reads record n field by field in the same order and widths, with Shorts
    ''' widened back into the Integer arrays. It reports 1 without checking whether n is within
    ''' counter.
    ''' </summary>
    Public Function col_n_ref( _
            ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati() As Integer, _
            ByRef opt() As Integer, ByRef resf() As Single, ByRef resi() As Integer, _
            ByRef title As String, ByVal n As Integer _
        ) As Integer
        Dim i As Integer
        Dim s As Short
        'データ取得
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To 21
            FileGet(1, datf1(i))
        Next i
        For i = 0 To 7
            FileGet(1, datf2(i))
        Next i
        For i = 0 To 53
            FileGet(1, resf(i))
        Next i
        For i = 0 To 8
            FileGet(1, s)
            dati(i) = s
        Next i
        For i = 0 To 1
            FileGet(1, s)
            resi(i) = s
        Next i
        FileGet(1, s)
        opt(0) = s
        '
        For i = 25 To MAX_RESF Step -1
            FileGet(1, datf1(i))
        Next i
        For i = 57 To 54 Step -1
            FileGet(1, resf(i))
        Next i
        For i = 12 To 9 Step -1
            FileGet(1, s)
            dati(i) = s
        Next i
        FileClose(1)
        col_n_ref = 1
    End Function

    ''' <summary>
    ''' Gives a blank record: zero forces, concrete strength 21 in datf1(19), 1.0 in datf1(20..22)
    ''' (web efficiency and seismic factor), opt(2) = 1, opt(4) = 2, resi = −1 (no rank). Only
    ''' datf2(0..2) are cleared.
    ''' </summary>
    Public Sub col_n_init(ByRef datf1() As Single, ByRef datf2() As Single, _
            ByRef dati() As Integer, ByRef opt() As Integer, _
            ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String)
        'データ初期化
        Dim i As Integer
        '
        For i = 0 To 21
            If i < 19 Then
                datf1(i) = 0.0
            ElseIf i = 19 Then
                datf1(i) = 21.0     'Fc
            Else
                datf1(i) = 1.0
            End If
        Next i
        ' The seismic factor defaults to 1.0, so NS combinations stay unscaled unless it is
        ' edited.
        datf1(MAX_RESF) = 1.0       '地震時補正係数
        For i = 23 To Dn
            datf1(i) = 0.0
        Next i
        For i = 0 To 2
            datf2(i) = 0.0
        Next i
        For i = 0 To Sn
            dati(i) = 0
        Next i
        For i = 0 To 4
            opt(i) = 0
        Next i
        opt(2) = 1
        opt(4) = 2
        For i = 0 To Rn
            resf(i) = 0.0
        Next i
        ' −1 ranks make the display and export skip the rank text.
        For i = 0 To 1
            resi(i) = -1
        Next i
        title = ""
    End Sub

    ''' <summary>
    ''' Walks every stored record and pulls shape indices back into range after the shape lists
    ''' change. Type 6 indices above 114 + c_pat are reset to 114; type 7 indices above h_pat are
    ''' set to h_pat, or to type 2 with index 73 when h_pat is 0. One message is shown if anything
    ''' changed.
    ''' </summary>
    Public Sub shape_check()
        '形鋼データを削除
        Dim at_limit As Integer
        Dim at_count As Integer = 0
        Dim wadr As Integer
        Dim maxsh As Integer = 114 + c_pat
        Dim i As Integer
        Dim ftype As Short
        Dim fdata As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For i = 1 To counter
            at_limit = 0
            ' Offset 51 + 336 reaches dati(0): 336 bytes are the 22 + 8 + 54 Singles. The three
            ' further Short reads advance to dati(3), which is why fdata is written back at wadr +
            ' 6.
            wadr = (i - 1) * datsize + 1
            wadr = wadr + 51 + 336
            FileGet(1, ftype, wadr)
            FileGet(1, fdata)
            FileGet(1, fdata)
            FileGet(1, fdata)
            at_limit = 0
            If ftype = 6 And fdata > maxsh Then
                at_limit = at_limit + 1
                fdata = 114
            ElseIf ftype = 7 And fdata > h_pat Then
                at_limit = at_limit + 1
                If h_pat = 0 Then
                    ftype = 2
                    fdata = 73
                Else
                    fdata = CShort(h_pat)
                End If

            End If
            ' Only changed records are rewritten; dati(0) goes to wadr and dati(3) to wadr + 6.
            If at_limit > 0 Then
                FilePut(1, ftype, wadr)
                FilePut(1, fdata, wadr + 6)
            End If

            at_count = at_count + at_limit
        Next i
        FileClose(1)
        If at_count > 0 Then
            err_100(52, 0)
        End If
    End Sub

    ''' <summary>
    ''' Counts records that use user-defined shapes: type 6 with an index above 114, or any type 7.
    ''' It uses the same record offsets as shape_check and only reads.
    ''' </summary>
    Public Function get_user_shape() As Integer
        'ユーザー形鋼数をカウントする
        Dim i, wadr, at_count As Integer
        Dim ftype, fdata As Short

        at_count = 0
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For i = 1 To counter
            wadr = (i - 1) * datsize + 1
            wadr = wadr + 51 + 336
            FileGet(1, ftype, wadr)
            FileGet(1, fdata)
            FileGet(1, fdata)
            FileGet(1, fdata)
            If ftype = 6 And fdata > 114 Then
                at_count = at_count + 1
            ElseIf ftype = 7 Then
                at_count = at_count + 1
            End If

        Next i
        FileClose(1)
        Return (at_count)
    End Function
    ''' <summary>
    ''' Prints one page, starting at record pr_data_count, and returns the record index to resume
    ''' from, or 0 when nothing is left. g is Nothing for PDF output.
    ''' </summary>
    Public Function col_n_180(ByVal g As System.Drawing.Graphics) As Integer
        '印刷
        Dim i, count2, ret, last_data, max_data As Integer
        Dim datf1(Dn) As Single
        Dim datf2(7) As Single
        Dim dati(12) As Integer
        Dim opt(4) As Integer
        Dim resf(57) As Single
        Dim resi(1) As Integer
        Dim title As String

        last_data = pr_page_count
        max_data = pr_data_count
        cur_x = origin_x
        cur_y = origin_y

        pr_page(g, last_data)
        If last_data = 1 Then
            pr_caption_print(g)
        End If
        Dim group, count As Integer
        group = 0
        count = 0
        ' When only selected records are printed (pr_some_data = 1), count2 becomes the highest
        ' index with onoff set, so the loop stops at the last selected record.
        If pr_some_data = 0 Then
            count2 = counter
        Else
            count2 = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    count2 = i
                End If
            Next
        End If
        ' Records are placed pr_yn per group and at most two groups per page. group switches to 1
        ' after the first group fills, and a second full group (or any group when pr_xn = 1) ends
        ' the page with the next index.
        For i = max_data To count2
            ret = 1
            If pr_some_data = 1 Then
                ret = onoff(i)
            End If
            If ret <> 0 Then
                If col_n_ref(datf1, datf2, dati, opt, resf, resi, title, i) > 0 Then
                    col_n_181(g, datf1, datf2, dati, opt, resf, resi, title)
                    count = count + 1
                    ' No further page is requested after the last record to print.
                    If i < count2 And count = pr_yn Then
                        count = 0
                        If pr_xn = 1 Or group = 1 Then
                            Return (i + 1)
                        End If
                        group = 1
                    End If
                    pr_set_info(group, count)
                Else
                    Return (0)
                End If
            End If
        Next i
        Return (0)
    End Function


    ''' <summary>
    ''' Draws one record's box: member name, axis labels, area and moduli, long-term and short-term
    ''' forces with allowables and ratios, shears, then a right-hand note column with lengths,
    ''' slenderness, ranks, steel name and options, followed by the grid lines.
    ''' </summary>
    Private Sub col_n_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2() As Single, _
            ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, _
            ByVal resi() As Integer, ByVal title As String)
        'データ印刷
        Dim i, j, indx As Integer
        Dim k As Single
        Dim ts As String
        Dim snb As Integer
        Dim wf(4) As Single, wf2(7) As Single
        Dim wt(5) As String
        Dim prn_font As System.Drawing.Font

        prn_font = New System.Drawing.Font(pr_font_name, CSng(pr_font_size1))
        pr_scale_x = 1
        pr_scale_y = 1
        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        k = 47
        indx = 0
        ' Uses the same dati(0)-to-section mapping as DATA_TO_SNUM. indx selects label variants: 1
        ' square tube, 2 circular tube, 3 angle.
        Select Case dati(0)
            Case 0, 1, 2, 3 'H型綱,溝型鋼,I型綱,BH
                snb = dati(0)
            Case 4  '冷間成形角形鋼管
                snb = 13
                indx = 1
            Case 5  '冷間成形円形鋼管
                snb = 14
                indx = 2
            Case 6  '山形鋼
                snb = 9
                indx = 3 '山形鋼国土交通省対応
            Case 7  '構造形鋼
                snb = 15
        End Select
        ' For catalogue types the dimensions go into datf2(4..7). Because the array reference is
        ' passed, these writes land in the caller's datf2 as well.
        If dati(0) < 3 Or dati(0) = 6 Then
            stl_shp(dati(3), wf, wf2)
            For i = 0 To 3
                datf2(4 + i) = wf(i)
            Next
        End If
        prn_stl(snb, datf2, -1, ts)
        pr_print2(g, prn_font, 1, 5, "部材", 15, ts)
        '
        wt(1) = "X方向"
        wt(2) = "Y方向"
        ' Tubes get no strong or weak label, only padding so the columns line up.
        If indx <> 1 And indx <> 2 Then
            For i = 0 To 1
                If i = dati(1) Then
                    wt(i + 1) = wt(i + 1) & "(強軸)"
                Else
                    wt(i + 1) = wt(i + 1) & "(弱軸)"
                End If
            Next
        Else
            wt(1) = "  " & wt(1)
            wt(2) = "  " & wt(2)
        End If
        pr_print2(g, prn_font, 2, 18, wt(1), 34, wt(2))
        '
        num_out_51(resf(45), ts)
        ' The area prints under both the X and Y columns, and each modulus follows it in its own
        ' column.
        wt(0) = ts
        wt(2) = ts
        For i = 0 To 1
            num_out_51(resf(46 + i), ts)
            wt(1 + 2 * i) = ts
        Next
        pr_print4(g, prn_font, 3, 2, "Ae", 9, "Ze", 14, wt(0), 22, wt(1))
        pr_print2(g, prn_font, 3, 30, wt(2), 38, wt(3))
        For i = 0 To 1
            num_out_60(t_to_kn(resf(i)), ts)
            wt(i) = " " & ts
        Next
        pr_print3(g, prn_font, 4, 2, "NL", 14, wt(0), 30, wt(1))
        For i = 0 To 3
            num_out_60(datf1(7 + i), ts)
            wt(i) = " " & ts
        Next
        pr_print2(g, prn_font, 5, 2, "ML上", 9, "ML下")
        pr_print4(g, prn_font, 5, 14, wt(0), 22, wt(2), 30, wt(1), 38, wt(3))

        ' Values that format to three characters get one extra leading space so the columns line
        ' up.
        ts = num_out_f(resf(35))
        If Len(ts) = 3 Then
            ts = "   " & ts
        Else
            ts = "  " & ts
        End If
        wt(0) = ts
        wt(1) = ts
        For i = 0 To 1
            ts = num_out_f(resf(37 + i))
            If Len(ts) = 3 Then
                ts = "   " & ts
            Else
                ts = "  " & ts
            End If
            wt(2 + i) = ts
        Next
        pr_print2(g, prn_font, 6, 2, "fc", 9, "fb")
        pr_print4(g, prn_font, 6, 15, wt(0), 23, wt(2), 31, wt(1), 39, wt(3))
        '          検定比計算
        For i = 0 To 1
            wt(i) = ""
            num_out_22(resf(18 + i), ts)
            If ts <> "" Then
                wt(i) = "(" & ts & ")"
            End If
        Next
        pr_print3(g, prn_font, 7, 8, "(検定)", 23, wt(0), 39, wt(1))
        For i = 0 To 1
            num_out_60(datf1(5 + i), ts)
            wt(i) = " " & ts
        Next
        pr_print3(g, prn_font, 8, 2, "NE", 14, wt(0), 30, wt(1))
        For i = 0 To 3
            num_out_60(datf1(11 + i), ts)
            wt(i) = " " & ts
        Next
        pr_print2(g, prn_font, 9, 2, "ME上", 9, "ME下")
        pr_print4(g, prn_font, 9, 14, wt(0), 22, wt(2), 30, wt(1), 38, wt(3))
        For i = 0 To 1
            num_out_60(t_to_kn(resf(8 + i)), ts)
            wt(i) = " " & ts
            wt(2 + i) = "   " & num_out_f(resf(39 + i))
        Next
        pr_print2(g, prn_font, 10, 2, "MS", 9, "fb")
        pr_print4(g, prn_font, 10, 14, wt(0), 23, wt(2), 30, wt(1), 39, wt(3))
        ' Rows for NS+ and NS− show the short-term axial force per axis and its combined ratio
        ' resf(24 + 4j + i).
        For j = 0 To 1
            For i = 0 To 1
                num_out_60(t_to_kn(resf(2 + 2 * j + i)), ts)
                wt(i) = " " & ts
                num_out_22(resf(24 + 4 * j + i), ts)
                wt(2 + i) = ""
                If ts <> "" Then
                    wt(2 + i) = "(" & ts & ")"
                End If
            Next
            If j = 0 Then
                ts = "NS+"
            Else
                ts = "NS-"
            End If
            pr_print2(g, prn_font, 11 + j, 2, ts, 8, "(検定)")
            pr_print4(g, prn_font, 11 + j, 14, wt(0), 23, wt(2), 30, wt(1), 39, wt(3))
        Next
        ' Shear rows: QL with resf(30..31) and QS with resf(32..33).
        For j = 0 To 1
            For i = 0 To 1
                num_out_60(t_to_kn(resf(10 + 2 * j + i)), ts)
                wt(i) = " " & ts
                num_out_22(resf(30 + 2 * j + i), ts)
                wt(2 + i) = ""
                If ts <> "" Then
                    wt(2 + i) = "(" & ts & ")"
                End If
            Next
            If j = 0 Then
                ts = "QL"
            Else
                ts = "QS"
            End If
            pr_print2(g, prn_font, 13 + j, 2, ts, 8, "(検定)")
            pr_print4(g, prn_font, 13 + j, 14, wt(0), 23, wt(2), 30, wt(1), 39, wt(3))
        Next
        '
        k = k + 1
        ' lx counts note rows in the column starting at k = 48.
        Dim lx As Single
        lx = 1
        wt(0) = "lkx = "
        wt(1) = ", lky = "
        For i = 0 To 1
            wt(i) = wt(i) & Format(datf1(i), "##0.00") & "m"
        Next
        lx = lx + 1
        pr_print1(g, prn_font, lx, k, wt(0) & wt(1))
        wt(0) = "λx = "
        wt(1) = ", λy = "
        For i = 0 To 1
            wt(i) = wt(i) & Format(resf(41 + i), "###0.0")
        Next
        lx = lx + 1
        pr_print1(g, prn_font, lx, k, wt(0) & wt(1))
        ' Lateral length is printed only for non-tube members with lb > 0; otherwise the
        ' filled-concrete strength is shown when dati(2) = 1.
        If indx <> 1 And indx <> 2 And datf1(2) > EPS Then
            wt(0) = "lb = "
            wt(0) = wt(0) & Format(datf1(2), "##0.00") & "m"
            lx = lx + 1
            pr_print1(g, prn_font, lx, k, wt(0))
        ElseIf dati(2) = 1 And datf1(19) > EPS Then
            wt(0) = "充填コンクリート Fc" & Format(Int(datf1(19) + EPS), "####")
            lx = lx + 1
            pr_print1(g, prn_font, lx, k, wt(0))
        End If
        ' Angle members (indx = 3) print no width-thickness line; H types add a second line for
        ' the web.
        If indx <> 3 Then
            For i = 0 To 1
                If resi(i) = 0 Then
                    wt(i + 1) = "(FA)"
                ElseIf resi(i) = 1 Then
                    wt(i + 1) = "(FB)"
                ElseIf resi(i) = 2 Then
                    wt(i + 1) = "(FC)"
                ElseIf resi(i) = 3 Then
                    wt(i + 1) = "(FD)"
                Else
                    wt(i + 1) = ""
                End If
            Next
            wt(0) = "幅厚比 "
            If indx = 0 Then
                wt(0) = wt(0) & "フランジ"
            End If
            num_out_41(resf(43), ts)
            wt(0) = wt(0) & ts & wt(1)
            lx = lx + 1
            pr_print1(g, prn_font, lx, k, wt(0))
            If indx = 0 Then
                wt(0) = "       ウェブ  "
                num_out_41(resf(44), ts)
                wt(0) = wt(0) & ts & wt(2)
                lx = lx + 1
                pr_print1(g, prn_font, lx, k, wt(0))
            End If
        End If
        ' For dati(0) = 4 and 5, opt(0) values 0 and 2 print tube-specific steel names instead of
        ' the stl_c entry; col_n_201 maps those names back to 0 and 2.
        If dati(0) = 4 And (opt(0) = 0 Or opt(0) = 2) Then
            If opt(0) = 0 Then
                wt(0) = "STKR400"
            Else
                wt(0) = "STKR490"
            End If
        Else
            If dati(0) = 5 And (opt(0) = 0 Or opt(0) = 2) Then
                If opt(0) = 0 Then
                    wt(0) = "STK400"
                Else
                    wt(0) = "STK490"
                End If
            Else
                wt(0) = stl_c(opt(0))
            End If
        End If

        If dati(10) = 0 Then
            lx = lx + 1
            pr_print1(g, prn_font, lx, k, "使用鋼材: " & wt(0))
        Else
            lx = lx + 1
            pr_print1(g, prn_font, lx, k, "使用鋼材: " & wt(0) & " 短期扱い")
        End If

        lx = lx + 1
        If indx = 0 Then
            wt(0) = "ウェブの曲げ耐力: "
            If dati(7) = 0 Then
                wt(1) = "考慮"
            Else
                wt(1) = "無視"
            End If
            lx = lx + 1
            pr_print1(g, prn_font, lx, k, wt(0) & wt(1))
            num_out_22(datf1(21), ts)
            wt(0) = "ウェブの有効率: " & ts
            lx = lx + 1
            pr_print1(g, prn_font, lx, k, wt(0))
        End If
        wt(0) = "長期の二軸曲げ: "
        If dati(8) = 0 Then
            wt(1) = "考慮"
        Else
            wt(1) = "無視"
        End If
        lx = lx + 1
        pr_print1(g, prn_font, lx, k, wt(0) & wt(1))
        If dati(0) = 4 And dati(9) = 1 Then
            wt(0) = "冷間成形角形鋼管の"
            lx = lx + 1
            pr_print1(g, prn_font, lx, k, wt(0))
            num_out_22(datf1(22), ts)
            wt(0) = "地震時応力割増し率: " & ts
            lx = lx + 1
            pr_print1(g, prn_font, lx, k, wt(0))
        End If
        ' Drawn after the text so the lines sit on the finished layout; k − 1 is the right edge of
        ' the box.
        k = k - 1
        pr_line(g, 0, 3 * line_h, k * chrx, 3 * line_h, 0, 1)
        pr_line(g, 0, 4 * line_h, k * chrx, 4 * line_h, 0, 1)
        pr_line(g, 0, 8 * line_h, k * chrx, 8 * line_h, 0, 1)
        pr_line(g, 0, 13 * line_h, k * chrx, 13 * line_h, 0, 1)
        pr_line(g, 15 * chrx, 2 * line_h, k * chrx, 2 * line_h, 0, 1)
        pr_line(g, k * chrx, line_h, k * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 15 * chrx, line_h, 15 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 31 * chrx, 2 * line_h, 31 * chrx, (pr_yw - 1) * line_h, 0, 1)
        prn_font.Dispose()
    End Sub

    ''' <summary>
    ''' Writes every stored record to the XML file inside Record tags under the root element. It
    ''' then optionally turns the XML into HTML with either a sample stylesheet from xsl_path or the
    ''' user's file.
    ''' </summary>
    Public Sub col_n_190()
        '出力部　XMLファイル
        Dim XmlName As String
        Dim XmlRoot As String
        Dim i As Integer
        Dim datf1(25) As Single
        Dim datf2(7) As Single
        Dim dati(12) As Integer
        Dim opt(4) As Integer
        Dim resf(57) As Single
        Dim resi(1) As Integer
        Dim title As String
        Dim XslFil As String
        Dim HtmFil As String

        XmlName = XmlMod.XmlFileName    'In VB6, XmlName = XmlMod.XmlFileName$
        XmlRoot = XmlMod.XmlRootName    'In VB6, XmlRoot = XmlMod.XmlRootName$

        FileOpen(2, XmlName, OpenMode.Output)
        Dim resindex As Integer
        Dim XslPath As String
        ' Finally closes file 2 even when a record write throws, so the output file is not left
        ' open.
        Try
        '
        XmlMod.PutDeclare()
        XmlMod.PutTagOpen(XmlRoot, "", -1)
        For i = 1 To counter
            resindex = col_n_ref(datf1, datf2, dati, opt, resf, resi, title, i)
            If resindex > 0 Then
                XmlMod.PutTagOpen("Record", "", 0)
                col_n_191(datf1, datf2, dati, opt, resf, resi, title)
                XmlMod.PutTagClose("Record", 0)
            End If
        Next
        XmlMod.PutTagClose(XmlRoot, -1)
        Finally
            FileClose(2)
        End Try
        ' A sample stylesheet name is built from job_id as two digits; if that file is absent, a
        ' message is shown and no HTML is produced.
        If XmlMod.bMakeHtm Then
            HtmFil = XmlMod.HtmFileName
            If XmlMod.bSampleXsl Then
                XslFil = "Sample_S" & Format(job_id, "00") & ".Xsl"
                XslPath = xsl_path & "\" & XslFil
                If Not System.IO.File.Exists(XslPath) Then
                    err_200("スタイルシート " & XslFil & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                XslPath = XmlMod.XslFileName
            End If
            XmlMod.ExportHtm(XmlName, XslPath, HtmFil)
        End If
    End Sub

    ''' <summary>
    ''' Emits one Record's elements: title, member type, then two Place blocks (X, Y) with
    ''' properties, forces and ratios, then lengths, slenderness, concrete, width-thickness, steel
    ''' and option elements. col_n_201 reads these same element names back.
    ''' </summary>
    Public Sub col_n_191(ByVal datf1() As Single, ByVal datf2() As Single, _
        ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, _
        ByVal resi() As Integer, ByVal title As String)
        'XMLデータファイル出力
        Dim i, Status, [type], snb As Integer
        Dim typestr, ts As String
        Dim wf(4) As Single, wf2(7) As Single
        Dim rank(3) As String

        XmlMod.PutElement("Name", "", title, 1, 0)
        rank(0) = "FA"
        rank(1) = "FB"
        rank(2) = "FC"
        rank(3) = "FD"
        '部材種類
        [type] = 0
        ' type 0 is the default for open sections; 1, 2 and 3 mark square tube, circular tube and
        ' angle, and they decide which optional elements follow.
        snb = DATA_TO_SNUM(dati(0))
        Select Case dati(0)
            Case 4  '冷間成形角型鋼管
                [type] = 1
            Case 5  '冷間成形円形鋼管
                [type] = 2
            Case 6  '山形鋼
                [type] = 3
        End Select
        ' Catalogue types get datf2(4..7) filled so prn_stl can name the member; as in col_n_181,
        ' this changes the caller's array.
        If dati(0) < 3 Or dati(0) = 6 Then
            stl_shp(dati(3), wf, wf2)
            For i = 0 To 3
                datf2(4 + i) = wf(i)
            Next
        End If
        typestr = XmlMod.MakeStrProp("ID", [type])
        XmlMod.PutElement("部材種別", typestr, "", 1, 0)
        For i = 0 To 1
            If i = 0 Then
                typestr = XmlMod.MakeStrProp("Name", "X")
            Else
                typestr = XmlMod.MakeStrProp("Name", "Y")
            End If
            XmlMod.PutTagOpen("Place", typestr, 1)
            '軸名の強軸弱軸をプロパティに加える
            If [type] <> 1 And [type] <> 2 Then
                ' Status 1 marks the strong axis and 2 the weak one; tubes get 0. On import, a
                ' Status of 1 on the X Place sets dati(1) = 0.
                If i = dati(1) Then
                    Status = 1
                Else
                    Status = 2
                End If
            Else
                Status = 0
            End If
            '------部材-------
            prn_stl(snb, datf2, -1, ts)
            typestr = XmlMod.MakeStrProp("ID", dati(0))
            typestr = typestr & XmlMod.MakeStrProp("Status", Status)
            XmlMod.PutElement("部材", typestr, ts, 2, 0)
            ' Forces go out in the units kept in datf1 or, for resf values, back through t_to_kn,
            ' so the importer can store them straight into datf1.
            XmlMod.PutElement("Ae", "", float_to_int_to_str(resf(45)), 2, 0)
            XmlMod.PutElement("Ze", "", float_to_int_to_str(resf(46 + i)), 2, 0)
            XmlMod.PutElement("fc", "", num_out_f(resf(35)), 2, 0)
            XmlMod.PutElement("fb", "", num_out_f(resf(37 + i)), 2, 0)
            '------力と応力とその検定比など-------
            XmlMod.PutElement("NL", "", float_to_int_to_str(t_to_kn(resf(i))), 2, 0)
            XmlMod.PutElement("ML上", "", float_to_int_to_str(datf1(7 + i)), 2, 0)
            XmlMod.PutElement("ML下", "", float_to_int_to_str(datf1(9 + i)), 2, 0)
            XmlMod.PutElement("NE", "", float_to_int_to_str(datf1(5 + i)), 2, 0)
            XmlMod.PutElement("ME上", "", float_to_int_to_str(datf1(11 + i)), 2, 0)
            XmlMod.PutElement("ME下", "", float_to_int_to_str(datf1(13 + i)), 2, 0)
            XmlMod.PutElement("NS1", "", float_to_int_to_str(t_to_kn(resf(2 + i))), 2, 0)
            XmlMod.PutElement("NS2", "", float_to_int_to_str(t_to_kn(resf(4 + i))), 2, 0)
            XmlMod.PutElement("MS", "", float_to_int_to_str(t_to_kn(resf(8 + i))), 2, 0)
            num_out_22(resf(18 + i), ts)
            XmlMod.PutElement("検定比ML", "", ts, 2, 0)
            num_out_22(resf(24 + i), ts)
            XmlMod.PutElement("検定比MS1", "", ts, 2, 0)
            num_out_22(resf(28 + i), ts)
            XmlMod.PutElement("検定比MS2", "", ts, 2, 0)
            XmlMod.PutElement("QL", "", float_to_int_to_str(t_to_kn(resf(10 + i))), 2, 0)
            XmlMod.PutElement("QS", "", float_to_int_to_str(t_to_kn(resf(12 + i))), 2, 0)
            XmlMod.PutElement("QE", "", float_to_int_to_str(datf1(17 + i)), 2, 0)
            num_out_22(resf(30 + i), ts)
            XmlMod.PutElement("検定比QL", "", ts, 2, 0)
            num_out_22(resf(32 + i), ts)
            XmlMod.PutElement("検定比QS", "", ts, 2, 0)
            XmlMod.PutTagClose("Place", 1)
        Next i

        '------部材　幅厚比他-------
        num_out_32(datf1(0), ts)
        XmlMod.PutElement("lkx", "", ts, 1, 0)
        num_out_32(datf1(1), ts)
        XmlMod.PutElement("lky", "", ts, 1, 0)

        num_out_41(resf(41), ts)
        XmlMod.PutElement("λx", "", ts, 1, 0)
        num_out_41(resf(42), ts)
        XmlMod.PutElement("λy", "", ts, 1, 0)
        ' Open sections and angles always export a lateral length and Status 0 concrete; tubes
        ' export lb as 0 and the concrete flag with "Fc" plus the whole strength.
        If [type] = 0 Or [type] = 3 Then
            num_out_32(datf1(2), ts)
            XmlMod.PutElement("lb", "", ts, 1, 0)
            typestr = XmlMod.MakeStrProp("Status", "0")
            XmlMod.PutElement("充填コンクリート", typestr, "", 1, 0)
        Else
            XmlMod.PutElement("lb", "", "0", 1, 0)
            typestr = XmlMod.MakeStrProp("Status", dati(2))
            If dati(2) = 1 Then
                ts = "Fc" & VB.Format(VB.Int(datf1(19) + EPS), "####")
            Else
                ts = ""
            End If
            XmlMod.PutElement("充填コンクリート", typestr, ts, 1, 0)
        End If
        ' Only types 0 to 2 get width-thickness data, with a Rank attribute only when a rank
        ' exists; angles get an empty element with Status 0.
        If [type] < 3 Then
            typestr = XmlMod.MakeStrProp("Status", "1")
            XmlMod.PutTagOpen("幅厚比", typestr, 1)
            num_out_41(resf(43), ts)
            If resi(0) >= 0 Then
                typestr = XmlMod.MakeStrProp("Rank", rank(resi(0)))
            Else
                typestr = ""
            End If
            XmlMod.PutElement("フランジ", typestr, ts, 3, 0)
            If [type] = 0 Then
                num_out_41(resf(44), ts)
                If resi(1) >= 0 Then
                    typestr = XmlMod.MakeStrProp("Rank", rank(resi(1)))
                Else
                    typestr = ""
                End If
                XmlMod.PutElement("ウェブ", typestr, ts, 3, 0)
            End If
            XmlMod.PutTagClose("幅厚比", 1)
        Else
            typestr = XmlMod.MakeStrProp("Status", "0")
            XmlMod.PutElement("幅厚比", typestr, "", 2, 0)
        End If
        ' Same tube-name rule as the printout, so the imported name text gives the same opt(0).
        If dati(0) = 4 And (opt(0) = 0 Or opt(0) = 2) Then
            If opt(0) = 0 Then
                ts = "STKR400"
            Else
                ts = "STKR490"
            End If
        Else
            If dati(0) = 5 And (opt(0) = 0 Or opt(0) = 2) Then
                If opt(0) = 0 Then
                    ts = "STK400"
                Else
                    ts = "STK490"
                End If
            Else
                ts = stl_c(opt(0))
            End If
        End If
        XmlMod.PutElement("鉄骨材料", XmlMod.MakeStrProp("ID", opt(0)), ts, 1, 0)

        typestr = XmlMod.MakeStrProp("ID", dati(10))
        XmlMod.PutElement("短期扱い", typestr, "", 1, 0)

        ' When web bending is ignored, the web efficiency is exported as "0", which col_n_201
        ' reads back as dati(7) = 1.
        If [type] = 0 Then
            If dati(7) = 0 Then
                num_out_22(datf1(21), ts)
            Else
                ts = "0"
            End If
            XmlMod.PutElement("ウェブの有効率", "", ts, 1, 0)
        End If
        ' The ID is 1 for "considered" (dati(8) = 0), so the flag is the inverse of dati(8).
        If dati(8) = 0 Then
            typestr = "1"
            ts = "考慮"
        Else
            typestr = "0"
            ts = "無視"
        End If
        XmlMod.PutElement("二軸曲げ", XmlMod.MakeStrProp("ID", typestr), ts, 1, 0)
        If dati(0) = 4 And dati(9) = 1 Then
            num_out_22(datf1(22), ts)
            XmlMod.PutElement("冷間成形角形鋼管の地震時応力割増率", "", ts, 1, 0)
        End If
        ' Angle lattices also export dati(5) and dati(6).
        If [type] = 3 Then
            XmlMod.PutElement("l1", "", dati(5), 1, 0)
            XmlMod.PutElement("t", "", dati(6), 1, 0)
        End If


    End Sub

    ''' <summary>
    ''' Replaces the work file with the records read from the XML file and returns how many were
    ''' stored. The old FilWrk is first moved to FilTmp and put back when nothing was imported or
    ''' reading failed.
    ''' </summary>
    Public Function col_n_200() As Integer
        'XMLデータファイル入力
        Dim resindex As Integer
        Dim datf1(25) As Single
        Dim datf2(7) As Single
        Dim dati(12) As Integer
        Dim opt(4) As Integer
        Dim resf(57) As Single
        Dim resi(1) As Integer
        Dim title As String
        Dim Reader As Xml.XmlTextReader

        resindex = 0
        Reader = New Xml.XmlTextReader(XmlMod.XmlFileName)
        ' With XmlResolver set to Nothing, external references in the file are not fetched.
        Reader.XmlResolver = Nothing
        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If
        Try
            Do While Reader.Read()
                If Reader.NodeType = Xml.XmlNodeType.Element Then
                    If Reader.Name = "Record" Then
                        ' Each Record starts from a fresh col_n_init state, so elements missing
                        ' from the XML keep their defaults.
                        col_n_init(datf1, datf2, dati, opt, resf, resi, title)
                        If col_n_201(datf1, datf2, dati, opt, resf, resi, title, Reader) > 0 Then
                            resindex += 1
                            ' Stored with flag = 1, so the results stay at their cleared values
                            ' until the record is recalculated.
                            col_n_170(datf1, datf2, dati, opt, resf, resi, title, resindex, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            ' Any read error, including one rethrown by col_n_201, counts as "nothing imported",
            ' which triggers the restore below.
            resindex = 0
        End Try
        Reader.Close()
        ' Records already written before an error are overwritten by the backup copy.
        If resindex = 0 Then
            err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If
        If System.IO.File.Exists(FilTmp) Then
            System.IO.File.Delete(FilTmp)
        End If
        col_n_200 = resindex
    End Function

    ''' <summary>
    ''' Reads elements up to the closing Record and returns 1; end of input without it returns
    ''' 0; an error is reported and passed on to col_n_200. Text goes to the element most
    ''' recently opened. Force values count only inside a Place, whose Name gives the axis.
    ''' </summary>
    Private Function col_n_201(ByRef datf1() As Single, ByRef datf2() As Single, _
        ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, _
        ByRef resi() As Integer, ByRef title As String, ByRef reader As Xml.XmlTextReader) As Integer
        'XMLデータファイル入力サブ
        'テストではresi()にはなにもセットできなかった。
        Dim Axis, Status, memnum, typenum As Integer
        Dim NodeName, tag, val, [type] As String

        Try
            Dim i As Integer
            ' Axis is −1 outside a Place, so force elements there are ignored.
            Axis = -1
            Do While reader.Read()
                If reader.NodeType = Xml.XmlNodeType.Element Then
                    ' NodeName stays set after the element opens, so the next Text node is filed
                    ' under it.
                    NodeName = reader.Name
                    Select Case NodeName
                        Case "充填コンクリート"
                            dati(2) = XmlMod.GetIntAttr(reader, "Status")
                        Case "鉄骨材料"
                            opt(0) = XmlMod.GetIntAttr(reader, "ID")
                        Case "短期扱い"
                            dati(10) = XmlMod.GetIntAttr(reader, "ID")
                        Case "二軸曲げ"
                            ' The inverse of the export: ID 0 (ignored) gives dati(8) = 1.
                            Status = XmlMod.GetIntAttr(reader, "ID")
                            If Status = 0 Then
                                dati(8) = 1
                            Else
                                dati(8) = 0
                            End If
                        Case "Place"
                            tag = XmlMod.GetStrAttr(reader, "Name")
                            ' Only the X Place sets dati(1), from its 部材 Status: 1 means X is the
                            ' strong axis, giving dati(1) = 0.
                            If tag = "X" Then
                                Axis = 0
                            ElseIf tag = "Y" Then
                                Axis = 1
                            Else
                                Axis = -1
                            End If
                        Case "部材"
                            Status = XmlMod.GetIntAttr(reader, "Status")
                            If Axis = 0 Then
                                If Status = 1 Then
                                    dati(1) = 0
                                Else
                                    dati(1) = 1
                                End If
                            End If
                    End Select
                ElseIf reader.NodeType = Xml.XmlNodeType.Text Then
                    val = reader.Value
                    Select Case NodeName
                        Case "Name"
                            title = val
                        Case "lkx"
                            datf1(0) = str_to_float(val)
                        Case "lky"
                            datf1(1) = str_to_float(val)
                        Case "lb"
                            datf1(2) = str_to_float(val)
                        Case "充填コンクリート"
                            ' An empty concrete text leaves datf1(19) at its default.
                            If val <> "" Then
                                get_concrete_data(val, Status, datf1(19))
                            End If
                        Case "鉄骨材料"
                            ' Name text overrides the ID attribute for the four tube steels: the
                            ' 400 names give 0 and the 490 names give 2.
                            If val = "STKR400" Then
                                opt(0) = 0
                            ElseIf val = "STKR490" Then
                                opt(0) = 2
                            ElseIf val = "STK400" Then
                                opt(0) = 0
                            ElseIf val = "STK490" Then
                                opt(0) = 2
                            End If
                        Case "ウェブの有効率"
                            ' A web efficiency of 0 (as exported for an ignored web) sets dati(7)
                            ' = 1 and leaves datf1(21) at its default of 1.0.
                            If str_to_float(val) < EPS Then
                                dati(7) = 1
                            Else
                                datf1(21) = str_to_float(val)
                            End If
                        Case "冷間成形角形鋼管の地震時応力割増率"
                            datf1(22) = str_to_float(val)
                            dati(9) = 1
                        Case "l1"
                            dati(5) = str_to_int(val, 0)
                        Case "t"
                            dati(6) = str_to_int(val, 0)
                        Case "部材"
                            If Axis <> -1 Then
                                ' The member text is parsed into a section number and catalogue
                                ' index. The section number is mapped back to dati(0) through
                                ' DATA_TO_SNUM (for example 13 gives 4); an unmatched number
                                ' leaves dati(0) unchanged.
                                get_stl_memb(val, memnum, typenum, datf2, 0)
                                For i = 0 To 7
                                    If memnum = DATA_TO_SNUM(i) Then
                                        dati(0) = i
                                        Exit For
                                    End If
                                Next
                                dati(3) = typenum
                            End If
                        Case "NL"
                            ' Each force lands at its base index plus Axis, the same layout
                            ' col_n_150 reads.
                            If Axis <> -1 Then datf1(3 + Axis) = str_to_float(val)
                        Case "NE"
                            If Axis <> -1 Then datf1(5 + Axis) = str_to_float(val)
                        Case "ML上"
                            If Axis <> -1 Then datf1(7 + Axis) = str_to_float(val)
                        Case "ML下"
                            If Axis <> -1 Then datf1(9 + Axis) = str_to_float(val)
                        Case "ME上"
                            If Axis <> -1 Then datf1(11 + Axis) = str_to_float(val)
                        Case "ME下"
                            If Axis <> -1 Then datf1(13 + Axis) = str_to_float(val)
                        Case "QL"
                            If Axis <> -1 Then datf1(15 + Axis) = str_to_float(val)
                        Case "QE"
                            If Axis <> -1 Then datf1(17 + Axis) = str_to_float(val)
                    End Select
                ElseIf reader.NodeType = Xml.XmlNodeType.EndElement Then
                    [type] = reader.Name
                    ' Closing a Place drops the axis; closing Record ends this record with 1.
                    If [type] = "Place" Then
                        Axis = -1
                    ElseIf [type] = "Record" Then
                        Return (1)
                    End If
                End If
            Loop
        Catch
            ' The message is shown here, and the rethrow lets col_n_200 discard the import.
            err_100(81, 0)
            Throw
        End Try

        Return (0)
    End Function

    ''' <summary>
    ''' Imports a text file in which each record is three lines: the title, eight long-term values
    ''' and eight seismic values. Each record is stored through col_n_170 without recalculation, and
    ''' the count is returned; the old work file is restored when nothing was read.
    ''' </summary>
    Public Function col_n_300( _
            ByVal datf1() As Single, ByVal datf2() As Single, _
            ByVal dati() As Integer, ByVal opt() As Integer, _
            ByVal resf() As Single, ByVal resi() As Integer, _
            ByVal title As String _
        ) As Integer
        'テキストファイル入力
        Dim buf1, buf2 As String
        Dim wf1(7), wf2(7) As Single
        Dim tmfl As String
        Dim rcount, i As Integer
        Dim adr1(7), adr2(7) As Integer
        Const fno As Integer = 2

        rcount = 0
        ' The backup sits beside the work file with a .Tmp suffix and is always deleted at the
        ' end.
        tmfl = FilWrk & ".Tmp"
        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, tmfl)
            System.IO.File.Delete(FilWrk)
        End If
        ' adr1 sends line-2 values to NL, ML上, ML下, QL for X then Y (3, 7, 9, 15, 4, 8, 10, 16).
        ' adr2 sends line-3 values to NE, ME上, ME下, QE in the same order.
        adr1(0) = 3
        adr1(1) = 7
        adr1(2) = 9
        adr1(3) = 15
        adr1(4) = 4
        adr1(5) = 8
        adr1(6) = 10
        adr1(7) = 16
        adr2(0) = 5
        adr2(1) = 11
        adr2(2) = 13
        adr2(3) = 17
        adr2(4) = 6
        adr2(5) = 12
        adr2(6) = 14
        adr2(7) = 18
        ' Initialised once, so every record shares the same defaults outside the mapped force
        ' fields, which each line overwrites.
        col_n_init(datf1, datf2, dati, opt, resf, resi, title)
        Try
            FileOpen(fno, TxtFileName, OpenMode.Input)
            ' A file that ends partway through a record makes LineInput fail, which lands in the
            ' Catch and discards the import.
            Do While Not EOF(fno)
                title = LineInput(fno)
                buf1 = LineInput(fno)
                buf2 = LineInput(fno)
                line_to_val(buf1, 7, wf1)
                line_to_val(buf2, 7, wf2)
                For i = 0 To 7
                    If adr1(i) <> -1 Then
                        datf1(adr1(i)) = wf1(i)
                    End If
                    If adr2(i) <> -1 Then
                        datf1(adr2(i)) = wf2(i)
                    End If
                Next
                rcount = rcount + 1
                col_n_170(datf1, datf2, dati, opt, resf, resi, title, rcount, 1)
            Loop
            If rcount = 0 Then
                err_100(80, 0)
            End If
            '
        Catch
            err_200("ファイル読込み中にエラーが発生しました", 0)
            rcount = 0
        Finally
            FileClose(fno)
        End Try

        ' Zero records, whether from an empty file or an error, restore the previous work file.
        If rcount = 0 And System.IO.File.Exists(tmfl) Then
            FileCopy(tmfl, FilWrk)
        End If
        If System.IO.File.Exists(tmfl) Then
            System.IO.File.Delete(tmfl)
        End If
        col_n_300 = rcount
    End Function
    '
    Public Sub load_col_n1(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, ByVal resf() As Single)
        'データ初期値設定
        Dim i As Integer
        ' The current record is copied into the module snapshots that the input dialog reads.
        For i = 0 To 25
            svf1(i) = datf1(i)
        Next
        For i = 0 To 7
            svf2(i) = datf2(i)
        Next
        For i = 0 To Rn
            svf3(i) = resf(i)
        Next
        For i = 0 To 12
            svi1(i) = dati(i)
        Next
        Dim frmInpt As frmCol_n1
        Dim FormId As System.Windows.Forms.Form
        ' The active form's position is stored in cur_left and cur_top so the dialog can be placed
        ' relative to it.
        FormId = Form.ActiveForm
        frmInpt = New frmCol_n1
        cur_left = FormId.Left
        cur_top = FormId.Top
        frmInpt.ShowDialog()
        frmInpt.Dispose()
    End Sub
    '
    '  pdf出力
    Public Sub col_n_pdf()
        ' Pages are rendered with col_n_180 and g = Nothing. The PDF setup must give non-zero
        ' pr_xn and pr_yn, or nothing is output and the counters are reset.
        pr_page_count = 1
        pr_data_count = 1
        pdf_init()
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If
        _pdf = 1
        ' Each non-zero return is the next record to print, so a new page is added and the loop
        ' continues until col_n_180 returns 0.
        Do
            pr_data_count = col_n_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            Else
                pr_page_count = pr_page_count + 1
                _c1pdf.NewPage()
            End If
        Loop
        _pdf = 0
        _c1pdf.Save(PdfFileName)
        ' The saved PDF opens only when the user agrees; a failure to launch a viewer gives a
        ' message.
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub
    '
    '印刷データの設定
    Public Function load_print_data() As Integer
        ' Opens the print-data selection dialog and returns 1 only when it is closed with OK.
        Dim FormId As System.Windows.Forms.Form
        Dim frmInpt As frmPrnData

        FormId = Form.ActiveForm
        frmInpt = New frmPrnData
        cur_left = FormId.Left
        cur_top = FormId.Top
        load_print_data = 0
        If frmInpt.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If
        frmInpt.Dispose()

    End Function
    '
    '
    Public Sub load_prn_style()
        ' Opens the print-style dialog; nothing is returned, so any changes are handled by the
        ' dialog itself.
        Dim FormId As System.Windows.Forms.Form
        Dim frmInpt As frmPrnStyle

        FormId = Form.ActiveForm
        frmInpt = New frmPrnStyle
        cur_left = FormId.Left
        cur_top = FormId.Top
        frmInpt.ShowDialog()
        frmInpt.Dispose()

    End Sub
    '
    '  データ名称
    Public Function load_title() As Integer
        ' Opens the record-title dialog and returns 1 on OK, 0 otherwise.
        Dim FormId As System.Windows.Forms.Form
        Dim frmInpt As frmTitle

        FormId = Form.ActiveForm
        frmInpt = New frmTitle
        cur_left = FormId.Left
        cur_top = FormId.Top
        load_title = 0
        If frmInpt.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        frmInpt.Dispose()
    End Function
    '
    '  データ削除指定
    Public Function load_delete() As Integer
        ' Opens the record-deletion dialog and returns 1 on OK, so the caller knows to refresh.
        Dim FormId As System.Windows.Forms.Form
        Dim frmInpt As frmDelete

        FormId = Form.ActiveForm
        frmInpt = New frmDelete
        cur_left = FormId.Left
        cur_top = FormId.Top
        load_delete = 0
        If frmInpt.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        frmInpt.Dispose()
    End Function
    ' データ並び替え
    Public Function load_sort() As Integer
        ' Opens the sort dialog and returns 1 on OK, 0 when it is cancelled.
        Dim FormId As Form
        Dim frmInpt As frmSort

        FormId = Form.ActiveForm
        frmInpt = New frmSort
        cur_left = FormId.Left
        cur_top = FormId.Top
        load_sort = 0
        If frmInpt.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        frmInpt.Dispose()
    End Function

    ''' <summary>
    ''' Shows the material standards table dialog, placed from the active form's position.
    ''' </summary>
    Public Sub load_jis()
        'JIS規格一覧表の表示
        Dim FormId As System.Windows.Forms.Form
        Dim frmInpt As frmMatJis

        FormId = Form.ActiveForm
        frmInpt = New frmMatJis
        cur_left = FormId.Left
        cur_top = FormId.Top
        frmInpt.ShowDialog()
        frmInpt.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the XML export settings dialog and returns 1 on OK, so the caller can go on to
    ''' col_n_190.
    ''' </summary>
    Public Function load_exp_xml() As Integer
        Dim FormId As System.Windows.Forms.Form
        Dim frmInpt As frmExpXml

        FormId = Form.ActiveForm
        frmInpt = New frmExpXml
        cur_left = FormId.Left
        cur_top = FormId.Top
        load_exp_xml = 0
        If frmInpt.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        frmInpt.Dispose()
    End Function

End Module
