''' <summary>
''' Checks the shear of a reinforced-concrete beam-column joint and keeps inputs and results as
''' fixed-size binary records in the work file FilWrk. It also prints these records, exports them
''' and imports them. A record is datf (30 reals), dati (20 integers), resf (22 results), kei_mat (a
''' material per bar size) and a title. ext_def fills the lookup tables (bar names, areas, type_ind)
''' that the other routines index. panel_150 validates and computes a record, panel_170 writes
''' record n (running panel_150 first unless told not to) and panel_ref reads record n back. The
''' print, PDF, XML and import routines all walk records 1..counter through panel_ref or panel_170,
''' and the load_ routines show the modal dialogs.
''' </summary>
Public Module Panel

    ''' <summary>
    ''' Highest index of datf: 30 reals per record, of which only 0..11 are the member sizes that
    ''' panel_150 scales from mm to cm.
    ''' </summary>
    Public Const Dnmax As Integer = 29
    ''' <summary>
    ''' Highest index of dati: 20 integers per record; dati(Snmax) is the design-shear mode, 0
    ''' deriving it from beam bar yield moments and 1 taking the column design shear in datf(24).
    ''' </summary>
    Public Const Snmax As Integer = 19
    ''' <summary>
    ''' Highest index of resf (22 results); panel_150 also uses it as index 21 of its input array to
    ''' force the one-beam factor.
    ''' </summary>
    Public Const Rnmax As Integer = 21

    ''' <summary>
    ''' Index of QDj in resf; panel_dsp treats resf(MAX_RESF) below 0.001 as a record with no result
    ''' yet.
    ''' </summary>
    Public Const MAX_RESF As Integer = 5

    ''' <summary>
    ''' Both byte counts are record strides: ext_def copies them to datsize and datsize_old, and
    ''' record n starts at byte (n - 1) * datsize + 1 in panel_170 and panel_ref.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 291 '判定モジュールのデータ長(RC標準3rd.Ver（版）の場合,バイト数) 
    Private Const DATA_BYTE As Integer = 321     'データ格納変数の容量={(Rnmax+1)*4,(Snmax+1)*4,(MAX_RESF+1)*4} 

    ''' <summary>
    ''' Number of joint forms; panel_150 reduces dati(0) Mod MAX_TYPE to a type_ind row, while
    ''' panel_181 and panel_191 use the literal 9 for the same reduction.
    ''' </summary>
    Public Const MAX_TYPE = 9
    ''' <summary>
    ''' These four indices serve both as the columns of type_ind and as the slots of the dat and myr
    ''' arrays in panel_150.
    ''' </summary>
    Public Const BEAM_L = 0
    Public Const BEAM_R = 1
    Public Const COL_B = 2
    Public Const COL_T = 3

    ''' <summary>
    ''' Filled by set_bar_ft1; panel_150 reads column 1 of the row kei_mat(bar size index) for each
    ''' bar group.
    ''' </summary>
    Public bar_ft(3, 2) As Single
    ''' <summary>
    ''' ext_def sets only indices 0..10, one area in cm² per bar size in bar_d_c order, e.g. index 4
    ''' (D22) is 3.87.
    ''' </summary>
    Public bar_at(11) As Single
        '棒鋼の断面積(cm*cm) at
    Public kei_ft(9, 2) As Single
    Public kei(9) As String
        '棒鋼と鉄筋コンクリートの許容強度(kg/c㎡)
    Public bar_m_c(3) As String
        '鉄筋材料名称
    Public bar_d_c(11) As String
        '鉄筋径名称
    Public at_n(11) As String
        '鉄筋名称
    Public type_ind(8, 3) As Integer
        '形式(0〜3 : 左梁,右梁,下柱,上柱の有無)
    Public svi1(13) As Integer
    ''' <summary>
    ''' svi1 above is the hand-off buffer for frmMat1: load_mat1 copies kei_mat(0..10) into it and
    ''' reads it back only when the dialog returns OK.
    ''' </summary>
    Public svf1(11) As Single

    ''' <summary>
    ''' panel_150 sets con_use to ten times the concrete strength datf(23) and con_mat to dati(18)
    ''' right before calling con_fs, so both hold the current record's values during that call.
    ''' </summary>
    Public con_use As Single
    Public con_mat As Integer
    Public con_g As Single
        '係数g(kg/c㎡) : コンクリート強度から計算
    Public m_dsp(5) As String
        '計算結果出力文字列

    Public frmMain As Project.frmPanel
      '出入力フォーム

    Private Const TAG_NAME1 = "左の梁"
    ''' <summary>
    ''' The member tag names are written by panel_191 and mapped to tag_id 1..4 by panel_201, so
    ''' changing one stops XML files already written from being read back.
    ''' </summary>
    Private Const TAG_NAME2 = "右の梁"
    Private Const TAG_NAME3 = "下の柱"
    Private Const TAG_NAME4 = "上の柱"
        'データファイル内部変数タグ名

    <STAThread()>
    Public Sub Main()
        ' No message loop has started yet, so Application.Exit here only lets Main return without
        ' opening the form.
        If (get_user_info() = False) Then
            Application.Exit()
        Else
            Application.EnableVisualStyles()
            Application.Run(New Project.frmPanel)
        End If
    End Sub
    Public Sub ext_def()
        '変数の初期設定
        'データパラメーターの設定
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        ' The position in this list is the size index stored in dati(9..12) and the index used for
        ' bar_at and kei_mat.
        bar_d_c(0) = "D10" : bar_d_c(1) = "D13"
        bar_d_c(2) = "D16" : bar_d_c(3) = "D19"
        bar_d_c(4) = "D22" : bar_d_c(5) = "D25"
        bar_d_c(6) = "D29" : bar_d_c(7) = "D32"
        bar_d_c(8) = "D35" : bar_d_c(9) = "D38"
        bar_d_c(10) = "D41"
        bar_at(0) = 0.71 : bar_at(1) = 1.27
        bar_at(2) = 1.99 : bar_at(3) = 2.87
        bar_at(4) = 3.87 : bar_at(5) = 5.07
        bar_at(6) = 6.42 : bar_at(7) = 7.94
        bar_at(8) = 9.57 : bar_at(9) = 11.4
        bar_at(10) = 13.4
        '                0      1      2      3
        type_ind(0, 0) = 1 : type_ind(0, 1) = 1 : type_ind(0, 2) = 1 : type_ind(0, 3) = 1
        type_ind(1, 0) = 0 : type_ind(1, 1) = 1 : type_ind(1, 2) = 1 : type_ind(1, 3) = 1
        type_ind(2, 0) = 1 : type_ind(2, 1) = 0 : type_ind(2, 2) = 1 : type_ind(2, 3) = 1
        type_ind(3, 0) = 1 : type_ind(3, 1) = 1 : type_ind(3, 2) = 0 : type_ind(3, 3) = 1
        type_ind(4, 0) = 1 : type_ind(4, 1) = 1 : type_ind(4, 2) = 1 : type_ind(4, 3) = 0
        type_ind(5, 0) = 0 : type_ind(5, 1) = 1 : type_ind(5, 2) = 1 : type_ind(5, 3) = 0
        type_ind(6, 0) = 1 : type_ind(6, 1) = 0 : type_ind(6, 2) = 1 : type_ind(6, 3) = 0
        type_ind(7, 0) = 0 : type_ind(7, 1) = 1 : type_ind(7, 2) = 0 : type_ind(7, 3) = 1
        type_ind(8, 0) = 1 : type_ind(8, 1) = 0 : type_ind(8, 2) = 0 : type_ind(8, 3) = 1

        ' counter is the number of records in the work file; every loop over stored records runs
        ' from 1 to it.
        con_use = 21 : con_g = 24 : con_mat = 0
        counter = 0 : current = 0 : mode = 0 : t_count = 0
        '複数データのファイル関係
        datsize = DATA_BYTE : datsize_old = DATA_BYTE_OLD
        cur_name = "" : cur_path = ""
        '印刷書式の設定(標準ケース)
        pr_xw = 88 : pr_yw = 14
        MainFormWidth = 660
        MainFormHeight = 500
        Call get_file_name()
    End Sub
    '//////////////////////////////////////////////////
    'データベースファイル処理関数 
    Public Function panel_150(ByRef datf0() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByVal kei_mat() As Integer) As Integer
        '関数名：panel_150
        '機能　：　計算実行と判定
        '変数　：　Args(3) : datf(),dati(),resf()は出力応力(resf)を除き、データの呼び込みと格納に使用する。
        'ここで用いた要素の配列上の名前は必ずntrus_var()の並びと同じにしなければならない。
        'RC DOS用アプリケーション換算の場合に必要となる配列データの順序変換も行う。
        Dim maxn As Integer
        ' Only this copy is scaled from mm to cm, so the caller's datf0 and what panel_170 later
        ' stores stay in mm.
        Dim datf(Dnmax) As Single
        Dim dt0, i As Integer
        Dim q1, q2, r, g As Single
        Dim pp(1) As Single, dat(3) As Single, myr(3) As Single
        'データ、計算結果の転送
        datf0(Rnmax) = 0.75
        i = 0
        ' Copies indices 0..Dnmax, so datf0 needs at least 30 elements.
        Do
            datf(i) = datf0(i)
            i = i + 1
        Loop Until i > Dnmax
        'データ単位換算
        For i = 0 To 11
            datf(i) = 0.1 * datf(i) 'mm -> cm
        Next
        '
        For i = 0 To Rnmax
            resf(i) = 0
        Next
        ' dt0 picks the type_ind row, e.g. dati(0) = 10 gives row 1, a joint with no left beam.
        ' Each failing check overwrites maxn, so the last one wins: a column section error (3)
        ' replaces a beam error (1 or 2).
        dt0 = dati(0) Mod MAX_TYPE : maxn = 0
        If type_ind(dt0, BEAM_L) > 0 Then
            ' A beam B or D under 0.001 cm, or D not above dt, is a section error; zero bar counts
            ' only matter in mode 0, where the shear comes from bar forces.
            If datf(0) < 0.001 Or datf(1) < 0.001 Or (datf(1) - datf(2)) < 0.001 Then 'B<=0,H<0,D<=0,D<H
                maxn = 1
            ElseIf dati(1) = 0 Or dati(2) = 0 Then
                If dati(Snmax) = 0 Then maxn = 2
            End If
        End If
        If type_ind(dt0, BEAM_R) > 0 Then
            If datf(3) < 0.001 Or datf(4) < 0.001 Or (datf(4) - datf(5)) < 0.001 Then
                maxn = 1
            ElseIf dati(4) = 0 Or dati(5) = 0 Then
                If dati(Snmax) = 0 Then maxn = 2
            End If
        End If
        If type_ind(dt0, COL_B) > 0 Then
            If datf(6) < 0.001 Or datf(7) < 0.001 Then maxn = 3
        End If
        If type_ind(dt0, COL_T) > 0 Then
            If datf(9) < 0.001 Or datf(10) < 0.001 Then maxn = 3
        End If
        ' Span and height checks run only when every section passed, so codes 6 and 7 never hide
        ' codes 1 to 3.
        If maxn = 0 Then
            If type_ind(dt0, BEAM_L) > 0 Then
                If datf(13) < 0.001 Then maxn = 6 '梁のスパン長
            End If
            If type_ind(dt0, BEAM_R) > 0 Then
                If datf(15) < 0.001 Then maxn = 6 '梁のスパン長
            End If
            If type_ind(dt0, COL_B) > 0 Then
                If datf(17) < 0.001 Then maxn = 7 '柱の高さ
            End If
            If type_ind(dt0, COL_T) > 0 Then
                If datf(19) < 0.001 Then maxn = 7 '柱の高さ
            End If
        End If
        If maxn = 0 Then
            ' These run last and in this order, so if both fail the concrete message (9) replaces
            ' the factor message (8), and code 10 in mode 1 replaces both.
            If datf(22) < 0.99 Then maxn = 8 'Myの割増し率(データの範囲外の値)
            If datf(23) < 0.001 Then maxn = 9 'コンクリート強度(データの範囲外の値)
            If dati(Snmax) = 1 Then
                If datf(24) < 0.001 Then maxn = 10 '柱の設計用せん断力(データの範囲外の値)
            End If
        End If
        ' Only the message for the final maxn is shown and resf stays zero; panel_170 uses the 0
        ' returned here to skip writing.
        If maxn > 0 Then
            Select Case maxn
                Case 1 : Call err_300("梁断面")
                Case 2
                    Call err_300("梁主筋")
                Case 3 : Call err_300("柱断面")
                Case 6 : Call err_300("梁のスパン長")
                Case 7 : Call err_300("柱の階高")
                Case 8 : Call err_300("応力割増し率")
                Case 9 : Call err_300("コンクリート強度")
                Case 10 : Call err_300("柱の設計用せん断力")
            End Select
            panel_150 = 0
        Else
            ''''短期(長期)に対する許容応力度設定
            i = 0
            Do
                dat(i) = 0 : myr(i) = 0
                i = i + 1
            Loop Until i > 3
            ' bar_ft must be filled before the force terms below read it.
            Call set_bar_ft1(bar_ft, 0) '上下の柱主筋には必要ない
            If type_ind(dt0, BEAM_L) > 0 Then
                ' Each force is count × bar area × allowable stress of that size's material. The
                ' left beam's top plus slab bars go to slot BEAM_L and its bottom bars to COL_B;
                ' the right beam's bottom bars go to BEAM_R and its top plus slab bars to COL_T.
                ' The two sums compared later therefore pair the left top with the right bottom
                ' and the left bottom with the right top.
                dat(BEAM_L) = dati(1) * bar_at(dati(9)) * bar_ft(kei_mat(dati(9)), 1)
                dat(BEAM_L) = dat(BEAM_L) + dati(3) * bar_at(dati(10)) * bar_ft(kei_mat(dati(10)), 1)
                dat(COL_B) = dati(2) * bar_at(dati(9)) * bar_ft(kei_mat(dati(9)), 1)
            End If
            If type_ind(dt0, BEAM_R) > 0 Then
                dat(BEAM_R) = dati(5) * bar_at(dati(11)) * bar_ft(kei_mat(dati(11)), 1)
                dat(COL_T) = dati(4) * bar_at(dati(11)) * bar_ft(kei_mat(dati(11)), 1)
                dat(COL_T) = dat(COL_T) + dati(6) * bar_at(dati(12)) * bar_ft(kei_mat(dati(12)), 1)
            End If
            i = 0
            Do
                dat(i) = dat(i) / 100 'cN - > N (daN) , cm* - > m*
                i = i + 1
            Loop Until i > 3
            '算定
            q1 = 0 : q2 = 0
            If type_ind(dt0, BEAM_L) > 0 Then
                ' Moment 0.9·T·d is divided by j = 0.875·d, both with d = (D − dt) / 100, so the
                ' depth cancels and each myr is T × 0.9 / 0.875 ≈ 1.029·T; e.g. D 600 mm and dt 60
                ' mm give d = 54 cm and j = 0.4725.
                myr(BEAM_L) = 0.9 * dat(BEAM_L) * (datf(1) - datf(2)) / 100 'cN*m -> daN*m = Kg*m
                myr(COL_B) = 0.9 * dat(COL_B) * (datf(1) - datf(2)) / 100 'cN*m
                q1 = 0.875 * (datf(1) - datf(2)) / 100
                myr(BEAM_L) = myr(BEAM_L) / q1 : myr(COL_B) = myr(COL_B) / q1
            End If
            If type_ind(dt0, BEAM_R) > 0 Then
                myr(BEAM_R) = 0.9 * dat(BEAM_R) * (datf(4) - datf(5)) / 100
                myr(COL_T) = 0.9 * dat(COL_T) * (datf(4) - datf(5)) / 100
                q2 = 0.875 * (datf(4) - datf(5)) / 100
                myr(BEAM_R) = myr(BEAM_R) / q2 : myr(COL_T) = myr(COL_T) / q2
            End If
            ' resf(12) (ΣMy/j) takes the larger of the two pairings.
            If (myr(BEAM_L) + myr(BEAM_R)) > (myr(COL_B) + myr(COL_T)) Then
                resf(12) = myr(BEAM_L) + myr(BEAM_R)
            Else
                resf(12) = myr(COL_B) + myr(COL_T)
            End If
            ' q1 ends as the mean j of the two beams, or the one j when only a single beam exists.
            If q1 < 0.001 Then
                q1 = q2 'm
            ElseIf q2 > 0.001 Then
                q1 = (q1 + q2) / 2
            End If
            ' q2 is half the sum of the column heights present: the mean of both, or half of the
            ' single one.
            If type_ind(dt0, COL_B) > 0 And type_ind(dt0, COL_T) > 0 Then
                q2 = (datf(17) + datf(19)) / 2
            ElseIf type_ind(dt0, COL_B) > 0 Then
                q2 = datf(17) / 2
            Else
                q2 = datf(19) / 2
            End If
            ' r is the mean span of both beams or the single span.
            If type_ind(dt0, BEAM_L) > 0 And type_ind(dt0, BEAM_R) > 0 Then
                r = (datf(13) + datf(15)) / 2
            ElseIf type_ind(dt0, BEAM_L) > 0 Then
                r = datf(13)
            Else
                r = datf(15)
            End If
            ' g is the column depth turned from cm into m, from the bottom column when it exists.
            If type_ind(dt0, COL_B) > 0 Then
                g = 0.01 * datf(7)
            Else
                g = 0.01 * datf(10)
            End If
            ' ξ = j / (H·(1 − Dc/L)); e.g. j 0.4725 m, H 3.5 m, Dc 0.6 m and L 6 m give 0.4725 /
            ' (3.5 × 0.9) = 0.15.
            resf(13) = q1 / (q2 * (1 - g / r))

            ' Mode 0: QDj = factor datf(22) × ΣMy/j × (1 − ξ); mode 1 takes the column shear
            ' datf(24) and scales it by (1 − ξ) / ξ.
            If dati(Snmax) = 0 Then
                resf(5) = datf(22) * resf(12) * (1 - resf(13))
            Else
                resf(5) = datf(24) * (1 - resf(13)) / resf(13)
            End If
            ' κA (resf(14)) and the ultimate factor (resf(6)) follow the joint form: 10 and 1 for
            ' form 0, 7 and 0.7 for forms 1 and 2, 5 and 0.7 for forms 3 and 4, 3 and 0.4 for
            ' forms 5 to 8.
            Select Case dt0
                Case 0 : resf(14) = 10 : resf(6) = 1
                Case 3, 4 : resf(14) = 5 : resf(6) = 0.7
                Case 1, 2 : resf(14) = 7 : resf(6) = 0.7
                Case Else : resf(14) = 3 : resf(6) = 0.4
            End Select
            ' pp here is the local two-element array, which hides the module function pp inside
            ' this method; after con_fs, pp(1) scaled by 0.1 becomes fs, kept in resf(15).
            con_use = datf(23) : con_use = 10 * con_use
            con_mat = dati(18)
            Call con_fs(pp)
            pp(0) = 0.1 * pp(0)
            pp(1) = 0.1 * pp(1)
            ' resf(10) is the column depth and q1 the column width, from the bottom column when it
            ' exists; with exactly one beam the depth is multiplied by datf(21), which is 0.75
            ' here.
            If type_ind(dt0, COL_B) > 0 Then resf(10) = datf(7) : q1 = datf(6) Else resf(10) = datf(10) : q1 = datf(9)
            If type_ind(dt0, BEAM_L) + type_ind(dt0, BEAM_R) = 1 Then resf(10) = datf(21) * resf(10)
            '柱の背
            If type_ind(dt0, BEAM_L) + type_ind(dt0, BEAM_R) = 2 Then
                If datf(0) > datf(3) Then dat(BEAM_L) = datf(0) Else dat(BEAM_L) = datf(3)
            ElseIf type_ind(dt0, BEAM_L) = 1 Then
                dat(BEAM_L) = datf(0)
            ElseIf type_ind(dt0, BEAM_R) = 1 Then
                dat(BEAM_L) = datf(3)
            End If
            ' bj = bb + 2·ba, where ba = min((bc − bb)/4, depth/4) and the column width bc is
            ' raised to at least bb; e.g. a column 60 cm wide and deep with a 40 cm beam gives ba
            ' = min(5, 15) = 5 and bj = 50 cm.
            If q1 < dat(BEAM_L) Then q1 = dat(BEAM_L)
            q2 = resf(10) / 4
            If 0.25 * (q1 - dat(BEAM_L)) < q2 Then
                dat(BEAM_R) = 0.25 * (q1 - dat(BEAM_L))
            Else : dat(BEAM_R) = q2
            End If
            dat(COL_B) = dat(BEAM_R)
            resf(9) = dat(BEAM_L) + dat(BEAM_R) + dat(COL_B)
            If type_ind(dt0, COL_B) > 0 Then
                g = datf(7)
            Else
                g = datf(10)
            End If
            ' QAj = 0.1 · κA · (fs − 0.5) · bj · D, with bj and D in cm.
            resf(11) = 0.1 * resf(14) * (pp(1) - 0.5) * resf(9) * g
            resf(15) = pp(1)
            '終局強度による検討
            If dati(16) = 1 Then q1 = 1 Else q1 = 0.85 'φの値
            ' Uses the concrete strength as entered, e.g. 21 gives 0.8 × 21^0.7 ≈ 6.74.
            resf(8) = 0.8 * (datf(23) ^ 0.7) 'せん断強度
            ' Uses the same bj (resf(9)) and depth (resf(10)) in cm as QAj.
            resf(16) = 100 * resf(6) * q1 * resf(8) * resf(9) * resf(10) 'Vju N = ktkφfsbj
            resf(16) = 0.001 * resf(16) 'kN
            panel_150 = 1
        End If
    End Function
    ''' <summary>
    ''' Writes record n of the work file. With flag 0 it first runs panel_150 and returns 0 without
    ''' writing when validation fails; import and conversion pass 1 to store the arrays as they are.
    ''' Record n starts at byte (n − 1)·datsize + 1, e.g. n 3 and datsize 321 give 643. The title
    ''' goes there, followed by 30 Singles, 22 Singles, 20 Shorts and 11 Shorts, 270 bytes of values
    ''' in the order panel_ref reads.
    ''' </summary>
    Public Function panel_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        '関数名：panel_170
        '機能　：databaseに値を書き込む
        '変数　：Arg(1) : (Input) 書き込むデータ値(すべて）
        Dim i As Integer
        If flag = 0 Then
            If panel_150(datf, dati, resf, kei_mat) = 0 Then
                panel_170 = 0
                Exit Function
            End If
        End If
        'ファイルを開く
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        Try
        ' title_fil sets the file position, and the FilePut calls below, having no record number,
        ' continue from wherever it leaves off.
        title_fil(title, 0, ((n - 1) * datsize) + 1)
        'ここで用いる要素の配列上の位置は必ずntrus_var()の並びと同じにしなければならない。
        'RC DOS用アプリケーション換算の場合に必要となる配列データの順序変換も行う。
        For i = 0 To Dnmax
            FilePut(1, datf(i))
        Next
        For i = 0 To Rnmax
            FilePut(1, resf(i))
        Next
        ' Values are narrowed to Short to keep two bytes each; a value outside −32768..32767
        ' throws, and the Finally still closes file 1.
        Dim sv As Short
        For i = 0 To Snmax
            sv = dati(i)
            FilePut(1, sv)
        Next
        For i = 0 To 10
            sv = kei_mat(i)
            FilePut(1, sv)
        Next
        Finally
            FileClose(1)
        End Try
        panel_170 = 1
    End Function
    ''' <summary>
    ''' Reads record n back into the caller's arrays in the same order panel_170 wrote it, widening
    ''' each Short to Integer. It returns 1 once every value is read; open or read failures come out
    ''' as exceptions.
    ''' </summary>
    Public Function panel_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        '関数名：panel_ref
        '機能　：databaseから値を呼び出す
        '変数　：Arg(1) : (Output) 呼び出したデータ値(すべて）
        '           value(iniport) の配列要素に常に一致しなければならない。
        '必ず配列上の要素としていない物が多いので、注意が必要である。
        'RC DOS用アプリケーション換算の場合に必要となる配列データの順序変換も行う。
        'バージョンアップ時の変更（データが消される時がある）
        Dim sv As Short 'ダミー
        Dim i As Integer
        'ファイルを開く
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(title, 1, ((n - 1) * datsize) + 1)
        For i = 0 To Dnmax
            FileGet(1, datf(i))
        Next
        For i = 0 To Rnmax
            FileGet(1, resf(i))
        Next
        For i = 0 To Snmax
            FileGet(1, sv)
            dati(i) = sv
        Next
        For i = 0 To 10
            FileGet(1, sv)
            kei_mat(i) = sv
        Next
        'ファイルを閉じる
        FileClose(1)
        panel_ref = 1
    End Function
    ''' <summary>
    ''' Default record: 60 in size slots 2, 5, 8 and 11, 0.75 in datf(21), 1.1 in the moment factor
    ''' datf(22), 21 in the concrete strength datf(23); dati slots 9, 11, 13 and 14 get size index 4
    ''' (D22) and flags 15..17 get 1. kei_mat is left as it is, so panel_200 carries material
    ''' choices from one imported record to the next.
    ''' </summary>
    Public Sub panel_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer)
        '関数名：panel_init
        '機能　：初期化
        Dim i As Integer
        For i = 0 To Dnmax
            If i = 2 Or i = 5 Or i = 8 Or i = 11 Then
                datf(i) = 60 'スラブ厚(mm)
            ElseIf i = 21 Then
                datf(i) = 0.75
            ElseIf i = 22 Then
                datf(i) = 1.1
            ElseIf i = 23 Then
                datf(i) = 21
            Else : datf(i) = 0
            End If
        Next
        For i = 0 To Snmax
            If i = 9 Or i = 11 Or i = 13 Or i = 14 Then
                dati(i) = 4
            ElseIf i = 15 Or i = 16 Or i = 17 Then
                dati(i) = 1
            Else : dati(i) = 0
            End If
        Next
        For i = 0 To Rnmax
            resf(i) = 0
        Next
        title = ""
    End Sub
    ''' <summary>
    ''' Builds the result strings for the main form in m_dsp and sets dsp_flag entries where a check
    ''' fails; max_dsp must stay within m_dsp (0..5) and within dsp_flag.
    ''' </summary>
    Public Sub panel_dsp(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        '関数名：panel_dsp
        '機能　：出力データ文字列の作成
        Dim i As Integer
        Dim qq1, qq2, qq3 As String
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next
        '各要素の位置は必ずresf()の並びと同じにしなければならない。
        If resf(MAX_RESF) < 0.001 Then Exit Sub
        ' m_dsp(0) holds QDj, m_dsp(2) QAj and m_dsp(1) the ξ detail, with ΣMy/j only in mode 0.
        Call num_out_00(resf(5), m_dsp(0))
        Call num_out_00(resf(11), m_dsp(2))
        Call num_out_00(resf(12), qq1)
        qq3 = Format(resf(13), "##0.000")
        If dati(Snmax) = 0 Then
            m_dsp(1) = "( ΣMy/j = " + qq1 + ", ξ = " + qq3 + " )"
        Else : m_dsp(1) = "( ξ = " + qq3 + " )"
        End If
        ' QAj above QDj passes; otherwise flags 2 and 3 mark the QAj and comparison strings.
        If resf(11) > resf(5) Then
            m_dsp(3) = "> "
        Else
            m_dsp(3) = "< "
            dsp_flag(2) = 1 : dsp_flag(3) = 1
        End If
        m_dsp(3) = m_dsp(3) + m_dsp(0)
        ' The ultimate check is shown only when dati(17) = 1 and compared only when the target
        ' datf(25) exceeds 0.1; a Vju not above it sets flags 4 and 5.
        If dati(17) = 1 Then
            Call num_out_00(resf(16), m_dsp(4))
            Call num_out_00(datf(25), qq2)
            If datf(25) > 0.1 Then
                If resf(16) > datf(25) Then
                    m_dsp(5) = "> " + qq2
                Else
                    m_dsp(5) = "< " + qq2
                    dsp_flag(4) = 1 : dsp_flag(5) = 1
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prints one page and returns the record number the next page starts from, or 0 when nothing
    ''' is left. It starts at pr_data_count, and with pr_some_data = 1 it prints only records whose
    ''' onoff is 1, ending at the last one selected. A page takes pr_yn records, then sets yoff to 1
    ''' for another pr_yn when pr_xn isn't 1. E.g. with pr_xn 2, pr_yn 3 and 10 records, page 1
    ''' prints 1-6 and returns 7, and page 2 prints 7-10 and returns 0.
    ''' </summary>
    Public Function panel_180(ByVal g As System.Drawing.Graphics) As Integer
        '関数名：panel180
        '機能　：印刷を行う
        'datf(),dati(),kei_mat()) : 数値で印刷に必要な変数
        'resf() : 計算書モジュールの結果出力変数
        'm_dsp() : 文字列で与えられる出力値
        Dim datf(Dnmax) As Single, dati(Snmax) As Integer, resf(Rnmax) As Single
        Dim lp, st0, ed As Integer
        Dim i, j As Integer
        Dim kei_mat(10) As Integer, yoff As Integer, title As String
        lp = pr_page_count : st0 = pr_data_count : cur_x = origin_x : cur_y = origin_y
        Call pr_page(g, lp)
        '1ページ目のヘッダー印刷(表題等)
        If lp = 1 Then Call pr_caption_print(g)
        'データのみかＯＮ・ＯＦＦ設定データを参照するかの判断
        '印刷範囲データのセット
        Dim npage As Integer
        npage = 0
        yoff = 0
        If pr_some_data = 0 Then
            ed = counter
        Else
            ed = 0
            For i = 1 To counter
                If onoff(i) = 1 Then ed = i
            Next
        End If
        For i = st0 To ed
            j = 1
            If pr_some_data = 1 Then j = onoff(i)
            If j <> 0 Then
                If panel_ref(datf, dati, resf, title, kei_mat, i) > 0 Then
                    panel_181(g, datf, dati, resf, title, kei_mat)
                    npage = npage + 1
                    ' i < ed keeps a full slot that held the last record from asking for one more
                    ' page.
                    If i < ed And npage = pr_yn Then
                        npage = 0
                        If pr_xn = 1 Or yoff = 1 Then
                            Return i + 1
                        Else : yoff = 1
                        End If
                    End If
                    Call pr_set_info(yoff, npage)
                Else
                    Return 0
                End If
            End If
        Next i
        Return 0
    End Function
    ''' <summary>
    ''' Prints one record as lines inside a frame: joint form, members, lengths, materials, then the
    ''' allowable and ultimate checks. Each pr_print1 gets pp(sx), which adds 1 to sx, so lines are
    ''' numbered 1, 2, 3 in call order and inserting a call shifts every line below it.
    ''' </summary>
    Public Sub panel_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim Gothic12 As New System.Drawing.Font(pr_font_name, pr_font_size1)
        Dim Gothic14 As New System.Drawing.Font("ＭＳ ゴシック", pr_font_size1)
        Dim k, ind As Integer
        Dim q1 As String
        Dim sx As Single
        Dim txt(3) As String
        pr_scale_x = 1 : pr_scale_y = 1
        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        'datf : 数値で与えられる入力データの値
        'dati,kei_mat() : 数値で印刷に必要な変数
        'resf() : 計算書モジュールの結果出力変数
        'm_dsp() : 文字列で与えられる出力値
        '各要素の位置は必ずntrus_var()の並びと同じにしなければならない。
        sx = 0
        ' Same form index as panel_150; the box character matches the members type_ind marks
        ' present, e.g. 5 '┌' has the right beam and the bottom column.
        ind = (dati(0)) Mod 9 '種別
        txt(0) = "接合部の形式： "
        Select Case ind
            Case 0 : txt(1) = "┼"
            Case 1 : txt(1) = "├"
            Case 2 : txt(1) = "┤"
            Case 3 : txt(1) = "┴"
            Case 4 : txt(1) = "┬"
            Case 5 : txt(1) = "┌"
            Case 6 : txt(1) = "┐"
            Case 7 : txt(1) = "└"
            Case 8 : txt(1) = "┘"
        End Select
        Call pr_print1(g, Gothic12, pp(sx), 2, txt(0) + txt(1))
        '左の梁
        txt(0) = "左側の梁： " : txt(2) = ""
        If type_ind(ind, BEAM_L) = 0 Then
            txt(1) = "なし"
        Else
            txt(1) = float_to_str(datf(0), 0) + " x " + float_to_str(datf(1), 0)
            txt(1) = txt(1) + ", dt = " + float_to_str(datf(2), 0)
            ' Bar details are printed only in mode 0, where they feed ΣMy.
            If dati(Snmax) = 0 Then
                txt(2) = " ( 上端筋 " & dati(1) & "-" & bar_d_c(dati(9))
                txt(2) = txt(2) & ", 下端筋 " & dati(2) & "-" & bar_d_c(dati(9))
                If dati(3) > 0 Then txt(2) = txt(2) & ", スラブ筋 " & dati(3) & "-" & bar_d_c(dati(10))
                txt(2) = txt(2) + " )"
            End If
        End If
        Call pr_print1(g, Gothic12, pp(sx), 2, txt(0) + txt(1) + txt(2))
        '右の梁
        txt(0) = "右側の梁： " : txt(2) = ""
        If type_ind(ind, BEAM_R) = 0 Then
            txt(1) = "なし"
        Else
            txt(1) = float_to_str(datf(3), 0) + " x " + float_to_str(datf(4), 0)
            txt(1) = txt(1) + ", dt = " + float_to_str(datf(5), 0)
            If dati(Snmax) = 0 Then
                txt(2) = " ( 上端筋 " & dati(4) & "-" & bar_d_c(dati(11))
                txt(2) = txt(2) & ", 下端筋 " & dati(5) & "-" & bar_d_c(dati(11))
                If dati(6) > 0 Then txt(2) = txt(2) & ", スラブ筋 " & dati(6) & "-" & bar_d_c(dati(12))
                txt(2) = txt(2) + " )"
            End If
        End If
        Call pr_print1(g, Gothic12, pp(sx), 2, txt(0) + txt(1) + txt(2))
        txt(0) = "下側の柱： "
        If type_ind(ind, COL_B) = 0 Then
            txt(1) = "なし"
        Else : txt(1) = float_to_str(datf(6), 0) + " x " + float_to_str(datf(7), 0)
        End If
        txt(2) = ", 上側の柱： "
        If type_ind(ind, COL_T) = 0 Then
            txt(3) = "なし"
        Else : txt(3) = float_to_str(datf(9), 0) + " x " + float_to_str(datf(10), 0)
        End If
        Call pr_print1(g, Gothic12, pp(sx), 2, txt(0) + txt(1) + txt(2) + txt(3))
        For k = 0 To 3
            txt(k) = ""
        Next
        If type_ind(ind, BEAM_L) > 0 Then
            txt(0) = "左側の梁： " : q1 = Format(datf(13), "##0.00")
            txt(0) = txt(0) + q1
        End If
        If type_ind(ind, BEAM_R) > 0 Then
            txt(1) = "右側の梁： "
            If type_ind(ind, BEAM_L) > 0 Then txt(1) = ", " + txt(1)
            q1 = Format(datf(15), "##0.00")
            txt(1) = txt(1) + q1
        End If
        If type_ind(ind, COL_B) > 0 Then
            txt(2) = ", 下側の柱： " : q1 = Format(datf(17), "##0.00")
            txt(2) = txt(2) + q1
        End If
        If type_ind(ind, COL_T) > 0 Then
            txt(3) = ", 上側の柱： " : q1 = Format(datf(19), "##0.00")
            txt(3) = txt(3) + q1
        End If
        Call pr_print1(g, Gothic12, pp(sx), 2, "部材の長さ(m)  " + txt(0) + txt(1) + txt(2) + txt(3))
        ' The same dati(18) is con_mat in panel_150.
        If dati(18) = 0 Then q1 = "Fc" Else q1 = "Lc"
        txt(0) = "コンクリート " + q1 + float_to_str(datf(23), 0)
        txt(1) = "" : txt(2) = ""
        ' The main-bar material comes from the left beam's size index when that beam exists, else
        ' from the right beam's; slab bar material likewise, and only when its count is above 0.
        If dati(Snmax) = 0 Then
            If type_ind(ind, BEAM_L) > 0 Then
                txt(1) = ", 鉄筋 " + bar_m_c(kei_mat(dati(9))) + "(主筋)"
            ElseIf type_ind(ind, BEAM_R) > 0 Then
                txt(1) = ", 鉄筋 " + bar_m_c(kei_mat(dati(11))) + "(主筋)"
            End If
            If type_ind(ind, BEAM_L) > 0 And dati(3) > 0 Then
                txt(2) = " " + bar_m_c(kei_mat(dati(10))) + "(スラブ筋)"
            ElseIf type_ind(ind, BEAM_R) > 0 And dati(6) > 0 Then
                txt(2) = " " + bar_m_c(kei_mat(dati(12))) + "(スラブ筋)"
            End If
        End If
        Call pr_print1(g, Gothic12, pp(sx), 2, txt(0) + txt(1) + txt(2))
        If dati(Snmax) = 0 Then
            txt(0) = "梁の降伏曲げモーメントによる"
        Else
            txt(0) = "柱の設計せん断力による"
        End If
        Call pr_print1(g, Gothic12, pp(sx), 2, "設計せん断力の算定方法： " + txt(0))
        Call pr_print1(g, Gothic14, pp(sx), 2, "安全性の確保の検討")
        txt(0) = "QDj =" : Call num_out_60(resf(5), q1)
        txt(0) = txt(0) + q1 + "kN"
        If dati(Snmax) = 0 Then
            txt(1) = "  ( ΣMy/j : "
            txt(1) = txt(1) + Format(resf(12), "######0") + ", ξ : " + Format(resf(13), "##0.000")
            txt(1) = txt(1) + ", Myの割増し : " + Format(datf(22), "##0.00") + " )"
        Else
            txt(1) = "  ( QD : " : Call num_out_60(datf(24), q1)
            txt(1) = txt(1) + Trim(q1) + ", ξ : " + Format(resf(13), "##0.000") + " )"
        End If
        Call pr_print1(g, Gothic12, pp(sx), 4, txt(0) + txt(1))
        txt(0) = "QAj =" : Call num_out_60(resf(11), q1)
        txt(0) = txt(0) + q1 + "kN"
        Call num_out_50(resf(5), q1)
        ' Same comparison as panel_dsp: QAj against QDj.
        If resf(11) > resf(5) Then
            txt(0) = txt(0) + "  >" + q1
        Else
            txt(0) = txt(0) + "  <" + q1
        End If
        ' Adding 0.1 before Int keeps a stored value just under a whole number, like 6.9999, from
        ' printing one too low.
        txt(1) = "  ( κA :" + Str(Int(resf(14) + 0.1))
        Call num_out_22(resf(15), q1)
        txt(1) = txt(1) + ", fs :" + q1
        ' 10 × resf(9) prints bj in mm.
        q1 = Format(10 * resf(9), "####0")
        txt(1) = txt(1) + ", bj : " + q1 + " )"
        Call pr_print1(g, Gothic12, pp(sx), 4, txt(0) + txt(1))
        ' dati(17) > 0 here while panel_dsp tests = 1; both show the ultimate block when it is 1.
        If dati(17) > 0 Then
            txt(0) = "Vju =" : Call num_out_60(resf(16), q1)
            txt(0) = txt(0) + q1 + "kN"
            If datf(25) > 0.1 Then
                Call num_out_50(datf(25), q1)
                If resf(16) > datf(25) Then
                    txt(0) = txt(0) + "  >" + q1
                Else
                    txt(0) = txt(0) + "  <" + q1
                End If
            End If
            If dati(16) = 1 Then q1 = "1.00" Else q1 = "0.85"
            txt(1) = "  ( φ : " + q1 + " )"
            Call pr_print1(g, Gothic14, pp(sx), 2, "終局強度による検討")
            Call pr_print1(g, Gothic12, pp(sx), 4, txt(0) + txt(1))
        End If
        ' The fonts are created for each record, so each call releases its own.
        Gothic12.Dispose()
        Gothic14.Dispose()
    End Sub
    ''' <summary>
    ''' Adds 1 to k in place and returns the new value, giving panel_181 a running line counter.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1 : pp = k
    End Function
    '//////////////////////////////////////////////////
    'XMLファイル出力入力関数 
    Public Sub panel_190(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        '変数　：Arg(1) : (InOut) 格納するHedderおよびデータすべて
        '定型文
        Dim i As Integer
        Dim sss, htmf_path, xslf As String
        Dim XmlFile, XmlRoot As String

        ' Writes records 1..counter under one root element using file number 2, so the file stays
        ' open while panel_ref opens and closes file 1 for each record; then, if bMakeHtm,
        ' converts the XML with a stylesheet.
        XmlFile = XmlFileName : XmlRoot = XmlRootName

        FileOpen(2, XmlFile, OpenMode.Output)
        'プロセス命令出力
        Call PutDeclare()
        'ルート開始タグの出力
        Call PutTagOpen(XmlRoot, "", -1)
        'データ部
        For i = 1 To counter
            If panel_ref(datf, dati, resf, title, kei_mat, i) > 0 Then
                Call PutTagOpen("Record", "", 0)
                'データの呼び込み
                Call panel_191(datf, dati, resf, title, kei_mat)
                Call PutTagClose("Record", 0)
            End If
        Next
        'ルート部終了タグの出力
        Call PutTagClose(XmlRoot, -1)
        FileClose(2)

        If bMakeHtm Then
            htmf_path = HtmFileName
            ' The sample stylesheet name uses job_id with two digits, e.g. 7 gives Sample_R07.Xsl
            ' in xsl_path; when it is missing the XML stays written and no HTML is made.
            If bSampleXsl Then
                xslf = "Sample_R" + Format(job_id, "00") + ".Xsl"
                sss = xsl_path + "\" + xslf
                If System.IO.File.Exists(sss) = False Then
                    Call err_200("スタイルシート " + xslf + " が見つかりません", 0)
                    Exit Sub
                End If
            Else : sss = XslFileName
            End If
            ExportHtm(XmlFile, sss, htmf_path)
        End If
    End Sub
    ''' <summary>
    ''' Writes one record's elements. An absent member becomes an empty element with Status 0, a
    ''' present one an open tag with Status 1 and its children at depth 2, under the tag names
    ''' panel_201 reads back.
    ''' </summary>
    Private Sub panel_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        '関数名：panel_191
        '機能　：XMLファイル出力
        Dim sv(10) As Integer, i As Integer, d As String
        Dim ind As Integer, prop As String
        Dim tag_name As String
        Call PutElement("Name", "", title, 1, 0) 'タイトル
        '種別--------------------------------------------------------------
        ind = (dati(0)) Mod 9
        '各要素の位置は必ずntrus_var()の並びと同じにしなければならない。
        Call PutElement("接合部の形式", MakeStrProp("ID", ind), "", 1, 0)

        prop = MakeStrProp("Status", type_ind(ind, BEAM_L))
        tag_name = TAG_NAME1
        If type_ind(ind, BEAM_L) = 0 Then
            Call PutElement(tag_name, prop, "", 1, 0)
        Else
            Call PutTagOpen(tag_name, prop, 1) '梁
            Call PutElement("B", "", float_to_int_to_str(datf(0)), 2, 0) '断面B
            Call PutElement("D", "", float_to_int_to_str(datf(1)), 2, 0) '断面D
            d = dati(1) & "-" & bar_d_c(dati(9)) : Call PutElement("上端主筋", "", d, 2, 0)
            d = dati(2) & "-" & bar_d_c(dati(9)) : Call PutElement("下端主筋", "", d, 2, 0)
            ' The slab element holds just the count when it is 0, otherwise count-size like the
            ' main bars.
            d = dati(3) : If dati(3) > 0 Then d = d & "-" & bar_d_c(dati(10))
            Call PutElement("スラブ筋", "", d, 2, 0)
            Call num_out_22(datf(13), d)
            Call PutElement("L", "", d, 2, 0) 'スパン長
            Call PutElement("dt", "", float_to_int_to_str(datf(2)), 2, 0) 'dt
            Call PutTagClose(tag_name, 1) '梁終了タグ
        End If

        prop = MakeStrProp("Status", type_ind(ind, BEAM_R))
        tag_name = TAG_NAME2
        If type_ind(ind, BEAM_R) = 0 Then
            Call PutElement(tag_name, prop, "", 1, 0)
        Else
            Call PutTagOpen(tag_name, prop, 1) '梁
            Call PutElement("B", "", float_to_int_to_str(datf(3)), 2, 0) '断面B
            Call PutElement("D", "", float_to_int_to_str(datf(4)), 2, 0) '断面D
            d = dati(4) & "-" & bar_d_c(dati(11)) : Call PutElement("上端主筋", "", d, 2, 0)
            d = dati(5) & "-" & bar_d_c(dati(11)) : Call PutElement("下端主筋", "", d, 2, 0)
            d = dati(6) : If dati(6) > 0 Then d = d & "-" & bar_d_c(dati(12))
            Call PutElement("スラブ筋", "", d, 2, 0)
            Call num_out_22(datf(15), d)
            Call PutElement("L", "", d, 2, 0) 'スパン長
            Call PutElement("dt", "", float_to_int_to_str(datf(5)), 2, 0) 'dt
            Call PutTagClose(tag_name, 1) '梁終了タグ
        End If

        prop = MakeStrProp("Status", type_ind(ind, COL_B))
        tag_name = TAG_NAME3
        If type_ind(ind, COL_B) = 0 Then
            Call PutElement(tag_name, prop, "", 1, 0)
        Else
            Call PutTagOpen(tag_name, prop, 1) '柱
            Call PutElement("B", "", float_to_int_to_str(datf(6)), 2, 0) '断面B
            Call PutElement("D", "", float_to_int_to_str(datf(7)), 2, 0) '断面D
            Call num_out_22(datf(17), d)
            Call PutElement("H", "", d, 2, 0) '階高
            Call PutTagClose(tag_name, 1) '柱終了タグ
        End If

        prop = MakeStrProp("Status", type_ind(ind, COL_T))
        tag_name = TAG_NAME4
        If type_ind(ind, COL_T) = 0 Then
            Call PutElement(tag_name, prop, "", 1, 0)
        Else
            Call PutTagOpen(tag_name, prop, 1) '柱
            Call PutElement("B", "", float_to_int_to_str(datf(9)), 2, 0) '断面B
            Call PutElement("D", "", float_to_int_to_str(datf(10)), 2, 0) '断面D
            Call num_out_22(datf(19), d)
            Call PutElement("H", "", d, 2, 0) '階高
            Call PutTagClose(tag_name, 1) '柱終了タグ
        End If

        ' The results are exported for the stylesheet; panel_201 ignores them when reading back.
        Call PutElement("QDj", "", float_to_int_to_str(resf(5)), 1, 0)
        Call PutElement("ΣMy_j", "", float_to_int_to_str(resf(12)), 1, 0)
        Call PutElement("ξ", "", Format(resf(13), "##0.000"), 1, 0)
        Call PutElement("Myの割増し", "", Format(datf(22), "##0.00"), 1, 0)
        Call PutElement("QAj", "", float_to_int_to_str(resf(11)), 1, 0)
        Call PutElement("κA", "", float_to_int_to_str(resf(14)), 1, 0)
        Call num_out_22(resf(15), d)
        Call PutElement("fs", "", d, 1, 0)
        Call num_out_31(resf(9), d)
        Call PutElement("bj", "", d, 1, 0)
        Call PutElement("Vju", "", float_to_int_to_str(resf(16)), 1, 0)

        prop = MakeStrProp("ID", dati(18))
        If dati(18) = 0 Then d = "Fc" Else d = "Lc"
        ' Int(x + 0.001) keeps a stored strength like 20.9999 from printing as 20.
        Call PutElement("コンクリート材料", prop, d + Format(Int(datf(23) + 0.001), "####"), 1, 0)
        For i = 0 To 10
            sv(i) = 0
        Next
        ' sv marks each size index used in dati(9..12), counting duplicates once and using all
        ' four slots whether or not their beam exists; e.g. indices 4, 0, 4, 0 mark D10 and D22,
        ' and each marked size adds one attribute with its material from kei_mat.
        For i = 9 To 12
            sv(dati(i)) = 1 '径別の使用数
        Next
        prop = ""
        For i = 0 To 10
            If sv(i) > 0 Then prop = prop + MakeStrProp(bar_d_c(i), bar_m_c(kei_mat(i)))
        Next
        Call PutElement("鉄筋材料", prop, "", 1, 0)
    End Sub
    ''' <summary>
    ''' Rebuilds the work file from XmlFileName and returns how many records were imported. FilWrk
    ''' is copied to FilTmp and deleted. Each Record is then reset by panel_init, parsed by
    ''' panel_201 and written as record 1, 2, ... through panel_170 with flag 1, so no calculation
    ''' runs and resf stays zero. If nothing was imported, the copy is restored; the copy is then
    ''' deleted.
    ''' </summary>
    Public Function panel_200(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer) As Integer
        '関数名：panel_200
        '機能　：データベースファイル処理関数 
        Dim n_data As Integer 'データ数
        Dim reader As System.Xml.XmlTextReader
        n_data = 0
        reader = New System.Xml.XmlTextReader(XmlFileName)
        ' With no resolver the reader fetches no external DTD or entity that the file names.
        reader.XmlResolver = Nothing
        If System.IO.File.Exists(FilWrk) Then FileCopy(FilWrk, FilTmp) : System.IO.File.Delete(FilWrk)

        Try
            Do Until reader.Read = False
                If reader.NodeType = Xml.XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        '初期化--------------------------------------------------------
                        Call panel_init(datf, dati, resf, title, kei_mat)
                        If panel_201(datf, dati, resf, title, kei_mat, reader) > 0 Then
                            n_data = n_data + 1
                            Call panel_170(datf, dati, resf, title, kei_mat, n_data, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            ' Any exception, including the one panel_201 rethrows, counts as a failed import and
            ' brings back the previous work file, even when some records were already written.
            n_data = 0
        End Try
        reader.Close()
        If n_data = 0 Then
            Call err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then FileCopy(FilTmp, FilWrk)
        End If
        If System.IO.File.Exists(FilTmp) Then System.IO.File.Delete(FilTmp)

        Return n_data
    End Function
    ''' <summary>
    ''' Reads nodes up to the current Record's end tag and returns 1 there, or 0 if the document
    ''' ends first. tag_name keeps the last element start, so each text node is routed by it. tag_id
    ''' (1 left beam, 2 right beam, 3 bottom column, 4 top column) picks whose slots B, D, L, dt and
    ''' H fill, and goes back to 0 at each member end tag. Elements not listed, such as the results,
    ''' are skipped.
    ''' </summary>
    Private Function panel_201(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, ByRef reader As System.Xml.XmlTextReader) As Integer
        '関数名：panel_201
        '機能　：XMLファイルからデータを入力
        Dim tag_id As Integer
        Dim s As String
        Dim k As Integer
        Dim tag_name As String
        'データを次々に呼び込む
        Try
            Do Until reader.Read = False
                If reader.NodeType = Xml.XmlNodeType.Element Then
                    tag_name = reader.Name
                    Select Case tag_name
                        ' Reads the ID that panel_191 wrote from dati(0) Mod 9.
                        Case "接合部の形式" : dati(0) = GetIntAttr(reader, "ID")
                        Case TAG_NAME1 : tag_id = 1
                        Case TAG_NAME2 : tag_id = 2
                        Case TAG_NAME3 : tag_id = 3
                        Case TAG_NAME4 : tag_id = 4
                    End Select
                ElseIf reader.NodeType = Xml.XmlNodeType.Text Then
                    s = reader.Value
                    Select Case tag_name
                        Case "Name" : title = s
                        Case "B"
                            If tag_id = 1 Then
                                datf(0) = str_to_float(s)
                            ElseIf tag_id = 2 Then
                                datf(3) = str_to_float(s)
                            ElseIf tag_id = 3 Then
                                datf(6) = str_to_float(s)
                            ElseIf tag_id = 4 Then
                                datf(9) = str_to_float(s)
                            End If
                        Case "D"
                            If tag_id = 1 Then
                                datf(1) = str_to_float(s)
                            ElseIf tag_id = 2 Then
                                datf(4) = str_to_float(s)
                            ElseIf tag_id = 3 Then
                                datf(7) = str_to_float(s)
                            ElseIf tag_id = 4 Then
                                datf(10) = str_to_float(s)
                            End If
                        Case "上端主筋"
                            If tag_id = 1 Then
                                ' Top and bottom main bars share one size slot per beam (dati(9)
                                ' left, dati(11) right), since panel_191 writes both from it; the
                                ' counts go to dati(1..3) or dati(4..6).
                                Call get_bar_data1(s, bar_d_c, 11, dati(1), k, dati(9))
                            ElseIf tag_id = 2 Then
                                Call get_bar_data1(s, bar_d_c, 11, dati(4), k, dati(11))
                            End If
                        Case "下端主筋"
                            If tag_id = 1 Then
                                Call get_bar_data1(s, bar_d_c, 11, dati(2), k, dati(9))
                            ElseIf tag_id = 2 Then
                                Call get_bar_data1(s, bar_d_c, 11, dati(5), k, dati(11))
                            End If
                        Case "スラブ筋"
                            If tag_id = 1 Then
                                Call get_bar_data1(s, bar_d_c, 11, dati(3), k, dati(10))
                            ElseIf tag_id = 2 Then
                                Call get_bar_data1(s, bar_d_c, 11, dati(6), k, dati(12))
                            End If
                        Case "L"
                            If tag_id = 1 Then
                                datf(13) = str_to_float(s)
                            ElseIf tag_id = 2 Then
                                datf(15) = str_to_float(s)
                            End If
                        Case "dt"
                            If tag_id = 1 Then
                                datf(2) = str_to_float(s)
                            ElseIf tag_id = 2 Then
                                datf(5) = str_to_float(s)
                            End If
                        Case "H"
                            If tag_id = 3 Then
                                datf(17) = str_to_float(s)
                            ElseIf tag_id = 4 Then
                                datf(19) = str_to_float(s)
                            End If
                        Case "コンクリート材料"
                            ' Receives both the Fc/Lc flag slot dati(18) and the strength slot
                            ' datf(23).
                            Call get_concrete_data(s, dati(18), datf(23))
                    End Select
                ElseIf reader.NodeType = Xml.XmlNodeType.EndElement Then
                    If reader.Name = "Record" Then Return 1
                    Select Case reader.Name
                        Case TAG_NAME1, TAG_NAME2, TAG_NAME3, TAG_NAME4
                            tag_id = 0
                    End Select
                End If
            Loop
        Catch
            Call err_100(81, 0)
            Throw
        End Try
        Return 0
    End Function
    '//////////////////////////////////////////////////
    Public Sub panel_pdf()
        '関数名：panel_pdf
        '機能　：印刷を行う前段の設定
        pr_page_count = 1 : pr_data_count = 1
        Call pdf_init()
        ' With zero slots across or down nothing fits, so both counters are reset and no PDF is
        ' saved.
        If pr_xn = 0 Or pr_yn = 0 Then pr_page_count = 0 : pr_data_count = 0 : Exit Sub

        ' _pdf is 1 while panel_180 runs with no Graphics object; each non-zero return is the
        ' first record of another page, so a new PDF page is added and the page number grows.
        _pdf = 1
        Do
            pr_data_count = panel_180(Nothing)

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
        ' Process.Start on the file name opens it with its associated program; a failure only
        ' shows a message.
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub
    '//////////////////////////////////////////////////
    '印刷書式応答
    Public Sub load_mat1(ByRef kei_mat() As Integer)
        ' Cancel leaves the caller's kei_mat unchanged because the dialog only edits the svi1
        ' copy.
        Dim i As Integer, frm As Form
        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next
        ' The active form's position is stored in cur_left and cur_top before each dialog in these
        ' load_ routines is created and shown.
        frm = Form.ActiveForm
        Dim fr As New frmMat1()
        cur_left = frm.Left
        cur_top = frm.Top
        If fr.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next
        End If
        fr.Dispose()
    End Sub
    Public Sub load_mat2()
        Dim frm As Form = Form.ActiveForm
        Dim fr As New frmMat2()
        cur_left = frm.Left
        cur_top = frm.Top
        fr.ShowDialog()
        fr.Dispose()
    End Sub
    Public Sub load_prn_style()
        Dim frm As Form = Form.ActiveForm
        Dim fr As New frmPrnStyle()
        cur_left = frm.Left
        cur_top = frm.Top
        fr.ShowDialog()
        fr.Dispose()
    End Sub
    '//////////////////////////////////////////////////
    '印刷応答
    Public Function load_print_data() As Integer
        Dim frm As Form = Form.ActiveForm
        Dim fr As New frmPrnData()
        cur_left = frm.Left
        cur_top = frm.Top
        Dim sw As Integer = 0
        ' Returns 1 for OK and 0 for any other result; load_title, load_delete, load_sort and
        ' load_exp_xml follow the same pattern.
        If fr.ShowDialog() = DialogResult.OK Then sw = 1
        fr.Dispose()
        Return sw
    End Function
    Public Function load_title() As Integer
        Dim frm As Form = Form.ActiveForm
        Dim fr As New frmTitle()
        cur_left = frm.Left
        cur_top = frm.Top
        Dim sw As Integer = 0
        If fr.ShowDialog() = DialogResult.OK Then sw = 1
        fr.Dispose()
        Return sw
    End Function
    '//////////////////////////////////////////////////
    'ファイル総合管理応答
    Public Function load_delete() As Integer
        Dim frm As Form = Form.ActiveForm
        Dim fr As New frmDelete()
        cur_left = frm.Left
        cur_top = frm.Top
        Dim sw As Integer = 0
        If fr.ShowDialog() = DialogResult.OK Then sw = 1
        fr.Dispose()
        Return sw
    End Function
    Public Function load_sort() As Integer
        Dim frm As Form = Form.ActiveForm
        Dim fr As New frmSort()
        cur_left = frm.Left
        cur_top = frm.Top
        Dim sw As Integer = 0
        If fr.ShowDialog() = DialogResult.OK Then sw = 1
        fr.Dispose()
        Return sw
    End Function
    '//////////////////////////////////////////////////
    'XML文書操作応答
    Public Function load_exp_xml() As Integer
        Dim frm As Form = Form.ActiveForm
        Dim fr As New frmExpXml()
        cur_left = frm.Left
        cur_top = frm.Top
        Dim sw As Integer = 0
        If fr.ShowDialog() = DialogResult.OK Then sw = 1
        fr.Dispose()
        Return sw
    End Function
    '//////////////////////////////////////////////////
    Public Sub panel_old_file(ByVal flag As Integer)
        Dim datf(Dnmax) As Single, dati(Snmax) As Integer
        Dim resf(Rnmax) As Single, kei_mat(10) As Integer
        Dim k As Integer, title As String

        ' With flag 1 the work file is copied to FilTmp and each record is read, passed through
        ' conv_sd490 on its kei_mat and written back in place with flag 1, so stored results are
        ' not recalculated. FilTmp is kept, so a later call with any other flag can undo the
        ' conversion by restoring it and deleting the copy.
        If flag = 1 Then
            FileCopy(FilWrk, FilTmp)
            '計算を行い 、ファイルにデータを追加する
            For k = 1 To counter
                panel_ref(datf, dati, resf, title, kei_mat, k)
                Call conv_sd490(kei_mat)
                Call panel_170(datf, dati, resf, title, kei_mat, k, 1)
            Next
        Else
            System.IO.File.Delete(FilWrk)
            FileCopy(FilTmp, FilWrk)
            System.IO.File.Delete(FilTmp)
        End If

    End Sub
End Module
