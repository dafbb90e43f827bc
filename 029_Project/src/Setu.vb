'2013/07/08 ファイル操作関数名／呼び出し方の変更
'2014/02/26 複数メニュー対応 コメントの組み直し
'2014/02/26 XMLファイル取込関数 追加
'2016/02/08 .NET Ver.4.0にてコンパイル
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Module-level fields hold the steel and bolt tables, the standard pitch table and the working
''' options that setu_150 fills before it computes. The record routines read and write one
''' fixed-size record per design in the work file FilWrk. The print and XML routines reload each
''' record through setu_ref before they format it.
''' </summary>
Public Module Setu

    ''' <summary>
    ''' Tolerance for treating a Single as zero or as equal to another. Inputs below 0.001 are
    ''' rejected, and results within 0.001 of each other count as the same value when the governing
    ''' item is marked.
    ''' </summary>
    Private Const EPS As Single = 0.001
    Private Const EPP As Single = 0.0001

    '==============================================================
    '   推奨 継手の設計
    '==============================================================

    ' データ定義 --------------------
    '
    '   setu_150 パラメータ
    '
    '     入力データ
    '       datf1(4) as single  : [0] スパン長
    '                             [1] 継手長
    '                             [2] 左端モーメント
    '                             [3] 右端モーメント
    '                             [4] 有効面積の計算に使う孔径の加算値
    '       datf2(1, 7) as single : 部材の断面定数
    '       dati(20) as integer   : コントロール値
    '                     [0]   : 塑性ヒンジ位置    0:両端 1:左端 2:右端 3:なし
    '                     [1+i] : 部材の種別        3:その他
    '                             i = 0 (端部) i = 1 (中央)
    '                     [3]   : フランジのボルト列  0:一列 1:二列 2:チドリ
    '                     [4]   : フランジのボルト数
    '                     [5]   : フランジのハシアキ
    '                     [6]   : フランジ添板（上）の板厚
    '                     [7]   : フランジ添板（下）の板厚
    '                     [8]   : フランジ添板（下）の幅
    '                     [9]   : ウェブのボルト列数 - 1
    '                    [10]   : ウェブのボルト数
    '                    [11]   : ウェブのピッチ
    '                    [12]   : ウェブのハシアキ
    '                    [13]   : ウェブ添板の板厚
    '                    [14+i] : 断面   i = 0 (端部) i = 1 (中央)
    '                    [18]   : フランジ添板（上）の幅
    '       opt(8) as integer    : コントロール値
    '                  [0]      : 鉄骨の材質（端部）
    '                  [1]      : 継手のボルト本数
    '                  [2]      : ボルトの材質
    '                  [3]      : ボルトの強度
    '                  [4]      : フランジのボルト径
    '                  [5]      : ウェブのボルト径
    '                  [6]      : 鉄骨の材質（中央）
    '                  [7]      : 塑性化領域の指定  0,1:自動   2:範囲内   3:範囲外
    '                  [8]      : 上下のフランジ板厚が異なる場合の母材降伏の設計
    '       keisu(7) as single  : 割増係数
    '                            [0,1] : 400N級 曲げ
    '                            [2,3] : 490N級 曲げ
    '                            [4,5] : 400N級 せん断
    '                            [6,7] : 490N級 せん断
    '
    '
    '     出力データ
    '       resf(26) as single  : 設計結果
    '                   [0]  : 母材の全塑性モーメント Mp
    '                   [1]  : 左側の梁端モーメント
    '                   [2]  : 右側の梁端モーメント
    '                   [3]  : 設計割増し係数
    '                   [4]  : 設計曲げモーメント
    '                   [5]  : 設計せん断力
    '                   [6]  : フランジのハシアキ
    '                   [7]  : ウェブのピッチ
    '                   [8]  : ウェブのハシアキ
    '                 [9-13] : フランジの終局曲げモーメント
    '                  [9]     母材
    '                 [10]     添板
    '                 [11]     ボルト
    '                 [12]     母材縁端部
    '                 [13]     添板縁端部
    '                 [14]  : 採用値 MFu（[9]-[13] の最小値）
    '                 [15]  : ウェブの母材の終局曲げモーメント
    '                 [16]  : 添板
    '                 [17]  : ボルト
    '                 [18]  : 母材縁端部
    '                 [19]  : 添板縁端部
    '                 [20]  : 採用値 Mwu（[16]-[19] の最小値）
    '                 [21]  : ウェブの母材のせん断耐力
    '                 [22]  : 添板
    '                 [23]  : ボルト
    '                 [24]  : 採用値
    '                 [25]  : 接合後の断面に対する終局曲げモーメント
    '                 [26]  : ウェブ添板のせい
    ' ------------------------------

    ' 定数
    Public Const Dn As Integer = 4
    ''' <summary>
    ''' Dn is the upper index of datf1. datf1(0) to datf1(3) are stored at the head of a record,
    ''' while datf1(Dn) is stored later, after the eight increase factors.
    ''' </summary>
    Public Const DnOld As Integer = 3

    ''' <summary>
    ''' Upper index of dati. dati(19) and dati(Sn) are not stored one by one; setu_170 packs them
    ''' with opt(5) into the last Short of a record.
    ''' </summary>
    Public Const Sn As Integer = 20
    ''' <summary>
    ''' Last dati index that is written as its own Short. dati(SnOld) is also read as the width of
    ''' the upper flange splice plate.
    ''' </summary>
    Public Const SnOld As Integer = 18

    ''' <summary>
    ''' Upper index of resf. All 27 results, 0 to Rn, are stored in each record.
    ''' </summary>
    Public Const Rn As Integer = 26

    ''' <summary>
    ''' Record size of the older layout, kept in datsize_old.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 291
    ''' <summary>
    ''' Byte size of one stored record. Records lie back to back, so record n starts at byte (n - 1)
    ''' * datsize + 1 of the work file.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 321

    ''' <summary>
    ''' Byte position in the user file sc_usr where the eight stored increase factors start.
    ''' get_keisu and put_keisu both seek to it.
    ''' </summary>
    Private Const KEISU_HEAD As Integer = 4028

    Public Const MAX_RESF As Integer = 16
    Public Const MAX_SHAPE As Integer = 4

    'データ比較用テーブル
    Private DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 15}

    ' メインフォーム
    Public frmMain As frmSetu

    ' 演算時に使う変数
    Public stl_mat As Integer
    ''' <summary>
    ''' The fields from stl_mat to blt_h are copied from opt and datf1 at the start of setu_150, so
    ''' they hold the options of the last record computed.
    ''' </summary>
    Public blt_n As Integer

    Public htb_mat As Integer
    Public blt_d As Integer
    Public blt_p As Integer
    Public blt_d_w As Integer    'ウェブのボルト径

    Public blt_h As Single       '有効面積の計算に使う孔径の加算値

    ' データ定義 --------------------
    Public stl_f(5) As Single      '鋼材の許容せん断力
    ''' <summary>
    ''' Both tables are indexed by steel material. setu_150 uses stl_f(stl_mat), times 10 in SI
    ''' units, as the factor kf that turns the plastic modulus into Mp.
    ''' </summary>
    Public stl_40(5) As Single     '鋼材の引張強度

    ''' <summary>
    ''' Indexed by the bolt diameter index opt(4) or opt(5). setu_150 adds 0.1 * blt_h to an entry
    ''' for the hole width and uses PI * r * r / 4 of it as the bolt area, so the entry acts as a
    ''' length in cm.
    ''' </summary>
    Public blt_r(4) As Single      'ボルト（ねじ部）の有効断面積

    ''' <summary>
    ''' Text tables indexed by the same option values: stl_c by opt(0) or opt(6), blt_c by opt(4) or
    ''' opt(5), htb_c by opt(2). The print and XML routines write these entries.
    ''' </summary>
    Public stl_c(5) As String      '鋼材の断面記号
    Public blt_c(4) As String      'ボルト記号
    Public htb_c(2) As String      '高力ボルト記号
    ' ------------------------------

    Public svf1(Dn - 1) As Single   'セーブデータファイルの書き込み用バッファ (単精度)
    Public svi1(Dn - 1) As Integer  'セーブデータファイルの書き込み用バッファ (整数)

    ' 計算結果を画面に表示する場合の標準
    Public std(4, 1) As Integer

    '割増係数（初期値）
    Public keisu_def(7) As Single

    'データ個数(出力用)
    Public ind_i(9) As Integer

    ''' <summary>
    ''' setu_dsp fills entries 0 to 16. Entries 0-4 are the flange moments and 5-9 the web moments.
    ''' Entries 10-12 are the web shears. Entries 13-16 are Mu and Qu, each followed by its
    ''' comparison with the design value.
    ''' </summary>
    Public m_dsp(16) As String     '印刷文字列用

    <STAThread>
    Public Sub Main()
        ' The main form opens only when get_user_info returns True; otherwise the application ends
        ' before any window is created.
        If Not get_user_info() Then
            Application.Exit()
        Else
            Application.EnableVisualStyles()
            Application.Run(New frmSetu)
        End If
    End Sub

    ' 定数、変数等の初期化
    Public Sub ext_def()
        Dim i As Integer
        Dim date_t As Date

        counter = 0
        current = 0
        mode = 0
        t_count = 0

        ' datsize fixes the record stride used by setu_170, setu_ref and shape_check.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        cur_name = ""
        cur_path = ""

        ' pr_xw and pr_yw set the frame that setu_181 draws around each record: pr_xw characters
        ' wide and pr_yw - 1 lines tall.
        pr_xw = 77
        pr_yw = 16
        PicScale = 1

        MainFormWidth = 732
        MainFormHeight = 548

        '初期設定
        keisu_def(0) = 1.3 ' 1.3
        ' Defaults in keisu order. There are pairs for 400N bending, 490N bending, 400N shear and
        ' 490N shear. setu_150 takes the first of each pair outside the plastic zone and the
        ' second inside it.
        keisu_def(1) = 1.2 ' 1.2
        keisu_def(2) = 1.2
        keisu_def(3) = 1.1
        keisu_def(4) = 1.3
        keisu_def(5) = 1.2
        keisu_def(6) = 1.3
        keisu_def(7) = 1.2

        ' ボルト径ごとの標準のピッチとハシアキ
        std(0, 0) = 50    'ピッチ
        ' Row index is the bolt diameter index (0 to 4) and column 0 holds the pitch, column 1 the
        ' edge distance, in mm. setu_150 reads a row whenever dati(5), dati(11) or dati(12) is 0;
        ' for example index 2 gives pitch 70 and edge 40.
        std(0, 1) = 30    'ハシアキ
        std(1, 0) = 60
        std(1, 1) = 35
        std(2, 0) = 70
        std(2, 1) = 40
        std(3, 0) = 80
        std(3, 1) = 45
        std(4, 0) = 90
        std(4, 1) = 50

        'データ個数(出力用)
        ind_i(0) = 4
        ind_i(1) = 5
        ind_i(2) = 6
        ind_i(3) = 7
        ind_i(4) = 18
        ind_i(5) = 8
        ind_i(6) = 10
        ind_i(7) = 11
        ind_i(8) = 12
        ind_i(9) = 13

        ' The steel and bolt tables are filled here at start-up; setu_150 also calls stl_def again
        ' before each design.
        stl_def()
        set_h_list()

        Call get_file_name()
    End Sub

    ' 推奨継手の設計をする。
    ' 計算に成功した場合 1, 入力エラーの場合 0 を返す。
    Public Function setu_150(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByVal keisu() As Single, ByRef resf() As Single) As Integer

    ' データ定義

        Dim kf As Single            '有効面積の換算係数
        Dim a0 As Single, Pa As Single

        Dim mtp As Single
        Dim tp As Single

        Dim wh As Single

        Dim depth As Single

        Dim mat As Single

        Dim k0 As Single
        Dim i0 As Integer, k_wb As Single
        Dim tf As Single

        Dim i1 As Integer
        Dim flag As Integer
        Dim n_ichi As Integer
        Dim jou As Single
        Dim blt_suu As Integer
        Dim tp1 As Single
        Dim b_suu As Integer

        Dim lmin As Single

        Dim resf1(3) As Single, wlen As Single

        Dim k As Integer
        Dim aa As Single, dd As Single, ddw As Single

        Dim sb(4) As Single
        Dim st(4) As Single
        Dim tp_a As Single, tp_l As Single, tp_r As Single, tph As Single
        Dim bs_d As Single

        Dim st_flag As Integer

        Dim shz(6) As Single

        Dim re1 As Single
        Dim ptr As Integer, i As Integer, j As Integer

        ' The result stays 0 unless the last line is reached, so every early Exit Function below
        ' reports an input error to the caller.
        setu_150 = 0

        ' Only the first failing check is reported, in this order: span length, joint length, at
        ' least two flange bolts, at least one web bolt.
        If datf1(0) < EPS Then
            ' error 300
            err_300("スパン長")
            Exit Function
        ElseIf datf1(1) < EPS Then
            ' error 300
            err_300("継手長")
            Exit Function
        ElseIf dati(4) < 2 Then
            ' error 300
            err_300("フランジのボルト数")
            Exit Function
        ElseIf dati(10) < 1 Then
            ' error 300
            err_300("ウェブのボルト数")
            Exit Function
        End If

        ' SI単位系の場合
        If unit_si = 1 Then
            unit_conv = 1
        End If

        ' 鋼材データの取得
        Call stl_def()

        ' データをパーツに設定
        stl_mat = opt(0)        ' 鋼材の種類
        ' blt_d and blt_d_w later index std, blt_r and blt_c, so opt(4) and opt(5) must lie in 0
        ' to 4.
        blt_n = opt(1)          ' 継手のボルト本数
        htb_mat = opt(2)        ' ボルトの材質
        blt_p = opt(3)          ' ボルトの強度
        blt_d = opt(4)          ' フランジのボルト径
        blt_d_w = opt(5)        ' ウェブのボルト径
        blt_h = datf1(4)        ' 有効面積の計算に使う径

        ' kf converts the plastic section modulus from sh_zp into a moment; the SI branch
        ' multiplies it by 10.
        kf = stl_f(stl_mat)
        If unit_si = 1 Then
            kf = 10 * kf
        End If

        ' 結果バッファの初期化
        For ptr = 0 To Rn
            ' Clearing all 27 results means that an input error found later in the loop leaves
            ' zeros rather than the previous record's values.
            resf(ptr) = 0
        Next

        ' Pass 0 is the end member and pass 1 the centre member. sb is overwritten on each pass,
        ' so after the loop it holds the centre member's dimensions, which every capacity formula
        ' below uses. Mp and the beam depth re1 come from the end member on pass 0.
        For ptr = 0 To 1
            ' 部材の断面寸法の取得

            If dati(ptr + 1) = 3 Then
                ' その他の場合
                'フランジのサイズ
                For j = 0 To 3
                    ' Kind 3 takes its four dimensions from datf2 and rejects any below EPS. sb(4)
                    ' is then set to 0.
                    sb(j) = datf2(ptr, j)
                    If sb(j) < EPS Then
                        ' error300
                        err_300("部材サイズ")
                        Exit Function
                    End If
                Next

                sb(4) = 0
            Else
                ' 規格部材の場合
                If dati(14 + ptr) = 0 Then
                    ' error 200
                    err_200("部材を指定して下さい", 0)
                    Exit Function
                End If

                ' For other kinds, a section number of 0 is rejected first. Kinds below 3 then
                ' take their dimensions from stl_shp by section number, and higher kinds copy five
                ' values from datf2.
                If dati(ptr + 1) < 3 Then
                    Call stl_shp(dati(14 + ptr), sb, shz)
                Else
                    For j = 0 To 4
                        sb(j) = datf2(ptr, j)
                    Next
                End If

            End If

            If ptr = 0 Then
                ' Zpの計算
                Call sh_zp(sb, mtp)
                ' Mp = kf * Zp / 100. Both end moments start at Mp, so an end with a plastic hinge
                ' keeps Mp.
                resf(0) = kf * mtp / 100
                resf(1) = resf(0)
                resf(2) = resf(0)
                ' 梁せい (m)
                re1 = 0.001 * sb(0)
            End If
        Next

        'ボルト有効断面積の低減係数
        k0 = 1
        ' k0 scales the bolt area wh for both flange and web bolts; with opt(8) = 1 only 75% of
        ' the area is used.
        If opt(8) = 1 Then
            k0 = 0.75
        Else
        End If

        ' 塑性ヒンジ位置による梁端モーメント
        If dati(0) = 1 Then
            ' 左端のみ
            resf(2) = Math.Abs(datf1(3))
        ElseIf dati(0) = 2 Then
            ' 右端のみ
            resf(1) = Math.Abs(datf1(2))
        ElseIf dati(0) = 3 Then
            ' なし
            resf(1) = Math.Abs(datf1(2))
            ' Code 3 (no hinge) takes both input moments, codes 1 and 2 replace only the end
            ' without a hinge, and code 0 keeps Mp at both ends. Abs drops the sign of the inputs.
            resf(2) = Math.Abs(datf1(3))
        Else
            ' 両端

        End If

        ' 係数を選択する
        ' 鋼材の種別
        If stl_mat < 2 Then
            ' i0 picks the factor pair: steel materials 0 and 1 use the 400N pair (i0 = 0), all
            ' others the 490N pair (i0 = 1).
            i0 = 0
        Else
            i0 = 1
        End If

        ' Shear from the two end moments over the span. For example, 300 and 300 over a 6 m span
        ' give 100.
        resf(5) = (resf(1) + resf(2)) / datf1(0)

        '継手位置の曲げモーメント
        If resf(1) > resf(2) Then
            ' Moment at the joint is the larger end moment minus shear times joint distance.
            ' Continuing the example, a joint 1.0 m from the end gives 300 - 100 * 1.0 = 200.
            resf(4) = resf(1) - resf(5) * datf1(1)
        Else
            resf(4) = resf(2) - resf(5) * datf1(1)
        End If

        '塑性化領域内にあるかどうか
        st_flag = 0

        ' Options 0 and 1 compare the joint distance with a plastic zone length: 0 takes the
        ' larger and 1 the smaller of 0.1 L and twice the beam depth. For L = 6 m and depth 0.5 m,
        ' the lengths are 0.6 and 1.0; with option 0 a joint at 0.8 m lies inside.
        If opt(7) < 2 Then
            ' 自動設定する
            ' 0.1 L
            jou = 0.1 * datf1(0)
            ' 2 re1
            tph = (2 * re1)

            If opt(7) = 0 Then
                ' 2 re1, 0.1 L の大きい方
                If jou < tph Then
                    jou = tph
                End If
            Else
                ' 2 re1, 0.1 L の小さい方
                If jou > tph Then
                    jou = tph
                End If
            End If

            ' EPS lets a joint exactly at the zone boundary count as inside.
            If datf1(1) < jou + EPS Then
                ' 塑性化領域内
                st_flag = 1
            End If
            '
        ElseIf opt(7) = 2 Then
            ' 自動設定しない 塑性化領域内
            st_flag = 1
        Else
            ' 自動設定しない 塑性化領域外
        End If

        If st_flag = 1 Then
            ' Inside the zone, the design moment is based on Mp, not on the joint moment. With
            ' defaults and 400N steel, inside gives 1.2 * Mp and 1.2 * Q; outside gives 1.3 * M
            ' and 1.3 * Q.
            resf(4) = keisu(i0 * 2 + 1) * resf(0)
            resf(5) = keisu(i0 * 2 + 5) * resf(5)
        Else
            resf(4) = keisu(i0 * 2) * resf(4)
            resf(5) = keisu(i0 * 2 + 4) * resf(5)
        End If

        '   割増係数を乗じる
        resf(3) = keisu(i0 * 2)
        ' resf(3) is always the outside-zone bending factor, even when the joint is inside. The
        ' end moments are scaled only after resf(4) and resf(5) are set, so this scaling never
        ' feeds the design values.
        resf(1) = resf(1) * resf(3)
        resf(2) = resf(2) * resf(3)

        'フランジボルトのハシアキ（初期値）
        If dati(5) = 0 Then
            ' A zero input means "use the standard", so the standard edge distance for the flange
            ' bolt diameter is used; otherwise the input value in mm is kept.
            resf(6) = std(blt_d, 1)
        Else
            resf(6) = dati(5)
        End If

        'ウェブボルトのピッチ（初期値）
        If dati(11) = 0 Then
            resf(7) = std(blt_d_w, 0)
        Else
            resf(7) = dati(11)
        End If

        'ウェブボルトのハシアキ（初期値）
        If dati(12) = 0 Then
            resf(8) = std(blt_d_w, 1)
        Else
            resf(8) = dati(12)
        End If

        '----------  母材の引張強さ
        If opt(6) < 2 Then
            ' 400N級
            If unit_si = 0 Then
                ' The tensile strength mat follows opt(6), the centre material, while kf above
                ' follows opt(0), the end material. Each grade has one value for the non-SI units
                ' and one for SI.
                mat = 4.1
            Else
                mat = 40
            End If
        ElseIf opt(6) < 4 Then
            ' 490N級
            If unit_si = 0 Then
                mat = 5
            Else
                mat = 49
            End If
        ElseIf opt(6) = 4 Then
            '
            If unit_si = 0 Then
                mat = 5.3
            Else
                mat = 52
            End If
        Else
            ' SM520
            If unit_si = 0 Then
                mat = 6
            Else
                mat = 59
            End If
        End If

        ' 高力ボルトの強度
        If htb_mat = 0 Then
            ' 10.9
            If unit_si = 0 Then
                ' Bolt strength tf by bolt material htb_mat; in SI units it is one tenth of the
                ' bolt_si entry 4, 5 or 6.
                tf = 8
            Else
                tf = 0.1 * bolt_si(4)
            End If

        ElseIf htb_mat = 1 Then
            '12.9
            If unit_si = 0 Then
                tf = 10
            Else
                tf = 0.1 * bolt_si(5)
            End If
        Else
            ' 14.9
            If unit_si = 0 Then
                tf = 11
            Else
                tf = 0.1 * bolt_si(6)
            End If
        End If

        ' Hole widths in cm for flange and web bolts: the blt_r entry plus blt_h converted from
        ' mm.
        dd = (blt_r(blt_d) + 0.1 * blt_h)
        ddw = (blt_r(blt_d_w) + 0.1 * blt_h)

        '寸法を cm に変換
        For i = 0 To 3
            ' Only the first four dimensions are converted from mm to cm. Below, sb(0) acts as the
            ' depth, sb(1) as flange width, sb(2) as web thickness and sb(3) as flange thickness.
            sb(i) = sb(i) / 10
        Next

        ' Plate sizes are converted from mm to cm. tp_l and tp_r are reused later for the web
        ' plates, so their flange meanings end before the web section.
        tp_l = 0.1 * dati(6)            ' フランジ添板（上）の厚さ
        tp_a = 0.1 * dati(7)            ' フランジ添板（下）の厚さ
        tp_r = 0.1 * dati(8)            ' フランジ添板（下）の幅

        ' lmin is the width deducted for holes across one flange. With dd = 2.2 cm, this gives 4.4
        ' for one row, 8.8 for two rows and 6.05 for staggered bolts.
        If dati(3) = 0 Then
            ' 1列の場合
            lmin = (2 * dd)
        ElseIf dati(3) = 1 Then
            ' 2列の場合
            lmin = 4 * dd
        Else
            ' チドリ配置の場合
            lmin = 2.75 * dd
        End If

        ' Flange base metal: net flange area times strength times the lever arm between flange
        ' centres (depth minus one flange thickness).
        resf(9) = sb(3) * (sb(1) - lmin) * mat * (sb(0) - sb(3))

        ' The upper plate width defaults to the flange width when dati(SnOld) is 0.
        If dati(SnOld) > 0 Then
            bs_d = 0.1 * dati(SnOld)
        Else
            bs_d = sb(1)
        End If

        ' The outer plate acts at lever arm depth plus its own thickness.
        resf(10) = tp_l * (bs_d - lmin) * mat * (sb(0) + tp_l)

        ' The two inner plates each take half the hole deduction. They act at lever arm depth
        ' minus two flange thicknesses minus the plate thickness.
        resf(10) = resf(10) + ((2 * tp_a) * (tp_r - lmin / 2)) * mat * (sb(0) - (2 * sb(3)) - tp_a)

        ' フランジボルトの有効断面積
        wh = k0 * PI * blt_r(blt_d) * blt_r(blt_d) / 4

        ' tp1 is the flange bolt count. The bolt check below uses two shear planes and lever arm
        ' depth minus flange thickness only when both lower plate thickness and width are set;
        ' otherwise it uses one plane at lever arm depth.
        tp1 = dati(4)

        ' ----  フランジボルトの終局曲げモーメント
        If dati(7) > 0 And dati(8) > 0 Then
            ' 2面せん断
            resf(11) = (0.75 * tp1 * 2 * wh * tf * (sb(0) - sb(3)))
        Else
            resf(11) = (0.75 * tp1 * wh * tf * sb(0))
        End If

        ' Edge failure of the flange: bolt count times edge distance (mm to cm) times flange
        ' thickness times strength times lever arm.
        resf(12) = (tp1 * 0.1 * resf(6) * sb(3) * mat * (sb(0) - sb(3)))

        ' ----  添板の縁端部

        resf(13) = (tp1 * 0.1 * resf(6) * tp_l * mat * (sb(0) + tp_l))

        ' The inner plates' edge part is added with the same lever arm as their net section in
        ' resf(10).
        resf(13) = resf(13) + (tp1 * 0.1 * resf(6) * tp_a * mat * (sb(0) - (2 * sb(3)) - tp_a))

        ' ----  フランジの採用値
        resf(14) = resf(10)

        ' The minimum starts from resf(10), so the flange base metal resf(9) is not part of MFu;
        ' it enters only through the cap on resf(25).
        For i = 11 To 13
            If resf(14) > resf(i) Then
                resf(14) = resf(i)
            End If
        Next

        ' ----  ウェブボルトの配置

        i1 = dati(10) \ (dati(9) + 1)

        ' i1 is the bolt count per web column, by integer division; for example, 7 bolts in 2
        ' columns give 3. tp becomes the sum of the distances (cm) of one column's bolts from the
        ' centre line. An even count starts half a pitch out, an odd count starts one pitch out
        ' with the middle bolt at 0.
        If i1 Mod 2 = 0 Then
            ' 偶数
            tp_r = 0.1 * resf(7) / 2
        Else
            ' 奇数
            tp_r = 0.1 * resf(7)
        End If

        tp = 2 * tp_r
        ' A single bolt lies on the centre line, so it has no lever arm.
        If i1 = 1 Then tp = 0

        ' Each further symmetric pair adds twice its distance. With pitch 6 cm, i1 = 4 gives 3 + 3
        ' + 9 + 9 = 24, and i1 = 5 gives 6 + 6 + 12 + 12 = 36.
        For j = 1 To (i1 \ 2 - 1)
            tp_r = tp_r + 0.1 * resf(7)
            tp = tp + 2 * tp_r
        Next

        ' Plastic moment of the web between the flanges: t * h * h / 4 * strength. The hole
        ' deduction uses tp, one column's summed distances.
        resf(15) = sb(2) * (sb(0) - 2 * sb(3)) * (sb(0) - 2 * sb(3)) / 4 * mat
        resf(15) = resf(15) - (sb(2) * ddw * mat * tp)

        ' ----  ウェブ添板の終局曲げモーメント
        tp_l = 0.2 * dati(13)
        ' The web plate thickness counts both plates (0.2 = 2 * mm-to-cm). The plate height is (i1
        ' - 1) pitches plus two edge distances; for example, i1 = 4, pitch 60 and edge 40 give 26
        ' cm.
        tp_r = 0.1 * (resf(7) * (i1 - 1) + 2 * resf(8))
        resf(16) = tp_l * tp_r * tp_r / 4 * mat
        resf(16) = resf(16) - (tp_l * ddw * mat * tp)

        ' The plate height is stored in mm for printing and export.
        resf(26) = 10 * tp_r

        'ウェブ高力ボルトの面積
        wh = k0 * PI * blt_r(blt_d_w) * blt_r(blt_d_w) / 4

        'ウェブボルトの終局曲げモーメント
        resf(17) = 0.75 * (dati(9) + 1) * wh * tf * tp

        ' ----  縁端部の終局曲げモーメント
        resf(18) = 0.1 * resf(8) * sb(2) * mat * tp
        ' resf(18) is the edge failure of the web base metal, and resf(19) that of the web plates,
        ' both over the same summed distances tp.
        resf(19) = 0.1 * resf(8) * tp_l * mat * tp

        ' ----  ウェブの採用値
        resf(20) = resf(16)
        ' The minimum starts from resf(16), so the web base metal resf(15) stays out of Mwu, as
        ' resf(9) does for the flange.
        For i = 17 To 19
            If resf(20) > resf(i) Then
                resf(20) = resf(i)
            End If
        Next

        ' ----  ウェブのせん断耐力

        '母材のせん断耐力
        resf(21) = sb(2) * (sb(0) - 2 * sb(3) - ddw * i1) * mat / 1.73205
        '添板のせん断耐力
        resf(22) = tp_l * (tp_r - ddw * i1) * mat / 1.73205

        'ボルトのせん断耐力
        resf(23) = 0.75 * dati(10) * 2 * wh * tf

        ' Shear of base metal and plates deducts i1 holes of one column and divides by 1.73205
        ' (the square root of 3). Bolt shear uses every web bolt on two planes. Qu is the smallest
        ' of the three.
        resf(24) = resf(21)
        For i = 22 To 23
            If resf(24) > resf(i) Then
                resf(24) = resf(i)
            End If
        Next

        '単位の換算
        For i = 9 To 20
            ' Only the moments resf(9) to resf(20) are divided by 100. The shear values resf(21)
            ' to resf(24) keep the scale they were computed in.
            resf(i) = resf(i) / 100
        Next

        ' Mu is the sum of the adopted flange and web values, capped by the base-metal sum. For
        ' example, 500 + 150 against 520 + 100 gives 620.
        resf(25) = resf(14) + resf(20)

        If resf(25) > resf(9) + resf(15) Then
            resf(25) = resf(9) + resf(15)
        End If

        ' Every result is in place, so success is reported.
        setu_150 = 1

    End Function

    ' set dsp
    ' フォームに印刷する値
    '　フラグ1（出力を強調する項目） ＝  1 （該当する項目にフラグをセット）
    '
    Public Sub setu_dsp(ByVal resf() As Single, ByVal dsp_flag() As Integer, ByVal max_dsp As Integer)
        ' Turns the results of one record into display text with float_to_int_to_str and marks
        ' items in dsp_flag: -1 for each governing value and 1 where a capacity does not exceed
        ' its design value.
        Dim flag As Integer, val_i As Integer
        Dim val_s As String
        Dim dsp_flag_i(2) As Integer
        Dim i As Integer

        ' フラグを初期化する。
        For i = 0 To max_dsp
            ' Only entries up to max_dsp are cleared, but the writes below reach index 16 of both
            ' m_dsp and dsp_flag, so the caller's dsp_flag needs at least 17 entries.
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next

        ' When both Qu and Mu are practically zero, no result has been computed, and all entries
        ' stay blank.
        If resf(24) < 0.001 And resf(25) < 0.001 Then Exit Sub
        ' When Mu equals the base-metal sum, the base-metal entries 0 and 5 are the governing
        ' ones, and the search below is skipped.
        If Math.Abs(resf(25) - resf(9) - resf(15)) < EPS Then
            flag = 1
            dsp_flag_i(0) = 0
            dsp_flag_i(1) = 5
        Else
            flag = 0
        End If

        For i = 0 To 4
            ' 終局曲げモーメント 9:13 数値に変換して文字配列に格納
            m_dsp(i) = float_to_int_to_str(resf(i + 9))

            ' 終局曲げモーメント 15:19 数値に変換して文字配列に格納
            m_dsp(i + 5) = float_to_int_to_str(resf(i + 15))

            ' 採用値が一致している計算結果の番号を記録する。 該当するものがない場合は更新されない。
            If flag = 0 Then
                ' The last matching entry wins. If none matches, the index stays at 0.
                If Math.Abs(resf(14) - resf(i + 9)) < EPS Then
                    dsp_flag_i(0) = i
                End If
                If Math.Abs(resf(20) - resf(i + 15)) < EPS Then
                    dsp_flag_i(1) = (i + 5)
                End If
            End If
        Next

        For i = 0 To 2
            ' ウェブのせん断耐力 21:23 数値に変換して文字配列に格納
            m_dsp(i + 10) = float_to_int_to_str(resf(i + 21))
            ' 採用値が一致している計算結果の番号を記録する。 該当するものがない場合は更新されない。
            If Math.Abs(resf(24) - resf(i + 21)) < EPS Then
                dsp_flag_i(2) = (i + 10)
            End If
        Next

        For i = 0 To 1
            ' The loop fills 13 and 14 with Mu against the design moment resf(4), then 15 and 16
            ' with Qu against the design shear resf(5).
            m_dsp(13 + 2 * i) = float_to_int_to_str(resf(25 - i))
            ' 採用値と設計値の比較
            val_s = float_to_int_to_str(resf(4 + i))
            If resf(25 - i) > resf(4 + i) Then
                m_dsp(14 + 2 * i) = " > " + val_s
            Else
                ' 耐力が設計値以下の場合フラグをセットする。
                m_dsp(14 + 2 * i) = " < " + val_s
                ' Equal values also count as not enough, because only a strictly larger capacity
                ' passes.
                dsp_flag(14 + 2 * i) = 1
            End If
        Next

        For i = 0 To 2
            ' Governing items are marked last. Their indices (0 to 12) never meet the warning
            ' flags at 14 and 16.
            dsp_flag(dsp_flag_i(i)) = -1
        Next

    End Sub

    ' 引数は setu_150 と同じパラメータ
    ' フラグ（0:計算 1:計算しない）
    '           ※計算しない場合は引数の計算結果をそのまま保存する
    Public Function setu_170(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal keisu() As Single, _
                        ByVal resf() As Single, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer


        ' Writes record n in a fixed order: title, datf1(0-3), datf2 (16 Singles), resf (27),
        ' keisu (8), datf1(4), dati(0-18) as Shorts, then four packed Shorts. setu_ref reads
        ' exactly this order, so both must change together.
        Dim i1 As Integer, i2 As Integer
        Dim si As Short

        'フラグが 0 （計算）の場合で計算に失敗した場合計算結果の保存はしない。
        If flag = 0 Then
            ' With flag 0 the design is computed first, and a failed design writes nothing.
            ' Because arrays are references, resf in the caller also receives the results. With
            ' flag 1 the arrays are stored as given.
            If setu_150(datf1, datf2, dati, opt, keisu, resf) = 0 Then
                setu_170 = 0
                Exit Function
            End If
        End If

        ' title_fil is given the start of record n. Each FilePut without a position continues from
        ' the file position the previous write left.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write, OpenShare.Default)

        Call title_fil(title, 0, (n - 1) * datsize + 1)

        For i1 = 0 To 3
            FilePut(1, datf1(i1))
        Next

        '   datf2(1, 7) as single : 部材の断面定数
        For i1 = 0 To 1
            For i2 = 0 To 7
                FilePut(1, datf2(i1, i2))
            Next
        Next

        '   resf(26) as single  : 計算結果
        For i1 = 0 To Rn
            FilePut(1, resf(i1))
        Next

        '   keisu(7) as single  : 割増係数

        For i1 = 0 To 7
            FilePut(1, keisu(i1))
        Next

        ' datf1(4) goes after the factors, not with datf1(0-3); setu_ref reads it back at the same
        ' place.
        FilePut(1, datf1(4))

        '       dati as integer   : コントロール値

        For i1 = 0 To SnOld
            ' 書き込み
            si = CShort(dati(i1))
            ' CShort raises an overflow for values outside the Short range, so every dati entry
            ' must fit in 16 bits.
            FilePut(1, si)
        Next

        ' 材質と設計条件をまとめて書き込む。
        si = CShort(opt(0) + 10 * (opt(6) + 1) + 100 * opt(7) + 1000 * opt(8))

        ' Packs four options into one Short. For example, opt(0) = 2, opt(6) = 3, opt(7) = 1 and
        ' opt(8) = 1 give 2 + 40 + 100 + 1000 = 1142. Because opt(6) is stored plus 1, every value
        ' written here is at least 10.
        FilePut(1, si)

        ' ボルトの材質
        si = CShort(opt(2))
        FilePut(1, si)

        ' フランジのボルト径
        si = CShort(opt(4))
        FilePut(1, si)

        ' ウェブのボルト径：opt(5)  dati(19), dati(Sn)
        si = CShort(opt(5) + 10 * dati(19) + 100 * dati(Sn))

        ' Packed as digits. For example, opt(5) = 2, dati(19) = 1 and dati(Sn) = 3 give 312, so
        ' opt(5) and dati(19) must stay within 0 to 9.
        FilePut(1, si)

    FileClose(1)

        ' A stored record always reports 1. Only a failed design under flag 0 returns 0.
        setu_170 = 1

    End Function

    ' データファイルを読み込む
    ' setu_150 のパラメータと同じ
    '
    Public Function setu_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef keisu() As Single, ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer
        ' Reads record n in the same order that setu_170 writes it and fills the caller's arrays.
        ' There is no failure path, so it always returns 1.
        Dim i0 As Integer, i1 As Integer, i2 As Integer
        Dim k As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read, OpenShare.Default)

        Call title_fil(title, 1, (n - 1) * datsize + 1)

        For i0 = 0 To 3
            FileGet(1, datf1(i0))
        Next

        '   datf2(1, 7) as single : 部材の断面定数
        For i0 = 0 To 1
            For i1 = 0 To 7
                FileGet(1, datf2(i0, i1))
            Next
        Next

        '   resf(26) as single  : 計算結果
        For i0 = 0 To Rn
            FileGet(1, resf(i0))
        Next

        '   keisu(7) as single  : 割増係数

        For i0 = 0 To 7
            FileGet(1, keisu(i0))
        Next

        FileGet(1, datf1(4))

        '       dati as integer   : コントロール値
        For i0 = 0 To SnOld
            ' 読み込み
            FileGet(1, k)
            dati(i0) = k
        Next

        ' A value below 10 marks a record with one steel material, and both materials take it.
        ' Otherwise 1142 decodes as opt(8) = 1, then 142 gives opt(7) = 1, opt(6) = 4 - 1 = 3 and
        ' opt(0) = 2.
        FileGet(1, k)
        opt(7) = 0
        opt(8) = 0
        If k < 10 Then
            opt(0) = k
            opt(6) = k
        Else
            If k >= 1000 Then
                opt(8) = 1
                k = CShort(k Mod 1000)
            End If
            opt(7) = k \ 100
            opt(6) = (k Mod 100) \ 10 - 1
            opt(0) = k Mod 10
        End If

        FileGet(1, k)
        opt(2) = k
        FileGet(1, k)
        opt(4) = k
        FileGet(1, k)
        ' Reverses the digit packing of the last Short: units to opt(5), tens to dati(19),
        ' hundreds to dati(Sn).
        opt(5) = k Mod 10
        dati(19) = (k Mod 100) \ 10
        dati(Sn) = k \ 100

        FileClose(1)

        setu_ref = 1

    End Function

    ' 変数の初期化
    Public Sub setu_init(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef keisu() As Single, ByRef resf() As Single, ByRef title As String)
        ' Only opt(0) to opt(5) are reset here. opt(6), opt(7) and opt(8) keep their previous
        ' values, which is why setu_200 clears opt(8) after calling this.
        Dim i As Integer, j As Integer

        For i = 0 To Dn
            datf1(i) = 0
        Next
        ' The hole-diameter addition starts at 2 instead of 0.
        datf1(Dn) = 2

        For i = 0 To 1
            For j = 0 To 7
                datf2(i, j) = 0
            Next
        Next

        For i = 0 To Sn
            dati(i) = 0
        Next

        For i = 0 To 3
            opt(i) = 0
        Next

        ' Defaults: bolt material 1 and diameter index 2 for both flange and web bolts.
        opt(2) = 1
        opt(4) = 2
        opt(5) = 2

        For i = 0 To Rn
            resf(i) = 0
        Next

        title = ""

        ' keisu comes from the user file, or from keisu_def when none is stored.
        Call get_keisu(keisu)

    End Sub


    ' 保存データの部材形状を確認し、範囲外であれば修正してエラーメッセージを出力
    Public Sub shape_check()
        ' Scans every stored record in the open work file. It rewrites, in place, the member kind
        ' and section pairs that point past h_pat, then shows one message if any record changed.
        Dim p As Integer, ind As Integer, id As Integer
        Dim sp(1) As Short, sw(1) As Short
        Dim ptr As Integer, i As Integer

        ind = 0

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.Default)

        For ptr = 1 To counter

            '--------------  部材の種別と断面番号
            id = (ptr - 1) * datsize + 1
            ' sp reads two consecutive Shorts, and sw two more 26 bytes (13 Shorts) later. That is
            ' the distance from dati(1) to dati(14) in setu_170's layout, so sp holds the two
            ' kinds and sw the two section numbers.
            id = id + 51 + 226

            FileGet(1, sp(0), id)
            FileGet(1, sp(1))
            FileGet(1, sw(0), id + 26)
            FileGet(1, sw(1))

            ' 範囲外の部材を指定している場合
            If sp(0) = 4 And sw(0) > h_pat Or sp(1) = 4 And sw(1) > h_pat Then
                ind = ind + 1
                ' Only the part that is out of range is rewritten. With h_pat = 0 it becomes
                ' kind 2, section 73; otherwise the section number is set to h_pat.
                For i = 0 To 1
                    If sp(i) <> 4 Or sw(i) <= h_pat Then Continue For
                    If h_pat = 0 Then
                        sp(i) = 2
                        sw(i) = 73
                    Else
                        sw(i) = CShort(h_pat)
                    End If
                Next
                FilePut(1, sp(0), id)
                FilePut(1, sp(1))
                FilePut(1, sw(0), id + 26)
                FilePut(1, sw(1))
            End If
        Next

        FileClose(1)

        ' A single message covers all corrected records, however many there were.
        If ind > 0 Then
        ' error100
            err_100(52, 0)
        End If

    End Sub

    ' 1ページ分のデータを印刷する
    ' 次のページがある場合は次のデータ番号、終了した場合は 0 を返す
    Public Function setu_180(ByVal g As Graphics) As Integer

        ' Prints the records from Pr_Data_Count onward until one page is full. It returns the
        ' number of the next record to print, or 0 when nothing is left or a record cannot be
        ' read.
        Dim title As String

        Dim ptr As Integer
        Dim ptrx As Integer

        Dim cont As Integer

        Dim datf1(4) As Single
        Dim datf2(1, 7) As Single

        Dim keisu(7) As Single
        Dim resf(Rn) As Single

        Dim dati(Sn) As Integer
        Dim opt(8) As Integer

        Dim ppc As Integer, pdc As Integer
        Dim sw As Integer, nn As Integer, n As Integer

        ' Pr_Page_Count is the page number and Pr_Data_Count the first record for this page, both
        ' set by the caller.
        ppc = Pr_Page_Count
        pdc = Pr_Data_Count

        cur_x = origin_x
        cur_y = origin_y

        Call pr_page(g, ppc)

        ' タイトル設定
        If ppc = 1 Then Call pr_caption_print(g)

        n = 0
        nn = 0

        ' cont is the last record to print: every record, or, when only some are selected, the
        ' highest record whose onoff entry is 1.
        If pr_some_data = 0 Then
            cont = counter
        Else
            cont = 0
            For ptrx = 1 To counter
                If onoff(ptrx) = 1 Then
                    cont = ptrx
                End If
            Next
        End If

        For ptr = pdc To cont

            sw = 1

            If pr_some_data = 1 Then
                sw = onoff(ptr)
            End If

            ' Unselected records are skipped without using a slot on the page.
            If sw = 0 Then

            Else

                ' Each record is reloaded from the work file, so the arrays declared here hold
                ' only one record at a time.
                If setu_ref(datf1, datf2, dati, opt, keisu, resf, title, ptr) > 0 Then
                    Call setu_181(g, datf1, datf2, dati, opt, keisu, resf, title)
                    nn = nn + 1

                    ' The last record to print never returns a next page, so no empty page
                    ' follows it.
                    If ptr < cont And nn = pr_yn Then
                        ' A page has pr_yn records per column and one or two columns. With pr_yn =
                        ' 3 and two columns, the third record switches to the second column, and
                        ' the sixth ends the page and returns the next record number.
                        nn = 0
                        If pr_xn = 1 Or n = 1 Then
                            setu_180 = ptr + 1
                            Exit Function
                        Else
                            n = 1
                        End If
                    End If
                    ' pr_set_info moves the print position to column n, slot nn, for the next
                    ' record.
                    Call pr_set_info(n, nn)
                Else
                    setu_180 = 0
                    Exit Function
                End If

            End If

        Next
        ' The loop ran past cont, so printing is complete.
        setu_180 = 0
    End Function

    ' 1データ分を印刷する
    ' setu_150 のパラメータと同じ
    '
    Public Sub setu_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal keisu() As Single, ByVal resf() As Single, ByVal title As String)

        ' Prints one record inside a frame: member sections, steel and bolt grades, bolt and plate
        ' layouts, hinge position, span and zone test, then the capacity table with Mu and Qu
        ' against the design values.
        Dim hf As Font         'タイトル用のフォント

        Dim wstr As String

        Dim j As Integer, i2 As Integer
        Dim dsp_flag(15) As Integer

        Dim s0(7) As Single
        Dim shz(7) As Single
        Dim s(7) As String

        Dim str(7) As String

        Dim mat As Integer
        Dim unit As String

        Dim dsp_str1 As String

        Dim wd As Single, ck As Single

        Dim cap_y As Single
        Dim i As Integer

        ' The font is created for each record and disposed at the end of this routine.
        hf = New Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1
        pr_scale_y = 1

        ' タイトル
        Call pr_title_print(g, title, 0)

        ' ページの枠の表示
        Call pr_box(g, 0, 1 * line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        ' cap_y counts text lines inside the frame. Each pr_print call goes on the current line,
        ' and the line advances before each new item.
        cap_y = 0

        For i = 0 To 1

            '（断面サイズを読み込む。規格部材の場合は寸法を取得する。)
            If dati(i + 1) <> 3 Then
                ' For standard kinds, the section dimensions are written into datf2 columns 4 to
                ' 7. Because arrays are references, the caller's datf2 changes too.
                Call stl_shp(dati(i + 14), s0, shz)
                For j = 0 To 3
                    datf2(i, j + 4) = s0(j)
                Next
            Else

            End If

            For j = 0 To 7
                s0(j) = datf2(i, j)
            Next

            If dati(i + 1) <> 4 Then
                ' Kind 4 is printed as steel number 15, the same value DATA_TO_SNUM gives for kind
                ' 4. opt(i * 6) selects opt(0) for the end member and opt(6) for the centre
                ' member.
                Call prn_stl(dati(i + 1), s0, opt(i * 6), dsp_str1)
            Else
                Call prn_stl(15, s0, opt(i * 6), dsp_str1)
            End If

            If i = 0 Then
                str(0) = "端部部材: "
            Else
                str(0) = "中央部材: "
            End If

            cap_y = cap_y + 1

            Call pr_print2(g, hf, cap_y, 2, str(0), 12, Trim(dsp_str1))

        Next

    ' Steel materials 0 and 1 print as 400N, all others as 490N.
    mat = CInt(opt(0) \ 2)

    If mat = 0 Then
            str(0) = "400N級"
        Else
            str(0) = "490N級"
        End If

        cap_y = cap_y + 1

        Call pr_print1(g, hf, cap_y, 2, "鋼材種別: " + str(0) + _
        ",  高力ボルト: " + htb_c(opt(2)))

        str(0) = setu_183(dati(4)) + "-" + blt_c(opt(4))

        Select Case dati(3)
            Case 0
                dsp_str1 = "(一列)"
            Case 1
                dsp_str1 = "(二列)"
            Case Else
                dsp_str1 = "(チドリ)"
        End Select

        str(0) = str(0) & dsp_str1

        ' EPS is added before Int so that a value stored as 39.9999 prints as 40.
        str(1) = setu_183(CInt(Int(resf(6) + EPS)))
        cap_y = cap_y + 1

        Call pr_print3(g, hf, cap_y, 2, "ボルト本数", 13, "フランジ", 22, str(0) + "  ハシアキ " + str(1))

        str(0) = setu_183(dati(10)) + "-" + blt_c(opt(5))

        Select Case dati(9)
            Case 0
                dsp_str1 = "(一列)"
            Case Else
                dsp_str1 = "(二列)"
        End Select
        str(0) = str(0) + dsp_str1
        str(1) = setu_183(CInt(Int(resf(7) + EPS)))
        str(2) = setu_183(CInt(Int(resf(8) + EPS)))

        cap_y = cap_y + 1

        Call pr_print2(g, hf, cap_y, 13, "ウェブ ", 22, str(0) + "  ピッチ " + str(1) + ", ハシアキ " + str(2))

        str(0) = setu_183(dati(6)) + "(厚) x " + _
        setu_183(dati(SnOld)) + "(幅)"

        ' The lower plate is printed only when both thickness and width are set, the same
        ' condition setu_150 uses for two shear planes.
        If dati(7) <> 0 And dati(8) <> 0 Then
            str(1) = setu_183(dati(7)) + "(厚) x " + _
           setu_183(dati(8)) + "(幅)"
        Else
            str(1) = " なし"
        End If

        cap_y = cap_y + 1

        Call pr_print3(g, hf, cap_y, 2, "添板形状", 13, "フランジ上", 23, str(0) + ", フランジ下" + str(1))

        ' setu_183 clamps at 999, so plate heights above 999 mm use a four-digit format instead.
        If resf(26) > 999 Then
            dsp_str1 = Format(Int(resf(26) + EPS), "####")
        Else
            dsp_str1 = setu_183(CInt(Int(resf(26) + EPS)))
        End If

        str(0) = setu_183(dati(13)) + "(厚) x " + _
                  dsp_str1 + "(せい) x 2(面)"

        cap_y = cap_y + 1

        Call pr_print2(g, hf, cap_y, 13, "ウェブ", 23, str(0))

        Select Case dati(0)
            Case 0
                str(0) = "両端"
            Case 1
                str(0) = "左端"
            Case 2
                str(0) = "右端"
            Case 3
                str(0) = "なし"
        End Select

        ' Hinges at both ends (code 0) print as the first joint type, and every other code as the
        ' second.
        If dati(0) = 0 Then
            str(1) = " (第一種保有耐力接合部)"
        Else
            str(1) = " (第二種保有耐力接合部)"
        End If

        cap_y = cap_y + 1

        Call pr_print1(g, hf, cap_y, 2, "塑性ヒンジ: " + str(0) + str(1))

        ' スパン長
        Call num_out_32(datf1(0), dsp_str1)
        str(0) = Trim(dsp_str1) + "m"
        ' 継手長
        Call num_out_32(datf1(1), dsp_str1)
        str(1) = Trim(dsp_str1) + "m"

        ' Repeats setu_150's zone test for printing. ck is twice the beam depth in m (0.002 * mm),
        ' taken from datf2(0, 0) for kinds 3 and 4 and otherwise from the standard depth filled
        ' above. For a 500 mm beam and L = 6 m, option 0 gives 1.0 m.
        If opt(7) < 2 Then
            ' 塑性化領域範囲
            If dati(1) = 3 Or dati(1) = 4 Then
                ck = 0.002 * datf2(0, 0)

            Else
                ck = 0.002 * datf2(0, 4)
            End If

            If opt(7) = 0 Then
                ' 2 re1, 0.1 L の大きい方
                If datf1(0) / 10 > ck Then
                    ck = datf1(0) / 10
                End If
            Else
                ' 2 re1, 0.1 L の小さい方
                If datf1(0) / 10 < ck Then
                    ck = datf1(0) / 10
                End If
            End If

            ' ≦ means the joint lies inside the plastic zone, including the boundary within EPS.
            If datf1(1) < ck + EPS Then
                str(2) = " ≦ "
            Else
                str(2) = " ＞ "
            End If

            Call num_out_32(ck, dsp_str1)
            str(2) = str(2) + "塑性化領域長 = " + Trim(dsp_str1) + "m"
        ElseIf opt(7) = 2 Then
            str(2) = "  塑性化領域内にあるものとして計算"
        Else
            str(2) = "  塑性化領域内にないものとして計算"
        End If

        cap_y = cap_y + 1

        Call pr_print1(g, hf, cap_y, 2, "スパン長: " + str(0) + ",  継手長: " + str(1) + str(2))

        ' Headers sit at fixed character columns. Values below them start at column 10 + 7 * i, so
        ' the five flange results line up with base metal, plate, bolt and the two edge headers.
        Call num_out_60(resf(1), dsp_str1)
        cap_y = cap_y + 1

        Call pr_print1(g, hf, cap_y, 12, "母材")

        Call pr_print1(g, hf, cap_y, 19, "添板")
        Call pr_print1(g, hf, cap_y, 25, "ボルト")
        Call pr_print1(g, hf, cap_y, 33, "母材")
        Call pr_print1(g, hf, cap_y, 40, "添板")
        Call pr_print1(g, hf, cap_y, 46, "採用値")
        Call pr_print1(g, hf, cap_y, 54, "左端モーメント" + dsp_str1)

        Call num_out_60(resf(2), dsp_str1)
        cap_y = cap_y + 1
        Call pr_print1(g, hf, cap_y, 33, "縁端")
        Call pr_print1(g, hf, cap_y, 40, "縁端")
        Call pr_print1(g, hf, cap_y, 54, "右端モーメント" + dsp_str1)
        cap_y = cap_y + 1

        Call pr_print1(g, hf, cap_y, 2, "Mu ( F )")

        For i = 0 To 4
            Call num_out_60(resf(i + 9), dsp_str1)
            Call pr_print1(g, hf, cap_y, 10 + 7 * i, dsp_str1)
        Next

        Call num_out_60(resf(0), dsp_str1)

        Call pr_print1(g, hf, cap_y, 63, "(Mp =" + dsp_str1 + ")")
        cap_y = cap_y + 1
        Call pr_print1(g, hf, cap_y, 2, "Mu ( W )")

        ' The sixth column of the web row shows the adopted Mu.
        For i = 0 To 5
            If i <= 4 Then
                Call num_out_60(resf(i + 15), dsp_str1)
            Else
                Call num_out_60(resf(25), dsp_str1)
            End If

            Call pr_print1(g, hf, cap_y, 10 + 7 * i, dsp_str1)
        Next

        Call num_out_60(resf(25), dsp_str1)
        str(6) = dsp_str1

        Call num_out_60(resf(4), dsp_str1)
        str(7) = dsp_str1

        ' Only a strictly larger capacity prints >, and equal values print <, the same rule
        ' setu_dsp applies.
        If resf(25) > resf(4) Then
            str(6) = str(6) & "  >"
        Else
            str(6) = str(6) & "  <"
        End If

        Call pr_print1(g, hf, cap_y, 55, "Mu =" + str(6) + str(7))

        cap_y = cap_y + 1
        Call pr_print1(g, hf, cap_y, 2, "Qu ( W )")

        ' The shear row shows its three values, two blank columns, and the adopted Qu under the
        ' adopted column.
        For i = 0 To 5
            If i <= 2 Then
                Call num_out_60(resf(i + 21), dsp_str1)
            ElseIf i <= 4 Then
                dsp_str1 = ""
            Else
                Call num_out_60(resf(24), dsp_str1)
            End If

            Call pr_print1(g, hf, cap_y, 10 + 7 * i, dsp_str1)
        Next

        Call num_out_60(resf(24), dsp_str1)
        str(6) = dsp_str1

        Call num_out_60(resf(5), dsp_str1)
        str(7) = dsp_str1

        If resf(24) > resf(5) Then
            str(6) = str(6) & "  >"
        Else
            str(6) = str(6) & "  <"
        End If

        Call pr_print1(g, hf, cap_y, 55, "Qu =" + str(6) + str(7))

        Call pr_line(g, 0, 8 * line_h, pr_xw * chrx, 8 * line_h, 0, 1)
    Call pr_line(g, 0, 10 * line_h, pr_xw * chrx, 10 * line_h, 0, 1)
    Call pr_line(g, 0, 12 * line_h, 53 * chrx, 12 * line_h, 0, 1)
        For i = 0 To 6
            Call pr_line(g, (11 + 7 * i) * chrx, 10 * line_h, (11 + 7 * i) * chrx, (pr_yw - 1) * line_h, 0, 1)
        Next
        hf.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the text that num_out_50 produces for s.
    ''' </summary>
    Private Function setu_182(ByVal s As Single) As String
        Dim dsp_str1 As String

        Call num_out_50(s, dsp_str1)
        setu_182 = dsp_str1
    End Function
    ''' <summary>
    ''' Right-aligns an integer in three characters: 7 gives "  7" and 45 gives " 45". Values of 0
    ''' or less print as "  0" and values above 999 print as "999".
    ''' </summary>
    Private Function setu_183(ByVal n As Integer) As String
        If n <= 0 Then
            setu_183 = "  0"
        ElseIf n <= 9 Then
            setu_183 = "  " + Format(n, "#")
        ElseIf n <= 99 Then
            setu_183 = " " + Format(n, "##")
        ElseIf n <= 999 Then
            setu_183 = Format(n, "###")
        Else
            setu_183 = "999"
        End If
    End Function

    ' XML情報出力
    Public Sub setu_190(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal keisu() As Single, ByVal resf() As Single, ByVal title As String)
        ' Writes every stored record as a Record element under the root element, then optionally
        ' turns the XML into HTML with a stylesheet.
        Dim i1 As Integer
        Dim html As String
        Dim xsl As String
        Dim xslfile As String
        Dim rootstr As String
        Dim xml_out As String

        ' 出力ファイル
        xml_out = XmlFileName
        rootstr = XmlRootName

        ' The XML goes to file number 2 because setu_ref opens and closes file number 1 for each
        ' record while this file stays open.
        FileOpen(2, xml_out, OpenMode.Output, OpenAccess.Default, OpenShare.Default)


        Call PutDeclare()
        Call PutTagOpen(rootstr, "", -1)

        For i1 = 1 To counter
            ' setu_ref overwrites the caller's arrays with each record in turn.
            If setu_ref(datf1, datf2, dati, opt, keisu, resf, title, i1) > 0 Then
                Call PutTagOpen("Record", "", 0)
                Call setu_191(datf1, datf2, dati, opt, keisu, resf, title)
                Call PutTagClose("Record", 0)
            End If
        Next i1

        Call PutTagClose(rootstr, -1)

        FileClose(2)

        If bMakeHtm = True Then

            html = HtmFileName

            If bSampleXsl = True Then
                ' The sample stylesheet name carries job_id as two digits; for example, 7 gives
                ' Sample_S07.Xsl.
                xsl = "Sample_S" + Format(job_id, "00") + ".Xsl"
                xslfile = xsl_path + "\" + xsl
                ' スタイルシートの存在チェック
                If File.Exists(xslfile) = False Then
                    ' The XML file is already saved at this point, so only the HTML step is
                    ' skipped.
                    Call err_200("スタイルシート " & xsl & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                xslfile = XslFileName
            End If

            Call ExportHtm(xml_out, xslfile, html)
        End If
    End Sub

    ' 1データ分をXMLに出力する
    ' setu_150 のパラメータと同じ
    Public Sub setu_191(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal keisu() As Single, ByVal resf() As Single, ByVal title As String)

        Dim i1 As Integer, i2 As Integer
        Dim s0(7) As Single
        Dim shz(7) As Single
        Dim s(7, 2) As String
        Dim p_set_str As String

        Dim str(4) As String
        Dim txt As String
        Dim mat As Integer
        Dim unit As String

        Dim scale_sw As Integer

        Dim k1 As Single

        Dim zero_chk1 As String, zero_chk2 As String

        Dim naireki As Integer

        ' Labels in the order of resf 9-13, 15-19 and 21-23, so one array names all three result
        ' groups.
        str(0) = "母材"
        str(1) = "添板"
        str(2) = "ボルト"
        str(3) = "母材縁端"
        str(4) = "添板縁端"


        Call PutElement("Name", "", title, 1, 0)

        For i1 = 0 To 1
            '（断面サイズを読み込む。規格部材の場合は寸法を取得する。)
            If dati(i1 + 1) <> 3 Then
                ' As in setu_181, standard dimensions are written into the caller's datf2 columns
                ' 4 to 7.
                Call stl_shp(dati(i1 + 14), s0, shz)

                For i2 = 0 To 3
                    datf2(i1, i2 + 4) = s0(i2)
                Next
            Else
                ' その他の場合

            End If

            For i2 = 0 To 7
                s0(i2) = datf2(i1, i2)
            Next

            If dati(i1 + 1) <> 4 Then
                Call prn_stl(dati(i1 + 1), s0, -1, txt)
            Else
                Call prn_stl(15, s0, -1, txt)
            End If

            If i1 = 0 Then
                ' The ID attributes carry the option numbers, which setu_201 reads back into dati
                ' and opt.
                p_set_str = MakeStrProp("ID", CStr(dati(i1 + 1)))
                Call PutElement("部材-端部", p_set_str, txt, 1, 0)
                p_set_str = MakeStrProp("ID", CStr(opt(0)))
                Call PutElement("鉄骨材料-端部", p_set_str, stl_c(opt(0)), 1, 0)

            Else
                p_set_str = MakeStrProp("ID", CStr(dati(i1 + 1)))
                Call PutElement("部材-中央", p_set_str, txt, 1, 0)
                p_set_str = MakeStrProp("ID", CStr(opt(6)))
                Call PutElement("鉄骨材料-中央", p_set_str, stl_c(opt(6)), 1, 0)
            End If


        Next

        mat = CInt(opt(0) \ 2)
        If mat = 0 Then
            txt = "400N級"
        Else
            txt = "490N級"
        End If
        p_set_str = MakeStrProp("ID", CStr(mat))
        Call PutElement("鋼材種別", p_set_str, txt, 1, 0)


        Call PutTagOpen("ボルト", "", 1)
        p_set_str = MakeStrProp("ID", CStr(opt(2)))
        Call PutElement("材料", p_set_str, htb_c(opt(2)), 2, 0)
        Select Case dati(3)
            Case 0
                txt = "一列"
            Case 1
                txt = "二列"
            Case Else
                txt = "チドリ"
        End Select

        p_set_str = MakeStrProp("ID", CStr(opt(4)))
        p_set_str = p_set_str & MakeStrProp("列数", CStr(dati(3) + 1))
        ' The edge distance written is the resolved value in resf(6). On import it goes to dati(5)
        ' as a fixed value, not as 0 for "standard".
        p_set_str = p_set_str & MakeStrProp("ハシアキ", float_to_int_to_str(resf(6)))
        txt = CStr(dati(4)) + "-" + blt_c(opt(4))
        Call PutElement("フランジ", p_set_str, txt, 2, 0)

        ' ウェブのボルト列
        Select Case dati(9)
            Case 0
                txt = "一列"
            Case Else
                txt = "二列"
        End Select

        ' ウェブのボルト
        p_set_str = MakeStrProp("ID", CStr(opt(5)))
        p_set_str = p_set_str & MakeStrProp("列数", CStr(dati(9) + 1))
        p_set_str = p_set_str & MakeStrProp("ピッチ", float_to_int_to_str(resf(7)))
        p_set_str = p_set_str & MakeStrProp("ハシアキ", float_to_int_to_str(resf(8)))
        txt = CStr(dati(10)) + "-" + blt_c(opt(5))
        Call PutElement("ウェブ", p_set_str, txt, 2, 0)

        Call PutTagClose("ボルト", 1)

        Call PutTagOpen("添板", "", 1)
        '   フランジの添板（上）
        p_set_str = MakeStrProp("t", CStr(dati(6)))
        p_set_str = p_set_str & MakeStrProp("B", CStr(dati(SnOld)))
        Call PutElement("フランジ-上", p_set_str, "", 2, 0)

        If dati(7) > 0 And dati(8) > 0 Then
            '   フランジの添板（下）
            p_set_str = MakeStrProp("t", CStr(dati(7)))
            p_set_str = p_set_str & MakeStrProp("B", CStr(dati(8)))
            Call PutElement("フランジ-下", p_set_str, "", 2, 0)
        End If

        p_set_str = MakeStrProp("t", CStr(dati(13)))
        p_set_str = p_set_str & MakeStrProp("H", float_to_int_to_str(resf(26)))
        Call PutElement("ウェブ", p_set_str, "", 2, 0)

        Call PutTagClose("添板", 1)

        Select Case dati(0)
            Case 0
                txt = "両端"
            Case 1
                txt = "左端"
            Case 2
                txt = "右端"
            Case 3
                txt = "なし"
        End Select

        p_set_str = MakeStrProp("ID", CStr(dati(0)))
        ' The input end moments go with the hinge position. 左端M and 右端M below are the results.
        p_set_str = p_set_str & MakeStrProp("左端M", float_to_str(datf1(2), 0))
        p_set_str = p_set_str & MakeStrProp("右端M", float_to_str(datf1(3), 0))

        Call PutElement("塑性ヒンジ位置", p_set_str, txt, 1, 0)

        ' スパン長
        Call num_out_32(datf1(0), txt)
        Call PutElement("L", "", txt, 1, 0)

        ' 継手長
        Call num_out_32(datf1(1), txt)
        Call PutElement("継手長", "", txt, 1, 0)

        ' naireki repeats setu_150's zone test: 1 inside the plastic zone, 0 outside.
        naireki = 0

        If opt(7) < 2 Then
            ' 塑性化領域範囲
            If dati(1) = 3 Or dati(1) = 4 Then
                k1 = 0.002 * datf2(0, 0)

            Else
                k1 = 0.002 * datf2(0, 4)
            End If

            If opt(7) = 0 Then
                ' 2 re1, 0.1 L の大きい方
                If datf1(0) / 10 > k1 Then
                    k1 = datf1(0) / 10
                End If
            Else
                ' 2 re1, 0.1 L の小さい方
                If datf1(0) / 10 < k1 Then
                    k1 = datf1(0) / 10
                End If
            End If

            If datf1(1) < k1 + EPS Then
                naireki = 1
            End If

        ElseIf opt(7) = 2 Then
            naireki = 1
        End If

        p_set_str = MakeStrProp("ID", CStr(opt(7)))
        Call PutElement("塑性化領域", p_set_str, CStr(naireki), 1, 0)


        Call PutElement("Mp", "", float_to_int_to_str(resf(0)), 1, 0)
        Call PutElement("左端M", "", float_to_int_to_str(resf(1)), 1, 0)
        Call PutElement("右端M", "", float_to_int_to_str(resf(2)), 1, 0)


        ' Status is 1 when the capacity exceeds the design value.
        If (resf(25) > resf(4)) Then scale_sw = 1 Else scale_sw = 0

        p_set_str = MakeStrProp("Status", CStr(scale_sw))
        ' 2 * mat + naireki picks the same bending factor setu_150 used. For example, 490N steel
        ' inside the zone gives keisu(3), and the shear factor below is then keisu(7).
        Call num_out_22(keisu(CInt(2 * mat + naireki)), txt)
        p_set_str = p_set_str & MakeStrProp("割増率", txt)
        Call PutElement("設計M", p_set_str, float_to_int_to_str(resf(4)), 1, 0)

        Call PutElement("Mu", "", float_to_int_to_str(resf(25)), 1, 0)

        If (resf(24) > resf(5)) Then
            scale_sw = 1
        Else
            scale_sw = 0
        End If

        p_set_str = MakeStrProp("Status", CStr(scale_sw))
        Call num_out_22(keisu(CInt(4 + mat * 2 + naireki)), txt)
        p_set_str = p_set_str & MakeStrProp("割増率", txt)
        Call PutElement("設計Q", p_set_str, float_to_int_to_str(resf(5)), 1, 0)
        Call PutElement("Qu", "", float_to_int_to_str(resf(24)), 1, 0)

        Call PutTagOpen("フランジMu", "", 1)
        For i1 = 0 To 4
            Call PutElement(str(i1), "", float_to_int_to_str(resf(i1 + 9)), 2, 0)
        Next

        Call PutTagClose("フランジMu", 1)

        Call PutTagOpen("ウェブMu", "", 1)
        For i1 = 0 To 4
            Call PutElement(str(i1), "", float_to_int_to_str(resf(i1 + 15)), 2, 0)
        Next

        Call PutTagClose("ウェブMu", 1)

        Call PutTagOpen("ウェブQu", "", 1)
        For i1 = 0 To 2
            Call PutElement(str(i1), "", float_to_int_to_str(resf(i1 + 21)), 2, 0)
        Next

        Call PutTagClose("ウェブQu", 1)

    End Sub

    ' XMLのデータを読み込む
    '
    Public Function setu_200(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal keisu() As Single, ByVal resf() As Single, ByVal title As String) As Integer
        ' Replaces the work file with the records of an XML file and returns how many were stored.
        ' On failure the previous work file is restored from a copy.
        Dim wk_datasum As Integer

        ' READモード
        Dim reader As New System.Xml.XmlTextReader(XmlFileName)
        ' DTDs are skipped, and no resolver is set, so no external resource is loaded while
        ' reading.
        reader.DtdProcessing = Xml.DtdProcessing.Ignore
        reader.XmlResolver = Nothing

        wk_datasum = 0
        ' The current work file is kept as FilTmp, so it can be put back if nothing is imported.
        If File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If

        Try
            ' 読み込み開始
            While reader.Read()

                If reader.NodeType = Xml.XmlNodeType.Element _
                    AndAlso reader.Name = "Record" Then

                    ' Each Record starts from cleared arrays. opt(8) is cleared separately because
                    ' setu_init leaves it.
                    Call setu_init(datf1, datf2, dati, opt, keisu, resf, title)
                    opt(8) = 0

                    If setu_201(datf1, datf2, dati, opt, keisu, resf, title, reader) > 0 Then

                        wk_datasum = wk_datasum + 1
                        ' Records are numbered from 1 in file order and stored without
                        ' calculation. resf is not read from the XML, so each stored result keeps
                        ' the zeros from setu_init.
                        Call setu_170(datf1, datf2, dati, opt, keisu, resf, title, wk_datasum, 1)

                    End If
                End If
            End While
        Catch
            ' 読めない場合
            wk_datasum = 0
        End Try
        ' クローズ
        reader.Close()

        ' With no record stored, including after a read error, the saved copy replaces the work
        ' file.
        If wk_datasum = 0 Then
            ' error 80. XMLファイルの読み込みに失敗しました。
            Call err_100(80, 0)

            If File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If

        ' ワークファイルを削除する。
        If File.Exists(FilTmp) Then
            File.Delete(FilTmp)
        End If

        setu_200 = wk_datasum

    End Function

    ' XMLの1レコードを読み込む
    ' setu_150 のパラメータと同じ
    '
    Private Function setu_201(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef keisu() As Single, ByRef resf() As Single, ByRef title As String, ByRef reader As Xml.XmlTextReader) As Integer
        ' Continues on a reader positioned at <Record>. It returns 1 at </Record>, and 0 at end of
        ' input. A read error is reported and passed on to setu_200.
        Dim i0 As Integer, tagname As String
        Dim part_no As Integer, stl_no As Integer, shape_no As Integer
        Dim s0(7) As Single

        ' k1 is needed because "ウェブ" appears under both the bolt and the plate groups, and "フランジ"
        ' carries bolt data only inside the bolt group.
        Dim k1 As Integer

        ' 読み込み中の親タグ 0:なし 1:ボルト 2:添板
        k1 = 0

        ' 読み込み開始
        Try
            While reader.Read()
                Select Case reader.NodeType
                    ' 開始タグの場合・・・タグ名と属性を記録
                    Case Xml.XmlNodeType.Element
                        ' tagname keeps the last opened element, so a following Text node is read
                        ' as that element's value.
                        tagname = reader.Name

                        Select Case tagname
                            Case "鉄骨材料-端部"
                                opt(0) = GetIntAttr(reader, "ID")
                            Case "鉄骨材料-中央"
                                opt(6) = GetIntAttr(reader, "ID")
                            Case "ボルト"
                                k1 = 1
                            Case "添板"
                                k1 = 2
                            Case "材料"
                                If k1 = 1 Then opt(2) = GetIntAttr(reader, "ID")
                            Case "フランジ"
                                If k1 = 1 Then
                                    opt(4) = GetIntAttr(reader, "ID")
                                    dati(3) = GetIntAttr(reader, "列数") - 1
                                    dati(5) = GetIntAttr(reader, "ハシアキ")
                                End If
                            Case "ウェブ"
                                If k1 = 1 Then
                                    opt(5) = GetIntAttr(reader, "ID")
                                    dati(9) = GetIntAttr(reader, "列数") - 1
                                    dati(11) = GetIntAttr(reader, "ピッチ")
                                    dati(12) = GetIntAttr(reader, "ハシアキ")
                                ElseIf k1 = 2 Then
                                    dati(13) = GetIntAttr(reader, "t")
                                End If
                            Case "フランジ-上"
                                If k1 = 2 Then
                                    dati(6) = GetIntAttr(reader, "t")
                                    dati(SnOld) = GetIntAttr(reader, "B")
                                End If
                            Case "フランジ-下"
                                If k1 = 2 Then
                                    dati(7) = GetIntAttr(reader, "t")
                                    dati(8) = GetIntAttr(reader, "B")
                                End If

                           Case "塑性ヒンジ位置"
                                dati(0) = GetIntAttr(reader, "ID")
                                datf1(2) = GetFloatAttr(reader, "左端M")
                                datf1(3) = GetFloatAttr(reader, "右端M")
                            Case "塑性化領域"
                                opt(7) = GetIntAttr(reader, "ID")
                        End Select
                        ' 値を含むタグの場合・・・
                    Case Xml.XmlNodeType.Text
                        ' テキストを直前のタグ名に従って取り込む
                        Dim val As String = reader.Value
                        Select Case tagname
                            Case "Name"
                                title = val
                            Case "部材-端部", "部材-中央"
                                If tagname = "部材-端部" Then
                                    part_no = 0
                                Else
                                    part_no = 1
                                End If

                                ' get_stl_memb parses the member text into a steel number, section
                                ' number and dimensions. The steel number is mapped back to a kind
                                ' through DATA_TO_SNUM; with no match, the kind keeps the 0 set by
                                ' setu_init.
                                Call get_stl_memb(val, stl_no, shape_no, s0, 0)
                                dati(14 + part_no) = shape_no
                                For i0 = 0 To Dn
                                    If stl_no = DATA_TO_SNUM(i0) Then
                                        dati(1 + part_no) = i0
                                        Exit For
                                    End If
                                Next
                                For i0 = 0 To 7
                                    datf2(part_no, i0) = s0(i0)
                                Next

                            Case "フランジ"
                                ' ボルトのデータ
                                If k1 = 1 Then
                                    ' The bolt text has the form count-symbol. get_bar_data1
                                    ' matches the symbol against blt_c and sets the count and the
                                    ' diameter index.
                                    Call get_bar_data1(val, blt_c, 4, dati(4), shape_no, opt(4))
                                End If


                            Case "ウェブ"
                                ' ボルトのデータ
                                If k1 = 1 Then
                                    Call get_bar_data1(val, blt_c, 4, dati(10), shape_no, opt(5))
                                End If
                            Case "L"
                                datf1(0) = str_to_float(val)
                            Case "継手長"
                                datf1(1) = str_to_float(val)

                        End Select
                        ' 終了タグの場合
                    Case Xml.XmlNodeType.EndElement
                        Dim endname As String = reader.Name
                        ' Leaving a group resets k1, so later elements of the same name are not
                        ' read as group members.
                        If endname = "ボルト" Or endname = "添板" Then
                            ' 親タグのフラグを戻す
                            k1 = 0
                        ElseIf endname = "Record" Then
                            setu_201 = 1
                            Exit Function
                        End If
                End Select
            End While
        Catch
            ' 読めない場合
            ' error81
            Call err_100(81, 0)
            ' The error is shown here and passed on. setu_200 then also reports a failed import
            ' and restores the old work file.
            Throw
        End Try

        ' Record の終了タグがない場合
        setu_201 = 0

    End Function


    ' 割り増し係数をユーザファイルから読み込む
    Public Sub get_keisu(ByRef keisu() As Single)

        ' The factors are stored as eight Integers in hundredths, starting at byte KEISU_HEAD of
        ' the user file.
        Dim i1 As Integer
        Dim db_ As System.IO.FileInfo

        Dim s(7) As Integer

        db_ = New System.IO.FileInfo(sc_usr)

        ' A file too short to hold the first value means no factors have been saved, so the
        ' defaults are used.
        If db_.Length < (KEISU_HEAD + 4) Then
            ' 保存されていない場合は初期値
            For i1 = 0 To 7
                keisu(i1) = keisu_def(i1)
            Next
            Exit Sub
        End If

        Try
            FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Read, OpenShare.Default)

            Call FileGet(1, s(0), KEISU_HEAD)

            For i1 = 1 To 7
                Call FileGet(1, s(i1))
            Next

            FileClose(1)

            For i1 = 0 To 7
                ' For example, a stored 130 gives 1.3. An entry below 0.01, such as a stored 0,
                ' falls back to its default on its own.
                keisu(i1) = CSng(s(i1) / 100.0)
                If keisu(i1) < 0.01 Then keisu(i1) = keisu_def(i1)
            Next
        Catch
            ' Any read failure closes the file and uses all defaults.
            FileClose(1)
            For i1 = 0 To 7
                keisu(i1) = keisu_def(i1)
            Next
        End Try

    End Sub

    ' 割り増し係数をユーザファイルに書き込む
    Public Sub put_keisu(ByVal keisu() As Single)

        Dim i1 As Integer

        Dim s(7) As Integer

        For i1 = 0 To 7
            ' Stores hundredths rounded to the nearest integer; for example, 1.25 becomes 125, the
            ' form get_keisu divides by 100.
            s(i1) = CInt(100 * keisu(i1))
        Next

        Try
            FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Write, OpenShare.Default)
            ' Writes at the same position get_keisu reads from, leaving the rest of the user file
            ' unchanged.
            FilePut(1, s(0), KEISU_HEAD)

            For i1 = 1 To 7
                FilePut(1, s(i1))
            Next

            FileClose(1)
        Catch
            Call err_200("データの書き込みに失敗しました", 0)
            FileClose(1)
        End Try

    End Sub

    ' PDFを生成
    Public Sub setu_pdf()

        ' Rendering starts at page 1, record 1, the same state setu_180 expects from printing.
        Pr_Page_Count = 1
        Pr_Data_Count = 1

        Call pdf_init()

        ' A layout with no rows or no columns cannot hold a record, so the counters are reset and
        ' nothing is saved.
        If pr_xn = 0 Or pr_yn = 0 Then
            Pr_Page_Count = 0
            Pr_Data_Count = 0
            Exit Sub
        End If

        ' _pdf is 1 only while pages are rendered, and setu_180 receives no Graphics object during
        ' that time.
        _pdf = 1
        'ページ描画ループ
        While True

            Pr_Data_Count = setu_180(Nothing)

            If Pr_Data_Count = 0 Then
                Pr_Page_Count = 0
                Exit While
            Else
                ' A new page is added only after setu_180 returns a next record, so the document
                ' never ends with a blank page.
                Pr_Page_Count = Pr_Page_Count + 1
            End If

            '次のページへ
            _c1pdf.NewPage()
        End While

        _pdf = 0
        _c1pdf.Save(PdfFileName)

        ' The saved document is opened with the program associated with its file type, and a
        ' failure to start it only shows a message.
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub

    ' 印刷設定画面　表示
    Public Sub load_prn_style()
        ' Each load_ routine stores the active form's Left and Top in cur_left and cur_top, shows
        ' its dialog modally and disposes it. The functions return 1 for DialogResult.OK and 0 for
        ' any other result.
        Dim f As Form = Form.ActiveForm
        'フォーム生成
        Dim g As New frmPrnStyle
        cur_left = f.Left
        cur_top = f.Top

        g.ShowDialog()
        g.Dispose()
    End Sub
    ' データ範囲設定
    ' ユーザがOKボタンをクリックした場合 1 をリターン
    Public Function load_print_data() As Integer
        Dim f As Form = Form.ActiveForm
        'フォーム生成
        Dim g As New frmPrnData
        cur_left = f.Left
        cur_top = f.Top

        Dim ret As Integer

        ' ShowDialog returns a DialogResult, kept here as an Integer and compared with OK below.
        ret = g.ShowDialog()

        g.Dispose()

        If ret = System.Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        Else
            load_print_data = 0
        End If

    End Function

    ' タイトル設定画面　表示
    ' ユーザがOKボタンをクリックした場合 1 をリターン
    Public Function load_title() As Integer
        Dim f As Form = Form.ActiveForm
        'フォーム生成
        Dim g As New frmTitle
        Dim ret As Integer
        Dim xs As Single, ys As Single

        cur_left = f.Left
        cur_top = f.Top

        ' Closing the dialog by any means other than OK returns 0.
        ret = g.ShowDialog()
        g.Dispose()
        If ret = System.Windows.Forms.DialogResult.OK Then
            load_title = 1
        Else
            load_title = 0
        End If
    End Function

    ' データ削除された場合　1 をリターン
    Public Function load_delete() As Integer
        Dim f As Form = Form.ActiveForm
        'フォームを生成
        Dim g As New frmDelete
        Dim ret As Integer
        cur_left = f.Left
        cur_top = f.Top

        ret = g.ShowDialog()
        g.Dispose()
        ' Returns 1 only when the dialog closes with OK.
        If ret = System.Windows.Forms.DialogResult.OK Then
            load_delete = 1
        Else
            load_delete = 0
        End If
    End Function

    ' データソートをする　1,  しない　0
    Public Function load_sort() As Integer
        Dim f As Form = Form.ActiveForm
        'フォームを生成
        Dim g As New frmSort
        Dim ret As Integer

        cur_left = f.Left
        cur_top = f.Top

        ret = g.ShowDialog()
        g.Dispose()
        ' Returns 1 when the dialog closes with OK, and 0 otherwise.
        If ret = System.Windows.Forms.DialogResult.OK Then
            load_sort = 1
        Else
            load_sort = 0
        End If
    End Function

    '材料記号編集
    Public Sub load_jis()
        'フォームを生成
        Dim f As Form = Form.ActiveForm
        Dim g As New frmMatJis()

        cur_left = f.Left
        cur_top = f.Top
        g.ShowDialog()
        g.Dispose()
    End Sub
    Public Sub load_setu1()
        ' フォームの表示
        Dim f As Form = Form.ActiveForm
        'フォームを生成
        Dim g As New frmSetu1

        cur_left = f.Left
        cur_top = f.Top
        g.ShowDialog()
        g.Dispose()

    End Sub

    ' XML出力画面　表示
    Public Function load_exp_xml() As Integer
        'フォームを生成

        Dim f As Form = Form.ActiveForm
        Dim g As New frmExpXml
        Dim ret As Integer
        cur_left = f.Left
        cur_top = f.Top

        ret = g.ShowDialog()
        g.Dispose()
        ' Returns 1 when the export dialog closes with OK, and 0 otherwise.
        If ret = System.Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        Else
            load_exp_xml = 0
        End If

    End Function


End Module
