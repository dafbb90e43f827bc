' Checks reinforced-concrete beams for bond and shear, and stores each checked beam as one
' fixed-size binary record in the work file FilWrk. A record is three arrays: datf holds the
' dimensions and strengths, dati holds the bar counts and option codes, and resf holds the
' results. Records are filled with defaults by beam_init, calculated by beam_150, written by
' beam_170 at slot (n-1)*datsize+1 and read back by beam_ref in the same field order. Printing,
' PDF output, XML export and XML import all work through beam_ref or beam_170, so the field order
' of the record is the contract between them. beam_150 and bar_dtf share module state (bar_use,
' bar_use_s, dt_s, gbar, ybar, bar_ft), so bar_dtf only gives correct values after beam_150 has
' set that state in the same pass.
Option Strict Off
Option Explicit On

Module BeamGen
    '単位は N,mm
    '[14]データ
    '[70]結果
    '[多層を考慮]
    'プロジェクトの追加参照に「C1.C1Pdf.dll」を追加
    '参照設定が壊れている場合、一度削除してから追加
    'インストールプロジェクトに必要なファイルを追加	beam.ico,RC6.exe
    'ヘルプファイルを追加する場合インストールプロジェクトに追加

    Public frmMain As frmBeamGen
    ''' <summary>
    ''' Rows are chosen with a kei_mat material index and beam_150 reads only column 1. The table
    ''' holds nothing until beam_150 calls set_bar_ft1.
    ''' </summary>
    Public bar_ft(3, 2) As Single			'ふし付き鉄筋の断面積
    ''' <summary>
    ''' Uses the same index order as bar_d_c. beam_150 multiplies the chosen entry by 100 before
    ''' use, so index 0 gives 71.
    ''' </summary>
    Public bar_at(11) As Single			'異形鉄筋の断面積
    Public kei_ft(9, 2) As Single			'材料定数フレーム文字
    Public kei(9) As String			    	'材料定数フレーム文字
    Public con_use As Single			        'コンクリートの許容応力度
    Public con_g As Single			    	'コンクリートの許容付着応力度
    Public con_mat As Integer
    Public at_n(11) As String			    'Dn選択文字列 （長期荷重の場合は文字列にセットする）
    Public bar_m_c(3) As String   	    	'鉄筋材料名文字
    Public bar_d_c(11) As String  	    	'鉄筋径名文字
    ''' <summary>
    ''' Used by load_mat1 to carry kei_mat(0..10) into frmMat1 and back; only elements 0 to 10 are
    ''' copied.
    ''' </summary>
    Public svi1(13) As Integer    				'一時退避配列
    Public svf1(11) As Single   				'一時退避配列
    ''' <summary>
    ''' Set from dati(6) at the start of each beam_150 calculation and used as the index into gbar,
    ''' ybar, bar_ft and bar_d_c.
    ''' </summary>
    Public bar_use As Integer   				'使用主筋 (0-8)
    ''' <summary>
    ''' Set from dati(7). Values above 10 make beam_150 and bar_dtf take hi_bar_data instead of the
    ''' gbar, bar_at and bar_ft tables.
    ''' </summary>
    Public bar_use_s As Integer  	    		'使用スタラップ (0-8)
    ''' <summary>
    ''' Set from datf(5) by beam_150. bar_dtf adds it to the first-layer bar distance and the shear
    ''' part adds it to d1tak.
    ''' </summary>
    Public dt_s As Single 		        	'スタラップのかぶり厚
    ''' <summary>
    ''' Refilled on each beam_150 pass that gets past the input checks, and read by bar_dtf, so
    ''' bar_dtf must not run before that fill.
    ''' </summary>
    Public gbar(10) As Integer			    	'組み込み径%
    Public ybar(10) As Integer			    	'異形鉄筋のリブ間隔
    ''' <summary>
    ''' beam_dsp fills four cells per bar layer (4*i to 4*i+3), then cells 16 to 20 for the shear
    ''' results.
    ''' </summary>
    Public m_dsp(20) As String  	    		'結果表示文字列

    ''' <summary>
    ''' Dn, Sn and Rn are inclusive loop bounds, so a record holds 15 Singles, 20 integers and 70
    ''' Singles. The arrays passed in must have at least that many elements.
    ''' </summary>
    Public Const Dn As Integer = 14	     		'データの数
    Public Const Sn As Integer = 19	    		'整数データの数
    Public Const Rn As Integer = 69	     		'結果の数
    Public Const MAX_RESF As Integer = 20			'結果表示にて配列m_dsp()の最後尾数
    Private Const DATA_BYTE_OLD As Integer = 453
    ''' <summary>
    ''' beam_170 writes 15*4 + 20*2 + 70*4 + 11*2 = 402 bytes of numbers after the title. A 453-byte
    ''' slot therefore leaves 51 bytes for whatever title_fil writes before them.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 453		'データのバイト数
    ''' <summary>
    ''' Plays three roles: it is the stride of 11 resf slots per bar layer (bases 0, 11, 22 and 33),
    ''' the dati index of the slit flag (dati(11)), and the value stored in gbar(0).
    ''' </summary>
    Private Const POS_GAP As Integer = 11		'位置データのギャップ

    '・メイン -------------------------------------
    <STAThread()> Public Sub Main()
        '******* IDがあってる？
        If Not RC6Mod.get_user_info() Then
            ' When get_user_info returns False, the program ends before any form is created. Exit
            ' Sub is what actually ends it, because no message loop is running yet.
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

        ' Visual styles are enabled before the first form is built, which is needed for them to
        ' take effect.
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.Run(New frmBeamGen)

    End Sub

    ''' <summary>
    ''' Seeds the name and area tables, the default concrete values, the record counters and the
    ''' print and form sizes, then calls get_file_name.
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

        ' bar_at(i) is the area for bar_d_c(i), e.g. index 4 (D22) gives 3.87, which beam_150
        ' turns into 387.
        bar_at(0) = 0.71F
        bar_at(1) = 1.27F
        bar_at(2) = 1.99F
        bar_at(3) = 2.87F
        bar_at(4) = 3.87F
        bar_at(5) = 5.07F
        bar_at(6) = 6.42F
        bar_at(7) = 7.94F
        bar_at(8) = 9.57F
        bar_at(9) = 11.4F
        bar_at(10) = 13.4F

        ' These are startup defaults only; beam_150 overwrites con_use with datf(6) on every
        ' calculation.
        con_use = 21
        con_g = 24
        con_mat = 0					'コンクリート材料名

        counter = 0					'データ数
        current = 0					'現データ位置
        mode = 0					'入力終了チェック変数
        t_count = 0					'要素数
        ' datsize is the record stride that beam_170 and beam_ref use in (n-1)*datsize+1. For
        ' example, record 3 starts at byte 907.
        datsize = DATA_BYTE			'データバイト

        datsize_old = DATA_BYTE_OLD	'データバイト（旧バージョン用）

        cur_name = ""				'ファイル名
        cur_path = ""				'ファイルパス

        pr_xw = 76     				'ページ幅の文字数
        pr_yw = 14				'ページ高の行数

        MainFormWidth = 620			'フォーム幅
        MainFormHeight = 476		'フォーム高さ

        '--- ini
        get_file_name()

    End Sub

    ''' <summary>
    ''' Validates one record and fills resf(0..69). It returns 1 on success and 0 when an input
    ''' check fails or the effective depth is not positive. resf is cleared only after the checks
    ''' pass, so a rejected record leaves the caller's old results in place. Inputs: datf(0)=B,
    ''' datf(1)=D, datf(2)=clear length in m, datf(3)=Q, datf(4)=Rp denominator, datf(5)=cover,
    ''' datf(6)=Fc; dati(0..3)=bars per layer, dati(4)=stirrup legs, dati(5)=spacing,
    ''' dati(6)/dati(7)=main and stirrup bar index, dati(8)=hinge mode, dati(9)=Rp mode,
    ''' dati(10)=slab mode, dati(11)=slit flag, dati(12)=load term.
    ''' </summary>
    Public Function beam_150(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByVal kei_mat() As Integer) As Integer
        Dim no As Integer
        Dim ret As Integer
        Dim n1 As Integer
        Dim n2 As Integer
        Dim tana As Single
        Dim anst As Single
        Dim ds0 As Single
        Dim j As Single
        Dim d1tak As Single
        Dim l_st As Single
        Dim ds As Single
        Dim x As Single
        Dim kst As Single
        Dim a_st As Single
        Dim L0 As Single
        Dim tb As Single
        Dim j1 As Single
        Dim D As Single
        Dim dy As Single
        Dim dtf As Single
        Dim dty As Single
        Dim kz1 As Single
        Dim j_d As Single
        Dim bo As Single
        Dim y1 As Single
        Dim z1 As Single
        Dim baa As Single
        Dim bac As Single
        Dim bab As Single

        '*** 入力チェック ***
        ret = 0
        ' Only the first failing check is reported. datf(4) is checked only when dati(9)=2, the
        ' one mode that later divides by it. A high-strength stirrup (dati(7)>10) is refused while
        ' hi_bar is 0.
        If datf(0) < 10 Or datf(1) < 10 Then
            err_400("B", "D")
        ElseIf datf(6) < 0.001F Then
            err_300("コンクリート強度")
        ElseIf datf(2) < 0.001F Then		    '内のり長さ
            err_300("内のり長さ")
        ElseIf dati(0) = 0 Or dati(2) = 0 Then
            err_300("主筋本数")
        ElseIf dati(4) < 2 Then
            err_300("スタラップ本数")
        ElseIf dati(5) = 0 Then
            err_300("スタラップ間隔")
        ElseIf dati(9) = 2 And datf(4) < 0.1 Then
            err_300("Rp")
        ElseIf dati(7) > 10 And hi_bar = 0 Then
            'エラー！！　高強度筋が定義されていない
            Call err_100(70, 0)
        Else
            '*** 演算 ***

            'バーの間隔の規定eiを求める
            gbar(0) = POS_GAP
            ' gbar and ybar are indexed like bar_d_c, e.g. index 4 (D22) gives gbar 25 and ybar
            ' 22.
            gbar(1) = 14
            gbar(2) = 18
            gbar(3) = 21
            gbar(4) = 25
            gbar(5) = 28
            gbar(6) = 33
            gbar(7) = 36
            gbar(8) = 40
            gbar(9) = 43
            gbar(10) = 47

            ybar(0) = 10
            ybar(1) = 13
            ybar(2) = 16
            ybar(3) = 19
            ybar(4) = 22
            ybar(5) = 25
            ybar(6) = 29
            ybar(7) = 32
            ybar(8) = 35
            ybar(9) = 38
            ybar(10) = 41

            'ふし付き鉄筋の断面積テーブルのセット(上げ底）
            Call set_bar_ft1(bar_ft, 0)

            ' The 0.1 factor is applied on every call to rows 0 to 3 and columns 0 and 1. Keep it
            ' directly after set_bar_ft1 so it scales only the values that call has just set.
            For n1 = 0 To 3
                ' Scales the bar_ft values that set_bar_ft1 has just written.
                For n2 = 0 To 1
                    bar_ft(n1, n2) = 0.1 * bar_ft(n1, n2)
                Next n2
            Next n1

            'データセット
            con_use = datf(6)
            ' bar_use, bar_use_s and dt_s must be set before the first bar_dtf call below, because
            ' bar_dtf reads them.
            dt_s = datf(5)
            bar_use = dati(6)
            bar_use_s = dati(7)

            '結果初期化
            For no = 0 To Rn
                ' Clears all 70 results, so layers without bars and guarded ratios read as 0
                ' rather than as leftovers.
                resf(no) = 0
            Next no

            ' kz1 is 1 when dati(12)=0 and 1.1 otherwise. It is used only to scale dty in the
            ' shear part.
            If dati(12) = 0 Then
                kz1 = 1			        '長期
            Else
                kz1 = 1.1		        '短期
            End If

            '***（１）付着***
            '	*** (1-1) ***
            bo = 1000 * datf(2)		    '内のり長さをmmに変換
            ' datf(2) is in metres, so multiplying by 1000 gives mm: 3.0 becomes bo = 3000.
            tb = datf(0)				    '幅
            D = datf(1)				    'せい
            dy = ybar(bar_use)			    '異形鉄筋のリブ間隔
            dtf = bar_ft(kei_mat(bar_use), 1)	    'ふし付き鉄筋の断面積
            ' kei_mat(bar_use) gives the material index of the main bar. Index 0 (SD295 in
            ' bar_m_c) takes the factor 1.3; every other material takes 1.25.
            If kei_mat(bar_use) = 0 Then
                dty = 1.3 * dtf            	'SD295の場合
            Else
                dty = 1.25 * dtf           	'それ以外の場合
            End If

            ' For the top bars, j returns the bar centroid distance, so j_d = D - j is the
            ' effective depth. d1tak and l_st do not depend on the bar counts, so the second call
            ' below gives the same values for them.
            Call bar_dtf(dati(0), dati(1), j, d1tak, l_st)
            j_d = D - j
            If j_d < 0.1 Then
                Call err_200("梁の有効せいが確保できません", 0)
            Else
                ' Both top layers share one depth (resf(1) and resf(12)); the bottom layers share
                ' resf(23) and resf(34).
                resf(1) = D - j
                resf(12) = D - j

                ' Overwrites j, d1tak and l_st. The d1tak used in the bond loop comes from this
                ' call.
                Call bar_dtf(dati(2), dati(3), j, d1tak, l_st)
                resf(23) = D - j
                resf(34) = D - j

                'イ)
                If dati(8) = 0 Then
                    ' dati(8)=0 or 1 builds the factor from dty, and any other value from dtf
                    ' alone. Example: dtf=100 with SD295 gives dty=130, so mode 1 gives 230 for
                    ' first layers and 180 for second layers.
                    resf(0) = 2 * dty
                    resf(11) = 1.5 * dty
                    resf(22) = 2 * dty
                    resf(33) = 1.5 * dty
                ElseIf dati(8) = 1 Then
                    resf(0) = dty + dtf
                    resf(11) = dty + 0.5 * dtf
                    resf(22) = dty + dtf
                    resf(33) = dty + 0.5 * dtf
                Else
                    resf(0) = 2 * dtf
                    resf(11) = 1.5 * dtf
                    resf(22) = 2 * dtf
                    resf(33) = 1.5 * dtf
                End If

                'bi)
                For no = 0 To 3
                    ' resf(2+11i) = dy * resf(11i) / (4*(bo - d)). Example: dy=22, resf(0)=230,
                    ' bo=3000, d=520 gives 22*230/9920 = 0.510. Layers with no bars keep 0.
                    If dati(no) > 0 Then
                        resf(2 + no * POS_GAP) = dy * resf(no * POS_GAP) / (4 * (bo - resf(1 + no * POS_GAP)))
                    End If
                Next no

                'ロ)
                resf(3) = 0.75 + con_use / 400
                ' Top layers get 0.75 + Fc/400 (Fc 21 gives 0.8025) and bottom layers get 1.
                resf(14) = resf(3)
                resf(25) = 1
                resf(36) = 1

                'ハ)
                resf(4) = 1
                ' resf(4+11i) is 1 for first layers. Indices 15 and 37 are the second layers,
                ' which get 0.6.
                resf(26) = 1

                'ニ)
                resf(15) = 0.6
                resf(37) = 0.6

                'ホ)
                If bar_use_s > 10 Then
                    ' anst is the area of one stirrup leg, taken from hi_bar_data(1) for a
                    ' high-strength bar and from bar_at otherwise.
                    anst = hi_bar_data(1)		'主筋の断面積
                Else
                    anst = bar_at(bar_use_s)	'主筋の断面積
                End If
                anst = 100 * anst
                ' x is the stirrup ratio. Example: 2 legs of D10 (71) at B=300, s=200 gives
                ' 2*71/(300*200) = 0.00237.
                x = dati(4) * anst / (tb * dati(5))
                ' First layers (0 and 2) compare two spacing ratios and keep the smaller one in
                ' resf(7+11i); resf(8+11i) takes the formula that matches the chosen case. Second
                ' layers are computed only when they have bars and have a single ratio.
                For no = 0 To 3
                    If no = 0 Or no = 2 Then
                        '上端筋・下端筋
                        resf(5 + no * POS_GAP) = (datf(0) - dati(no) * dy) / (dati(no) * dy)
                        ' Uses the d1tak from the bottom-bar bar_dtf call: 1.4142 * (2*d1tak) -
                        ' dy, divided by dy.
                        resf(6 + no * POS_GAP) = (1.4142 * (d1tak + d1tak) - dy) / dy
                        If resf(6 + no * POS_GAP) > resf(5 + no * POS_GAP) Then
                            'dy/(dty+(d1) >= 1.0
                            resf(7 + no * POS_GAP) = resf(5 + no * POS_GAP)
                            resf(8 + no * POS_GAP) = (56 + (47 * dati(4)) / dati(no)) * (resf(5 + no * POS_GAP) + 1.0) * x
                        Else
                            'dy/(dty+(d1) < 1.0
                            resf(7 + no * POS_GAP) = resf(6 + no * POS_GAP)
                            resf(8 + no * POS_GAP) = (146 * anst) / (dy * dati(5))
                        End If
                    ElseIf dati(no) > 0 Then
                        'その他の筋（サイド等）
                        resf(5 + no * POS_GAP) = (datf(0) - dati(no) * dy) / (dati(no) * dy)
                        resf(7 + no * POS_GAP) = resf(5 + no * POS_GAP)
                        resf(8 + no * POS_GAP) = 103 * (resf(5 + no * POS_GAP) + 1.0) * x
                    End If

                    If dati(no) > 0 Then
                        ' τbu = (0.086*resf(7) + 0.11)*sqrt(Fc) + resf(8), and the next line
                        ' scales it by resf(3)*resf(4). For a second layer these are resf(3) (or 1
                        ' at the bottom) and 0.6.
                        resf(9 + no * POS_GAP) = (0.086 * resf(7 + no * POS_GAP) + 0.11) * Math.Sqrt(con_use) + resf(8 + no * POS_GAP)
                        resf(9 + no * POS_GAP) = resf(3 + no * POS_GAP) * resf(4 + no * POS_GAP) * resf(9 + no * POS_GAP)

                        '*** (1-4) ***
                        If resf(2 + no * POS_GAP) > 0.001 Then
                            ' The ratio τbu/τf is formed only when τf exceeds 0.001. Otherwise it
                            ' stays 0, which beam_dsp flags as below 1.
                            resf(10 + no * POS_GAP) = resf(9 + no * POS_GAP) / resf(2 + no * POS_GAP)
                        End If
                    End If
                Next no

                '***（２）曲げ***

                '*** 主筋の全断面積短期容許引張り応力度（主筋により決まるせん断応力） ***
                'イ)
                If bar_use_s > 10 Then
                    ' From here d1tak and dty are reused for the stirrup bar, replacing the
                    ' main-bar values used in the bond part.
                    d1tak = hi_bar_data(0)			    '組み込み径
                    dty = hi_bar_data(3)			    'ふし付き鉄筋の断面積
                Else
                    d1tak = gbar(bar_use_s)	    		'組み込み径
                    dty = bar_ft(kei_mat(bar_use_s), 1)	    'ふし付き鉄筋の断面積
                End If
                ' The long/short factor applies here only: dty 100 becomes 110 for short term.
                dty = kz1 * dty
                'ロ)
                d1tak = dt_s + d1tak				    'かぶり厚+スタラップの組み込み径

                'ハ)-1 せいの決定
                If dati(10) = 0 Then
                    ' tana is the width left after the slab condition. Example: B=300 and d1tak=54
                    ' give 300, 246 or 192 for dati(10) = 0, 1 or other.
                    tana = tb					'両側付
                ElseIf dati(10) = 1 Then
                    tana = tb - d1tak			    '片側付
                Else
                    tana = tb - d1tak - d1tak		        '両側付無し
                End If

                'ハ)-2 有効せいの決定
                j = D - d1tak - d1tak

                'ハ)-3 有効応力度比の決定
                kst = x * tb / tana

                'ハ)-4 スタラップの間隔
                If dati(4) = 2 Then
                    ' With two legs the spacing is the whole width; with n legs it is tana/(n-1).
                    ' The check dati(4)>=2 rules out division by zero.
                    L0 = tana			            '2本の場合
                Else
                    L0 = tana / (dati(4) - 1)		'3本以上の場合
                End If

            '*** せん断 ***

            '*** せん断負担係数の決定 ***
            '	*** (1) 降伏ヒンジの幅によるもの ****
                If dati(9) = 0 Then
                    ' a_st is 0, 0.02, or 1/datf(4) for dati(9)=2. A denominator of 50 gives the
                    ' same 0.02 as mode 1.
                    a_st = 0
                ElseIf dati(9) = 1 Then
                    a_st = 0.02
                Else
                    a_st = 1 / datf(4)
                End If

                'イ)
                j1 = 2 - 20.0 * a_st				'1.0の場合
                ' j1 = 2 - 20*a_st, floored at 0: a_st=0.02 gives 1.6, and a_st=0.1 gives -0,
                ' which is clipped to 0.
                If j1 < 0 Then
                    j1 = 0
                End If

                'ロ)
                ds0 = 0.7 - con_use / 200.0		'短期容許せん断応力度
                ' ds0 = 0.7 - Fc/200 (Fc 21 gives 0.595). ds = (1 - 20*a_st)*ds0, e.g. 0.6*0.595 =
                ' 0.357, and it reaches 0 once a_st is 0.05 or more.
                ds = (1 - 20.0 * a_st) * ds0		'0.002ξtの場合
                ' At this point j holds D - 2*d1tak, no longer the bar centroid, e.g. 600 - 108 =
                ' 492.
                If ds < 0 Then
                    ds = 0
                End If

                '（３）破壊の検定

                '＊＊＊ せん断検定 ＊＊＊
                '*** せん断ひび割れ時のせん断力(Vsc) 破壊の検定y1) ***
                y1 = 1 - dati(5) / (2.0 * j) - L0 / (4.0 * j)

                '　　　梁せい / 内のり長さ
                If (bo / D) > 1.5 Then
                    ' z1 depends on bo/D. bo=3000 and D=600 give ratio 5 > 1.5, so z1 =
                    ' 0.9*600/6000 = 0.09. A ratio of 1.5 or less uses (sqrt(bo²+D²) - bo)/D
                    ' instead.
                    z1 = 0.9 * D / (2 * bo)
                Else
                    z1 = (Math.Sqrt(bo * bo + D * D) - bo) / D
                End If

                ' Three candidate strengths are formed; the smallest one becomes Vu in resf(53).
                ' y1 must not be 0 here, since it divides; with s=200, L0=300 and j=492, y1 = 1 -
                ' 0.203 - 0.152 = 0.645.
                baa = j1 * kst * dty * tana * j + (ds * con_use - 5 * kst * dty / y1) * tb * D * z1 / 2
                bac = (y1 * ds * con_use + kst * dty) * tana * j / 3
                bab = y1 * ds * con_use * tana * j / 2					                    'b

                'スリット梁の場合
                If dati(POS_GAP) = 1 Then
                    ' x is reused here as a length, 30 + 10*bar_use (bar_use 4 gives 70). kst
                    ' already holds the stirrup ratio, so the old x is no longer needed.
                    x = (30 + 10 * bar_use)					'10(db/σt)に丸める
                    ' anst is reused as the summed bond force of both top layers: τbu times length
                    ' times bar count for each layer.
                    anst = resf(9) * x * dati(0) + resf(9 + POS_GAP) * x * dati(1)		'上端筋
                    ' The bond force is reduced by (1 - 10 Rp) only when yield hinges exist
                    ' (dati(8) 0 or 1). In the slit case baa comes from the top bars, bac from the
                    ' bottom bars, and bab is unchanged.
                    If dati(8) < 2 Then
                        anst = (1 - 10.0 * a_st) * anst
                    End If
                    baa = anst * j + (ds * con_use - 2.0 * anst / (y1 * tana)) * tb * D * z1 / 2	        'スリット梁
                    ' The bottom-bar sum is built the same way, from the τbu values at resf(31)
                    ' and resf(42).
                    anst = resf(9 + 2 * POS_GAP) * x * dati(2) + resf(9 + 3 * POS_GAP) * x * dati(3)		        '下端筋
                    If dati(8) < 2 Then
                        anst = (1 - 10.0 * a_st) * anst
                    End If
                    bac = anst * j + (ds * con_use - 2.0 * anst / (y1 * tana)) * tb * D * z1 / 2	        'スリット梁
                End If

                ' resf(44..52) are kept for the printed and exported reports; beam_dsp, beam_181
                ' and beam_191 read indices 45, 47, 48 and 49.
                resf(44) = kst		'レポート用データ
                resf(45) = j1		'レポート用データ
                resf(46) = ds0		'レポート用データ
                resf(47) = ds		'レポート用データ
                resf(48) = y1		'レポート用データ
                resf(49) = z1		'レポート用データ

                resf(50) = baa		'レポート用デ－タ
                resf(51) = bac		'レポート用デ－タ
                resf(52) = bab		'レポート用デ－タ
                ' The nested comparison keeps the minimum of baa, bac and bab. On a tie the later
                ' candidate wins, which gives the same value.
                If baa < bac Then
                    If baa < bab Then
                        'ba
                        resf(53) = baa
                    Else
                        'bd
                        resf(53) = bab
                    End If
                Else
                    If bac < bab Then
                        'bb
                        resf(53) = bac
                    Else
                        'bd
                        resf(53) = bab
                    End If
                End If
                ' A negative minimum is floored to 0 before the 0.001 scale, so Vu is never
                ' negative. The reports label it kN.
                If resf(53) < 0 Then
                    resf(53) = 0
                End If
                resf(53) = 0.001 * resf(53)
                ' Vu/Q is formed only when |Q| > 0.01. Otherwise resf(54) stays 0, which beam_dsp
                ' flags as below 1.
                If System.Math.Abs(datf(3)) > 0.01 Then
                    resf(54) = resf(53) / System.Math.Abs(datf(3))	    'Q
                End If

                '＊＊＊曲げひび割れ時のせん断力(Vfc) 破壊の検定) ***
                resf(55) = 0.33 * Math.Sqrt(con_use) * tb * D / 1.5
                ' Vc = 0.33*sqrt(Fc)*B*D/1.5, then times 0.001. Example: Fc 21, B 300, D 600 give
                ' about 181467, stored as 181.5.
                resf(55) = 0.001 * resf(55)

                ' ret is set to 1 only here, so every early branch returns 0.
                ret = 1							            '成功リターン
            End If
        End If
        Return ret
    End Function


    ''' <summary>
    ''' Returns in dt the centroid distance from the face of n1 first-layer bars and n2 second-layer
    ''' bars; d1 and d2 return the two layer distances. Example: dt_s 40, stirrup gbar 14, main bar
    ''' D22 (gbar 25, ybar 22) give d1 = 40+14+12.5 = 66.5 and d2 = 66.5+33+25 = 124.5. With n1=3
    ''' and n2=2, dt = (199.5+249)/5 = 89.7.
    ''' </summary>
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByRef dt As Single, ByRef d1 As Single, ByRef d2 As Single)
        Dim gbar1 As Single

        '組み込み径
        If bar_use_s > 10 Then
            gbar1 = hi_bar_data(0)
        Else
            gbar1 = gbar(bar_use_s)
        End If

        d1 = dt_s + gbar1 + 0.5 * gbar(bar_use)
        d2 = 1.5 * ybar(bar_use)
        ' The clear gap between layers is at least 31.25. 1.5*ybar falls below that for ybar 19 or
        ' smaller (1.5*19 = 28.5).
        If d2 < 31.25 Then
            d2 = 31.25
        End If
        d2 = d1 + d2 + gbar(bar_use)

        ' With no second layer the centroid is simply d1, so the weighted average is skipped.
        If n2 > 0 Then
            dt = (n1 * d1 + n2 * d2) / (n1 + n2)					'n1とn2の距離和
        Else
            dt = d1
        End If

    End Sub

    '--- SAVE DATA
    Public Function beam_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        ' With flag 0 the record is calculated first and nothing is written if beam_150 fails;
        ' flag 1, used by beam_200, writes the arrays as given. dati and kei_mat go out as 2-byte
        ' Shorts, so each value must fit in a Short, or the narrowing assignment throws. Returns 1
        ' after writing.
        Dim i As Integer
        Dim no As Short

        '演算して結果をファイルに書き込み

        'データチェック＆演算
        If flag = 0 Then
            If beam_150(datf, dati, resf, kei_mat) = 0 Then
                beam_170 = 0
                Exit Function
            End If
        End If

        ' File number 1 is also used by beam_ref, so neither may run while the other has the file
        ' open.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        'タイトル書きこみ
        Call title_fil(title, 0, (n - 1) * datsize + 1)

        'データ書き込み
        For i = 0 To Dn
            ' FilePut without a record number continues from the position left after title_fil,
            ' which is given the slot start, e.g. 907 for record 3. The write order here must
            ' match beam_ref exactly.
            FilePut(1, datf(i))
        Next i

        For i = 0 To Sn
            no = dati(i)
            FilePut(1, no)
        Next i

        For i = 0 To Rn
            FilePut(1, resf(i))
        Next i

        ' One material index per bar size, 0 to 10.
        For i = 0 To 10
            no = kei_mat(i)
            FilePut(1, no)
        Next i

        FileClose(1)

        Return 1

    End Function

    ''' <summary>
    ''' Reads record n in the same order beam_170 wrote it; the shorts are widened back into dati
    ''' and kei_mat. No calculation is done, and the function returns 1 whenever it returns at all,
    ''' since file errors propagate as exceptions.
    ''' </summary>
    Public Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim i As Integer
        Dim no As Short

        ' Opens for reading only, so FilWrk must already exist.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        '一括読みこみ
        'ファイル位置セット

        'タイトルファイル読みこみ
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        'データ読み込み
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i

        For i = 0 To Sn
            FileGet(1, no)
            dati(i) = no
        Next i

        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i

        For i = 0 To 10
            FileGet(1, no)
            kei_mat(i) = no
        Next i

        FileClose(1)

        Return 1

    End Function


    ''' <summary>
    ''' Gives a fresh record: cover 40, Fc 21, 2 top and 2 bottom bars, 2 stirrups at 200, main bar
    ''' index 4, Rp mode 1, everything else 0. B, D and the length stay 0, so beam_150 rejects the
    ''' record until they are entered. kei_mat is left as it is.
    ''' </summary>
    Public Sub beam_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer)
        Dim i As Integer

        For i = 0 To Dn
            datf(i) = 0
        Next

        datf(5) = 40
        datf(6) = 21
        For i = 0 To Sn
            If i = 0 Or i = 2 Or i = 4 Then
                dati(i) = 2
            Else
                dati(i) = 0
            End If
        Next i

        dati(5) = 200
        dati(6) = 4
        dati(9) = 1

        For i = 0 To Rn
            resf(i) = 0
        Next i

        title = ""

    End Sub

    ''' <summary>
    ''' Turns one record's results into the display strings in m_dsp and sets dsp_flag wherever a
    ''' ratio is below 1. max_dsp must not exceed the bounds of m_dsp or dsp_flag.
    ''' </summary>
    Public Sub beam_dsp(ByVal dati() As Integer, ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim i As Integer

        '[16] 結果表示
        '結果表示文字列
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next

        ' When neither first layer has a bond factor, the record has no results and every cell
        ' stays empty.
        If resf(0) < 0.001 And resf(22) < 0.001 Then
            Exit Sub
        End If

        'D,m,nd,x,kst,dty,j,j1,x,l0,l_st
        For i = 0 To 3
            If dati(i) > 0 Then
                ' Each cell holds two values separated by vbLf, so each prints on two lines.
                m_dsp(0 * 4 + 4 * i) = Format(resf(2 + i * POS_GAP), "##0.000") & vbLf & Format(resf(0 + i * POS_GAP), "####0")
                m_dsp(1 + i * 4) = Format(resf(9 + i * POS_GAP), "##0.000") & vbLf & Format(resf(i * POS_GAP + 3), "##0.000")
                m_dsp(2 + i * 4) = Format(resf(7 + i * POS_GAP), "##0.000") & vbLf & Format(resf(8 + i * POS_GAP), "##0.000")
                m_dsp(3 + i * 4) = Format(resf(10 + i * POS_GAP), "##0.00")

                ' Flags a bond ratio τbu/τf below 1 in the fourth cell of that layer.
                If resf(10 + i * POS_GAP) < 1 Then
                    '0》τbu/τf  となる場合
                    dsp_flag(3 + 4 * i) = 1
                End If
            End If
        Next i
        ' Cells 16 to 19 hold μ/ν, λ/tanθ, Vu and Vc.
        m_dsp(16) = Format(resf(45), "##0.000") & vbLf & Format(resf(47), "##0.000")
        m_dsp(17) = Format(resf(48), "##0.000") & vbLf & Format(resf(49), "##0.000")
        m_dsp(18) = Format(resf(53), "######0")
        m_dsp(19) = Format(resf(55), "######0")
        m_dsp(MAX_RESF) = Format(resf(54), "##0.00")

        ' Flags Vu/Q below 1; it also fires when Q was 0 and resf(54) stayed 0.
        If resf(54) < 1 Then
            '0》vu/Q  となる場合
            dsp_flag(MAX_RESF) = 1
        End If

    End Sub

    '--- PRINT
    Public Function beam_180(ByVal g As Graphics) As Integer
        ' Prints one page of records, starting at pr_data_count. It returns the next record number
        ' when the page is full, or 0 when everything is printed or a record cannot be read;
        ' beam_pdf loops on this return value.
        Dim i As Integer
        Dim datf(14) As Single
        Dim dati(19) As Integer
        Dim resf(69) As Single
        Dim flag As Integer
        Dim kei_mat(10) As Integer
        Dim title As String            'タイトル
        Dim page_count As Integer     	'全ページの合計
        Dim data_count As Integer     	'全データの数

        '*** データ一括印刷プログラム ***

        page_count = pr_page_count
        ' page_count and data_count are snapshots of the module print state taken at the start of
        ' the page.
        data_count = pr_data_count

        cur_x = origin_x
        cur_y = origin_y

        Call pr_page(g, page_count)
        ' The caption is printed on the first page only.
        If page_count = 1 Then
            Call pr_caption_print(g)
        End If

        Dim pl_cnt As Integer = 0
        Dim ln_cnt As Integer = 0
        Dim y_no As Integer

        ' y_no is the last record to print: counter for all records, or the highest index with
        ' onoff = 1 when only some are selected.
        If pr_some_data = 0 Then
            y_no = counter
        Else
            y_no = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    y_no = i
                End If
            Next i
        End If

        ' Records fill a block of pr_yn rows, then a second block (pl_cnt=1) unless pr_xn is 1.
        ' Example: pr_xn=2, pr_yn=3, start 1: records 1–3 go in block 0 and 4–6 in block 1, and
        ' the function returns 7.
        For i = data_count To y_no
            flag = 1
            If pr_some_data = 1 Then
                flag = onoff(i)
            End If
            If flag Then
                If beam_ref(datf, dati, resf, title, kei_mat, i) > 0 Then
                    Call beam_181(g, datf, dati, resf, title, kei_mat)

                    ln_cnt = ln_cnt + 1
                    ' A full block ends the page only when more records remain (i < y_no); on the
                    ' last record the loop just finishes and returns 0.
                    If i < y_no And ln_cnt = pr_yn Then
                        ln_cnt = 0

                        'プリント制御
                        If pr_xn = 1 Or pl_cnt = 1 Then
                            Return i + 1
                        End If
                        pl_cnt = 1
                    End If

                    'プリント位置変数の設定
                    Call pr_set_info(pl_cnt, ln_cnt)
                Else
                    ' A failed read ends the whole print by returning 0.
                    Return (0)
                End If
            End If

        Next i
        Return (0)

    End Function

    ''' <summary>
    ''' Draws one record at the current print position: title, frame, four text lines, a bond table
    ''' with one row per layer (rows 6–9), shear lines on rows 10–12, then the grid. x positions are
    ''' in character widths (chrx) and y positions in line heights (line_h).
    ''' </summary>
    Private Sub beam_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim m(9) As String
        Dim str As String
        Dim j As Integer
        Dim i As Integer
        Dim font As New Font(pr_font_name, pr_font_size1)

        'タイトル印刷と枠の印刷
        pr_scale_x = 1 : pr_scale_y = 1
        ' The print scale is reset to 1 before drawing each record.
        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        'データ印刷
        '断面
        m(0) = "梁断面: " & float_to_str(datf(0), 0) & " x " & float_to_str(datf(1), 0)
        m(1) = ", 内のり長さ: " & Format(datf(2), "##0.00") & "m"
        m(2) = ", スラブの取付き: "
        If dati(10) = 0 Then
            m(3) = "両側"
        ElseIf dati(10) = 1 Then
            m(3) = "片側"
        Else
            m(3) = "なし"
        End If
        Call pr_print1(g, font, 1, 2, m(0) & m(1) & m(2) & m(3))
        '主筋
        str = bar_d_c(dati(6))
        For i = 0 To 1
            ' Integer counts become strings implicitly, e.g. 3 first-layer and 2 second-layer bars
            ' give "3/2-D22".
            m(i) = dati(2 * i)
            If dati(2 * i + 1) > 0 Then
                m(i) = m(i) & "/" & dati(2 * i + 1)
            End If
            m(i) = m(i) & "-" & str
        Next
        'ST.
        If dati(7) > 10 Then
            str = hi_bar_name
        Else
            str = bar_d_c(dati(7))
        End If
        ' Gives the form "2-D13@200": legs, bar name and spacing.
        m(2) = dati(4) & "-" & str & "@" & dati(5)
        Call pr_print1(g, font, 2, 2, "上端筋 " & m(0) & ", 下端筋 " & m(1) & ", ST. " & m(2))

        '材料の種類
        m(0) = "Fc" & float_to_str(datf(6), 0)
        ' kei_mat is indexed by bar size and returns the index into bar_m_c.
        m(1) = bar_m_c(kei_mat(dati(6))) & "(主筋)"
        If dati(7) > 10 Then
            str = "高強度筋"
        Else
            str = bar_m_c(kei_mat(dati(7)))
        End If
        m(2) = str & "(ST.)"
        m(0) = "コンクリート " & m(0) & ", 鉄筋 " & m(1) & ", " & m(2)

        'コンクリート強度と鉄筋材料名
        Call pr_print1(g, font, 3, 2, m(0))

        '降伏ヒンジの位置
        m(0) = " ( 降伏ヒンジの位置: "
        If dati(8) = 0 Then
            m(1) = "両端"
        ElseIf dati(8) = 1 Then
            m(1) = "一端のみ"
        Else
            m(1) = "なし"
        End If
        m(1) = m(1) & " )"
        Call pr_print1(g, font, 4, 2, "付着強度(N/mm2)" & m(0) & m(1))

        'データ印刷
        '項目（１）
        Call pr_print4(g, font, 5, 16, "d", 20, "⊿σ", 26, "τf", 34, "bsi")
        ' The header columns 16 to 67 line up with the vertical grid lines drawn at the end.
        Call pr_print4(g, font, 5, 41, "bci", 48, "kst", 54, "αt", 61, "τbu")
        Call pr_print1(g, font, 5, 67, "τbu/τf")
        For i = 0 To 3
            '項目
            If i = 0 Then
                m(0) = "上端一段筋"
            ElseIf i = 1 Then
                m(0) = "上端二段筋"
            ElseIf i = 2 Then
                m(0) = "下端一段筋"
            Else
                m(0) = "下端二段筋"
            End If
            ' Clearing m(1..9) lets layers without bars print as blank rows; bci (m(5)) exists for
            ' first layers only.
            For j = 1 To 9
                m(j) = ""
            Next j

            If dati(i) > 0 Then
                Call num_out_50(resf(1 + i * POS_GAP), m(1))
                Call num_out_60(resf(0 + i * POS_GAP), m(2))
                Call num_out_33(resf(2 + i * POS_GAP), m(3))
                Call num_out_33(resf(5 + i * POS_GAP), m(4))
                If i = 0 Or i = 2 Then
                    Call num_out_33(resf(6 + i * POS_GAP), m(5))
                End If
                Call num_out_33(resf(8 + i * POS_GAP), m(6))
                Call num_out_33(resf(3 + i * POS_GAP), m(7))
                Call num_out_33(resf(9 + i * POS_GAP), m(8))
                Call num_out_32(resf(10 + i * POS_GAP), m(9))
            End If

            Call pr_print4(g, font, 6 + i, 2, m(0), 13, m(1), 18, m(2), 24, m(3))
            Call pr_print4(g, font, 6 + i, 31, m(4), 38, m(5), 45, m(6), 52, m(7))
            Call pr_print2(g, font, 6 + i, 59, m(8), 68, m(9))

        Next i

        '項目(２)
        m(0) = "せん断ひび割れ強度(kN) Vc = " & float_to_int_to_str(resf(55))
        ' Vc and Vu are printed as integers through float_to_int_to_str.
        Call pr_print1(g, font, 10, 2, m(0))

        If dati(POS_GAP) = 0 Then
            m(0) = "せん断強度"
        Else
            m(0) = "付着破壊を考慮したせん断強度"
        End If
        m(0) = m(0) + "(kN) Vu = "
        m(0) = m(0) & float_to_int_to_str(resf(53))
        ' Q and Vu/Q are added only when a positive Q was entered.
        If datf(3) > 0.01 Then
            m(1) = ", Q = " & float_to_int_to_str(datf(3))
            m(1) = m(1) & ", Vu/Q = " & Format(resf(54), "##0.00")
        Else
            m(1) = ""
        End If

        Call pr_print1(g, font, 11, 2, m(0) & m(1))

        If dati(9) = 0 Then
            m(0) = "Rp = 0"
        ElseIf dati(9) = 1 Then
            m(0) = "Rp = 1/50"
        Else
            m(0) = "Rp = 1/" & float_to_str(datf(4), 0)
        End If
        m(1) = ", μ = " & Format(resf(45), "##0.000")
        m(2) = ", ν = " & Format(resf(47), "##0.000")
        m(3) = ", λ = " & Format(resf(48), "##0.000")
        m(4) = ", tanθ = " & Format(resf(49), "##0.000")
        Call pr_print1(g, font, 12, 2, "( " & m(0) & m(1) & m(2) & m(3) & m(4) & " )")

        '枠の印刷
        For i = 0 To 5
            ' Draws horizontal rules on rows 5 to 10 and vertical rules spanning rows 5 to 10,
            ' which box the header and the four layer rows.
            Call pr_line(g, 0, (5 + i) * line_h, pr_xw * chrx, (5 + i) * line_h, 0, 1)
        Next
        Call pr_line(g, 14 * chrx, 5 * line_h, 14 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 19 * chrx, 5 * line_h, 19 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 25 * chrx, 5 * line_h, 25 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 32 * chrx, 5 * line_h, 32 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 39 * chrx, 5 * line_h, 39 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 46 * chrx, 5 * line_h, 46 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 53 * chrx, 5 * line_h, 53 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 60 * chrx, 5 * line_h, 60 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 67 * chrx, 5 * line_h, 67 * chrx, 10 * line_h, 0, 1)
        ' The font was created locally for this record and is released here.
        font.Dispose()

    End Sub

    ''' <summary>
    ''' Writes every record 1..counter as a Record element under the root in XmlFileName (file
    ''' number 2), then optionally turns the XML into HTML through a stylesheet. The element layout
    ''' written by beam_191 is the one beam_201 reads back.
    ''' </summary>
    Public Sub beam_190(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim i As Integer
        Dim ln As String        'XMLファイル
        Dim root As String
        Dim xsl_name As String
        Dim xsl_full As String
        Dim htm As String

        ln = XmlFileName
        root = XmlRootName

        ' File number 2 keeps this output open while beam_ref reopens file 1 for each record.
        FileOpen(2, ln, OpenMode.Output)

        Call PutDeclare()
        Call PutTagOpen(root, "", -1)

        For i = 1 To counter
            ' beam_ref fills the passed arrays, so after the loop they hold the last record rather
            ' than the caller's data.
            If beam_ref(datf, dati, resf, title, kei_mat, i) > 0 Then
                Call PutTagOpen("Record", "", 0)
                Call beam_191(datf, dati, resf, title, kei_mat)
                Call PutTagClose("Record", 0)
            End If
        Next

        Call PutTagClose(root, -1)
        FileClose(2)

        'Htmライン出力
        If bMakeHtm Then
            htm = HtmFileName

            If bSampleXsl Then
                ' The sample sheet name comes from job_id, e.g. job_id 7 gives "Sample_R07.Xsl".
                xsl_name = "Sample_R" & Format(job_id, "00") & ".Xsl"
                xsl_full = xsl_path & "\" & xsl_name
                ' A missing sample sheet stops only the HTML step; the XML has already been
                ' written.
                If Not System.IO.File.Exists(xsl_full) Then
                    Call err_200("スタイルシート " & xsl_name & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                xsl_full = XslFileName
            End If

            Call ExportHtm(ln, xsl_full, htm)
        End If


    End Sub
    ''' <summary>
    ''' Writes one record's child elements. beam_201 matches these names and ID attributes when
    ''' reading, so a renamed element or attribute is silently ignored on import. Q is written only
    ''' when it exceeds 0.1; otherwise import leaves it at the 0 from beam_init.
    ''' </summary>
    Private Sub beam_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim i As Integer
        Dim str As String
        Dim buf(35) As String
        Dim head(3) As String
        Dim j As Integer
        Dim k As Integer
        Dim pr_flg As Integer
        Dim attr As String
        Dim nn As Integer

        head(0) = "上端一段筋"
        head(1) = "上端二段筋"
        head(2) = "下端一段筋"
        head(3) = "下端二段筋"

        'タイトル
        Call PutElement("Name", "", title, 1, 0)

        'データ印刷
        '断面
        Call PutElement("B", "", float_to_int_to_str(datf(0)), 1, 0)
        Call PutElement("D", "", float_to_int_to_str(datf(1)), 1, 0)
        Call PutElement("L", "", Format(datf(2), "##0.00"), 1, 0)
        ' The Rp text is "0", "1/50" or "1/<datf(4)>", which are exactly the three forms beam_201
        ' decodes.
        If datf(3) > 0.1 Then			'せん断力
            Call PutElement("Q", "", float_to_int_to_str(datf(3)), 1, 0)
        End If
        If dati(9) = 0 Then
            str = "0"
        ElseIf dati(9) = 1 Then
            str = "1/50"
        Else
            str = "1/" & float_to_str(datf(4), 0)
        End If
        Call PutElement("Rp", "", str, 1, 0)

        '主筋
        str = bar_d_c(dati(6))
        For i = 0 To 1
            buf(i) = dati(2 * i)
            If dati(2 * i + 1) > 0 Then
                buf(i) = buf(i) & "/" & dati(2 * i + 1)
            End If
            buf(i) = buf(i) & "-" & str
        Next
        ' The bar elements must precede 主筋材料 and スタラップ筋材料, because beam_201 uses the dati(6) and
        ' dati(7) read from them to index kei_mat.
        Call PutElement("上端主筋", "", buf(0), 1, 0)
        Call PutElement("下端主筋", "", buf(1), 1, 0)
        'ST.
        If dati(7) > 10 Then
            str = hi_bar_name
        Else
            str = bar_d_c(dati(7))
        End If
        buf(0) = dati(4) & "-" & str & "@" & dati(5)
        Call PutElement("ST", "", buf(0), 1, 0)

        If dati(8) = 0 Then					'降伏ヒンジの位置
            str = "両端"
        ElseIf dati(8) = 1 Then
            str = "一端"
        Else
            str = "なし"
        End If
        attr = MakeStrProp("ID", dati(8))
        Call PutElement("降伏ヒンジの位置", attr, str, 1, 0)

        If dati(10) = 0 Then
            str = "両側"
        ElseIf dati(10) = 1 Then
            str = "片側"
        Else
            str = "なし"
        End If
        attr = MakeStrProp("ID", dati(10))
        Call PutElement("スラブの取付き", attr, str, 1, 0)

        If dati(POS_GAP) = 0 Then
            str = "なし"
        Else
            str = "あり"
        End If
        attr = MakeStrProp("ID", dati(POS_GAP))
        Call PutElement("付着破壊の考慮", attr, str, 1, 0)

        '材料定数
        str = "Fc" & Format(Int(datf(6) + 0.1), "####")
        ' Int(datf(6)+0.1) absorbs small float errors: 20.95 gives Fc21.
        Call PutElement("コンクリート材料", "", str, 1, 0)

        attr = MakeStrProp("ID", kei_mat(dati(6)))
        Call PutElement("主筋材料", attr, bar_m_c(kei_mat(dati(6))), 1, 0)

        ' A high-strength stirrup writes ID 3, and beam_201 ignores that ID when dati(7) > 10.
        If dati(7) > 10 Then
            nn = 3
            str = hi_bar_name
        Else
            nn = kei_mat(dati(7))
            str = bar_m_c(nn)
        End If
        attr = MakeStrProp("ID", nn)
        ' The cover is carried as an attribute of the stirrup material, not as an element of its
        ' own.
        attr = attr & MakeStrProp("かぶり厚", float_to_int_to_str(datf(5)))
        Call PutElement("スタラップ筋材料", attr, str, 1, 0)

        '項目（１）
        For i = 0 To 3
            '項目
            k = 9 * i
            ' Nine cells per layer at buf(9i..9i+8) fill buf(0..35). Clearing them first leaves
            ' empty cells for layers without bars.
            For j = 0 To 8
                buf(k + j) = ""
            Next j
            If dati(i) > 0 Then
                buf(k) = Format(resf(1 + i * POS_GAP), "######0")
                buf(k + 1) = Format(resf(0 + i * POS_GAP), "######0")
                buf(k + 2) = Format(resf(2 + i * POS_GAP), "###0.000")
                buf(k + 3) = Format(resf(5 + i * POS_GAP), "###0.000")
                If i = 0 Or i = 2 Then
                    buf(k + 4) = Format(resf(6 + i * POS_GAP), "###0.000")
                End If
                buf(k + 5) = Format(resf(8 + i * POS_GAP), "###0.000")
                buf(k + 6) = Format(resf(3 + i * POS_GAP), "###0.000")
                buf(k + 7) = Format(resf(9 + i * POS_GAP), "###0.000")
                buf(k + 8) = Format(resf(10 + i * POS_GAP), "###0.00")
            End If

        Next i

        '節点はすべて出力する
        For i = 0 To 3

            ' A Place element is written for all four layers; Status 0 marks a layer with no bars
            ' and no children.
            If dati(i) > 0 Then
                pr_flg = 1
            Else
                pr_flg = 0
            End If

            attr = MakeStrProp("Status", pr_flg)
            attr = attr & MakeStrProp("Name", head(i))
            Call PutTagOpen("Place", attr, 1)

            If pr_flg Then
                j = 9 * i                               '空白を出力しない為こうする
                Call PutElement("d", "", buf(j), 2, 0)
                Call PutElement("dσ", "", buf(j + 1), 2, 0)
                Call PutElement("τf", "", buf(j + 2), 2, 0)
                Call PutElement("bsi", "", buf(j + 3), 2, 0)
                ' bci exists only for first layers, so an empty cell is skipped instead of written
                ' as an empty element.
                If buf(j + 4) <> "" Then
                    Call PutElement("bci", "", buf(j + 4), 2, 0)
                End If
                Call PutElement("kst", "", buf(j + 5), 2, 0)
                Call PutElement("αt", "", buf(j + 6), 2, 0)
                Call PutElement("τbu", "", buf(j + 7), 2, 0)
                Call PutElement("τbu_τf", "", buf(j + 8), 2, 0)
            End If
            Call PutTagClose("Place", 1)
        Next i

        '項目(２)
        buf(0) = Format(resf(55), "#######0")
        ' These summary lines reuse buf(0..6) after the layer loop has finished with them.
        buf(1) = Format(resf(53), "#######0")
        buf(2) = Format(resf(54), "###0.00")
        buf(3) = Format(resf(45), "###0.000")
        buf(4) = Format(resf(47), "###0.000")
        buf(5) = Format(resf(48), "###0.000")
        buf(6) = Format(resf(49), "###0.000")

        Call PutElement("Vc", "", buf(0), 1, 0)
        Call PutElement("Vu", "", buf(1), 1, 0)
        Call PutElement("Vu_Q", "", buf(2), 1, 0)
        Call PutElement("μ", "", buf(3), 1, 0)
        Call PutElement("ν", "", buf(4), 1, 0)
        Call PutElement("λ", "", buf(5), 1, 0)
        Call PutElement("tanθ", "", buf(6), 1, 0)

    End Sub

    '--- LOAD XML
    Public Function beam_200(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer) As Integer
        ' Rebuilds the work file from XmlFileName. The old file is first copied to FilTmp and
        ' deleted, then each Record is reset, parsed and written with flag 1. Because beam_init
        ' clears resf and beam_201 never sets it, the imported records carry zero results until
        ' they are recalculated. Returns the number of records written.
        Dim reader As System.Xml.XmlTextReader
        Dim cnt As Integer

        cnt = 0

        '*** XML読みこみ実働プログラム ***

        reader = New System.Xml.XmlTextReader(XmlFileName)
        ' With no resolver, external resources the XML refers to are not fetched.
        reader.XmlResolver = Nothing

        ' The backup must exist before deletion so that a failed import can restore it.
        If System.IO.File.Exists(FilWrk) = True Then
            '旧ファイル
            FileCopy(FilWrk, FilTmp)

            '新ファイル作成の為に削除
            System.IO.File.Delete(FilWrk)
        End If

        Try

            Do While reader.Read
                ' Only Record start tags begin a record; everything else at this level is skipped.
                If reader.NodeType = Xml.XmlNodeType.Element And reader.Name = "Record" Then
                    '*** データ入力前処理 ***
                    Call beam_init(datf, dati, resf, title, kei_mat)

                    If beam_201(datf, dati, resf, title, kei_mat, reader) > 0 Then
                        cnt = cnt + 1
                        ' cnt is the 1-based slot number, so records are stored in file order
                        ' starting at slot 1.
                        Call beam_170(datf, dati, resf, title, kei_mat, cnt, 1)
                    End If
                End If
            Loop

        Catch
            ' Any exception, including the one beam_201 rethrows, counts as no records read, which
            ' triggers the restore below.
            cnt = 0

        End Try
        reader.Close()

        If cnt = 0 Then
            Call err_100(80, 0)       'エラー！！ファイルが読めません
            ' The old work file is restored only when it existed before the import.
            If System.IO.File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If

        ' The backup is always removed afterwards, whether the import succeeded or not.
        If System.IO.File.Exists(FilTmp) Then
            '旧ファイル削除（再利用はしない）
            System.IO.File.Delete(FilTmp)
        End If

        Return cnt

    End Function
    ''' <summary>
    ''' tag keeps the most recent element name, so the text of an element is assigned by that name.
    ''' Attributes are read when the element opens.
    ''' </summary>
    Private Function beam_201(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, ByRef reader As System.Xml.XmlTextReader) As Integer
        Dim str As String
        Dim sub_str As String
        Dim k1 As Integer
        Dim tag As String

        '一つのレコードを読む
        Try
            ' Reads up to the closing Record tag and returns 1 there. The end of the stream returns 0;
            ' an exception is reported and passed on to beam_200. Text nodes are matched against the
            ' most recent element name.
            Do While reader.Read
                If reader.NodeType = Xml.XmlNodeType.Element Then
                    tag = reader.Name
                    Select Case tag
                        Case "降伏ヒンジの位置"
                            dati(8) = GetIntAttr(reader, "ID")
                        Case "スラブの取付き"
                            dati(10) = GetIntAttr(reader, "ID")
                        Case "付着破壊の考慮"
                            dati(POS_GAP) = GetIntAttr(reader, "ID")
                        Case "主筋材料"
                            ' Indexes kei_mat with the dati(6) set by the 上端主筋 text, which
                            ' beam_191 writes earlier in the record.
                            kei_mat(dati(6)) = GetIntAttr(reader, "ID")
                        Case "スタラップ筋材料"
                            ' A high-strength stirrup keeps kei_mat unchanged, since dati(7) above
                            ' 10 is outside kei_mat(0..10).
                            If dati(7) <= 10 Then
                                kei_mat(dati(7)) = GetIntAttr(reader, "ID")
                            End If
                            sub_str = reader.GetAttribute("かぶり厚")
                            If Not sub_str Is Nothing Then
                                datf(5) = str_to_float(sub_str)
                            End If
                    End Select
                ElseIf reader.NodeType = Xml.XmlNodeType.Text Then
                    str = reader.Value
                    Select Case tag
                        Case "Name"
                            title = str
                        Case "B"
                            datf(0) = str_to_float(str)
                        Case "D"
                            datf(1) = str_to_float(str)
                        Case "L"
                            datf(2) = str_to_float(str)
                        Case "Q"
                            datf(3) = str_to_float(str)
                        Case "Rp"
                            ' Any other value is taken as "1/n": "1/75" gives k1=1, datf(4)=75 and
                            ' dati(9)=2. Text without "/" leaves the defaults from beam_init.
                            If str = "0" Then
                                dati(9) = 0
                            ElseIf str = "1/50" Then
                                dati(9) = 1
                            Else
                                k1 = str.IndexOf("/")
                                If k1 > 0 Then
                                    sub_str = str.Substring(k1 + 1)
                                    datf(4) = str_to_float(sub_str)
                                    dati(9) = 2
                                End If
                            End If
                        Case "上端主筋"
                            Call get_bar_data1(str, bar_d_c, POS_GAP, dati(0), dati(1), dati(6))
                        Case "下端主筋"
                            Call get_bar_data1(str, bar_d_c, POS_GAP, dati(2), dati(3), dati(6))
                        Case "ST"
                            Call get_bar_data2(str, bar_d_c, POS_GAP, dati(4), dati(7), dati(5))
                        Case "コンクリート材料"
                            ' k1 is reused here as a scratch output argument for
                            ' get_concrete_data.
                            Call get_concrete_data(str, k1, datf(6))
                    End Select
                ElseIf reader.NodeType = Xml.XmlNodeType.EndElement Then
                    If reader.Name = "Record" Then
                        Return 1
                    End If
                End If
            Loop

        Catch
            Call err_100(81, 0)       'エラー！！ファイルが読めない
            ' The exception is rethrown so that beam_200 drops the whole import and restores the
            ' old work file.
            Throw

        End Try

        Return 0

    End Function
    '--- PDF
    Public Sub beam_pdf()

        '全件出力（用紙は１９０×２６０のみ）

        pr_page_count = 1
        ' Printing to PDF always starts at page 1 and record 1.
        pr_data_count = 1
        Call pdf_init()


        ' When either layout count is 0, the function stops before drawing and resets both
        ' counters to 0.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        ' _pdf stays 1 for the whole page loop and is reset before the file is saved.
        _pdf = 1

        Do
            ' beam_180 gets no Graphics and returns the next record to print, or 0 when finished.
            ' A new page is opened only when more records remain, so no blank page is added at the
            ' end.
            pr_data_count = beam_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop

        _pdf = 0
        _c1pdf.Save(PdfFileName)

        ' The saved PDF is opened only on confirmation; a failure to start it is reported but does
        ' not undo the save.
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub

    '　基本データ(I/F Sub)
    Public Sub load_mat1(ByRef kei_mat() As Integer)
        'データセット
        Dim struF As frmMat1
        ' kei_mat is copied into svi1 before the dialog and copied back only on OK, so Cancel
        ' leaves the caller's materials unchanged.
        Dim i As Integer
        Dim frmA As System.Windows.Forms.Form


        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next i

        '位置記憶
        frmA = frmBeamGen.ActiveForm
        struF = New frmMat1
        ' cur_left and cur_top take the active form's position just before the dialog is shown.
        cur_left = frmA.Left
        cur_top = frmA.Top

        'ロード
        If struF.ShowDialog() = DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next i
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here;
        ' every load_* helper does the same.
        struF.Dispose()

    End Sub

    'サンプル用仮データ作成(I/F Sub)
    Public Sub load_mat3()

        ' Same pattern as load_mat1, but with nothing copied in or out.
        Dim struF As frmMat3
        Dim frmA As Form

        frmA = frmBeamGen.ActiveForm
        struF = New frmMat3
        '位置記憶
        cur_left = frmA.Left
        cur_top = frmA.Top

        struF.ShowDialog()
        struF.Dispose()

    End Sub

    Public Sub load_prn_style()
        Dim struF As frmPrnStyle
        Dim frmA As Form

        frmA = frmBeamGen.ActiveForm
        struF = New frmPrnStyle
        '位置記憶
        cur_left = frmA.Left
        cur_top = frmA.Top

        struF.ShowDialog()
        struF.Dispose()

    End Sub
    ''' <summary>
    ''' Returns 1 when the dialog ends with OK and 0 otherwise; load_title, load_delete, load_sort
    ''' and load_exp_xml follow the same rule.
    ''' </summary>
    Public Function load_print_data() As Integer
        Dim struF As frmPrnData
        Dim frmA As Form
        Dim ret As Integer

        frmA = frmBeamGen.ActiveForm
        struF = New frmPrnData
        cur_left = frmA.Left
        cur_top = frmA.Top

        ret = 0
        If struF.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If
        struF.Dispose()

        Return ret

    End Function

    Public Function load_title() As Integer
        Dim struF As frmTitle
        Dim frmA As Form
        Dim ret As Integer

        frmA = frmBeamGen.ActiveForm
        struF = New frmTitle
        cur_left = frmA.Left
        cur_top = frmA.Top

        ret = 0
        If struF.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If
        struF.Dispose()

        Return ret

    End Function
    ''' <summary>
    ''' Here ret is set before the dialog is created; the result is the same as in the other
    ''' helpers.
    ''' </summary>
    Public Function load_delete() As Integer
        Dim struF As frmDelete
        Dim Frm As Form
        Dim ret As Integer

        ret = 0
        Frm = frmBeamGen.ActiveForm
        struF = New frmDelete
        cur_left = Frm.Left
        cur_top = Frm.Top

        If struF.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If

        struF.Dispose()

        Return ret

    End Function

    Public Function load_sort() As Integer
        Dim struF As frmSort
        Dim Frm As Form
        Dim ret As Integer

        ret = 0
        Frm = frmBeamGen.ActiveForm
        struF = New frmSort
        cur_left = Frm.Left
        cur_top = Frm.Top

        If struF.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If

        struF.Dispose()

        Return ret

    End Function
    Public Function load_exp_xml() As Integer
        Dim struF As frmExpXml
        Dim Frm As Form
        Dim ret As Integer

        ret = 0
        Frm = frmBeamGen.ActiveForm
        struF = New frmExpXml
        cur_left = Frm.Left
        cur_top = Frm.Top

        If struF.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If

        struF.Dispose()

        Return ret

    End Function

End Module
