' Designs a spread footing under a column and keeps a numbered set of such records in a binary
' work file. base_a_150 converts one 19-value input row and runs base_100 per direction and load
' case to get edge pressures and cantilever shears and moments. base_a_152 then turns those into
' bar counts and stresses in the 2 × 26 result array. base_a_170 and base_a_ref write and read
' record n at slot (n - 1) × datsize + 1, and screen, print, PDF and XML output all read records
' back through base_a_ref. The bar tables are filled only by ext_def, so it must run before any
' calculation, display or import.
Imports C1.C1Pdf
Imports System.Xml
Imports System.IO

''' <summary>
''' All state lives in module-level globals, so only one calculation runs at a time. Procedures
''' exchange records through arrays sized datf(0..18), dati1(0..1), dati2(0..13), resf(0..1, 0..25),
''' resi(0..1, 0..1), ls(0..1) and kei_mat(0..10).
''' </summary>
Public Module Base

    '用途:柱脚基礎の構造計算(形状)プログラム

    ' **** メイン出力用 ****
    Public frmMain As frmBase
    ''' <summary>
    ''' The first index is the material (0..2 are filled by ext_def, in the order of bar_m_c). The
    ''' second is the load case, 0 long-term and 1 short-term, because base_a_152 reads it with the
    ''' load-case row as that index.
    ''' </summary>
    Public bar_ft(3, 2) As Single       '使用鉄筋の許容応力度
    ''' <summary>
    ''' Paired index for index with bar_d_c (0..10). base_a_152 divides the required steel area by
    ''' these values to count bars.
    ''' </summary>
    Public bar_at(11) As Single         '使用鉄筋の断面積		
    Public bar_m_c(3) As String         '使用鉄筋の材料名称
    Public bar_d_c(11) As String        '使用鉄筋の呼び名
    Public kei_ft(9, 2) As Single
    ''' <summary>
    ''' Set from the input Fc in base_a_150. base_a_dsp, base_a_181 and base_a_191 overwrite it with
    ''' 10 × the stored Fc before their allowable-stress calls, so it reflects whichever routine ran
    ''' last.
    ''' </summary>
    Public con_use As Single            '使用コンクリート
    Public con_mat As Integer           '使用コンクリート材料					
    Public con_g As Single              'コンクリートの重量			
    Public bar_use As Integer           '使用鉄筋径(上端筋)				
    Public bar_use_s As Integer         '使用鉄筋径(下端筋)				
    ''' <summary>
    ''' Read by base_100: 0 forces the eccentricity and e/l to zero, and any positive value computes
    ''' them from moments and offsets. Copied from dati2(3) in base_a_150.
    ''' </summary>
    Public r_mode As Integer            '解析モード					

    ''' <summary>
    ''' Transfer buffer for load_mat1. The 11 material indexes are copied in before frmMat1 opens
    ''' and copied back only when the dialog returns OK.
    ''' </summary>
    Public svi1(13) As Integer
    Public svf1(5) As Single
    ''' <summary>
    ''' Screen strings filled by base_a_dsp. Long-term entries use slots 0..26 and short-term
    ''' entries the same offsets plus 26 (up to 52). Slot MAX_RESF holds the status message.
    ''' </summary>
    Public m_dsp(53) As String
    '***クラス化対象***
    '新たに共通グローバル変数を追加した場合は，HYPR_VAR共通変数リストに追加してください．
    Public Const MAX_RESF As Integer = 53 'エラーメッセージの表示位置
    ''' <summary>
    ''' Last index of the input array (19 values, 0 to 18).
    ''' </summary>
    Public Const Dn As Integer = 18       'データ個数
    ''' <summary>
    ''' Each resf row therefore holds 26 values, indexes 0..25.
    ''' </summary>
    Public Const Rn As Integer = 25       '結果個数
    ''' <summary>
    ''' dati2 runs 0..Snmax and is cleared up to this index by base_a_init.
    ''' </summary>
    Public Const Snmax = 13               '作業域最大数
    Private Const DATA_BYTE_OLD = 347     '１データバイト数
    ''' <summary>
    ''' Record n starts at byte (n - 1) × 387 + 1, for example record 3 at 775. The numeric fields
    ''' base_a_170 writes after the title take 336 of those bytes: 71 Singles and 26 Shorts.
    ''' </summary>
    Private Const DATA_BYTE = 387         '１データバイト数
    '***リソース化***

    <STAThread()>
    Public Sub Main()

        ' Stops before any UI when get_user_info reports failure. Visual styles are enabled only
        ' on the path that opens frmBase.
        If Not get_user_info() Then
            '未登録の場合は終了
            Application.Exit()
            Exit Sub
        End If

        Application.EnableVisualStyles()
        Application.Run(New frmBase)
    End Sub


    ''' <summary>
    ''' Fills the bar and concrete tables and resets the data-set and print globals. bar_d_c, bar_at
    ''' and the diameter table in base_a_152 must stay aligned index for index, because dati2(1) and
    ''' dati2(2) index all three.
    ''' </summary>
    Public Sub ext_def()        '基本数列の設定

        '-------------- 初期化処理 ------------------------
        '---------------------------------------------------
        bar_m_c(0) = "SD295"		'使用鉄筋の材料名称
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        ' Each material gets a long-term value in column 0 and a short-term value in column 1.
        ' base_a_152 multiplies by 0.001 before use, so 2000 becomes 2.0.
        bar_ft(0, 0) = 2000			'使用鉄筋の許容応力度
        bar_ft(0, 1) = 3000
        bar_ft(1, 0) = 2200
        bar_ft(1, 1) = 3500
        bar_ft(2, 0) = 2200
        bar_ft(2, 1) = 4000

        bar_d_c(0) = "D10"			'使用鉄筋の呼び名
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

        bar_at(0) = 0.71			'使用鉄筋の断面積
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

        ' Defaults only: base_a_150 overwrites con_use and con_g from every record it calculates.
        con_use = 21
        con_g = 24
        con_mat = 0

        '-------------- 標準処理 --------------------------
        '-------------- 初期化処理 ------------------------
        counter = 0				'データセット内のデータ数
        current = 0				'選択されているデータ番号
        mode = 0				'動作モード
        t_count = 0				'タイムカウンター
        ' The record stride used by base_a_170 and base_a_ref to locate each slot in the work
        ' file.
        datsize = DATA_BYTE			'１データバイト数
        datsize_old = DATA_BYTE_OLD
        cur_name = ""				'選択されているデータセットの
        cur_path = ""				'フルパス
        pr_xw = 77				'印刷枠幅(単位：文字)
        pr_yw = 26				'印刷枠高さ(単位：行)
        PicScale = 0.67			'データ作成時のプレビュー拡大率
        MainFormWidth = 708			'メインフォームの幅
        MainFormHeight = 500			'メインフォームの高さ
        get_file_name()
    End Sub

    ''' <summary>
    ''' Works on a local copy, so datf0 keeps its input units. Returns 0 after an error message when
    ''' the geometry is invalid. Otherwise returns 1, with results in resf, resi and ls and the
    ''' status code in dati2(11). Row 0 of every result array is the long-term case and row 1 the
    ''' short-term case.
    ''' </summary>
    Public Function base_a_150(ByRef datf0() As Single, ByRef dati1() As Integer,
                ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef resi(,) As Integer,
                ByRef ls() As Integer, ByVal kei_mat() As Integer) As Integer

        Dim dat_ok As Integer, i, j, k, n0, nn0, n1 As Integer
        Dim lx, ly, x1, y1, x2, y2, fy, a, b, ha, dt, dl As Single
        Dim q_tmp(1), pm_tmp(6), fq(7) As Single
        Dim resfd() As Single

        ' Index meaning follows the XML tags in base_a_191: 0 NL, 1 NE, 2 Lx, 3 Ly, 4 D1, 5 D2, 6
        ' Ax, 7 Ay, 8 dt, 9 Df, 10 fe, 11 MLx, 12 MEx, 13 MLy, 14 MEy, 15 ex, 16 ey, 17 Fc, 18
        ' unit weight.
        ReDim resfd(18)
        For i = 0 To Dn
            resfd(i) = datf0(i)
        Next
        '*--- [1] テキストを kn に変換 ---*
        resfd(0) = kn_to_t(resfd(0))
        resfd(1) = kn_to_t(resfd(1))
        For i = 11 To 14
            resfd(i) = kn_to_t(resfd(i))
        Next
        If unit_si = 1 Then
            '単位が SI のときは, [tf/m2]と[kN/m2]
            resfd(17) = 10.0 * resfd(17)
            resfd(Dn) = kn_to_t(resfd(Dn))
        End If
        ' Dimensions Lx..Df and the offsets ex, ey are scaled by 0.1. Later code treats them as
        ' cm; for example, the punching area multiplies by 0.0001 to get m2.
        For i = 2 To 9
            resfd(i) = 0.1 * resfd(i)
        Next
        For i = 15 To 16
            resfd(i) = 0.1 * resfd(i)
        Next
        ' Rejects near-zero plan sizes, D1 or Fc, and a column or dt larger than the footing. The
        ' first matching branch picks the message, and the function returns 0 before resf is
        ' touched.
        If resfd(2) < 0.001 Or resfd(3) < 0.001 Or resfd(4) < 0.001 _
            Or resfd(17) < 0.001 Or resfd(6) > resfd(2) Or resfd(7) > resfd(3) _
            Or resfd(8) > resfd(4) Then

            If resfd(2) < 0.001 Or resfd(3) < 0.001 Then
                err_400("Lx", "Ly")
            ElseIf resfd(4) < 0.001 Then
                err_300("D1")
            ElseIf resfd(17) < 0.001 Then
                err_300("コンクリート強度")
            ElseIf resfd(4) < 0.001 Then
                err_300("D1")
            ElseIf resfd(6) > resfd(2) Or resfd(7) > resfd(3) Then
                Call err_200("柱の形状が基礎の形状よりも大きい", 0)
            Else
                Call err_400("D1", "dt")
            End If
            base_a_150 = 0
            Exit Function
        End If

        ' A zero column dimension is checked separately and also stops the calculation with 0.
        If resfd(6) < 0.001 Or resfd(7) < 0.001 Then
            err_400("Ax", "Ay")
            base_a_150 = 0
            Exit Function
        End If

        '-------- 使用材料の上端筋下端筋を超える細い鉄筋を加える -----
        Call set_bar_ft1(bar_ft, 0)
        '-------- テキストを変換 -------------
        If Math.Abs(resfd(11)) + Math.Abs(resfd(12)) > 0.001 _
            And Math.Abs(resfd(13)) + Math.Abs(resfd(14)) > 0.001 Then
            If dati2(10) = 1 Then
                resfd(13) = 0.0
                resfd(14) = 0.0
            ElseIf dati2(10) = 2 Then
                resfd(11) = 0.0
                resfd(12) = 0.0
            End If
        End If
        nn0 = 0
        n0 = 0
        k = 0
        n1 = 0
        ' Plan sizes in m (cm × 0.01). x1 and x2 are the cantilever lengths on either side of the
        ' column, shifted by ex. With Lx = 200, Ax = 50 and ex = 10 (cm), x1 = 0.85 m and x2 =
        ' 0.65 m.
        lx = 0.01 * resfd(2) '   'lx --> cm
        ly = 0.01 * resfd(3) '   'ly --> cm
        x1 = 0.01 * ((resfd(2) - resfd(6)) / 2 + resfd(15))
        y1 = 0.01 * ((resfd(3) - resfd(7)) / 2 + resfd(16))
        x2 = 0.01 * ((resfd(2) - resfd(6)) / 2 - resfd(15))
        y2 = 0.01 * ((resfd(3) - resfd(7)) / 2 - resfd(16))
        ' A negative projection means the offset column reaches past the footing edge.
        If x1 < -0.001 Or x2 < -0.001 Or y1 < -0.001 Or y2 < -0.001 Then
            Call err_200("柱の形状が基礎の形状よりも大きい", 0)
            base_a_150 = 0
            Exit Function
        End If
        ' These globals are read by base_100 (r_mode) and the allowable-stress routines. They keep
        ' the values of the last record calculated.
        con_use = resfd(17) '   'fc
        con_g = resfd(Dn)
        bar_use = dati2(1)
        bar_use_s = dati2(2)
        r_mode = dati2(3)

        ' Results are zeroed first, so a load case that is skipped (ls = 0) leaves its row at
        ' zero. base_a_152 also relies on columns 9 and 11 starting at zero.
        For i = 0 To 1
            For j = 0 To Rn
                resf(i, j) = 0
            Next
            For j = 0 To 1
                resi(i, j) = 0
            Next
        Next

        ls(0) = 0
        ls(1) = 0
        ' The long-term case runs only for a positive NL. The short-term case runs when NE, MEx or
        ' MEy is non-zero, and it then includes the long-term loads as well.
        If resfd(0) > 0.001 Then
            ls(0) = 1
        End If
        If Math.Abs(resfd(1)) > 0.001 Or Math.Abs(resfd(12)) > 0.001 _
            Or Math.Abs(resfd(14)) > 0.001 Then
            ls(1) = 1
        End If
        ' Effective depth D1 - dt in cm. dl carries the same value into the shear stresses and the
        ' punching section.
        dt = resfd(4) - resfd(8)	   '     '水勾配を考慮したときの有効せい(cm)
        dl = dt                         '     '偏心再計算用の有効せい(cm)
        ' fy is the footing weight term: 0 for dati2(7) = 1. Without Df it is unit weight × plan
        ' area × the average of D1 and D2 in m; for example, 24 × 2 × 2 × 0.01 × 50 = 48 for D1 =
        ' 60, D2 = 40. With Df the formula uses Df instead.
        If dati2(7) = 1 Then        				'         '基礎の形
            fy = 0.0                                        '直方体
        Else
            If resfd(9) < 0.001 Then 							'   '片勾配の場合
                fy = con_g * lx * ly * 0.01 * (resfd(4) + resfd(5)) / 2				'算定用のコンクリートの重量
            Else
                fy = 0.5 * (con_g + 1.6) * lx * ly * 0.01 * resfd(9)			'勾配変形ハンチの場合
            End If
        End If

        ' j goes to base_100 as opt1 and also decides whether fq(0) includes fy. It is forced to 0
        ' when both directions carry moment or offset, so the biaxial combination removes the
        ' self-weight pressure fq(5) before combining.
        j = dati2(8)
        If Math.Abs(resfd(11)) + Math.Abs(resfd(12)) + Math.Abs(resfd(15)) > 0.001 _
        And Math.Abs(resfd(13)) + Math.Abs(resfd(14)) + Math.Abs(resfd(16)) > 0.001 _
        Then
            j = 0
        End If
        ' q_tmp is indexed by the load-case row (q_tmp(i)) in the punching capacity.
        Call con_fs(q_tmp)     '          '短期の fs [kgf/cm2]

        '--------------- 本計算部 --------------------
        For i = 0 To 1
            If ls(i) <> 0 Then
                ' Column 0 holds N, column 18 the x moment and column 22 the y moment. The
                ' short-term row adds the long-term N and moments on top of NE, MEx and MEy.
                resf(i, 0) = resfd(i)       		'          'Ni
                resf(i, 18) = resfd(11 + i) 	'          'Mti'
                resf(i, 22) = resfd(13 + i) 	'          'Mti"
                If i = 1 Then    '          'Y方向の場合
                    resf(i, 0) += resfd(0)      '          'NLy=NLy+NL
                    resf(i, 18) += resfd(11)    '          'Mlxy=Mlxy+MLx
                    resf(i, 22) += resfd(13)    '          'Mlxy"=Mlxy"+MLx"
                End If
                resf(i, 1) = fy       		'          'Wi または wi'
                resf(i, 2) = resf(i, 0) + fy   	'          'ΣNi または ΣNi'
                ' fq(0) is the mean pressure used to normalise the biaxial combination: column
                ' load only when j = 0, column load plus fy otherwise.
                If j = 0 Then
                    fq(0) = resf(i, 0) / lx / ly
                Else
                    fq(0) = resf(i, 2) / lx / ly
                End If

                '--------------- 基礎梁方向用の計算値 --------------------
                fq(5) = fy / lx / ly    '          'Wi/Lx/Ly or Wi'/Lx/Ly
                ' x direction: span lx, width ly, column Ax, cantilevers x1 and x2, offset ex and
                ' the x moment. base_100 returns 1 when e/l reaches 1/2, and k counts those cases
                ' for status 1.
                dat_ok = base_100(lx, ly, 0.01 * resfd(6), x1, x2, 0.01 * resfd(15), resf(i, 0), fy, resf(i, 18), j, dati2(9), pm_tmp)
                If dat_ok > 0 Then
                    k += 1
                End If
                resf(i, 19) = pm_tmp(0)     			'                   'et , et"(cm)
                resf(i, 20) = pm_tmp(1)     			'                   '応力度(全荷重)
                resf(i, 21) = pm_tmp(2)     			'                   '応力度(全荷重)"
                '                           '                   'M/C
                If pm_tmp(4) > pm_tmp(6) Then
                    resf(i, 4) = pm_tmp(4)
                Else
                    resf(i, 4) = pm_tmp(6)
                End If
                '                           '                   'Q/(Lx*Ly)

                If pm_tmp(3) > pm_tmp(5) Then
                    resf(i, 8) = pm_tmp(3)
                Else
                    resf(i, 8) = pm_tmp(5)
                End If
                '                           '                   'M/C"
                '                           '                   '応力度(全荷重)"
                If resf(i, 4) < 0.001 Then
                    If pm_tmp(4) > pm_tmp(6) Then
                        resf(i, 4) = pm_tmp(6)
                    Else
                        resf(i, 4) = pm_tmp(4)
                    End If
                End If
                '                           '                   '二方向曲げの場合
                '                           'Q'/(Lx*Ly)
                If resf(i, 8) < 0.001 Then
                    If pm_tmp(3) > pm_tmp(5) Then
                        resf(i, 8) = pm_tmp(5)
                    Else
                        resf(i, 8) = pm_tmp(3)
                    End If
                Else                        '                   '⇒長期用必要
                    ' Shear stress on width Ly with lever arm 7/8 dl, where 1000 scales the force
                    ' unit. It is displayed through kgcm2_to_nmm2 and compared with the con_fs
                    ' values. It stays 0 when the shear is not positive.
                    resf(i, 12) = 1000 * resf(i, 8) / (resfd(3) * dl * 7 / 8)
                    '                           '                   '厚さ(dt+Df/2)
                End If

                '--------------- 基礎梁直交方向用の計算値 --------------------
                dat_ok = base_100(ly, lx, 0.01 * resfd(7), y1, y2, 0.01 * resfd(16), resf(i, 0), fy, resf(i, 22), j, dati2(9), pm_tmp)
                If dat_ok > 0 Then
                    k += 1
                End If
                resf(i, 23) = pm_tmp(0)     			'                   'et , et"(cm)
                resf(i, 24) = pm_tmp(1)     			'                   '応力度(全荷重)
                resf(i, 25) = pm_tmp(2)     			'                   '応力度(全荷重)"
                '                           '                   'M/C
                If pm_tmp(4) > pm_tmp(6) Then
                    resf(i, 6) = pm_tmp(4)
                Else
                    resf(i, 6) = pm_tmp(6)
                End If
                '                           '                   'Q/(Lx*Ly)

                If pm_tmp(3) > pm_tmp(5) Then
                    resf(i, 10) = pm_tmp(3)
                Else
                    resf(i, 10) = pm_tmp(5)
                End If
                '                           '                   'M/C"
                '                           '                   '応力度(全荷重)"
                If resf(i, 6) < 0.001 Then
                    If pm_tmp(4) > pm_tmp(6) Then
                        resf(i, 6) = pm_tmp(6)
                    Else
                        resf(i, 6) = pm_tmp(4)
                    End If
                End If
                '                           '                   '二方向曲げの場合
                '                           'Q'/(Lx*Ly)
                If resf(i, 10) < 0.001 Then
                    If pm_tmp(3) > pm_tmp(5) Then
                        resf(i, 10) = pm_tmp(5)
                    Else
                        resf(i, 10) = pm_tmp(3)
                    End If
                Else                        '                   '⇒長期用必要
                    resf(i, 13) = 1000 * resf(i, 10) / (resfd(2) * dl * 7 / 8)
                End If

                '-------------- モリソン補正 ----------------
                'Ａ の算定
                a = 0.0001 * (resfd(6) * resfd(7) + dl * (resfd(6) + resfd(7)) + 3.1415927F * dl * dl / 4)
                '短期の係数を用いて
                If a < lx * ly _
                And resfd(3) - resfd(7) > 0.001 _
                And resfd(2) - resfd(6) > 0.001 Then
                    'ｂ の算定
                    b = 2 * (resfd(6) + resfd(7)) + 3.1415927F * dl
                    'haの算定
                    If resfd(4) - resfd(5) > 0.001 Then
                        ' For a sloped top (D1 > D2), the depth at the critical section is
                        ' interpolated between D2 and D1 over the larger of Lx - Ax and Ly - Ay,
                        ' minus dt, and capped at dl. A flat footing uses dl.
                        If resfd(2) - resfd(6) > resfd(3) - resfd(7) Then
                            ha = resfd(5) + (resfd(4) - resfd(5)) * (1.0 - dl / (resfd(3) - resfd(7))) - resfd(8)
                        Else
                            ha = resfd(5) + (resfd(4) - resfd(5)) * (1.0 - dl / (resfd(2) - resfd(6))) - resfd(8)
                        End If
                        If ha > dl Then ha = dl
                    Else
                        ha = dl
                    End If
                    '     重なりを減じる
                    If resfd(2) < resfd(6) + dl Then
                        ' When the critical section would extend past a footing edge, the
                        ' corresponding part of the perimeter is removed from b.
                        b = b - 2 * (resfd(7) + dl)
                    End If
                    If resfd(3) < resfd(7) + dl Then
                        b = b - 2 * (resfd(6) + dl)
                    End If
                    ' Punching load is N times the share of plan area outside the critical
                    ' section. Capacity is 0.001 × b × 7/8 ha × 1.5 × q_tmp(i). A negative
                    ' capacity, from a negative ha, zeroes both values.
                    resf(i, 14) = resf(i, 0) * (lx * ly - a) / (lx * ly)
                    resf(i, 15) = 0.001 * b * (ha * 7 / 8) * 1.5 * q_tmp(i)
                    If resf(i, 15) < 0 Then
                        resf(i, 14) = 0
                        resf(i, 15) = 0
                    End If
                End If

                '-------------- 二方向曲げのとき ----------------
                If Math.Abs(resf(i, 19)) > 0.001 _
                    And Math.Abs(resf(i, 23)) > 0.001 _
                    And fq(0) > 0.001 Then
                    ' Runs only when both eccentricities are non-zero and fq(0) is positive.
                    ' fq(1..4) are each edge pressure divided by the mean, minus 1. When j = 0,
                    ' fq(5) is removed from each pressure first.
                    If j = 0 Then
                        fq(1) = (resf(i, 20) - fq(5)) / fq(0) - 1
                        fq(2) = (resf(i, 21) - fq(5)) / fq(0) - 1
                        fq(3) = (resf(i, 24) - fq(5)) / fq(0) - 1
                        fq(4) = (resf(i, 25) - fq(5)) / fq(0) - 1
                    Else
                        fq(1) = resf(i, 20) / fq(0) - 1
                        fq(2) = resf(i, 21) / fq(0) - 1
                        fq(3) = resf(i, 24) / fq(0) - 1
                        fq(4) = resf(i, 25) / fq(0) - 1
                    End If

                    ' Same-sign eccentricities add the matching edges and opposite signs add the
                    ' crossed ones. Each pair of result columns then gets the same corner
                    ' pressure; for example, fq(0) = 10, fq(1) = 0.3 and fq(3) = 0.2 give 15. n1
                    ' counts any combined increase above 1, which produces status 4.
                    If resf(i, 19) * resf(i, 23) > 0 Then
                        resf(i, 20) = (1 + fq(1) + fq(3)) * fq(0)
                        resf(i, 24) = resf(i, 20)
                        resf(i, 21) = (1 + fq(2) + fq(4)) * fq(0)
                        resf(i, 25) = resf(i, 21)
                        If fq(1) + fq(3) > 1 Or fq(2) + fq(4) > 1 Then
                            n1 += 1
                        End If
                    Else
                        resf(i, 20) = (1 + fq(1) + fq(4)) * fq(0)
                        resf(i, 25) = resf(i, 20)
                        resf(i, 21) = (1 + fq(2) + fq(3)) * fq(0)
                        resf(i, 24) = resf(i, 21)
                        If fq(1) + fq(4) > 1 Or fq(2) + fq(3) > 1 Then
                            n1 += 1
                        End If
                    End If

                    ' fq(5) is added back so the corner pressures again include self-weight.
                    ' Negative values are then clamped to 0.
                    If j = 0 Then
                        resf(i, 20) = resf(i, 20) + fq(5)
                        resf(i, 21) = resf(i, 21) + fq(5)
                        resf(i, 24) = resf(i, 24) + fq(5)
                        resf(i, 25) = resf(i, 25) + fq(5)
                    End If

                    If resf(i, 20) < 0 Then resf(i, 20) = 0
                    If resf(i, 21) < 0 Then resf(i, 21) = 0
                    If resf(i, 24) < 0 Then resf(i, 24) = 0
                    If resf(i, 25) < 0 Then resf(i, 25) = 0
                End If

                '-------------- 基礎スラブの曲げが負となった場合 ----------------
                If resf(i, 4) < -0.001 Or resf(i, 6) < -0.001 Then
                    ' A negative slab moment in either direction counts toward status 3.
                    nn0 += 1
                End If

                '-------------- 接地圧が負または 0 となった場合 ----------------
                If resf(i, 20) < 0.001 Or resf(i, 21) < 0.001 _
                Or resf(i, 24) < 0.001 Or resf(i, 25) < 0.001 Then
                    ' Any edge or corner pressure at or below 0.001 counts toward status 2.
                    n0 += 1
                End If
            End If
        Next

        '-------------- 基礎設計用の計算 ----------------
        Call base_a_152(resfd, dati1, dati2, resf, resi, ls, kei_mat)

        '---------- エラー判断 -------------
        '0: 正常
        '1: e/l の値が 1/2 を超える
        '2: 接地圧が負または 0 になる
        '3: 基礎スラブの曲げが負になる
        '4: 二方向曲げの偏心量が限界値を超える
        dati2(11) = 0
        ' Only one status is stored, in priority order: e/l (k), non-positive pressure (n0),
        ' negative moment (nn0), biaxial limit (n1). base_a_152 has already run and does not
        ' change these counts.
        If k > 0 Then
            dati2(11) = 1
        ElseIf n0 > 0 Then
            dati2(11) = 2
        ElseIf nn0 > 0 Then
            dati2(11) = 3
        ElseIf n1 > 0 Then
            dati2(11) = 4
        End If

        ' dati2(12) = 1 marks the record as calculated. base_a_dsp and base_a_181 show the
        ' stress-versus-fa rows only when it is set, and base_a_old_file clears it.
        dati2(12) = 1
        base_a_150 = 1
    End Function

    ''' <summary>
    ''' Turns the moments and shears from base_a_150 into bar counts and stresses for each active
    ''' load case. Index i = 0 is the x direction with bar dati2(1); i = 1 is the y direction with
    ''' bar dati2(2).
    ''' </summary>
    Private Sub base_a_152(ByRef datf() As Single, ByRef dati1() As Integer,
                ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef resi(,) As Integer,
                ByRef ls() As Integer, ByVal kei_mat() As Integer)

        Dim bnm(1), i, j, k As Integer
        Dim jd As Single
        Dim bar_p(1, 1), d, fb1, fc1, fcc, fcc1 As Single
        Dim ph(10) As Integer

        ' Nominal diameters matching bar_d_c index for index (D10 → 10).
        ph(0) = 10
        ph(1) = 13
        ph(2) = 16
        ph(3) = 19
        ph(4) = 22
        ph(5) = 25
        ph(6) = 29
        ph(7) = 32
        ph(8) = 35
        ph(9) = 38
        ph(10) = 41

        bnm(0) = dati2(1)
        bnm(1) = dati2(2)

        '----------- s.g=1.27(SD290)のとき ---------
        For j = 0 To 1
            For i = 0 To 1
                ' bar_p is the allowable steel stress per load case j (0.001 × bar_ft, via the
                ' material in kei_mat). For the long-term case with a bar index of 6 or more (D29
                ' and up), 2.0 or 0.001 × bar_si(6) replaces it, depending on unit_si and
                ' unit_conv.
                bar_p(j, i) = 0.001 * bar_ft(kei_mat(bnm(i)), j)
                If j = 0 And bnm(i) >= 6 Then   '200806RC4
                    If unit_si = 0 Or unit_conv = 0 Then
                        bar_p(j, i) = 2.0
                    Else
                        bar_p(j, i) = 0.001 * bar_si(6)
                    End If
                End If
            Next
        Next

        ' jd is the lever arm, 7/8 of D1 - dt in cm. d is the plan ratio Lx/Ly used by the
        ' bar-spreading step.
        jd = (datf(4) - datf(8)) * 7 / 8
        d = datf(2) / datf(3)
        For j = 0 To 1
            If ls(j) <> 0 Then

                '----------- 全せん断 --------------
                For i = 0 To 1
                    ' Required steel area = 100 × M / (bar_p × jd). Example: M = 10, bar_p = 2.0,
                    ' jd = 45.5 give about 11.0, and with D16 (1.99) Int(5.52) + 1 = 6 bars. A
                    ' non-positive moment leaves the area at 0, giving 1 bar, which is then raised
                    ' to the minimum of 2.
                    If resf(j, 4 + 2 * i) > 0.001 Then
                        resf(j, 5 + 2 * i) = 100 * resf(j, 4 + 2 * i) / (bar_p(j, i) * jd)
                    End If
                    resi(j, i) = Int(resf(j, 5 + 2 * i) / bar_at(bnm(i))) + 1
                    If resi(j, i) < 2 Then resi(j, i) = 2
                Next

                ' With dati2(5) = 0 on a non-square footing, Lx > Ly multiplies resi(j, 1) by
                ' 2d/(d + 1) and adds 1, and Lx < Ly multiplies resi(j, 0) by 2/(d + 1) and adds
                ' 1. The Integer assignment rounds, so d = 1.5 turns 6 bars into 8.2 → 8.
                If dati2(5) = 0 Then
                    If d > 1.01 Then
                        resi(j, 1) = resi(j, 1) * 2.0 * d / (d + 1.0) + 1.0
                    ElseIf d < 0.99 Then
                        resi(j, 0) = resi(j, 0) * 2.0 / (d + 1.0) + 1.0
                    End If
                End If

                For i = 0 To 1
                    ' Columns 16 and 17 keep the larger of two values: steel area per provided bar
                    ' area, and the column 9/11 value per count × (index + 3). Columns 9 and 11
                    ' are still zero here after the reset in base_a_150.
                    fb1 = resf(j, 5 + 2 * i) / (resi(j, i) * bar_at(bnm(i)))
                    fc1 = resf(j, 9 + 2 * i) / (resi(j, i) * (bnm(i) + 3))
                    If fb1 > fc1 Then
                        resf(j, 16 + i) = fb1
                    Else
                        resf(j, 16 + i) = fc1
                    End If
                Next

                '----------- 長期許容せん断 --------------
                For i = 0 To 1
                    ' Uses the designed count dati1 when one is entered, otherwise the required
                    ' count just computed.
                    If dati1(i) = 0 Then
                        k = resi(j, i)
                    Else
                        k = dati1(i)
                    End If
                    ' With dati2(13) = 0, the value is 1000 × Q / (count × (index + 3) × jd).
                    ' Otherwise it is derived from a cantilever length: with Lx = 200, Ax = 50 and
                    ' ex = 10 the two sides are 85 and 65.
                    If dati2(13) = 0 Then
                        resf(j, 9 + 2 * i) = 1000 * resf(j, 8 + 2 * i) / (k * (bnm(i) + 3) * jd)
                    Else
                        If i = 0 Then
                            fb1 = (datf(2) - datf(6)) / 2 + datf(15)
                            fc1 = (datf(2) - datf(6)) / 2 - datf(15)
                        Else
                            fb1 = (datf(3) - datf(7)) / 2 + datf(16)
                            fc1 = (datf(3) - datf(7)) / 2 - datf(16)
                        End If
                        fcc = ph(bnm(i))
                        ' If the plus side is not positive, the minus side is used. If both are
                        ' positive, the shorter one wins (65 in the example).
                        If fb1 < 0.1 Then
                            fb1 = fc1
                        ElseIf fc1 > 0.1 And fc1 < fb1 Then
                            fb1 = fc1
                        End If
                        ' Example continued: 10 × 65 - 70 = 580, less 10 × (60 - 8) = 520, leaves
                        ' 60. For D16 with bar_p 2.0 this gives 10 × 200 × 16 / 240 ≈ 133.3. When
                        ' the reduced length is not above 0.1, the column keeps its earlier value.
                        fb1 = 10 * fb1 - 70
                        fcc1 = 100 * bar_p(j, i)
                        ' dati2(6) = 1 also deducts 3.5 diameters from the length and takes 2/3 of
                        ' the stress term.
                        If dati2(6) = 1 Then
                            fb1 = fb1 - 3.5 * fcc
                            fcc1 = fcc1 * 2 / 3
                        End If
                        fb1 = fb1 - 10 * (datf(4) - datf(8))
                        If fb1 > 0.1 Then
                            resf(j, 9 + 2 * i) = 10 * fcc1 * fcc / (4 * fb1)
                        End If
                    End If
                Next
            End If
        Next

    End Sub

    '//********** 関数 Sub base_100() ********************************************************//
    '//     用   途 : 応力度を計算する												           //
    '//     戻 り 値 : 0:正常 1:偏心が大きすぎる(e/l が 1/2 以上)					           //
    '//     仮 引 数 : l      ( I/ ) x方向辺長										           //
    '//              : l0     ( I/ ) y方向辺長										           //
    '//              : a      ( I/ ) x方向柱断面									           //
    '//              : b      ( I/ ) x方向柱中心～鉄筋図心までの距離					           //
    '//				: c    　( I/ ) x方向柱中心～鉄筋図心までの距離					           //
    '//              : e0     ( I/ ) y方向柱偏心量 									           //
    '//              : an0    ( I/ ) 静止軸力									           	   //
    '//              : an1    ( I/ ) 地震時軸力									           	   //
    '//              : am     ( I/ ) 曲げモーメント								           	   //
    '//              : opt1   ( I/ ) 係数 (0:一軸偏心 1:二方向曲げ)							   //
    '//              : opt2   ( I/ ) 係数 (0:静止軸力の影響をみる 1:長期軸力の影響をみない)	   //
    '//              : rsl() ( /O) 算定辺長									           //
    '//     機能説明 : 指定された設計条件の下で、応力度を求める							   //
    '//     備   考 : なし															           //
    '//**************************************************************************************//
    Private Function base_100(ByVal l As Single, ByVal l0 As Single, ByVal _
    a As Single, ByVal b As Single, ByVal c As Single, _
    ByVal e0 As Single, ByVal an0 As Single, ByVal an1 As Single, _
    ByVal am As Single, ByVal opt1 As Integer, ByVal opt2 As Integer, _
    ByRef rsl() As Single) As Integer

        ' rsl(0) receives the eccentricity, and rsl(1), rsl(2) the edge pressures at the b-side
        ' and c-side ends. rsl(3), rsl(4) are the shear and moment at the b-side column face, and
        ' rsl(5), rsl(6) the same for the c side. Callers pass span, width, column size, both
        ' cantilevers, offset, column load an0, weight an1 and moment.
        Dim n As Integer                    '作業用変数(配列添字)	

        Dim ecc As Single                   '全軸方向力					
        Dim dm As Single                    '偏心
        Dim d_ As Single                    '偏心の小ささ				
        Dim d1, q1, q2, qq1, qq2, q0 As Single


        ' Outputs start at 0, so every early return leaves zeros, except rsl(0) on the e/l return.
        For n = 0 To 6
            rsl(n) = 0
        Next

        ' q1 is the pressure from the column load and q2 the pressure from the footing weight.
        ' With no total load, the function returns 0 and all-zero results.
        q1 = an0 / (l * l0)			   '      '単位幅あたりの軸力(1) 
        q2 = an1 / (l * l0)	       '      	'単位幅あたりの軸力(2)

        q0 = q1 + q2
        If Math.Abs(q0) < 0.001 Then
            base_100 = 0
            Exit Function
        End If

        ' Concentric case: uniform pressure q0 at both ends. With opt2 = 0 only q1 loads the
        ' cantilever, matching the q2 subtraction in the eccentric path.
        If Math.Abs(e0) < 0.001 And Math.Abs(am) < 0.001 Then
            rsl(1) = q0
            rsl(2) = q0
            If opt2 = 0 Then
                rsl(3) = q1 * b * l0
            Else
                rsl(3) = q0 * b * l0
            End If
            rsl(5) = rsl(3)
            rsl(4) = rsl(3) * b / 2
            rsl(6) = rsl(4)
        Else
            '-------------- 軸力による偏心 -------------------
            If r_mode > 0 Then             '       '軸力による偏心あり。
                ' opt1 = 0 divides the moment by the column load alone. Otherwise e0 is weighted
                ' by an0 and the moment is spread over the total load: e0 = 0.1, an0 = 100, an1 =
                ' 20, am = 12 give 0.1 × 100/120 + 12/120 ≈ 0.183.
                If opt1 = 0 Then        	      	'一軸偏心
                    ecc = e0 + am / an0					'全軸方向力
                Else							'二方向曲げ
                    ecc = e0 * an0 / (an0 + an1) + am / (an0 + an1)		'全軸方向力を求める。
                End If
                dm = Math.Abs(ecc / l)
                rsl(0) = ecc
            Else
                rsl(0) = 0
                ecc = 0
                dm = 0
            End If

            ' Returns 1 with only rsl(0) set; base_a_150 counts this as status 1.
            If dm >= 0.5 Then
                base_100 = 1
                Exit Function
            End If

            '-------------- 基準軸の計算 -------------------
            If dm <= 0.5 / 3.0 Then
                ' A negative eccentricity, or r_mode = 0, puts the higher pressure at the b end. A
                ' positive one puts it at the c end.
                If ecc < 0 Or r_mode = 0 Then         '    '長期軸力モーメント
                    If opt1 = 0 Then					' 一軸偏心
                        rsl(1) = (1 + 6 * dm) * q1 + q2				'対象部分の反力でつくる台形
                        rsl(2) = (1 - 6 * dm) * q1 + q2
                    Else							'二方向曲げ
                        rsl(1) = (1 + 6 * dm) * q0			'全体の反力でつくる台形
                        rsl(2) = (1 - 6 * dm) * q0
                    End If

                    '-------------- 片持ちスラブ曲げモーメントの計算 ---------
                    d1 = rsl(1) * l0					'荷重1
                    qq1 = rsl(2) * l0									    '荷重2
                    qq2 = qq1 + (d1 - qq1) * (a + c) / l			'荷重3
                    rsl(3) = qq2 * b + (d1 - qq2) * b / 2				  '第1項
                    rsl(4) = qq2 * b * b / 2 + (d1 - qq2) * b * b / 3	'第2項
                    qq2 = qq1 + (d1 - qq1) * c / l						'荷重4
                    rsl(5) = qq1 * c + (qq2 - qq1) * c / 2				'第3項
                    rsl(6) = qq1 * c * c / 2 + (qq2 - qq1) * c * c / 6	'第4項
                Else
                    ' 地震軸力モーメント
                    If opt1 = 0 Then
                        rsl(1) = (1 - 6 * dm) * q1 + q2
                        rsl(2) = (1 + 6 * dm) * q1 + q2
                    Else
                        rsl(1) = (1 - 6 * dm) * q0
                        rsl(2) = (1 + 6 * dm) * q0
                    End If

                    '-------------- 片持ちスラブ曲げモーメントの計算 ---------
                    d1 = rsl(1) * l0	'荷重1
                    qq1 = rsl(2) * l0	'荷重2
                    ' Mirror of the branch above, with the low pressure at the b end. The face
                    ' loads are interpolated at distances b and a + b from that end.
                    qq2 = d1 + (qq1 - d1) * b / l					'荷重3
                    rsl(3) = d1 * b + (qq2 - d1) * b / 2						'第1項
                    rsl(4) = d1 * b * b / 2 + (qq2 - d1) * b * b / 6			'第2項
                    qq2 = d1 + (qq1 - d1) * (a + b) / l			'荷重4
                    rsl(5) = qq2 * c + (qq1 - qq2) * c / 2					'第3項
                    rsl(6) = qq2 * c * c / 2 + (qq1 - qq2) * c * c / 3		'第4項
                End If
            Else
                '-------------- 台形状になった場合の基準軸 ------------------
                d_ = 3 * l * (0.5 - dm)
                ' A negative eccentricity puts the peak at the b end (rsl(1)) and a positive one
                ' at the c end (rsl(2)). The other edge pressure stays 0.
                If ecc < 0 Then
                    '-------------- 基準軸の計算開始 ------------------------
                    '＊＊＊長期軸力モーメント(三角形)＊＊＊＊
                    'q1:3/2で三角形に
                    If opt1 = 0 Then
                        rsl(1) = 2 / (3 * (0.5 - dm)) * q1 + q2
                    Else
                        rsl(1) = 2 / (3 * (0.5 - dm)) * q0
                    End If

                    '-------------- 片持ちスラブ曲げモーメントの計算ー--------
                    d1 = rsl(1) * l0
                    ' If the triangle ends inside the b cantilever, the shear is its whole area
                    ' and the moment arm runs from its centroid to the face. Otherwise the part
                    ' over b is a trapezoid, and any length beyond b + a reaches under the c
                    ' cantilever as a smaller triangle.
                    If d_ < b Then
                        rsl(3) = d1 * d_ / 2								'第1項
                        rsl(4) = rsl(3) * (b - d_ / 3)							'第2項
                    Else
                        qq1 = d1 * (d_ - b) / d_									'荷重1
                        rsl(3) = qq1 * b + (d1 - qq1) * b / 2					'第1項
                        rsl(4) = qq1 * b * b / 2 + (d1 - qq1) * b * b / 3		'第2項
                        If d_ > b + a Then
                            qq1 = d1 * (d_ - b - a) / d_							'荷重2
                            rsl(5) = qq1 * (d_ - b - a) / 2					  '第3項
                            rsl(6) = rsl(5) * (d_ - b - a) / 3					  '第4項
                        End If
                    End If

                Else
                    '＊＊＊地震軸力モーメント(三角形)＊＊＊
                    'q2:3/2で三角形に
                    If opt1 = 0 Then
                        rsl(2) = 2 / (3 * (0.5 - dm)) * q1 + q2
                    Else
                        rsl(2) = 2 / (3 * (0.5 - dm)) * q0
                    End If

                    '-------------- 片持ちスラブ曲げモーメントの計算ー--------
                    d1 = rsl(2) * l0
                    ' Same cases measured from the c end, with any remainder landing under the b
                    ' side.
                    If d_ < c Then										 '荷重1
                        rsl(5) = d1 * d_ / 2								'第1項
                        rsl(6) = rsl(5) * (c - d_ / 3)							 '第2項
                    Else
                        qq1 = d1 * (d_ - c) / d_
                        rsl(5) = qq1 * c + (d1 - qq1) * c / 2					'第1項
                        rsl(6) = qq1 * c * c / 2 + (d1 - qq1) * c * c / 3		'第2項
                        If d_ > c + a Then
                            qq1 = d1 * (d_ - c - a) / d_		  '荷重2
                            rsl(3) = qq1 * (d_ - c - a) / 2				  '第3項
                            rsl(4) = rsl(3) * (d_ - c - a) / 3				  '第4項
                        End If
                    End If
                End If
            End If

            '-------------- 自重によるモーメント (u)------------
            If opt2 = 0 Then
                ' With opt2 = 0, the weight pressure q2 is taken off both cantilevers as a uniform
                ' load.
                rsl(3) = rsl(3) - q2 * b * l0
                rsl(4) = rsl(4) - q2 * b * b * l0 / 2
                rsl(5) = rsl(5) - q2 * c * l0
                rsl(6) = rsl(6) - q2 * c * c * l0 / 2
            End If
            ' A cantilever of zero length carries no shear or moment.
            If b < 0.001 Then
                rsl(3) = 0
                rsl(4) = 0
            End If
            If c < 0.001 Then
                rsl(5) = 0
                rsl(6) = 0
            End If
        End If
        base_100 = 0
    End Function

    ''' <summary>
    ''' Stores record n in the work file. Unless flag is non-zero, it first recalculates with
    ''' base_a_150 and returns 0 without writing when that fails. File number 1 is opened and closed
    ''' here, so it must not be in use at the call.
    ''' </summary>
    Public Function base_a_170(ByVal datf() As Single, ByVal dati1() As Integer, _
                    ByVal dati2() As Integer, ByVal resf(,) As Single, _
                    ByVal resi(,) As Integer, ByVal ls() As Integer, _
                    ByVal title As String, ByVal kei_mat() As Integer, _
                    ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer

        Dim i, j As Integer

        If flag = 0 Then
            If base_a_150(datf, dati1, dati2, resf, resi, ls, kei_mat) = 0 Then
                Return 0
            End If
        End If

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        ' title_fil receives the slot start (n - 1) × datsize + 1. The fields below are written in
        ' exactly the order base_a_ref reads them.
        Call title_fil(title, 0, (n - 1) * datsize + 1)

        For i = 0 To Dn
            FilePut(1, datf(i))                              'データ部
        Next

        For i = 0 To 1
            For j = 0 To Rn
                FilePut(1, resf(i, j))                   'サマリー部
            Next
        Next

        ' Integer values are stored as 2-byte Shorts, so each must fit in -32768..32767.
        Dim ob_i2 As Short

        For i = 0 To 1
            For j = 0 To 1
                ob_i2 = resi(i, j)
                FilePut(1, ob_i2)                   '必要本数
            Next
        Next

        ob_i2 = dati1(0)
        FilePut(1, ob_i2)              '設計配筋(上端筋)
        ob_i2 = dati1(1)
        FilePut(1, ob_i2)              '設計配筋(下端筋)
        ob_i2 = ls(0)
        FilePut(1, ob_i2)                   '計算有無(柱)
        ob_i2 = ls(1)
        FilePut(1, ob_i2)                   '計算有無(梁)

        For i = 0 To 10
            ob_i2 = kei_mat(i)
            FilePut(1, ob_i2)              '材料係数
        Next

        ' The two bar indexes share one Short as top + 100 × bottom; for example, 3 and 5 give
        ' 503.
        ob_i2 = dati2(1) + 100 * dati2(2)
        FilePut(1, ob_i2)                   '使用鉄筋(+Dt)
        ' Four flags packed as decimal digits. base_a_ref splits them with Mod and \ by 10, 100
        ' and 1000, so the lower three must stay within 0..9.
        ob_i2 = dati2(3) + 10 * dati2(4) + 100 * dati2(5) + 1000 * dati2(6)
        FilePut(1, ob_i2)                   '鉄筋選択，強度選択，面積算定方式
        For i = 7 To 10
            ob_i2 = dati2(i)
            FilePut(1, ob_i2)              '梁の設計用
        Next
        ' Status, calculated flag and shear option, packed as dati2(11) + 10 × dati2(12) + 100 ×
        ' dati2(13).
        ob_i2 = dati2(11) + 10 * dati2(12) + 100 * dati2(13)
        FilePut(1, ob_i2)                   'エラー判断，処理スイッチ
        FileClose(1)
        Return 1
    End Function

    ''' <summary>
    ''' Reads record n into the caller's arrays in the order base_a_170 wrote it, and always returns
    ''' 1.
    ''' </summary>
    Public Function base_a_ref(ByRef datf() As Single, ByRef dati1() As Integer, _
                ByRef dati2() As Integer, ByRef resf(,) As Single, _
                ByRef resi(,) As Integer, ByRef ls() As Integer, _
                ByRef title As String, ByRef kei_mat() As Integer, _
                ByVal n As Integer) As Integer

        Dim i, j As Integer

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        For i = 0 To Dn
            FileGet(1, datf(i))                 'データ部
        Next

        For i = 0 To 1
            For j = 0 To Rn
                FileGet(1, resf(i, j))                       'サマリー部
            Next
        Next

        Dim ob_i2 As Short
        For i = 0 To 1
            For j = 0 To 1
                FileGet(1, ob_i2)
                resi(i, j) = ob_i2 '必要本数
            Next
        Next

        FileGet(1, ob_i2)
        dati1(0) = ob_i2			       	'設計配筋(上端筋)
        FileGet(1, ob_i2)
        dati1(1) = ob_i2             	   '設計配筋(下端筋)
        FileGet(1, ob_i2)
        ls(0) = ob_i2  		  	   '計算有無(柱)
        FileGet(1, ob_i2)
        ls(1) = ob_i2                      '計算有無(梁)

        For i = 0 To 10
            FileGet(1, ob_i2)
            kei_mat(i) = ob_i2         '鉄筋材料
        Next

        FileGet(1, ob_i2)
        ' Current records use a factor of 100, so 503 → 3 and 5. A remainder above 10 cannot be a
        ' bar index, so the word is then decoded with a factor of 10, as in 53 → 3 and 5.
        dati2(1) = ob_i2 Mod 100       '使用鉄筋(-Dt)
        dati2(2) = ob_i2 \ 100
        If dati2(1) > 10 Then
            dati2(1) = ob_i2 Mod 10
            dati2(2) = ob_i2 \ 10
        End If

        FileGet(1, ob_i2)
        ' Reverses the digit packing done by base_a_170.
        dati2(3) = ob_i2 Mod 10           	   '鉄筋選択，強度選択，面積算定方式
        dati2(4) = (ob_i2 Mod 100) \ 10
        dati2(5) = (ob_i2 Mod 1000) \ 100
        dati2(6) = ob_i2 \ 1000
        For i = 7 To 10
            FileGet(1, ob_i2)
            dati2(i) = ob_i2             	   '梁の設計用
        Next
        FileGet(1, ob_i2)                  'エラー判断，処理スイッチ
        dati2(11) = ob_i2 Mod 10
        dati2(12) = (ob_i2 Mod 100) \ 10
        dati2(13) = (ob_i2) \ 100

        FileClose(1)
        Return 1
    End Function

    ''' <summary>
    ''' Resets one record to defaults before data entry or XML import. kei_mat is not touched, so a
    ''' record keeps the previous material indexes unless they are set afterwards.
    ''' </summary>
    Public Sub base_a_init(ByRef datf() As Single, ByRef dati1() As Integer, _
            ByRef dati2() As Integer, ByRef resf(,) As Single, _
            ByRef resi(,) As Integer, ByRef ls() As Integer, _
            ByRef title As String, ByRef kei_mat() As Integer)

        Dim i, j As Integer

        For i = 0 To Dn
            datf(i) = 0                     '入力データ
        Next

        ' Stored before the 0.1 scaling, so dt = 80 becomes 8 cm in base_a_150.
        datf(8) = 80                       'dt の初期化
        datf(17) = 21                       'fc (kg/cm2)の初期化 
        datf(Dn) = 24                       '単位重量(tf/m3)の初期化 
        dati1(0) = 0
        dati1(1) = 0
        For i = 0 To Snmax
            dati2(i) = 0                    '作業値其の他
        Next
        dati2(1) = 1
        dati2(2) = 1
        dati2(3) = 1

        For i = 0 To 1
            For j = 0 To Rn
                resf(i, j) = 0                  'サマリー
            Next
        Next

        For i = 0 To 1
            For j = 0 To 1
                resi(i, j) = 0                  '必要本数
            Next
            ls(i) = 0                       '入力有無
        Next

        title = ""                             'タイトル
    End Sub

    ''' <summary>
    ''' Builds the screen strings in m_dsp and the warning flags in dsp_flag (1 = over a limit) from
    ''' a calculated record. Nothing is filled when the long-term weight and both ΣN values are
    ''' zero.
    ''' </summary>
    Public Sub base_a_dsp(ByVal datf() As Single, ByVal dati2() As Integer, _
                ByVal resf(,) As Single, ByVal resi(,) As Integer, _
                ByVal ls() As Integer, ByRef dsp_flag() As Integer, _
                ByVal max_dsp As Integer)

        Dim i, kk, k1() As Integer
        Dim q(1), fb(1) As Single
        Dim dftmp As Single
        Dim w As String
        Dim mc_max, mc_min As Single
        Dim u(7) As Integer

        ' k1 maps resf columns 4..11 to display slots, and -1 skips columns 9 and 11. Even kk
        ' (moments, shears) go through t_to_kn, odd kk (steel areas) are multiplied by 100.
        ' Example: the short-term x moment resf(1, 4) lands in slot 5 + 26 = 31.
        u(0) = 5  'Ｍt
        u(1) = 6  'MC
        u(2) = 18 'Q
        u(3) = 19 'Max最大応力度
        u(4) = 7  'Qa
        u(5) = -1 'Q/Qa
        u(6) = 20 'WDT
        u(7) = -1 'W'DT
        k1 = u

        For kk = 0 To max_dsp
            m_dsp(kk) = ""
            dsp_flag(kk) = 0
        Next

        If Math.Abs(resf(0, 1)) + Math.Abs(resf(0, 2)) + Math.Abs(resf(1, 2)) < 0.001 Then
            Exit Sub
        End If
        ' con_use is reset to 10 × this record's Fc before the allowable-stress calls. dati2(13) =
        ' 1 lowers both fb limits to 80 %.
        con_use = datf(17)                   '計算用fc
        con_use = 10 * con_use 'in kg/cm2
        Call con_fs(q)          '             'コンクリート許容応力度[kg/cm2]
        Call con_fa(fb, 0)
        If dati2(13) = 1 Then
            fb(0) = 0.8 * fb(0)
            fb(1) = 0.8 * fb(1)
        End If
        '
        Call num_out_50(t_to_kn(resf(0, 2)), w)
        m_dsp(1) = Trim(w)
        Call num_out_50(t_to_kn(resf(0, 1)), w)
        m_dsp(0) = Trim(w)
        If ls(1) > 0 Then
            Call num_out_50(t_to_kn(resf(1, 2)), w)
            m_dsp(27) = Trim(w)
        End If

        For i = 0 To 1
            If ls(i) > 0 Then

                '           '                   'ΣN,N',
                For kk = 0 To 7
                    If k1(kk) > 0 Then

                        If (kk Mod 2) = 0 Then
                            Call num_out_50(t_to_kn(resf(i, 4 + kk)), w)
                        Else
                            Call num_out_50(100 * resf(i, 4 + kk), w)
                        End If
                        m_dsp(k1(kk) + 26 * i) = Trim(w)
                    End If
                Next

                ' For each direction kk: the shear stress goes to slot 8 + 13kk and is flagged
                ' above q(i). For calculated records, the stress and its fb limit go to 9 and 10 +
                ' 13kk. Punching load and capacity go to 11 and 12, flagged when the load is
                ' larger. Eccentricity × 1000 goes to 2 + 13kk.
                For kk = 0 To 1
                    Call num_out_32(kgcm2_to_nmm2(resf(i, kk + 12)), w)
                    m_dsp(8 + 13 * kk + 26 * i) = Trim(w)
                    If resf(i, kk + 12) > q(i) Then
                        dsp_flag(8 + 13 * kk + 26 * i) = 1
                    End If
                    '                       '                   '最大応力度時の短期
                    If dati2(12) > 0 Then
                        Call num_out_32(kgcm2_to_nmm2(resf(i, 2 * kk + 9)), w)
                        m_dsp(9 + 13 * kk + 26 * i) = Trim(w)
                        Call num_out_32(kgcm2_to_nmm2(fb(i)), w)
                        m_dsp(10 + 13 * kk + 26 * i) = Trim(w)
                        If resf(i, 2 * kk + 9) > fb(i) Then
                            dsp_flag(9 + 13 * kk + 26 * i) = 1
                        End If
                    End If
                    Call num_out_60(t_to_kn(resf(i, kk + 14)), w)
                    m_dsp(11 + kk + 26 * i) = Trim(w)
                    '                       '                   '短期Qland
                    If kk = 0 Then
                        If resf(i, 14) > resf(i, 15) Then
                            dsp_flag(12 + 26 * i) = 1
                        End If
                    End If
                    Call num_out_50(CSng(1000 * resf(i, 4 * kk + 19)), w)
                    m_dsp(2 + 13 * kk + 26 * i) = Trim(w)
                Next
                ' mc_max ends as the smallest and mc_min as the largest (floored at 0) of the
                ' pressures in columns 20, 21, 24 and 25. They go to slots 3 and 4, and each is
                ' flagged when it exceeds fe, which is doubled for the short-term row.
                mc_max = 100000.0
                mc_min = 0
                For kk = 20 To Rn
                    If kk <> 22 And kk <> 23 Then
                        If resf(i, kk) < mc_max Then
                            mc_max = resf(i, kk)
                        End If
                        If resf(i, kk) > mc_min Then
                            mc_min = resf(i, kk)
                        End If
                    End If
                Next
                Call num_out_50(t_to_kn(mc_max), w)
                m_dsp(3 + 26 * i) = Trim(w)
                Call num_out_50(t_to_kn(mc_min), w)
                m_dsp(4 + 26 * i) = Trim(w)
                dftmp = kn_to_t(datf(10))
                If i = 1 Then dftmp = 2 * dftmp
                If dftmp > 0.001 Then
                    If mc_max > dftmp Then
                        dsp_flag(3 + 26 * i) = 1
                    End If
                    If mc_min > dftmp Then
                        dsp_flag(4 + 26 * i) = 1
                    End If
                End If

            End If
        Next
        ' Bar strings of the form "count-designation" go to slot 13 + 13kk plus 26 per load case:
        ' 13 and 26 long-term, 39 and 52 short-term.
        For i = 0 To 1
            If ls(i) > 0 Then
                For kk = 0 To 1
                    If kk = 0 Then
                        w = bar_d_c(dati2(1))
                    Else
                        w = bar_d_c(dati2(2))
                    End If
                    m_dsp(13 + 13 * kk + 26 * i) = resi(i, kk) & "-" & w
                Next
            End If
        Next
        ' The status code from base_a_150 selects the message; 0 leaves slot MAX_RESF empty and
        ' unflagged.
        Select Case dati2(11)
            Case 1
                m_dsp(MAX_RESF) = "e/l の値が 1/2 を超える"
            Case 2
                m_dsp(MAX_RESF) = "接地圧が負または 0 になる"
            Case 3
                m_dsp(MAX_RESF) = "基礎スラブの曲げが負になる"
            Case 4
                m_dsp(MAX_RESF) = "二方向曲げの偏心量が限界値を超える"
            Case Else
        End Select
        If dati2(11) > 0 Then
            dsp_flag(MAX_RESF) = 1
        End If
    End Sub

    ''' <summary>
    ''' Draws a fixed explanatory sketch at constant coordinates, with the section above and the
    ''' plan below, axis lines, dimension marks and the symbol labels used by the input fields. It
    ''' reads no record data.
    ''' </summary>
    Public Sub base_a_draw_exp(ByRef g As System.Drawing.Graphics)

        Dim x1, y1 As Single

        x1 = 15
        y1 = 60
        Call Nline(g, x1, y1 + 40, x1 + 100, y1 + 40, 0, 0, 1)
        Call Nline(g, x1, y1 + 25, x1 + 45, y1 + 15, 0, 0, 1)
        Call Nline(g, x1 + 75, y1 + 15, x1 + 100, y1 + 25, 0, 0, 1)
        Call Nline(g, x1 + 45, y1, x1 + 45, y1 + 15, 0, 0, 1)
        Call Nline(g, x1 + 75, y1, x1 + 75, y1 + 15, 0, 0, 1)
        Call Nline(g, x1, y1 + 25, x1, y1 + 40, 0, 0, 1)
        Call Nline(g, x1 + 100, y1 + 25, x1 + 100, y1 + 40, 0, 0, 1)
        Call Nbox(g, x1, y1 + 65, x1 + 100, y1 + 145, 0)
        Call NboxFill(g, x1 + 45, y1 + 83, x1 + 75, y1 + 107, 7)
        Call Nbox(g, x1 + 45, y1 + 83, x1 + 75, y1 + 107, 0)

        Call Nline(g, x1 + 50, y1 - 10, x1 + 50, y1 + 200, 12, 2, 1)
        Call Nline(g, x1 - 10, y1 + 105, x1 + 160, y1 + 105, 12, 2, 1)
        Call Nline(g, x1 + 60, y1 - 10, x1 + 60, y1 + 220, 5, 2, 1)
        Call Nline(g, x1 - 10, y1 + 95, x1 + 180, y1 + 95, 5, 2, 1)

        Call Nline(g, x1, y1 + 145 + 8, x1, y1 + 145 + 16, 3, 0, 1)
        Call Nline(g, x1 + 100, y1 + 145 + 8, x1 + 100, y1 + 145 + 16, 3, 0, 1)
        Call Nline(g, x1, y1 + 145 + 16, x1 + 100, y1 + 145 + 16, 3, 0, 1)
        Call Nprint(g, x1 + 50 - 18, y1 + 160, "Lx", 0)

        Call Nline(g, x1 + 45, y1 + 85 - 6, x1 + 45, y1 + 85 - 14, 3, 0, 1)
        Call Nline(g, x1 + 75, y1 + 85 - 6, x1 + 75, y1 + 85 - 14, 3, 0, 1)
        Call Nline(g, x1 + 45, y1 + 85 - 14, x1 + 75, y1 + 85 - 14, 3, 0, 1)
        Call Nprint(g, x1 + 75 + 4, y1 + 85 - 16 - 6, "Ax", 0)

        Call Nline(g, x1 + 100 + 8, y1 + 65, x1 + 100 + 16, y1 + 65, 3, 0, 1)
        Call Nline(g, x1 + 100 + 8, y1 + 145, x1 + 100 + 16, y1 + 145, 3, 0, 1)
        Call Nline(g, x1 + 100 + 16, y1 + 65, x1 + 100 + 16, y1 + 145, 3, 0, 1)
        Call Nprint(g, x1 + 100 + 16 + 4, y1 + 85 + 32.5 - 8, "Ly", 0)

        Call Nline(g, x1 + 35, y1 + 83, x1 + 30, y1 + 83, 3, 0, 1)
        Call Nline(g, x1 + 35, y1 + 107, x1 + 30, y1 + 107, 3, 0, 1)
        Call Nline(g, x1 + 30, y1 + 83, x1 + 30, y1 + 107, 3, 0, 1)
        Call Nprint(g, x1 + 20, y1 + 107, "Ay", 0)

        Call Nline(g, x1 + 110, y1 + 25, x1 + 115, y1 + 25, 3, 0, 1)
        Call Nline(g, x1 + 110, y1 + 40, x1 + 115, y1 + 40, 3, 0, 1)
        Call Nline(g, x1 + 115, y1 + 25, x1 + 115, y1 + 40, 3, 0, 1)
        Call Nprint(g, x1 + 120, y1 + 20, "D2", 0)

        Call Nline(g, x1 + 135, y1 + 15, x1 + 145, y1 + 15, 3, 0, 1)
        Call Nline(g, x1 + 135, y1 + 40, x1 + 145, y1 + 40, 3, 0, 1)
        Call Nline(g, x1 + 145, y1 + 15, x1 + 145, y1 + 40, 3, 0, 1)
        Call Nprint(g, x1 + 150, y1 + 20, "D1", 0)

        Call Nline(g, x1 + 135, y1 - 20, x1 + 175, y1 - 20, 3, 0, 1)
        Call Nline(g, x1 + 165, y1 + 40, x1 + 175, y1 + 40, 3, 0, 1)
        Call Nline(g, x1 + 175, y1 - 20, x1 + 175, y1 + 40, 3, 0, 1)
        Call Nprint(g, x1 + 180, y1 + 0, "Df", 0)

        Call Nprint(g, x1 + 150, y1 - 40, "GL", 5)

        Call Nline(g, x1 + 60, y1 - 10, x1 + 60, y1 + 10, 0, 0, 1)
        Call Nline(g, x1 + 60, y1 + 10, x1 + 55, y1 + 5, 0, 0, 1)
        Call Nline(g, x1 + 60, y1 + 10, x1 + 65, y1 + 5, 0, 0, 1)
        Call Nprint(g, x1 + 70, y1 - 25, "NL(NE)", 9)

        Call Nline(g, x1 + 50, y1 + 190, x1 + 60, y1 + 190, 0, 0, 1)
        Call Nline(g, x1 + 60, y1 + 190, x1 + 55, y1 + 185, 0, 0, 1)
        Call Nline(g, x1 + 60, y1 + 190, x1 + 55, y1 + 195, 0, 0, 1)
        Call Nprint(g, x1 + 65, y1 + 175, "ex", 0)

        Call Nline(g, x1 + 150, y1 + 105, x1 + 150, y1 + 95, 0, 0, 1)
        Call Nline(g, x1 + 150, y1 + 95, x1 + 145, y1 + 100, 0, 0, 1)
        Call Nline(g, x1 + 150, y1 + 95, x1 + 155, y1 + 100, 0, 0, 1)
        Call Nprint(g, x1 + 135, y1 + 75, "ey", 9)

        ' Arcs with short tick lines mark the moment symbols, labelled MLx (MEx) and MLy (MEy)
        ' just below.
        Call Narc(g, x1 + 60, y1 + 210, 10, 90, 270, 0)
        Call Nline(g, x1 + 70, y1 + 210, x1 + 70, y1 + 200, 0, 0, 1)

        Call Narc(g, x1 + 170, y1 + 95, 10, 0, 270, 0)
        Call Nline(g, x1 + 170, y1 + 85, x1 + 160, y1 + 85, 0, 0, 1)

        Call Nprint(g, x1 + 10, y1 + 200, " MLx", 9)
        Call Nprint(g, x1 + 10, y1 + 220, "(MEx)", 9)
        Call Nprint(g, x1 + 160, y1 + 105, " MLy", 9)
        Call Nprint(g, x1 + 160, y1 + 125, "(MEy)", 9)

    End Sub

    ''' <summary>
    ''' Draws a to-scale preview of one input row: the section on baseline y = 100 and the plan with
    ''' its lower edge at y = 230, with dimension labels. It repeats the 0.1 scaling of base_a_150
    ''' but does no calculation.
    ''' </summary>
    Public Sub base_a_draw_shape(ByRef g As System.Drawing.Graphics, ByVal datf0() As Single)

        Dim i As Integer
        Dim lx, ly, dt As Single
        Dim lx1, ly1, ax1, ay1, x0, y0, dt1, d1 As Single
        Dim resf() As Single
        Dim fon As New Font("MS UI Gothic", 9)
        Dim s As String
        Dim x1 As Single
        Dim y1 As Single
        Dim x2, y2 As Single

        ReDim resf(18)

        ' Text height in drawing units is the font height divided by the preview zoom PicScale. x1
        ' is half of it and offsets the labels.
        y1 = fon.Height / PicScale
        x1 = y1 / 2

        For i = 0 To Dn
            resf(i) = datf0(i)
        Next

        For i = 2 To 9
            resf(i) = 0.1 * resf(i)
        Next

        For i = 15 To 16
            resf(i) = 0.1 * resf(i)
        Next

        ' A zero among Lx, Ly, D1, D2, Ax and Ay shows a message instead of a drawing. The font is
        ' disposed on this exit too.
        For i = 2 To 7
            If resf(i) < 0.001 Then
                Call Nprint(g, 10, 10, "データの内容に誤りが", 0)
                Call Nprint(g, 10, 12 + y1, "あるため描画できません", 0)
                fon.Dispose()
                Exit Sub
            End If
        Next i

        lx = 25                 'x0
        ly = 0                  'y0

        ' The scale divisor makes the longer plan side 100 units, reduced further if D1 would
        ' exceed 70. Example: Lx = 300, Ly = 200 and D1 = 60 give d1 = 3, a plan of 100 × 66.7 and
        ' a depth of 20.
        If resf(2) > resf(3) Then
            d1 = resf(2) / 100.0
        Else
            d1 = resf(3) / 100.0
        End If
        If resf(4) / d1 > 70 Then d1 = resf(4) / 70

        lx1 = resf(2) / d1
        ly1 = resf(3) / d1
        dt = resf(4) / d1
        dt1 = resf(5) / d1

        ax1 = resf(6) / d1
        ay1 = resf(7) / d1

        ' x0 and y0 are the scaled cantilevers on the near side, shifted by ex and ey. x2 and y2
        ' are what remains on the far side.
        x0 = (lx1 - ax1) / 2 + resf(15) / d1
        y0 = (ly1 - ay1) / 2 + resf(16) / d1
        x2 = lx1 - x0 - ax1
        y2 = ly1 - y0 - ay1

        '-------------------------基本図形の描画--------------------------------
        Call Nline(g, lx, ly + 100, lx + lx1, ly + 100, 0, 0, 1)
        ' The sloped top lines join the column faces at height D1 to the footing edges at height
        ' D2.
        Call Nline(g, lx + x0, ly + 100 - dt, lx, ly + 100 - dt1, 0, 0, 1)
        Call Nline(g, lx + lx1 - x2, ly + 100 - dt, lx + lx1, ly + 100 - dt1, 0, 0, 1)

        Call Nline(g, lx + x0, ly + 100 - dt, lx + x0, ly + 100 - dt - 20, 0, 0, 1)
        Call Nline(g, lx + lx1 - x2, ly + 100 - dt, lx + lx1 - x2, ly + 80 - dt, 0, 0, 1)

        Call Nline(g, lx, ly + 100 - dt1, lx, ly + 100, 0, 0, 1)
        Call Nline(g, lx + lx1, ly + 100 - dt1, lx + lx1, ly + 100, 0, 0, 1)

        Call Nline(g, lx + x0 + ax1 / 2, ly + 70 - dt, lx + x0 + ax1 / 2, ly + 90 - dt, 5, 0, 1)
        Call Nline(g, lx + x0 + ax1 / 2, ly + 90 - dt, lx + x0 + ax1 / 2 - 4, ly + 86 - dt, 5, 0, 1)
        Call Nline(g, lx + x0 + ax1 / 2 + 4, ly + 86 - dt, lx + x0 + ax1 / 2, ly + 90 - dt, 5, 0, 1)
        Call Nprint(g, lx + x0 + ax1 / 2 + 8, ly + 62 - dt, "N", 0)

        Call Nbox(g, lx, ly + 230 - ly1, lx + lx1, ly + 230, 0)
        Call Nbox(g, lx + x0, ly + 230 - y0 - ay1, lx + x0 + ax1, ly + 230 - y0, 0)

        Call Nline(g, lx + x0 + ax1 / 2, ly + 90 - dt, lx + x0 + ax1 / 2, ly + 235, 12, 2, 1)
        Call Nline(g, lx - 10, ly + 230 - y0 - ay1 / 2, lx + lx1 + 10, ly + 230 - y0 - ay1 / 2, 12, 2, 1)


        'x方向の寸法------------------------------------------------------------
        If (resf(2) - resf(6)) / 2 + resf(15) > 0.001 Then
            ' Labels show 10 × the scaled values, which are the input numbers. A side with no
            ' cantilever gets no label.
            s = float_to_str(10 * ((resf(2) - resf(6)) / 2 + resf(15)), 0)
            Call Nprint(g, lx + x0 / 2 - x1, ly + 246, s, 0)
        End If

        If (resf(2) - resf(6)) / 2 - resf(15) > 0.001 Then
            s = float_to_str(10 * ((resf(2) - resf(6)) / 2 - resf(15)), 0)
            Call Nprint(g, lx + x0 + ax1 + x2 / 2 - x1, ly + 246, s, 0)
        End If

        s = float_to_str(10 * resf(6), 0)
        Call Nprint(g, lx + x0 + ax1 / 2 - x1, ly + 250 + y1, s, 0)

        s = float_to_str(10 * resf(2), 0)
        Call Nprint(g, lx + lx1 / 2 - x1, ly + 254 + 3 * y1, s, 0)

        Call Nline(g, lx, ly + 238, lx, ly + 246, 3, 0, 1)
        Call Nline(g, lx + x0, ly + 238, lx + x0, ly + 246, 3, 0, 1)
        Call Nline(g, lx + x0 + ax1, ly + 238, lx + x0 + ax1, ly + 246, 3, 0, 1)
        Call Nline(g, lx + lx1, ly + 238, lx + lx1, ly + 246, 3, 0, 1)

        Call Nline(g, lx, ly + 246, lx + lx1, ly + 246, 3, 0, 1)
        Call Nline(g, lx, ly + 254 + 3 * y1, lx + lx1, ly + 254 + 3 * y1, 3, 0, 1)
        Call Nline(g, lx, ly + 254 + 3 * y1, lx, ly + 254 + 3 * y1 - 8, 3, 0, 1)
        Call Nline(g, lx + lx1, ly + 254 + 3 * y1, lx + lx1, ly + 254 + 3 * y1 - 8, 3, 0, 1)

        'y方向の寸法------------------------------------------------------------
        If (resf(3) - resf(7)) / 2 + resf(16) > 0.001 Then
            s = float_to_str(10 * ((resf(3) - resf(7)) / 2 + resf(16)), 0)
            Call Nprint(g, lx + lx1 + 18, ly + 230 - y0 / 2 - y1 / 2, s, 0)
        End If

        If (resf(3) - resf(7)) / 2 - resf(16) > 0.001 Then
            s = float_to_str(10 * ((resf(3) - resf(7)) / 2 - resf(16)), 0)
            Call Nprint(g, lx + lx1 + 18, ly + 230 - y0 - ay1 - y2 / 2 - y1 / 2, s, 0)
        End If

        s = float_to_str(10 * resf(7), 0)
        Call Nprint(g, lx + lx1 + 18, ly + 230 - y0 - ay1 / 2 - y1 / 2, s, 0)

        s = float_to_str(10 * resf(3), 0)
        Call Nprint(g, lx + lx1 + 56, ly + 230 - ly1 / 2 - y1 / 2, s, 0)


        '----------------------------------------------------------------------
        Call Nline(g, lx + lx1 + 8, ly + 230, lx + lx1 + 16, ly + 230, 3, 0, 1)
        Call Nline(g, lx + lx1 + 8, ly + 230 - y0, lx + lx1 + 16, ly + 230 - y0, 3, 0, 1)
        Call Nline(g, lx + lx1 + 8, ly + 230 - y0 - ay1, lx + lx1 + 16, ly + 230 - y0 - ay1, 3, 0, 1)
        Call Nline(g, lx + lx1 + 8, ly + 230 - ly1, lx + lx1 + 16, ly + 230 - ly1, 3, 0, 1)
        Call Nline(g, lx + lx1 + 16, ly + 230, lx + lx1 + 16, ly + 230 - ly1, 3, 0, 1)

        Call Nline(g, lx + lx1 + 54, ly + 230, lx + lx1 + 54, ly + 230 - ly1, 3, 0, 1)
        Call Nline(g, lx + lx1 + 46, ly + 230, lx + lx1 + 54, ly + 230, 3, 0, 1)
        Call Nline(g, lx + lx1 + 46, ly + 230 - ly1, lx + lx1 + 54, ly + 230 - ly1, 3, 0, 1)

        ' The D2 dimension is drawn only when D1 exceeds it by more than one drawing unit.
        If dt - dt1 > 1 Then
            s = float_to_str(10 * resf(5), 0)
            Call Nprint(g, lx + lx1 + 18, ly + 100 - dt1 / 2 - y1 / 2, s, 0)
            Call Nline(g, lx + lx1 + 8, ly + 100, lx + lx1 + 16, ly + 100, 3, 0, 1)
            Call Nline(g, lx + lx1 + 8, ly + 100 - dt1, lx + lx1 + 16, ly + 100 - dt1, 3, 0, 1)
            Call Nline(g, lx + lx1 + 16, ly + 100, lx + lx1 + 16, ly + 100 - dt1, 3, 0, 1)
        End If

        s = float_to_str(10 * resf(4), 0)
        Call Nprint(g, lx + lx1 + 56, ly + 100 - dt / 2 - y1 / 2, s, 0)
        Call Nline(g, lx + lx1 + 54, ly + 100, lx + lx1 + 54, ly + 100 - dt, 3, 0, 1)
        Call Nline(g, lx + lx1 + 46, ly + 100, lx + lx1 + 54, ly + 100, 3, 0, 1)
        Call Nline(g, lx + lx1 + 46, ly + 100 - dt, lx + lx1 + 54, ly + 100 - dt, 3, 0, 1)
        fon.Dispose()

    End Sub

    ''' <summary>
    ''' Prints one page of records starting at pr_data_count, pr_yn rows deep in at most two
    ''' columns. Returns the index to continue from on the next page, or 0 when all records (or all
    ''' selected ones) are printed.
    ''' </summary>
    Public Function base_a_180(ByVal g As System.Drawing.Graphics) As Integer

        Dim max, i, disp_flag As Integer
        Dim datf0(18) As Single, dati1(1) As Integer, dati2(13) As Integer
        Dim sp, sx, counter0, counter1 As Integer
        Dim resf(1, 25) As Single, resi(1, 1) As Integer
        Dim ls(1) As Integer, bt As String
        Dim kei_mat() As Integer

        ReDim kei_mat(10)

        max = pr_page_count
        counter0 = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        '----- ページ指定時の処理 -----
        Call pr_page(g, max)

        If max = 1 Then
            Call pr_caption_print(g)
        End If

        sx = 0
        sp = 0
        ' counter1 is the last record to print: all records, or with pr_some_data = 1 the highest
        ' index whose onoff flag is 1.
        If pr_some_data = 0 Then
            counter1 = counter
        Else
            counter1 = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    counter1 = i
                End If
            Next
        End If

        For i = counter0 To counter1
            disp_flag = 1
            If pr_some_data = 1 Then
                disp_flag = onoff(i)
            End If
            '----- 印刷するかどうか -----
            If disp_flag <> 0 Then
                ' Each record is re-read from the work file, and printing stops if base_a_ref
                ' returns 0.
                If base_a_ref(datf0, dati1, dati2, resf, resi, ls, bt, kei_mat, i) > 0 Then
                    Call base_a_181(g, datf0, dati1, dati2, resf, resi, ls, bt, kei_mat)
                    sp = sp + 1
                    ' After pr_yn rows with more to come, a one-column layout or the second column
                    ' ends the page and returns i + 1; otherwise printing moves to the second
                    ' column. With pr_yn = 3 and pr_xn = 2, records 1-3 go left, 4-6 right, and 7
                    ' starts the next page.
                    If (i < counter1) And (sp = pr_yn) Then
                        sp = 0
                        If pr_xn = 1 Or sx = 1 Then
                            Return i + 1
                        Else
                            sx = 1
                        End If
                    End If
                    Call pr_set_info(sx, sp)
                Else
                    Return 0
                End If
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Prints one record block. The table is printed with cur_x moved 36 characters right, with
    ''' long-term rows from 3 and short-term rows 11 lower. cur_x is then restored, and base_a_182
    ''' draws the shape in the left strip.
    ''' </summary>
    Private Sub base_a_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, _
            ByVal dati1() As Integer, ByVal dati2() As Integer, _
            ByVal resf(,) As Single, ByVal resi(,) As Integer, ByVal ls() As Integer, _
            ByVal title As String, ByVal kei_mat() As Integer)

        Dim s(27) As String
        Dim qd(1), fb(1) As Single
        Dim font1, font2, font3 As System.Drawing.Font
        Dim j, k, n As Integer
        Dim mc_max, mc_min As Single
        Dim ph(7) As Integer
        Dim w As String
        Dim x1, x2 As Single

        font1 = New Font(pr_font_name, pr_font_size1)
        font2 = New Font(pr_font_name, 0.7 * pr_font_size1)
        font3 = New Font("ＭＳ ゴシック", pr_font_size1)

        '行線位置
        ph(0) = 3             	'*
        ph(1) = 6             	'*
        ph(2) = 11
        ph(3) = 12
        ph(4) = 14
        ph(5) = 17
        ph(6) = 22
        ph(7) = 23

        pr_scale_x = 1
        pr_scale_y = 1

        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        w = "dt = " & float_to_int_to_str(datf(8))
        If datf(9) > 0.001 And dati2(7) = 0 Then
            w = w & ", Df = " & float_to_int_to_str(datf(9))
        End If

        Call pr_print1(g, font1, 23, 2, w)

        ' The material name shown belongs to the smaller of the two bar indexes, looked up through
        ' kei_mat.
        w = "使用材料: Fc" & Format(datf(17), "####")
        If dati2(1) < dati2(2) Then
            n = dati2(1)
        Else
            n = dati2(2)
        End If
        w &= " " & bar_m_c(kei_mat(n))
        Call pr_print1(g, font1, 24, 2, w)

        x1 = cur_x

        x2 = 36
        cur_x += x2 * chrx
        Call pr_print1(g, font1, 1.5, 1, "長期荷重")
        Call pr_print1(g, font1, 12.5, 1, "短期荷重")
        For k = 0 To 1
            Call pr_print1(g, font3, 1.5 + 11 * k, 17, "→")
            Call pr_print1(g, font3, 1.5 + 11 * k, 16.25, "←")
            Call pr_print1(g, font3, 1.75 + 11 * k, 32, "↓")
            Call pr_print1(g, font3, 1.25 + 11 * k, 32, "↑")
            Call pr_print1(g, font1, 3 + 11 * k, 3, "N   N'")
            Call pr_print1(g, font1, 4 + 11 * k, 3, "Mt  e")
            Call pr_print1(g, font1, 5 + 11 * k, 1.5, "σ  σ   ")
            Call pr_print1(g, font1, 6 + 11 * k, 3, "M  (at)")
            Call pr_print1(g, font1, 7 + 11 * k, 3, "Q")
            Call pr_print1(g, font1, 8 + 11 * k, 2.5, "τ  fs")
            If dati2(13) = 0 Then
                Call pr_print1(g, font1, 9 + 11 * k, 1.5, "τ   fa")
            Else
                Call pr_print1(g, font1, 9 + 11 * k, 1.5, "τ  .8fa")
            End If
            Call pr_print1(g, font1, 10 + 11 * k, 2, "Q   Q")
            Call pr_print1(g, font1, 11 + 11 * k, 1, "必要配筋")
        Next k
        Call pr_print1(g, font1, 24, 1, "設計配筋")
        If dati2(13) = 0 Then
            w = "a1"
        Else
            w = "a2"
        End If
        ' In PDF output the small subscript labels sit a quarter character further left.
        If _pdf = 0 Then
            For k = 0 To 1
                Call pr_print1(g, font2, 5.25 + 11 * k, 3.5, "min")
                Call pr_print1(g, font2, 5.25 + 11 * k, 7.5, "max")
                Call pr_print1(g, font2, 9.25 + 11 * k, 3.5, w)
                Call pr_print1(g, font2, 10.25 + 11 * k, 3.5, "PD")
                Call pr_print1(g, font2, 10.25 + 11 * k, 7.5, "PA")
            Next
        Else
            For k = 0 To 1
                Call pr_print1(g, font2, 5.25 + 11 * k, 3.25, "min")
                Call pr_print1(g, font2, 5.25 + 11 * k, 7.25, "max")
                Call pr_print1(g, font2, 9.25 + 11 * k, 3.25, w)
                Call pr_print1(g, font2, 10.25 + 11 * k, 3.25, "PD")
                Call pr_print1(g, font2, 10.25 + 11 * k, 7.25, "PA")
            Next
        End If
        '
        con_use = datf(17)         	'計算用fc
        con_use = 10 * con_use  'in kg/cm2
        Call con_fs(qd)          'コンクリート許容応力度[kg/cm2]
        Call con_fa(fb, 0)
        If dati2(13) = 1 Then
            fb(0) = 0.8 * fb(0)
            fb(1) = 0.8 * fb(1)
        End If
        For k = 0 To 1
            ' s() is cleared for each load case, so the short-term rows never show long-term strings.
            For j = 0 To 27
                s(j) = ""
            Next
            If ls(k) > 0 Then
                '           'ΣN,N',
                For j = 0 To 2
                    Call num_out_60(t_to_kn(resf(k, j)), w)
                    s(j) = " " & w
                Next j
                s(2) = "ΣN = " & Trim(s(2))
                Call pr_print3(g, font1, 3 + 11 * k, 10, s(0), 17, s(1), 28, s(2))
                '           '                   'Mt,e
                For j = 0 To 1
                    If Math.Abs(resf(k, 18 + 4 * j)) > 0.001 Then
                        Call num_out_60(t_to_kn(resf(k, 18 + 4 * j)), w)
                        s(3 + 2 * j) = " " & w
                        Call num_out_60(CSng(1000 * resf(k, 19 + 4 * j)), w)
                        s(4 + 2 * j) = w
                    End If
                Next j
                Call pr_print4(g, font1, 4 + 11 * k, 10, s(3), 18, s(4), 25, s(5), 33, s(6))
                '           '                   'σ,at
                mc_max = 100000.0
                mc_min = 0
                For j = 20 To 25
                    If j <> 22 And j <> 23 Then
                        If resf(k, j) < mc_max Then
                            mc_max = resf(k, j)
                        End If
                        If resf(k, j) > mc_min Then
                            mc_min = resf(k, j)
                        End If
                    End If
                Next j
                mc_max = t_to_kn(mc_max)
                mc_min = t_to_kn(mc_min)
                Call num_out_60(mc_max, s(7))
                Call num_out_60(mc_min, s(8))
                Call pr_print2(g, font1, 5 + 11 * k, 11, s(7), 18, s(8))
                '軸力による偏心のとき短期許容圧縮応力度程度をチェック たまたま短期の値とカチアイ 01’06/07
                If datf(10) > 0.001 Then
                    Call num_out_60((k + 1) * datf(10), s(9))
                    s(9) = "fe = " & Trim(s(9))
                    If mc_min < (k + 1) * datf(10) Then
                        s(9) = "< " & s(9)
                    Else
                        s(9) = "> " & s(9)
                    End If
                End If
                Call pr_print1(g, font1, 5 + 11 * k, 27, s(9))

                '           '                   'M,C
                '           '                   'at
                '           '                   'Q,Q/Qa
                '           '                   'WDT,W'DT
                For j = 0 To 7
                    ' Columns 4..11 fill s(10..17). Even j goes through t_to_kn and odd j (steel
                    ' areas) is multiplied by 100. Empty results are padded with spaces so the
                    ' parentheses stay aligned.
                    If (j Mod 2) = 0 Then
                        Call num_out_60(t_to_kn(resf(k, 4 + j)), s(10 + j))
                    Else
                        Call num_out_60(CSng(100 * resf(k, 4 + j)), s(10 + j))
                    End If
                    If s(10 + j) = "" Then s(10 + j) = "      "
                Next j
                Call pr_print1(g, font1, 6 + 11 * k, 11, s(10) & "(" & s(11) & ")")
                Call pr_print1(g, font1, 6 + 11 * k, 26, s(12) & "(" & s(13) & ")")
                Call pr_print1(g, font1, 7 + 11 * k, 11, s(14))
                Call pr_print1(g, font1, 7 + 11 * k, 26, s(16))
                ' The shear stress and its comparison with qd(k) are printed only when the stress
                ' is positive.
                For j = 0 To 1
                    If resf(k, 12 + j) > 0.001 Then
                        Call num_out_32(kgcm2_to_nmm2(resf(k, 12 + j)), s(18 + 2 * j))
                        Call num_out_32(kgcm2_to_nmm2(qd(k)), s(19 + 2 * j))
                        If resf(k, 12 + j) < qd(k) Then
                            s(19 + 2 * j) = " < " & Trim(s(19 + 2 * j))
                        Else
                            s(19 + 2 * j) = " > " & Trim(s(19 + 2 * j))
                        End If
                    End If
                Next j
                Call pr_print2(g, font1, 8 + 11 * k, 11, s(18) & s(19), 26, s(20) & s(21))
                ' The stress-versus-fb rows appear only for records marked calculated in
                ' dati2(12); a blank value prints as 0.00.
                If dati2(12) > 0 Then
                    '               '                   '短期tmax・QMaxE
                    For j = 0 To 1
                        Call num_out_32(kgcm2_to_nmm2(resf(k, 9 + 2 * j)), s(18 + 2 * j))
                        If s(18 + 2 * j) = "" Then s(18 + 2 * j) = "  0.00"
                        Call num_out_32(kgcm2_to_nmm2(fb(k)), s(19 + 2 * j))
                        If resf(k, 9 + 2 * j) < fb(k) Then
                            s(19 + 2 * j) = " < " & Trim(s(19 + 2 * j))
                        Else
                            s(19 + 2 * j) = " > " & Trim(s(19 + 2 * j))
                        End If
                    Next j
                    Call pr_print2(g, font1, 9 + 11 * k, 11, s(18) & s(19), 26, s(20) & s(21))
                End If
                ' Punching load and capacity are printed only when the load is positive.
                If resf(k, 14) > 0.001 Then
                    '             '                   '短期Qland
                    Call num_out_50(t_to_kn(resf(k, 14)), s(22))
                    Call num_out_50(t_to_kn(resf(k, 15)), s(23))
                    If resf(k, 14) < resf(k, 15) Then
                        s(23) = " < " & Trim(s(23))
                    Else
                        s(23) = " > " & Trim(s(23))
                    End If
                End If
                Call pr_print1(g, font1, 10 + 11 * k, 12, s(22) & s(23))
                For j = 0 To 1
                    If (resi(k, j) > 0) Then
                        '                '                  '必要配筋
                        Call num_out_30(resi(k, j), s(24 + j))
                        s(24 + j) = s(24 + j) & "-" & bar_d_c(dati2(1 + j))
                    End If
                Next j
                Call pr_print2(g, font1, 11 + 11 * k, 17, s(24), 32, s(25))
            End If
        Next k
        '                           '設計配筋
        For j = 0 To 1
            If (dati1(j) > 0) Then
                Call num_out_30(dati1(j), s(26 + j))
                s(26 + j) = s(26 + j) & "-" & bar_d_c(dati2(1 + j))
            End If 'dati1
        Next j
        Call pr_print2(g, font1, 24, 17, s(26), 32, s(27))
        Call pr_line(g, 0, line_h, 0, (pr_yw - 1) * line_h, 0, 1)
        For j = 0 To 7
            Call pr_line(g, 0, ph(j) * line_h, (pr_xw - x2) * chrx, ph(j) * line_h, 0, 1)
        Next j
        Call pr_line(g, 11 * chrx, 3 * line_h, 11 * chrx, 12 * line_h, 0, 1)
        Call pr_line(g, 26 * chrx, 3 * line_h, 26 * chrx, 12 * line_h, 0, 1)
        Call pr_line(g, 11 * chrx, 14 * line_h, 11 * chrx, 23 * line_h, 0, 1)
        Call pr_line(g, 26 * chrx, 14 * line_h, 26 * chrx, 23 * line_h, 0, 1)
        cur_x = x1
        ' Drawing scale for base_a_182: 220 drawing units span 36 characters, equally in x and y.
        pr_scale_x = x2 * chrx / 220
        pr_scale_y = pr_scale_x
        Call base_a_182(g, datf)
        font1.Dispose()
        font2.Dispose()
        font3.Dispose()
    End Sub

    ''' <summary>
    ''' Printer version of base_a_draw_shape with the same scaling and coordinates, drawn through
    ''' pr_line, pr_box and pr_print0. Labels are centred using the string length times the scaled
    ''' character width.
    ''' </summary>
    Private Sub base_a_182(ByVal g As System.Drawing.Graphics, ByVal datf0() As Single)


        Dim i As Integer
        Dim lx, ly, dt As Single
        Dim lx1, ly1, ax1, ay1, x0, y0, dt1, d1 As Single
        Dim resf() As Single
        Dim fon As New Font(pr_font_name, pr_font_size2)
        Dim s As String
        Dim x1, y1 As Single
        Dim x2, y2 As Single

        ReDim resf(Dn)
        For i = 0 To Dn
            resf(i) = datf0(i)
        Next

        For i = 2 To 9
            resf(i) = 0.1 * resf(i)
        Next

        For i = 15 To 16
            resf(i) = 0.1 * resf(i)
        Next

        For i = 2 To 7
            If resf(i) < 0.001 Then
                Call err_100(1, 0)
                fon.Dispose()
                Exit Sub
            End If
        Next i

        lx = 25                 'x0
        ly = 0                  'y0


        ' The character cell is scaled by the font size ratio so centring matches the smaller
        ' label font.
        x1 = chrx * pr_font_size2 / pr_font_size1
        y1 = chry * pr_font_size2 / pr_font_size1

        If resf(2) > resf(3) Then
            d1 = resf(2) / 100.0
        Else
            d1 = resf(3) / 100.0
        End If
        If resf(4) / d1 > 70 Then d1 = resf(4) / 70

        lx1 = resf(2) / d1
        ly1 = resf(3) / d1
        dt = resf(4) / d1
        dt1 = resf(5) / d1

        ax1 = resf(6) / d1
        ay1 = resf(7) / d1

        x0 = (lx1 - ax1) / 2 + resf(15) / d1
        y0 = (ly1 - ay1) / 2 + resf(16) / d1
        x2 = lx1 - x0 - ax1
        y2 = ly1 - y0 - ay1

        '-------------------------基本図形の描画--------------------------------
        Call pr_line(g, lx, ly + 100, lx + lx1, ly + 100, 0, 1)
        Call pr_line(g, lx + x0, ly + 100 - dt, lx, ly + 100 - dt1, 0, 1)
        Call pr_line(g, lx + lx1 - x2, ly + 100 - dt, lx + lx1, ly + 100 - dt1, 0, 1)

        Call pr_line(g, lx + x0, ly + 100 - dt, lx + x0, ly + 100 - dt - 20, 0, 1)
        Call pr_line(g, lx + lx1 - x2, ly + 100 - dt, lx + lx1 - x2, ly + 80 - dt, 0, 1)

        Call pr_line(g, lx, ly + 100 - dt1, lx, ly + 100, 0, 1)
        Call pr_line(g, lx + lx1, ly + 100 - dt1, lx + lx1, ly + 100, 0, 1)

        Call pr_line(g, lx + x0 + ax1 / 2, ly + 70 - dt, lx + x0 + ax1 / 2, ly + 90 - dt, 0, 1)
        Call pr_line(g, lx + x0 + ax1 / 2, ly + 90 - dt, lx + x0 + ax1 / 2 - 4, ly + 86 - dt, 0, 1)
        Call pr_line(g, lx + x0 + ax1 / 2 + 4, ly + 86 - dt, lx + x0 + ax1 / 2, ly + 90 - dt, 0, 1)
        Call pr_print0(g, fon, lx + x0 + ax1 / 2 + 8, ly + 62 - dt, "N")

        Call pr_box(g, lx, ly + 230 - ly1, lx + lx1, ly + 230, 1)
        Call pr_box(g, lx + x0, ly + 230 - y0 - ay1, lx + x0 + ax1, ly + 230 - y0, 1)

        Call pr_line(g, lx + x0 + ax1 / 2, ly + 90 - dt, lx + x0 + ax1 / 2, ly + 235, 2, 0)
        Call pr_line(g, lx - 10, ly + 230 - y0 - ay1 / 2, lx + lx1 + 10, ly + 230 - y0 - ay1 / 2, 2, 0)


        'x方向の寸法------------------------------------------------------------
        If (resf(2) - resf(6)) / 2 + resf(15) > 0.001 Then
            s = float_to_int_to_str(10 * ((resf(2) - resf(6)) / 2 + resf(15)))
            Call pr_print0(g, fon, lx + x0 / 2 - Len(s) * x1 / 2, ly + 246, s)
        End If

        If (resf(2) - resf(6)) / 2 - resf(15) > 0.001 Then
            s = float_to_int_to_str(10 * ((resf(2) - resf(6)) / 2 - resf(15)))
            Call pr_print0(g, fon, lx + x0 + ax1 + x2 / 2 - Len(s) * x1 / 2, ly + 246, s)
        End If

        s = float_to_int_to_str(10 * resf(6))
        Call pr_print0(g, fon, lx + x0 + ax1 / 2 - Len(s) * x1 / 2, ly + 250 + y1, s)
        s = float_to_int_to_str(10 * resf(2))
        Call pr_print0(g, fon, lx + lx1 / 2 - Len(s) * x1 / 2, ly + 254 + 3 * y1, s)

        '----------------X方向寸法線の補助線：継ぎ足し--------------------------
        Call pr_line(g, lx, ly + 238, lx, ly + 246, 0, 0)
        Call pr_line(g, lx + x0, ly + 238, lx + x0, ly + 246, 0, 0)
        Call pr_line(g, lx + x0 + ax1, ly + 238, lx + x0 + ax1, ly + 246, 0, 0)
        Call pr_line(g, lx + lx1, ly + 238, lx + lx1, ly + 246, 0, 0)

        Call pr_line(g, lx, ly + 246, lx + lx1, ly + 246, 0, 0)
        Call pr_line(g, lx, ly + 254 + 3 * y1, lx + lx1, ly + 254 + 3 * y1, 0, 0)
        Call pr_line(g, lx, ly + 254 + 3 * y1, lx, ly + 254 + 3 * y1 - 8, 0, 0)
        Call pr_line(g, lx + lx1, ly + 254 + 3 * y1, lx + lx1, ly + 254 + 3 * y1 - 8, 0, 0)

        'y方向の寸法------------------------------------------------------------
        If (resf(3) - resf(7)) / 2 + resf(16) > 0.001 Then
            s = float_to_int_to_str(10 * ((resf(3) - resf(7)) / 2 + resf(16)))
            Call pr_print0(g, fon, lx + lx1 + 18, ly + 230 - y0 / 2 - y1 / 2, s)
        End If

        If (resf(3) - resf(7)) / 2 - resf(16) > 0.001 Then
            s = float_to_int_to_str(10 * ((resf(3) - resf(7)) / 2 - resf(16)))
            Call pr_print0(g, fon, lx + lx1 + 18, ly + 230 - y0 - ay1 - y2 / 2 - y1 / 2, s)
        End If

        s = float_to_int_to_str(10 * resf(7))
        Call pr_print0(g, fon, lx + lx1 + 18, ly + 230 - y0 - ay1 / 2 - y1 / 2, s)
        s = float_to_int_to_str(10 * resf(3))
        Call pr_print0(g, fon, lx + lx1 + 56, ly + 230 - ly1 / 2 - y1 / 2, s)

        '----------------y方向寸法線の補助線：継ぎ足し--------------------------
        Call pr_line(g, lx + lx1 + 8, ly + 230, lx + lx1 + 16, ly + 230, 0, 0)
        Call pr_line(g, lx + lx1 + 8, ly + 230 - y0, lx + lx1 + 16, ly + 230 - y0, 0, 0)
        Call pr_line(g, lx + lx1 + 8, ly + 230 - y0 - ay1, lx + lx1 + 16, ly + 230 - y0 - ay1, 0, 0)
        Call pr_line(g, lx + lx1 + 8, ly + 230 - ly1, lx + lx1 + 16, ly + 230 - ly1, 0, 0)
        Call pr_line(g, lx + lx1 + 16, ly + 230, lx + lx1 + 16, ly + 230 - ly1, 0, 0)

        Call pr_line(g, lx + lx1 + 54, ly + 230, lx + lx1 + 54, ly + 230 - ly1, 0, 0)
        Call pr_line(g, lx + lx1 + 46, ly + 230, lx + lx1 + 54, ly + 230, 0, 0)
        Call pr_line(g, lx + lx1 + 46, ly + 230 - ly1, lx + lx1 + 54, ly + 230 - ly1, 0, 0)

        If dt - dt1 > 1 Then
            s = float_to_int_to_str(10 * resf(5))
            Call pr_print0(g, fon, lx + lx1 + 18, ly + 100 - dt1 / 2 - y1 / 2, s)
            Call pr_line(g, lx + lx1 + 8, ly + 100, lx + lx1 + 16, ly + 100, 0, 0)
            Call pr_line(g, lx + lx1 + 8, ly + 100 - dt1, lx + lx1 + 16, ly + 100 - dt1, 0, 0)
            Call pr_line(g, lx + lx1 + 16, ly + 100, lx + lx1 + 16, ly + 100 - dt1, 0, 0)
        End If

        s = float_to_int_to_str(10 * resf(4))
        Call pr_print0(g, fon, lx + lx1 + 56, ly + 100 - dt / 2 - y1 / 2, s)
        Call pr_line(g, lx + lx1 + 54, ly + 100, lx + lx1 + 54, ly + 100 - dt, 0, 0)
        Call pr_line(g, lx + lx1 + 46, ly + 100, lx + lx1 + 54, ly + 100, 0, 0)
        Call pr_line(g, lx + lx1 + 46, ly + 100 - dt, lx + lx1 + 54, ly + 100 - dt, 0, 0)
        fon.Dispose()

    End Sub

    ''' <summary>
    ''' Writes every record 1..counter as a Record element under XmlRootName, using file number 2.
    ''' Records are re-read with base_a_ref, so the arrays passed in are overwritten. Optionally
    ''' converts the XML to HTML with a stylesheet.
    ''' </summary>
    Public Sub base_a_190(ByVal datf() As Single, ByVal dati1() As Integer, _
            ByVal dati2() As Integer, ByVal resf(,) As Single, _
            ByVal resi(,) As Integer, ByVal ls() As Integer, _
            ByVal title As String, _
            ByVal kei_mat() As Integer)
        Dim c As Integer
        Dim sheetName, fileName As String

        fileName = XmlFileName
        sheetName = XmlRootName

        FileOpen(2, fileName, OpenMode.Output) 'Xml

        PutDeclare()
        PutTagOpen(sheetName, "", -1)

        For c = 1 To counter
            If base_a_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, c) > 0 Then
                Call PutTagOpen("Record", "", 0)
                Call base_a_191(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
                Call PutTagClose("Record", 0)
            End If
        Next

        PutTagClose(sheetName, -1)

        FileClose(2)

        If bMakeHtm Then
            Dim xslName As String
            Dim htmFile As String
            Dim xslFile As String

            htmFile = HtmFileName
            ' Sample stylesheets are named from job_id with two digits, e.g. job_id 7 →
            ' Sample_R07.Xsl in xsl_path. If the file is missing only the HTML step is skipped,
            ' and the XML stays written.
            If bSampleXsl Then
                xslName = "Sample_R" & Format(job_id, "00") & ".Xsl"
                xslFile = xsl_path + "\" + xslName
                If File.Exists(xslFile) = False Then
                    Call err_200("スタイルシート " + xslName + " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                xslFile = XslFileName
            End If
            Call ExportHtm(fileName, xslFile, htmFile)

        End If

    End Sub

    ''' <summary>
    ''' Writes one record: the 17 inputs under the tag names base_a_201 reads back, the results per
    ''' load case, the designed bars, and the concrete and bar material attributes. base_a_201 reads
    ''' the inputs, bars and material attributes back but not the results.
    ''' </summary>
    Public Sub base_a_191(ByVal datf() As Single, ByVal dati1() As Integer, _
            ByVal dati2() As Integer, ByVal resf(,) As Single, _
            ByVal resi(,) As Integer, ByVal ls() As Integer, _
            ByVal title As String, ByVal kei_mat() As Integer)

        Dim i, j As Integer
        Dim mc_max, mc_min As Single
        Dim prop, str As String
        Dim qd(1) As Single

        Call PutElement("Name", "", title, 1, 0)
        Call PutElement("NL", "", Format(datf(0), "#####0"), 1, 0)
        Call PutElement("NE", "", Format(datf(1), "#####0"), 1, 0)
        Call PutElement("Lx", "", Format(datf(2), "#####0"), 1, 0)
        Call PutElement("Ly", "", Format(datf(3), "#####0"), 1, 0)
        Call PutElement("D1", "", Format(datf(4), "#####0"), 1, 0)
        Call PutElement("D2", "", Format(datf(5), "#####0"), 1, 0)
        Call PutElement("Ax", "", Format(datf(6), "#####0"), 1, 0)
        Call PutElement("Ay", "", Format(datf(7), "#####0"), 1, 0)
        Call PutElement("dt", "", Format(datf(8), "#####0"), 1, 0)
        Call PutElement("Df", "", Format(datf(9), "#####0"), 1, 0)
        Call PutElement("fe", "", Format(datf(10), "#####0"), 1, 0)
        Call PutElement("MLx", "", Format(datf(11), "#####0"), 1, 0)
        Call PutElement("MEx", "", Format(datf(12), "#####0"), 1, 0)
        Call PutElement("MLy", "", Format(datf(13), "#####0"), 1, 0)
        Call PutElement("MEy", "", Format(datf(14), "#####0"), 1, 0)
        Call PutElement("ex", "", Format(datf(15), "#####0"), 1, 0)
        Call PutElement("ey", "", Format(datf(16), "#####0"), 1, 0)

        ' Each load case gets an element with a Status attribute from ls(i). Results are written
        ' only for active cases.
        Dim LoadText() As String = {"長期", "短期"}
        For i = 0 To 1
            prop = MakeStrProp("Status", ls(i))
            PutTagOpen(LoadText(i), prop, 1)
            If ls(i) > 0 Then
                Call PutElement("N", "", Format(t_to_kn(resf(i, 0)), "#####0"), 2, 0)
                Call PutElement("ΣN", "", Format(t_to_kn(resf(i, 2)), "#####0"), 2, 0)
                Call PutElement("Mt-X", "", Format(t_to_kn(resf(i, 18)), "#####0"), 2, 0)
                Call PutElement("Mt-Y", "", Format(t_to_kn(resf(i, 22)), "#####0"), 2, 0)
                Call PutElement("e-X", "", Format(1000 * resf(i, 19), "####0"), 2, 0)
                Call PutElement("e-Y", "", Format(1000 * resf(i, 23), "####0"), 2, 0)

                mc_max = 100000.0
                mc_min = 0
                For j = 20 To 25
                    If j <> 22 And j <> 23 Then
                        If resf(i, j) < mc_max Then
                            mc_max = resf(i, j)
                        End If
                        If resf(i, j) > mc_min Then
                            mc_min = resf(i, j)
                        End If
                    End If
                Next j
                Call PutElement("σmin", "", Format(t_to_kn(mc_max), "#####0"), 2, 0)
                Call PutElement("σmax", "", Format(t_to_kn(mc_min), "#####0"), 2, 0)
                Call PutElement("M-X", "", Format(t_to_kn(resf(i, 4)), "#####0"), 2, 0)
                Call PutElement("M-Y", "", Format(t_to_kn(resf(i, 6)), "#####0"), 2, 0)
                Call PutElement("Q-X", "", Format(t_to_kn(resf(i, 8)), "#####0"), 2, 0)
                Call PutElement("Q-Y", "", Format(t_to_kn(resf(i, 10)), "#####0"), 2, 0)
                Call PutElement("at-X", "", float_to_int_to_str(100 * resf(i, 5)), 2, 0)
                Call PutElement("at-Y", "", float_to_int_to_str(100 * resf(i, 7)), 2, 0)
                Call num_out_32(kgcm2_to_nmm2(resf(i, 9)), str)
                Call PutElement("τa-X", "", str, 2, 0)
                Call num_out_32(kgcm2_to_nmm2(resf(i, 11)), str)
                Call PutElement("τa-Y", "", str, 2, 0)
                Call num_out_32(kgcm2_to_nmm2(resf(i, 12)), str)
                Call PutElement("τ-X", "", str, 2, 0)
                Call num_out_32(kgcm2_to_nmm2(resf(i, 13)), str)
                Call PutElement("τ-Y", "", str, 2, 0)
                Call PutElement("QPD", "", Format(t_to_kn(resf(i, 14)), "######0"), 2, 0)
                Call PutElement("QPA", "", Format(t_to_kn(resf(i, 15)), "######0"), 2, 0)
                ' "-" stands for no bars, here and for the designed bars below.
                If resi(i, 0) > 0 Then
                    prop = Format(resi(i, 0), "####0") & "-" & bar_d_c(dati2(1))
                Else
                    prop = "-"
                End If
                Call PutElement("必要配筋-X", "", prop, 2, 0)
                If resi(i, 1) > 0 Then
                    prop = Format(resi(i, 1), "####0") & "-" & bar_d_c(dati2(2))
                Else
                    prop = "-"
                End If
                Call PutElement("必要配筋-Y", "", prop, 2, 0)
            End If
            PutTagClose(LoadText(i), 1)
        Next

        If dati1(0) > 0 Then
            prop = Format(dati1(0), "####0") & "-" & bar_d_c(dati2(1))
        Else
            prop = "-"
        End If
        Call PutElement("設計配筋-X", "", prop, 1, 0)
        If dati1(1) > 0 Then
            prop = Format(dati1(1), "####0") & "-" & bar_d_c(dati2(2))
        Else
            prop = "-"
        End If
        Call PutElement("設計配筋-Y", "", prop, 1, 0)

        ' The concrete element carries γ, which is read back into datf(18), and the two con_fs
        ' values × 0.1. Its text, "Fc" plus the strength, is parsed on import by
        ' get_concrete_data.
        con_use = 10 * datf(17)
        Call con_fs(qd)
        prop = MakeStrProp("γ", Format(datf(Dn), "##0.0"))
        prop &= MakeStrProp("fs-長期", Format(0.1 * qd(0), "#0.00"))
        prop &= MakeStrProp("fs-短期", Format(0.1 * qd(1), "#0.00"))
        str = "Fc" & Format(datf(17), "####")
        Call PutElement("コンクリート材料", prop, str, 1, 0)

        ' Bar materials are written as attributes keyed by designation, e.g. D16="SD345". The
        ' second attribute is added only when the bottom bar index differs from the top one.
        prop = MakeStrProp(bar_d_c(dati2(1)), bar_m_c(kei_mat(dati2(1))))
        If dati2(1) <> dati2(2) Then
            prop &= MakeStrProp(bar_d_c(dati2(2)), bar_m_c(kei_mat(dati2(2))))
        End If
        Call PutElement("鉄筋材料", prop, "", 1, 0)

    End Sub

    ''' <summary>
    ''' Replaces the work file with the Records from XmlFileName and returns how many were stored.
    ''' The old file is kept as FilTmp during the import and restored if nothing was stored. Records
    ''' are written with flag 1, so base_a_150 does not run and results stay as base_a_init left
    ''' them.
    ''' </summary>
    Public Function base_a_200(ByVal datf() As Single, ByVal dati1() As Integer, _
            ByVal dati2() As Integer, ByVal resf(,) As Single, _
            ByVal resi(,) As Integer, ByVal ls() As Integer, _
            ByVal title As String, _
            ByVal kei_mat() As Integer) As Integer

        Dim c As Integer
        Dim reader As New XmlTextReader(XmlFileName)
        ' With no XmlResolver, external resources referenced by the document are not resolved.
        reader.XmlResolver = Nothing

        c = 0

        If File.Exists(FilWrk) = True Then
            ' Deleting FilWrk lets the import write slots from 1 into an empty file.
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If

        Try
            Do While (reader.Read())
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        Call base_a_init(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
                        ' c counts the stored records and is also the slot number each one is
                        ' written to.
                        If base_a_201(datf, dati1, dati2, resf, resi, ls, title, kei_mat, reader) > 0 Then
                            c += 1
                            Call base_a_170(datf, dati1, dati2, resf, resi, ls, title, kei_mat, c, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            ' Any exception, including the one base_a_201 rethrows after its own message, sets the
            ' count to 0 so the backup is restored.
            c = 0
        End Try
        reader.Close()

        If c = 0 Then
            Call err_100(80, 0)
            If File.Exists(FilTmp) Then FileCopy(FilTmp, FilWrk)
        End If

        If File.Exists(FilTmp) Then File.Delete(FilTmp)

        base_a_200 = c
    End Function

    ''' <summary>
    ''' Reads one Record from the current reader position up to its end tag and returns 1. Reaching
    ''' the end of the document first returns 0. An exception is reported and passed on.
    ''' </summary>
    Public Function base_a_201(ByRef datf() As Single, ByRef dati1() As Integer, _
            ByRef dati2() As Integer, ByRef resf(,) As Single, _
            ByRef resi(,) As Integer, ByRef ls() As Integer, _
            ByRef title As String, ByRef kei_mat() As Integer, _
            ByRef reader As XmlTextReader) As Integer

        ' item holds the name of the last element opened, and each text node is stored according
        ' to it, so values must be element text. Text under other element names, such as the
        ' exported results, is ignored.
        Dim c, ib, i1 As Integer
        Dim item, str As String

        Try
            Do While (reader.Read())

                If reader.NodeType = XmlNodeType.Element Then
                    item = reader.Name
                    If item = "コンクリート材料" Then
                        datf(18) = GetFloatAttr(reader, "γ")
                    ElseIf item = "鉄筋材料" Then
                        ' For each of the 11 designations, the attribute value is matched against
                        ' the three material names. No match leaves kei_mat(ib) unchanged.
                        For ib = 0 To 10
                            str = GetStrAttr(reader, bar_d_c(ib))
                            For i1 = 0 To 2
                                If str = bar_m_c(i1) Then
                                    kei_mat(ib) = i1
                                    Exit For
                                End If
                            Next i1
                        Next ib
                    End If
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    str = reader.Value
                    Select Case item
                        Case "Name"
                            title = str
                        Case "NL"
                            datf(0) = str_to_float(str)
                        Case "NE"
                            datf(1) = str_to_float(str)
                        Case "Lx"
                            datf(2) = str_to_float(str)
                        Case "Ly"
                            datf(3) = str_to_float(str)
                        Case "D1"
                            datf(4) = str_to_float(str)
                        Case "D2"
                            datf(5) = str_to_float(str)
                        Case "Ax"
                            datf(6) = str_to_float(str)
                        Case "Ay"
                            datf(7) = str_to_float(str)
                        Case "dt"
                            datf(8) = str_to_float(str)
                        Case "Df"
                            datf(9) = str_to_float(str)
                        Case "fe"
                            datf(10) = str_to_float(str)
                        Case "MLx"
                            datf(11) = str_to_float(str)
                        Case "MEx"
                            datf(12) = str_to_float(str)
                        Case "MLy"
                            datf(13) = str_to_float(str)
                        Case "MEy"
                            datf(14) = str_to_float(str)
                        Case "ex"
                            datf(15) = str_to_float(str)
                        Case "ey"
                            datf(16) = str_to_float(str)
                        Case "設計配筋-X"
                            ' get_bar_data1 receives the text, the designation table and its size
                            ' 11, together with the designed count and the bar index for that
                            ' direction.
                            Call get_bar_data1(str, bar_d_c, 11, dati1(0), c, dati2(1))
                        Case "設計配筋-Y"
                            Call get_bar_data1(str, bar_d_c, 11, dati1(1), c, dati2(2))
                        Case "コンクリート材料"
                            Call get_concrete_data(str, c, datf(17))
                    End Select
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    ' Only the closing Record tag ends the record. base_a_200 then continues from
                    ' that reader position to find the next Record.
                    If reader.Name = "Record" Then
                        Return 1
                    End If
                End If
            Loop
        Catch
            Call err_100(81, 0)
            Throw
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Renders all pages into the PDF by calling base_a_180 with no Graphics while _pdf = 1,
    ''' starting a new page for each continuation index. The result is then saved to PdfFileName and
    ''' the user is offered to open it.
    ''' </summary>
    Public Sub base_a_pdf()

        pr_page_count = 1
        pr_data_count = 1

        Call pdf_init()

        ' A layout with zero rows or columns produces nothing and resets both counters.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        _pdf = 1

        Do
            ' base_a_180 returns the next record index, or 0 at the end, so no empty page follows
            ' the last one.
            pr_data_count = base_a_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop

        _pdf = 0

        _c1pdf.Save(PdfFileName)

        ' The file is opened with the system's default handler. A failure only shows a message.
        If inf_200("このPDF文書を開きますか？") = 1 Then

            Try
                Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Edits the 11 material indexes in a dialog through svi1. They are copied back only on OK, so
    ''' Cancel leaves kei_mat unchanged. cur_left and cur_top are set from the active form before
    ''' the dialog opens.
    ''' </summary>
    Public Sub load_mat1(ByRef kei_mat() As Integer)
        Dim svfot As System.Windows.Forms.Form
        Dim i As Integer

        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next i
        svfot = System.Windows.Forms.Form.ActiveForm

        Dim frm As New frmMat1()
        cur_left = svfot.Left
        cur_top = svfot.Top
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next i
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The dialogs below follow the same pattern: store the active form's position in cur_left and
    ''' cur_top, show the dialog modally, then dispose it. The load_ functions return 1 on OK and 0
    ''' otherwise.
    ''' </summary>
    Public Sub load_mat2()
        Dim svfot As System.Windows.Forms.Form

        svfot = System.Windows.Forms.Form.ActiveForm

        Dim frm As New frmMat2()
        cur_left = svfot.Left
        cur_top = svfot.Top
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Public Sub load_prn_style()
        Dim svfot As System.Windows.Forms.Form

        svfot = System.Windows.Forms.Form.ActiveForm

        Dim frm As New frmPrnStyle()
        cur_left = svfot.Left
        cur_top = svfot.Top
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Public Function load_print_data() As Integer
        load_print_data = 0
        Dim svfot As System.Windows.Forms.Form

        svfot = System.Windows.Forms.Form.ActiveForm

        Dim frm As New frmPrnData()
        cur_left = svfot.Left
        cur_top = svfot.Top
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If
        frm.Dispose()
    End Function

    Public Function load_title() As Integer
        load_title = 0
        Dim svfot As System.Windows.Forms.Form

        svfot = System.Windows.Forms.Form.ActiveForm

        Dim frm As New frmTitle()
        cur_left = svfot.Left
        cur_top = svfot.Top
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        frm.Dispose()
    End Function


    Public Function load_delete() As Integer
        load_delete = 0
        Dim svfot As System.Windows.Forms.Form

        svfot = System.Windows.Forms.Form.ActiveForm

        Dim frm As New frmDelete()
        cur_left = svfot.Left
        cur_top = svfot.Top
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        frm.Dispose()
    End Function


    Public Function load_sort() As Integer
        load_sort = 0
        Dim svfot As System.Windows.Forms.Form

        svfot = System.Windows.Forms.Form.ActiveForm

        Dim frm As New frmSort()
        cur_left = svfot.Left
        cur_top = svfot.Top
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        frm.Dispose()
    End Function

    Public Function load_exp_xml() As Integer
        load_exp_xml = 0
        Dim svfot As System.Windows.Forms.Form

        svfot = System.Windows.Forms.Form.ActiveForm

        Dim frm As New frmExpXml()
        cur_left = svfot.Left
        cur_top = svfot.Top
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        frm.Dispose()
    End Function

    ''' <summary>
    ''' flag = 1 backs up FilWrk to FilTmp, then rewrites every record in place. Material indexes go
    ''' through conv_sd490, dati2(12) and dati2(13) are reset, results are cleared, and flag 1 skips
    ''' recalculation. Any other flag restores FilWrk from that backup and deletes it.
    ''' </summary>
    Public Sub base_a_old_file(ByVal flag As Integer)

        Dim i, j, c As Integer
        Dim datf(18) As Single, dati1(1) As Integer, dati2(13) As Integer
        Dim resf(1, 25) As Single, resi(1, 1) As Integer
        Dim ls(1) As Integer
        Dim kei_mat() As Integer, str As String

        ReDim kei_mat(10)

        If flag = 1 Then
            FileCopy(FilWrk, FilTmp)
            For c = 1 To counter

                Call base_a_ref(datf, dati1, dati2, resf, resi, ls, str, kei_mat, c)
                '		※	'「鉄筋」「強度」選択の初期化
                dati2(12) = 0
                dati2(13) = 0
                '		※	'mlt-cの呼び名配列を整理
                Call conv_sd490(kei_mat)
                For i = 0 To 1
                    For j = 0 To Rn
                        resf(i, j) = 0
                    Next
                Next
                Call base_a_170(datf, dati1, dati2, resf, resi, ls, str, kei_mat, c, 1)
            Next c
        Else
            File.Delete(FilWrk)
            FileCopy(FilTmp, FilWrk)
            File.Delete(FilTmp)
        End If
    End Sub

End Module
