' Computes crack widths of reinforced-concrete beams under bending and keeps each case as a
' fixed-size record in a binary work file. beam_150 validates one case's inputs, gets bar
' positions from bar_dtf and fills the result array, including the stress and moment reached at
' the target width. beam_170 stores a case by record number and beam_ref reads it back with the
' same layout. Those records feed the display strings, page-by-page printing and PDF output, and
' XML export with optional HTML. beam_200 rebuilds the work file from an XML import. ext_def must
' run first, since the calculation reads the bar area table it fills.
Option Strict Off
Option Explicit On 

Public Module Beam
	
	'=' 各種定数 ( データ数定数 )
    Public Const Dn As Integer = 14 'データ数
	''' <summary>
	''' Dn, Sn and Rn are used as inclusive upper bounds in every loop here, so one case holds Dn+1
	''' = 15 Singles, Sn+1 = 10 integers and Rn+1 = 20 Doubles, and callers must size their arrays
	''' to at least that.
	''' </summary>
	Public Const Sn As Integer = 9 '入力値の数
	Public Const Rn As Integer = 19 '計算結果の数
	
	'=' 各種定数 ( データ格納幅定数 )
    Public Const MAX_RESF As Integer = 7 '計算結果
    Public Const MAX_DATF As Integer = 5 '実数値データ
    Public Const MAX_DATI As Integer = 3 '配筋およびその他整数データ
    ''' <summary>
    ''' Length in bytes of one work-file record, handed to SRC6Mod.datsize by ext_def. The numeric
    ''' fields written by beam_170 take 15×4 + 10×2 + 20×8 = 240 bytes of it.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 291
	
	'=' フォームクラスの宣言
    Public frmMain As frmBeamCr
	
	'=' 各種変数
    Public bar_m_c(3) As String '主筋強度
    Public bar_d_c(11) As String '主筋径
    Public con_use As Single '被りコンクリート
    Public con_g As Single 'コンクリート強度
    Public con_mat As Integer 'コンクリート強度
    Public bar_ft(3, 2) As Single '主筋引張強度 ( n, 0:L 1:LL 2:LLL )
    Public bar_at(11) As Single '主筋断面積
    Public kei_ft(9, 2) As Single 'あばら筋引張強度 ( n, 0:L 1:LL 2:LLL )
    Public at_n(11) As String
    Public stl_c(5) As String
    Public stl_f(5) As Single '鉄骨鋼種
    Public stl_mat As Integer
    Public stl_40(5) As Single
    Public blt_n As Integer '鉄骨孔数
    Public blt_c(4) As String
    Public blt_r(4) As Single '鉄骨孔半径
    Public blt_d As Integer '鉄骨孔径
    Public blt_p As Integer '鉄骨孔位置 ( 0: 端部他, 1: 中央 )
    Public blt_h As Single '鉄骨孔高さ中心
    Public htb_c(2) As String
    Public htb_mat As Integer
    Public m_dsp(7) As String '表示文字列
	
	'=' メイン関数
	<System.STAThread()> _
	Public Sub Main()

        '=' ユーザー認証
        If get_user_info() = False Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

		'=' ビジュアル効果を有効にする
		System.Windows.Forms.Application.EnableVisualStyles()

		'=' メインフォームを表示
        System.Windows.Forms.Application.Run(New frmBeamCr)

	End Sub
	
	'=
	'= 各種定数の定義
	'=
	Public Sub ext_def()
		'=' 主筋強度
        bar_m_c(0) = "SD295"
        ' ext_def fills the lookup tables and resets the shared record and print state; beam_150
        ' depends on it through bar_at.
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
		'=' 主筋材質、長径
        bar_d_c(0) = "D10"
        ' Indexes 0 to 10 line up with bar_at and with the diameter table in bar_dtf, so one bar
        ' index chosen from this list selects the matching area and diameter.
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
        '=' 主筋断面積 ( As(cm2) )
        bar_at(0) = 0.71 : bar_at(1) = 1.27 : bar_at(2) = 1.99 : bar_at(3) = 2.87
        ' Example: index 4 ('D22') gives 3.87 cm², which beam_150 multiplies by the bar count.
        bar_at(4) = 3.87 : bar_at(5) = 5.07 : bar_at(6) = 6.42 : bar_at(7) = 7.94
        bar_at(8) = 9.57 : bar_at(9) = 11.4 : bar_at(10) = 13.4
        '=' 被りコンクリート
        con_use = 21
		'=' コンクリート強度
        con_g = 24
        con_mat = 0
        ' Resetting these counters leaves no stored records and no current file, so loops that run
        ' to SRC6Mod.counter do nothing until records are added.
        SRC6Mod.counter = 0
        SRC6Mod.current = 0
        SRC6Mod.mode = 0
        SRC6Mod.t_count = 0
        SRC6Mod.datsize = DATA_BYTE
        SRC6Mod.cur_name = ""
        SRC6Mod.cur_path = ""
        '=' 印刷スタイルの設定
        pr_xw = 82
        pr_yw = 12
        MainFormWidth = 536
        MainFormHeight = 472
        PicScale = 1
        '=' 必要なファイルの存在をチェックする
        get_file_name()
	End Sub

    '=
    '= ひび割れ幅計算 ( CCSAW 7.3-1 式 )
    '=
    ' 入力値 datf(0): 梁幅 B(mm)
    '        datf(1): せい D(mm)
    '        datf(2): 鉄筋の図心からコンクリート表面までの最短距離 bc(mm)
    '        datf(3): 作用曲げ Md(MN･m)
    '        datf(4): εsh(x10-4)
    '        datf(5): 目標ひび割れ幅(mm)
    '        datf(7): コンクリート強度 Fc
    '        dati(0): 主筋径
    '        dati(1): スタラップ径
    '        dati(2): 引張側主筋本数(下側)
    '        dati(3): 引張側主筋本数(上側)
    '        dati(4): 圧縮側主筋本数(下側)
    '        dati(5): 圧縮側主筋本数(上側)
    '        dati(6): ( 0: 圧縮側も計算 1: 引張側に対してのみ計算 )
    '=
    Public Function beam_150( _
            ByVal datf() As Single, _
            ByVal dati() As Integer, _
            ByRef resf() As Double _
    ) As Integer
        Dim lav, de, pw, Asd, Asc, pe, sigma_t, ka, W, Wav, n, j, Md, y, Es_, ft_, ev As Double
        Dim dist, xc, a, b, c, d, d1, d2, dc, phi, phiSt As Double
        Dim i As Integer
        ' The result stays 0 on every validation failure; only a run that reaches the end with a
        ' nonzero target width returns 1.
        beam_150 = 0
        For i = 0 To Rn
            resf(i) = 0
        Next i
        ' Each check reports through err_300 and leaves with result 0. Requiring dati(2) of at
        ' least 2 also keeps the bar spacing division below from dividing by zero.
        If datf(0) < 0.001 Then
            err_300("B") : Exit Function
        ElseIf datf(1) < 0.001 Then
            err_300("D") : Exit Function
        ElseIf datf(2) < 0.001 Then
            err_300("スタラップのかぶり厚") : Exit Function
        ElseIf datf(2) > datf(1) Then
            err_300("スタラップのかぶり厚") : Exit Function
        ElseIf System.Math.Abs(datf(3)) < 0.001 Then
            err_300("曲げモーメント") : Exit Function
        ElseIf datf(7) < 0.001 Then
            err_300("コンクリート強度") : Exit Function
        ElseIf dati(2) < 2 Then
            err_300("引張側の主筋本数") : Exit Function
        ElseIf dati(6) = 0 And dati(4) < 2 Then
            err_300("圧縮側の主筋本数") : Exit Function
        End If
        '=
        lav = 0.1 * datf(2)
        ' bar_dtf returns d as the distance from the face to the centroid of the tension bars,
        ' plus the bar and stirrup diameters in cm; only phiSt is then added to lav.
        bar_dtf(lav, dati(0), dati(1), dati(2), dati(3), d, d1, d2, phi, phiSt)
        lav = lav + phiSt
        ' With D = 600 mm and d = 6.1 cm, de = 60 - 6.1 = 53.9 cm. A negative value stops the
        ' calculation.
        de = 0.1 * datf(1) - d
        If de < 0 Then
            err_200("梁の有効せいが確保できません", 0) : Exit Function
        End If
        '=
        xc = 0.1 * datf(0)
        ' With B = 300 mm, d1 = 6.1 cm and 2 bars, dist = (30 - 12.2) / 1 = 17.8 cm.
        dist = (xc - 2 * d1) / (dati(2) - 1)
        ' Both layers use the one bar size dati(0); two D22 bars give Asd = 2 × 3.87 = 7.74 cm².
        Asd = bar_at(dati(0)) * (dati(2) + dati(3))
        ' pe uses a concrete band of depth 2d, pw the full effective depth: continuing the
        ' example, pe = 7.74 / (30 × 12.2) ≈ 0.0212 and pw = 7.74 / (30 × 53.9) ≈ 0.0048.
        pe = Asd / (xc * 2 * d)
        pw = Asd / (xc * de)
        a = 0.1
        ' W combines the cover term, the bar spacing and phi/pe with coefficient a; it is later
        ' multiplied by strain to give a width and is stored ×10 in resf(5).
        W = 2 * (lav + 0.1 * dist) + a * phi / pe
        Md = 10.0# * System.Math.Abs(datf(3))
        ' j, 7/8 of de, is used only in the tension-bars-only branch and its back-calculation.
        j = de * 7 / 8
        n = 15
        b = 0
        ' With compression bars, ka comes from a square-root expression in b = Asc/Asd and n·pw
        ' with n = 15; c collects the moment per unit of y, so y = Md / c, and the bar stress
        ' scales with (de - ka) / ka. ka, dc, b and pw are reused unchanged in the
        ' back-calculation below.
        If dati(6) <> 1 Then '圧縮側の配筋も考慮
            ' This call overwrites d1, d2, phi and phiSt, but lav and dist are already computed,
            ' and phi is unchanged because both sides use bar size dati(0).
            bar_dtf(0.1 * datf(2), dati(0), dati(1), dati(4), dati(5), dc, d1, d2, phi, phiSt)
            Asc = bar_at(dati(0)) * (dati(4) + dati(5))
            b = Asc / Asd
            c = 1 + b
            c = c * c + 2 * (1 + b * dc / de) / (n * pw)
            ka = de * n * pw * (System.Math.Sqrt(c) - 1 - b)
            c = (n - 1) * (ka - dc) * b * pw * xc * de * (de - dc) / ka
            c = c + ka * xc * (de - ka / 3) / 2
            y = Md / c
            sigma_t = 1000 * n * y * (de - ka) / ka
        Else '引張側の鉄筋のみ
            sigma_t = 1000 * Md / Asd / j
        End If
        Es_ = 2.05 * 1000000.0# '鉄筋の弾性係数 (kg/cm2)
        ft_ = 0.1 * 7 * datf(7) 'コンクリートの引張強度
        ' ev is the + root of a quadratic in sigma_t, Es_, ft_ and pe; when the discriminant is
        ' not above 0.001, ev starts at 0 and only the two lower bounds below set it.
        c = 2000 * sigma_t - 0.8 * Es_
        c = c * c - 8000 * Es_ * (ft_ / pe - 0.8 * sigma_t)
        ev = 0
        If c > 0.001 Then
            ev = 2000 * sigma_t - 0.8 * Es_ + System.Math.Sqrt(c)
            ev = ev / (4000 * Es_)
        End If
        ' These lower bounds keep ev at or above 0.4·sigma_t/Es_ and (sigma_t - 1050)/Es_.
        If ev < 0.4 * sigma_t / Es_ Then ev = 0.4 * sigma_t / Es_
        If ev < (sigma_t - 1050) / Es_ Then ev = (sigma_t - 1050) / Es_
        ' datf(4) is given in units of 1e-4, so εsh = 2.0 adds 0.0002 to the bar strain before the
        ' spacing W is applied.
        Wav = W * (ev + datf(4) * 0.0001) '平均ひび割れ幅
        ' Lengths go back to mm (×10), stress is scaled by 0.1, strains stay dimensionless;
        ' resf(10) is the maximum width, taken as 1.5 × the average.
        resf(0) = phi
        resf(1) = 100 * Asd
        resf(2) = 10 * d
        resf(3) = pe
        resf(4) = 0.1 * sigma_t
        resf(5) = 10 * W
        resf(6) = ev
        resf(7) = datf(4) * 0.0001
        resf(8) = 10 * Wav
        resf(10) = 1.5 * resf(8)
        ' resf(11) becomes 1.1 only when the maximum width is below the target; display, print and
        ' export test it with > 1.0, and otherwise it keeps the 0 from the clearing loop.
        If resf(10) < datf(5) Then resf(11) = 1.1
        resf(14) = 10 * dist
        resf(15) = 10 * lav
        ' With no target width the function ends with result 0, so beam_170 stores nothing, and
        ' resf(12) and resf(13) stay 0, which beam_dsp uses to leave the reference lines blank.
        If datf(5) < 0.001 Then Exit Function
        '= ひび割れ幅を目標にまで制御する
        Wav = 0.1 * datf(5) / 1.5
        '= 鉄筋位置でのひずみを求める
        '=    ひずみ計算式(RC7.3)
        ev = Wav / W - 0.0001 * datf(4)
        ' The target maximum width becomes an average width (÷1.5, in cm), then the bar strain it
        ' needs once shrinkage is removed. sigma_t is rebuilt from that strain plus a term
        ' c·ft_/pe that shrinks as ev grows: ev = 0.0004 gives c = 1.25 / 2 = 0.625.
        c = 1.25 / (2500 * ev + 1)
        sigma_t = ev * Es_ + c * ft_ / pe
        ' These caps mirror the two lower bounds on ev in the forward calculation.
        If sigma_t > ev * Es_ / 0.4 Then
            sigma_t = ev * Es_ / 0.4
        End If
        If sigma_t > ev * Es_ + 1050 Then
            sigma_t = ev * Es_ + 1050
        End If
        ' The moment is rebuilt by inverting the forward formulas, using ka, dc, b and pw from the
        ' forward pass of this same call, or sigma_t·Asd·j without compression bars; the /100000
        ' and the ×10 on storage rescale it for output.
        If dati(6) <> 1 Then
            y = sigma_t * ka / (n * (de - ka))
            c = (n - 1) * y * (ka - dc) * b * pw * xc * de / ka * (de - dc)
            c = c + y * ka * xc / 2 * (de - ka / 3)
            Md = c / 100000
        Else
            Md = sigma_t * Asd * j / 100000
        End If
        resf(12) = 0.1 * sigma_t
        resf(13) = 10 * Md
        beam_150 = 1
    End Function

    ''' <summary>
    ''' Gives bar distances in cm from cover c (cm) and indexes into the diameter table. d1 is the
    ''' depth to the first layer's centre; d2 is a second layer one gap further in, where the gap is
    ''' 1.5 bar diameters but at least 31.25 mm; dt is the count-weighted centroid. Example, c = 4.0
    ''' with D22 bars and D10 stirrups: d1 = 4.0 + 0.1 × (10 + 11) = 6.1 and d2 = 6.1 + 0.1 × (33 +
    ''' 22) = 11.6; with 4 + 2 bars, dt = (24.4 + 23.2) / 6 ≈ 7.93.
    ''' </summary>
    Private Sub bar_dtf( _
            ByVal c As Double, _
            ByVal nBar As Integer, _
            ByVal nBarSt As Integer, _
            ByVal n1 As Integer, _
            ByVal n2 As Integer, _
            ByRef dt As Double, _
            ByRef d1 As Double, _
            ByRef d2 As Double, _
            ByRef phi As Double, _
            ByRef phiSt As Double _
    )
        Dim phiSt_ As Double
        Dim BarMaxDia(10) As Integer
        Dim i As Integer
        ' Diameters in mm, in the same order as bar_d_c, so nBar and nBarSt must be 0 to 10;
        ' BarMaxDia copies the same values.
        Dim BarDia() As Integer = New Integer() {10, 13, 16, 19, 22, 25, 29, 32, 35, 38, 41}
        '
        For i = 0 To 10
            BarMaxDia(i) = BarDia(i)
        Next
        phiSt_ = BarMaxDia(nBarSt)
        d1 = c + 0.1 * (phiSt_ + 0.5 * BarMaxDia(nBar))
        d2 = 1.5 * BarDia(nBar)
        ' For bars up to D19 the 1.5-diameter gap falls below the floor: D10 gives 15, raised to
        ' 31.25.
        If d2 < 31.25 Then d2 = 31.25
        d2 = d1 + 0.1 * (d2 + BarMaxDia(nBar))
        '
        If n2 > 0 Then
            dt = (n1 * d1 + n2 * d2) / (n1 + n2)
        Else
            dt = d1
        End If
        phi = 0.1 * BarDia(nBar)
        phiSt = 0.1 * BarDia(nBarSt)
    End Sub

    '==
    '== ひび割れ幅スタンドアロン
    '=
    Public Function beam_170( _
            ByVal datf() As Single, _
            ByVal dati() As Integer, _
            ByVal resf() As Double, _
            ByVal title As String, _
            ByVal n As Integer, _
            Optional ByVal flag As Integer = 0 _
    ) As Integer

        Dim i As Integer
        Dim iDat As Short

        beam_170 = 0
        ' flag 1 skips the calculation and stores the arrays as given, which beam_200 uses for
        ' imported records. Otherwise a zero from beam_150 ends with result 0 and nothing written.
        If flag = 0 Then
            If beam_150(datf, dati, resf) = 0 Then Exit Function
        End If

        ' File number 1 is shared with beam_ref, so neither may run while the other has it open.
        FileSystem.FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        ' Record n starts at byte (n - 1) × datsize + 1: record 3 at 2 × 291 + 1 = 583 when
        ' datsize is 291. title_fil is called with mode 0 here and 1 in beam_ref, and the field
        ' order and types that follow must match beam_ref exactly.
        title_fil(title, 0, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FilePut(1, datf(i))
        Next
        For i = 0 To Sn
            ' Integers are stored as 2-byte Shorts, so each must fit -32768 to 32767, or CShort
            ' raises an overflow.
            iDat = CShort(dati(i))
            FilePut(1, iDat)
        Next
        For i = 0 To Rn
            FilePut(1, resf(i))
        Next
        FileSystem.FileClose(1)
        beam_170 = 1

    End Function

    '==
    '== 部材留帳データの読み込み
    '==
    Public Function beam_ref( _
            ByRef datf() As Single, _
            ByRef dati() As Integer, _
            ByRef resf() As Double, _
            ByRef title As String, _
            ByVal n As Integer _
    ) As Integer
        Dim i As Integer
        Dim dat_i As Short
        ' Reads record n using the offset and field order that beam_170 writes, filling the arrays
        ' in place; when it returns, the result is 1.
        FileSystem.FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next
        For i = 0 To Sn
            ' Read as a Short to match the 2-byte width written by beam_170, then widened into
            ' dati.
            FileGet(1, dat_i)
            dati(i) = dat_i
        Next
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next
        FileSystem.FileClose(1)
        beam_ref = 1
    End Function

    '==
    '== 各種初期化
    '==
    Public Sub beam_init( _
            ByRef datf() As Single, _
            ByRef dati() As Integer, _
            ByRef resf() As Double, _
            ByRef title As String)
        Dim i As Integer
        For i = 0 To Dn
            datf(i) = 0
        Next
        ' Defaults for a new case: cover 40 mm, shrinkage 2.0 × 1e-4, target 0.3 mm and Fc 21.
        ' Bars are index 4 (D22) with index 0 (D10) stirrups, two on each side, and dati(6) = 1 so
        ' only tension bars count.
        datf(2) = 40
        datf(4) = 2.0
        datf(5) = 0.3
        datf(7) = 21
        For i = 0 To Sn
            dati(i) = 0
        Next
        dati(0) = 4
        dati(2) = 2
        dati(4) = 2
        dati(6) = 1
        For i = 0 To Rn
            resf(i) = 0
        Next
        title = ""
    End Sub

    '==
    '== 表示文字列の作成
    '==
    Public Sub beam_dsp( _
            ByVal datf() As Single, _
            ByVal dati() As Integer, _
            ByVal resf() As Double, _
            ByRef dsp_flag() As Integer, _
            ByVal max_dsp As Integer _
    )
        Dim i As Integer
        ' max_dsp must not exceed 7, the upper bound of m_dsp, and dsp_flag needs as many slots;
        ' clearing first leaves an uncalculated case blank.
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i
        ' A record whose first four results are all near zero, such as an imported one stored
        ' without calculation, is treated as uncalculated.
        If resf(0) < 0.001 And resf(1) < 0.001 And resf(2) < 0.001 And resf(3) < 0.001 Then Exit Sub
        m_dsp(0) = Format(resf(5), "########0.0")
        ' resf(6) is a raw strain shown scaled by 10000: 0.00035 becomes 3.50.
        m_dsp(1) = Format(10000.0# * resf(6), "########0.00") & " x1.0E-4"
        m_dsp(2) = Format(resf(4), "########0.0")
        m_dsp(3) = Format(resf(8), "########0.00")
        m_dsp(4) = Format(resf(10), "########0.00")
        If resf(11) > 1.0# Then
            m_dsp(5) = "目標性能が確保されている"
        Else
            ' dsp_flag(5) = 1 marks the failed check for the caller; no other flag is set here.
            dsp_flag(5) = 1
            m_dsp(5) = "目標性能が確保されていない"
        End If
        ' The reference stress and moment appear only when the back-calculation ran.
        If resf(12) > 0.001 Then
            m_dsp(6) = Format(resf(12), "########0.0")
            m_dsp(7) = Format(resf(13), "########0.0")
        End If
    End Sub

    '==
    '== 結果リストの印刷
    '==
    Public Function beam_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim i, end_data As Integer
        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer
        Dim resf(Rn) As Double
        Dim title As String
        Dim add_flag, on_flag, k_line As Integer
        Dim page As Integer
        ' Prints one page starting at record pr_data_count and returns the record that starts the
        ' next page, or 0 when none is left or a read fails; beam_pdf loops on this value.
        page = pr_page_count
        i = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        pr_page(g, page)
        If page = 1 Then pr_caption_print(g)
        add_flag = 0
        k_line = 0
        If pr_some_data = 0 Then
            ' end_data is the last record to print: all records, or the highest-numbered selected
            ' one when pr_some_data is 1.
            end_data = SRC6Mod.counter
        Else
            end_data = 0
            For i = 1 To SRC6Mod.counter
                If SRC6Mod.onoff(i) = 1 Then end_data = i
            Next
        End If
        ' Records are numbered from 1; with selection active, records whose onoff is 0 are skipped
        ' without using a line.
        For i = pr_data_count To end_data
            on_flag = 1
            If pr_some_data = 1 Then on_flag = SRC6Mod.onoff(i)
            If on_flag <> 0 Then
                If beam_ref(datf, dati, resf, title, i) > 0 Then
                    beam_181(g, datf, dati, resf, title)
                    k_line = k_line + 1
                    ' When a column of pr_yn records fills and more remain, a one-column layout
                    ' ends the page. Otherwise the first full column sets add_flag for the second
                    ' column, and the second full column ends the page, so at most two columns are
                    ' used. With pr_yn = 3, pr_xn = 1 and 7 records, pages return 4, 7, then 0.
                    If i < end_data And k_line = pr_yn Then
                        k_line = 0
                        If pr_xn = 1 Or add_flag = 1 Then
                            beam_180 = i + 1
                            Exit Function
                        End If
                        add_flag = 1
                    End If
                    pr_set_info(add_flag, k_line)
                Else
                    beam_180 = 0
                    Exit Function
                End If
            End If
        Next
        beam_180 = 0
    End Function

    '==
    '== 出力先への印字 ( リストボックス 及び プレビュー)
    '==
    Private Sub beam_181( _
        ByVal g As System.Drawing.Graphics, _
        ByVal datf() As Single, _
        ByVal dati() As Integer, _
        ByVal resf() As Double, _
        ByVal title As String)
        Dim mfont As New System.Drawing.Font(pr_font_name, pr_font_size1)
        Dim k As Single
        Dim c_line, t_line As String
        pr_scale_x = 1.0#
        pr_scale_y = 1.0#
        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        '--- START 条件の印刷 ---
        k = 12.0!
        pr_print1(g, mfont, 1, 2, "計算条件")
        '=' 梁断面、被りコンクリート、曲げモーメント
        c_line = "梁断面(mm) " & Format(datf(0), "####0") & "x" & Format(datf(1), "####0")
        c_line = c_line & ", 鉄筋のかぶり厚(mm) " & Format(datf(2), "####0")
        c_line = c_line & ", 作用曲げ(kN･m) " & float_to_str(datf(3), 0)
        pr_print1(g, mfont, 1, k, c_line)
        '=' 配筋
        If dati(3) = 0 Then
            t_line = CStr(dati(2))
        Else
            t_line = CStr(dati(2)) & "/" & CStr(dati(3))
        End If
        t_line = t_line & "-" & bar_d_c(dati(0))
        c_line = "引張側配筋 " & t_line
        ' Compression bars are listed only when dati(6) is 0.
        If dati(6) = 0 Then
            If dati(5) = 0 Then
                t_line = CStr(dati(4))
            Else
                t_line = CStr(dati(4)) & "/" & CStr(dati(5))
            End If
            t_line = t_line & "-" & bar_d_c(dati(0))
            c_line = c_line & ", 圧縮側配筋 " & t_line
        Else
            c_line = c_line & " ( 圧縮側配筋は考慮しない )"
        End If
        c_line = c_line & ", ST.径 " & bar_d_c(dati(1))
        pr_print1(g, mfont, 2, k, c_line)
        '=' コンクリート材料
        c_line = "コンクリート Fc" & Format(datf(7), "####0")
        c_line = c_line & ", 乾燥収縮ひずみεsh = " & Format(datf(4), "####0.00") & " x1.0E-4"
        pr_print1(g, mfont, 3, k, c_line)

        pr_print1(g, mfont, 4, 2, "計算結果")
        ' resf(5) is 10 × W from beam_150; resf(15) is the cover term W was built from.
        c_line = "平均ひび割れ間隔 lav(mm) = " & Format(resf(5), "####0.0")
        ' resf(14) is the bar spacing in mm.
        c_line = c_line & " ( c = " & Format(resf(15), "####0") & ", s = " & Format(resf(14), "####0")
        c_line = c_line & ", pe = " & Format(resf(3), "####0.0000") & " )"
        pr_print1(g, mfont, 4, k, c_line)
        c_line = "鉄筋の応力σt(N/mm2) = " & Format(resf(4), "####0.0")
        c_line = c_line & ", 鉄筋の平均ひずみεtav = " & Format(10000.0# * resf(6), "####0.00") & " x1.0E-4"
        pr_print1(g, mfont, 5, k, c_line)
        c_line = "平均ひび割れ幅(mm) " & Format(resf(8), "####0.00")
        pr_print1(g, mfont, 6, k, c_line)
        c_line = "最大ひび割れ幅(mm) " & Format(resf(10), "####0.00")
        pr_print1(g, mfont, 7, k, c_line)
        c_line = "目標ひび割れ幅 " & Format(datf(5), "####0.00") & "mm "
        If resf(11) > 1.0# Then
            c_line = c_line & "を満足している"
        Else
            c_line = c_line & "を満足していない"
        End If
        pr_print2(g, mfont, 8, 2, "性能検証", k, c_line)
        pr_print2(g, mfont, 9, 2, "参考値", k, "目標ひび割れ幅に達する時の鉄筋の応力(σt) と作用曲げ(M)")
        c_line = "σt(N/mm2) = " & Format(resf(12), "####0.0")
        c_line = c_line & ", M(kN･m) = " & Format(resf(13), "####0.0")
        pr_print1(g, mfont, 10, k, c_line)
        mfont.Dispose()
    End Sub
    ''' <summary>
    ''' Increments k by reference and returns it: k = 12 returns 13 and leaves k at 13.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1.0!
        pp = k
    End Function

    Public Sub beam_190( _
            ByVal datf() As Single, _
            ByVal dati() As Integer, _
            ByVal resf() As Double, _
            ByVal title As String _
    )
        Dim i As Integer
        Dim c_xml, c_xsl, c_htm, work_str As String
        ' Writes records 1 to SRC6Mod.counter into XmlFileName on file number 2, each in a Record
        ' element filled by beam_191. The passed arrays are scratch buffers and end holding the
        ' last record read.
        c_xml = XmlFileName
        work_str = XmlRootName
        FileSystem.FileOpen(2, c_xml, OpenMode.Output)
        PutDeclare()
        PutTagOpen(work_str, "", -1)
        For i = 1 To SRC6Mod.counter
            If beam_ref(datf, dati, resf, title, i) > 0 Then
                PutTagOpen("Record", "", 0)
                beam_191(datf, dati, resf, title)
                PutTagClose("Record", 0)
            End If
        Next
        PutTagClose(work_str, -1)
        FileSystem.FileClose(2)
        '
        If bMakeHtm Then
            c_htm = HtmFileName
            If bSampleXsl Then
                c_xsl = "Sample_P" & Format(job_id, "00") & ".Xsl"
                work_str = xsl_path & "\" & c_xsl
                If System.IO.File.Exists(work_str) = False Then
                    Call err_200("スタイルシート " & c_xsl & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                work_str = XslFileName
            End If
            ExportHtm(c_xml, work_str, c_htm)
        End If
    End Sub
    Public Sub beam_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal title As String)
        Dim work_str As String
        Dim verify As Integer
        ' Element names must match beam_201's cases. Only input elements are read back, so results
        ' such as lav, σt and Wmax are export-only. εsh, written from resf(7), has no import case,
        ' so an import keeps beam_init's 2.0.
        PutElement("Name", "", title, 1, 0)
        PutElement("B", "", Format(datf(0), "####0"), 1, 0)
        PutElement("D", "", Format(datf(1), "####0"), 1, 0)
        PutElement("c", "", Format(datf(2), "####0"), 1, 0)
        PutElement("M", "", Format(datf(3), "#####0.00"), 1, 0)
        PutElement("コンクリート材料", "", "Fc" & Format(datf(7), "###0"), 1, 0)
        PutElement("rW", "", Format(datf(5), "####0.00"), 1, 0)
        If dati(3) = 0 Then
            work_str = CStr(dati(2))
        Else
            work_str = CStr(dati(2)) & "/" & CStr(dati(3))
        End If
        work_str = work_str & "-" & bar_d_c(dati(0))
        PutElement("引張側配筋", "", work_str, 1, 0)
        If dati(6) = 0 Then
            If dati(5) = 0 Then
                work_str = CStr(dati(4))
            Else
                work_str = CStr(dati(4)) & "/" & CStr(dati(5))
            End If
            work_str = work_str & "-" & bar_d_c(dati(0))
            PutElement("圧縮側配筋", "", work_str, 1, 0)
        End If
        PutElement("ST", "", bar_d_c(dati(1)), 1, 0)
        PutElement("lav", "", Format(resf(5), "#####0.0"), 1, 0)
        PutElement("pe", "", Format(resf(3), "#####0.0000"), 1, 0)
        PutElement("dt", "", Format(resf(2), "#####0.0"), 1, 0)
        ' resf(14) is the bar spacing.
        PutElement("s", "", Format(resf(14), "#####0.0"), 1, 0)
        PutElement("σt", "", Format(resf(4), "#####0.0"), 1, 0)
        PutElement("εtav", "", Format(resf(6) * 10000.0#, "#####0.00"), 1, 0)
        PutElement("εsh", "", Format(10000.0# * resf(7), "#####0.00"), 1, 0)
        PutElement("Wtav", "", Format(resf(8), "#####0.00"), 1, 0)
        PutElement("Wmax", "", Format(resf(10), "#####0.00"), 1, 0)
        ' 検証 is 1 or 0 from the same resf(11) > 1.0 test used for display.
        If resf(11) > 1.0# Then
            verify = 1
        Else
            verify = 0
        End If
        PutElement("検証", "", CStr(verify), 1, 0)
        PutElement("rσt", "", Format(resf(12), "#####0.0"), 1, 0)
        PutElement("rM", "", Format(resf(13), "#####0.00"), 1, 0)
    End Sub

    '==
    '== 梁性能検証データのXMLインポート
    '==
    Public Function beam_200( _
            ByVal datf() As Single, _
            ByVal dati() As Integer, _
            ByVal resf() As Double, _
            ByVal title As String _
    ) As Integer
        Dim n As Integer
        beam_200 = 0
        n = 0
        ' With XmlResolver set to Nothing, the reader does not fetch external DTDs or entities.
        Dim reader As System.Xml.XmlTextReader = New System.Xml.XmlTextReader(XmlFileName)
        reader.XmlResolver = Nothing
        ' The existing work file is moved aside so records can be rewritten from number 1.
        If System.IO.File.Exists(FilWrk) Then
            FileSystem.FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If
        Try
            While (reader.Read())
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        ' Each Record start resets the arrays, so elements missing from the XML
                        ' keep beam_init values. beam_201 consumes the reader up to the matching
                        ' end tag, and flag 1 stores the case uncalculated.
                        beam_init(datf, dati, resf, title)
                        If beam_201(datf, dati, resf, title, reader) > 0 Then
                            n = n + 1
                            beam_170(datf, dati, resf, title, n, 1)
                        End If
                    End If
                End If
            End While
        Catch
            n = 0
        End Try
        reader.Close()
        ' With no records, or after any error, error 80 is shown and the saved copy replaces what
        ' was written; the temporary copy is deleted in every case.
        If n = 0 Then
            Call err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then FileSystem.FileCopy(FilTmp, FilWrk)
        End If
        If System.IO.File.Exists(FilTmp) Then System.IO.File.Delete(FilTmp)
        beam_200 = n
    End Function
    Private Function beam_201( _
        ByRef datf() As Single, _
        ByRef dati() As Integer, _
        ByRef resf() As Double, _
        ByRef title As String, _
        ByRef reader As System.Xml.XmlTextReader _
    ) As Integer
        Dim tag_name, read_string As String
        Dim work_int As Integer
        Try
            ' tag_name remembers the latest start tag, and each text node is assigned by it. The
            ' result is 1 at the closing Record tag and 0 if the stream ends first.
            While (reader.Read())
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    tag_name = reader.Name
                ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
                    read_string = reader.Value
                    Select Case tag_name
                        Case "Name"
                            title = read_string
                        Case "B"
                            datf(0) = str_to_float(read_string)
                        Case "D"
                            datf(1) = str_to_float(read_string)
                        Case "c"
                            datf(2) = str_to_float(read_string)
                        Case "M"
                            datf(3) = str_to_float(read_string)
                        Case "コンクリート材料"
                            get_concrete_data(read_string, work_int, datf(7))
                        Case "rW"
                            datf(5) = str_to_float(read_string)
                        Case "引張側配筋"
                            Call get_bar_data1(read_string, bar_d_c, 10, dati(2), dati(3), dati(0))
                        Case "圧縮側配筋"
                            Call get_bar_data1(read_string, bar_d_c, 10, dati(4), dati(5), dati(0))
                        Case "ST"
                            dati(1) = get_list_index(read_string, bar_d_c, 10)
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.EndElement Then
                    If reader.Name = "Record" Then
                        beam_201 = 1
                        Exit Function
                    End If
                End If
            End While
        Catch
            ' An error is reported and passed on, so beam_200 discards the whole import.
            Call err_100(81, 0)
            Throw
        End Try
        beam_201 = 0
    End Function

    '==
    '== PDF出力
    '==
    Public Sub beam_pdf()
        Dim res As Integer
        ' Both counters are reset to 0 when the layout has no rows or columns, and no PDF is
        ' written.
        pr_page_count = 1
        pr_data_count = 1
        pdf_init()
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0 : pr_data_count = 0 : Exit Sub
        End If
        _pdf = 1
        ' Each beam_180 call draws one page with g set to Nothing while _pdf is 1. A new page is
        ' added only when records remain, then the document is saved to PdfFileName.
        While (True)
            pr_data_count = beam_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0 : Exit While
            Else
                pr_page_count = pr_page_count + 1
            End If
            _c1pdf.NewPage()
        End While
        _pdf = 0
        _c1pdf.Save(PdfFileName)
        ' An answer of 1 opens the PDF with its associated program through Process.Start; a
        ' failure to start it is reported, not raised.
        res = inf_200("このPDF文書を開きますか？")
        If res = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    '=
    '= 印刷スタイル
    '=
    Public Sub load_prn_style()
        Dim src_form As System.Windows.Forms.Form
        ' Each dialog loader stores the active form's Left and Top in cur_left and cur_top, shows
        ' the dialog modally, then disposes it.
        src_form = System.Windows.Forms.Form.ActiveForm
        Dim fmp As New frmPrnStyle
        cur_left = src_form.Left
        cur_top = src_form.Top
        fmp.ShowDialog()
        fmp.Dispose()
    End Sub

    '=
    '= 印刷ダイアログ
    '=
    Public Function load_print_data() As Integer
        Dim src_form As System.Windows.Forms.Form
        src_form = System.Windows.Forms.Form.ActiveForm
        Dim fmp As New frmPrnData
        cur_left = src_form.Left
        cur_top = src_form.Top
        load_print_data = 0
        ' Returns 1 only when the dialog closes with OK; load_title, load_delete, load_sort and
        ' load_exp_xml follow the same pattern.
        If fmp.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If
        fmp.Dispose()
    End Function

    '=
    '= タイトル入力の表示
    '=
    Public Function load_title() As Integer
        Dim src_form As System.Windows.Forms.Form
        src_form = System.Windows.Forms.Form.ActiveForm
        Dim frm As New frmTitle
        cur_left = src_form.Left
        cur_top = src_form.Top
        load_title = 0
        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        frm.Dispose()
    End Function

    '=
    '= データ消去の表示
    '=
    Public Function load_delete() As Integer
        Dim src_form As System.Windows.Forms.Form
        src_form = System.Windows.Forms.Form.ActiveForm
        Dim frm As New frmDelete
        cur_left = src_form.Left
        cur_top = src_form.Top
        load_delete = 0
        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        frm.Dispose()
    End Function

    '=
    '= 並べ替えの表示
    '=
    Public Function load_sort() As Integer
        Dim src_form As System.Windows.Forms.Form
        src_form = System.Windows.Forms.Form.ActiveForm
        Dim frm As New frmSort
        cur_left = src_form.Left
        cur_top = src_form.Top
        load_sort = 0
        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        frm.Dispose()
    End Function

    '=
    '= XMLエクスポート
    '=
    Public Function load_exp_xml() As Integer
        Dim src_form As System.Windows.Forms.Form
        src_form = System.Windows.Forms.Form.ActiveForm
        Dim frm As New frmExpXml
        cur_left = src_form.Left
        cur_top = src_form.Top
        load_exp_xml = 0
        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        frm.Dispose()
    End Function

End Module
