''' <summary>
''' Checks crack width in a reinforced concrete slab under bending, and stores, shows, prints and
''' exchanges the results. It also holds the shared tables and settings. Each record is a title plus
''' three arrays: datf inputs (0..Dn), dati selections (0..Sn) and resf results (0..Rn). slab_150
''' fills resf from the other two. slab_170 and slab_ref write and read a record as record n of the
''' work file, datsize bytes apart. slab_dsp, slab_181 and slab_191 turn a record into screen, print
''' and XML text. ext_def sets datsize and the kei labels that dati(0) and dati(1) index, so it has
''' to run before records are stored or printed.
''' </summary>
Public Module [Slab]

    'データの配列数
    Public Const Dn = 14  '入力数
    Public Const Sn = 9   '選択入力数
    ''' <summary>
    ''' Dn, Sn and Rn are inclusive upper bounds, so a record holds 15 Singles, 10 selections and 20
    ''' Doubles; slab_180 sizes its local arrays &amp;HE, &amp;H9 and &amp;H13 to match.
    ''' </summary>
    Public Const Rn = 19  '計算結果の数

    '最大表示数
    Public Const MAX_RESF = 8
    Public Const MAX_DATF = 6

    ''' <summary>
    ''' Byte stride of one stored record, copied into datsize by ext_def, so record n starts at byte
    ''' (n-1)*datsize+1. The three arrays use 15*4 + 10*2 + 20*8 = 240 bytes of it, because slab_170
    ''' writes the selections as 2-byte Shorts.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 291

    'メインフォーム
    Public frmMain As frmSlabCr

    'コンクリート材料
    Public con_use, con_g As Single
    Public con_mat As Integer

    '柱の情報
    Public bar_ft(&H3, &H2) As Single
    ''' <summary>
    ''' Bar areas in the same order as bar_d_c; ext_def fills indices 0 to 10. The single sizes
    ''' match what SetBarData returns, e.g. 1.27 for D13.
    ''' </summary>
    Public bar_at(&HB) As Single
    Public kei_ft(&H9, &H2) As Single
    Public bar_m_c(&H3) As String
    Public bar_d_c(&HB) As String
    ''' <summary>
    ''' Bar labels indexed by dati(0) and dati(1). Single sizes alternate with mixed pairs, and
    ''' ext_def fills entries 0 to 8 in the order SetBarData uses.
    ''' </summary>
    Public kei(&H9) As String
    Public at_n(&HB) As String

    'スターラップの情報
    Public stl_f(&H5), stl_40(&H5) As Single
    Public stl_mat As Integer
    Public stl_c(&H5) As String

    'ベルトの情報
    Public blt_n, blt_d, blt_p, htb_mat As Integer
    Public blt_r(&H4), blt_h As Single
    Public blt_c(&H4) As String
    Public htb_c(2) As String

    '出力欄
    Public m_dsp(&H8) As String

    'メイン
    Public Sub Main()

        ' The main form starts only when Src6Mod.get_user_info returns True; otherwise the
        ' application exits without showing a window.
        If Not Src6Mod.get_user_info Then
            Application.Exit()
        Else
            Application.EnableVisualStyles()
            Application.Run(New frmSlabCr)
        End If

    End Sub

    ''' <summary>
    ''' Loads the lookup tables and resets the shared counters and layout values. counter = 0 means
    ''' no stored records, and datsize must be set here before slab_170 or slab_ref compute record
    ''' offsets.
    ''' </summary>
    Public Sub ext_def()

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

        bar_at(0) = 0.71!
        bar_at(1) = 1.27!
        bar_at(2) = 1.99!
        bar_at(3) = 2.87!
        bar_at(4) = 3.87!
        bar_at(5) = 5.07!
        bar_at(6) = 6.42!
        bar_at(7) = 7.94!
        bar_at(8) = 9.57!
        bar_at(9) = 11.4!
        bar_at(10) = 13.4!

        kei(0) = "   D10"
        kei(1) = "D10D13"
        kei(2) = "   D13"
        kei(3) = "D13D16"
        kei(4) = "   D16"
        kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"

        'コンクリート
        con_use = 21.0
        con_g = 24.0
        con_mat = 0

        '共通
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE

        cur_name = ""
        cur_path = ""

        pr_xw = 82
        pr_yw = 13

        MainFormWidth = 552
        MainFormHeight = 436
        PicScale = 1

        get_file_name()

    End Sub

    ''' <summary>
    ''' Runs the crack-width check for one record and returns 1, or 0 after err_300 names the first
    ''' bad input. Steps: convert mm inputs to cm, get bar stress from M/(As*j) with j = 7/8 d, take
    ''' the mean bar strain xi from a quadratic and two lower bounds, then crack width = spacing
    ''' times (strain + shrinkage). When a target width is given, it also solves back for the stress
    ''' and moment that reach it.
    ''' </summary>
    Public Function slab_150(ByVal datf() As Single, ByVal dati() As Integer, ByRef resf() As Double) As Integer

        Dim fn As Integer
        Dim h_slab, h_kabu, dak, sk, ej, ect, es, pc, l, dzsh As Double
        Dim j, m, fc, n, w, u, x, y, g As Double
        Dim sn1, sn2, sc, ec As Double
        Dim kj, kn, bs, xi As Double

        slab_150 = 0

        'データの初期化
        For fn = 0 To Rn
            ' resf is cleared before validation, so a rejected input leaves every result at zero,
            ' which slab_dsp reads as no result.
            resf(fn) = 0
        Next fn

        '入力データのチェック
        If datf(0) < 0.001! Then
            Call err_300("スラブ厚")
            Exit Function
        End If
        If datf(1) < 0.001! Then
            Call err_300("主筋のかぶり厚")
            Exit Function
        End If
        If datf(1) > datf(0) Then
            Call err_300("主筋のかぶり厚")
            Exit Function
        End If
        ' Only the size of the moment is tested and its sign is dropped below, so negative and
        ' positive moments give the same result.
        If Math.Abs(datf(2)) < 0.001! Then
            Call err_300("曲げモーメント")
            Exit Function
        End If
        If datf(4) < 0.001! Then
            Call err_300("引張側鉄筋の間隔")
            Exit Function
        End If
        ' Compression spacing is checked only when dati(2) = 0, the value that makes the surface
        ' branch take compression bars into account.
        If dati(2) = 0 And datf(5) < 0.001! Then
            Call err_300("圧縮側鉄筋の間隔")
            Exit Function
        End If
        If datf(7) < 0.001! Then
            Call err_300("コンクリート強度")
            Exit Function
        End If

        'モデル化
        '（cm単位）
        h_slab = 0.1 * datf(0)
        h_kabu = 0.1 * datf(1)
        sk = 0.1 * datf(4)

        '鉄筋の情報取り出し
        Call SetBarData(dati(0), sn1, ej)

        '（cm^2/m）
        sn1 = sn1 * 1000 / datf(4)

        '引張鉄筋位置
        '式(A.5.5)
        dzsh = 0.0025 * h_slab
        ' e.g. h_slab 15 gives 0.0375; the cap of 0.1 applies from 40 cm upward.
        If dzsh > 0.1 Then dzsh = 0.1

        '鉄筋比
        pc = sn1 / ((2 * h_kabu + ej) * 100)

        '平均間隔
        '式(A.5.3)
        l = 2 * (h_kabu + 0.1 * sk) + dzsh * ej / pc

        '曲げモーメント
        m = 10 * Math.Abs(datf(2))

        '引張鉄筋の重心位置と有効せい
        ect = h_kabu + ej / 2
        ' Effective depth d is the slab thickness minus the depth of the bar centroid (cover +
        ' ej/2).
        dak = h_slab - ect

        j = dak * 7 / 8

        '引張鉄筋の応力度
        sn2 = 1000 * m / sn1 / j

        '鉄筋のヤング係数
        es = 2.05 * 1000000

        '構造体コンクリート強度
        '(UA.5.2)
        fc = 0.1 * 7 * datf(7)

        '式(A.5.2)
        x = 2000 * sn2 - 0.8 * es
        ' Discriminant of the quadratic for xi, whose root is (b + sqrt(disc)) / (4000*es) with b
        ' = 2000*sn2 - 0.8*es. When the discriminant is not positive, xi stays 0 and only the
        ' lower bounds decide it.
        x = x * x - 8000 * es * (fc / pc - 0.8 * sn2)

        xi = 0
        If x > 0.001 Then
            xi = 2000 * sn2 - 0.8 * es + Math.Sqrt(x)
            xi = xi / (4000 * es)
        End If
        ' xi ends as the largest of the root, 0.4*sn2/es and (sn2-1050)/es; the last bound matters
        ' only once sn2 exceeds 1050.
        If xi < 0.4 * sn2 / es Then
            xi = 0.4 * sn2 / es
        End If
        If xi < (sn2 - 1050) / es Then
            xi = (sn2 - 1050) / es
        End If

        '式(A.5.1)
        g = l * (xi + datf(3) * 0.0001)

        'コンクリート表面位置のひび割れ幅
        u = g
        ' Only surface mode scales the width outward; otherwise u keeps g, so resf(9) and the
        ' maximum width use the bar-level value.
        If dati(3) = 1 Then

            ' y is the tension ratio on the effective depth. kn is the compression-to-tension area
            ' ratio, capped at 1, and stays 0 unless dati(2) = 0.
            y = sn1 / (dak * 100)

            kn = 0
            If dati(2) = 0 Then
                '圧縮側鉄筋を考慮する場合
                Call SetBarData(dati(1), sc, ec)
                kn = sc * 1000 / datf(5) / sn1
                If kn > 1 Then kn = 1
            End If

            ' Elastic neutral axis depth bs with modular ratio 15, the compression bars placed at
            ' depth ect from the top. u then grows g in proportion to distance from the axis, (h -
            ' bs)/(d - bs).
            kj = 15
            x = 1 + kn
            x = x * x + 2 * (1 + kn * ect / dak) / (kj * y)
            bs = dak * kj * y * (Math.Sqrt(x) - 1 - kn)

            u = g * (h_slab - bs) / (dak - bs)

        End If

        ' slab_dsp, slab_181 and slab_191 read these indices, and slab_170 stores them, so each
        ' index must keep its meaning.
        resf(0) = ej
        resf(1) = sn1
        resf(2) = ect
        resf(3) = pc

        '鉄筋の応力度・平均ひび割れ間隔
        resf(4) = 0.1 * sn2
        ' l, g and u are in cm; the factor 10 reports them in mm.
        resf(5) = 10 * l

        resf(6) = xi
        resf(7) = datf(3) * 0.0001

        '平均ひび割れ幅 式(A.5.1)
        resf(8) = 10 * g
        resf(9) = 10 * u

        '最大ひび割れ幅
        resf(10) = 1.5 * resf(9)

        '目標ひび割れ幅を下回っていれば目標性能を確保
        If resf(10) < datf(6) Then resf(11) = 1.1

        '逆算
        If datf(6) < 0.001 Then
            ' With no target width the back-calculation is skipped and resf(12) and resf(13) stay
            ' 0, which slab_dsp uses to leave those lines blank.
            slab_150 = 1
            Exit Function
        End If

        ' Reverses the width steps: target mm to cm, divide by 1.5 for the mean, then multiply by
        ' g/u to move from the surface back to bar level (g/u is 1 in bar mode). xi is then the
        ' strain the target implies.
        u = 0.1 * datf(6) * (g / u) / 1.5

        xi = u / l - 0.0001 * datf(3)

        '目標ひび割れ幅時の引張側鉄筋の応力度
        w = 1.25 / (2500 * xi + 1)
        ' Reverses the strain rule: stress from xi, capped by xi*es/0.4 and xi*es + 1050, which
        ' are the inverses of the two lower bounds on xi.
        sn2 = xi * es + w * fc / pc
        x = xi * es / 0.4
        If sn2 > x Then sn2 = x
        x = xi * es + 1050
        If sn2 > x Then sn2 = x
        ' Reverses sn2 = 1000*m/(sn1*j) with m = 10*M: sn2*sn1*j/10000 gives M, so n is M/10 and
        ' resf(13) = 10*n is the moment in the input's units.
        n = sn2 * sn1 * j / 100000

        resf(12) = 0.1 * sn2
        resf(13) = 10 * n

        slab_150 = 1

    End Function

    ''' <summary>
    ''' Maps a kei index to area per bar (at) and size (phi). Indices 1, 3 and 5 are kei's mixed
    ''' pairs, whose area is the mean of the two sizes, e.g. 0.99 = (0.71 + 1.27)/2. Every index
    ''' above 7, including out-of-range ones, falls to Case Else.
    ''' </summary>
    Private Sub SetBarData(ByVal nBar As Integer, ByRef at As Double, ByRef phi As Double)

        Select Case nBar
            Case 0  'D10
                phi = 1
                at = 0.71
            Case 1  'D13
                phi = 1.15
                at = 0.99
            Case 2  'D16
                phi = 1.3
                at = 1.27
            Case 3  'D19
                phi = 1.45
                at = 1.63
            Case 4  'D22
                phi = 1.6
                at = 1.99
            Case 5  'D25
                phi = 1.75
                at = 2.43
            Case 6  'D29
                phi = 1.9
                at = 2.87
            Case 7  'D32
                phi = 2.2
                at = 3.87
            Case Else   'D35
                phi = 2.5
                at = 5.07
        End Select

    End Sub

    ''' <summary>
    ''' Stores one record as record n of FilWrk and returns 1. Unless flag is non-zero it first
    ''' recalculates, and returns 0 without writing if slab_150 rejects the input. The write order
    ''' of title, Singles, Shorts and Doubles must match slab_ref's read order.
    ''' </summary>
    Public Function slab_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, _
                             ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer

        Dim i As Integer
        Dim bn As Short

        slab_170 = 0
        If flag = 0 Then
            If slab_150(datf, dati, resf) = 0 Then
                Exit Function
            End If
        End If

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        Try

        'タイトル出力
        Call title_fil(title, 0, (n - 1) * datsize + 1)

        '入力データの出力
        For i = 0 To Dn
            FilePut(1, datf(i))
        Next i
        For i = 0 To Sn
            ' Narrowed to Short so each selection takes 2 bytes; a value outside the Short range
            ' raises an overflow.
            bn = dati(i)
            FilePut(1, bn)
        Next i

        '計算結果出力
        For i = 0 To Rn
            FilePut(1, resf(i))
        Next i

        Finally
            FileClose(1)
        End Try

        slab_170 = 1

    End Function

    ''' <summary>
    ''' Reads record n back in slab_170's order into the caller's arrays and title. It returns 1
    ''' whenever it completes, which is what slab_180 and slab_190 test for.
    ''' </summary>
    Public Function slab_ref(ByRef datf() As Single, ByRef dati() As Integer, _
            ByRef resf() As Double, ByRef title As String, ByVal n As Integer) As Integer

        Dim i As Integer
        Dim bn As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        'タイトルデータの読み込み
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        '入力データの読み込み
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i
        For i = 0 To Sn
            FileGet(1, bn)
            dati(i) = bn
        Next i


        '計算結果のの読み込み
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i

        FileClose(1)

        slab_ref = 1

    End Function

    ''' <summary>
    ''' Resets a record to defaults. dati(2) = 1 makes slab_150 ignore compression bars, dati(3) = 0
    ''' selects the bar position, and results are zeroed.
    ''' </summary>
    Public Sub slab_init(ByRef datf() As Single, ByRef dati() As Integer, _
                           ByRef resf() As Double, ByRef title As String)

        Dim fn As Integer

        'データの入力
        For fn = 0 To Dn
            datf(fn) = 0
        Next fn
        '主筋のかぶり厚
        datf(1) = 30
        '乾燥収縮ひずみ
        datf(3) = 3
        '引張側配筋間隔
        datf(4) = 200
        '圧縮側配筋間隔
        datf(5) = 200
        '目標ひび割れ幅
        datf(6) = 0.3
        'コンクリート
        datf(7) = 21


        'データの入力
        For fn = 0 To Sn
            dati(fn) = 0
        Next fn
        '圧縮鉄筋の有無
        dati(2) = 1

        'データの初期化(結果)
        For fn = 0 To Rn
            resf(fn) = 0
        Next fn

        'タイトルの初期値
        title = ""

    End Sub

    ''' <summary>
    ''' Fills the module-level m_dsp lines from a record's results. max_dsp must not exceed 8, the
    ''' last index of m_dsp, and dsp_flag(6) = 1 marks a failed check.
    ''' </summary>
    Public Sub slab_dsp(ByVal datf() As Single, ByVal dati() As Integer, _
            ByVal resf() As Double, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)

        Dim i As Integer

        'データの初期化
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i

        '計算結果の表示
        If resf(0) < 0.001 And resf(1) < 0.001 And resf(2) < 0.001 Then Exit Sub

        m_dsp(0) = Format(resf(5), "########0.0")
        ' resf(6) is a raw strain; multiplying by 10000 shows it in units of 1e-4, e.g. 0.000235
        ' as 2.35.
        m_dsp(1) = Format(10000 * resf(6), "########0.00") & " x1.0E-4"
        m_dsp(2) = Format(resf(4), "########0.0")
        m_dsp(3) = Format(resf(8), "########0.00")
        If dati(3) = 1 Then
            m_dsp(4) = Format(resf(9), "########0.00")
        End If
        m_dsp(5) = Format(resf(10), "########0.00")

        If resf(11) > 1 Then
            m_dsp(6) = "目標性能が確保されている"
        Else
            dsp_flag(6) = 1
            m_dsp(6) = "目標性能が確保されていない"
        End If

        ' resf(12) stays 0 when no target width was given, so the reference lines stay empty.
        If resf(12) > 0.001 Then
            m_dsp(7) = Format(resf(12), "########0.0")
            m_dsp(8) = Format(resf(13), "########0.0")
        End If

    End Sub

    ''' <summary>
    ''' Prints records for one page, starting at pr_data_count. It returns the index to resume from
    ''' on the next page, or 0 when the last record is done or a read fails. mark records that a
    ''' first group of pr_yn records is full and is passed with counts to pr_set_info.
    ''' </summary>
    Public Function slab_180(ByVal g As System.Drawing.Graphics) As Integer

        Dim i, n As Integer
        Dim datf(&HE) As Single, dati(&H9) As Integer
        Dim m, ii, jj As Integer, resf(&H13) As Double
        Dim title As String
        Dim mark As Integer, counts As Integer

        n = pr_page_count
        i = pr_data_count

        'print位置の初期化
        cur_x = origin_x
        cur_y = origin_y

        'PDFのページ数設定
        Call pr_page(g, n)

        If n = 1 Then
            Call pr_caption_print(g)
        End If

        mark = 0
        counts = 0

        '不連続データフラグの確認
        If pr_some_data = 0 Then
            ii = counter
        Else
            ii = 0
            For jj = 1 To counter
                If onoff(jj) = 1 Then ii = jj
            Next jj
        End If

        For jj = i To ii

            '印刷しないへの出力を中止
            m = 1
            If pr_some_data = 1 Then m = onoff(jj)
            If m <> 0 Then
                If slab_ref(datf, dati, resf, title, jj) > 0 Then

                    'データの印刷
                    Call slab_181(g, datf, dati, resf, title)
                    counts = counts + 1

                    'カレントデータ数の設定
                    If jj < ii And counts = pr_yn Then
                        counts = 0

                        'カレントページ数の設定
                        If pr_xn = 1 Or mark = 1 Then
                            slab_180 = jj + 1
                            Exit Function
                        End If
                        mark = 1

                    End If

                    'カレントデータ数の設定
                    Call pr_set_info(mark, counts)

                Else
                    slab_180 = 0
                    Exit Function
                End If
            End If

        Next jj

        slab_180 = 0

    End Function

    ''' <summary>
    ''' Draws one record inside a box: the calculation conditions, then the results, check and
    ''' reference values. It resets the print scale to 1 and disposes its font at the end.
    ''' </summary>
    Public Sub slab_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, _
            ByVal dati() As Integer, ByVal resf() As Double, ByVal title As String)

        Dim st As String
        Dim ft As New Font(pr_font_name, pr_font_size1)
        Dim sp As Single

        '拡大率の初期化
        pr_scale_x = 1.0!
        pr_scale_y = 1.0!

        'タイトル出力
        Call pr_title_print(g, title, 0)

        '出力ワク
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        'データ印刷開始位置
        sp = 12

        '計算書の出力
        'タイトル
        Call pr_print1(g, ft, 1, 2, "計算条件")

        'スラブ厚・かぶり厚・作用曲げ
        st = "スラブ厚(mm) " & Format(datf(0), "####0")
        st = st & ", 主筋のかぶり厚(mm) " & Format(datf(1), "####0")
        st = st & ", 作用曲げ(kN･m/m) " & Format(datf(2), "#####0.00")
        Call pr_print1(g, ft, 1, sp, st)

        '主筋
        st = "引張側配筋 " & Trim(kei(dati(0))) & "@" & Format(datf(4), "####0")
        If dati(2) = 0 Then
            st = st & ", 圧縮側配筋 " & Trim(kei(dati(1))) & "@" & Format(datf(5), "####0")
        Else
            st = st & " ( 圧縮側配筋は考慮しない )"
        End If
        Call pr_print1(g, ft, 2, sp, st)

        '入力材料
        st = "コンクリート Fc" & Format(datf(7), "####0")
        st = st & ", 乾燥収縮ひずみεsh = " & Format(datf(3), "####0.00") & " x1.0E-4"
        Call pr_print1(g, ft, 3, sp, st)

        'ひび割れ幅の算定
        st = "ひび割れ幅の算定は"
        ' 0 is printed as bar position and any other value as surface, while slab_150 scales to
        ' the surface only when dati(3) equals 1.
        If dati(3) = 0 Then
            st = st & "引張鉄筋位置"
        Else
            st = st & "コンクリート表面"
        End If
        st = st & "で行なう"
        Call pr_print1(g, ft, 4, sp, st)

        '２．計算結果
        Call pr_print1(g, ft, 5, 2, "計算結果")

        '平均ひび割れ間隔
        st = "平均ひび割れ間隔 lav(mm) = " & Format(resf(5), "####0.0")
        st = st & " ( pe = " & Format(resf(3), "####0.0000") & " )"
        Call pr_print1(g, ft, 5, sp, st)

        '鉄筋の応力と平均ひずみ
        st = "鉄筋の応力σt(N/mm2) = " & Format(resf(4), "####0.0")
        st = st & ", 鉄筋の平均ひずみεtav = " & Format(10000 * resf(6), "####0.00") & " x1.0E-4"
        Call pr_print1(g, ft, 6, sp, st)

        '平均ひび割れ幅
        st = "平均ひび割れ幅(mm) 鉄筋位置 " & Format(resf(8), "####0.00")
        If dati(3) = 1 Then
            st = st & " ・ コンクリート表面 " & Format(resf(9), "####0.00")
        End If
        Call pr_print1(g, ft, 7, sp, st)

        st = "最大ひび割れ幅(mm) " & Format(resf(10), "####0.00")
        Call pr_print1(g, ft, 8, sp, st)

        '性能検証
        If resf(11) > 1 Then
            st = "目標ひび割れ幅 " & Format(datf(6), "####0.00") & "mm を満足している"
        Else
            st = "目標ひび割れ幅 " & Format(datf(6), "####0.00") & "mm を満足していない"
        End If

        Call pr_print2(g, ft, 9, 2, "性能検証", sp, st)

        Call pr_print2(g, ft, 10, 2, "参考値", sp, "目標ひび割れ幅に達する時の鉄筋の応力(σt) と作用曲げ(M)")

        st = "σt(N/mm2) = " & Format(resf(12), "####0.0")
        st = st & ", M(kN･m/m) = " & Format(resf(13), "####0.00")
        Call pr_print1(g, ft, 11, sp, st)

        ft.Dispose()

    End Sub

    ''' <summary>
    ''' Increments the caller's variable through ByRef and returns the new value, e.g. k = 3 leaves
    ''' k = 4 and returns 4.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single

        k = k + 1
        pp = k

    End Function

    ''' <summary>
    ''' Writes every stored record from 1 to counter as a Record element under the root. If bMakeHtm
    ''' is set, it then turns the XML into HTML with the job's sample stylesheet or
    ''' XmlMod.XslFileName.
    ''' </summary>
    Public Sub slab_190(ByVal datf() As Single, ByVal dati() As Integer, _
        ByVal resf() As Double, ByVal title As String)
        Dim nd As Integer
        Dim nFile As String
        Dim sFile As String
        Dim sName As String

        nFile = XmlMod.XmlFileName
        sName = XmlMod.XmlRootName

        '出力
        '計算書データ
        FileOpen(2, nFile, OpenMode.Output)
        Call XmlMod.PutDeclare()
        Call XmlMod.PutTagOpen(sName, "", -1)
        For nd = 1 To counter
            If slab_ref(datf, dati, resf, title, nd) > 0 Then
                Call XmlMod.PutTagOpen("Record", "", 0)
                Call slab_191(datf, dati, resf, title)
                Call XmlMod.PutTagClose("Record", 0)

            End If
        Next
        Call XmlMod.PutTagClose(sName, -1)
        FileClose(2)


        If bMakeHtm Then
            Dim sSlt As String
            Dim tSlt As String
            sFile = XmlMod.HtmFileName
            If bSampleXsl Then
                ' e.g. job_id 5 gives Sample_P05.Xsl; if that file is missing an error is shown
                ' and no HTML is made, though the XML is already written.
                sSlt = "Sample_P" & Format(job_id, "00") & ".Xsl"
                tSlt = xsl_path & "\" & sSlt
                If Not System.IO.File.Exists(tSlt) Then
                    Call Src6Mod.err_200("スタイルシート " & sSlt & " が見つかりません", 0)
                    Return
                End If
            Else
                tSlt = XmlMod.XslFileName
            End If
            Call XmlMod.ExportHtm(nFile, tSlt, sFile)
        End If


    End Sub

    ''' <summary>
    ''' Writes one record's elements. slab_201 reads back only Name, t, c, M, the concrete, the two
    ''' bar layouts, 算定位置 and rW; the rest are results. The compression layout appears only when
    ''' dati(2) = 0.
    ''' </summary>
    Public Sub slab_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal title As String)

        Dim s As String

        Call XmlMod.PutElement("Name", "", title, 1, 0)

        Call XmlMod.PutElement("t", "", Format(datf(0), "###0"), 1, 0)
        Call XmlMod.PutElement("c", "", Format(datf(1), "###0"), 1, 0)
        Call XmlMod.PutElement("M", "", Format(datf(2), "####0.00"), 1, 0)

        '材料
        Call XmlMod.PutElement("コンクリート材料", "", "Fc" & Format(datf(7), "###0"), 1, 0)

        s = Trim(kei(dati(0))) & "@" & Format(datf(4), "####0")
        Call XmlMod.PutElement("引張側配筋", "", s, 1, 0)

        If dati(2) = 0 Then

            s = Trim(kei(dati(1))) & "@" & Format(datf(5), "####0")
            Call XmlMod.PutElement("圧縮側配筋", "", s, 1, 0)

        End If

        '解析条件
        Call XmlMod.PutElement("算定位置", "", dati(3), 1, 0)
        Call XmlMod.PutElement("rW", "", Format(datf(6), "####0.00"), 1, 0)


        'チェック結果
        Call XmlMod.PutElement("lav", "", Format(resf(5), "#####0.0"), 1, 0)
        Call XmlMod.PutElement("pe", "", Format(resf(3), "#####0.0000"), 1, 0)
        Call XmlMod.PutElement("σt", "", Format(resf(4), "#####0.0"), 1, 0)
        Call XmlMod.PutElement("εtav", "", Format(10000 * resf(6), "#####0.00"), 1, 0)
        ' εsh holds resf(7), the shrinkage strain slab_150 copied from datf(3), in units of 1e-4.
        Call XmlMod.PutElement("εsh", "", Format(10000 * resf(7), "#####0.00"), 1, 0)
        Call XmlMod.PutElement("Wtav", "", Format(resf(8), "#####0.00"), 1, 0)
        If dati(3) > 0 Then
            Call XmlMod.PutElement("Wsav", "", Format(resf(9), "#####0.00"), 1, 0)
        End If
        Call XmlMod.PutElement("Wmax", "", Format(resf(10), "#####0.00"), 1, 0)
        Dim res As Integer
        If resf(11) > 1 Then
            res = 1
        Else
            res = 0
        End If
        ' The pass flag 1.1 is exported as 1 and anything else as 0.
        Call XmlMod.PutElement("検証", "", res, 1, 0)

        Call XmlMod.PutElement("rσt", "", Format(resf(12), "#####0.0"), 1, 0)
        Call XmlMod.PutElement("rM", "", Format(resf(13), "#####0.00"), 1, 0)

    End Sub

    ''' <summary>
    ''' Replaces the work file with the records of the XML file and returns how many were stored.
    ''' The old work file is moved to FilTmp first so numbering restarts at 1. It is copied back
    ''' when no record is read or a read fails, and FilTmp is then removed.
    ''' </summary>
    Public Function slab_200(ByVal datf() As Single, ByVal dati() As Integer, _
                        ByVal resf() As Double, ByVal title As String) As Integer
        Dim nd As Integer

        '作業データの格納
        nd = 0

        Dim reader As New System.xml.XmlTextReader(XmlMod.XmlFileName)
        ' Setting XmlResolver to Nothing stops the reader from fetching external resources named
        ' in the document.
        reader.XmlResolver = Nothing

        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If

        Try
            Do While reader.Read
                If reader.NodeType = System.xml.XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        ' Each record starts from slab_init defaults, so fields missing from the
                        ' XML keep them. slab_170 is called with flag 1, which stores the parsed
                        ' values without recalculating, so results stay zero until the record is
                        ' computed.
                        Call slab_init(datf, dati, resf, title)
                        If slab_201(datf, dati, resf, title, reader) > 0 Then
                            nd = nd + 1
                            Call slab_170(datf, dati, resf, title, nd, 1)
                        End If
                    End If
                End If

            Loop
        Catch
            ' Any exception, including the one slab_201 rethrows, sets nd to 0, so the old work
            ' file is restored even if some records were already written.
            nd = 0
        End Try

        reader.Close()

        If nd = 0 Then
            Call err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If


        If System.IO.File.Exists(FilTmp) Then
            System.IO.File.Delete(FilTmp)
        End If
        slab_200 = nd

    End Function

    ''' <summary>
    ''' Reads up to the closing Record tag, assigning each text node to the field named by the
    ''' latest start tag. Returns 1 at that tag, or 0 if the document ends first. No element sets
    ''' datf(3) or dati(2), so they keep the slab_init values. On any exception it reports error 81
    ''' and rethrows to slab_200.
    ''' </summary>
    Private Function slab_201(ByRef datf() As Single, ByRef dati() As Integer, _
                              ByRef resf() As Double, ByRef title As String, _
                              ByRef reader As System.Xml.XmlTextReader) As Integer

        Dim sName As String
        Dim sText As String
        Dim iSt As Integer
        Dim iBar As Integer

        Try
            While reader.Read()
                If reader.NodeType = Xml.XmlNodeType.Element Then
                    sName = reader.Name
                ElseIf reader.NodeType = Xml.XmlNodeType.Text Then
                    sText = reader.Value
                    Select Case sName
                        Case "Name"
                            title = sText
                        Case "t"     'RC6
                            datf(0) = str_to_float(sText)
                        Case "c"     'RC6
                            datf(1) = str_to_float(sText)
                        Case "M"     'RC6
                            datf(2) = str_to_float(sText)
                        Case "コンクリート材料"
                            Call get_concrete_data(sText, iSt, datf(7))
                        Case "引張側配筋"
                            ' The layout text, in the form slab_191 writes such as D13@200, is
                            ' matched against kei; the index goes to dati(0) and the spacing to
                            ' datf(4), and the compression case fills dati(1) and datf(5).
                            Call get_bar_data2(sText, kei, 8, iSt, dati(0), iBar)
                            datf(4) = iBar
                        Case "圧縮側配筋"
                            Call get_bar_data2(sText, kei, 8, iSt, dati(1), iBar)
                            datf(5) = iBar
                        Case "算定位置"
                            dati(3) = str_to_int(sText, 0)
                        Case "rW"
                            datf(6) = str_to_float(sText)
                    End Select
                Else
                    If reader.NodeType = Xml.XmlNodeType.EndElement Then
                        If reader.Name = "Record" Then
                            Return 1
                        End If
                    End If
                End If
            End While
            Return 0
        Catch
            Call Src6Mod.err_100(81, 0)
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Builds a PDF by calling slab_180 repeatedly. Each non-zero return is the first record of the
    ''' next page, so a page is added and the loop continues, while 0 ends it. With pr_xn or pr_yn
    ''' zero nothing is drawn or saved.
    ''' </summary>
    Public Sub slab_pdf()

        Dim rslt As Integer

        'PDF文書作成
        pr_page_count = 1
        pr_data_count = 1

        Call pdf_init()

        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0

        Else
            _pdf = 1

            Do While True
                pr_data_count = slab_180(Nothing)
                If pr_data_count = 0 Then
                    pr_page_count = 0
                    Exit Do
                Else
                    '次のページ
                    pr_page_count = pr_page_count + 1

                    '改ページして次ページへ
                    _c1pdf.NewPage()
                End If
            Loop
            _pdf = 0

            '保存してビュア起動
            _c1pdf.Save(PdfFileName)

            ' A reply of 1 opens the saved file with its associated program; a failure to start it
            ' is reported, not thrown.
            rslt = inf_200("このPDF文書を開きますか？")
            If rslt = 1 Then
                Try
                    System.Diagnostics.Process.Start(PdfFileName)
                Catch
                    Call Src6Mod.err_200("PDF文書が開けません", 0)
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stores the active form's position in cur_left and cur_top, then shows the print style dialog
    ''' modally and disposes it.
    ''' </summary>
    Public Sub load_prn_style()

        Dim form1 As Form = System.Windows.Forms.Form.activeform
        Dim pForm As New frmPrnStyle

        cur_left = form1.Left
        cur_top = form1.Top
        pForm.ShowDialog()
        pForm.Dispose()

    End Sub

    ''' <summary>
    ''' Same pattern as load_prn_style; returns 1 only when the print data dialog closes with OK,
    ''' else 0.
    ''' </summary>
    Public Function load_print_data() As Integer

        Dim form1 As Form = System.Windows.Forms.Form.activeform
        Dim pForm As New frmPrnData

        cur_left = form1.Left
        cur_top = form1.Top

        load_print_data = 0
        If pForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If
        pForm.Dispose()

    End Function

    ''' <summary>
    ''' Returns 1 only when the title dialog closes with OK, else 0.
    ''' </summary>
    Public Function load_title() As Integer

        Dim form1 As Form = System.Windows.Forms.Form.activeform
        Dim pForm As New frmTitle

        cur_left = form1.Left
        cur_top = form1.Top

        load_title = 0
        If pForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        pForm.Dispose()

    End Function

    ''' <summary>
    ''' Returns 1 only when the delete dialog closes with OK, else 0.
    ''' </summary>
    Public Function load_delete() As Integer

        Dim form1 As Form = System.Windows.Forms.Form.activeform
        Dim pForm As New frmDelete

        cur_left = form1.Left
        cur_top = form1.Top

        load_delete = 0
        If pForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        pForm.Dispose()

    End Function

    ''' <summary>
    ''' Returns 1 only when the sort dialog closes with OK, else 0.
    ''' </summary>
    Public Function load_sort() As Integer

        Dim form1 As Form = System.Windows.Forms.Form.activeform
        Dim pForm As New frmSort

        cur_left = form1.Left
        cur_top = form1.Top

        load_sort = 0
        If pForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        pForm.Dispose()

    End Function

    ''' <summary>
    ''' Returns 1 only when the XML export dialog closes with OK, else 0.
    ''' </summary>
    Public Function load_exp_xml() As Integer

        Dim form1 As Form = System.Windows.Forms.Form.activeform
        Dim pForm As New frmExpXml

        cur_left = form1.Left
        cur_top = form1.Top

        load_exp_xml = 0
        If pForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        pForm.Dispose()

    End Function
End Module
