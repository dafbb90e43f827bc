' Checks a concrete beam that encases an H-shaped steel section and has a web opening given by its
' diameter, and manages the stored records of such checks. Main opens the main form only when
' SRC6Mod.get_user_info succeeds, and ext_def fills the bar tables and resets the shared counters
' in SRC6Mod. beam_150 validates the inputs in datf and dati, then fills resf with bar yield
' moments, RC and steel design shears, allowable shears and a required web thickness. beam_170
' runs it and writes record n into the binary work file at a fixed stride, and beam_ref reads that
' record back in the same field order. Screen text (beam_dsp), printing and PDF (beam_180,
' beam_181, beam_pdf), and XML export and import (beam_190/191, beam_200/201) all work from those
' records. They share module tables filled by ext_def and stl_def, file number 1 for the work file
' and file number 2 for the XML output.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System.Xml
Imports System.Drawing.Printing
Imports System.IO
Module Beam

    Public frmMain As frmYuko
    ''' <summary>
    ''' Filled by SRC6Mod.set_bar_ft1 before it is read. A row from 0 to 3 is chosen by a kei_mat
    ''' entry, the same index used with bar_m_c, and column 1 times 0.1 is used as the bar strength.
    ''' </summary>
    Public bar_ft(3, 2) As Single '配列宣言

    ''' <summary>
    ''' Bar table indexed like bar_d_c. beam_150 multiplies an entry by 100 and by a bar count, e.g.
    ''' index 4 (3.87) with 2 bars gives 774.
    ''' </summary>
    Public bar_at(11) As Single '配列宣言

    Public kei_ft(9, 2) As Single '配列宣言

    ''' <summary>
    ''' beam_150 overwrites this with ten times the entered concrete strength right before
    ''' SRC6Mod.con_fs, so the value set in ext_def does not survive a calculation.
    ''' </summary>
    Public con_use As Single
    Public con_mat As Integer
    Public con_g As Single

    Public stl_mat As Integer

    ''' <summary>
    ''' Scratch copy of kei_mat used by load_mat1; only elements 0 to 10 are copied in and out.
    ''' </summary>
    Public svi1(13) As Integer

    Public at_n(11) As String '配列宣言
    Public bar_m_c(3) As String '配列宣言

    ''' <summary>
    ''' The index into this array is what dati(0), dati(6), dati(11) and dati(14) store, and the
    ''' same index selects the bar_at entry and the kei_mat entry for that bar.
    ''' </summary>
    Public bar_d_c(11) As String '配列宣言   

    ''' <summary>
    ''' Filled by stl_def, which beam_150, beam_181 and beam_191 call before reading them; dati(19)
    ''' and dati(20) index stl_f and stl_c.
    ''' </summary>
    Public stl_c(5) As String '配列宣言
    Public blt_c(4) As String '配列宣言
    Public htb_c(2) As String '配列宣言    
    Public stl_f(5) As Single '配列宣言

    Public stl_40(5) As Single '配列宣言    
    Public blt_r(4) As Single '配列宣言 

    Public blt_n As Integer
    Public htb_mat As Integer

    Public blt_d As Integer
    Public blt_p As Integer

    Public blt_h As Single

    ''' <summary>
    ''' Inclusive upper bounds, so datf holds 30 Singles, dati 30 Integers and resf 40 Doubles.
    ''' beam_170 and beam_ref loop to exactly these bounds, so changing one changes the stored
    ''' record layout.
    ''' </summary>
    Public Const Dn As Integer = 29
    Public Const Sn As Integer = 29
    Public Const Rn As Integer = 39

    ''' <summary>
    ''' m_dsp has MAX_RESF + 1 = 14 slots. Whenever results exist, beam_dsp writes slot MAX_RESF, so
    ''' a caller's dsp_flag array must reach that index.
    ''' </summary>
    Public Const MAX_RESF As Integer = 13
    Public Const MAX_DATF As Integer = 20

    Public m_dsp(MAX_RESF) As String '配列宣言
    ''' <summary>
    ''' Byte stride of one record in the work file, copied into SRC6Mod.datsize by ext_def. The
    ''' numbers beam_170 writes after the title take 522 bytes (30 x 4 + 30 x 2 + 40 x 8 + 11 x 2),
    ''' and the title plus these must fit in this stride so records do not overlap.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 573

    <System.STAThread()> _
    Sub Main()
        ' When the user check fails, the application exits before any form is created.
        If SRC6Mod.get_user_info() = False Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.Run(New frmYuko())

    End Sub

    ''' <summary>
    ''' Fills the fixed lookup tables and resets the shared record counters, file names and screen
    ''' sizes held in SRC6Mod. get_file_name runs last, after cur_name and cur_path have been
    ''' cleared.
    ''' </summary>
    Sub ext_def()

        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"


        ' Positions line up with bar_at below: bar_d_c(k) and bar_at(k) describe the same bar.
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

        con_use = 21
        con_g = 24
        con_mat = 0


        ''-----梁---------
        SRC6Mod.counter = 0 'データ数の初期化
        SRC6Mod.current = 0
        SRC6Mod.mode = 0
        '''---連続表示--

        SRC6Mod.t_count = 0


        ' beam_170 and beam_ref address record n at byte (n - 1) * datsize + 1, e.g. record 3
        ' starts at 2 * 573 + 1 = 1147.
        SRC6Mod.datsize = DATA_BYTE
        SRC6Mod.cur_name = ""
        SRC6Mod.cur_path = ""

        '''---画面標準---------
        SRC6Mod.pr_xw = 94
        SRC6Mod.pr_yw = 16

        SRC6Mod.MainFormWidth = 536
        SRC6Mod.MainFormHeight = 472   '     （元：468pxで標題バーの下にメニューが配置されている）


        SRC6Mod.PicScale = 1
        Call SRC6Mod.get_file_name()

    End Sub

    '''
    ''' <summary> 大梁算定(ver.1.50) </summary>
    '''
    Function beam_150(ByVal datf() As Single, ByVal dati() As Integer, ByRef resf() As Double, ByVal kei_mat() As Integer) As Integer
        ' beam_150 reports the first failed input check through err_300 or err_200 and returns 0.
        ' Otherwise it fills resf and returns 1. The indices it fills are read by beam_dsp,
        ' beam_181 and beam_191.
        Dim i As Integer
        Dim pbr As Single
        Dim cf As Single
        Dim tct As Single
        Dim bn As Single
        Dim shy As Single, j As Single
        Dim bai As Single
        Dim zP As Single
        Dim st(4) As Single
        Dim ct(1) As Single
        Dim be As Single
        Dim tta As Single

        ' Every validation exit leaves this 0 and resf zeroed by the loop below, and beam_170 then
        ' writes nothing.
        beam_150 = 0

        ' ''''''結果出力領域初期化 Rn=39
        For i = 0 To Rn
            resf(i) = CDbl(0)
        Next

        ' Sizes are tested against 0.001 instead of 0, so zero, negative and tiny positive entries
        ' all fail.
        If datf(0) < 0.001 Then
            Call SRC6Mod.err_300("B")
            Exit Function
        End If
        If datf(1) < 0.001 Then
            Call SRC6Mod.err_300("D")
            Exit Function
        End If
        If datf(2) < 0.001 Then
            Call SRC6Mod.err_300("孔径")
            Exit Function
        End If

        If datf(3) < 0.001 Then
            Call SRC6Mod.err_300("梁の有効長さ")
            Exit Function
        End If

        ' The strength increase factor datf(6) is checked only when dati(17) = 1, the mode that
        ' derives shear from yielding at both ends. In the other mode cf stays 1.
        If dati(17) = 1 And datf(6) < 0.999 Then
            Call SRC6Mod.err_300("鋼材強度の割増し率")
            Exit Function
        End If

        If datf(10) < 0.001 Then
            Call SRC6Mod.err_300("コンクリート強度")
            Exit Function
        End If

        ' Each of the four bar groups in dati(1) to dati(4) needs at least one bar, because they
        ' produce resf(0) to resf(3), which are compared and divided by below.
        If dati(1) = 0 Or dati(2) = 0 Or dati(3) = 0 Or dati(4) = 0 Then
            Call SRC6Mod.err_300("梁主筋の本数")
            Exit Function
        End If

        ' Section entries run depth, width, web, flange (datf(12) to datf(15) at the ends,
        ' datf(17) to datf(20) at the centre). Two flanges thicker than the depth are rejected.
        If datf(12) < 0.001 Or datf(13) < 0.001 Or datf(14) < 0.001 Or datf(15) < 0.001 Or (2 * (datf(15)) > datf(12)) Then
            Call SRC6Mod.err_300("端部の鉄骨断面")
            Exit Function
        End If

        If datf(17) < 0.001 Or datf(18) < 0.001 Or datf(19) < 0.001 Or datf(20) < 0.001 Or (2 * datf(20) > datf(17)) Then
            Call SRC6Mod.err_300("中央部の鉄骨断面")
            Exit Function
        End If

        If dati(17) = 0 And datf(11) < 0.001 Then
            Call SRC6Mod.err_300("短期の設計せん断力")
            Exit Function
        End If

        ' The geometry checks run only after the presence checks pass, e.g. D = 600 allows a hole
        ' of at most 200 and datf(5) of at most 300.
        If datf(2) > datf(1) / 3 Then
            Call SRC6Mod.err_200("孔の直径が梁せいの1/3を超えています", 0)
            Exit Function
        End If

        If (2 * datf(5) > datf(1)) Then
            Call SRC6Mod.err_200("梁の有効せいが確保できません", 0)
            Exit Function
        End If

        If datf(12) > datf(1) Or datf(17) > datf(1) Then
            Call SRC6Mod.err_200("鉄骨のせいが梁せいを超えています", 0)
            Exit Function
        End If

        ' Only the centre section depth is compared with the hole, and the centre section is also
        ' the one resf(29) and resf(34) use.
        If datf(2) > datf(17) Then
            Call SRC6Mod.err_200("孔径が鉄骨のせいを超えています", 0)
            Exit Function
        End If

        If datf(13) > datf(0) Or datf(18) > datf(0) Then
            Call SRC6Mod.err_200("鉄骨の幅が梁幅を超えています", 0)
            Exit Function
        End If

        If dati(9) = 1 And dati(10) = 0 Then
            Call SRC6Mod.err_200("縦補強筋の本数を指定してください", 0)
            Exit Function
        End If

        If dati(12) = 1 And dati(13) = 0 Then
            Call SRC6Mod.err_200("斜め補強筋の本数を指定してください", 0)
            Exit Function
        End If

        ' Mesh checks apply only when dati(15) = 1. The area is required only for dati(16) = 2,
        ' because types 0 and 1 take the fixed areas 28 and 32 further down.
        If dati(15) = 1 Then

            If dati(16) = 2 And datf(7) < 0.001 Then
                Call SRC6Mod.err_200("ワイヤメッシュ筋の断面積を指定してください", 0)
                Exit Function
            End If

            If datf(8) < 0.001 Then
                Call SRC6Mod.err_200("ワイヤメッシュ筋の間隔を指定してください", 0)
                Exit Function
            End If

            If datf(9) < 0.001 Then
                Call SRC6Mod.err_200("ワイヤメッシュ筋の降伏強度を指定してください", 0)
                Exit Function
            End If

        End If

        ' ''''''ここから計算開始

        ' ''''''結果出力領域初期化 Rn=39
        For i = 0 To Rn
            resf(i) = CDbl(0)
        Next

        ' cf scales every yield moment and the steel moment. It stays 1 unless end-yielding mode
        ' is selected.
        cf = 1
        If dati(17) = 1 Then cf = datf(6)

        ' stl_def has to run before stl_f is read on the next lines.
        Call stl_def()

        ' st takes the five end-section entries, so resf(25) is the end section's sh_zp result
        ' times its material strength stl_f(dati(19)) and cf, divided by 10.
        For i = 0 To 4
            st(i) = datf(12 + i)
        Next

        pbr = stl_f(dati(19))
        Call SRC6Mod.sh_zp(st, zP)

        resf(25) = cf * pbr * zP / 10

        ' bar_ft is refreshed before any bar strength is read, and kei_mat(dati(0)) picks the row
        ' for the main bar size.
        SRC6Mod.set_bar_ft1(bar_ft, 0)

        pbr = 0.1 * bar_ft(kei_mat(dati(0)), 1)

        tct = 100 * bar_at(dati(0))
        ' j is D minus datf(5), the lever arm used in every moment and shear below, e.g. D = 700
        ' and datf(5) = 60 give j = 640.
        j = datf(1) - datf(5)

        ' resf(0) to resf(3) follow dati(1) to dati(4): count x 100 x bar area x 0.9 x cf x
        ' strength x j x 1e-6. E.g. 774 with strength 345, j = 640 and cf = 1 gives 774 x 0.9 x
        ' 345 x 640 x 1e-6 ≈ 153.8.
        For i = 0 To 3

            resf(i) = CDbl(dati(1 + i) * tct)
            resf(i) = (0.9 * cf * resf(i)) * pbr * j
            resf(i) = 0.000001 * resf(i)

        Next

        ' Slab bars add resf(4) only in end-yielding mode; in direct mode it stays 0.
        If dati(17) = 1 Then

            pbr = 0.1 * bar_ft(kei_mat(dati(6)), 1)

            tct = 100 * bar_at(dati(6))

            resf(4) = CDbl(dati(5) * tct)
            resf(4) = (0.9 * cf * resf(4)) * pbr * j
            resf(4) = 0.000001 * resf(4)

        End If

        ' The larger diagonal pair (groups 1 and 4, or 2 and 3) becomes resf(5). With one bar
        ' size, counts 3, 2, 2, 3 give 6 against 4, so the first branch runs. be keeps the larger
        ' moment of the pair, and resf(26) is sMy over the top-bar moment of that pair plus sMy.
        If (resf(0) + resf(3)) > (resf(1) + resf(2)) Then

            resf(5) = resf(0) + resf(3)
            resf(7) = dati(1) * bar_at(dati(0))
            If resf(0) > resf(3) Then
                be = resf(0)
            Else
                be = resf(3)
            End If

            resf(26) = resf(25) / (resf(0) + resf(25))

        Else

            resf(5) = resf(1) + resf(2)
            resf(7) = dati(3) * bar_at(dati(0))
            If resf(2) > resf(1) Then
                be = resf(2)
            Else
                be = resf(1)
            End If

            resf(26) = resf(25) / (resf(2) + resf(25))

        End If

        ' resf(7) becomes a percentage of the chosen top bars over B x j. It feeds tta further
        ' down.
        resf(7) = 100 * resf(7) / (datf(0) * j)

        ' bai is the shear that accompanies the governing moments: resf(5) / L plus the RC share
        ' of datf(4). be = 1000 M / (bai x j) is then clamped, e.g. 0.6 becomes 1 and 4.2 becomes
        ' 3.
        bai = resf(5) / datf(3) + (1 - resf(26)) * datf(4)
        be = 1000 * be / (bai * j)
        If be < 1 Then
            be = 1
        ElseIf be > 3 Then
            be = 3
        End If
        resf(8) = be

        ' resf(6) is the shear at yielding of both ends including slab bars, (resf(5) + resf(4)) /
        ' L + datf(4). In end-yielding mode it becomes rQd.
        resf(6) = (resf(5) + resf(4)) / datf(3) + datf(4)


        ' Half the beam depth is the band over which the hole reinforcement ratios below are
        ' spread.
        resf(9) = 0.5 * datf(1)

        ' Vertical bars: resf(10) = 200 x count x table area, ps = resf(10) / (D/2 x B), and
        ' resf(12) = ps x strength. The vertical, diagonal and mesh terms each stay 0 unless their
        ' flag is 1.
        If dati(9) = 1 Then
            resf(10) = 200 * dati(10) * bar_at(dati(11))

            resf(11) = resf(10) / (resf(9) * datf(0))

            resf(24) = 0.1 * bar_ft(kei_mat(dati(11)), 1)

            resf(12) = resf(11) * resf(24)
        End If

        If dati(12) = 1 Then

            resf(13) = 200 * dati(13) * bar_at(dati(14))

            ' The diagonal ratio is multiplied by 1.4142, the square root of 2, for bars at 45
            ' degrees.
            resf(14) = resf(13) * 1.4142 / (resf(9) * datf(0))
            resf(23) = 0.1 * bar_ft(kei_mat(dati(14)), 1)

            resf(15) = resf(14) * resf(23)
        End If


        If dati(15) = 1 Then

            ' Wire area is 28 for type 0, 32 for type 1, otherwise datf(7). ps = 2 x area /
            ' (spacing x B), e.g. 28 at 150 in B = 400 gives 56 / 60000 ≈ 0.00093.
            If dati(16) = 0 Then
                resf(16) = CDbl(28)
            ElseIf dati(16) = 1 Then
                resf(16) = CDbl(32)
            Else
                resf(16) = CDbl(datf(7))
            End If

            resf(17) = 2 * resf(16) / (datf(8) * datf(0))

            resf(18) = resf(17) * datf(9)

        End If

        ' resf(20) is the sum of ps x σy over the three reinforcement kinds and feeds rQa1, rQa2
        ' and resf(21).
        resf(20) = resf(12) + resf(15) + resf(18)

        ' resf(27) = 4 / (be + 1), so it runs from 2 at be = 1 down to 1 at be = 3.
        resf(27) = 4 / (resf(8) + 1)

        ' con_use is replaced by ten times Fc just before con_fs fills ct; only ct(1) is used
        ' below.
        con_use = 10 * datf(10)
        Call SRC6Mod.con_fs(ct)

        ' rQa1 combines a concrete term reduced by the hole ratio (1 - 1.6 H/D) with half of
        ' resf(20). rQa2 combines 0.2 ct(1) scaled by the width left beside the centre flange with
        ' all of resf(20). Both are multiplied by B x j x 7/8 x 0.001, and the smaller becomes
        ' resf(30).
        shy = resf(27) * 0.1 * ct(1) * (1 - 1.6 * datf(2) / datf(1))
        shy = shy + 0.5 * resf(20)
        resf(28) = 0.001 * shy * datf(0) * j * 7 / 8

        shy = 0.2 * ct(1) * (datf(0) - datf(18)) / datf(0)

        shy = shy + resf(20)
        resf(29) = 0.001 * shy * datf(0) * j * 7 / 8


        If resf(28) < resf(29) Then
            resf(30) = resf(28)
        Else
            resf(30) = resf(29)
        End If


        ' Direct mode splits the entered Qd by the steel share, e.g. share 0.4 and Qd = 500 give
        ' rQd = 300 and sQd = 200. End-yielding mode uses resf(6) for rQd and 2 sMy / L plus the
        ' steel share of datf(4) for sQd.
        If dati(17) = 0 Then

            resf(31) = (1 - resf(26)) * datf(11)

            resf(32) = resf(26) * datf(11)

        Else

            resf(31) = resf(6)
            resf(32) = 2 * resf(25) / datf(3) + resf(26) * datf(4)

        End If

        ' resf(33) holds the ratio rQa / rQd.
        resf(33) = resf(30) / resf(31)


        ' pbr is the centre steel's shear strength, its stl_f entry x 100 / 1.73205 (the square
        ' root of 3).
        pbr = 100 * stl_f(dati(20)) / 1.73205

        ' The usable web depth is the centre depth minus both flanges minus the hole, kept at 85
        ' percent when dati(21) = 0. resf(34) = sQd over this per-millimetre strength is the
        ' required web thickness that beam_dsp compares with datf(19).
        shy = 0.001 * (datf(17) - 2 * datf(20) - datf(2)) * pbr

        If dati(21) = 0 Then shy = 0.85 * shy

        resf(34) = resf(32) / shy


        ' resf(21) is a second capacity built from fixed constants, 2.36 pt^0.23, Fc + 18, 1 -
        ' 1.61 H/D, be + 0.12 and 0.85 times the square root of resf(20). resf(22) divides it by
        ' resf(6) only when resf(6) exceeds 0.001 and otherwise stays 0.
        bn = 0.72
        tta = 2.36 * (resf(7) ^ 0.23)

        shy = 0.092 * bn * tta * (datf(10) + 18) * (1 - 1.61 * datf(2) / datf(1))

        shy = shy / (resf(8) + 0.12)

        shy = shy + 0.85 * System.Math.Sqrt(resf(20))

        shy = shy * datf(0) * j * 7 / 8
        resf(21) = 0.001 * shy

        If resf(6) > 0.001F Then resf(22) = resf(21) / resf(6)

        ' Reaching this line is the only way beam_150 returns 1.
        beam_150 = 1

    End Function


    '''
    ''' <summary> 大梁算定(ver.1.50)　共用Ｗ対応版  </summary>
    '''
    Function beam_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal kei_mat() As Integer, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '''    入力データチェック    且つ     計算実行
        '''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim i As Integer, st As Short

        ' With flag 0 the record is checked and calculated first, and a failure returns 0 without
        ' touching the file. With flag 1, as beam_200 uses, resf is stored exactly as passed in.
        beam_170 = 0

        If flag = 0 Then
            If beam_150(datf, dati, resf, kei_mat) = 0 Then
                Exit Function
            End If

        End If


        '''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '''''  計算が完了していれば、 ファイルに書き込み
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''

        FileOpen(1, SRC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Write)

        '''リテラル情報 遷移のため

        Call SRC6Mod.title_fil(title, 0, (n - 1) * SRC6Mod.datsize + 1)

        '''実データ
        For i = 0 To Dn
            ' title_fil is handed the byte offset (n - 1) x datsize + 1 on file number 1, and the
            ' FilePut calls carry no position, so they continue sequentially in the order beam_ref
            ' reads back.
            FilePut(1, datf(i))
        Next

        For i = 0 To Sn
            ' dati and kei_mat are stored as 2-byte Short values; an entry outside the Short range
            ' raises an overflow on this assignment.
            st = dati(i)
            FilePut(1, st)
        Next


        '''結果出力データ

        For i = 0 To Rn
            FilePut(1, resf(i))
        Next

        '''強度データ
        For i = 0 To 10
            st = kei_mat(i)
            FilePut(1, st)
        Next


        FileClose(1)

        beam_170 = 1

    End Function


    '''
    ''' <summary> 大梁算定(ver.1.50)　共用Ｗ対応版 </summary>
    '''
    Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Double, ByVal kei_mat() As Integer, ByRef title As String, ByVal n As Integer) As Integer


        '''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '''''　ファイルから読み込み
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim i As Integer

        Dim st As Short

        ' Reads record n in exactly the order beam_170 wrote it: title, 30 Singles, 30 Shorts, 40
        ' Doubles, 11 Shorts. A change to one layout must be mirrored in the other. It returns 1
        ' on every completed read, and file errors surface as exceptions.
        FileOpen(1, SRC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read)

        '''リテラル情報 読み込み

        Call SRC6Mod.title_fil(title, 1, (n - 1) * SRC6Mod.datsize + 1)

        '''実データ
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next

        For i = 0 To Sn
            FileGet(1, st)
            dati(i) = st
        Next


        '''結果出力データ
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next


        '''強度データ
        For i = 0 To 10
            FileGet(1, st)
            kei_mat(i) = st
        Next

        FileClose(1)

        beam_ref = 1

    End Function

    Sub beam_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Double, ByRef title As String)

        ' Resets one record to the values a new entry starts from; beam_200 also calls it before
        ' each imported Record, so elements an import omits keep these values.
        Dim i As Integer

        '''''実データ領域初期化 Dn=29
        For i = 0 To Dn
            datf(i) = CSng(0)
        Next

        datf(5) = CSng(60)
        datf(6) = CSng(1)
        datf(9) = CSng(295)

        '''''''参考文献にもとづくデフォルト値
        For i = 0 To Sn
            dati(i) = 0
        Next

        ' dati(0) = 4 selects bar_d_c(4). dati(17) = 1 selects end-yielding shear and dati(21) = 1
        ' a flange at the hole edge, and an XML import without a Qd element stays in end-yielding
        ' mode.
        dati(0) = 4
        dati(1) = 2
        dati(2) = 2
        dati(3) = 2
        dati(4) = 2
        dati(10) = 1
        dati(11) = 1
        dati(13) = 1
        dati(14) = 1
        dati(17) = 1
        dati(21) = 1

        '''結果出力領域初期化 Rn=39
        For i = 0 To Rn
            resf(i) = CDbl(0)
        Next


        title = "" 'タイトルの初期化

    End Sub

    Sub beam_dsp(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)

        ' Slots 0 to max_dsp are cleared first. If both rQd and sQd are below 0.001, as after
        ' beam_init, everything stays blank. dsp_flag(3) marks rQa below rQd, and
        ' dsp_flag(MAX_RESF) marks a required web thickness above datf(19).
        Dim i As Integer

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next


        If resf(31) < 0.001 And resf(32) < 0.001 Then
            Exit Sub
        End If


        m_dsp(0) = Format(resf(31), "#######0")

        If dati(17) = 1 Then m_dsp(1) = Format(resf(4) + resf(5), "#######0")
        m_dsp(2) = Format(1 - resf(26), "#0.00")

        m_dsp(3) = Format(resf(30), "#######0")

        If resf(30) < resf(31) Then
            dsp_flag(3) = 1
        End If

        m_dsp(4) = Format(resf(28), "#######0")
        m_dsp(5) = Format(resf(29), "#######0")

        ' Slots 6 to 8 show ps for vertical, diagonal and mesh reinforcement: flags dati(9),
        ' dati(12) and dati(15) map to resf(11), resf(14) and resf(17).
        For i = 0 To 2
            If dati(9 + 3 * i) = 1 Then
                m_dsp(6 + i) = Format(resf(11 + 3 * i), "0.0000")
            Else
                m_dsp(6 + i) = "0"
            End If

        Next

        m_dsp(9) = Format(resf(27), "#0.00")

        m_dsp(10) = Format(resf(32), "#######0")
        m_dsp(11) = Format(resf(25), "#######0")
        m_dsp(12) = Format(resf(26), "#0.00")

        m_dsp(MAX_RESF) = Format(resf(34), "###0.0")
        If resf(34) > datf(19) Then dsp_flag(MAX_RESF) = 1

    End Sub

    '''
    ''' <summary> 大梁算定(ver.1.50)　共用Ｗ対応版 印刷時編集 </summary>
    '''
    Function beam_180(ByVal g As Graphics) As Integer
        ' Draws one page of records from pr_data_count onward. It returns the index at which the
        ' next page must resume, or 0 when the last record to print has been drawn.
        Dim i As Integer, cnt As Integer
        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer
        Dim resf(Rn) As Double
        Dim kei_mat(10) As Integer
        Dim page_cnt As Integer
        Dim title As String
        Dim data_flg As Integer
        Dim x_flg, y_cnt As Integer
        Dim p_n, d_n As Integer

        ' Stays 0 if the loop runs to its end or a read fails, which beam_pdf takes as the last
        ' page.
        beam_180 = 0

        page_cnt = SRC6Mod.pr_page_count
        d_n = SRC6Mod.pr_data_count

        SRC6Mod.cur_x = SRC6Mod.origin_x
        SRC6Mod.cur_y = SRC6Mod.origin_y

        x_flg = 0 : y_cnt = 0

        Call SRC6Mod.pr_page(g, page_cnt)
        If page_cnt = 1 Then Call SRC6Mod.pr_caption_print(g)


        ' p_n is the last record to print: all records, or the highest index with onoff = 1 when
        ' printing a selection.
        If SRC6Mod.pr_some_data = 0 Then
            p_n = SRC6Mod.counter
        Else
            p_n = 0 ''選択した最終表示データ
            For i = 1 To SRC6Mod.counter
                If SRC6Mod.onoff(i) = 1 Then
                    p_n = i
                End If
            Next
        End If

        For cnt = d_n To p_n

            ' Unselected records jump to nextdata without using a row.
            data_flg = 1
            If SRC6Mod.pr_some_data = 1 Then data_flg = SRC6Mod.onoff(cnt)
            If data_flg = 0 Then GoTo nextdata
            If beam_ref(datf, dati, resf, kei_mat, title, cnt) < 1 Then
                Exit Function
            End If

            Call beam_181(g, datf, dati, resf, kei_mat, title)

            y_cnt = y_cnt + 1
            ' After pr_yn rows the layout moves to a second column once, unless pr_xn = 1. When no
            ' column is left and records remain, the next index is returned. E.g. pr_yn = 5 and
            ' pr_xn = 2 fit 10 records per page, and the 11th opens the next call.
            If cnt < p_n And y_cnt = SRC6Mod.pr_yn Then
                y_cnt = 0
                If SRC6Mod.pr_xn = 1 Or x_flg = 1 Then
                    beam_180 = cnt + 1
                    Exit Function
                Else
                    x_flg = 1
                End If
            End If

            Call SRC6Mod.pr_set_info(x_flg, y_cnt)
nextdata:
        Next

    End Function

    ''' <summary>
    ''' Prints one record's inputs in rows 2 to 9 and its results in rows 11 to 14 inside the box
    ''' drawn first; row 10 stays empty.
    ''' </summary>
    Private Sub beam_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal kei_mat() As Integer, ByVal title As String)


        Dim str As String, buf As String
        Dim my_font As New Font(SRC6Mod.pr_font_name, SRC6Mod.pr_font_size1)
        Dim stl(7) As Single
        Dim i As Integer

        '''レポート印刷時の初期値
        SRC6Mod.pr_scale_x = 1
        SRC6Mod.pr_scale_y = 1

        Call stl_def()
        Call SRC6Mod.pr_title_print(g, title, 0)

        Call SRC6Mod.pr_box(g, 0, SRC6Mod.line_h, SRC6Mod.pr_xw * SRC6Mod.chrx, (SRC6Mod.pr_yw - 1) * SRC6Mod.line_h, 1)

        '　梁の断面表示　
        str = "梁の断面 B = " & Format(datf(0), "#####0")
        str = str & ", D = " & Format(datf(1), "#####0")
        str = str & ", d = " & Format(datf(1) - datf(5), "#####0")
        str = str & ", コンクリート強度 Fc" & Format(datf(10), "#####0")

        Call SRC6Mod.pr_print1(g, my_font, 1, 2, str)


        ' ''''梁筋の表示
        str = "梁の配筋 主筋径 " & bar_d_c(dati(0))
        If dati(17) = 1 Then str = str & "(" & bar_m_c(kei_mat(dati(0))) & ")"

        str = str & ", 本数 " & CStr(dati(1)) & "(左端上) "
        str = str & CStr(dati(2)) & "(左端下) "
        str = str & CStr(dati(3)) & "(右端上) "
        str = str & CStr(dati(4)) & "(右端下)"

        Call SRC6Mod.pr_print1(g, my_font, 2, 2, str)

        ' ''''''梁鉄骨の表示

        For i = 0 To 3
            stl(i) = datf(12 + i)
        Next

        Call SRC6Mod.prn_stl(15, stl, dati(19), buf)

        str = "梁の鉄骨 端部 " & Trim(buf)

        ' When dati(18) is not 0, stl keeps the end dimensions, so the centre entry repeats the
        ' end section with the centre material dati(20).
        If dati(18) = 0 Then
            For i = 0 To 3
                stl(i) = datf(17 + i)
            Next
        End If

        Call SRC6Mod.prn_stl(15, stl, dati(20), buf)
        str = str & ", 中央部 " & Trim(buf)

        Call SRC6Mod.pr_print1(g, my_font, 3, 2, str)


        str = "孔の直径 " & Format(datf(2), "#####0")

        If dati(21) = 0 Then
            buf = "なし"
        Else
            buf = "あり"
        End If
        str = str & ", 孔縁のフランジ " & buf
        Call SRC6Mod.pr_print1(g, my_font, 4, 2, str)

        ' ''''鉄筋表示
        str = "縦方向の補強筋 "

        If dati(9) = 1 Then
            str = str & CStr(dati(10)) & "-" & bar_d_c(dati(11))
            str = str & " ( ps = " & Format(resf(11), "0.0000")
            str = str & ", σy = " & Format(resf(24), "####0") & "N/mm2 )"
        Else
            str = str & ("なし")
        End If
        Call SRC6Mod.pr_print1(g, my_font, 5, 2, str)

        str = "斜め45度方向の補強筋 "
        If dati(12) = 1 Then
            str = str & CStr(dati(13)) & "-" & bar_d_c(dati(14))
            str = str & " ( ps = " & Format(resf(14), "0.0000")
            str = str & ", σy = " & Format(resf(23), "####0") & "N/mm2 )"
        Else
            str = str & ("なし")
        End If
        Call SRC6Mod.pr_print1(g, my_font, 6, 2, str)


        str = "ワイヤメッシュ筋 "
        If dati(15) = 1 Then
            If dati(16) <> 2 Then          ''6ﾏﾙ28 D6-32
                If dati(16) = 0 Then
                    str = str & "6φ"
                Else
                    str = str & "D6"
                End If
                str = str & "@" & Format(datf(8), "####0")
            Else
                str = str & "断面積 " & Format(datf(7), "####0") & "mm2"
                str = str & ", 間隔 @" & Format(datf(8), "####0")
            End If
            str = str & " ( ps = " & Format(resf(17), "0.0000")
            str = str & ", σy = " & Format(datf(9), "####0") & "N/mm2 )"
        Else
            str = str & ("なし")
        End If
        Call SRC6Mod.pr_print1(g, my_font, 7, 2, str)

        ''''梁長さ、 梁端せん断力
        str = "梁の有効長さ " & Format(datf(3), "##0.00") & "m"
        str = str & ", 梁の長期せん断力 " & Format(datf(4), "#####0") & "kN"
        Call SRC6Mod.pr_print1(g, my_font, 8, 2, str)

        ''''''梁端せん断力　



        If dati(17) = 0 Then
            str = "設計せん断力は直接入力による.  Qd = " & Format(datf(11), "#######0") & "kN"
        Else
            str = "設計せん断力は両端降伏時の値とする."
            str = str & " 考慮するスラブ筋 "

            If dati(5) > 0 Then
                str = str & CStr(dati(5)) & "-" & bar_d_c(dati(6))
                str = str & "(" & bar_m_c(kei_mat(dati(6))) & ")"
            Else
                str = str & "なし"
            End If

            str = str & ", 鋼材強度割増率 " & Format(datf(6), "#0.00")

        End If
        Call SRC6Mod.pr_print1(g, my_font, 9, 2, str)


        ''''''''''''結果表示
        str = "RC部分の設計せん断力 rQd = " & Format(resf(31), "######0") & "kN"

        If dati(17) = 0 Then

            str = str & " ( rMd/M = " & Format(1 - resf(26), "#0.00") & " )"

        Else

            str = str & " ( ΣrMy = " & Format(resf(4) + resf(5), "######0") & "kN･m"
            str = str & " , rMd/M = " & Format(1 - resf(26), "#0.00") & " )"

        End If

        Call SRC6Mod.pr_print1(g, my_font, 11, 2, str)

        str = "RC部分の許容せん断力 rQa = " & Format(resf(30), "######0") & "kN"

        ' The '>' sign appears only when rQa strictly exceeds rQd; equal values print '<'.
        If resf(30) > resf(31) Then
            str = str & " > rQd"
        Else
            str = str & " < rQd"
        End If

        str = str & " ( rQa1 = " & Format(resf(28), "######0") & ", rQa2 = " & Format(resf(29), "######0")
        str = str & ", rα = " & Format(resf(27), "#0.00") & " )"

        Call SRC6Mod.pr_print1(g, my_font, 12, 2, str)

        str = "鉄骨部分の設計せん断力 sQd = " & Format(resf(32), "######0") & "kN"

        If dati(17) = 0 Then

            str = str & " ( sMd/M = " & Format(resf(26), "#0.00") & " )"

        Else

            str = str & " ( sMy = " & Format(resf(25), "######0") & "kN･m"
            str = str & " , sMd/M = " & Format(resf(26), "#0.00") & " )"

        End If
        Call SRC6Mod.pr_print1(g, my_font, 13, 2, str)

        str = "上記の設計せん断力から求められる必要ウェブ厚 " & Format(resf(34), "##0.00") & "mm"
        Call SRC6Mod.pr_print1(g, my_font, 14, 2, str)
        my_font.Dispose()

    End Sub

    Private Function pp(ByRef k As Single) As Single

        k = k + 1
        pp = k

    End Function

    '''
    ''' <summary> 大梁算定(ver.1.50)　共用Ｗ対応版 XML出力 </summary>
    '''
    Sub beam_190()
        ' Writes every stored record as a Record element on file number 2. When HTML is requested,
        ' the XML is then transformed with either a sample stylesheet named from job_id or the
        ' user's stylesheet.
        Dim i As Integer
        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer
        Dim resf(Rn) As Double
        Dim kei_mat(10) As Integer
        Dim title, jname As String
        Dim strNo As String, Xml As String, Xsl As String

        FileOpen(2, XmlMod.XmlFileName, OpenMode.Output)
        Call XmlMod.PutDeclare()

        Call XmlMod.PutTagOpen(XmlMod.XmlRootName, "", -1)
        ' Records whose beam_ref result is not positive are skipped, and beam_ref as written
        ' returns 1.
        For i = 1 To SRC6Mod.counter
            If beam_ref(datf, dati, resf, kei_mat, title, i) > 0 Then
                XmlMod.PutTagOpen("Record", "", 0)
                Call beam_191(datf, dati, resf, title)
                XmlMod.PutTagClose("Record", 0)
            End If
        Next
        XmlMod.PutTagClose(XmlMod.XmlRootName, -1)

        ' Close & Html, スタイルシート出力
        FileClose(2)
        If XmlMod.bMakeHtm = True Then
            Xml = XmlMod.XmlFileName
            jname = XmlMod.HtmFileName
            If XmlMod.bSampleXsl = True Then
                ' E.g. job_id 7 gives Sample_P07.Xsl under xsl_path. If that file is absent, the
                ' XML stays written but no HTML is made.
                strNo = "Sample_P" & Format(SRC6Mod.job_id, "00") & ".Xsl"
                Xsl = SRC6Mod.xsl_path & "\" & strNo
                If System.IO.File.Exists(Xsl) = False Then
                    Call SRC6Mod.err_200("スタイルシート " & strNo & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                Xsl = XmlMod.XslFileName
            End If
            Call XmlMod.ExportHtm(Xml, Xsl, jname)
        End If
    End Sub

    Sub beam_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal title As String)
        ' The text formats written here are what beam_201 splits back: bar groups as
        ' top/bottom-name, single bar sets as count-name, steel as H- followed by x-separated
        ' dimensions.
        Dim prop, s As String

        ' Element names must match the cases in beam_201. dati(18) and dati(21) are not written,
        ' so an import takes them from beam_init.
        XmlMod.PutElement("Name", "", title, 1, 0)

        ' stl_def fills stl_c before the material names are written.
        Call stl_def()

        XmlMod.PutElement("B", "", Format(datf(0), "####0"), 1, 0)
        XmlMod.PutElement("D", "", Format(datf(1), "####0"), 1, 0)
        XmlMod.PutElement("H", "", Format(datf(2), "####0"), 1, 0)
        XmlMod.PutElement("L", "", Format(datf(3), "#####0.00"), 1, 0)
        XmlMod.PutElement("QL", "", Format(datf(4), "####0"), 1, 0)
        XmlMod.PutElement("dt", "", Format(datf(5), "####0"), 1, 0)
        XmlMod.PutElement("α", "", Format(datf(6), "#####0.00"), 1, 0)

        XmlMod.PutElement("コンクリート材料", "", "Fc" & Format(datf(10), "###0"), 1, 0)

        ' E.g. counts 3 and 2 with bar index 4 give 3/2-D22. Both ends share the main bar size
        ' dati(0).
        s = dati(1) & "/" & dati(2) & "-" & bar_d_c(dati(0))
        XmlMod.PutElement("左端配筋", "", s, 1, 0)

        s = dati(3) & "/" & dati(4) & "-" & bar_d_c(dati(0))
        XmlMod.PutElement("右端配筋", "", s, 1, 0)

        If dati(5) > 0 Then
            s = dati(5) & "-" & bar_d_c(dati(6))
            XmlMod.PutElement("スラブ筋", "", s, 1, 0)
        End If

        ' 鉄骨形状
        s = "H-" & SRC6Mod.float_to_str(datf(12), 0) & "x" & SRC6Mod.float_to_str(datf(13), 0)
        s = s & "x" & SRC6Mod.float_to_str(datf(14), 0) & "x" & SRC6Mod.float_to_str(datf(15), 0)
        ' The fifth dimension is appended only above 0.1, e.g. 600, 200, 11, 17, 0 gives
        ' H-600x200x11x17.
        If datf(16) > 0.1 Then
            s = s & "x" & SRC6Mod.float_to_str(datf(16), 0)
        End If

        XmlMod.PutElement("鉄骨形状-端部", "", s, 1, 0)

        s = "H-" & SRC6Mod.float_to_str(datf(17), 0) & "x" & SRC6Mod.float_to_str(datf(18), 0)
        s = s & "x" & SRC6Mod.float_to_str(datf(19), 0) & "x" & SRC6Mod.float_to_str(datf(20), 0)
        If datf(21) > 0.1 Then
            s = s & "x" & SRC6Mod.float_to_str(datf(21), 0)
        End If

        XmlMod.PutElement("鉄骨形状-中央", "", s, 1, 0)


        ' 鉄骨材料
        prop = XmlMod.MakeStrProp("ID", CStr(dati(19)))
        XmlMod.PutElement("鉄骨材料-端部", prop, stl_c(dati(19)), 1, 0)

        prop = XmlMod.MakeStrProp("ID", CStr(dati(20)))
        XmlMod.PutElement("鉄骨材料-中央", prop, stl_c(dati(20)), 1, 0)

        If dati(9) > 0 Then
            s = dati(10) & "-" & bar_d_c(dati(11))
            XmlMod.PutElement("縦補強筋", "", s, 1, 0)
        End If

        If dati(12) > 0 Then
            s = dati(13) & "-" & bar_d_c(dati(14))
            XmlMod.PutElement("斜め補強筋", "", s, 1, 0)
        End If

        If dati(15) > 0 Then

            ' Mesh is written as area-spacing with types 0 and 1 reduced to 28 and 32, e.g.
            ' 28-150, and beam_201 maps those two numbers back to the types.
            If dati(16) = 0 Then
                s = "28"                    '6ﾏﾙ28 ---XMLとしては"28"で
            ElseIf dati(16) = 1 Then
                s = "32"                    'D6-32  ---XMLとしては"32"で
            Else
                s = Format(datf(7), "####0")
            End If
            s = s & "-" & Format(datf(8), "####0")

            XmlMod.PutElement("ワイヤメッシュ筋", "", s, 1, 0)
            XmlMod.PutElement("ワイヤメッシュ筋-σy", "", Format(datf(9), "####0"), 1, 0)
        End If

        ' Qd, the directly entered design shear, is written only when Q is not from end yielding.
        If dati(17) = 0 Then
            XmlMod.PutElement("Qd", "", Format(datf(11), "######0"), 1, 0)
        End If

        ' beam_201 has no case for these result elements, so they are not read back.
        XmlMod.PutElement("rQd", "", Format(resf(31), "######0"), 1, 0)
        XmlMod.PutElement("rQa", "", Format(resf(30), "######0"), 1, 0)
        XmlMod.PutElement("rQa1", "", Format(resf(28), "######0"), 1, 0)
        XmlMod.PutElement("rQa2", "", Format(resf(29), "######0"), 1, 0)
        XmlMod.PutElement("sQd", "", Format(resf(32), "######0"), 1, 0)
        XmlMod.PutElement("rtw", "", Format(resf(34), "#0.00"), 1, 0)
    End Sub

    ''' <summary>
    ''' Imports records from XmlFileName, replacing the work file. An existing work file is copied
    ''' to FilTmp and deleted, so imported records are numbered from 1. If nothing is imported or an
    ''' exception occurs, message 80 is shown and the copy is copied back. Returns the number of
    ''' stored records.
    ''' </summary>
    Function beam_200() As Integer
        Dim datf() As Single
        Dim dati() As Integer
        Dim resf() As Double
        Dim kei_mat() As Integer
        Dim ok_cnt As Integer
        Dim xmlr As XmlTextReader

        ok_cnt = 0
        xmlr = New XmlTextReader(XmlMod.XmlFileName)
        ' With XmlResolver set to Nothing, the reader does not fetch external resources referenced
        ' by the file.
        xmlr.XmlResolver = Nothing

        ReDim datf(Dn), dati(Sn), kei_mat(10)
        ReDim resf(Rn)

        ' Every imported record gets the current kei_mat from get_kei_mat, since the XML carries
        ' no strength data.
        Call SRC6Mod.get_kei_mat(kei_mat)

        If File.Exists(SRC6Mod.FilWrk) Then
            FileCopy(SRC6Mod.FilWrk, SRC6Mod.FilTmp)
            File.Delete(SRC6Mod.FilWrk)
        End If

        Dim title As String
        Try
            While xmlr.Read()
                If xmlr.NodeType = XmlNodeType.Element Then
                    If xmlr.Name = "Record" Then
                        ' Resetting per Record keeps values of the previous record from carrying
                        ' over, and beam_201 then reads up to the matching end tag.
                        Call beam_init(datf, dati, resf, title)
                        If beam_201(datf, dati, resf, title, xmlr) > 0 Then
                            ok_cnt = ok_cnt + 1
                            ' flag 1 stores the record without running beam_150, so its results
                            ' are the zeros beam_init set.
                            Call beam_170(datf, dati, resf, kei_mat, title, ok_cnt, 1)
                        End If

                    End If

                End If

            End While
        Catch
            ' Any exception, including the one beam_201 rethrows, sets the count to 0 so that the
            ' backup is copied back below when it exists.
            ok_cnt = 0
        End Try


        xmlr.Close()

        If ok_cnt = 0 Then
            Call SRC6Mod.err_100(80, 0)
            If File.Exists(SRC6Mod.FilTmp) Then
                FileCopy(SRC6Mod.FilTmp, SRC6Mod.FilWrk)
            End If
        End If

        ' The backup is deleted whether or not the import succeeded.
        If File.Exists(SRC6Mod.FilTmp) Then File.Delete(SRC6Mod.FilTmp)

        beam_200 = ok_cnt

    End Function

    '-----XML Readerから実データ読み込み
    Private Function beam_201(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Double, ByRef title As String, ByRef reader As XmlTextReader) As Integer
        ' sid is taken from the ID attribute at the start tag of either steel material element and
        ' stored into dati(19) or dati(20) only when that element's text node arrives.
        Dim val, name, str, s1, s2 As String
        Dim k, ng, ng2, sid As Integer

        Try
            ' Reading continues from inside a Record, and each text node is dispatched by the last
            ' element name seen. Returns 1 at the closing Record tag. Returns 0 if input ends
            ' first. An exception is reported as message 81 and passed on to the caller.
            While (reader.Read())
                If reader.NodeType = XmlNodeType.Element Then
                    name = reader.Name
                    If name = "鉄骨材料-端部" Or name = "鉄骨材料-中央" Then sid = XmlMod.GetIntAttr(reader, "ID")
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    val = reader.Value
                    Select Case name
                        Case "Name"
                            title = val
                        Case "B"
                            datf(0) = SRC6Mod.str_to_float(val)
                        Case "D"
                            datf(1) = SRC6Mod.str_to_float(val)
                        Case "H"
                            datf(2) = SRC6Mod.str_to_float(val)
                        Case "L"
                            datf(3) = SRC6Mod.str_to_float(val)
                        Case "QL"
                            datf(4) = SRC6Mod.str_to_float(val)
                        Case "dt"
                            datf(5) = SRC6Mod.str_to_float(val)
                        Case "α"
                            datf(6) = SRC6Mod.str_to_float(val)

                        Case "コンクリート材料"
                            Call SRC6Mod.get_concrete_data(val, ng, datf(10))

                        Case "左端配筋"
                            ' Both ends carry the same bar name, so the right end sets dati(0)
                            ' again. For slab, vertical and diagonal bars the second count
                            ' argument is ng, and its value is not used.
                            Call SRC6Mod.get_bar_data1(val, bar_d_c, 10, dati(1), dati(2), dati(0))

                        Case "右端配筋"
                            Call SRC6Mod.get_bar_data1(val, bar_d_c, 10, dati(3), dati(4), dati(0))
                        Case "スラブ筋"
                            Call SRC6Mod.get_bar_data1(val, bar_d_c, 10, dati(5), ng, dati(6))

                        Case "縦補強筋"
                            Call SRC6Mod.get_bar_data1(val, bar_d_c, 10, dati(10), ng, dati(11))
                            ' Setting the flag here is what turns on vertical bars for an imported
                            ' record; beam_init left it 0. The diagonal and mesh flags work the
                            ' same way.
                            dati(9) = 1
                        Case "斜め補強筋"
                            Call SRC6Mod.get_bar_data1(val, bar_d_c, 10, dati(13), ng, dati(14))
                            dati(12) = 1
                        Case "ワイヤメッシュ筋"       '------ワイヤーメッシュ筋
                            Call SRC6Mod.get_sub_string(val, "-", s1, s2, ng)
                            ' Text without a dash (ng = -1) is ignored, and the mesh stays off.
                            If ng <> -1 Then
                                If s1 = "28" Then
                                    dati(16) = 0                                '------ｽﾁｰﾙｼｰﾄ組入
                                ElseIf s1 = "32" Then
                                    dati(16) = 1                                '------1.5 x 3' 組入 
                                Else
                                    dati(16) = 2
                                    datf(7) = SRC6Mod.str_to_float(s1)
                                End If
                                datf(8) = SRC6Mod.str_to_float(s2)
                                dati(15) = 1
                            End If
                        Case "ワイヤメッシュ筋-σy"
                            datf(9) = SRC6Mod.str_to_float(val)
                        Case "Qd"
                            ' beam_191 writes Qd only for a directly entered design shear.
                            datf(11) = SRC6Mod.str_to_float(val)
                            dati(17) = 0
                        Case "鉄骨形状-端部"
                            ' After the H- prefix, the dimensions are read one x-separated part at
                            ' a time into consecutive datf slots, at most five. The loop ends when
                            ' no further x is reported, and later slots keep the beam_init zero.
                            Call SRC6Mod.get_sub_string(val, "-", s1, s2, ng)
                            If ng <> -1 Then
                                str = s2
                                For k = 0 To 4
                                    Call SRC6Mod.get_sub_string(str, "x", s1, s2, ng2)
                                    datf(12 + k) = SRC6Mod.str_to_float(s1)
                                    If ng2 < 0 Then Exit For
                                    str = s2
                                Next
                            End If

                        Case "鉄骨形状-中央"
                            Call SRC6Mod.get_sub_string(val, "-", s1, s2, ng)
                            If ng <> -1 Then
                                str = s2
                                For k = 0 To 4
                                    Call SRC6Mod.get_sub_string(str, "x", s1, s2, ng2)
                                    datf(17 + k) = SRC6Mod.str_to_float(s1)
                                    If ng2 < 0 Then Exit For
                                    str = s2
                                Next
                            End If
                        Case "鉄骨材料-端部"
                            dati(19) = sid
                        Case "鉄骨材料-中央"
                            dati(20) = sid
                    End Select

                ElseIf (reader.NodeType = XmlNodeType.EndElement) Then
                    If reader.Name = "Record" Then
                        beam_201 = 1
                        Exit Function
                    End If
                End If
            End While
        Catch
            Call SRC6Mod.err_100(81, 0)
            Throw
        End Try

        beam_201 = 0
    End Function

    '''
    ''' <summary>    PDFデータの作成  (ver.5.04) </summary>
    '''
    Sub beam_pdf()

        ' pdf_init must leave pr_xn and pr_yn non-zero, or nothing is drawn and both counters are
        ' reset. _pdf is 1 only during the page loop, and beam_180 receives Nothing as its
        ' Graphics. Each non-zero return is the next start index and begins a new PDF page.
        SRC6Mod.pr_page_count = 1
        SRC6Mod.pr_data_count = 1
        Call SRC6Mod.pdf_init()

        If (SRC6Mod.pr_xn = 0 Or SRC6Mod.pr_yn = 0) Then
            SRC6Mod.pr_page_count = 0
            SRC6Mod.pr_data_count = 0
            Exit Sub
        End If

        SRC6Mod._pdf = 1

        ''ページループ
        Do
            SRC6Mod.pr_data_count = beam_180(Nothing)

            If SRC6Mod.pr_data_count = 0 Then         '' 最終出力ページ
                SRC6Mod.pr_page_count = 0
                Exit Do
            End If
            SRC6Mod.pr_page_count = SRC6Mod.pr_page_count + 1    ''ページ数のカウント

            SRC6Mod._c1pdf.NewPage()

        Loop

        SRC6Mod._pdf = 0
        SRC6Mod._c1pdf.Save(SRC6Mod.PdfFileName)

        ' Process.Start with the file name opens the PDF in its associated application; a failure
        ' only shows a message.
        If SRC6Mod.inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(SRC6Mod.PdfFileName)
            Catch
                SRC6Mod.err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub

    Sub load_prn_style()
        ' Each dialog helper stores the active form's position in cur_left and cur_top before
        ' showing its modal dialog. The functions among them return 1 only when the dialog ends
        ' with OK.
        Dim frm As System.Windows.Forms.Form
        Dim prn_frm As New frmPrnStyle
        frm = System.Windows.Forms.Form.ActiveForm
        SRC6Mod.cur_left = frm.Left
        SRC6Mod.cur_top = frm.Top
        prn_frm.ShowDialog()
        prn_frm.Dispose()
    End Sub


    Function load_print_data() As Integer

        Dim frm As System.Windows.Forms.Form
        Dim prn_frm As New frmPrnData


        frm = System.Windows.Forms.Form.ActiveForm
        SRC6Mod.cur_left = frm.Left
        SRC6Mod.cur_top = frm.Top


        load_print_data = 0

        If prn_frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If

        prn_frm.Dispose()

    End Function


    Function load_title() As Integer
        Dim frm As System.Windows.Forms.Form
        Dim tit_frm As New frmTitle
        frm = System.Windows.Forms.Form.ActiveForm
        SRC6Mod.cur_left = frm.Left
        SRC6Mod.cur_top = frm.Top
        load_title = 0
        If tit_frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        tit_frm.Dispose()
    End Function

    Function load_delete() As Integer
        Dim frm As System.Windows.Forms.Form
        Dim del_frm As New frmDelete
        frm = System.Windows.Forms.Form.ActiveForm
        SRC6Mod.cur_left = frm.Left
        SRC6Mod.cur_top = frm.Top
        load_delete = 0
        If del_frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        del_frm.Dispose()
    End Function

    Function load_sort() As Integer
        Dim frm As System.Windows.Forms.Form
        Dim sort_frm As New frmSort
        frm = System.Windows.Forms.Form.ActiveForm
        SRC6Mod.cur_left = frm.Left
        SRC6Mod.cur_top = frm.Top
        load_sort = 0
        If sort_frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        sort_frm.Dispose()
    End Function

    Function load_exp_xml() As Integer
        Dim frm As System.Windows.Forms.Form
        Dim exp_xml As New frmExpXml
        frm = System.Windows.Forms.Form.ActiveForm
        SRC6Mod.cur_left = frm.Left
        SRC6Mod.cur_top = frm.Top

        load_exp_xml = 0
        If exp_xml.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        exp_xml.Dispose()
    End Function

    Sub load_mat1(ByRef kei_mat() As Integer)
        Dim frm As System.Windows.Forms.Form
        Dim mat1_frm As frmMat1

        Dim i As Integer

        ' The dialog works on svi1 rather than kei_mat, and values are copied back only on OK, so
        ' Cancel leaves kei_mat unchanged.
        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next

        frm = System.Windows.Forms.Form.ActiveForm
        mat1_frm = New frmMat1()

        SRC6Mod.cur_left = frm.Left
        SRC6Mod.cur_top = frm.Top

        If mat1_frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next
        End If

        mat1_frm.Dispose()

    End Sub


End Module
