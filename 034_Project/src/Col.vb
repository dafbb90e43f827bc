' Computes allowable-capacity tables for columns of reinforced concrete with an embedded steel H,
' T, box or pipe member, separately for an X and a Y direction. col_150 checks one record's
' inputs, then runs col_151, col_151b or col_151p for the steel, col_152 or col_152_t for the
' concrete axial and bending capacities and col_153 for shear, and finally forms check ratios in
' resf. Records live in a binary work file that col_170 writes and col_ref reads at fixed offsets;
' printing, PDF, XML and text import/export all pass through those two. Globals such as bar_use,
' con_use and stl_mat are set inside col_150 and read by the helpers, so ext_def must run first.
Option Strict Off
Option Explicit On
Imports C1.C1Pdf
Public Module Col
    '定数
    Public Const Dn1 As Integer = 14 ' データ数
    ''' <summary>
    ''' Dn1 is the stride between the X and Y blocks of datf1: X is 0 to 13, Y is 14 to 27, and
    ''' shared values start at 28. Dn1max, Optmax and Rn are the last indices of datf1, opt and
    ''' resf. Sn1max also serves as the plain slot number 11 in datf1.
    ''' </summary>
    Public Const Dn1max As Integer = 37
    Public Const Dn1maxOld As Integer = 27
    Public Const Sn1 As Integer = 6
    ''' <summary>
    ''' Sn1max also bounds dati1 in col_170 and col_ref, which move indices 0 to 11 as Shorts.
    ''' </summary>
    Public Const Sn1max As Integer = 11
    Public Const Sn2 As Integer = 5
    Public Const Optmax As Integer = 15
    Public Const Rn As Integer = 35
    Public Const MAX_RESF As Integer = 27
    Public Const MAX_DATF As Integer = 17
    Public Const MAX_DATI As Integer = 5
    '-----------------------------------------------------
    ' 標準有効せい等
    '-----------------------------------------------------
    Private Const DATA_BYTE_OLD As Integer = 619
    ''' <summary>
    ''' ext_def copies these two sizes into SRC6Mod.datsize and datsize_old; col_170 and col_ref
    ''' hand (n − 1)·datsize + 1 to title_fil to reach record n.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 649
    '-----------------------------------------------------
    Private Const UNT1 As Single = 0.001!
    Private Const UNT2 As Single = 0.00001!
    '大域変数
    '◎メインウィンドウ
    Public frmMain As frmCol
    '◎鉄筋
    Public con_use As Single            ' コンクリート引張強さ
    ''' <summary>
    ''' Set from opt(8) in col_150; opt(8) = 0 is printed and exported as "Fc", any other value as
    ''' "Lc".
    ''' </summary>
    Public con_mat As Integer           ' コンクリート種別のインデック
    ''' <summary>
    ''' Filled by SRC6Mod.set_bar_ft1 and read as bar_ft(kei_mat(bar index), 0) for long-term and
    ''' column 1 for short-term bar stress.
    ''' </summary>
    Public bar_ft(3, 2) As Single      ' 鉄筋強度
    Public con_g As Single
    Public load_case As Integer
    Public snow_case As Integer
    ''' <summary>
    ''' Copied from opt(6) in col_150; it indexes bar_at, bar_d_c and the ai/aj tables in bar_dtf,
    ''' so all of them must agree on bar order.
    ''' </summary>
    Public bar_use As Integer           ' 使用鉄筋種別
    ''' <summary>
    ''' Copied from opt(7); col_153 takes the hoop area from bar_at with it and bar_dtf falls back
    ''' to hi_bar_data(0) when it exceeds 10.
    ''' </summary>
    Public bar_use_s As Integer         ' 使用鉄筋種別(小梁用)
    Public b_act As Integer             ' 有効幅計算式
    ''' <summary>
    ''' Taken from datf1(29) after the 0.1 scaling in col_150; bar_dtf starts the bar depth from it.
    ''' </summary>
    Public dt_s As Single                   '小梁の鉄筋かぶり
    Public n_qd As Single
    ''' <summary>
    ''' Eleven slots, 0 to 10, are filled by ext_def; the last element is never set there.
    ''' </summary>
    Public bar_at(11) As Single        ' 鉄筋断面積
    ''' <summary>
    ''' Set from opt(5) in col_150 and used by col_151, col_151b and col_151p to index stl_f and
    ''' stl_40.
    ''' </summary>
    Public stl_mat As Integer               ' 鋼材の種類
    Public kei_ft(9, 2) As Single       ' 形鋼の種類(ft)
    Public kei(9) As String             ' 形鋼の名称
    Public blt_n As Integer             ' 添板数
    Public htb_mat As Integer           ' 高力ﾎﾞﾙﾄ強度指定
    Public blt_d As Integer             ' 高力ﾎﾞﾙﾄの径
    Public blt_p As Integer             ' 高力ﾎﾞﾙﾄの本数
    Public blt_h As Single              ' 添板高

    ''' <summary>
    ''' Name tables for output: bar_m_c is reached through kei_mat(opt(6)) and kei_mat(opt(7)),
    ''' bar_d_c directly through opt(6) and opt(7), stl_c through opt(5).
    ''' </summary>
    Public at_n(11) As String           ' 断面積名称(TITLE用)
    Public bar_m_c(3) As String         ' 鉄筋の強度名称
    Public bar_d_c(11) As String        ' 鉄筋の径名称
    ''' <summary>
    ''' Steel strength per material; the col_151 routines switch to stl_40 once the governing plate
    ''' thickness exceeds 40.
    ''' </summary>
    Public stl_f(8) As Single
    Public stl_40(8) As Single
    Public blt_r(4) As Single           ' ﾎﾞﾙﾄｾﾝﾀｰピッチ
    Public stl_c(8) As String
    Public blt_c(4) As String           ' 高力ボルト
    Public htb_c(2) As String           ' 添板の強度
    ''' <summary>
    ''' svi1 stages kei_mat for frmMat1 in load_mat1; svi2 and svf2 stage opt and resf for frmColSR1
    ''' in load_col1.
    ''' </summary>
    Public svi1(13) As Integer
    Public svi2(15) As Integer
    ''' <summary>
    ''' svf1 and svf3 receive the concrete sizes and stresses and the tube cover ratios at the end
    ''' of a successful col_150.
    ''' </summary>
    Public svf1(1, 6) As Single
    Public svf2(1, 35) As Single
    Public svf3(1, 2) As Single
    ''' <summary>
    ''' Pairs of datf1 slot numbers filled in ext_def; col_150 uses entries 8 to 15 to drop the sign
    ''' of moments and shears.
    ''' </summary>
    Public datf_ind(17) As Integer
    ''' <summary>
    ''' Written by col_dsp: 28 strings, even index for X and odd for Y.
    ''' </summary>
    Public m_dsp(27) As String       ' 表示用データ
    ''' <summary>
    ''' Read by col_300 as the source of the text import.
    ''' </summary>
    Public TxtFileName As String      '梁テキスト入力用ファイル名
    ''' <summary>
    ''' Stops before any window is created when SRC6Mod.get_user_info returns False; otherwise
    ''' enables visual styles and runs frmCol until it closes.
    ''' </summary>
    Sub Main()
        If Not SRC6Mod.get_user_info() Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.Run(New frmCol)
    End Sub
    '初期設定
    Public Sub ext_def()
        ' Fills the grade and size name tables, per-bar areas and datf_ind, lets SRC6Mod build its
        ' steel tables and resets its counters and layout values. bar_d_c, bar_at and the ai/aj
        ' tables in bar_dtf share one index, so index 4 is D22 in each; a new size must be added
        ' at the same slot in all of them.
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

        ' One bar's area per size index; col_152 and col_152_t multiply it by bar counts and
        ' col_153 takes the hoop entry bar_at(bar_use_s).
        bar_at(0) = 0.71    ' D10
        bar_at(1) = 1.27    ' D13
        bar_at(2) = 1.99    ' D16
        bar_at(3) = 2.87    ' D19
        bar_at(4) = 3.87    ' D22
        bar_at(5) = 5.07    ' D25
        bar_at(6) = 6.42    ' D29
        bar_at(7) = 7.94    ' D32
        bar_at(8) = 9.57    ' D35
        bar_at(9) = 11.4    ' D38
        bar_at(10) = 13.4   ' D41
        ' These table builders run again inside col_150 before every computation, so later edits
        ' to the tables by other code are replaced there.
        SRC6Mod.stl_def()
        SRC6Mod.stl_def_add()
        SRC6Mod.set_h_list()
        ' After the first four entries (X width and depth 0, 1, Y width and depth 14, 15) the
        ' entries come in pairs k and k + 14, an X slot and its Y counterpart. Entries 8 to 15 are
        ' slots 5, 19, 6, 20, 7, 21, 8, 22.
        datf_ind(0) = 0
        datf_ind(1) = 1
        datf_ind(2) = 14
        datf_ind(3) = 15
        datf_ind(4) = 3
        datf_ind(5) = 17
        datf_ind(6) = 4
        datf_ind(7) = 18
        datf_ind(8) = 5
        datf_ind(9) = 19
        datf_ind(10) = 6
        datf_ind(11) = 20
        datf_ind(12) = 7
        datf_ind(13) = 21
        datf_ind(14) = 8
        datf_ind(15) = 22
        datf_ind(16) = 13
        datf_ind(17) = 27
        ' con_use is only a starting value; col_150 replaces it with ten times datf1(28) for each
        ' record.
        con_use = 21
        con_g = 24
        con_mat = 0
        SRC6Mod.counter = 0
        SRC6Mod.current = 0
        SRC6Mod.mode = 0
        SRC6Mod.t_count = 0
        ' datsize fixes the stride between records in the work file, so changing a record's fields
        ' requires changing DATA_BYTE too.
        SRC6Mod.datsize = DATA_BYTE
        SRC6Mod.datsize_old = DATA_BYTE_OLD
        SRC6Mod.cur_name = ""
        SRC6Mod.cur_path = ""
        SRC6Mod.pr_xw = 82
        SRC6Mod.pr_yw = 24
        SRC6Mod.MainFormWidth = 592
        SRC6Mod.MainFormHeight = 504
        SRC6Mod.PicScale = 0.74
        ' Called last, after counters and paths have been cleared.
        SRC6Mod.get_file_name()
    End Sub
    '部材耐力表データ作成
    Public Function col_150(ByRef datf10 As Single(), ByRef datf2 As Single(,),
                            ByRef dati1 As Integer(), ByRef dati2 As Integer(),
                            ByRef resf As Single(,), ByRef opt As Integer(),
                            ByRef ud As Integer(), kei_mat As Integer()) As Integer
        ' Returns 1 once a record has been computed and the default 0 when any check fails, after
        ' its message has been shown. datf10 is altered only by the X/Y mirroring below and the
        ' defaulting of bar counts in dati1; later work runs on the copy wd, so scaling and
        ' dropped signs never reach the stored input, although col_152 writes the bar depth into
        ' wd(2) and wd(16).
        Dim iret As Integer
        Dim w As Single
        Dim wd(Dn1max) As Single
        Dim i As Integer, j As Integer
        Dim bct As Integer
        Dim tp As Integer
        Dim kn As Integer
        Dim w_iy As Single
        ' wk0 holds loads, wk2 steel sizes, wk3 concrete sizes and stresses, wk1 tube cover
        ' ratios; wk3 is six columns wide because col_152 writes its columns 4 and 5.
        Dim wk0 As Single(,) = New Single(1, 6) {}
        Dim wk1 As Single(,) = New Single(1, 2) {}
        Dim wk2 As Single(,) = New Single(1, 6) {}
        Dim wk3 As Single(,) = New Single(1, 5) {}
        iret = 0
        '
        '入力チェック
        '
        '両方向とも「計算しない」となっています。
        If (opt(1) + opt(2)) = 0 Then
            Call SRC6Mod.err_200("両方向とも「計算しない」となっています", 0)
            Exit Function
        End If
        '
        If opt(1) = 1 Then
            If opt(0) = 0 Then
                datf10(14) = datf10(1)
                datf10(15) = datf10(0)
            Else
                datf10(15) = datf10(1)
            End If
            datf10(17) = datf10(3)
        ElseIf opt(2) = 1 Then
            If opt(0) = 0 Then
                datf10(1) = datf10(14)
                datf10(0) = datf10(15)
            Else
                datf10(1) = datf10(15)
            End If
            datf10(3) = datf10(17)
        End If
        '
        '// Ｂ／Ｄの入力ミスチェック //
        '断面寸法にコンバート
        '
        For i = 0 To Dn1max
            wd(i) = datf10(i)
        Next i
        wd(0) = 0.1 * wd(0)
        wd(1) = 0.1 * wd(1)
        wd(Dn1) = 0.1 * wd(Dn1)
        wd(15) = 0.1 * wd(15)
        wd(29) = 0.1 * wd(29)
        If opt(0) = 1 Then
            wd(0) = wd(1)
            wd(Dn1) = wd(15)
        End If
        ' The moment and shear slots of both directions only matter by size, so their signs are
        ' dropped; the axial slots 3, 4, 17 and 18 keep their sign, which later chooses between
        ' compression and tension.
        For i = 8 To 15
            w = wd(datf_ind(i))
            wd(datf_ind(i)) = System.Math.Abs(w)
        Next i
        wd(30) = 1.0F
        ' All of resf is cleared so that sums such as resf(j, 7) start at zero and slots a branch
        ' does not write stay zero.
        For j = 0 To 1
            For i = 0 To Rn
                resf(j, i) = 0.0!
            Next i
        Next j
        ' ud(j) is the shape code per direction, 0 rectangle and 1 circle, or −1 when that
        ' direction is switched off; every later loop skips −1.
        ud(0) = opt(0)
        ud(1) = opt(0)
        If opt(1) = 0 Then ud(0) = -1
        If opt(2) = 0 Then ud(1) = -1
        '---断面寸法
        bct = 0
        For j = 0 To 1
            If ud(j) = 0 Then
                If wd((j * Dn1)) < UNT1 Or wd((j * Dn1 + 1)) < UNT1 Then bct = 1
            ElseIf ud(j) = 1 Then
                If wd((j * Dn1 + 1)) < UNT1 Then bct = 1
            End If
            If ud(j) <> -1 And bct = 0 Then
                ' For H and T layouts (opt(4) up to 4) each computed direction needs a member: a
                ' kind other than 3 needs a nonzero catalogue index in dati2(2 + j), kind 3 needs
                ' four positive plate sizes in datf2(j, 0..3). Layout 4 has no X member and layout
                ' 3 no Y member, so those directions skip the test.
                If opt(4) <= 4 Then
                    '' 格子梁以外
                    If j = 0 And opt(4) = 4 Then GoTo Nextj
                    If j = 1 And opt(4) = 3 Then GoTo Nextj
                    If dati2(j) <> 3 Then
                        If dati2(2 + j) = 0 Then bct = 2
                    Else
                        For tp = 0 To 3
                            If datf2(j, tp) < UNT1 Then bct = 2
                        Next tp
                    End If
                End If
            End If
Nextj:
        Next j
        ' usct selects the steel routine: 0 H/T per direction (col_151), 1 box (col_151b, layouts
        ' 5 and 6), 2 pipe (col_151p, layouts 7 and 8).
        Dim usct As Integer
        Dim opt6 As Integer
        usct = 0
        opt6 = 1
        ' A circular concrete section cannot take a box or pipe, and steel material indices above
        ' 5 are accepted only for box layouts 5 and 6; both cases end with a message.
        If opt(0) = 1 And opt(4) > 4 Then
            Call SRC6Mod.err_200("円形柱に鋼管を指定することはできません", 0)
            Exit Function
        End If
        If opt(4) <> 5 And opt(4) <> 6 And opt(5) > 5 Then
            Call SRC6Mod.err_200("使用鋼材に BCP・BCR を指定することはできません", 0)
            Exit Function
        End If
        '---梁断面寸法
        If opt(4) = 5 Or opt(4) = 6 Then
            If opt(0) <> 1 Then
                If datf2(0, 0) < UNT1 Or datf2(0, 1) < UNT1 Or datf2(0, 2) < UNT1 Then
                    bct = 2
                ElseIf datf2(0, 0) < 2.0 * datf2(0, 2) Or datf2(0, 1) < 2.0 * datf2(0, 2) Then
                    bct = 2
                End If
            End If
            usct = 1
            If opt(4) = 5 Then opt6 = 0
        ElseIf opt(4) = 7 Or opt(4) = 8 Then
            If datf2(0, 0) < UNT1 Or datf2(0, 1) < UNT1 Then
                bct = 2
            ElseIf datf2(0, 0) < 2.0 * datf2(0, 1) Then
                bct = 2
            End If
            usct = 2
            If opt(4) = 7 Then opt6 = 0
        End If
        '---コンクリート強度
        If bct = 0 Then
            If wd(28) < UNT1 Then
                bct = 3
            ElseIf wd(30) > 1.001 Then
                bct = 4
            ElseIf wd(31) > 1.001 Then
                bct = 5
            End If
        End If
        '---梁フェース
        For j = 0 To 1
            If bct = 0 Then
                If dati1(j * 6 + 3) = 1 Then
                    If wd((j * Dn1 + Sn1max)) < UNT1 Then
                        bct = 6
                    ElseIf dati1((j * 6 + 4)) = 1 And wd((j * Dn1 + 9)) < UNT1 Then
                        bct = 7
                    ElseIf dati1((j * 6 + 5)) = 1 And wd((j * Dn1 + 10)) < UNT1 Then
                        bct = 7
                    End If
                ElseIf dati1((j * 6 + 3)) = 2 Then
                    If wd((j * Dn1 + 12)) < 0.999 Then bct = 8
                End If
            End If
        Next j

        ' Each code names the offending input item through err_300, and the function ends with 0.
        If bct > 0 Then
            Select Case bct
                Case 1
                    Call SRC6Mod.err_300("コンクリート断面寸法")
                Case 2
                    Call SRC6Mod.err_300("鉄骨部材サイズ")
                Case 3
                    Call SRC6Mod.err_300("コンクリート強度")
                Case 4
                    Call SRC6Mod.err_300("溶接の有効強度")
                Case 5
                    Call SRC6Mod.err_300("ウェブの有効率")
                Case 6
                    Call SRC6Mod.err_300("内のり高さ")
                Case 7
                    Call SRC6Mod.err_300("梁の降伏曲げ")
                Case 8
                    Call SRC6Mod.err_300("地震時せん断力の割増し率")
            End Select
            Exit Function
        End If
        '最低鉄筋本数、最小合計径数のチェック
        For j = 0 To 1
            If dati1((j * 6)) < 2 Then dati1((j * 6)) = 2
            If dati1((j * 6 + 1)) < 2 Then dati1((j * 6 + 1)) = 2
            If dati1((j * 6 + 2)) = 0 Then dati1((j * 6 + 2)) = 100
        Next j

        '
        '円形
        If opt(0) = 1 Then
            If dati1(0) > dati1(6) Then
                kn = dati1(0)
            Else
                kn = dati1(6)
            End If
            If kn < 8 Then
                Call SRC6Mod.err_200("円形柱の最低鉄筋本数は8本です", 0)
                Exit Function
            Else
                dati1(0) = kn
                dati1(6) = kn
            End If
        End If
        '
        'コンクリート断面積,自重 etc )
        For j = 0 To 1
            For i = 0 To 6
                wk0(j, i) = 0.0!
            Next i
            If ud(j) <> -1 Then
                wk0(j, 0) = wd((j * Dn1 + 3))
                wk0(j, 1) = wd((j * Dn1 + 3)) + wd((j * Dn1 + 4))
                wk0(j, 2) = wd((j * Dn1 + 3)) - wd((j * Dn1 + 4))
                wk0(j, 3) = wd((j * Dn1 + 5))
                wk0(j, 4) = wd((j * Dn1 + 5)) + wd((j * Dn1 + 6))
                wk0(j, 5) = wd((j * Dn1 + 7))
                wk0(j, 6) = wd((j * Dn1 + 8))
                If opt(3) = 0 And wd((j * Dn1 + 13)) > UNT1 Then
                    wk0(j, 4) = System.Math.Abs(wk0(j, 4) - wk0(j, 6) * wd((j * Dn1 + 13)))
                End If
            End If
            For i = 0 To 6
                wk0(j, i) = SRC6Mod.kn_to_t(wk0(j, i))
            Next i
        Next j
        ' Only columns 0 to 4 of wk2 are cleared, the ones the steel routines write: depth, width,
        ' two plate thicknesses and area.
        For j = 0 To 1
            For i = 0 To 4
                wk2(j, i) = 0.0!
            Next i
        Next j
        '
        '鉄骨材料
        '
        SRC6Mod.stl_def()
        SRC6Mod.stl_def_add()
        stl_mat = opt(5)
        '
        If usct = 0 Then
            For i = 0 To 1
                If i = 0 And opt(4) = 4 Then
                ElseIf i = 1 And opt(4) = 3 Then
                Else
                    Call col_151(i, wd, datf2, dati2, opt, resf, wk2)
                End If
            Next i
        ElseIf usct = 1 Then
            Call col_151b(datf2, resf, wk2)
        Else
            Call col_151p(datf2, resf, wk2)
        End If
        ' The two rows' axial capacities (8 long-term, 9 short-term) are added and the total
        ' stored in both rows, so each direction's checks use the combined steel.
        resf(0, 8) = resf(0, 8) + resf(1, 8)
        resf(0, 9) = resf(0, 9) + resf(1, 9)
        resf(1, 8) = resf(0, 8)
        resf(1, 9) = resf(0, 9)
        For j = 0 To 1
            For i = 0 To 3
                wk3(j, i) = 0.0!
            Next i
            For i = 0 To 1
                wk1(j, i) = 0.0!
            Next i
        Next j
        ' Bar strengths are refreshed, then the globals read by col_152, col_152_t, col_153 and
        ' the moment routines are set: con_use is ten times the strength in slot 28, dt_s the
        ' scaled cover, bar_use and bar_use_s the main and hoop bar indices.
        Call SRC6Mod.set_bar_ft1(bar_ft, 0)
        con_use = wd(28)
        con_use = 10.0 * con_use
        dt_s = wd(29)
        bar_use = opt(6)
        bar_use_s = opt(7)
        con_mat = opt(8)
        '
        If usct = 0 Then
            Call col_152(wd, dati1, opt, resf, ud, kei_mat, wk0, wk2, wk3)
        ElseIf opt(0) = 0 Then
            Call col_152_t(wd, dati1, opt, resf, ud, kei_mat, wk0, wk2, wk3, wk1)
        End If
        '
        '鉄骨断面時チェック
        '
        bct = 0
        For j = 0 To 1
            If bct = 0 And ud(j) = 0 Then
                If wk2(j, 0) > wk3(j, 1) Then
                    bct = 1
                ElseIf wk2(j, 1) > wk3(j, 0) Then
                    bct = 2
                End If
            ElseIf bct = 0 And ud(j) = 1 Then
                If wk2(j, 0) > wk3(j, 1) Then
                    bct = 1
                ElseIf wk2(j, 1) > wk3(j, 1) Then
                    bct = 2
                End If
            End If
        Next j
        If bct > 0 Then
            Call SRC6Mod.err_200("鉄骨断面がコンクリート断面より大きくなっています", 0)
            Exit Function
        End If
        ' col_153 receives the same positional renaming and writes resf 25 (concrete shear), 27
        ' (hoop shear) and 29 (hoop ratio).
        Call col_153(wd, dati1, opt, resf, ud, kei_mat, wk0, wk2, wk3)
        ' resf 0 to 5 take NL, NL ± NE, ML, ML + ME and QL; QE in wk0 column 6 is used only in the
        ' split below.
        For j = 0 To 1
            For i = 0 To 5
                resf(j, i) = wk0(j, i)
            Next i
        Next j
        ' QS = QL + QE is split between steel (resf 6) and concrete (resf 7) by w_iy. If the steel
        ' moment resf 13 is below ML + ME, w_iy = resf13/(ML + ME); else if the concrete moment
        ' resf 20 is below it, resf20/(ML + ME); otherwise the moments share it in proportion.
        ' resf13 30, resf20 50, ML + ME 100 give 0.3, and QS 20 splits 6 and 14. A direction
        ' without steel in layouts 3 and 4 gives steel nothing.
        For j = 0 To 1
            If ud(j) <> -1 Then
                If opt(4) = 3 And j = 1 Then
                    w_iy = 0.0
                ElseIf opt(4) = 4 And j = 0 Then
                    w_iy = 0.0
                Else
                    If resf(j, 13) < wk0(j, 4) Then
                        w_iy = resf(j, 13) / wk0(j, 4)
                    ElseIf resf(j, 20) < wk0(j, 4) Then
                        w_iy = resf(j, 20) / wk0(j, 4)
                    Else
                        w_iy = resf(j, 13) / (resf(j, 13) + resf(j, 20))
                    End If
                End If
                resf(j, 6) = w_iy * (wk0(j, 5) + wk0(j, 6))
                ' The concrete share follows the rQd method: 0 takes the rest of QS, 2 takes the
                ' rest of QL + factor·QE with the factor from slot 12, and 1 ignores the split and
                ' uses (head + foot yield moment) / clear height, taking each end from resf 28 or
                ' from slot 9 or 10 by its status.
                If dati1(6 * j + 3) = 0 Then
                    resf(j, 7) = (1.0 - w_iy) * (wk0(j, 5) + wk0(j, 6))
                ElseIf dati1(6 * j + 3) = 2 Then
                    resf(j, 7) = (1.0 - w_iy) * (wk0(j, 5) + wd((Dn1 * j + 12)) * wk0(j, 6))
                Else
                    For i = 0 To 1
                        If dati1((6 * j + 4 + i)) = 0 Then
                            resf(j, 7) = resf(j, 7) + resf(j, 28)
                        Else
                            resf(j, 7) = resf(j, 7) + SRC6Mod.kn_to_t(wd((Dn1 * j + 9 + i)))
                        End If
                    Next i
                    resf(j, 7) = resf(j, 7) / wd((Dn1 * j + 11))
                End If
            End If
        Next j
        ' Ratios: 22 is ML over long-term steel plus concrete moments (12 + 17), 23 and 24 the
        ' short-term moment over 13 + 20 and 14 + 21, and 25 to 27 divide QL, the steel share and
        ' the concrete share by the capacities col_153 and col_151 left in those same slots. A
        ' capacity below UNT1 gives 99.99 instead of dividing.
        For j = 0 To 1
            If resf(j, 12) + resf(j, 17) > UNT1 Then
                resf(j, 22) = resf(j, 3) / (resf(j, 12) + resf(j, 17))
            Else
                resf(j, 22) = 99.99!
            End If
            For i = 0 To 1
                If resf(j, (13 + i)) + resf(j, (20 + i)) > UNT1 Then
                    resf(j, (23 + i)) = resf(j, 4) / (resf(j, (13 + i)) + resf(j, (20 + i)))
                Else
                    resf(j, (23 + i)) = 99.99!
                End If
            Next i
            For i = 0 To 2
                If resf(j, (25 + i)) > UNT1 Then
                    resf(j, (25 + i)) = resf(j, (5 + i)) / resf(j, (25 + i))
                Else
                    resf(j, (25 + i)) = 99.99!
                End If
            Next i
        Next j
        ' Every force and moment slot goes back through t_to_kn; ratios 22 to 27 and the hoop
        ' ratio 29 keep their values.
        For j = 0 To 1
            For i = 0 To 21
                resf(j, i) = SRC6Mod.t_to_kn(resf(j, i))
            Next i
            resf(j, 28) = SRC6Mod.t_to_kn(resf(j, 28))
            For i = 30 To 35
                resf(j, i) = SRC6Mod.t_to_kn(resf(j, i))
            Next i
        Next j
        '
        '鉄骨応力度
        '
        For j = 0 To 1
            For i = 0 To 5
                svf1(j, i) = wk3(j, i)
            Next i
            For i = 0 To 1
                svf3(j, i) = wk1(j, i)
            Next i
        Next j
        iret = 1
        Return iret
    End Function
    '
    '部材耐力表データ作成(X1方向・Y方向別)
    '
    Private Sub col_151(xy As Integer, datf1 As Single(), datf2 As Single(,),
                        dati2 As Integer(), opt As Integer(),
                        ByRef resf As Single(,), ByRef wk0 As Single(,))
        ' Fills row xy of wk0 (the caller's wk2) and resf 8 to 11 and 26 for one H or T member:
        ' /1.5 gives the long-term values. The shape comes from the catalogue via stl_shp for
        ' kinds below 3, from plates via bh_ai for kind 3 and via hp_ai above; stl_s(0) is then
        ' the area and stl_s(3) the section modulus.
        Dim w_iy As Single, kn As Integer
        Dim stft As Single
        Dim stl_d(4) As Single, stl_s(6) As Single
        Dim a, x, y As Single

        kn = dati2(xy)
        If kn < 3 Then
            Call SRC6Mod.stl_shp(dati2(2 + xy), stl_d, stl_s)
        ElseIf kn = 3 Then
            For j As Integer = 0 To 4
                stl_d(j) = datf2(xy, j)
            Next
            Call SRC6Mod.bh_ai(stl_d, stl_s)
        Else
            For j As Integer = 0 To 4
                stl_d(j) = datf2(xy, j)
            Next
            Call SRC6Mod.hp_ai(stl_d, stl_s)
        End If

        ' The strength is stl_f for the material, or stl_40 when stl_d(3) exceeds 40; a slot-30
        ' value below 0.999 scales it.
        stft = stl_f(stl_mat)
        If stl_d(3) > 40 Then stft = stl_40(stl_mat)
        If datf1(30) < 0.999 Then stft = datf1(30) * stft
        ' A T member (layout 1 in Y, layout 2 in X) loses one stl_d(1) × stl_d(3) strip of area,
        ' ×0.01.
        If opt(4) = 1 And xy = 1 Or opt(4) = 2 And xy = 0 Then
            '' T 形
            stl_s(0) = stl_s(0) - 0.01 * stl_d(1) * stl_d(3)
        End If
        ' With opt(9) = 0 the web is left out of bending: I = B(H³ − h³)/12 with h = H −
        ' 2·stl_d(3), Z = 2I/H. H 400, B 200, thickness 13 give x 40, y 37.4, I ≈ 19477, Z ≈ 974.
        ' With opt(9) = 1 the table modulus is kept, less (1 − efficiency)·stl_d(2)·h²/6 when slot
        ' 31 is below 0.999.
        If opt(9) = 0 Then
            x = 0.1 * stl_d(0)
            y = 0.1 * (stl_d(0) - 2.0 * stl_d(3))
            w_iy = 0.1 * stl_d(1)
            a = w_iy * (x * x * x - y * y * y) / 12.0
            stl_s(3) = 2.0 * a / x
        Else
            If datf1(31) < 0.999 Then
                x = 0.1 * (stl_d(0) - 2.0 * stl_d(3))
                y = 0.1 * (1.0 - datf1(31)) * stl_d(2)
                stl_s(3) = stl_s(3) - y * x * x / 6.0
            End If
        End If
        ' Row layout shared with col_151b and col_151p: depth, width, stl_d(3), stl_d(2) (each
        ' ×0.1) and area; col_150 and col_152 read it in that order.
        wk0(xy, 0) = 0.1 * stl_d(0)
        wk0(xy, 1) = 0.1 * stl_d(1)
        wk0(xy, 2) = 0.1 * stl_d(3)
        wk0(xy, 3) = 0.1 * stl_d(2)
        wk0(xy, 4) = stl_s(0)
        resf(xy, 8) = stl_s(0) * stft / 1.5
        resf(xy, 9) = stl_s(0) * stft
        resf(xy, 10) = 0.01 * stl_s(3) * stft / 1.5
        resf(xy, 11) = 0.01 * stl_s(3) * stft
        ' Shear uses the web area h·stl_d(2) ×0.01, scaled by the efficiency in slot 31, and is
        ' divided by 1.73205. In layouts 3 and 4 the direction without a member gets 1.33333 ×
        ' width × stl_d(3) × strength / 1.73205 from this member, written into the other row.
        x = 0.01 * (stl_d(0) - 2.0 * stl_d(3)) * stl_d(2)
        If datf1(31) < 0.999 Then
            x = datf1(31) * x
        End If

        resf(xy, 26) = x * stft / 1.73205
        If opt(4) = 3 Or opt(4) = 4 Then
            x = 1.33333 * wk0(xy, 1) * wk0(xy, 2) * stft / 1.73205
            If xy = 0 Then
                resf(1, 26) = x
            Else
                resf(0, 26) = x
            End If
        End If
    End Sub

    ''' <summary>
    ''' Box member: datf2(0, 0..3) go to bx_ai; both wk0 rows get the sizes, the Y row with width
    ''' and depth swapped, and both get the full area. Bending uses stl_s(3) for X and stl_s(4) for
    ''' Y; shear uses (side − 2t)·t per direction, so a 300 × 200 × 12 box gives 276·12 and 176·12
    ''' before ×0.01.
    ''' </summary>
    Private Sub col_151b(datf2 As Single(,), ByRef resf As Single(,), ByRef wk0 As Single(,))
        Dim stl_d(4) As Single
        Dim stl_s() As Single
        Dim stft, w_iy As Single
        For j As Integer = 0 To 3
            stl_d(j) = datf2(0, j)
        Next
        ReDim stl_s(6)
        Call SRC6Mod.bx_ai(stl_d, stl_s)
        stft = stl_f(stl_mat)
        If stl_d(2) > 40 Then stft = stl_40(stl_mat)
        wk0(0, 0) = 0.1 * stl_d(0)
        wk0(0, 1) = 0.1 * stl_d(1)
        wk0(0, 2) = 0.1 * stl_d(2)
        wk0(0, 3) = 0.1 * stl_d(2)
        wk0(0, 4) = stl_s(0)
        wk0(1, 0) = 0.1 * stl_d(1)
        wk0(1, 1) = 0.1 * stl_d(0)
        wk0(1, 2) = 0.1 * stl_d(2)
        wk0(1, 3) = 0.1 * stl_d(2)
        wk0(1, 4) = stl_s(0)
        For j As Integer = 0 To 1
            resf(j, 8) = stl_s(0) * stft / 1.5
            resf(j, 9) = stl_s(0) * stft
            resf(j, 10) = 0.01 * stl_s(3 + j) * stft / 1.5
            resf(j, 11) = 0.01 * stl_s(3 + j) * stft
        Next
        w_iy = 0.01 * (stl_d(0) - 2.0 * stl_d(2)) * stl_d(2)
        resf(0, 26) = w_iy * stft / 1.73205
        w_iy = 0.01 * (stl_d(1) - 2.0 * stl_d(2)) * stl_d(2)
        resf(1, 26) = w_iy * stft / 1.73205
    End Sub
    '
    Private Sub col_151p(datf2 As Single(,), ByRef resf As Single(,), ByRef wk0 As Single(,))
        ' Pipe member: diameter and thickness from datf2(0, 0..1) go to pi_ai; both rows get the
        ' same sizes and capacities, bending from stl_s(3) and shear from a quarter of the area.
        Dim stl_d(4) As Single
        Dim stl_s() As Single
        Dim stft As Single
        For j As Integer = 0 To 1
            stl_d(j) = datf2(0, j)
        Next
        ReDim stl_s(6)
        Call SRC6Mod.pi_ai(stl_d, stl_s)
        stft = stl_f(stl_mat)
        If stl_d(1) > 40 Then stft = stl_40(stl_mat)
        wk0(0, 0) = 0.1 * stl_d(0)
        wk0(0, 1) = 0.1 * stl_d(0)
        wk0(0, 2) = 0.1 * stl_d(1)
        wk0(0, 3) = 0.1 * stl_d(1)
        wk0(0, 4) = stl_s(0)
        wk0(1, 0) = 0.1 * stl_d(0)
        wk0(1, 1) = 0.1 * stl_d(0)
        wk0(1, 2) = 0.1 * stl_d(1)
        wk0(1, 3) = 0.1 * stl_d(1)
        wk0(1, 4) = stl_s(0)
        For j As Integer = 0 To 1
            resf(j, 8) = stl_s(0) * stft / 1.5
            resf(j, 9) = stl_s(0) * stft
            resf(j, 10) = 0.01 * stl_s(3) * stft / 1.5
            resf(j, 11) = 0.01 * stl_s(3) * stft
            resf(j, 26) = 0.25 * stl_s(0) * stft / 1.73205
        Next
    End Sub
    '
    Private Sub col_152(datf1() As Single, dati1() As Integer, opt() As Integer,
                        ByRef resf As Single(,), ud() As Integer, kei_mat() As Integer,
                        stress As Single(,), ByRef wk0 As Single(,),
                        ByRef wk1 As Single(,))
        ' Allowable axial and bending capacities of the concrete part with H/T steel. stress holds
        ' the loads, wk0 the steel sizes, and wk1 (the caller's wk3) receives width, depth, bar
        ' depth, bar ratio and short-term stresses. Long-term results go to resf 15, 16, 12, 17,
        ' 32 and 34, short-term ones to 18, 19, 13, 14, 20, 21, 33 and 35, the column yield moment
        ' to 28.
        Dim ct As Single, dt As Single
        Dim ra1 As Single, ra2 As Single, aa As Single, ga As Single, ttb As Single
        Dim fc(1) As Single, ft(1) As Single, ati(1) As Single
        Dim bwt3(1) As Single, n As Single
        Dim i, j As Integer
        Dim bn1(1) As Single
        Dim rnc(1) As Single, rnt(1) As Single

        ' col_dtf writes the computed bar depth into slots 2 and 16 first, so wk1 column 2 reads
        ' that value, not the input.
        Call col_dtf(datf1)
        For j = 0 To 1
            For i = 0 To 2
                wk1(j, i) = datf1((Dn1 * j + i))
            Next i
        Next j

        ' Depth minus twice the bar depth must stay above 0.001; otherwise the message is shown
        ' and no capacity is set.
        For j = 0 To 1
            If wk1(j, 1) - 2.0 * wk1(j, 2) < 0.001 Then
                Call SRC6Mod.err_200("柱の有効せいが確保できません", 0)
                Exit Sub
            End If
        Next j

        ' Concrete stresses are a third (long) and two thirds (short) of con_use; bar stresses
        ' come from bar_ft by grade. For size indices 6 and up with user_mat = 0, the long-term
        ' bar stress becomes 2000 or bar_si(6) depending on unit_si and unit_conv.
        fc(0) = con_use / 3.0
        ft(0) = bar_ft(kei_mat(bar_use), 0)
        If (user_mat = 0) And (bar_use >= 6) Then
            If unit_si = 0 Or unit_conv = 0 Then
                ft(0) = 2000
            Else
                ft(0) = bar_si(6)
            End If
        End If
        fc(1) = con_use * 2.0 / 3.0
        ft(1) = bar_ft(kei_mat(bar_use), 1)
        '----
        If opt(0) = 0 Then
            aa = wk1(0, 0) * wk1(0, 1)
        Else
            aa = 3.1415927F * wk1(0, 1) * wk1(0, 1) / 4.0
        End If
        n = SRC6Mod.get_n(con_use)
        ' ga is the total main-bar area; a rectangle counts 2(nx + ny) − 4 bars so corner bars are
        ' counted once, e.g. 4 and 3 bars give 10.
        If opt(0) = 0 Then
            ga = (2 * (dati1(0) + dati1(6)) - 4) * bar_at(bar_use)
        Else
            If dati1(0) > dati1(6) Then
                ga = dati1(0) * bar_at(bar_use)
            Else
                ga = dati1(6) * bar_at(bar_use)
            End If
        End If
        ' ati(j) is a steel area relative to aa: width × stl_d(3) plate of an H member, the full
        ' area of a T member (layouts 1 and 2), and for layouts 3 and 4 the single member's plate
        ' for both directions.
        If opt(4) = 0 Then
            ati(0) = wk0(0, 1) * wk0(0, 2)
            ati(1) = wk0(1, 1) * wk0(1, 2)
        ElseIf opt(4) = 1 Then
            ati(0) = wk0(0, 1) * wk0(0, 2)
            ati(1) = wk0(0, 4)
        ElseIf opt(4) = 2 Then
            ati(0) = wk0(1, 4)
            ati(1) = wk0(1, 1) * wk0(1, 2)
        ElseIf opt(4) = 3 Then
            ati(0) = wk0(0, 1) * wk0(0, 2)
            ati(1) = ati(0)
        Else
            ati(1) = wk0(1, 1) * wk0(1, 2)
            ati(0) = ati(1)
        End If
        ati(0) = ati(0) / aa
        ati(1) = ati(1) / aa
        '----
        For j = 0 To 1
            If ud(j) <> -1 Then
                wk1(j, 3) = dati1((6 * j)) * bar_at(bar_use) / aa
            End If
        Next j
        Dim fc1, fa1, asg As Single
        ' bwt3 = 0.85 − 2.5·ati feeds the yield moment at the end, and ati becomes the stress
        ' factor 1 − 15·ati; a ratio of 0.01 gives 0.825 and 0.85. asg is aa(1 + 2n·pt) for a
        ' rectangle, aa + n·ga for a circle.
        For j = 0 To 1
            bwt3(j) = 0.85 - 2.5 * ati(j)
            ati(j) = 1.0 - 15.0 * ati(j)
            If opt(0) = 0 Then
                asg = aa * (1.0 + 2.0 * n * wk1(j, 3))
            Else
                asg = aa + n * ga
            End If
            ' For i = 0 (long) and 1 (short): tension capacity 0.002·aa·pt·ft counts both faces,
            ' into resf 15 or 18; compression capacity is asg times the smaller of fc·factor and
            ' ft/n, ×0.001, into resf 16 or 19.
            For i = 0 To 1
                resf(j, 15 + 3 * i) = 0.002 * aa * wk1(j, 3) * ft(i)
                fc1 = asg * fc(i) * ati(j)
                fa1 = asg * ft(i) / n
                If fa1 < fc1 Then fc1 = fa1
                resf(j, 16 + 3 * i) = 0.001 * fc1
            Next i
        Next j

        ' Long-term bending at NL. Method 0: concrete takes axial load up to resf 16 (compression)
        ' or resf 15 (tension); the excess goes to the steel, whose moment resf 12 falls linearly
        ' to zero at excess = resf 8, e.g. excess 20 of 80 leaves 75 % of resf 10. Otherwise steel
        ' keeps resf 10 and the concrete moment at NL, inside ra1..ra2, goes to resf 17.
        For j = 0 To 1
            aa = stress(j, 0)
            If ud(j) <> -1 Then
                If col_method(j, opt(4)) = 0 Then
                    If ud(j) = 0 Then
                        ' col_rna returns by position: bn1(0) takes its first point, rnc(0) and
                        ' rnt(0) its second and third, ra1 and ra2 the compression and tension
                        ' limits. col_rma then runs at the force now in rnc(0), and that force and
                        ' moment are kept in resf 32 and 34.
                        Call col_rna(wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), bn1(0), rnc(0), rnt(0), ra1, ra2)
                        Call col_rma(wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), rnc(0), bn1(0), rnc(0), rnt(0), dt)
                    Else
                        Call col_rna_en(wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), bn1(0), rnc(0), rnt(0), ra1, ra2, ttb)
                        Call col_rma_en(wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), rnc(0), bn1(0), rnc(0), rnt(0), ttb, dt)
                    End If
                    resf(j, 32) = rnc(0)
                    resf(j, 34) = dt
                    If aa > resf(j, 16) Then
                        If aa < (resf(j, 16) + resf(j, 8)) Then
                            resf(j, 12) = resf(j, 10) * (1.0 - (aa - resf(j, 16)) / resf(j, 8))
                        End If
                    ElseIf aa < 0 And -aa > resf(j, 15) Then
                        aa = -aa
                        If aa < (resf(j, 15) + resf(j, 8)) Then
                            resf(j, 12) = resf(j, 10) * (1.0 - (aa - resf(j, 15)) / resf(j, 8))
                        End If
                    Else
                        dt = 0.0
                        If ud(j) = 0 Then
                            If aa < ra1 And aa > ra2 Then Call col_rma(wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), aa, bn1(0), rnc(0), rnt(0), dt)
                        Else
                            If aa < ra1 And aa > ra2 Then Call col_rma_en(wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), aa, bn1(0), rnc(0), rnt(0), ttb, dt)
                        End If
                        resf(j, 17) = dt
                        resf(j, 12) = resf(j, 10)
                    End If
                Else
                    If ud(j) = 0 Then
                        Call col_rna(wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), bn1(0), rnc(0), rnt(0), ra1, ra2)
                        Call col_rma(wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), rnc(0), bn1(0), rnc(0), rnt(0), dt)
                    Else
                        Call col_rna_en(wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), bn1(0), rnc(0), rnt(0), ra1, ra2, ttb)
                        Call col_rma_en(wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), rnc(0), bn1(0), rnc(0), rnt(0), ttb, dt)
                    End If
                    resf(j, 32) = rnc(0)
                    resf(j, 34) = dt
                    If -resf(j, 8) < aa And aa < resf(j, 8) Then
                        resf(j, 17) = dt
                    ElseIf resf(j, 8) < aa And aa < (resf(j, 8) + resf(j, 16)) Then
                        dt = 0.0
                        If ud(j) = 0 Then
                            Call col_rma(wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), aa - resf(j, 8), bn1(0), rnc(0), rnt(0), dt)
                        Else
                            Call col_rma_en(wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), aa - resf(j, 8), bn1(0), rnc(0), rnt(0), ttb, dt)
                        End If
                        resf(j, 17) = dt
                    ElseIf (-resf(j, 8) - resf(j, 15)) < aa And aa < -resf(j, 8) Then
                        dt = 0.0
                        If ud(j) = 0 Then
                            Call col_rma(wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), aa + resf(j, 8), bn1(0), rnc(0), rnt(0), dt)
                        Else
                            Call col_rma_en(wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), aa + resf(j, 8), bn1(0), rnc(0), rnt(0), ttb, dt)
                        End If
                        resf(j, 17) = dt
                    End If
                End If
            End If
        Next j

        ' Short-term bending repeats the scheme for NL + NE and NL − NE with short-term stresses,
        ' writing the steel moment to 13 + i, the concrete moment to 20 + i and the saved point to
        ' 33 and 35.
        For j = 0 To 1
            For i = 0 To 1
                aa = stress(j, 1 + i)
                If ud(j) <> -1 Then
                    If col_method(j, opt(4)) = 0 Then
                        If ud(j) = 0 Then
                            Call col_rna(wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), bn1(1), rnc(1), rnt(1), ra1, ra2)
                            Call col_rma(wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), rnc(1), bn1(1), rnc(1), rnt(1), dt)
                        Else
                            Call col_rna_en(wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), bn1(1), rnc(1), rnt(1), ra1, ra2, ttb)
                            Call col_rma_en(wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), rnc(1), bn1(1), rnc(1), rnt(1), ttb, dt)
                        End If
                        resf(j, 33) = rnc(1)
                        resf(j, 35) = dt
                        If aa > resf(j, 19) Then
                            If aa < (resf(j, 19) + resf(j, 9)) Then
                                resf(j, 13 + i) = resf(j, 11) * (1.0 - (aa - resf(j, 19)) / resf(j, 9))
                            End If
                        ElseIf aa < 0 And -aa > resf(j, 18) Then
                            aa = -aa
                            If aa < (resf(j, 18) + resf(j, 9)) Then
                                resf(j, 13 + i) = resf(j, 11) * (1.0 - (aa - resf(j, 18)) / resf(j, 9))
                            End If
                        Else
                            dt = 0.0
                            If ud(j) = 0 Then
                                If aa < ra1 And aa > ra2 Then Call col_rma(wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), aa, bn1(1), rnc(1), rnt(1), dt)
                            Else
                                If aa < ra1 And aa > ra2 Then Call col_rma_en(wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), aa, bn1(1), rnc(1), rnt(1), ttb, dt)
                            End If
                            resf(j, 20 + i) = dt
                            resf(j, (13 + i)) = resf(j, 11)
                        End If
                    Else
                        If ud(j) = 0 Then
                            Call col_rna(wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), bn1(1), rnc(1), rnt(1), ra1, ra2)
                            Call col_rma(wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), rnc(1), bn1(1), rnc(1), rnt(1), dt)
                        Else
                            Call col_rna_en(wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), bn1(1), rnc(1), rnt(1), ra1, ra2, ttb)
                            Call col_rma_en(wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), rnc(1), bn1(1), rnc(1), rnt(1), ttb, dt)
                        End If
                        resf(j, 33) = rnc(1)
                        resf(j, 35) = dt
                        If -resf(j, 9) < aa And aa < resf(j, 9) Then
                            resf(j, (20 + i)) = dt
                        ElseIf resf(j, 9) < aa And aa < (resf(j, 9) + resf(j, 19)) Then
                            If ud(j) = 0 Then
                                Call col_rma(wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), aa - resf(j, 9), bn1(1), rnc(1), rnt(1), dt)
                            Else
                                Call col_rma_en(wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), aa - resf(j, 9), bn1(1), rnc(1), rnt(1), ttb, dt)
                            End If
                            resf(j, (20 + i)) = dt
                        ElseIf (-resf(j, 9) - resf(j, 18)) < aa And aa < -resf(j, 9) Then
                            If ud(j) = 0 Then
                                Call col_rma(wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), aa + resf(j, 9), bn1(1), rnc(1), rnt(1), dt)
                            Else
                                Call col_rma_en(wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), aa + resf(j, 9), bn1(1), rnc(1), rnt(1), ttb, dt)
                            End If
                            resf(j, (20 + i)) = dt
                        End If
                    End If
                End If
            Next i
            ' Reduced short-term concrete stress and short-term bar stress are kept for svf1.
            wk1(j, 4) = fc(1) * ati(j)
            wk1(j, 5) = ft(1)
        Next j
        ' Column yield moment for rQd method 1. A circle becomes the square of equal area, D 60
        ' giving a side of about 53.2, with 2 effective bars up to four and 2 + (n − 4)/4 above,
        ' so 12 bars give 4. The larger short-term axial force, capped at resf 19 and ×1000, gives
        ' a concrete term N·D/2·(1 − N/(bDct)) up to 0.4·b·D·ct and 0.12·b·D²·ct above.
        For j = 0 To 1
            If dati1(j * 6 + 3) = 1 And ud(j) <> -1 Then
                If ud(j) = 0 Then
                    ra2 = wk1(j, 0)
                    dt = wk1(j, 1)
                    ra1 = dati1(j * 6) * bar_at(bar_use)
                Else
                    ra2 = Math.Sqrt(3.1415927F * wk1(j, 1) * wk1(j, 1) / 4.0)
                    dt = ra2
                    If dati1(j * 6) <= 4 Then
                        asg = 2
                    Else
                        asg = 2.0 + (dati1(j * 6) - 4) / 4.0
                    End If
                    ra1 = asg * bar_at(bar_use)
                End If
                If stress(j, 1) > stress(j, 2) Then
                    aa = stress(j, 1)
                Else
                    aa = stress(j, 2)
                End If
                If aa > resf(j, 19) Then aa = resf(j, 19)
                aa = 1000.0 * aa
                ct = bwt3(j) * con_use
                If aa <= 0.4 * ra2 * dt * ct Then
                    resf(j, 28) = 0.8 * ra1 * ft(1) * dt + 0.5 * aa * dt * (1.0 - aa / (ra2 * dt * ct))
                Else
                    resf(j, 28) = 0.8 * ra1 * ft(1) * dt + 0.12 * ra2 * dt * dt * ct
                End If
                resf(j, 28) = resf(j, 28) * 0.00001
            End If
        Next j
    End Sub
    '
    Private Sub col_152_t(datf1() As Single, dati1() As Integer, opt() As Integer,
                          ByRef resf As Single(,), ud() As Integer, kei_mat() As Integer,
                          stress As Single(,), ByRef wk0 As Single(,),
                          ByRef wk1 As Single(,), ByRef wk2 As Single(,))
        ' Concrete capacities for a box (shape 1, layouts 5, 6) or pipe (shape 2, layouts 7, 8) in
        ' a rectangle; rtb = 1 for layouts 6 and 8 adds the hollow core at concrete stress. stress
        ' holds the loads, wk0 the tube sizes, wk1 the caller's wk3 and wk2 the caller's wk1,
        ' which receives sd and sb. Result slots match col_152, plus resf 30 and 31.
        Dim aa As Single, asb As Single, ga As Single, ast As Single
        Dim ra1 As Single, cb As Single, cd As Single, ct As Single
        Dim qc As Single, qs As Single, dt As Single, rma As Single
        Dim n As Single, ss As Single, wk As Single
        Dim sd1 As Single, sd2 As Single, sd3 As Single, sb3 As Single
        Dim wk_k As Single, wk_s As Single, ang As Single, asg As Single
        Dim fc1 As Single, fa1 As Single, xn1 As Single
        Dim fc(1) As Single, ft(1) As Single, ati(1) As Single, bwt3(1) As Single
        Dim sd(1) As Single, sb(1) As Single
        Dim bn1 As Single, bn2 As Single, bn3 As Single, bn4 As Single, bn1b As Single
        Dim rnc As Single, rnt As Single
        Dim shape, rtb, i, j As Integer

        '
        Call col_dtf(datf1)
        '
        For j = 0 To 1
            For i = 0 To 2
                wk1(j, i) = datf1((Dn1 * j + i))
            Next i
        Next j
        For j = 0 To 1
            If wk1(j, 1) - 2.0 * wk1(j, 2) < 0.001 Then
                Call SRC6Mod.err_200("柱の有効せいが確保できません", 0)
                Exit Sub
            End If
        Next j
        If opt(4) = 5 Or opt(4) = 6 Then
            shape = 1
        Else
            shape = 2
        End If
        If opt(4) = 6 Or opt(4) = 8 Then
            rtb = 1
        Else
            rtb = 0
        End If
        fc(0) = con_use / 3.0
        ft(0) = bar_ft(kei_mat((bar_use)), 0)
        If (user_mat = 0) And (bar_use >= 6) Then
            If unit_si = 0 Or unit_conv = 0 Then
                ft(0) = 2000
            Else
                ft(0) = bar_si(6)
            End If
        End If
        fc(1) = con_use * 2.0 / 3.0
        ft(1) = bar_ft(kei_mat((bar_use)), 1)
        '
        aa = wk1(0, 0) * wk1(0, 1)
        ' ast is the area inside the tube outline, width × depth or πd²/4, and asb is that less
        ' the steel area; ati is the steel area over aa.
        If shape = 1 Then
            ast = wk0(0, 0) * wk0(0, 1)
        Else
            ast = 3.1415927F * wk0(0, 0) * wk0(0, 0) / 4.0
        End If
        asb = ast - wk0(0, 4)
        n = SRC6Mod.get_n(con_use)
        If opt(0) = 0 Then
            ga = (2 * (dati1(0) + dati1(6)) - 4) * bar_at(bar_use)
        ElseIf dati1(0) > dati1(6) Then
            ga = dati1(0) * bar_at(bar_use)
        Else
            ga = dati1(6) * bar_at(bar_use)
        End If
        ati(0) = wk0(0, 4) / aa
        ati(1) = ati(0)
        '----
        For j = 0 To 1
            If ud(j) <> -1 Then
                wk1(j, 3) = dati1((6 * j)) * bar_at(bar_use) / aa
            End If
        Next j
        ' The factors here are 0.6 and 4 rather than 2.5 and 15, and the transformed area leaves
        ' out the whole outline. With rtb = 1 the core adds asb·fc·0.001 (resf 30 long, 31 short)
        ' to the compression capacity.
        For j = 0 To 1
            bwt3(j) = 0.85 - 0.6 * ati(j)
            ati(j) = 1.0 - 4.0 * ati(j)
            asg = aa * (1.0 + 2.0 * n * wk1(j, 3)) - ast
            For i = 0 To 1
                resf(j, 15 + 3 * i) = 0.002 * aa * wk1(j, 3) * ft(i)
                fc1 = asg * fc(i) * ati(j)
                fa1 = asg * ft(i) / n
                If fa1 < fc1 Then fc1 = fa1
                resf(j, 16 + 3 * i) = 0.001 * fc1
                If rtb = 1 Then
                    resf(j, 30 + i) = 0.001 * asb * fc(i)
                    resf(j, 16 + 3 * i) = resf(j, 16 + 3 * i) + resf(j, 30 + i)
                End If
            Next i
            ' sd and sb are the concrete margin beside the tube as a fraction of depth and width;
            ' depth 60 around a 40 tube gives 0.5·20/60 ≈ 0.167.
            sd(j) = 0.5 * (wk1(j, 1) - wk0(j, 0)) / wk1(j, 1)
            sb(j) = 0.5 * (wk1(j, 0) - wk0(j, 1)) / wk1(j, 0)
        Next j

        ' Long-term bending. col_rna_t returns four points, bn1b and the limits rnc and rnt;
        ' col_rma_t then runs at bn1b and that point is kept in resf 32 and 34. Axial load beyond
        ' the concrete capacities shifts to the steel as in col_152. For an empty tube the
        ' concrete moment is found only inside rnt..rnc and kept only above 0.1.
        For j = 0 To 1
            ss = stress(j, 0)
            If ud(j) <> -1 Then
                If rtb = 0 Then
                    Call col_rna_t(shape, wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), sd(j), sb(j), bn1, bn2, bn3, bn4, bn1b, rnc, rnt)
                    Call col_rma_t(shape, wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), bn1b, sd(j), sb(j), bn1, bn2, bn3, bn4, bn1b, dt)
                    resf(j, 32) = bn1b
                    resf(j, 34) = dt
                    If ss > resf(j, 16) Then
                        If ss < (resf(j, 16) + resf(j, 8)) Then
                            resf(j, 12) = resf(j, 10) * (1.0 - (ss - resf(j, 16)) / resf(j, 8))
                        End If
                    ElseIf ss < 0 And -ss > resf(j, 15) Then
                        ss = -ss
                        If ss < (resf(j, 15) + resf(j, 8)) Then
                            resf(j, 12) = resf(j, 10) * (1.0 - (ss - resf(j, 15)) / resf(j, 8))
                        End If
                    Else
                        rma = 0.0
                        If ss < rnc And ss > rnt Then
                            Call col_rma_t(shape, wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), ss, sd(j), sb(j), bn1, bn2, bn3, bn4, bn1b, rma)
                        End If
                        If rma > 0.1 Then
                            resf(j, 17) = rma
                        End If
                        resf(j, 12) = resf(j, 10)
                    End If
                Else
                    Call col_rna_t(shape, wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), sd(j), sb(j), bn1, bn2, bn3, bn4, bn1b, rnc, rnt)
                    Call col_rma_t(shape, wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), bn1b, sd(j), sb(j), bn1, bn2, bn3, bn4, bn1b, dt)
                    resf(j, 32) = bn1b
                    resf(j, 34) = dt
                    If ss > resf(j, 16) Then
                        If ss < (resf(j, 16) + resf(j, 8)) Then
                            resf(j, 12) = resf(j, 10) * (1.0 - (ss - resf(j, 16)) / resf(j, 8))
                        End If
                    ElseIf ss < 0 And -ss > resf(j, 15) Then
                        ss = -ss
                        If ss < (resf(j, 15) + resf(j, 8)) Then
                            resf(j, 12) = resf(j, 10) * (1.0 - (ss - resf(j, 15)) / resf(j, 8))
                        End If
                    Else
                        rma = 0.0
                        If ss < bn1b Then
                            Call col_rma_t(shape, wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), ss, sd(j), sb(j), bn1, bn2, bn3, bn4, bn1b, rma)
                        ElseIf ss < bn1b + resf(j, 30) Then
                            rma = dt
                        Else
                            Call col_rma_t(shape, wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(0) * ati(j), ft(0), wk1(j, 3), ss - resf(j, 30), sd(j), sb(j), bn1, bn2, bn3, bn4, bn1b, rma)
                        End If
                        resf(j, 17) = rma
                        resf(j, 12) = resf(j, 10)
                    End If
                End If
            End If
        Next j

        ' Short-term bending for NL + NE and NL − NE, same scheme with short-term stresses and
        ' core slot 31; results in 13 + i, 20 + i, 33 and 35.
        For j = 0 To 1
            For i = 0 To 1
                ss = stress(j, 1 + i)
                If ud(j) <> -1 Then
                    If rtb = 0 Then
                        Call col_rna_t(shape, wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), sd(j), sb(j), bn1, bn2, bn3, bn4, bn1b, rnc, rnt)
                        Call col_rma_t(shape, wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), bn1b, sd(j), sb(j), bn1, bn2, bn3, bn4, bn1b, dt)
                        resf(j, 33) = bn1b
                        resf(j, 35) = dt
                        If ss > resf(j, 19) Then
                            If ss < (resf(j, 19) + resf(j, 9)) Then
                                resf(j, 13 + i) = resf(j, 11) * (1.0 - (ss - resf(j, 19)) / resf(j, 9))
                            End If
                        ElseIf ss < 0 And -ss > resf(j, 18) Then
                            ss = -ss
                            If ss < (resf(j, 18) + resf(j, 9)) Then
                                resf(j, 13 + i) = resf(j, 11) * (1.0 - (ss - resf(j, 18)) / resf(j, 9))
                            End If
                        Else
                            rma = 0.0
                            If rnt < ss And ss < rnc Then
                                Call col_rma_t(shape, wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), ss, sd(j), sb(j), bn1, bn2, bn3, bn4, bn1b, rma)
                            End If
                            resf(j, 20 + i) = rma
                            resf(j, 13 + i) = resf(j, 11)
                        End If
                    Else
                        Call col_rna_t(shape, wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), sd(j), sb(j), bn1, bn2, bn3, bn4, bn1b, rnc, rnt)
                        Call col_rma_t(shape, wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), bn1b, sd(j), sb(j), bn1, bn2, bn3, bn4, bn1b, dt)
                        resf(j, 33) = bn1b
                        resf(j, 35) = dt
                        If ss > resf(j, 19) Then
                            If ss < (resf(j, 19) + resf(j, 9)) Then
                                resf(j, 13 + i) = resf(j, 11) * (1.0 - (ss - resf(j, 19)) / resf(j, 9))
                            End If
                        ElseIf ss < 0 And -ss > resf(j, 18) Then
                            ss = -ss
                            If ss < (resf(j, 18) + resf(j, 9)) Then
                                resf(j, 13 + i) = resf(j, 11) * (1.0 - (ss - resf(j, 18)) / resf(j, 9))
                            End If
                        Else
                            rma = 0.0
                            If ss < bn1b Then
                                Call col_rma_t(shape, wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), ss, sd(j), sb(j), bn1, bn2, bn3, bn4, bn1b, rma)
                            ElseIf ss < bn1b + resf(j, 31) Then
                                rma = dt
                            Else
                                Call col_rma_t(shape, wk1(j, 0), wk1(j, 1), wk1(j, 2), fc(1) * ati(j), ft(1), wk1(j, 3), ss - resf(j, 31), sd(j), sb(j), bn1, bn2, bn3, bn4, bn1b, rma)
                            End If
                            resf(j, 20 + i) = rma
                            resf(j, 13 + i) = resf(j, 11)
                        End If
                    End If
                End If
            Next i
            ' wk2 keeps sd and sb, which col_150 copies into svf3.
            wk1(j, 4) = fc(1) * ati(j)
            wk1(j, 5) = ft(1)
            wk2(j, 0) = sd(j)
            wk2(j, 1) = sb(j)
        Next j

        ' Column yield moment for method 1 with a tube: qc is the concrete outside the outline at
        ' ct, qs the filled core at 0.85·con_use. Tension uses a bar-only form; up to qc + qs one
        ' of three formulas is chosen by wk; above that the moment falls linearly with load. For a
        ' filled tube loads between 0.5qc and 0.5qc + qs are held at 0.5qc and larger ones lose
        ' qs.
        For j = 0 To 1
            If dati1(j * 6 + 3) = 1 And ud(j) <> -1 Then
                cb = wk1(j, 0)
                cd = wk1(j, 1)
                ra1 = dati1(j * 6) * bar_at(bar_use)
                If stress(j, 1) > stress(j, 2) Then
                    ss = stress(j, 1)
                Else
                    ss = stress(j, 2)
                End If
                If ss > resf(j, 19) Then ss = resf(j, 19)
                ss = 1000.0 * ss
                ct = bwt3(j) * con_use
                rma = 0.0
                sd1 = sd(j)
                sd2 = 1.0 - sd1
                sd3 = 1.0 - 2.0 * sd1
                sb3 = 1.0 - 2.0 * sb(j)
                qc = (aa - ast) * ct
                qs = 0.0
                If rtb = 1 Then qs = 0.85 * asb * con_use
                If shape = 1 Then
                    If ss < 0 Then
                        rma = 0.8 * ra1 * ft(1) * cd * (1.0 + ss / (2.0 * ra1 * ft(1)))
                    ElseIf ss < qc + qs Then
                        wk = ss
                        If rtb = 1 And ss > 0.5 * qc Then
                            If ss > 0.5 * qc + qs Then
                                wk = ss - qs
                            Else
                                wk = 0.5 * qc
                            End If
                        End If
                        If wk < cb * cd * ct * sd1 Then
                            rma = wk * cd * (1.0 - wk / (cb * cd * ct)) / 2.0
                        ElseIf wk < cb * cd * sd2 * ct - sd3 * sd3 * cd * cd * ct Then
                            xn1 = wk / (cb * cd * ct) - cd / cb * sb3 * sd1
                            xn1 = xn1 / (1.0 - cd / cb * sb3)
                            rma = cb * cd * cd * ct * (xn1 * (1.0 - xn1) / 2.0 - cd / cb * sb3 * (xn1 - sd1) * (1.0 - xn1 - sd1) / 2.0)
                        Else
                            xn1 = wk / (cb * cd * ct) + cd / cb * sb3 * sd3
                            rma = cb * cd * cd * ct * xn1 * (1.0 - xn1) / 2.0
                        End If
                        rma = rma + 0.8 * ra1 * ft(1) * cd
                    Else
                        rma = 0.4 * cd * (2.0 * ra1 * ft(1) + qc - ss)
                    End If
                ElseIf ss < 0 Then
                    rma = 0.8 * ra1 * ft(1) * cd * (1.0 + ss / (2.0 * ra1 * ft(1)))
                ElseIf ss < qc + qs Then
                    wk = ss
                    If rtb = 1 And ss > 0.5 * qc Then
                        If ss > 0.5 * qc + qs Then
                            wk = ss - qs
                        Else
                            wk = 0.5 * qc
                        End If
                    End If
                    If wk < cb * cd * ct * sd1 Then
                        rma = wk * cd * (1.0 - wk / (cb * cd * ct)) / 2.0
                    ElseIf wk < cb * cd * sd2 * ct - 3.1415927F * sd3 * sd3 * cd * cd * ct / 4.0 Then
                        ' For a pipe the middle range steps xn1 up from sd1 by 0.01 until asg
                        ' exceeds wk or xn1 passes 0.99 − sd1, so the loop is bounded; the angle
                        ' comes from atan of wk_s/|wk_k| and is mirrored past π/2 when wk_k is
                        ' negative.
                        xn1 = sd1
                        Do
                            xn1 = xn1 + 0.01
                            wk_k = (1.0 - 2.0 * xn1) / sd3
                            wk_s = Math.Sqrt(1.0 - wk_k * wk_k)
                            If Math.Abs(wk_k) > 0.01 Then
                                ang = Math.Atan(wk_s / Math.Abs(wk_k))
                            Else
                                ang = 1.5707964F
                            End If
                            If wk_k < 0 Then ang = 3.1415927F - ang
                            asg = cb * cd * ct * (xn1 - cd / cb * sd3 * sd3 * (ang - wk_k * wk_s) / 4.0)
                            If asg > wk Then Exit Do
                            If xn1 > 0.99 - sd1 Then Exit Do
                        Loop
                        rma = cb * cd * cd * ct * (xn1 * (1.0 - xn1) / 2.0 - cd / cb * sd3 * sd3 * sd3 * wk_s * wk_s * wk_s / 12.0)
                    Else
                        xn1 = wk / (cb * cd * ct) + cd / cb * 3.1415927F * sb3 * sd3 / 4.0
                        rma = cb * cd * cd * ct * xn1 * (1.0 - xn1) / 2.0
                    End If
                    rma = rma + 0.8 * ra1 * ft(1) * cd
                Else
                    rma = 0.4 * cd * (2.0 * ra1 * ft(1) + qc - ss)
                End If
                resf(j, 28) = rma * 0.00001
            End If
        Next j
    End Sub

    ''' <summary>
    ''' Shear capacities. stress holds the loads, wk0 the steel sizes and wk1 the caller's wk3.
    ''' ka(j) is the share of width free of steel, set per layout; box and pipe layouts (bct = 1)
    ''' subtract row-1 tube sizes. resf 25 gets the concrete capacity, resf 27 the hoop capacity
    ''' from col_rqa and resf 29 the hoop ratio.
    ''' </summary>
    Private Sub col_153(datf1() As Single, dati1() As Integer, opt() As Integer,
                        ByRef resf As Single(,), ud() As Integer, kei_mat() As Integer,
                        stress As Single(,), wk0 As Single(,), wk1 As Single(,))
        Dim aa As Single, n As Single, sd As Single, weq As Single, atb As Single
        Dim ab As Single, bat As Single
        Dim kn(1) As Single, ka(1) As Single
        Dim kw As Single
        Dim bct As Integer, j As Integer

        bct = 0
        If opt(4) = 0 Then
            ka(0) = wk1(0, 0) - wk0(1, 0)
            ka(1) = wk1(1, 0) - wk0(0, 0)
        ElseIf opt(4) = 1 Then
            ka(0) = wk1(0, 0) - wk0(1, 0) - 0.5 * wk0(0, 1)
            ka(1) = wk1(1, 0) - wk0(0, 0)
        ElseIf opt(4) = 2 Then
            ka(0) = wk1(0, 0) - wk0(1, 0)
            ka(1) = wk1(1, 0) - wk0(0, 0) - 0.5 * wk0(1, 1)
        ElseIf opt(4) = 3 Then
            ka(0) = wk1(0, 0) - wk0(0, 1)
            ka(1) = wk1(1, 0) - wk0(0, 0)
        ElseIf opt(4) = 4 Then
            ka(0) = wk1(0, 0) - wk0(1, 0)
            ka(1) = wk1(1, 0) - wk0(1, 1)
        Else
            bct = 1
            ka(0) = wk1(0, 0) - wk0(1, 1)
            ka(1) = wk1(1, 0) - wk0(1, 0)
        End If
        ka(0) = ka(0) / wk1(0, 0)
        ka(1) = ka(1) / wk1(1, 0)
        '
        Call SRC6Mod.con_fs(kn)
        '
        For j = 0 To 1
            If ud(j) <> -1 Then
                If ud(j) = 0 Then
                    aa = wk1(j, 0)
                    n = wk1(j, 1)
                Else
                    aa = Math.Sqrt(3.1415927F * wk1(j, 1) * wk1(j, 1) / 4.0)
                    n = aa
                End If
                sd = wk1(j, 2)
                ' weq = 4/(M/(Q·d) + 1) from ML, QL and D − dt, clamped to 1..2: M/(Qd) of 1 gives
                ' 2 and of 3 gives 1. It stays 1 when QL is below UNT1, and for H/T layouts it is
                ' further limited to 3·ka.
                weq = 1.0
                If datf1(Dn1 * j + 7) > UNT1 Then
                    weq = datf1(Dn1 * j + 5) / (datf1(Dn1 * j + 7) * 0.01 * (n - sd))
                    weq = 4.0 / (weq + 1.0)
                    If weq < 1 Then
                        weq = 1
                    ElseIf weq > 2 Then
                        weq = 2
                    End If
                End If
                If bct = 0 Then
                    If ka(j) < weq / 3.0 Then weq = 3.0 * ka(j)
                    ' atb is b·(7/8)(D − dt); ab adds the steel as 15 × wk0 col 3 × (depth − col
                    ' 2) for the member lying in this direction, or 20 × width × col 2 otherwise;
                    ' tubes use 7.5 × steel area over a reduced width. resf 25 = 0.001(1 +
                    ' ab)·atb·weq·kn(0).
                    atb = aa * (n - sd) * 7.0 / 8.0
                    If opt(4) < 3 Or (opt(4) = 3 And j = 0) _
                    Or (opt(4) = 4 And j = 1) Then
                        ab = 15.0 * wk0(j, 3) * (wk0(j, 0) - wk0(j, 2)) / atb
                    Else
                        ab = (20.0 * wk0(j, 1)) * wk0(j, 2) / atb
                    End If
                Else
                    atb = aa * ka(j) * n * 0.75
                    ab = 7.5 * wk0(0, 4) / (aa * ka(j) * 0.75 * n)
                End If
                resf(j, 25) = 0.001 * (1.0 + ab) * atb * weq * kn(0)
            End If
        Next j

        ' Hoop area and short-term hoop strength; with user_mat 0 and either unit flag at 0 the
        ' strength is 3000.
        bat = bar_at(bar_use_s)
        If user_mat = 0 Then
            If unit_si = 0 Or unit_conv = 0 Then
                atb = 3000
            Else
                atb = bar_ft(kei_mat(bar_use_s), 1)
            End If
        Else
            atb = bar_ft(kei_mat(bar_use_s), 1)
        End If
        '
        For j = 0 To 1
            If ud(j) <> -1 Then
                If ud(j) = 0 Then
                    aa = wk1(j, 0)
                    n = wk1(j, 1)
                    If bct = 0 Then
                        resf(j, 29) = dati1(6 * j + 1) * bat / (0.1 * aa * dati1(6 * j + 2))
                    Else
                        resf(j, 29) = dati1(6 * j + 1) * bat / (0.1 * aa * ka(j) * dati1(6 * j + 2))
                    End If
                Else
                    aa = Math.Sqrt(3.1415927F * wk1(j, 1) * wk1(j, 1) / 4.0)
                    n = aa
                    resf(j, 29) = dati1(6 * j + 1) * bat / (0.1 * aa * dati1(6 * j + 2))
                End If
                Call col_rqa(bct, aa, n, wk1(j, 2), ka(j), kn(1), atb, resf(j, 29), kw)
                If kw > UNT1 Then resf(j, 27) = kw
            End If
        Next j
    End Sub

    ''' <summary>
    ''' Bar depth: cover dt_s plus 0.1 × (hoop entry of ai + half the main bar entry); with n2 &gt;
    ''' 0 a second layer is averaged in by count. col_dtf passes n1 = n2 = 0, so only the first
    ''' layer applies. dt_s 4, hoop index 0, main index 5 give 4 + 0.1·(11 + 14) = 6.5. Hoop indices
    ''' above 10 use hi_bar_data(0).
    ''' </summary>
    Private Sub bar_dtf(n1 As Integer, n2 As Integer, ByRef dt As Single)
        Dim dt1, dt2, dd As Single
        Dim ai(10) As Integer, aj(10) As Integer
        ai(0) = 11
        ai(1) = 14
        ai(2) = 18
        ai(3) = 21
        ai(4) = 25
        ai(5) = 28
        ai(6) = 33
        ai(7) = 36
        ai(8) = 40
        ai(9) = 43
        ai(10) = 47
        aj(0) = 10
        aj(1) = 13
        aj(2) = 16
        aj(3) = 19
        aj(4) = 22
        aj(5) = 25
        aj(6) = 29
        aj(7) = 32
        aj(8) = 35
        aj(9) = 38
        aj(10) = 41
        If bar_use_s > 10 Then
            dd = hi_bar_data(0)
        Else
            dd = ai(bar_use_s)
        End If
        dt1 = dt_s + 0.1 * (dd + 0.5 * ai(bar_use))
        If n2 > 0 Then
            dt2 = 1.5 * aj(bar_use)
            If dt2 < 31.25 Then dt2 = 31.25
            dt2 = dt1 + 0.1 * (dt2 + ai(bar_use))
            dt1 = (n1 * dt1 + n2 * dt2) / (n1 + n2)
        End If
        dt = dt1
    End Sub
    '
    Public Function col_method(xy As Integer, shape As Integer) As Integer
        ' Returns 1 for the direction without a steel member, Y in layout 3 and X in layout 4,
        ' else 0; col_152 uses it to pick how axial load is shared.
        Dim ires As Integer
        If shape = 3 And xy = 1 Then
            ires = 1
        ElseIf shape = 4 And xy = 0 Then
            ires = 1
        Else
            ires = 0
        End If
        Return ires
    End Function
    ''' <summary>
    ''' Writes one bar depth into the X and Y slots 2 and 16 of the array given; col_152 and
    ''' col_152_t pass col_150's working copy.
    ''' </summary>
    Private Sub col_dtf(ByRef datf As Single())
        Dim dt1 As Single
        Call bar_dtf(0, 0, dt1)
        datf(2) = dt1
        datf(16) = dt1
    End Sub
    '
    Public Sub col_rma(b As Single, d As Single, dt As Single, fc As Single, ft As Single, pt As Single, d1 As Single, b1 As Single, b2 As Single, b3 As Single, ByRef rma As Single)
        ' Allowable moment of a b × d rectangle with bar depth dt at axial force d1, given
        ' boundaries b1, b2, b3 from col_rna tested in that order. Forces are scaled by 1000 and
        ' the result by 0.00001.
        Dim qa As Single, n As Single, s As Single, y As Single
        Dim d1x As Single, b1x As Single, b2x As Single, b3x As Single
        Dim k As Single, rc As Single
        n = SRC6Mod.get_n(con_use)
        d1x = 1000.0 * d1
        b1x = 1000.0 * b1
        b2x = 1000.0 * b2
        b3x = 1000.0 * b3
        y = dt / d
        qa = b * d
        s = b * d * d
        ' Above b1 the ratio rc follows directly from d1; between b1 and b2 it is a quadratic
        ' root. Both use fc and add (0.5 − rc)·d1x·d.
        If d1x > b1x Then
            rc = (0.5 + n * pt) / (1.0 + 2.0 * n * pt - d1x / (qa * fc))
            rma = fc * s * (rc * rc - rc + 0.33 + (2.0 * rc * rc - 2.0 * rc + 2.0 * y * y - 2.0 * y + 1.0) * n * pt) / rc + (0.5 - rc) * d1x * d
        ElseIf d1x > b2x Then
            ' k is raised to UNT1 before the root so a slightly negative value cannot give NaN.
            k = 2.0 * n * pt - d1x / (qa * fc)
            k = k * k + 2.0 * n * pt
            If k < 0.001 Then k = UNT1
            rc = d1x / (qa * fc) - 2.0 * n * pt + Math.Sqrt(k)
            rma = fc * s * (0.33 * rc * rc * rc + (2.0 * rc * rc - 2.0 * rc + 2.0 * y * y - 2.0 * y + 1.0) * n * pt) / rc + (0.5 - rc) * d1x * d
        ElseIf d1x > b3x Then
            k = 2.0 * n * pt + n * d1x / (qa * ft)
            k = k * k + 2.0 * (n * pt + 0.9 * n * d1x / (qa * ft))
            If k < 0.001 Then k = UNT1
            rc = -n * d1x / (qa * ft) - 2.0 * n * pt + Math.Sqrt(k)
            rma = ft * s * (0.33 * rc * rc * rc + (2.0 * rc * rc - 2.0 * rc + 2.0 * y * y - 2.0 * y + 1.0) * n * pt) / (n * (1.0 - rc - y)) + (0.5 - rc) * d1x * d
        Else
            rma = (1.0 - 2.0 * y) * s * (pt * ft + 0.5 * d1x / qa)
        End If
        rma = rma * 0.00001
    End Sub

    ''' <summary>
    ''' Circular version: ux is the radius and xn1 = (ux − dt)/ux. Above b1 and at or below b3
    ''' closed forms apply; between them the angle t1 is found by bisection, between ttb and π or
    ''' between 0 and ttb.
    ''' </summary>
    Public Sub col_rma_en(d As Single, dt As Single, fc As Single, ft As Single, pg As Single, d1 As Single, b1 As Single, b2 As Single, b3 As Single, ttb As Single, ByRef rma As Single)
        Dim n As Single, ux As Single, xn1 As Single
        Dim d1x As Single, b1x As Single, b2x As Single, b3x As Single
        Dim t1 As Single, cs As Single, sn As Single, yn As Single
        Dim xn2 As Single, xn3 As Single
        n = SRC6Mod.get_n(con_use)
        d1x = 1000.0 * d1
        b1x = 1000.0 * b1
        b2x = 1000.0 * b2
        b3x = 1000.0 * b3
        ux = d / 2.0
        xn1 = (ux - dt) / ux
        If d1x > b1x Then
            Dim yn_kf1 As Single
            yn_kf1 = -(1.0 + n * pg) / (d1x / (fc * 3.1415927F * ux * ux) - n * pg - 1.0)
            rma = fc * ux * ux * ux / yn_kf1 * (0.7853981852531433 * (1.0 + 2.0 * n * pg * xn1 * xn1) + 3.1415927410125732 * (1.0 + n * pg) * (yn_kf1 - 1.0) * (yn_kf1 - 1.0)) - ux * d1x * (yn_kf1 - 1.0)
        ElseIf d1x > b2x Then
            xn2 = ttb
            xn3 = 3.1415927F
            Do
                t1 = (xn2 + xn3) / 2.0
                cs = Math.Cos(t1)
                sn = Math.Sin(t1)
                yn = fc * ux * ux / (1.0 - cs) * (0.33 * sn * (2.0 + cs * cs) - t1 * cs - n * pg * 3.1415927F * cs)
                ' If d1x exceeds the force at t1 by more than 100 the lower bound rises, if it
                ' falls short by more than 100 the upper bound drops; otherwise the moment at t1
                ' is taken. This loop also stops once the interval is below 0.00001.
                If (d1x - yn > 100.0) And xn3 - xn2 > 0.00001 Then
                    xn2 = t1
                ElseIf (d1x - yn < -100.0) And xn3 - xn2 > 0.00001 Then
                    xn3 = t1
                Else
                    rma = fc * ux * ux * ux / (1.0 - cs) * (t1 * (0.25 + cs * cs) - sn * cs * (1.08 + 0.17 * cs * cs) + n * 3.1415927F * pg * (0.5 * xn1 * xn1 + cs * cs)) + d1x * ux * cs
                    Exit Do
                End If
            Loop
        ElseIf d1x > b3x Then
            xn2 = 0.0
            xn3 = ttb
            Do
                t1 = (xn2 + xn3) / 2.0
                cs = Math.Cos(t1)
                sn = Math.Sin(t1)
                yn = ft * ux * ux / (n * (xn1 + cs)) * (0.33 * sn * (2.0 + cs * cs) - t1 * cs - n * pg * 3.1415927F * cs)
                If d1x - yn > 100.0 Then
                    xn2 = t1
                ElseIf d1x - yn < -100.0 Then
                    xn3 = t1
                Else
                    rma = ft * ux * ux * ux / (n * (xn1 + cs)) * (t1 * (0.25 + cs * cs) - sn * cs * (1.08 + 0.17 * cs * cs) + n * 3.1415927F * pg * (0.5 * xn1 * xn1 + cs * cs)) + d1x * ux * cs
                    Exit Do
                End If
            Loop
        Else
            rma = 1.5707963705062866 * ux * ux * ux * xn1 * (ft * pg + d1x / (3.1415927F * ux * ux))
        End If
        rma = rma * 0.00001

    End Sub

    ''' <summary>
    ''' Boundary forces for a rectangle: rnc is the smaller of s·fc and s·ft/n with s the
    ''' transformed area, rnt uses both bar faces (2·pt), and bn1, bn2, bn3 are where col_rma
    ''' changes formula. All are ×0.001.
    ''' </summary>
    Public Sub col_rna(b As Single, d As Single, dt As Single, fc As Single, ft As Single, pt As Single, ByRef bn1 As Single, ByRef bn2 As Single, ByRef bn3 As Single, ByRef rnc As Single, ByRef rnt As Single)
        Dim n As Single, s As Single, rd As Single
        n = SRC6Mod.get_n(con_use)
        s = b * d * (2.0 * n * pt + 1.0)
        rd = dt / d
        Dim ruta As Single
        ' ruta = (1 − dt/d)·n·fc/(ft + n·fc); dt/d 0.1, n 15, fc 70, ft 2000 give 0.9·1050/3050 ≈
        ' 0.31.
        ruta = (1.0 - rd) * n * fc / (ft + n * fc)
        If s * fc < s * ft / n Then
            rnc = s * fc
        Else
            rnc = s * ft / n
        End If
        rnt = -2.0 * ft * b * d * pt
        rd = dt / d
        bn1 = fc * b * d * (0.5 + n * pt)
        bn2 = fc * b * d * (0.5 * ruta * ruta + n * pt * (2.0 * ruta - 1.0)) / ruta
        bn3 = -ft * pt * b * d / (1.0 - rd)
        rnc = rnc * 0.001
        rnt = rnt * 0.001
        bn1 = bn1 * 0.001
        bn2 = bn2 * 0.001
        bn3 = bn3 * 0.001
    End Sub
    '
    Public Sub col_rna_en(d As Single, dt As Single, fc As Single, ft As Single, pg As Single, ByRef bn1 As Single, ByRef bn2 As Single, ByRef bn3 As Single, ByRef rnc As Single, ByRef rnt As Single, ByRef ttb As Single)
        ' Circular boundary forces: rnc and rnt use the full circle, rd is the offset of the
        ' limiting line from the centre with the same proportion as ruta in col_rna, and ttb its
        ' half angle, which col_rma_en takes as its bisection bound. Outputs are ×UNT1.
        Dim n As Single, rd As Single, ru As Single, yn_dc As Single, ruta As Single
        Dim t2 As Single, t3 As Single
        n = SRC6Mod.get_n(con_use)
        ru = d / 2.0
        yn_dc = (ru - dt) / ru
        rnc = 3.1415927F * ru * ru * (fc + pg * ft)
        rnt = -3.1415927F * ru * ru * pg * ft
        rd = ru - (1.0 - dt / d) * n * fc * d / (ft + n * fc)
        ruta = Math.Sqrt(ru * ru - rd * rd)
        ' For rd at or below zero the angle is taken past π/2.
        If rd > 0 Then
            ttb = Math.Atan(ruta / rd)
        Else
            ttb = Math.Atan(-ruta / rd) + 1.5707963705062866
        End If
        t2 = Math.Cos(ttb)
        t3 = Math.Sin(ttb)
        bn1 = 0.5 * fc * 3.1415927410125732 * ru * ru * (n * pg + 1.0)
        bn2 = fc * ru * ru / (1.0 - t2) * (0.33 * t3 * (2.0 + t2 * t2) - ttb * t2 - n * pg * 3.1415927F * t2)
        bn3 = -3.1415927F * ru * ru * ft * pg / (yn_dc + 1.0)
        rnc = rnc * UNT1
        rnt = rnt * UNT1
        bn1 = bn1 * UNT1
        bn2 = bn2 * UNT1
        bn3 = bn3 * UNT1
    End Sub
    ''' <summary>
    ''' Boundary forces with a tube: bn1, bn2, bn3 come from get_rna_t at depth ratios 1, 1 − sd1
    ''' and sd1, bn4 is the bar-only tension point, and bn1b is at rd1t = (1 − rd)·n·fc/(ft + n·fc).
    ''' All outputs are ×0.001.
    ''' </summary>
    Public Sub col_rna_t(shape As Integer, b As Single, d As Single, dt As Single, fc As Single, ft As Single, pt As Single, sd1 As Single, sb1 As Single, ByRef bn1 As Single, ByRef bn2 As Single, ByRef bn3 As Single, ByRef bn4 As Single, ByRef bn1b As Single, ByRef rnc As Single, ByRef rnt As Single)
        Dim rd3 As Single
        Dim n As Single, s As Single, rd As Single
        Dim bn1t As Single, bn2t As Single, bn3t As Single, bn4t As Single, rd1t As Single
        Dim sn_ad1 As Single, sn_ab1 As Single
        n = SRC6Mod.get_n(con_use)
        rd = dt / d
        sn_ad1 = 1.0 - 2.0 * sd1
        sn_ab1 = 1.0 - 2.0 * sb1
        rd1t = (1.0 - rd) * n * fc / (ft + n * fc)
        rd3 = 1
        bn1t = get_rna_t(shape, n, b, d, fc, pt, sd1, sb1, rd, rd3)
        rd3 = 1.0 - sd1
        bn2t = get_rna_t(shape, n, b, d, fc, pt, sd1, sb1, rd, rd3)
        rd3 = sd1
        bn3t = get_rna_t(shape, n, b, d, fc, pt, sd1, sb1, rd, rd3)
        ' With sd1 below rd1t, bn3 is rescaled by ft·sd1/(n·fc·(1 − rd − sd1)).
        If rd3 < rd1t Then
            bn3t = bn3t * ft * rd3 / (n * fc * (1.0 - rd - rd3))
        End If
        bn4t = -b * d * pt * ft / (1.0 - rd)
        bn1b = get_rna_t(shape, n, b, d, fc, pt, sd1, sb1, rd, rd1t)

        s = b * d * (1.0 + 2.0 * n * pt)

        ' The tube outline is removed from the transformed area: b·d·(1 − 2sb1)(1 − 2sd1) for a
        ' box, a circle of diameter b(1 − 2sb1) for a pipe.
        If shape = 1 Then
            s = s - b * d * sn_ab1 * sn_ad1
        Else
            s = s - 3.1415927F * b * b * sn_ab1 * sn_ab1 / 4.0
        End If
        If s * fc < s * ft / n Then
            rnc = s * fc
        Else
            rnc = s * ft / n
        End If
        rnt = -2.0 * ft * b * d * pt

        rnc = rnc * 0.001
        rnt = rnt * 0.001
        bn1 = bn1t * 0.001
        bn2 = bn2t * 0.001
        bn3 = bn3t * 0.001
        bn4 = bn4t * 0.001
        bn1b = bn1b * 0.001
End Sub

''' <summary>
''' Axial force at depth ratio xn1: concrete term 0.5·xn1 and bar term n·pt(2 − 1/xn1), less the
''' tube part in four ranges (before it, across it, past it, beyond the section), times b·d·fc.
''' </summary>
Private Function get_rna_t( _
        shape As Integer, _
        n As Single, b As Single, d As Single, fc As Single, pt As Single, _
        sd1 As Single, sb1 As Single, rd1 As Single, xn1 As Single _
    ) As Single

    Dim ka As Single, surd1 As Single
    Dim rd2, rd3, ung1 As Single
    Dim rd4, rd5, rd6 As Single

    ka = 1.0 - 2.0 * rd1
    rd3 = 1.0 - sd1
    rd4 = 1.0 - 2.0 * sd1
    surd1 = 1.0 - 2.0 * sb1
    If shape = 1 Then
        If 0 < xn1 And xn1 < sd1 Then
            rd2 = 0.5 * xn1 + n * pt * (2.0 - 1.0 / xn1)
        ElseIf xn1 < rd3 Then
            rd2 = 0.5 * xn1 + n * pt * (2.0 - 1.0 / xn1) - d / b * surd1 * (xn1 - sd1) * (xn1 - sd1) / (2.0 * xn1)
        ElseIf xn1 < 1 Then
            rd2 = 0.5 * xn1 + n * pt * (2.0 - 1.0 / xn1) - d / b * rd4 * surd1 * (1.0 - 1.0 / (2.0 * xn1))
        Else
            rd2 = (1.0 + 2.0 * n * pt) * (1.0 - 1.0 / (2.0 * xn1)) - d / b * rd4 * surd1 * (1.0 - 1.0 / (2.0 * xn1))
        End If
    Else
        If 0 < xn1 And xn1 < sd1 Then
            rd2 = 0.5 * xn1 + n * pt * (2.0 - 1.0 / xn1)
        ElseIf xn1 < rd3 Then
            ' rd5 = (1 − 2xn1)/(1 − 2sd1) places the line within the pipe, +1 and −1 at its edges;
            ' ung1 is π/2 at the centre and mirrored past it when rd5 is negative, and rd6 is set
            ' to 0 near the edges to keep the root real.
            rd5 = (1.0 - 2.0 * xn1) / rd4
            If (1.0 - Math.Abs(rd5)) > 0.001 Then
                rd6 = Math.Sqrt(1.0 - rd5 * rd5)
            Else
                rd6 = 0
            End If
            If Math.Abs(rd5) > 0.001 Then
                ung1 = Math.Atan(rd6 / Math.Abs(rd5))
                If rd5 < 0 Then ung1 = ung1 * -1 + 3.1415927F
            Else
                ung1 = 1.5707964F
            End If
            rd2 = 0.5 * xn1 + n * pt * (2.0 - 1.0 / xn1) - d / b * rd4 * rd4 * rd4 * (rd6 * (2.0 + rd5 * rd5) / 3.0 - ung1 * rd5) / (8.0 * xn1)
        ElseIf xn1 < 1 Then
            rd2 = 0.5 * xn1 + n * pt * (2.0 - 1.0 / xn1) - d / b * rd4 * rd4 * 0.785 * (1.0 - 1.0 / (2.0 * xn1))
        Else
            rd2 = (1.0 + 2.0 * n * pt) * (1.0 - 1.0 / (2.0 * xn1)) - d / b * rd4 * rd4 * 0.785 * (1.0 - 1.0 / (2.0 * xn1))
        End If
    End If
    rd2 = rd2 * b * d * fc
    Return rd2
End Function

    ''' <summary>
    ''' Moment with a tube at axial force d1. Below b4 bars only; up to b3 rectangle closed forms,
    ''' in ft below bn1b and fc above; up to b2 bisection; above that closed forms for xc with the
    ''' tube area qa removed, ×π/4 for a pipe. Result ×0.00001.
    ''' </summary>
    Public Sub col_rma_t(shape As Integer, b As Single, d As Single, dt As Single, fc As Single, ft As Single, pt As Single, d1 As Single, sd1 As Single, sb1 As Single, b1 As Single, b2 As Single, b3 As Single, b4 As Single, b1b As Single, ByRef rma As Single)
        Dim qa, xn2, qbb1, qbb2 As Single
        Dim n As Single, rd As Single
        Dim sn_ad1 As Single
        Dim w_kc As Single, xc As Single, w_qp As Single
        Dim b1x, b2x, b3x, b4x, b1bx, qbb, pw, d1x As Single
        n = SRC6Mod.get_n(con_use)
        d1x = 1000.0 * d1
        b1x = 1000.0 * b1
        b2x = 1000.0 * b2
        b3x = 1000.0 * b3
        b4x = 1000.0 * b4
        b1bx = 1000.0 * b1b
        rd = dt / d
        sn_ad1 = 1.0 - sd1
        w_qp = (1.0 - rd) * n * fc / (ft + n * fc)
        If d1x < b4x Then
            qbb = (1.0 - 2.0 * rd) * b * d * d * (pt * ft + 0.5 * d1x / (b * d))
        ElseIf d1x < b3x Then
            If d1x < b1bx Then
                w_kc = n * (2.0 * pt + d1x / (ft * b * d))
                xc = -w_kc + Math.Sqrt(w_kc * w_kc + 2.0 * n * (pt + d1x * (1.0 - rd) / (b * d * ft)))
                qbb = ft * b * d * d * (0.33 * xc * xc * xc + n * pt * (2.0 * xc * xc - 2.0 * xc + 2.0 * rd * rd - 2.0 * rd + 1.0)) / (n * (1.0 - xc - rd)) + d1x * d * (0.5 - xc)
            Else
                w_kc = 2.0 * n * pt - d1x / (fc * b * d)
                xc = -w_kc + Math.Sqrt(w_kc * w_kc + 2.0 * n * pt)
                qbb = fc * b * d * d * (0.33 * xc * xc * xc + n * pt * (2.0 * xc * xc - 2.0 * xc + 2.0 * rd * rd - 2.0 * rd + 1.0)) / xc + d1x * d * (0.5 - xc)
            End If
        ElseIf d1x < b2x Then
            Dim xa As Single, xb As Single
            If d1x < b1bx Then
                xa = sd1
                xb = w_qp
            Else
                xa = w_qp
                xb = sn_ad1
            End If
            ' The bisection narrows xa..xb, sd1..w_qp or w_qp..1 − sd1 by the side of bn1b, until
            ' get_rna_t at the midpoint is within 100 of d1x; the matching get_rma_t value is the
            ' moment. Below bn1b both are rescaled to the bar stress.
            Do
                xn2 = (xa + xb) / 2.0
                qbb2 = get_rna_t(shape, n, b, d, fc, pt, sd1, sb1, rd, xn2)
                qbb1 = get_rma_t(shape, n, b, d, fc, pt, sd1, sb1, rd, xn2)
                If d1x < b1bx Then
                    qbb2 = qbb2 * ft * xn2 / (n * fc * (1.0 - rd - xn2))
                    qbb1 = qbb1 * ft * xn2 / (n * fc * (1.0 - rd - xn2))
                End If
                pw = qbb2 - d1x
                If pw > 100 Then
                    xb = xn2
                ElseIf pw < -100 Then
                    xa = xn2
                Else
                    qbb = qbb1
                    Exit Do
                End If
            Loop Until False
        ElseIf d1x < b1x Then
            qa = d * (1.0 - 2.0 * sd1) * (1.0 - 2.0 * sb1) / b
            If shape = 2 Then qa = qa * 3.1415927F / 4.0
            w_kc = d1x / (b * d * fc) - 2.0 * n * pt + qa
            xc = w_kc + Math.Sqrt(w_kc * w_kc - qa + 2.0 * n * pt)
            qbb = get_rma_t(shape, n, b, d, fc, pt, sd1, sb1, rd, xc)
        Else
            qa = d / b * (1.0 - 2.0 * sd1) * (1.0 - 2.0 * sd1)
            If shape = 2 Then qa = qa * 3.1415927F / 4.0
            w_kc = 1.0 + 2.0 * n * pt - qa
            xc = 0.5 * w_kc / (w_kc - d1x / (b * d * fc))
            qbb = get_rma_t(shape, n, b, d, fc, pt, sd1, sb1, rd, xc)
        End If
        rma = qbb * 0.00001

    End Sub
    '
    Private Function get_rma_t( _
        shape As Integer, n As Single, b As Single, d As Single, fc As Single, pt As Single, _
        sd1 As Single, sb1 As Single, rd1 As Single, xn1 As Single _
    ) As Single

    ' Moment partner of get_rna_t at the same depth ratio: concrete (3 − 2xn1)xn1/12 and bars
    ' n·pt·ka²/(2xn1), less the tube part in the same four ranges, times b·d²·fc.
    Dim ka As Single, qa_kb As Single, qa_ka As Single
    Dim rd3 As Single, rd4 As Single
    Dim rd6 As Single
    Dim ung2 As Single, dv_ki As Single, qa_kr As Single

    ka = 1.0 - 2.0 * rd1
    rd3 = 1.0 - sd1
    rd4 = 1.0 - 2.0 * sd1
    rd6 = 1.0 - 2.0 * sb1
    dv_ki = d / b

    If shape = 1 Then
        If 0 < xn1 And xn1 < sd1 Then
            qa_ka = (3.0 - 2.0 * xn1) * xn1 / 12.0 + n * pt * ka * ka / (2.0 * xn1)
        ElseIf xn1 < rd3 Then
            qa_ka = (3.0 - 2.0 * xn1) * xn1 / 12.0 + n * pt * ka * ka / (2.0 * xn1) - dv_ki * rd6 * (xn1 - sd1) * (xn1 - sd1) * (0.5 - (xn1 + 2.0 * sd1) / 3.0) / (2.0 * xn1)
        ElseIf xn1 < 1 Then
            qa_ka = (3.0 - 2.0 * xn1) * xn1 / 12.0 + n * pt * ka * ka / (2.0 * xn1) - dv_ki * (rd6 * rd4 * rd4 * rd4) / (12.0 * xn1)
        Else
            qa_ka = (0.167 + n * pt * ka * ka) / (2.0 * xn1) - dv_ki * (rd6 * rd4 * rd4 * rd4) / (12.0 * xn1)
        End If
    Else
        If 0 < xn1 And xn1 < sd1 Then
            qa_ka = (3.0 - 2.0 * xn1) * xn1 / 12.0 + n * pt * ka * ka / (2.0 * xn1)
        ElseIf xn1 < rd3 Then
            qa_kr = (1.0 - 2.0 * xn1) / rd4
            If (1.0 - Math.Abs(qa_kr)) > 0.001 Then
                qa_kb = Math.Sqrt(1.0 - qa_kr * qa_kr)
            Else
                qa_kb = 0
            End If
            If Math.Abs(qa_kr) > 0.001 Then
                ung2 = Math.Atan(qa_kb / Math.Abs(qa_kr))
                If qa_kr < 0 Then ung2 = ung2 * -1 + 3.1415927F
            Else
                ung2 = 1.5707964F
            End If
            qa_ka = (3.0 - 2.0 * xn1) * xn1 / 12.0 + n * pt * ka * ka / (2.0 * xn1) - dv_ki * rd4 * rd4 * rd4 * rd4 * (ung2 + Math.Sin(2.0 * ung2) * (qa_kr * qa_kr - 2.5) / 3.0) / (64.0 * xn1)
        ElseIf xn1 < 1 Then
            qa_ka = (3.0 - 2.0 * xn1) * xn1 / 12.0 + n * pt * ka * ka / (2.0 * xn1) - dv_ki * rd4 * rd4 * rd4 * rd4 * 0.049 / xn1
        Else
            qa_ka = (0.167 + n * pt * ka * ka) / (2.0 * xn1) - dv_ki * (rd4 * rd4 * rd4 * rd4) * 0.049 / xn1
        End If
    End If
    qa_ka = qa_ka * b * d * d * fc
    Return qa_ka
    End Function
    '
    Private Sub col_rqa(shape As Integer, b As Single, d As Single, dt As Single, b1 As Single, fs As Single, ft As Single, pw As Single, ByRef rqa As Single)
        ' Shear from concrete stress fs, hoop strength ft and ratio pw. Shape 0 (H/T) caps pw at
        ' 0.006 and takes the smaller of fs + 0.5·ft·pw and 2·b1·fs + ft·pw over b·0.875(d − dt);
        ' shape 1 caps pw at 0.012 and uses b·b1·0.75·d. Result ×0.001.
        Dim w_qwy As Single, qa1, qa2 As Single
        w_qwy = pw
        If shape = 0 Then
            If w_qwy > 0.006 Then w_qwy = 0.006
            qa1 = 0.001 * b * (d - dt) * 0.875 * (fs + 0.5 * ft * w_qwy)
            qa2 = 0.001 * b * (d - dt) * 0.875 * (2.0F * b1 * fs + ft * w_qwy)
            If qa1 < qa2 Then
                rqa = qa1
            Else
                rqa = qa2
            End If
        Else
            If w_qwy > 0.012 Then w_qwy = 0.012
            rqa = 0.001 * b * b1 * 0.75 * d * (fs + 0.5 * ft * w_qwy)
        End If
    End Sub
    '
    ' データの書込み
    '
    Public Function col_170(datf1 As Single(), datf2 As Single(,), dati1 As Integer(), dati2 As Integer(), _
                             resf As Single(,), opt As Integer(), ud As Integer(), title As String, kei_mat() As Integer, n As Integer, Optional flag As Integer = 0) As Integer
        ' Writes record n to the work file. flag 0 first recomputes with col_150 and writes
        ' nothing if that fails; imports pass 1 so values are stored as read. Order must match
        ' col_ref: datf1 37 down to 28, then 0 to 27, datf2, resf (126 Singles), then dati1,
        ' dati2, opt, ud and kei_mat as 47 Shorts; a value outside the Short range raises an
        ' overflow.
        Dim iret As Integer, i As Integer, j As Integer
        iret = 1
        If flag = 0 Then
            If 0 = col_150(datf1, datf2, dati1, dati2, resf, opt, ud, kei_mat) Then
                iret = 0
                Exit Function
            End If
        End If
        ' File number 1 is fixed, so no other code may hold that number open while a record is
        ' written or read.
        FileOpen(1, SRC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Write, OpenShare.Default)
        Call SRC6Mod.title_fil(title, 0, (n - 1) * SRC6Mod.datsize + 1)
        For i = Dn1max To 28 Step -1
            FilePut(1, datf1(i))
        Next i
        For i = 0 To 27
            FilePut(1, datf1(i))
        Next i
        For i = 0 To 1
            For j = 0 To 7
                FilePut(1, datf2(i, j))
            Next
        Next
        For i = 0 To 1
            For j = 0 To Rn
                FilePut(1, resf(i, j))
            Next
        Next
        For i = 0 To Sn1max
            Dim w_i As Short = CShort(dati1(i))
            FilePut(1, w_i)
        Next
        For i = 0 To 5
            Dim w_i As Short = CShort(dati2(i))
            FilePut(1, w_i)
        Next
        For i = 0 To Optmax
            Dim w_i As Short = CShort(opt(i))
            FilePut(1, w_i)
        Next
        For i = 0 To 1
            Dim w_i As Short = CShort(ud(i))
            FilePut(1, w_i)
        Next
        For i = 0 To 10
            Dim w_i As Short = CShort(kei_mat(i))
            FilePut(1, w_i)
        Next

        FileClose(1)

        iret = 1
        Return iret
    End Function
    ' データの読込み
    '
    Public Function col_ref(ByRef datf1 As Single(), ByRef datf2 As Single(,), ByRef dati1 As Integer(), ByRef dati2 As Integer(), _
                             ByRef resf As Single(,), ByRef opt As Integer(), ByRef ud As Integer(), ByRef title As String, ByRef kei_mat() As Integer, n As Integer) As Integer
        ' Reads record n in the order col_170 wrote it, widening Shorts back into the Integer
        ' arrays, which must already have col_170's sizes. Returns 1.
        Dim iret As Integer, i As Integer, j As Integer

        FileOpen(1, SRC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call SRC6Mod.title_fil(title, 1, (n - 1) * SRC6Mod.datsize + 1)
        For i = Dn1max To 28 Step -1
            FileGet(1, datf1(i))
        Next i
        For i = 0 To 27
            FileGet(1, datf1(i))
        Next i
        For i = 0 To 1
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next
        Next
        For i = 0 To 1
            For j = 0 To Rn
                FileGet(1, resf(i, j))
            Next
        Next
        Dim w_i As Short
        For i = 0 To Sn1max
            FileGet(1, w_i)
            dati1(i) = w_i
        Next
        For i = 0 To 5
            FileGet(1, w_i)
            dati2(i) = w_i
        Next
        For i = 0 To Optmax
            FileGet(1, w_i)
            opt(i) = w_i
        Next
        For i = 0 To 1
            FileGet(1, w_i)
            ud(i) = w_i
        Next
        For i = 0 To 10
            FileGet(1, w_i)
            kei_mat(i) = w_i
        Next
        '
        FileClose(1)
        iret = 1
        Return iret

    End Function
    '複数データ等: 初期化サブルーチン
    '
    Public Sub col_init(ByRef datf1 As Single(), ByRef datf2 As Single(,), ByRef dati1 As Integer(), ByRef dati2 As Integer(),
                         ByRef resf As Single(,), ByRef opt As Integer(), ByRef ud As Integer(), ByRef title As String, ByRef kei_mat() As Integer)
        ' Resets one record: zero sizes and loads, factor 2 in slots 12 and 26 (i mod 14 = 12),
        ' strength 21, cover 40, slots 30 and 31 at 1; two bars and two hoops at pitch 100 per
        ' direction; both directions on, main size index 4 (D22), web bending on. Slots 32 to 37
        ' of datf1 are left as they are.
        Dim i As Integer, j As Integer
        For i = 0 To 27
            If i Mod 14 = 12 Then
                datf1(i) = 2.0!
            Else
                datf1(i) = 0.0!
            End If
        Next
        datf1(28) = 21.0!
        datf1(29) = 40.0!
        datf1(30) = 1.0!
        datf1(31) = 1.0!
        '
        For i = 0 To 11
            If i Mod 6 < 2 Then
                dati1(i) = 2
            ElseIf i Mod 6 = 2 Then
                dati1(i) = 100
            Else
                dati1(i) = 0
            End If
        Next
        '
        For i = 0 To 1
            For j = 0 To 7
                datf2(i, j) = 0.0
            Next
        Next
        For i = 0 To 5
            dati2(i) = 0
        Next
        For i = 0 To Optmax
            opt(i) = 0
        Next
        opt(1) = 1
        opt(2) = 1
        opt(6) = 4
        opt(9) = 1
        '
        For i = 0 To 1
            For j = 0 To Rn
                resf(i, j) = 0.0
            Next
        Next
        title = ""
    End Sub
    '
    '柱表示データ
    '
    Public Sub col_dsp(resf As Single(,), opt As Integer(), ByRef dsp_flag() As Integer, max_dsp As Integer)
        ' Builds 28 display strings and warning flags: even j is X, odd j is Y, and j\2 picks the
        ' row. Rows 0 to 3 show NS+, NS−, MS and rQd, 4 to 9 the ratios 22 to 27 with flag 1 above
        ' 1.00, 10 to 12 the short-term steel moment and concrete capacities, 13 the hoop ratio in
        ' percent; j = 9 shows resf(1, 22). With resf 0 to 5 all zero everything stays blank.
        Dim w_s As Single, w_s1, w_i, i, j, k As Integer
        For k = 0 To max_dsp
            m_dsp(k) = ""
            dsp_flag(k) = 0
        Next
        '
        j = 0
        w_s = 0.0
        Do While j < 2
            For i = 0 To 5
                w_s = w_s + System.Math.Abs(resf(j, i))
            Next i
            j = j + 1
        Loop
        If w_s < 0.001 Then Exit Sub

        For j = 0 To 27
            w_s1 = j Mod 2
            w_i = j \ 2
            If w_s1 = 0 And opt(1) = 0 Then
            ElseIf w_s1 = 1 And opt(2) = 0 Then
            Else
                If w_i <= 1 Then
                    m_dsp(j) = SRC6Mod.float_to_int_to_str(resf(w_s1, 1 + w_i))
                ElseIf w_i = 2 Then
                    m_dsp(j) = SRC6Mod.float_to_int_to_str(resf(w_s1, 4))
                ElseIf w_i = 3 Then
                    m_dsp(j) = SRC6Mod.float_to_int_to_str(resf(w_s1, 7))
                ElseIf w_i <= 9 Then
                    m_dsp(j) = Format(resf(w_s1, 18 + w_i), "#0.00")
                    If resf(w_s1, 18 + w_i) > 1.0 Then
                        dsp_flag(j) = 1
                    End If
                ElseIf w_i = 10 Then
                    m_dsp(j) = SRC6Mod.float_to_int_to_str(resf(w_s1, 11))
                ElseIf w_i = 11 Then
                    m_dsp(j) = SRC6Mod.float_to_int_to_str(resf(w_s1, 19))
                ElseIf w_i = 12 Then
                    m_dsp(j) = SRC6Mod.float_to_int_to_str(-resf(w_s1, 18))
                Else
                    m_dsp(j) = Format(100.0 * resf(w_s1, 29), "#0.00")
                End If
            End If
        Next j
    End Sub
    '
    ' 部材耐力表データのプリント
    '
    Public Function col_180(ByVal g As Graphics) As Integer
        ' Prints one page. Records run from pr_data_count to np, the last record or, when
        ' pr_some_data is 1, the last one marked in onoff. After pr_yn records a column either the
        ' second column starts (nc = 1) or, for a one-column layout or a full second column, the
        ' next record number is returned for the following page. Returns 0 when done.
        Dim wf(Dn1max) As Single, opt(Optmax) As Integer
        Dim datf2(1, 7) As Single
        Dim dati1(Sn1max) As Integer, dati2(5) As Integer, w_i, np, nd, nc As Integer
        Dim i, w_l, w_d_c As Integer
        Dim ud(1) As Integer, kei_mat(10) As Integer
        Dim resf(1, Rn) As Single
        Dim title As String
        w_l = pr_page_count
        w_d_c = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, w_l)
        If w_l = 1 Then
            Call pr_caption_print(g)
        End If
        nc = 0
        nd = 0
            If (pr_some_data = 0) Then
                np = SRC6Mod.counter
            Else
                np = 0
                For i = 1 To SRC6Mod.counter
                    If onoff(i) = 1 Then np = i
                Next
            End If
            For i = w_d_c To np
                w_i = 1
                If pr_some_data = 1 Then w_i = onoff(i)
                If w_i <> 0 Then
                    w_i = col_ref(wf, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, i)
                    If w_i > 0 Then
                        Call col_181(g, wf, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
                        nd = nd + 1

                        ' The page break is considered only while records remain, so the last
                        ' record never forces an empty page.
                        If i < np And nd = pr_yn Then
                            nd = 0
                            If (pr_xn = 1 Or nc = 1) Then
                                col_180 = i + 1
                                Exit Function
                            Else
                                nc = 1
                            End If
                        End If
                        pr_set_info(nc, nd)
                    Else
                        col_180 = 0
                        Exit Function
                    End If
                End If
            Next
        col_180 = 0
    End Function
    '
    '         部材耐力表データ出力
    '
    '---------------------pr_data------------------
    Public Sub col_181(ByVal g As Graphics, datf1 As Single(), datf2 As Single(,), dati1 As Integer(), dati2 As Integer(), resf As Single(,), opt As Integer(), ud As Integer(), title As String, kei_mat() As Integer)
        ' Draws one record's table: labels at the left, X values at column 16 or 18 and Y 16
        ' characters further, rQd method and materials from column 50. pp raises w_j and returns
        ' it, so each call with pp(w_j) prints one row lower; the first lands on row 2. datf1 14
        ' and 15 are refilled from X as in col_150, changing the caller's array.
        Dim stl_s(6) As Single, lgsnch(3) As String
        Dim i, j, k, w_i, w_n, w_dc, bct As Integer
        Dim w_j As Single, w_d_c As Single
        Dim w_str As String
        Dim dd(7) As Single
        Dim w_font As Font = New Font(SRC6Mod.pr_font_name, SRC6Mod.pr_font_size1)
        pr_scale_x = 1.0
        pr_scale_y = 1.0
        Call pr_title_print(g, title, 0)  ' "断面性能表" 表示

        Call pr_box(g, 0.0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)


        w_dc = 16
        w_d_c = 4.0
        Call pr_print1(g, w_font, 1.0, 22.0, "X方向")
        Call pr_print1(g, w_font, 1.0, 38.0, "Y方向")
        Call pr_print1(g, w_font, 2.0, 2.0, "断面")
        Call pr_print1(g, w_font, 3.0, 2.0, "主筋")
        Call pr_print1(g, w_font, 4.0, 2.0, "HOOP")
        Call pr_print1(g, w_font, 5.0, 2.0, "鉄骨部材")
        Call pr_print1(g, w_font, 7.0, 0.0, "長期 NL")
        Call pr_print1(g, w_font, 8.0, w_d_c, "sMo")
        Call pr_print1(g, w_font, 9.0, w_d_c, "rNc, rNt")
        Call pr_print1(g, w_font, 10.0, w_d_c, " ML  (検定)")
        Call pr_print1(g, w_font, 11.0, w_d_c, " QL  (検定)")
        Call pr_print1(g, w_font, 12.0, 0.0, "短期 NE")
        Call pr_print1(g, w_font, 13.0, w_d_c, " ME")
        Call pr_print1(g, w_font, 14.0, w_d_c, " NS+, NS-")
        Call pr_print1(g, w_font, 15.0, w_d_c, "sMo")
        Call pr_print1(g, w_font, 16.0, w_d_c, "rNc, rNt")
        Call pr_print1(g, w_font, 17.0, w_d_c, " MS+ (検定)")
        Call pr_print1(g, w_font, 18.0, w_d_c, " MS- (検定)")
        Call pr_print1(g, w_font, 19.0, 0.0, "短期 QS,  QE")
        Call pr_print1(g, w_font, 20.0, w_d_c, "sQa, rQa")
        Call pr_print1(g, w_font, 21.0, w_d_c, "sQd  (検定)")
        Call pr_print1(g, w_font, 22.0, w_d_c, "rQd  (検定)")


        If opt(0) = 0 Then
            datf1(14) = datf1(1)
            datf1(15) = datf1(0)
        Else
            datf1(15) = datf1(1)
        End If

        ' Section row: width × depth, or diameter with φ; a switched-off direction prints empty.
        w_j = 1
        w_d_c = 18
        For i = 0 To 1
            If ud(i) = -1 Then
                lgsnch(i) = ""
            Else
                If opt(0) = 0 Then
                    lgsnch(i) = Format(datf1((i * Dn1)), "#####0") & " x " & Format(datf1((i * Dn1 + 1)), "#####0")
                Else
                    lgsnch(i) = Format(datf1((i * Dn1 + 1)), "#####0") & "φ"
                End If
            End If
        Next i
        Call pr_print2(g, w_font, pp(w_j), w_d_c, lgsnch(0), w_d_c + w_dc, lgsnch(1))
        ' A circle prints the larger bar count in both columns.
        For i = 0 To 1
            If opt(0) = 0 Then
                lgsnch(i) = CStr(dati1((i * 6))) & "-" & bar_d_c(opt(6))
            Else
                If dati1(0) > dati1(6) Then
                    w_n = dati1(0)
                Else
                    w_n = dati1(6)
                End If
                lgsnch(i) = CStr(w_n) & "-" & bar_d_c(opt(6))
            End If
        Next i
        Call pr_print2(g, w_font, pp(w_j), w_d_c, lgsnch(0), w_d_c + w_dc, lgsnch(1))
        For i = 0 To 1
            If ud(i) <> -1 Then
                lgsnch(i) = CStr(dati1((i * 6 + 1)))
                lgsnch(i) = lgsnch(i) & "-" & bar_d_c(opt(7))
                lgsnch(i) = lgsnch(i) & "@" & CStr(dati1((i * 6 + 2)))
            Else
                lgsnch(i) = ""
            End If
        Next i
        Call pr_print2(g, w_font, pp(w_j), w_d_c, lgsnch(0), w_d_c + w_dc, lgsnch(1))
        ' bct is 1 for box, 2 for pipe and 0 for H/T; w_i = 0 marks layouts 5 and 7, which print
        ' "( 被覆型 )".
        bct = 0
        w_i = 1
        If opt(4) = 5 Or opt(4) = 6 Then
            bct = 1
            If opt(4) = 5 Then w_i = 0
        ElseIf opt(4) = 7 Or opt(4) = 8 Then
            bct = 2
            If opt(4) = 7 Then w_i = 0
        End If
        For i = 0 To 3
            lgsnch(i) = ""
        Next i
        ' H/T members print the catalogue shape from stl_shp for kinds below 3 or the stored
        ' plates otherwise, prefixed H-/T-, or BH-/BT- for kind 3; the four sizes are split over
        ' two rows.
        If bct = 0 Then
            For j = 0 To 1
                If j = 0 And opt(4) = 4 Then
                ElseIf j = 1 And opt(4) = 3 Then
                Else
                    If dati2(j) <> 3 Then
                        If dati2(j) < 3 Then
                            Call SRC6Mod.stl_shp(dati2(2 + j), dd, stl_s)
                        Else
                            For k = 0 To 3
                                dd(k) = datf2(j, k)
                            Next k
                        End If
                        If opt(4) = 1 And j = 1 Or opt(4) = 2 And j = 0 Then
                            w_str = "T-"
                        Else
                            w_str = "H-"
                        End If
                    Else
                        For k = 0 To 3
                            dd(k) = datf2(j, k)
                        Next k
                        If opt(4) = 1 And j = 1 Or opt(4) = 2 And j = 0 Then
                            w_str = "BT-"
                        Else
                            w_str = "BH-"
                        End If
                    End If
                    lgsnch(2 * j) = w_str & SRC6Mod.float_to_str(dd(0), 0) & "x" & SRC6Mod.float_to_str(dd(1), 0)
                    lgsnch(2 * j + 1) = "x" & SRC6Mod.float_to_str(dd(2), 0) & "x" & SRC6Mod.float_to_str(dd(3), 0)
                End If
            Next j
            Call pr_print2(g, w_font, pp(w_j), w_d_c, lgsnch(0), w_d_c + w_dc, lgsnch(2))
            Call pr_print2(g, w_font, pp(w_j), w_d_c, lgsnch(1), w_d_c + w_dc, lgsnch(3))
        Else
            If bct = 1 Then
                lgsnch(0) = "□-" & SRC6Mod.float_to_str(datf2(0, 0), 0) _
                    & "x" & SRC6Mod.float_to_str(datf2(0, 1), 0) _
                    & "x" & SRC6Mod.float_to_str(datf2(0, 2), 0)
                If datf2(0, 3) > 0.01 Then
                    lgsnch(0) = lgsnch(0) & "x" _
                    & SRC6Mod.float_to_str(datf2(0, 3), 0)
                End If
            Else
                lgsnch(0) = "○-" & SRC6Mod.float_to_str(datf2(0, 0), 0) & "x" & SRC6Mod.float_to_str(datf2(0, 1), 0)
            End If
            If w_i = 0 Then
                lgsnch(1) = "( 被覆型 )"
            Else
                lgsnch(1) = "( 充填被覆型 )"
            End If
            Call pr_print1(g, w_font, pp(w_j), w_d_c, lgsnch(0))
            Call pr_print1(g, w_font, pp(w_j), w_d_c, lgsnch(1))
        End If
        ' Value rows start after the steel rows; w_d_c is the X column and w_dc the step to Y.
        w_d_c = 16
        w_j = w_j + 1
        For i = 0 To 1
            If ud(i) <> -1 Then
                lgsnch(i) = col_182(resf(i, 0))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i
        w_j = w_j + 1
        For i = 0 To 1
            If ud(i) <> -1 Then
                lgsnch(i) = col_182(resf(i, 10))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i

        w_j = w_j + 1
        For i = 0 To 1
            If ud(i) <> -1 Then
                lgsnch(i) = col_182(resf(i, 16))
                lgsnch(i) = lgsnch(i) & "," & col_182(-resf(i, 15))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i

        w_j = w_j + 1
        For i = 0 To 1
            If ud(i) <> -1 Then
                lgsnch(i) = col_182(resf(i, 3)) + col_183(resf(i, 22))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i
        w_j = w_j + 1
        For i = 0 To 1
            If ud(i) <> -1 Then
                lgsnch(i) = col_182(resf(i, 5)) + col_183(resf(i, 25))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i

        w_j = w_j + 1
        For i = 0 To 1
            If ud(i) <> -1 Then
                lgsnch(i) = col_182(datf1(i * Dn1 + 4))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i
        w_j = w_j + 1
        For i = 0 To 1
            If ud(i) <> -1 Then
                lgsnch(i) = col_182(datf1(i * Dn1 + 6))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i
        w_j = w_j + 1
        For i = 0 To 1
            If ud(i) <> -1 Then
                lgsnch(i) = col_182(resf(i, 1))
                lgsnch(i) = lgsnch(i) & "," & col_182(resf(i, 2))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i
        w_j = w_j + 1
        For i = 0 To 1
            If ud(i) <> -1 Then
                lgsnch(i) = col_182(resf(i, 11))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i
        w_j = w_j + 1
        For i = 0 To 1
            If ud(i) <> -1 Then
                lgsnch(i) = col_182(resf(i, 19))
                lgsnch(i) = lgsnch(i) & "," & col_182(-resf(i, 18))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i
        w_j = w_j + 1
        For i = 0 To 1
            If ud(i) <> -1 Then
                lgsnch(i) = col_182(resf(i, 4)) + col_183(resf(i, 23))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i
        w_j = w_j + 1
        For i = 0 To 1
            If ud(i) <> -1 Then
                lgsnch(i) = "       " + col_183(resf(i, 24))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i
        w_j = w_j + 1
        For i = 0 To 1
            If ud(i) <> -1 Then
                lgsnch(i) = col_182(resf(i, 6) + resf(i, 7))
                lgsnch(i) = lgsnch(i) & "," & col_182(datf1(i * Dn1 + 8))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i
        ' sQa and rQa are recovered as demand ÷ ratio, because col_150 overwrote resf 26 and 27
        ' with ratios; a ratio at or below 0.001 prints 0 for sQa and leaves rQa out.
        w_j = w_j + 1
        For i = 0 To 1
            If ud(i) <> -1 Then
                If resf(i, 26) > 0.001 Then
                    lgsnch(i) = col_182(resf(i, 6) / resf(i, 26))
                Else
                    lgsnch(i) = "      0"
                End If
                If resf(i, 27) > 0.001 Then
                    lgsnch(i) = lgsnch(i) & "," & col_182(resf(i, 7) / resf(i, 27))
                End If
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i
        w_j = w_j + 1
        For i = 0 To 1
            If (ud(i) <> -1) And (resf(i, 6) > UNT1) Then
                lgsnch(i) = col_182(resf(i, 6)) + col_183(resf(i, 26))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i
        w_j = w_j + 1
        For i = 0 To 1
            If (ud(i) <> -1) And (resf(i, 7) > UNT1) Then
                lgsnch(i) = col_182(resf(i, 7)) + col_183(resf(i, 27))
                Call pr_print1(g, w_font, w_j, w_d_c + (w_dc * i), lgsnch(i))
            End If
        Next i
        ' Right-hand panel restarts at row 2, column 50.
        w_j = 1.0
        w_d_c = 50.0

        Call pr_print1(g, w_font, pp(w_j), w_d_c, "短期設計せん断力rQdの計算式")
        For i = 0 To 1
            If ud(i) <> -1 Then
                If i = 0 Then
                    lgsnch(0) = "X方向:"
                Else
                    lgsnch(0) = "Y方向:"
                End If
                ' Method 0 prints (rMd/M)·Qd; method 1 prints ΣrMy/h' with h' from slot 11 and
                ' each end's yield moment from resf 28 (column) or slot 9/10 (beam) by its status;
                ' other values print the factor from slot 12.
                If dati1(i * 6 + 3) = 0 Then
                    lgsnch(1) = "(rMd/M)･Qd"
                    Call pr_print2(g, w_font, pp(w_j), w_d_c + 2.0, lgsnch(0), w_d_c + 10.0, lgsnch(1))
                ElseIf dati1(i * 6 + 3) = 1 Then
                    lgsnch(1) = "ΣrMy/h'"
                    lgsnch(1) = lgsnch(1) & " (h' = " & Format(datf1(Sn1max + i * Dn1), "##0.00") & ")"

                    Call pr_print2(g, w_font, pp(w_j), w_d_c + 2.0, lgsnch(0), w_d_c + 10.0, lgsnch(1))

                    For j = 0 To 1
                        If j = 0 Then
                            lgsnch(j) = "柱頭: "
                        Else
                            lgsnch(j) = "柱脚: "
                        End If
                        If dati1(i * 6 + 4 + j) = 0 Then
                            lgsnch(j + 1) = "柱降伏"
                            lgsnch(j + 1) = lgsnch(j + 1) & " (My = " & Trim(col_182(resf(i, 28))) & ")"
                        Else
                            lgsnch(j + 1) = "梁降伏"
                            lgsnch(j + 1) = lgsnch(j + 1) & " (My = " & Trim(col_182(datf1(i * Dn1 + 9 + j))) & ")"
                        End If
                        Call pr_print2(g, w_font, pp(w_j), w_d_c + 3.0, lgsnch(j), w_d_c + 10.0, lgsnch(j + 1))
                    Next
                Else
                    lgsnch(1) = "(rMd/M)･(QL+" & Format(datf1(i * Dn1 + 12), "0.00") & "QE)"

                    Call pr_print2(g, w_font, pp(w_j), w_d_c + 2.0, lgsnch(0), w_d_c + 10.0, lgsnch(1))
                End If
            End If
        Next i
        w_j = w_j + 1
        lgsnch(1) = "ウェブの曲げ耐力: "
        If opt(9) = 1 Then
            lgsnch(1) = lgsnch(1) + "考慮"
        Else
            lgsnch(1) = lgsnch(1) + "無視"
        End If
        Call pr_print1(g, w_font, pp(w_j), w_d_c, lgsnch(1))
        num_out_22(datf1(31), w_str)

        lgsnch(2) = "ウェブの有効率: " & w_str
        Call pr_print1(g, w_font, pp(w_j), w_d_c, lgsnch(2))

        w_j = w_j + 1
        Call pr_print1(g, w_font, pp(w_j), w_d_c, "使用材料")
        lgsnch(0) = stl_c(opt(5))
        ' For box (bct 1) and pipe (bct 2), material indices 0 and 2 print STKR400 or STK400
        ' instead of the stl_c name.
        If bct = 1 Then
            If opt(5) = 0 Then
                lgsnch(0) = "STKR400"
            ElseIf opt(5) = 2 Then
                lgsnch(0) = "STKR400"
            End If
        ElseIf bct = 2 Then
            If opt(5) = 0 Then
                lgsnch(0) = "STK400"
            ElseIf opt(5) = 2 Then
                lgsnch(0) = "STK400"
            End If
        End If
        lgsnch(0) = "鉄骨: " & lgsnch(0)

        If opt(8) = 0 Then
            lgsnch(1) = "Fc"
        Else
            lgsnch(1) = "Lc"
        End If
        lgsnch(1) = "コンクリート: " & lgsnch(1) & Format(datf1(28), "#####")

        lgsnch(2) = "鉄筋: " & bar_m_c(kei_mat(opt(6))) _
            & "(主筋)・" & bar_m_c(kei_mat(opt(7))) & "(HOOP)"
        For j = 0 To 2
            Call pr_print1(g, w_font, pp(w_j), w_d_c, lgsnch(j))
        Next j
        ' Separators at rows 2, 5, 7, 12 and 19 and verticals at characters 17, 33 and 49 frame
        ' the table; the font made at the start is released here.
        w_d_c = 49.0
        Call pr_line(g, 0.0, 2.0 * line_h, w_d_c * chrx, 2.0 * line_h, 0, 1)
        Call pr_line(g, 0.0, 5.0 * line_h, w_d_c * chrx, 5.0 * line_h, 0, 1)
        Call pr_line(g, 0.0, 7.0 * line_h, w_d_c * chrx, 7.0 * line_h, 0, 1)
        Call pr_line(g, 0.0, 12.0 * line_h, w_d_c * chrx, 12.0 * line_h, 0, 1)
        Call pr_line(g, 0.0, 19.0 * line_h, w_d_c * chrx, 19.0 * line_h, 0, 1)
        Call pr_line(g, 17.0 * chrx, 1.0 * line_h, 17.0 * chrx, 23.0 * line_h, 0, 1)
        Call pr_line(g, 33.0 * chrx, 1.0 * line_h, 33.0 * chrx, 23.0 * line_h, 0, 1)
        Call pr_line(g, w_d_c * chrx, 1.0 * line_h, w_d_c * chrx, (pr_yw - 1) * line_h, 0, 1)
        w_font.Dispose()

    End Sub
    ''' <summary>
    ''' Integer text from num_out_70, with a right-aligned 0 when that returns empty.
    ''' </summary>
    Private Function col_182(ByVal s As Single) As String
        Dim w_s As String
        Call num_out_70(s, w_s)
        If w_s = "" Then w_s = "      0"
        Return w_s
    End Function
    ''' <summary>
    ''' Two-decimal text from num_out_22 in parentheses, used for check ratios.
    ''' </summary>
    Private Function col_183(ByVal s As Single) As String
        Dim w_s As String
        Call num_out_22(s, w_s)
        Return "  (" + w_s + ")"
    End Function
    ''' <summary>
    ''' Raises the caller's row variable by one and returns the new value.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1.0
        Return k
    End Function
    '
    ' 複数データ: XML出力
    '
    Public Sub col_190(datf1 As Single(), datf2 As Single(,), dati1 As Integer(), dati2 As Integer(), resf As Single(,), _
                       opt As Integer(), ud As Integer(), title As String, kei_mat() As Integer)
        ' Exports every record to the XmlMod file on file number 2, each inside a Record element
        ' written by col_191; the arrays passed in are overwritten by each col_ref. With bMakeHtm
        ' the XML is turned into HTML using either Sample_P plus two-digit job_id from xsl_path,
        ' which must exist, or the user's stylesheet.
        Dim i, j As Integer
        Dim w_str1, w_str2, w_str3, w_xsl As String

        w_str1 = XmlMod.XmlFileName
        w_str3 = XmlMod.XmlRootName
        FileOpen(2, w_str1, OpenMode.Output, OpenAccess.Default, OpenShare.Default)
        Call XmlMod.PutDeclare()
        Call XmlMod.PutTagOpen(w_str3, "", -1)
        ' Records are numbered 1 to SRC6Mod.counter, the same slot numbers col_170 used.
        For i = 1 To SRC6Mod.counter
            j = col_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, i)
            If j > 0 Then
                Call XmlMod.PutTagOpen("Record", "", 0)
                Call col_191(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
                Call XmlMod.PutTagClose("Record", 0)
            End If
        Next
        Call XmlMod.PutTagClose(w_str3, -1)

        FileClose(2)
        If XmlMod.bMakeHtm Then
            '生成するHTMファイル名
            w_str2 = XmlMod.HtmFileName

            'スタイルシート名の設定
            If XmlMod.bSampleXsl Then
                'デフォルトのスタイルシートを使用
                w_xsl = "Sample_P" + Format(job_id, "00") + ".Xsl"
                w_str3 = xsl_path + "\" + w_xsl
                If Not System.IO.File.Exists(w_str3) Then
                    Call SRC6Mod.err_200("スタイルシート " & w_xsl & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                'ユーザー指定のスタイルシートを使用
                w_str3 = XmlMod.XslFileName
            End If

            Call XmlMod.ExportHtm(w_str1, w_str3, w_str2)
        End If
    End Sub
    ''' <summary>
    ''' Writes one record's elements; col_201 reads the same names back, so names and attributes
    ''' must stay in step. The steel ID is the dati2 kind for H members, 5 for a built-up T, −1 for
    ''' a direction without steel and opt(4) + 1 (6 to 9) for box and pipe; col_201 turns these back
    ''' into opt(4).
    ''' </summary>
    Public Sub col_191(datf1 As Single(), datf2 As Single(,), dati1 As Integer(), dati2 As Integer(), resf As Single(,), opt As Integer(), ud As Integer(), title As String, kei_mat() As Integer)
        Dim stl_d(7) As Single, stl_s(6) As Single
        Dim w1_i As Integer
        Dim w_i, i, j As Integer
        Dim bct, sct As Integer
        Dim w_str, w1_str As String

        Call XmlMod.PutElement("Name", "", title, 1, 0)
        w1_str = XmlMod.MakeStrProp("ID", CStr(opt(0)))
        ' Mirrors X into Y as col_150 does, so the Y size elements match the computed section.
        If opt(0) = 0 Then
            w_str = "長方形"
            datf1(14) = datf1(1)
            datf1(15) = datf1(0)
        Else
            w_str = "円形"
            datf1(15) = datf1(1)
        End If
        Call XmlMod.PutElement("形状", w1_str, w_str, 1, 0)

        bct = 0
        w_i = 1
        If opt(4) = 5 Or opt(4) = 6 Then
            bct = 1
            If opt(4) = 5 Then w_i = 0
        ElseIf opt(4) = 7 Or opt(4) = 8 Then
            bct = 2
            If opt(4) = 7 Then w_i = 0
        End If
        For i = 0 To 1
            If ud(i) >= 0 Then
                sct = 1
            Else
                sct = 0
            End If
            w1_str = XmlMod.MakeStrProp("Status", CStr(sct))
            If i = 0 Then
                w1_str = w1_str + XmlMod.MakeStrProp("Name", "X")
            Else
                w1_str = w1_str + XmlMod.MakeStrProp("Name", "Y")
            End If
            Call XmlMod.PutTagOpen("Place", w1_str, 1)

            If ud(i) >= 0 Then
                If opt(0) = 0 Then
                    w_str = SRC6Mod.float_to_int_to_str(datf1((i * Dn1)))
                Else
                    w_str = "0"
                End If
                Call XmlMod.PutElement("B", "", w_str, 2, 0)
                Call XmlMod.PutElement("D", "", SRC6Mod.float_to_int_to_str(datf1((i * Dn1 + 1))), 2, 0)
                If opt(0) = 0 Then
                    w_str = CStr(dati1((i * 6))) & "-" & bar_d_c(opt(6))
                Else
                    If dati1(0) > dati1(6) Then
                        sct = dati1(0)
                    Else
                        sct = dati1(6)
                    End If
                    w_str = CStr(sct) & "-" & bar_d_c(opt(6))
                End If
                Call XmlMod.PutElement("主筋", "", w_str, 2, 0)
                w_str = CStr(dati1((i * 6 + 1)))
                w_str = w_str & "-" & bar_d_c(opt(7))
                w_str = w_str & "@" & CStr(dati1((i * 6 + 2)))
                Call XmlMod.PutElement("HOOP", "", w_str, 2, 0)

                If bct = 0 Then
                    If i = 0 And opt(4) = 4 Then
                        sct = -1
                        w_str = ""
                    ElseIf i = 1 And opt(4) = 3 Then
                        sct = -1
                        w_str = ""
                    Else
                        ' For prn_stl the four sizes are copied into datf2 columns 4 to 7, so the
                        ' row holds the shape twice; w1_i is 15 for kinds above 3 and 16 for a
                        ' built-up T.
                        If dati2(i) < 4 Then
                            w1_i = dati2(i)
                        Else
                            w1_i = 15
                        End If
                        If dati2(i) <> 3 Then
                            If dati2(i) < 3 Then
                                Call SRC6Mod.stl_shp(dati2(2 + i), stl_d, stl_s)
                            Else
                                For j = 0 To 3
                                    stl_d(j) = datf2(i, j)
                                Next j
                            End If
                            For j = 0 To 3
                                datf2(i, 4 + j) = stl_d(j)
                            Next j
                        Else
                            If opt(4) = 1 And i = 1 Or opt(4) = 2 And i = 0 Then
                                w1_i = 16
                            End If
                        End If

                        For j = 0 To 7
                            stl_d(j) = datf2(i, j)
                        Next j
                        Call SRC6Mod.prn_stl(w1_i, stl_d, -1, w_str)

                        If w1_i = 16 Then
                            sct = 5
                        Else
                            sct = dati2(i)
                        End If
                    End If
                Else
                    sct = opt(4) + 1
                    If bct = 1 Then
                        w_str = "□-" & SRC6Mod.float_to_str(datf2(0, 0), 0) _
                            & "x" & SRC6Mod.float_to_str(datf2(0, 1), 0) _
                            & "x" & SRC6Mod.float_to_str(datf2(0, 2), 0)
                        If datf2(0, 3) > 0.01 Then
                            w_str = w_str & "x" & SRC6Mod.float_to_str(datf2(0, 3), 0)
                        End If
                    Else
                        w_str = "○-" & SRC6Mod.float_to_str(datf2(0, 0), 0) & "x" & SRC6Mod.float_to_str(datf2(0, 1), 0)
                    End If
                End If
                w1_str = XmlMod.MakeStrProp("ID", CStr(sct))
                Call XmlMod.PutElement("鉄骨", w1_str, w_str, 2, 0)

                Call XmlMod.PutElement("NL", "", SRC6Mod.float_to_int_to_str(resf(i, 0)), 2, 0)
                Call XmlMod.PutElement("sM0-長期", "", SRC6Mod.float_to_int_to_str(resf(i, 10)), 2, 0)
                Call XmlMod.PutElement("rNc-長期", "", SRC6Mod.float_to_int_to_str(resf(i, 16)), 2, 0)
                Call XmlMod.PutElement("rNt-長期", "", SRC6Mod.float_to_int_to_str(-resf(i, 15)), 2, 0)
                Call XmlMod.PutElement("ML", "", SRC6Mod.float_to_int_to_str(resf(i, 3)), 2, 0)
                Call SRC6Mod.num_out_22(resf(i, 22), w_str)
                Call XmlMod.PutElement("検定比ML", "", w_str, 2, 0)
                Call XmlMod.PutElement("QL", "", SRC6Mod.float_to_int_to_str(resf(i, 5)), 2, 0)
                Call SRC6Mod.num_out_22(resf(i, 25), w_str)
                Call XmlMod.PutElement("検定比QL", "", w_str, 2, 0)

                Call XmlMod.PutElement("NE", "", SRC6Mod.float_to_int_to_str(datf1((i * Dn1 + 4))), 2, 0)
                Call XmlMod.PutElement("ME", "", SRC6Mod.float_to_int_to_str(datf1((i * Dn1 + 6))), 2, 0)
                Call XmlMod.PutElement("NS1", "", SRC6Mod.float_to_int_to_str(resf(i, 1)), 2, 0)
                Call XmlMod.PutElement("NS2", "", SRC6Mod.float_to_int_to_str(resf(i, 2)), 2, 0)
                ' Lf is written only under the same condition col_150 uses to apply it: opt(3) = 0
                ' and the value above UNT1.
                If opt(3) = 0 And datf1((i * Dn1 + 13)) > UNT1 Then
                    Call XmlMod.PutElement("Lf", "", Format(datf1((i * Dn1 + 13)), "###0.00"), 2, 0)
                End If

                Call XmlMod.PutElement("sM0-短期", "", SRC6Mod.float_to_int_to_str(resf(i, 11)), 2, 0)
                Call XmlMod.PutElement("rNc-短期", "", SRC6Mod.float_to_int_to_str(resf(i, 19)), 2, 0)
                Call XmlMod.PutElement("rNt-短期", "", SRC6Mod.float_to_int_to_str(-resf(i, 18)), 2, 0)
                Call XmlMod.PutElement("MS", "", SRC6Mod.float_to_int_to_str(resf(i, 4)), 2, 0)
                Call SRC6Mod.num_out_22(resf(i, 23), w_str)
                Call XmlMod.PutElement("検定比MS1", "", w_str, 2, 0)
                Call SRC6Mod.num_out_22(resf(i, 24), w_str)
                Call XmlMod.PutElement("検定比MS2", "", w_str, 2, 0)
                Call XmlMod.PutElement("QS", "", SRC6Mod.float_to_int_to_str(resf(i, 6) + resf(i, 7)), 2, 0)
                Call XmlMod.PutElement("QE", "", SRC6Mod.float_to_int_to_str(datf1(i * Dn1 + 8)), 2, 0)
                If resf(i, 26) > 0.001 Then
                    Call XmlMod.PutElement("sQa", "", SRC6Mod.float_to_int_to_str(resf(i, 6) / resf(i, 26)), 2, 0)
                End If
                If resf(i, 27) > 0.001 Then
                    Call XmlMod.PutElement("rQa", "", SRC6Mod.float_to_int_to_str(resf(i, 7) / resf(i, 27)), 2, 0)
                End If
                Call XmlMod.PutElement("sQd", "", SRC6Mod.float_to_int_to_str(resf(i, 6)), 2, 0)
                Call SRC6Mod.num_out_22(resf(i, 26), w_str)
                Call XmlMod.PutElement("検定比sQd", "", w_str, 2, 0)
                Call XmlMod.PutElement("rQd", "", SRC6Mod.float_to_int_to_str(resf(i, 7)), 2, 0)
                Call SRC6Mod.num_out_22(resf(i, 27), w_str)
                Call XmlMod.PutElement("検定比rQd", "", w_str, 2, 0)

                ' The Method attribute carries dati1(+3); method 1 adds clear height and both
                ' yield moments with their status, any other nonzero method the value of slot 30.
                w1_str = XmlMod.MakeStrProp("Method", CStr(dati1((i * 6 + 3))))
                Call XmlMod.PutTagOpen("短期rQdの計算", w1_str, 2)
                If dati1((i * 6 + 3)) <> 0 Then
                    If dati1((i * 6 + 3)) = 1 Then
                        Call XmlMod.PutElement("hd", "", Format(datf1((i * Dn1 + Sn1max)), "##0.00"), 3, 0)
                        For j = 0 To 1
                            w1_str = XmlMod.MakeStrProp("Status", CStr(dati1((i * 6 + 4 + j))))
                            If dati1((i * 6 + 4 + j)) = 0 Then
                                w_str = SRC6Mod.float_to_int_to_str(resf(i, 28))
                            Else
                                w_str = SRC6Mod.float_to_int_to_str(datf1((i * Dn1 + 9 + j)))
                            End If
                            If j = 0 Then
                                Call XmlMod.PutElement("rMy-柱頭", w1_str, w_str, 3, 0)
                            Else
                                Call XmlMod.PutElement("rMy-柱脚", w1_str, w_str, 3, 0)
                            End If
                        Next j
                    Else
                        Call XmlMod.PutElement("n", "", Format(datf1(30), "##0.00"), 3, 0)
                    End If
                End If
                Call XmlMod.PutTagClose("短期rQdの計算", 2)
            End If
            Call XmlMod.PutTagClose("Place", 1)
        Next i

        w_str = XmlMod.MakeStrProp("ID", CStr(opt(5)))
        Call XmlMod.PutElement("鉄骨材料", w_str, stl_c(opt(5)), 1, 0)
        w_str = XmlMod.MakeStrProp("ID", CStr(opt(8)))
        If opt(8) = 0 Then
            w1_str = "Fc"
        Else
            w1_str = "Lc"
        End If
        Call XmlMod.PutElement("コンクリート材料", w_str, w1_str & SRC6Mod.float_to_int_to_str(datf1(28)), 1, 0)
        w_str = XmlMod.MakeStrProp("ID", CStr(kei_mat(opt(6))))
        Call XmlMod.PutElement("主筋材料", w_str, bar_m_c(kei_mat(opt(6))), 1, 0)
        w_str = XmlMod.MakeStrProp("ID", CStr(kei_mat(opt(7))))
        w_str = w_str & XmlMod.MakeStrProp("かぶり厚", Format(datf1(29), "##0.0"))

        Call XmlMod.PutElement("フープ筋材料", w_str, bar_m_c(kei_mat(opt(7))), 1, 0)

        ' With web bending off the efficiency is written as "0", which col_201 reads back as
        ' opt(9) = 0.
        If opt(9) = 1 Then
            SRC6Mod.num_out_22(datf1(31), w_str)
        Else
            w_str = "0"
        End If
        Call XmlMod.PutElement("ウェブの有効率", "", w_str, 1, 0)

    End Sub

    ''' <summary>
    ''' Imports every Record from the XmlMod file into a fresh work file. The old work file is
    ''' copied to FilTmp and deleted; each record is reset by col_init, filled by col_201 and stored
    ''' by col_170 with flag 1, so nothing is computed. On an exception the count becomes 0, message
    ''' 80 is shown and the backup restored; the backup is then deleted. Returns the record count.
    ''' </summary>
    Public Function col_200(datf1 As Single(), datf2 As Single(,), dati1 As Integer(), dati2 As Integer(), resf As Single(,),
                            opt As Integer(), ud As Integer(), title As String, kei_mat() As Integer) As Integer
        Dim n As Integer

        n = 0

        Dim reader As New System.Xml.XmlTextReader(XmlMod.XmlFileName)
        ' No resolver is set, so external DTDs and entities named in the file are not fetched.
        reader.XmlResolver = Nothing
        '一時ファイルが存在する場合、
        'まず既存のワークファイルをコピーしてからワークファイルを削除する
        If System.IO.File.Exists(SRC6Mod.FilWrk) Then
            FileCopy(SRC6Mod.FilWrk, SRC6Mod.FilTmp)
            System.IO.File.Delete(SRC6Mod.FilWrk)
        End If
        Try
            ' Only Record start tags act here; col_201 reads on to the matching end tag, so this
            ' loop resumes after it.
            Do While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        Call col_init(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
                        If (col_201(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, reader) > 0) Then
                            n = n + 1
                            ' n is both the count and the slot number, so imports fill the new
                            ' work file from slot 1 upward.
                            Call col_170(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, n, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            n = 0
        End Try
        reader.Close()

        If n = 0 Then
            Call SRC6Mod.err_100(80, 0)       ' XMLファイルに新データなし
            If System.IO.File.Exists(SRC6Mod.FilTmp) Then FileCopy(SRC6Mod.FilTmp, SRC6Mod.FilWrk)
        End If
        '一時ファイルを削除する
        If System.IO.File.Exists(SRC6Mod.FilTmp) Then System.IO.File.Delete(SRC6Mod.FilTmp)
        Return n
    End Function

    ''' <summary>
    ''' Returns 1 at the end of a Record. A read error shows message 81 and is passed on. Text is
    ''' assigned by the last element name seen.
    ''' </summary>
    Private Function col_201(ByRef datf1 As Single(), ByRef datf2 As Single(,), ByRef dati1 As Integer(), ByRef dati2 As Integer(), ByRef resf As Single(,),
                              ByRef opt As Integer(), ByRef ud As Integer(), ByRef title As String, ByRef kei_mat() As Integer, ByRef reader As System.Xml.XmlTextReader) As Integer
        ' ind is −1 outside a Place element, so direction values found there are ignored; stl_ref
        ' holds each direction's steel ID from the 鉄骨 attribute, read before that element's text.
        Dim w_d, j, ind, bct As Integer
        Dim w_str, w_str1, w_str2 As String
        Dim stl_d(7) As Single, stl_ref(1) As Integer

        ind = -1
        stl_ref(0) = -1
        stl_ref(1) = -1

        Try
            Do While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    w_str1 = reader.Name
                    Select Case w_str1
                        Case "形状"
                            opt(0) = XmlMod.GetIntAttr(reader, "ID")
                        Case "Place"
                            w_str2 = XmlMod.GetStrAttr(reader, "Name")
                            If w_str2 = "X" Then
                                ind = 0
                            ElseIf w_str2 = "Y" Then
                                ind = 1
                            Else
                                ind = -1
                            End If
                        Case "鉄骨"
                            If ind <> -1 Then stl_ref(ind) = XmlMod.GetIntAttr(reader, "ID")
                        Case "短期rQdの計算"
                            If ind <> -1 Then dati1((ind * 6 + 3)) = XmlMod.GetIntAttr(reader, "Method")
                        Case "rMy-柱頭"
                            If ind <> -1 Then dati1((ind * 6 + 4)) = XmlMod.GetIntAttr(reader, "Status")
                        Case "rMy-柱脚"
                            If ind <> -1 Then dati1((ind * 6 + 5)) = XmlMod.GetIntAttr(reader, "Status")
                        Case "鉄骨材料"
                            opt(5) = XmlMod.GetIntAttr(reader, "ID")
                        Case "フープ筋材料"
                            datf1(29) = XmlMod.GetFloatAttr(reader, "かぶり厚")
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
                    w_str = reader.Value
                    Select Case w_str1
                        Case "Name"
                            title = w_str
                        Case "B"
                            If ind <> -1 Then datf1((ind * Dn1)) = SRC6Mod.str_to_float(w_str)
                        Case "D"
                            If ind <> -1 Then datf1((ind * Dn1 + 1)) = SRC6Mod.str_to_float(w_str)
                        Case "主筋"
                            SRC6Mod.get_bar_data1(w_str, bar_d_c, 10, dati1(ind * 6), w_d, opt(6))
                        Case "HOOP"
                            SRC6Mod.get_bar_data2(w_str, bar_d_c, 10, dati1(ind * 6 + 1), opt(7), dati1((ind * 6 + 2)))
                        ' IDs below 6 are H/T members parsed into dati2 and datf2 row ind, kind
                        ' clamped to 3 and a T (16) recorded as 5; IDs 6 to 9 are tubes, whose
                        ' sizes go to datf2 row 0.
                        Case "鉄骨"
                            If (ind <> -1) And (w_str <> "") Then
                                Call SRC6Mod.get_stl_memb(w_str, bct, w_d, stl_d, 0)
                                If stl_ref(ind) < 6 Then
                                    dati2(2 + ind) = w_d
                                    If bct < 3 Then
                                        dati2(ind) = bct
                                    Else
                                        dati2(ind) = 3
                                    End If
                                    For j = 0 To 7
                                        datf2(ind, j) = stl_d(j)
                                    Next j
                                    If bct = 16 Then
                                        stl_ref(ind) = 5
                                    Else
                                        stl_ref(ind) = bct
                                    End If
                                Else
                                    For j = 0 To 3
                                        datf2(0, j) = stl_d(j)
                                    Next j
                                End If
                            End If
                        Case "NL"
                            If ind <> -1 Then datf1(3 + ind * Dn1) = SRC6Mod.str_to_float(w_str)
                        Case "ML"
                            If ind <> -1 Then datf1(5 + ind * Dn1) = SRC6Mod.str_to_float(w_str)
                        Case "QL"
                            If ind <> -1 Then datf1(7 + ind * Dn1) = SRC6Mod.str_to_float(w_str)
                        Case "NE"
                            If ind <> -1 Then datf1(4 + ind * Dn1) = SRC6Mod.str_to_float(w_str)
                        Case "ME"
                            If ind <> -1 Then datf1(6 + ind * Dn1) = SRC6Mod.str_to_float(w_str)
                        Case "QE"
                            If ind <> -1 Then datf1(8 + ind * Dn1) = SRC6Mod.str_to_float(w_str)
                        Case "Lf"
                            If ind <> -1 Then datf1(13 + ind * Dn1) = SRC6Mod.str_to_float(w_str)
                        Case "hd"
                            If ind <> -1 Then datf1(Sn1max + ind * Dn1) = SRC6Mod.str_to_float(w_str)
                        Case "rMy-柱頭"
                            If ind <> -1 Then
                                If dati1(ind * 6 + 4) = 1 Then
                                    datf1(9 + ind * Dn1) = SRC6Mod.str_to_float(w_str)
                                End If
                            End If
                        Case "rMy-柱脚"
                            If ind <> -1 Then
                                If dati1(ind * 6 + 5) = 1 Then
                                    datf1(10 + ind * Dn1) = SRC6Mod.str_to_float(w_str)
                                End If
                            End If
                        Case "n"
                            If ind <> -1 Then datf1(30) = SRC6Mod.str_to_float(w_str)
                        Case "コンクリート材料"
                            SRC6Mod.get_concrete_data(w_str, opt(8), datf1(28))
                        Case "ウェブの有効率"
                            ' col_191 writes "0" for a web whose bending is ignored (opt(9) = 0).
                            If w_str = "0" Then
                                opt(9) = 0
                            Else
                                datf1(31) = SRC6Mod.str_to_float(w_str)
                            End If
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.EndElement Then
                    w_str2 = reader.Name
                    If w_str2 = "Place" Then
                        ind = -1
                    ElseIf w_str2 = "Record" Then
                        If stl_ref(0) = 6 Or stl_ref(1) = 6 Then
                            opt(4) = 5
                        ElseIf stl_ref(0) = 7 Or stl_ref(1) = 7 Then
                            opt(4) = 6
                        ElseIf stl_ref(0) = 8 Or stl_ref(1) = 8 Then
                            opt(4) = 7
                        ElseIf stl_ref(0) = 9 Or stl_ref(1) = 9 Then
                            opt(4) = 8
                        ElseIf stl_ref(0) = -1 Then
                            opt(4) = 4
                        ElseIf stl_ref(1) = -1 Then
                            opt(4) = 3
                        ElseIf stl_ref(0) = 5 Then
                            opt(4) = 2
                        ElseIf stl_ref(1) = 5 Then
                            opt(4) = 1
                        End If
                        Return 1
                    End If
                End If
            Loop

        Catch
            ' The message is shown here and the exception rethrown, so col_200's handler sets its
            ' count to 0.
            Call SRC6Mod.err_100(81, 0)        ' データーの読込みに失敗しました
            Throw
        End Try
        Return 0
    End Function
    '
    ' テキストファイル入力
    '
    Public Function col_300(datf1 As Single(), datf2 As Single(,), dati1 As Integer(), dati2 As Integer(),
                            resf As Single(,), opt As Integer(), ud As Integer(), title As String, kei_mat() As Integer) As Integer
        ' Imports loads from TxtFileName, three lines per record: title, eight values for NL, ML,
        ' QL and eight for NE, ME, QE, X in values 0 to 3 and Y in 4 to 7. col_init runs once, so
        ' sizes and options stay at defaults and each record keeps slots the text does not refill.
        ' Records are stored with col_170 flag 1; the old work file is kept in FilWrk.Tmp.
        Dim wd1, wd2 As String
        Dim ksz1(7), ksz2(7) As Single
        Dim wd_txt As String
        Dim i As Integer
        Dim cnt As Integer = 0
        Dim datf As Integer = 2
        Dim fposx(7), fposy(7) As Integer

        wd_txt = SRC6Mod.FilWrk & ".Tmp"
        If System.IO.File.Exists(SRC6Mod.FilWrk) Then
            FileCopy(SRC6Mod.FilWrk, wd_txt)
            System.IO.File.Delete(SRC6Mod.FilWrk)
        End If
        Call col_init(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
        Try
            FileOpen(datf, TxtFileName, OpenMode.Input, OpenAccess.Default)
            ' Each pass reads three lines; a file that runs out inside a record throws into the
            ' Catch, which restores the old work file even if records were already stored.
            Do While Not EOF(datf)
                title = LineInput(datf)
                wd1 = LineInput(datf)
                wd2 = LineInput(datf)
                line_to_val(wd1, 7, ksz1)
                line_to_val(wd2, 7, ksz2)
                For i = 0 To 7
                    fposx(i) = -1
                    fposy(i) = -1
                Next
                ' Of two moment values per direction only the larger in magnitude is stored, value
                ' 2 on a tie: X values (100, −30, 45, 20) give NL 100, ML 45, QL 20.
                fposx(0) = 3
                If Math.Abs(ksz1(1)) > Math.Abs(ksz1(2)) Then
                    fposx(1) = 5
                Else
                    fposx(2) = 5
                End If
                fposx(3) = 7
                fposx(4) = 17
                If Math.Abs(ksz1(5)) > Math.Abs(ksz1(6)) Then
                    fposx(5) = 19
                Else
                    fposx(6) = 19
                End If
                fposx(7) = 21
                fposy(0) = 4
                If Math.Abs(ksz2(1)) > Math.Abs(ksz2(2)) Then
                    fposy(1) = 6
                Else
                    fposy(2) = 6
                End If
                fposy(3) = 8
                fposy(4) = 18
                If Math.Abs(ksz2(5)) > Math.Abs(ksz2(6)) Then
                    fposy(5) = 20
                Else
                    fposy(6) = 20
                End If
                fposy(7) = 22

                For i = 0 To 7
                    If fposx(i) <> -1 Then datf1(fposx(i)) = ksz1(i)
                    If fposy(i) <> -1 Then datf1(fposy(i)) = ksz2(i)
                Next
                cnt = cnt + 1
                Call col_170(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, cnt, 1)
            Loop
            ' Zero records shows message 80; cnt = 0 later brings the backup back.
            If cnt = 0 Then
                Call SRC6Mod.err_100(80, 0)
            End If
        Catch
            Call SRC6Mod.err_200("ファイル読込み中にエラーが発生しました", 0)
            cnt = 0
        Finally
            FileClose(datf)
        End Try

        If cnt = 0 And System.IO.File.Exists(wd_txt) = True Then
            FileCopy(wd_txt, SRC6Mod.FilWrk)
        End If
        If System.IO.File.Exists(wd_txt) = True Then
            System.IO.File.Delete(wd_txt)
        End If

        Return cnt

    End Function

    ''' <summary>
    ''' Renders all records into the PDF file. pdf_init sets up the document; with zero rows or
    ''' columns per page nothing is drawn. While _pdf is 1, col_180 is called with no Graphics and a
    ''' page is added each time it returns a next record; then the file is saved and the user is
    ''' asked whether to open it.
    ''' </summary>
    Public Sub col_pdf()
        Dim rt As Integer


        pr_page_count = 1
        pr_data_count = 1
        Call pdf_init()
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If
        _pdf = 1
        ' col_180 returns the next record number while records remain and 0 after the last page,
        ' which ends the loop without an extra page.
        Do
            pr_data_count = col_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop Until False

        _pdf = 0
        _c1pdf.Save(PdfFileName)
        rt = inf_200("このPDF文書を開きますか？")
        If rt = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub
    ''
    Public Function col_old_data(ByVal datf1 As Single(), ByVal datf2 As Single(,), ByVal dati1 As Integer(), ByVal dati2 As Integer(), _
                                 ByVal resf As Single(,), ByVal opt As Integer(), ByVal ud As Integer(), ByVal title As String, _
                                 ByVal kei_mat() As Integer) As Boolean
        ' Returns False as soon as a stored record has a box or pipe layout (opt(4) of 5 or more),
        ' else True. The arrays are cloned first because ByVal passes only the references and
        ' col_ref would otherwise overwrite the caller's data.
        Dim n As Integer
        col_old_data = False
        datf1 = datf1.Clone() : datf2 = datf2.Clone() : dati1 = dati1.Clone() : dati2 = dati2.Clone()
        resf = resf.Clone() : opt = opt.Clone() : ud = ud.Clone() : kei_mat = kei_mat.Clone()
        For n = 1 To SRC6Mod.counter
            Call col_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, n)
            If opt(4) >= 5 Then Exit Function
        Next n
        col_old_data = True
    End Function
    ''' <summary>
    ''' kei_mat is staged in svi1 for frmMat1 and copied back only when the dialog returns OK, so
    ''' Cancel leaves it unchanged. The active form's position goes to cur_left and cur_top first.
    ''' </summary>
    Public Sub load_mat1(ByRef kei_mat() As Integer)
        Dim i As Integer
        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next i
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm
        Dim dlg As New frmMat1
        cur_left = frm1.Left
        cur_top = frm1.Top
        Dim dr As DialogResult = dlg.ShowDialog()
        If dr = DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next i
        End If
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Records the active form's position, shows frmMat2 modally and releases it.
    ''' </summary>
    Public Sub load_mat2()
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm
        Dim dlg As New frmMat2
        cur_left = frm1.Left
        cur_top = frm1.Top
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub
    ''' <summary>
    ''' Same pattern for frmPrnStyle; no result is returned.
    ''' </summary>
    Public Sub load_prn_style()
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm
        Dim dlg As New frmPrnStyle
        cur_left = frm1.Left
        cur_top = frm1.Top
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub
    ''' <summary>
    ''' Returns 1 when frmPrnData closes with OK, else 0.
    ''' </summary>
    Public Function load_print_data() As Integer
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm
        Dim dlg As New frmPrnData
        cur_left = frm1.Left
        cur_top = frm1.Top
        Dim dr As DialogResult
        Dim i As Integer = 0
        dr = dlg.ShowDialog()
        If dr = DialogResult.OK Then
            i = 1
        End If
        dlg.Dispose()
        Return i
    End Function
    ''' <summary>
    ''' Returns 1 when frmTitle closes with OK, else 0.
    ''' </summary>
    Public Function load_title() As Integer
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm
        Dim dlg As New frmTitle
        cur_left = frm1.Left
        cur_top = frm1.Top
        Dim dr As DialogResult
        Dim i As Integer = 0
        dr = dlg.ShowDialog()
        If dr = DialogResult.OK Then
            i = 1
        End If
        dlg.Dispose()
        Return i
    End Function
    '
    Public Function load_delete() As Integer
        ' Returns 1 when frmDelete closes with OK, else 0.
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm
        Dim dlg As New frmDelete
        cur_left = frm1.Left
        cur_top = frm1.Top
        Dim dr As DialogResult
        Dim i As Integer = 0
        dr = dlg.ShowDialog()
        If dr = DialogResult.OK Then
            i = 1
        End If
        dlg.Dispose()
        Return i
    End Function
    '
    ' データのソート
    '
    Public Function load_sort() As Integer
        ' Returns 1 when frmSort closes with OK, else 0.
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm
        Dim dlg As New frmSort
        cur_left = frm1.Left
        cur_top = frm1.Top
        Dim dr As DialogResult
        Dim i As Integer = 0
        dr = dlg.ShowDialog()
        If dr = DialogResult.OK Then
            i = 1
        End If
        dlg.Dispose()
        Return i
    End Function

    ''断面算定
    Public Sub load_col1(opt() As Integer, resf As Single(,))
        ' opt and resf are staged in svi2 and svf2 for frmColSR1; nothing is copied back after the
        ' dialog closes.
        Dim i, j As Integer
        For i = 0 To Optmax
            svi2(i) = opt(i)
        Next i

        For i = 0 To 1
            For j = 0 To Rn
                svf2(i, j) = resf(i, j)
            Next j
        Next
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm
        Dim dlg As New frmColSR1
        cur_left = frm1.Left
        cur_top = frm1.Top
        dlg.ShowDialog()
    End Sub
    Public Function load_exp_xml() As Integer
        ' Returns 1 when frmExpXml closes with OK, else 0.
        Dim frm1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm
        Dim dlg As New frmExpXml
        cur_left = frm1.Left
        cur_top = frm1.Top
        Dim dr As DialogResult
        Dim i As Integer = 0
        dr = dlg.ShowDialog()
        If dr = DialogResult.OK Then
            i = 1
        End If
        dlg.Dispose()
        Return i
    End Function


End Module
