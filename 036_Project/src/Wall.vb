' Computes the allowable shear of a reinforced-concrete wall whose boundary columns and beams may
' carry steel sections, and stores, shows, prints, exports and imports the records that hold its
' inputs (datf, dati) and results (resf). ext_def fills the bar, grade and steel tables in module
' fields. swall_150 checks one record, calls swall_151 for each of the four boundary members, and
' fills resf. swall_170 writes the record into a fixed slot of the work file, and swall_ref reads
' it back for printing (swall_180/181, driven by swall_pdf) and XML export (swall_190/191). XML
' import (swall_200/201) rebuilds records from elements and writes them without recalculating
' them. kei_mat maps each bar-size index to a grade index, so it must match between calculation
' and output.
Option Explicit On

Imports System.IO
Imports Project.SRC6Mod

Public Module Wall
    '***********************************************************************
    '     鉄骨付き耐震壁
    '***********************************************************************

    Public Const Dnmax As Integer = 39, Snmax As Integer = 29, Rnmax As Integer = 29, _
        MAX_RESF As Integer = 23, MAX_DATF As Integer = 17, _
        MAX_DATF2 As Integer = 17, MAX_DATI As Integer = 6
    ''' <summary>
    ''' Record strides in the work file: record n starts at (n - 1) * datsize + 1, and ext_def
    ''' copies DATA_BYTE into datsize and DATA_BYTE_OLD into datsize_old. The body swall_170 writes
    ''' after the title is 40 Singles, 30 Singles and 41 Shorts, 362 bytes, so the stride must cover
    ''' that plus what title_fil stores.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 383, DATA_BYTE As Integer = 413
    Private Const RC_DT As Single = 6

    Public frmMain As frmSWall
    ''' <summary>
    ''' Allowable bar stresses by grade index (0-3, the order of bar_m_c). set_bar_ft1 fills it
    ''' inside swall_150, and column 1 is what this module reads; bar_310 averages its rows into
    ''' kei_ft.
    ''' </summary>
    Public bar_ft(3, 2) As Single
    ''' <summary>
    ''' One row per kei entry, holding the mean of the grades of the one or two bar sizes that row
    ''' stands for; bar_310 builds it.
    ''' </summary>
    Public kei_ft(9, 2) As Single
    ''' <summary>
    ''' Bar areas indexed like bar_d_c (0 = D10 up to 10 = D41); bar counts are multiplied by these
    ''' for hoops, stirrups and opening bars.
    ''' </summary>
    Public bar_at(11) As Single
    ''' <summary>
    ''' kei lists the wall-bar choices: either a single size padded to six characters or a pair such
    ''' as D10D13. dati(0) selects a row.
    ''' </summary>
    Public kei(9) As String, at_n(11) As String
    Public bar_m_c(3) As String
    Public bar_d_c(11) As String
    ''' <summary>
    ''' Wall-bar areas indexed by the same row as kei, so swall_150 looks them up with dati(0).
    ''' Paired rows lie between their single sizes, e.g. atf(1) = 0.985 lies between D10 0.71 and
    ''' D13 1.27.
    ''' </summary>
    Public atf(8) As Single
    ''' <summary>
    ''' stl_f is indexed by a steel material id: dati(23) for column and beam steel, and dati(24)
    ''' for the built-in brace or plate. stl_c gives the matching name, and stl_def is called before
    ''' these are read.
    ''' </summary>
    Public stl_f(5) As Single, stl_40(5) As Single
    Public blt_r(4) As Single
    Public stl_c(5) As String, blt_c(4) As String, htb_c(2) As String
    ''' <summary>
    ''' Concrete strength and type of the current record; swall_150 copies datf(18) and dati(20)
    ''' here and then multiplies con_use by 10.
    ''' </summary>
    Public con_use As Single, con_mat As Integer
    Public con_g As Single
    Public load_case As Integer, snow_case As Integer
    Public bar_use As Integer, bar_use_s As Integer, b_act As Integer, _
        stl_mat As Integer, blt_n As Integer, htb_mat As Integer
    Public blt_d As Integer, blt_p As Integer
    Public blt_h As Single
    ''' <summary>
    ''' Exchange buffer for frmMat1: load_mat1 copies kei_mat into it and copies it back only when
    ''' the dialog returns OK.
    ''' </summary>
    Public svi1(10) As Integer
    ''' <summary>
    ''' A fixed list of dati positions, set once in ext_def.
    ''' </summary>
    Public dati_ind(7) As Integer
    ''' <summary>
    ''' Used in three ways: as the dati slot of the wall type (0 inner, otherwise outer), as the
    ''' first of the left column's four steel values in datf (21-24), and as the resf slot of the
    ''' required vertical opening-bar area.
    ''' </summary>
    Public Const S_IND As Integer = 21
    ''' <summary>
    ''' Display strings filled by swall_dsp: slot 0 holds r, 1-3 hold r1-r3, 4-11 the capacities and
    ''' design load, 12-17 the opening-bar values, and 18, 20 and 21 the comparison signs.
    ''' </summary>
    Public m_dsp(23) As String

    '       ***************************************************************
    '               メインモジュール
    '       ***************************************************************
    <STAThread()> _
    Sub Main()
        ' The program starts only if get_user_info succeeds; otherwise it exits before any form is
        ' created.
        If Not get_user_info() Then
            Application.Exit()
            Exit Sub
        End If
        Application.EnableVisualStyles()
        Application.Run(New frmSWall)
    End Sub

    '     鉄骨付き耐震壁
    Sub ext_def()
        ' Grade names by grade index; kei_mat entries and bar_ft rows use the same index.
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        ' Bar size names by size index, the index every dati bar-size field and bar_at use.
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
        ' kei rows map to size indices through the table in bar_310: row 1 (D10D13) pairs sizes 0
        ' and 1, while row 7 (D22) uses size 4 twice.
        kei(0) = "   D10" : kei(1) = "D10D13"
        kei(2) = "   D13" : kei(3) = "D13D16"
        kei(4) = "   D16" : kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"
        atf(0) = 0.715
        atf(1) = 0.985
        atf(2) = 1.27
        atf(3) = 1.63
        atf(4) = 1.99
        atf(5) = 2.43
        atf(6) = 2.87
        atf(7) = 3.87
        atf(8) = 5.07
        atf(4) = 1.99
        ' The steel tables are filled before the defaults below are set.
        stl_def()
        set_h_list()

        dati_ind(0) = 1
        dati_ind(1) = 2
        dati_ind(2) = 4
        dati_ind(3) = 10
        dati_ind(4) = 13
        dati_ind(5) = 16
        dati_ind(6) = 19

        ' Concrete defaults (strength 21, type 0) that apply until a record is calculated;
        ' swall_150 overwrites both for each record.
        con_use = 21
        con_g = 24 '  コン単位体積重量
        con_mat = 0
        counter = 0
        current = 0
        mode = 0
        ' New records use the DATA_BYTE stride, and the older stride is kept for the older file
        ' layout.
        t_count = 0 '0:ファイル形式旧、1:新
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        pr_xw = 92 '印刷可能領域幅
        pr_yw = 17 '印刷可能領域高さ
        MainFormWidth = 612 '       メインフォームの幅
        MainFormHeight = 504 '       メインフォームの高さ
        PicScale = 1.0! '     単位換算
        ' get_file_name runs last, after all paths, counters and print settings are reset.
        get_file_name()
    End Sub


    '       ***************************************************************
    '               許容内法高さの計算
    '               kei_mat : (0-9)
    '       ***************************************************************
    Sub bar_310(ByVal kei_mat() As Integer)
        ' k pairs each kei row with two size indices. A single-size row repeats its index, so the
        ' average below equals that one grade's value.
        Dim i As Integer, j As Integer, k(8, 1) As Integer
        Dim i_m As Integer, j_m As Integer
        k(0, 0) = 0 : k(0, 1) = 0
        k(1, 0) = 0 : k(1, 1) = 1
        k(2, 0) = 1 : k(2, 1) = 1
        k(3, 0) = 1 : k(3, 1) = 2
        k(4, 0) = 2 : k(4, 1) = 2
        k(5, 0) = 2 : k(5, 1) = 3
        k(6, 0) = 3 : k(6, 1) = 3

        k(7, 0) = 4 : k(7, 1) = 4
        k(8, 0) = 5 : k(8, 1) = 5

        ' Example: if kei_mat(0) = 0 and kei_mat(1) = 1, row 1 (D10D13) gets kei_ft(1, j) =
        ' (bar_ft(0, j) + bar_ft(1, j)) / 2. Only rows 0-8 and columns 0-1 are filled. kei_mat
        ' must have at least six entries, each a grade index from 0 to 3, or bar_ft is indexed out
        ' of bounds.
        For i = 0 To 8
            i_m = kei_mat(k(i, 0))
            j_m = kei_mat(k(i, 1))
            For j = 0 To 1
                kei_ft(i, j) = CSng((bar_ft(i_m, j) + bar_ft(j_m, j)) / 2)
            Next
        Next
    End Sub

    '       ***************************************************************
    '               言語処理4
    '               kei_mat : F2324 (0-5)
    '               pit_mat : F1617 (0-5)
    '       ***************************************************************
    Function swall_150(ByRef datf0() As Single, ByRef dati() As Integer, _
            ByRef resf() As Single, ByVal kei_mat() As Integer) As Integer
        ' Returns 0 without touching resf when an input check fails, after showing one message. It
        ' returns 1 once resf(0)-resf(29) are filled. Scaling happens on the local copy datf, so
        ' the caller's datf0 keeps its input units. dati is written back, though, when the second
        ' column or beam copies the first.
        swall_150 = 0
        Dim i As Integer, msg As Integer, nk As Integer, datf(Dnmax) As Single
        Dim omega As Single, p As Single, sigma As Single
        Dim resw(1) As Single
        For i = 0 To Dnmax : datf(i) = datf0(i) : Next
        ' Wall thickness and the eight column and beam sizes are scaled by 0.1. The checks below
        ' (depth at least 6, total depth against 100 * L) and swall_151 all work on these scaled
        ' values.
        datf(0) = 0.1 * datf(0) '   壁厚
        For i = 6 To 9
            datf(i) = 0.1 * datf(i) '   柱寸法
        Next
        For i = 12 To 15
            datf(i) = 0.1 * datf(i) '   梁寸法
        Next

        msg = 0 : nk = 0
        ' Only the first failing check in this ElseIf chain sets msg, so a zero thickness hides a
        ' bad L. Checks on the second column or beam are skipped when dati(25) or dati(26) says it
        ' copies the first.
        If datf(0) < 0.001 Then
            msg = 1 '   壁厚
        ElseIf datf(1) < 0.001 Then
            msg = 2 '   L
        ElseIf datf(2) < 0.001 Or datf(3) < 0.001 Or datf(2) < datf(3) Then
            msg = 3 '   H,Hd
        ElseIf datf(6) < 0.001 Or datf(7) < 6 Then
            msg = 4 '   柱寸法

        ElseIf dati(25) = 0 And (datf(8) < 0.001 Or datf(9) < 6) Then
            msg = 4 '   柱寸法2

        ElseIf datf(12) < 0.001 Or datf(13) < 6 Then
            msg = 5 '   梁寸法
        ElseIf dati(26) = 0 And (datf(14) < 0.001 Or datf(15) < 6) Then
            msg = 5 '   梁寸法2
        ElseIf datf(18) < 0.001 Then
            msg = 6 '   コン強度
        ElseIf datf(7) + datf(9) > 100 * datf(1) Then
            msg = 7
        ElseIf (datf(6) < 0.1 * datf(37)) Or _
                (dati(25) = 0 And datf(8) < 0.1 * datf(38)) Then
            ' Column widths must reach 0.1 times the orthogonal steel depth (datf(37), datf(38)),
            ' and the beam width must reach 0.1 times the beam steel width (datf(30), datf(34)).
            msg = 8 '直交方向の柱鉄骨のせいが柱の幅をこえています
        ElseIf datf(12) < 0.1 * datf(30) Or _
                (dati(26) = 0 And datf(14) < 0.1 * datf(34)) Then
            msg = 9 '梁鉄骨の幅が梁の幅をこえています
        End If


        ' An opening counts only when both its width datf(4) and its height datf(5) exceed 0.001,
        ' and nk records this. These two tests follow the chain, so their msg 10 or 11 replaces
        ' any earlier message; an opening as wide as L or as tall as H is rejected.
        If (datf(4) > 0.001 And datf(5) > 0.001) Then
            nk += 1
            If datf(1) - datf(4) < 0.001 Or datf(2) - datf(5) < 0.001 Then
                msg = 10 '開口がH,Lからはみ出します
            End If
        End If
        ' A built-in brace (area datf(16)) and a built-in plate (thickness datf(17)) exclude each
        ' other, so the calculation below can treat them with If/ElseIf.
        If datf(16) > 0.001 Then
            If datf(17) > 0.001 Then
                msg = 11 '内蔵ブレースと内蔵鉄板を同時に指定出来ません。
            End If
        End If
        '     エラーメッセージ
        If msg > 0 Then
            Select Case msg
                Case 1 : err_300("壁厚")
                Case 2 : err_300("L")
                Case 3 : err_400("H", "H'")
                Case 4 : err_300("柱寸法")
                Case 5 : err_300("梁寸法")
                Case 6 : err_300("コンクリート強度")
                Case 7 : err_200("柱せいの合計がスパン長をこえています", 0)
                Case 8 : err_200("直交方向の柱鉄骨のせいが柱の幅をこえています", 0)
                Case 9 : err_200("梁鉄骨の幅が梁の幅をこえています", 0)
                Case 10 : err_200("開口寸法が誤っています ", 0)
                Case 11 : err_200("内蔵ブレースと内蔵鉄板を同時に指定することは出来ません ", 0)
            End Select
            ' Leaving here keeps the return value at 0, which swall_170 takes as a sign not to
            ' write the record.
            Exit Function
        End If


        '   計算結果(resf)の初期化
        For i = 0 To Rnmax
            ' resf is cleared only after the input is accepted, so results for absent features
            ' stay 0: the opening ratios, the wall-bar ratio when the pitch is 0, and β and sQa
            ' without a brace or plate.
            resf(i) = 0
        Next i

        ''      柱寸法 2
        If dati(25) = 1 Then
            ' With dati(25) = 1 the right column takes the left column's size, width, hoop and
            ' steel (datf(21)-(24) into datf(25)-(28)); dati(26) = 1 does the same for the bottom
            ' beam (datf(29)-(32) into datf(33)-(36)). The copy must come before swall_151 is
            ' called for the second member.
            datf(8) = datf(6) '   柱幅 2  cm
            datf(9) = datf(7) '   柱幅 2  cm
            datf(38) = datf(37) '   bw2 cm
            dati(12) = dati(9) '   hoopID
            dati(13) = dati(10) '   hoop間隔
            For i = 0 To 3 '   鉄骨Bf,差,t1,t2 2
                datf(25 + i) = datf(S_IND + i)
            Next i
            ''      梁寸法 2
        End If
        If dati(26) = 1 Then
            datf(14) = datf(12) '   梁幅 2  cm
            datf(15) = datf(13) '   梁幅 2  cm
            dati(18) = dati(15) '   STID
            dati(19) = dati(16) '   ST間隔
            For i = 0 To 3 '   鉄骨Bf,差,t1,t2 2
                datf(33 + i) = datf(29 + i)
            Next i
        End If
        '      コンクリート
        con_use = datf(18)
        con_mat = dati(20)

        con_use *= 10 '   コン強度  kN/cm2 => kg/cm2
            '     許容内法高さの計算
            set_bar_ft1(bar_ft, 0)
        ' bar_ft must be filled before bar_310 averages it into kei_ft, and both must be ready
        ' before any allowable bar stress below is read.
        bar_310(kei_mat)

        '       ********************************************************
        '       耐震壁
        '       ********************************************************

        Call con_fs(resw)

        '      per_tani
        Dim wft As Single
        ' Common bar stress wft: 3000 with built-in grades and unit_si = 0, and bar_si(8) with
        ' built-in grades and unit_si = 1. With user grades it is user_bar(1), multiplied by 10
        ' when unit_si = 1.
        If user_mat = 0 Then '   SS400
            If unit_si = 0 Then
                wft = 3000 '   補強筋
            Else
                wft = (bar_si(8)) '   補強筋
            End If
        Else
            wft = user_bar(1) '   補強筋
            If unit_si = 1 Then
                wft *= 10
            End If
        End If

        '     鉄骨の単位面積重量
        stl_def()
        Dim t16_n As Single
        ' Allowable value for the column and beam steel of material dati(23), times 1000 and
        ' divided by 1.73205 (about the square root of 3). swall_151 applies it to the steel web.
        t16_n = 1000 * stl_f(dati(MAX_RESF)) / 1.73205
            '      柱鉄筋(HOOP)の間隔 SNAME
            '      許容圧縮応力度(fc)
            '      柱鉄骨の許容圧縮応力度(fs)
            '      柱鉄筋(HOOP)の許容圧縮応力度(wft)
            '       resf(9) 左柱
        '      鉄筋(HOOP)
        Dim dw As Single '   耐震壁の内法幅
        ' Clear width between the column faces: L = 6.0 with column depths 80 and 80 gives 600 -
        ' 40 - 40 = 520.
        dw = 100 * datf(1) - 0.5 * datf(7) - 0.5 * datf(9)

        '      sb_in_1
        If user_mat = 1 Or unit_si = 0 Then
            ' resw(1), filled by con_fs, is passed as fs. With built-in grades and unit_si = 1,
            ' the bar stress is the bar_ft value of the grade of the member's own hoop or stirrup
            ' size, found through kei_mat; otherwise it is the common wft. Columns pass memb 0 and
            ' their width bw (datf(37)/(38)) as sb1.
            resf(9) = swall_151(0, datf(6), datf(7), datf(S_IND), datf(22), datf(23), datf(24), datf(37), dati(9), dati(10), resw(1), wft, t16_n)
        Else
            resf(9) = swall_151(0, datf(6), datf(7), datf(S_IND), datf(22), datf(23), datf(24), datf(37), dati(9), dati(10), resw(1), bar_ft(kei_mat(dati(9)), 1), t16_n)
        End If

        ' sb_in_1 hoop
        '       resf(10)  右柱
        '      鉄筋(HOOP)  1
        If user_mat = 1 Or unit_si = 0 Then
            resf(10) = swall_151(0, datf(8), datf(9), datf(25), datf(26), datf(27), datf(28), datf(38), dati(12), dati(13), resw(1), wft, t16_n)
        Else
            resf(10) = swall_151(0, datf(8), datf(9), datf(25), datf(26), datf(27), datf(28), datf(38), dati(12), dati(13), resw(1), bar_ft(kei_mat(dati(12)), 1), t16_n)
        End If

        ' sb_in_2 hoop
        '      resf(11)  上梁
        '      鉄筋(ST)
        If user_mat = 1 Or unit_si = 0 Then
            ' Beams pass memb 1 and their steel's second value (datf(30) or datf(34)) as sb1.
            resf(11) = swall_151(1, datf(12), datf(13), datf(29), datf(30), datf(31), datf(32), datf(30), dati(15), dati(16), resw(1), wft, t16_n)
        Else
            resf(11) = swall_151(1, datf(12), datf(13), datf(29), datf(30), datf(31), datf(32), datf(30), dati(15), dati(16), resw(1), bar_ft(kei_mat(dati(15)), 1), t16_n)
        End If

        ' sb_in_1 saug
        '      resf(12)  下梁
        '      鉄筋(ST)  1
        If user_mat = 1 Or unit_si = 0 Then
            resf(12) = swall_151(1, datf(14), datf(15), datf(33), datf(34), datf(35), datf(36), datf(34), dati(18), dati(19), resw(1), wft, t16_n)
        Else
            resf(12) = swall_151(1, datf(14), datf(15), datf(33), datf(34), datf(35), datf(36), datf(34), dati(18), dati(19), resw(1), bar_ft(kei_mat(dati(18)), 1), t16_n)
        End If

        ' sb_in_2 saug
        '   sb_in_1:sb_in_2

        '      開口低減率
        If nk > 0 Then
            ' r1 = 1 - l0/L and r2 = 1 - sqrt(l0 * h0 / (L * H)); r is the smaller of the two, or
            ' of all three when dati(22) = 1 adds r3 = 1 - h0/H. Example: L = 6, H = 3.5 and a 1.5
            ' x 1.2 opening give r1 = 0.75 and r2 = 0.707, so r = 0.707; with r3 = 0.657, r
            ' becomes 0.657. Without an opening r = 1.
            resf(0) = CSng(1 - datf(4) / datf(1))
            resf(1) = CSng(1 - System.Math.Sqrt(datf(4) * datf(5) / (datf(1) * datf(2))))
            If resf(0) < resf(1) Then '   r1:r2
                resf(3) = resf(0) '   r
            Else
                resf(3) = resf(1)
            End If
            If dati(22) = 1 Then
                resf(2) = CSng(1 - datf(5) / datf(2))
                If resf(2) < resf(3) Then
                    resf(3) = resf(2)
                End If
            End If
        Else
            resf(3) = 1
        End If

        '     開口補強筋の許容付着応力度 wfeo
        Dim wfa As Single
        ' Wall-bar ratio: two layers of atf(dati(0)) over thickness times pitch, with the pitch
        ' divided by 10. Example: row 0 (0.715), t = 15 and pitch 200 give 1.43 / (15 * 20) =
        ' 0.00477, which prints as 0.48 %.
        If dati(1) > 0 Then
            wfa = CSng(dati(1) / 10) '  cm2=>mm2
            resf(4) = CSng(2 * atf(dati(0)) / (datf(0) * wfa))
        End If


        '      β wΣcsQa  wΣbs Qal/h
        '     補強筋・鉄骨筋 :各々 *2*1.05*1.10
        '     b 左と右のうち小さい方
        '      許容せん断力 wQa
        If datf(16) > 0.001 Then
            '     内蔵ブレース
            Dim o As Single
            ' With θ = atan(H/L), a brace gives β = 35 A cosθ sinθ / (100 t L) and sQa = A * 1000
            ' * stl_f * cosθ. A plate gives β = 1.5 tp / t and sQa = (1000 * stl_f / 1.73205) *
            ' 0.1 tp * dw.
            o = CSng(System.Math.Atan(datf(2) / datf(1)))
            resf(8) = CSng(35 * datf(16) * System.Math.Cos(o) * System.Math.Sin(o) / (100 * datf(0) * datf(1))) '   β
            resf(17) = CSng(datf(16) * 1000 * stl_f(dati(24)) * System.Math.Cos(o))

        ElseIf datf(17) > 0.001 Then
            '     内蔵鉄板
            resf(8) = CSng(1.5 * datf(17) / datf(0))
            wfa = CSng(1000 * stl_f(dati(24)) / 1.73205) '   t1516_sbk
            resf(17) = CSng(wfa * 0.1 * datf(17) * dw)
        End If


        '     ①
        resf(5) = CSng(resf(3) * datf(0) * 100 * datf(1) * resw(1) * _
                (1 + resf(8)))

        ' wQa1 (resf(5)) is r * t * 100L * resw(1) * (1 + β). The frame share resf(15) is half the
        ' smaller of the column sum and the beam sum, the beam sum being scaled by L/H.
        resf(13) = resf(9) + resf(10) '   ΣcsQa
        resf(14) = (resf(11) + resf(12)) * datf(1) / datf(2) '   ΣbsQal/h
        If resf(13) < resf(14) Then
            resf(15) = CSng(0.5 * resf(13))
        Else
            resf(15) = CSng(0.5 * resf(14))
        End If
        ' Concrete limit: the smaller of 3.51 sqrt(fc) and 0.3 fc, using the scaled con_use. An
        ' input of 21 gives con_use = 210, so 3.51 * 14.49 = 50.9 against 63, and 50.9 is kept.
        resf(16) = CSng(3.51 * Math.Sqrt(con_use))
        If resf(16) > 0.3 * con_use Then
            resf(16) = CSng(0.3 * con_use) '   n_sbk
        End If
        '     Qa1
        If user_mat = 0 And unit_si = 1 Then
            ' For built-in grades with unit_si = 1, the outer-wall formula uses the kei_ft value
            ' of the wall-bar row instead of the common wft.
            wft = kei_ft(dati(0), 1)
        End If
        ' Inner walls (dati(21) = 0) use the concrete limit over the area t * dw, and outer walls
        ' use r * bar ratio * bar stress over the same area. Both add the frame share, and wQa2 =
        ' resf(18) + sQa.
        If dati(S_IND) = 0 Then '内部耐震壁21
            '     内部耐震壁
            resf(18) = CSng((resf(3) * resf(16) * datf(0)) * dw + resf(15))
        Else
            '     外部耐震壁
            resf(18) = CSng(resf(3) * resf(4) * wft * datf(0) * dw + resf(15))
        End If
        resf(6) = resf(18) + resf(17)
        ' dati(27) selects the governing value: 0 takes the larger of wQa1 and wQa2, 1 takes wQa1,
        ' and any other value takes wQa2.
        If dati(27) = 0 Then
            If resf(5) > resf(6) Then
                resf(7) = resf(5)
            Else : resf(7) = resf(6)
            End If
        ElseIf dati(27) = 1 Then
            resf(7) = resf(5)
        Else : resf(7) = resf(6)
        End If
        ' Opening bars from the design load P = |datf(10)|: the vertical force is T = P h0 / (2 (L
        ' - l0)) and the horizontal force is Tw = P l0 H / (2 (H - h0) L). Each required area is
        ' the force over the bar_ft value of the chosen size's grade, and each provided area is
        ' count times bar_at (dati(2)/(3) vertical, dati(4)/(5) horizontal). The opening check
        ' keeps both divisors above zero.
        If nk > 0 Then
            p = CSng(1000 * System.Math.Abs(datf(10)))
            p = kn_to_t(p) '      P_sbk
            resf(20) = CSng(p * datf(5) / (2 * (datf(1) - datf(4)))) '   T_sbk
            omega = bar_ft(kei_mat(dati(3)), 1)
            resf(S_IND) = CSng(resf(20) / omega) '   AT_sbk
            resf(22) = CSng(dati(2) * bar_at(dati(3))) '   atw_sbk
            resf(23) = CSng(p * datf(4) * datf(2) / (2 * (datf(2) - datf(5)) * datf(1))) '   Tw_sbk
            sigma = bar_ft(kei_mat(dati(5)), 1)
            resf(24) = CSng(resf(23) / sigma) '   ATw_sbk
            resf(25) = CSng(dati(4) * bar_at(dati(5))) '   atw_sbk
        End If

        '       *****単位変換(resf)*****
        For i = 0 To Rnmax
            ' resf(16) goes through kgcm2_to_nmm2; the first branch catches it although 16 lies in
            ' 9-18. Forces 5-7, 9-18, 20 and 23 go through t_to_kn after being divided by 1000.
            ' Ratios and bar areas stay as they are.
            If i = 16 Then
                resf(i) = kgcm2_to_nmm2(resf(i)) '   bQa
            ElseIf (5 <= i And i <= 7) Or (9 <= i And i <= 18) _
                    Or i = 20 Or i = 23 Then
                resf(i) = t_to_kn(0.001 * resf(i))
            End If
        Next i
        swall_150 = 1

    End Function

    '       ***************************************************************
    '               言語処理4-2
    '       ***************************************************************
    Function swall_151(ByVal memb As Integer, ByVal b As Single, ByVal d As Single, _
        ByVal sd As Single, ByVal sb As Single, _
        ByVal tw As Single, ByVal tf As Single, _
        ByVal sb1 As Single, _
        ByVal nbar As Integer, ByVal pitch As Integer, _
        ByVal fs As Single, ByVal wft As Single, _
        ByVal sfs As Single) As Single
        ' Allowable shear of one column (memb 0) or beam (memb 1) from its width b, depth d, steel
        ' sizes and hoop or stirrup; the caller stores it in resf(9)-(12).
        swall_151 = 0
        Dim wqa As Single = 0
        Dim de As Single, sshiou As Single, wfs As Single
        '     独立柱 hoop
        '     b:柱幅 if pitch=0 then 100
        '     d:柱せい
        '     sd:鉄骨の全せい
        '     sb & tw & tf:鉄骨Bf & Ts & Tf
        '     sb1:鉄骨ウェブプレートの幅
        '     nbar:鉄筋名
        '     pitch:筋間隔
        '     fs,wft_sbk
        '     sfs:鉄骨のfc

        If pitch = 0 Then pitch = 100
        ' A pitch of 0 is read as 100 before this. Effective depth example: d = 80 gives (80 - 6)
        ' * 7 / 8 = 64.75.
        de = CSng((d - 6) * 7 / 8) '   j-0.1d=0.8d-0.5

        ' Shear-bar ratio for two legs. Example: D13 (1.27) at pitch 100 with b = 80 gives 2.54 /
        ' 800 = 0.0032.
        sshiou = CSng(2 * bar_at(nbar) / (0.1 * b * pitch)) '  p

        ' The plain branch runs when at least one of the four steel sizes is near zero and sb1 is
        ' near zero too; with sb1 set, the steel branch runs even if a steel size is 0. Here the
        ' ratio is capped at 0.012 and fs is taken 1.5 times for columns and 2 times for beams.
        If (sd < 0.001 Or sb < 0.001 Or tw < 0.001 Or tf < 0.001) And sb1 < 0.001 Then
            If sshiou > 0.012 Then
                sshiou = 0.012
            End If

            If memb = 0 Then
                wfs = CSng(1.5 * fs)
            Else
                wfs = CSng(2 * fs)
            End If
            wqa = CSng(b * de * (wfs + 0.5 * wft * (sshiou - 0.002)))
        Else
            ' The web area (sd - 2 tf) * tw times 0.01 times sfs is added to a concrete-and-bar
            ' part. The stress of that part is capped by wfsb, which falls as sb1 approaches b.
            wqa = CSng(0.01 * (sd - 2 * tf) * tw * sfs) '   j-0.1d=0.8d-0.5
                '     鉄筋
            Dim wfsb As Single
            If memb = 0 Then
                wfs = CSng(1.5 * fs + 0.5 * sshiou * wft)
            Else
                wfs = CSng(2 * fs + 0.5 * sshiou * wft)
            End If
            wfsb = CSng(2 * (b - 0.1 * sb1) / b * fs + sshiou * wft)
            If wfs > wfsb Then '      wfsb sr_saugby15
                wfs = wfsb
            End If
            wqa += CSng(b * de * wfs) '   wfs_fc3sh, de_sbk_kn
        End If
        swall_151 = wqa
    End Function



    '       ***************************************************************
    '               壁式耐震鉄骨付きRC造の結果書込み
    '         旧データファイル(*.ES3)の新データファイル(*.ES4)への変換
    '         時は wrkフォルダの中で行う。(wrkの書き込み)
    '       ***************************************************************
    Function swall_170(ByVal datf() As Single, ByVal dati() As Integer,
                       ByVal resf() As Single, ByVal title As String,
                       ByVal kei_mat() As Integer, ByVal n As Integer,
                       Optional ByVal flag As Integer = 0) As Integer
        ' Writes record n and returns 1. It returns 0 without opening the file when flag = 0 and
        ' swall_150 rejects the input. With flag = 1, as XML import uses it, the calculation is
        ' skipped and resf is written as given.
        swall_170 = 0
        If 0 = flag AndAlso swall_150(datf, dati, resf, kei_mat) = 0 Then
            Exit Function
        End If
        Dim i As Integer

        ' File number 1 is the one swall_ref also uses, and it is closed before returning.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        ' title_fil places the title at byte (n - 1) * datsize + 1, in mode 0 here and mode 1 in
        ' swall_ref. The FilePut calls below continue from that position.
        title_fil(title, 0, CInt((n - 1) * datsize + 1))
        ' The order and types must match swall_ref exactly: 40 Singles of datf, 30 of resf, then
        ' 30 dati and 11 kei_mat values narrowed to Short. CShort throws OverflowException outside
        ' -32768 to 32767.
        For i = 0 To Dnmax '   38
            FilePut(1, datf(i))
        Next i
        For i = 0 To Rnmax '   29
            FilePut(1, resf(i))
        Next i
        Dim int2 As Short
        For i = 0 To Snmax '   28
            int2 = CShort(dati(i))
            FilePut(1, int2)
        Next i
        For i = 0 To 10
            int2 = CShort(kei_mat(i))
            FilePut(1, int2)
        Next i

        FileClose(1)
        swall_170 = 1
        Exit Function

    End Function

    '       ***************************************************************
    '               常時・多雪時応力時の書込・検定比計算データの読込
    '               旧データ*.ES3
    '               新データ*.ES4 '07/12/22 *.ES5
    '       ***************************************************************
    Function swall_ref(ByRef datf() As Single, ByRef dati() As Integer, _
            ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim i As Integer
        Dim int2 As Short

        ' Reads record n back in the order swall_170 wrote it, widening the Short fields to
        ' Integer. It returns 1 whenever it finishes.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        title_fil(title, 1, CInt((n - 1) * datsize + 1))
        For i = 0 To Dnmax '   38
            FileGet(1, datf(i))
        Next i
        For i = 0 To Rnmax '   29
            FileGet(1, resf(i))
        Next i
        For i = 0 To Snmax '   28
            FileGet(1, int2)
            dati(i) = int2
        Next i
        For i = 0 To 10
            FileGet(1, int2)
            kei_mat(i) = int2
        Next i
        FileClose(1)
        swall_ref = 1

        Exit Function


    End Function

    '       ***************************************************************
    '               Data Init.
    '       ***************************************************************
    Sub swall_init(ByRef datf() As Single, ByRef dati() As Integer, _
            ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer)
        Dim i As Integer
        ' Resets a record to defaults: all datf values 0 except the load factor datf(11) = 1.5 and
        ' the concrete strength datf(18) = 21, and all resf values 0. title and kei_mat keep their
        ' values.
        For i = 0 To Dnmax : datf(i) = 0 : Next
        datf(11) = 1.5
        datf(18) = 21
        ' dati defaults: wall pitch 200, bar counts 2, size index 1 (D13) for opening bars, hoops
        ' and stirrups, hoop pitches 100, stirrup pitches 200, and outer wall dati(21) = 1. The
        ' others, including wall-bar row 0 and the copy flags dati(25)-(27), are 0.
        For i = 0 To Snmax
            Select Case i
                Case 1
                    dati(i) = 200
                Case 2, 4, 8, 11, 14, 17
                    dati(i) = 2 '   n
                Case 3, 5, 9, 12, 15, 18
                    dati(i) = 1 '   l
                Case 10, 13
                    dati(i) = 100 '   p
                Case 16, 19
                    dati(i) = 200 '   l
                Case 21
                    dati(i) = 1
                Case Else '   0,20
                    dati(i) = 0 '   m
            End Select
        Next i
        For i = 0 To Rnmax : resf(i) = 0 : Next
    End Sub


    '       ***************************************************************
    '               検定比結果
    '       ***************************************************************
    Sub swall_dsp(ByVal datf() As Single, ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)

        Dim i As Integer
        Dim s As String
        ' Clears slots 0 to max_dsp, then writes fixed slots up to m_dsp(21) and dsp_flag(17), so
        ' dsp_flag must have at least 18 entries whatever max_dsp is.
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next
        ' When all three capacities are near 0 the record has no results, as after swall_init or
        ' an XML import, so every slot stays empty.
        If resf(5) < 0.001 And resf(6) < 0.001 And resf(7) < 0.001 Then
            Exit Sub
        End If

        Dim nk As Integer = 0
        If datf(4) > 0.001 And datf(5) > 0.001 Then
            nk = 1
            ' r from resf(3) goes to slot 0 and r1-r3 to slots 1-3; r3 is shown even when dati(22)
            ' left it out of r. dsp_flag(2) marks r2 below 0.6.
            For i = 0 To 3
                num_out_22(resf(i), s)
                If i < 3 Then
                    m_dsp(i + 1) = s
                Else
                    m_dsp(0) = s
                End If
            Next
            If resf(1) < 0.6 Then
                dsp_flag(2) = 1
            End If
        Else
            m_dsp(0) = "1.00"
        End If


        m_dsp(4) = float_to_int_to_str(resf(5))
        m_dsp(5) = float_to_int_to_str(resf(6))
        m_dsp(6) = Format$(100 * resf(4), "#0.00") '   r_fc2
        m_dsp(7) = float_to_int_to_str(resf(13))
        m_dsp(8) = float_to_int_to_str(resf(14))
        m_dsp(9) = float_to_int_to_str(resf(17))
        m_dsp(10) = float_to_int_to_str(resf(7))
        m_dsp(11) = float_to_int_to_str(System.Math.Abs(datf(10)) * datf(11))
        ' Compares wQa with the design shear |QE| * factor: '>' means it exceeds the design shear,
        ' otherwise '<' is shown and dsp_flag(10) is set.
        If resf(7) > System.Math.Abs(datf(10)) * datf(11) Then
            m_dsp(18) = ">"
        Else
            m_dsp(18) = "<"
            dsp_flag(10) = 1 '   30
        End If
        If nk > 0 Then
            m_dsp(12) = float_to_int_to_str(resf(20))
            m_dsp(14) = Format$(100 * resf(S_IND), "#####0")
            m_dsp(16) = Format$(100 * resf(22), "#####0")
            ' For each direction of opening bars, '<' means the provided area exceeds the required
            ' one; otherwise '>' is shown and dsp_flag(16) or dsp_flag(17) is set. Areas are shown
            ' times 100.
            If resf(22) > resf(S_IND) Then
                m_dsp(20) = "<"
            Else
                m_dsp(20) = ">"
                dsp_flag(16) = 1 '   31
            End If
            m_dsp(13) = float_to_int_to_str(resf(23))
            m_dsp(15) = Format$(100 * resf(24), "#####0")
            m_dsp(17) = Format$(100 * resf(25), "#####0")
            If resf(25) > resf(24) Then
                m_dsp(21) = "<"
            Else
                m_dsp(21) = ">"
                dsp_flag(17) = 1 '   32
            End If
        End If

    End Sub

    '       ***************************************************************
    '               壁式耐震鉄骨付きRC造の印刷
    '            前10行はユーザー指定とする。(変更可)
    '            11行目からシステム指定とする。
    '       ***************************************************************
    Function swall_180(ByVal g As Graphics) As Integer
        ' Prints one page. It returns the record number the next page starts at, or 0 when the
        ' last record is printed or a read fails. pr_data_count gives the first record and
        ' pr_page_count the page number, and swall_pdf calls it until it returns 0.
        swall_180 = 0

        Dim n0 As Integer, datf(Dnmax) As Single, dati(Snmax) As Integer
        Dim j As Integer, n As Integer, n1 As Integer, title As String
        Dim resf(Rnmax) As Single, kei_mat(10) As Integer

        Dim pn As Integer
        pn = pr_page_count
        n0 = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        pr_page(g, pn)
        If pn = 1 Then
            pr_caption_print(g)
        End If
        Dim side As Integer = 0 '   0:left, 1:right
        Dim row As Integer = 0
        ' n1 is the last record to print: counter when every record is printed, otherwise the
        ' highest record whose onoff flag is 1.
        If pr_some_data = 0 Then
            n1 = counter
        Else
            n1 = 0
            For j = 1 To counter
                If onoff(j) = 1 Then
                    n1 = j
                End If
            Next j
        End If
        ' Unselected records jump to label 4 and use no row. Example with pr_yn = 3 and pr_xn = 2
        ' for ten records: records 1-3 fill the left side and 4-6 the right, and after record 6
        ' the function returns 7. With pr_xn = 1 it returns 4 after record 3.
        For n = n0 To n1
            j = 1
            If pr_some_data = 1 Then
                j = onoff(n)
            End If
            If j = 0 Then
                GoTo 4
            End If
            '      Set pointer
            If swall_ref(datf, dati, resf, title, kei_mat, n) > 0 Then
                swall_181(g, datf, dati, resf, title, kei_mat)
                row += 1
                ' Record number n1 never starts a new page, even when it fills the last row.
                If n < n1 And row = pr_yn Then
                    row = 0
                    If (pr_xn = 1) Or (side = 1) Then
                        swall_180 = n + 1
                        Exit Function
                    Else : side = 1
                    End If

                End If
                ' Positions the next record at the current side and row.
                pr_set_info(side, row)

            Else
                swall_180 = 0
                Exit Function
            End If
4:
        Next n
        swall_180 = 0

    End Function
    Sub swall_181(ByVal g As Graphics, ByVal datf() As Single, _
         ByVal dati() As Integer, ByVal resf() As Single, _
         ByVal title As String, ByVal kei_mat() As Integer)
        ' Prints one record as text lines. Each pp(dy) moves down one line before printing, so the
        ' call order fixes the layout; dy += 1 leaves a blank line before the reduction ratio.
        ' Setting datf(10) to its absolute value also changes the caller's array, since an array
        ' passed ByVal still refers to the same elements.
        Dim s_dat1(7) As Single

        Dim k As Integer, i As Integer, j As Integer, s As String, wfont As Font
        '       *****変数の初期設定*****
        Dim s_dat2(5) As String
        '     s_dat2:stl_member, cur_pit(1))
        wfont = New Font(pr_font_name, pr_font_size1)
        pr_scale_x = 1
        pr_scale_y = 1


        '       *****印刷領域の作成*****
        pr_title_print(g, title, 0)
        ' Frames the record area below the title: pr_xw characters wide and pr_yw - 1 lines high.
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        Dim dy As Single, curx As Single
        curx = 2
        dy = 0

        '    *****壁式耐震鉄骨付きRC造のデータの印刷*****
        num_out_32(datf(1), s)
        s_dat2(0) = "スパン長: " & Trim(s)
        num_out_32(datf(2), s)
        s_dat2(1) = ", 階高: " & Trim(s)

        If datf(3) > 0.001 Then
            num_out_32(datf(3), s)
            s_dat2(2) = ", 内のり高: " & Trim(s)
        Else
            s_dat2(2) = ""
        End If

        ' An opening is reported only when both sizes exceed 0.001, the same test swall_150 uses.
        If datf(4) < 0.001 OrElse datf(5) < 0.001 Then
            s_dat2(3) = ", 開口なし"
        Else
            s_dat2(3) = ", 開口寸法 L x H = " & Format$(datf(4), "##0.00") _
                       & " x " & Format$(datf(5), "##0.00")
        End If

        pr_print1(g, wfont, pp(dy), curx, s_dat2(0) & s_dat2(1) & s_dat2(2) & s_dat2(3))

        '     壁筋
        s_dat2(0) = "壁厚: " & float_to_str(datf(0), 0)
        s_dat2(1) = kei(dati(0))
        s_dat2(1) = ", 配筋: 2-" & Trim(kei(dati(0))) & "@" & Format$(dati(1), "###")
        num_out_22(CSng(100 * resf(4)), s)
        s_dat2(2) = " (wp =" & s & "%)"
        pr_print1(g, wfont, pp(dy), curx, s_dat2(0) & s_dat2(1) & s_dat2(2))
        Dim l As Integer

        '     柱
        For i = 0 To 1
            ' For each column: size, hoop size and pitch, and the steel text only when all four
            ' steel values exceed 0.001. b' is the column width minus datf(37 + i).
            s_dat2(i) = float_to_str(datf(6 + 2 * i), 0)
            s_dat2(i) = s_dat2(i) & " x " & float_to_str(datf(7 + 2 * i), 0)
            s_dat2(i + 2) = bar_d_c(dati(9 + 3 * i)) & "@" & Format$(dati(10 + 3 * i), "###")
            l = 1
            For j = 0 To 3
                s_dat1(j) = datf(S_IND + 4 * i + j) '   stl数値
                If s_dat1(j) < 0.001 Then l = 0
            Next j
            If l > 0 Then
                prn_stl(15, s_dat1, -1, s)
                s_dat2(i + 4) = Trim(s) '   自動印刷すると最後に\がでる
            Else
                s_dat2(i + 4) = ""
            End If
            If datf(37 + i) > 0.001 Then
                num_out_50(datf(6 + 2 * i) - datf(37 + i), s)
                s_dat2(i + 4) = s_dat2(i + 4) & " (b'= " & Trim(s) & ")"
            End If

        Next i
        pr_print2(g, wfont, pp(dy), curx, "柱断面", curx + 7, _
            "左: " & s_dat2(0) & " (HOOP " & s_dat2(2) & ") " & s_dat2(4))
        pr_print1(g, wfont, pp(dy), curx + 7, _
            "右: " & s_dat2(1) & " (HOOP " & s_dat2(3) & ") " & s_dat2(5))

        '     梁
        For i = 0 To 1
            s_dat2(i) = float_to_str(datf(12 + 2 * i), 0)
            s_dat2(i) = s_dat2(i) & " x " & float_to_str(datf(13 + 2 * i), 0)
            s_dat2(i + 2) = bar_d_c(dati(15 + 3 * i)) & "@" & Format$(dati(16 + 3 * i), "###")
            k = 1
            For j = 0 To 3
                s_dat1(j) = datf(29 + 4 * i + j) '    stl数値
                If s_dat1(j) < 0.001 Then k = 0
            Next j
            If k > 0 Then
                prn_stl(15, s_dat1, -1, s)
                s_dat2(i + 4) = Trim(s) '   自動印刷すると最後に\がでる
            Else
                s_dat2(i + 4) = ""
            End If
        Next i
        pr_print2(g, wfont, pp(dy), curx, "梁断面", curx + 7, _
            "上: " & s_dat2(0) & " (ST. " & s_dat2(2) & ") " & s_dat2(4))
        pr_print1(g, wfont, pp(dy), curx + 7, _
            "下: " & s_dat2(1) & " (ST. " & s_dat2(3) & ") " & s_dat2(5))

        '     内蔵鉄骨
        If datf(16) > 0.001 Then
            s_dat2(0) = "内蔵ブレースの断面積: " & float_to_str(datf(16), 0) & "cm2"

        ElseIf datf(17) > 0.001 Then
            s_dat2(0) = "内蔵鉄板の厚さ: " & float_to_str(datf(17), 0)

        Else
            s_dat2(0) = "内蔵ブレース・内蔵鉄板: なし"
        End If
        pr_print1(g, wfont, pp(dy), curx, s_dat2(0))


        '         *****コンクリート,鉄骨,鉄筋の印刷*****
        If dati(20) = 0 Then
            s_dat2(0) = "Fc"
        Else : s_dat2(0) = "Lc"
        End If

        s_dat2(0) = "コンクリート: " & s_dat2(0) & Format$(datf(18), "#####")
        ' Column and beam steel use material dati(23), and a brace or plate uses dati(24). The bar
        ' grade shown for HOOP is that of the left column's hoop size, looked up through kei_mat.
        s_dat2(1) = ", 鉄骨: " & stl_c(dati(MAX_RESF)) & "(柱･梁)"
        s_dat2(2) = ""

        If datf(16) > 0.001 OrElse datf(17) > 0.001 Then
            s_dat2(2) = " " & stl_c(dati(24)) & "(内蔵鉄骨)"
        End If
        s_dat2(3) = ", 鉄筋: " & bar_m_c(kei_mat(dati(9))) & "(HOOP) "
        s_dat2(3) = s_dat2(3) & bar_m_c(kei_mat(get_kei_num(dati(0)))) & "(壁筋)"
        pr_print1(g, wfont, pp(dy), curx, s_dat2(0) & s_dat2(1) & s_dat2(2) & s_dat2(3))

        '     開口低減率
        dy += 1
        If datf(4) < 0.001 OrElse datf(5) < 0.001 Then
            pr_print1(g, wfont, pp(dy), curx, "開口低減率 r = 1.00")
        Else
            num_out_22(resf(3), s)
            s_dat2(0) = " r =" & s
            num_out_22(resf(0), s)
            s_dat2(1) = " (r1 =" & s
            num_out_22(resf(1), s)
            s_dat2(2) = ", r2 =" & s
            If dati(22) = 1 Then
                num_out_22(resf(2), s)
                s_dat2(3) = ", r3 =" & s
            Else
                s_dat2(3) = ""
            End If
            pr_print1(g, wfont, pp(dy), curx, "開口低減率" & s_dat2(0) & _
                    s_dat2(1) & s_dat2(2) & s_dat2(3) & ")")

        End If

        '   Qa1
        datf(10) = System.Math.Abs(datf(10))
        ' Prints wQa1, the wall part resf(18), sQa and their sum wQa2.
        s_dat2(0) = Trim(swall_182(CSng(resf(5))))
        s_dat2(1) = Trim(swall_182(CSng(resf(18))))
        s_dat2(2) = Trim(swall_182(CSng(resf(17))))

        s_dat2(3) = Trim(swall_182(CSng(resf(6))))

        pr_print1(g, wfont, pp(dy), curx, "wQa1 = " & s_dat2(0) _
            & ", wQa2 = wQa1' & sQa = " & s_dat2(1) & " & " & s_dat2(2) & " = " & s_dat2(3))

        '     wΣcsQa  wΣbsQal/h
        s_dat2(0) = Trim(swall_182(CSng(resf(13))))
        s_dat2(1) = Trim(swall_182(CSng(resf(14))))
        If dati(S_IND) = 0 Then
            '     内部耐震壁
            s_dat2(2) = "内部耐震壁"
        Else
            '     外部耐震壁
            s_dat2(2) = "外部耐震壁"
        End If
        pr_print1(g, wfont, pp(dy), curx, "(" & s_dat2(2) & "  ΣcsQa = " & s_dat2(0) _
            & "  ΣbsQa･l/h = " & s_dat2(1) & ")")


        '     b l/h 許容せん断力Qaと使用断面によるせん断力Qd wQa
        '     開口低減率 r = b x wQa となる

        s_dat2(0) = Trim(swall_182(CSng(resf(7))))
        s_dat2(1) = Trim(swall_182(CSng(datf(10)))) & " x " & Format$(datf(11), "#0.00") '     b_m
        s_dat2(2) = Trim(swall_182(CSng(datf(10) * datf(11)))) '     Qd
        ' The sign shows whether wQa exceeds Qd = |QE| * factor, as in swall_dsp; the label
        ' follows the same dati(27) choice that swall_150 made.
        If resf(7) > datf(10) * datf(11) Then
            s_dat2(0) = s_dat2(0) & " > "
        Else
            s_dat2(0) = s_dat2(0) & " < "
        End If
        If dati(27) = 0 Then
            '   wQa = max(wQa1,wQa2)
            s_dat2(0) = "wQa = max(wQa1, wQa2) = " & s_dat2(0)
        ElseIf dati(27) = 1 Then
            '   wQa = wQa1
            s_dat2(0) = "wQa = wQa1 = " & s_dat2(0)
        Else
            '   wQa = wQa2 = wQa1'
            s_dat2(0) = "wQa = wQa2 = " & s_dat2(0)
        End If


        pr_print1(g, wfont, pp(dy), curx, s_dat2(0) & "Qd = " _
            & s_dat2(1) & " = " & s_dat2(2))

        '     開口補強筋
        If (datf(4) > 0.001 And datf(5) > 0.001) Then
            ' i = 0 prints the vertical bars (resf(20)-(22), dati(2)/(3)) and i = 1 the horizontal
            ' bars (resf(23)-(25), dati(4)/(5)). '<' before the provided area means it exceeds the
            ' required area.
            For i = 0 To 1
                s_dat2(3 * i) = swall_182(CSng(resf(20 + 3 * i)))
                Call num_out_50(CSng(100 * resf(S_IND + 3 * i)), s)
                s_dat2(3 * i + 1) = s
                Call num_out_50(CSng(100 * resf(22 + 3 * i)), s)
                s_dat2(3 * i + 2) = s
                s = Format$(dati(2 + 2 * i), "###") & "-" & bar_d_c(dati(3 + 2 * i))
                s_dat2(3 * i + 2) = s_dat2(3 * i + 2) & " (" & s & ")"
                If resf(S_IND + 3 * i) < resf(22 + 3 * i) Then
                    s_dat2(3 * i + 2) = " <" & s_dat2(3 * i + 2)
                Else
                    s_dat2(3 * i + 2) = " >" & s_dat2(3 * i + 2)
                End If
            Next
            Call pr_print2(g, wfont, pp(dy), curx, "開口補強筋", curx + 12, _
                "縦筋 T =" & s_dat2(0) & ", 必要at =" & s_dat2(1) & s_dat2(2))
            Call pr_print1(g, wfont, pp(dy), curx + 12, _
                "横筋 T =" & s_dat2(3) & ", 必要at =" & s_dat2(4) & s_dat2(5))
        End If

        ' The font is created for each record and released here before returning.
        wfont.Dispose()
        Exit Sub
    End Sub

    Private Function swall_182(ByVal s As Single) As String
        ' Formats a force through num_out_60, and substitutes a right-aligned 0 when the result is
        ' an empty string.
        Dim t As String
        num_out_60(s, t)
        If t = "" Then
            t = "     0"
        End If
        swall_182 = t
    End Function

    Private Function pp(ByRef k As Single) As Single
        ' Advances the caller's line counter through ByRef and returns the new value, so pp(dy)
        ' both moves down a line and supplies it.
        k = k + 1
        pp = k
    End Function
    '       ***************************************************************
    '               壁式耐震鉄骨付きRC造のXMLデータ書込み(wrk*.es4->xml)
    '       ***************************************************************
    Sub swall_190(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
                  ByVal title As String, ByVal kei_mat() As Integer)
        Dim ii As Integer
        Dim strHtm As String
        Dim strRoot As String
        Dim strSource As String

        ' Writes each readable record from 1 to counter as a Record element inside the root
        ' element. File number 2 is used because swall_ref opens and closes number 1 for every
        ' record in the loop.
        strSource = XmlFileName
        strRoot = XmlRootName

        FileOpen(2, strSource, OpenMode.Output)
        PutDeclare()
        PutTagOpen(strRoot, "", -1)
        For ii = 1 To counter
            If swall_ref(datf, dati, resf, title, kei_mat, ii) > 0 Then
                PutTagOpen("Record", "", 0)
                swall_191(datf, dati, resf, title, kei_mat)
                PutTagClose("Record", 0)
            End If
        Next ii
        PutTagClose(strRoot, -1)
        FileClose(2)

        ' Optionally transforms the finished XML to HTML. With bSampleXsl the stylesheet is
        ' Sample_P plus the two-digit job_id, found in xsl_path; if that file is missing, an error
        ' is shown and the function stops, with the XML already written.
        If bMakeHtm Then    'XSLによる加工・出力
            Dim strXsl As String
            Dim strSample As String

            strHtm = HtmFileName          '出力ファイル＝Htm
            If bSampleXsl Then
                strSample = "Sample_P" & Format(job_id, "00") & ".Xsl"
                strXsl = xsl_path & "\" & strSample
                If Not File.Exists(strXsl) Then               'XSLファイル 存在チェック
                    err_200("スタイルシート " & strSample & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                strXsl = XslFileName
            End If
            ExportHtm(strSource, strXsl, strHtm)
        End If
    End Sub

    Sub swall_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
                  ByVal title As String, ByVal kei_mat() As Integer)

        Dim oneRecord As String
        Dim strElement As String
        Dim strKey As String
        Dim i As Integer, j As Integer, k As Integer
        Dim used_bar(10) As Integer
        Dim stl_data(7) As Single
        ' Writes one record's elements, which swall_201 reads back by name, so element names must
        ' match on both sides. Computed results are exported but are not read back.
        PutElement("Name", "", title, 1, 0)
        ' used_bar marks the bar sizes met in this record, so the final element can list each
        ' size's grade through kei_mat.
        For i = 0 To 10
            used_bar(i) = 0
        Next
        ' Like swall_181, this makes QE positive in the caller's array.
        datf(10) = System.Math.Abs(datf(10))
        PutElement("t", "", float_to_int_to_str(datf(0)), 1, 0)
        num_out_32(datf(1), strKey)
        PutElement("L", "", strKey, 1, 0)
        num_out_32(datf(2), strKey)
        PutElement("H", "", strKey, 1, 0)
        num_out_32(datf(3), strKey)
        PutElement("Hd", "", strKey, 1, 0)
        num_out_32(datf(4), strKey)
        PutElement("開口L", "", strKey, 1, 0)
        num_out_32(datf(5), strKey)
        PutElement("開口H", "", strKey, 1, 0)
        num_out_32(datf(11), strKey)
        PutElement("割増率", "", strKey, 1, 0)
        PutElement("QE", "", float_to_int_to_str(datf(10)), 1, 0)
        strKey = MakeStrProp("wp", Format$(100 * resf(4), "#0.00"))
        oneRecord = "2-" & kei(dati(0)) & "@" & Format$(dati(1), "###")
        PutElement("壁筋", strKey, oneRecord, 1, 0)
        ' The wall-bar text can name two sizes, such as D10D13, so each of the first six size
        ' names is searched for; kei rows use only sizes 0-5.
        For i = 0 To 5
            If InStr(oneRecord, bar_d_c(i)) > 0 Then used_bar(i) = 1
        Next
        For i = 0 To 1
            If i = 0 Then
                strElement = "左の柱"
            Else
                strElement = "右の柱"
            End If
            PutTagOpen(strElement, "", 1)
            PutElement("B", "", float_to_int_to_str(datf(6 + 2 * i)), 2, 0)
            PutElement("D", "", float_to_int_to_str(datf(7 + 2 * i)), 2, 0)
            oneRecord = bar_d_c(dati(9 + 3 * i)) & "@" & Format$(dati(10 + 3 * i), "###")
            used_bar(dati(9 + 3 * i)) = 1
            PutElement("HOOP", "", oneRecord, 2, 0)
            '      stl
            j = 1
            For k = 0 To 3
                stl_data(k) = datf(S_IND + 4 * i + k)
                If stl_data(k) < 0.001 Then j = 0
            Next
            ' Steel is exported only when all four values exceed 0.001; on import its absence
            ' leaves the swall_init zeros.
            If j > 0 Then
                prn_stl(15, stl_data, -1, oneRecord)
                PutElement("鉄骨", "", oneRecord, 2, 0)
            End If
            PutElement("b", "", float_to_int_to_str(datf(37 + i)), 2, 0)
            PutElement("bd", "", float_to_int_to_str(datf(6 + 2 * i) - datf(37 + i)), 2, 0)
            PutElement("Qa", "", float_to_int_to_str(resf(9 + i)), 2, 0)
            PutTagClose(strElement, 1)
        Next i

        For i = 0 To 1
            If i = 0 Then
                strElement = "上の梁"
            Else
                strElement = "下の梁"
            End If
            PutTagOpen(strElement, "", 1)

            PutElement("B", "", float_to_int_to_str(datf(12 + 2 * i)), 2, 0)
            PutElement("D", "", float_to_int_to_str(datf(13 + 2 * i)), 2, 0)
            oneRecord = bar_d_c(dati(15 + 3 * i)) & "@" & Format$(dati(16 + 3 * i), "###")
            used_bar(dati(15 + 3 * i)) = 1
            PutElement("ST", "", oneRecord, 2, 0)
            '      stl
            j = 1
            For k = 0 To 3
                stl_data(k) = datf(29 + 4 * i + k)
                If stl_data(k) < 0.001 Then j = 0
            Next
            If j > 0 Then
                prn_stl(15, stl_data, -1, oneRecord)
                PutElement("鉄骨", "", oneRecord, 2, 0)
            End If
            PutElement("Qa", "", float_to_int_to_str(resf(11 + i)), 2, 0)
            PutTagClose(strElement, 1)
        Next i

        '      内蔵鉄骨
        If datf(16) > 0.001 Then
            strElement = "内蔵ブレース"
            PutTagOpen(strElement, "", 1)
            PutElement("A", "", Format$(datf(16), "###0.00"), 2, 0)
            strKey = MakeStrProp("ID", dati(24))
            PutElement("材料", strKey, stl_c(dati(24)), 2, 0)
            PutTagClose(strElement, 1)
        ElseIf datf(17) > 0.001 Then
            strElement = "内蔵鉄板"
            PutTagOpen(strElement, "", 1)
            PutElement("t", "", Format$(datf(17), "###0.0"), 2, 0)
            strKey = MakeStrProp("ID", dati(24))
            PutElement("材料", strKey, stl_c(dati(24)), 2, 0)
            PutTagClose(strElement, 1)
        End If

        'コンクリート
        If dati(20) = 0 Then
            oneRecord = "Fc"
        Else
            oneRecord = "Lc"
        End If
        oneRecord = oneRecord & Format$(datf(18), "#####")
        strKey = MakeStrProp("ID", dati(20))
        PutElement("コンクリート材料", strKey, oneRecord, 1, 0)

        strKey = MakeStrProp("ID", dati(MAX_RESF))
        PutElement("鉄骨材料", strKey, stl_c(dati(MAX_RESF)), 1, 0)

        If (datf(4) > 0.001 And datf(5) > 0.001) Then
            num_out_22(resf(0), oneRecord)
            strKey = MakeStrProp("r1", oneRecord)
            num_out_22(resf(1), oneRecord)
            strKey = strKey & MakeStrProp("r2", oneRecord)
            If dati(22) = 1 Then
                num_out_22(resf(2), oneRecord)
                strKey = strKey & MakeStrProp("r3", oneRecord)
            End If
            num_out_22(resf(3), oneRecord)
            PutElement("r", strKey, oneRecord, 1, 0)
        End If

        strKey = MakeStrProp("ID", dati(S_IND))
        PutElement("種別", strKey, "", 1, 0)
        PutElement("wQa1", "", float_to_int_to_str(resf(5)), 1, 0)
        PutElement("wQa2", "", float_to_int_to_str(resf(6)), 1, 0)
        PutElement("wQa", "", float_to_int_to_str(resf(7)), 1, 0)
        num_out_22(resf(8), strKey)
        PutElement("β", "", strKey, 1, 0)
        PutElement("ΣcsQa", "", float_to_int_to_str(resf(13)), 1, 0)
        PutElement("ΣbsQal_h", "", float_to_int_to_str(resf(14)), 1, 0)
        PutElement("sQa", "", float_to_int_to_str(resf(17)), 1, 0)
        PutElement("Qa1d", "", float_to_int_to_str(resf(18)), 1, 0)

        '      Qd = b * wQa
        If resf(7) > datf(10) * datf(11) Then
            j = 1
        Else
            j = 0
        End If
        ' Status 1 means wQa exceeds Qd = |QE| * factor.
        strKey = MakeStrProp("Status", j)
        PutElement("Qd", strKey, float_to_int_to_str(datf(10) * datf(11)), 1, 0)

        '      開口補強筋
        If (datf(4) > 0.001 And datf(5) > 0.001) Then
            For i = 0 To 1
                If i = 0 Then
                    strElement = "開口補強筋-縦"
                Else
                    strElement = "開口補強筋-横"
                End If
                PutTagOpen(strElement, "", 1)
                PutElement("T", "", float_to_int_to_str(resf(20 + 3 * i)), 2, 0)
                PutElement("必要at", "", float_to_int_to_str(100 * resf(S_IND + 3 * i)), 2, 0)
                ' Status 1 means the provided opening-bar area exceeds the required area.
                If resf(S_IND + 3 * i) < resf(22 + 3 * i) Then
                    j = 1
                Else
                    j = 0
                End If
                strKey = MakeStrProp("Status", j)
                PutElement("at", strKey, float_to_int_to_str(100 * resf(22 + 3 * i)), 2, 0)

                oneRecord = Format$(dati(2 + 2 * i), "###") _
                               & "-" & bar_d_c(dati(3 + 2 * i))
                PutElement("鉄筋", "", oneRecord, 2, 0)
                used_bar(dati(3 + 2 * i)) = 1
                PutTagClose(strElement, 1)
            Next

        End If
        ' Each used size becomes an attribute named after the size, with its grade name as the
        ' value.
        oneRecord = ""
        For i = 0 To 10
            If used_bar(i) > 0 Then
                oneRecord = oneRecord & MakeStrProp(bar_d_c(i), bar_m_c(kei_mat(i)))
            End If
        Next
        PutElement("鉄筋材料", oneRecord, "", 1, 0)
    End Sub
    '       ***************************************************************
    '               スラブ鉄筋 XML(*.es4)→Work(wrk*.)
    '       ***************************************************************
    Function swall_200(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
                  ByVal title As String, ByVal kei_mat() As Integer) As Integer
        ' Rebuilds the work file from XmlFileName and returns the number of records written,
        ' numbered 1, 2 and so on in document order. The old work file is moved to FilTmp and
        ' copied back only if nothing was imported, and FilTmp is removed at the end.
        swall_200 = 0
        Dim ii As Integer = 0
        Dim reader As New System.Xml.XmlTextReader(XmlFileName)
        ' With no resolver, the reader does not fetch external resources named in the document.
        reader.XmlResolver = Nothing

        If File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If

        Try
            Do While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element AndAlso reader.Name = "Record" Then
                    ' Each record starts from swall_init defaults, so elements missing from the
                    ' XML keep those values. It is written with flag 1, so its results stay 0
                    ' until it is recalculated.
                    swall_init(datf, dati, resf, title, kei_mat)
                    If swall_201(datf, dati, resf, title, kei_mat, reader) > 0 Then
                        ii += 1
                        swall_170(datf, dati, resf, title, kei_mat, ii, 1)
                    End If
                End If
            Loop
        Catch
            ' Any exception, including the one swall_201 rethrows, sets the count to 0, so the
            ' backup is copied back even if some records were already written.
            ii = 0
        End Try

        reader.Close()

        ' Reports a failed or empty import, after swall_201's own error 81 when parsing failed.
        If 0 = ii Then
            err_100(80, 0)
            If File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If
        If File.Exists(FilTmp) Then
            File.Delete(FilTmp)
        End If
        Return ii
    End Function

    'デシリアライズしたものを展開
    Private Function swall_201(ByRef datf() As Single, ByRef dati() As Integer, _
               ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, _
                ByRef reader As System.Xml.XmlTextReader) As Integer
        Dim ii As Integer
        Dim strTagName As String
        Dim strTagValue As String
        Dim i As Integer, j As Integer
        Dim kei_ID As Integer
        Dim kanaban As Integer
        Dim htatsu As Integer
        Dim bar_data(7) As Single

        ' Reads one Record after swall_200 has found its start tag and returns 1 at its end tag.
        ' It returns 0 if the document ends first and passes errors on. htatsu (column 0/1), kanaban
        ' (beam 0/1) and kei_ID (brace, plate, vertical and horizontal opening bars, 0-3) tell
        ' which group the next text belongs to, and they are reset at each group's end tag. Result
        ' elements are ignored. dati(22) and dati(25)-dati(27) are not exported, so they keep
        ' their swall_init values.
        htatsu = -1
        kanaban = -1
        kei_ID = -1
        Try
            Do While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    ' strTagName keeps the latest start tag, so the Text node that follows knows
                    ' which field it fills.
                    strTagName = reader.Name
                    Select Case strTagName
                        Case "左の柱" : htatsu = 0
                        Case "右の柱" : htatsu = 1
                        Case "上の梁" : kanaban = 0
                        Case "下の梁" : kanaban = 1
                        Case "内蔵ブレース" : kei_ID = 0
                        Case "内蔵鉄板" : kei_ID = 1
                        Case "開口補強筋-縦" : kei_ID = 2
                        Case "開口補強筋-横" : kei_ID = 3
                        ' 材料 sets the brace or plate material only inside a group; the exported
                        ' opening groups contain no 材料 element.
                        Case "材料"
                            If kei_ID <> -1 Then
                                dati(24) = GetIntAttr(reader, "ID")
                            End If
                        Case "鉄骨材料"
                            dati(MAX_RESF) = GetIntAttr(reader, "ID")

                        Case "種別"
                            dati(S_IND) = GetIntAttr(reader, "ID")
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
                    strTagValue = reader.Value
                    Select Case strTagName
                        Case "Name"
                            title = strTagValue
                        ' t is the wall thickness outside any group and the plate thickness inside
                        ' 内蔵鉄板.
                        Case "t"
                            If kei_ID = -1 Then
                                datf(0) = str_to_float(strTagValue)
                            ElseIf kei_ID = 1 Then
                                datf(17) = str_to_float(strTagValue)
                            End If
                        Case "L"
                            datf(1) = str_to_float(strTagValue)
                        Case "H"
                            datf(2) = str_to_float(strTagValue)
                        Case "Hd"
                            datf(3) = str_to_float(strTagValue)
                        Case "開口L"
                            datf(4) = str_to_float(strTagValue)
                        Case "開口H"
                            datf(5) = str_to_float(strTagValue)
                        Case "割増率"
                            datf(11) = str_to_float(strTagValue)
                        Case "QE"
                            datf(10) = str_to_float(strTagValue)
                        Case "壁筋"
                            ' The wall-bar text fills the kei row dati(0) and pitch dati(1). HOOP
                            ' and ST fill size and pitch pairs the same way from bar_d_c.
                            get_bar_data2(strTagValue, kei, 8, ii, dati(0), dati(1))

                        Case "B"
                            If htatsu <> -1 Then
                                datf(6 + 2 * htatsu) = str_to_float(strTagValue)
                            ElseIf kanaban <> -1 Then
                                datf(12 + 2 * kanaban) = str_to_float(strTagValue)
                            End If
                        Case "D"
                            If htatsu <> -1 Then
                                datf(7 + 2 * htatsu) = str_to_float(strTagValue)
                            ElseIf kanaban <> -1 Then
                                datf(13 + 2 * kanaban) = str_to_float(strTagValue)
                            End If
                        Case "HOOP"
                            If htatsu <> -1 Then
                                get_bar_data2(strTagValue, bar_d_c, 10, ii, dati(9 + 3 * htatsu), dati(10 + 3 * htatsu))
                            End If

                        Case "ST"
                            If kanaban <> -1 Then
                                get_bar_data2(strTagValue, bar_d_c, 10, ii, dati(15 + 3 * kanaban), dati(16 + 3 * kanaban))
                            End If
                        ' The steel text is parsed into bar_data, and its first four values go to
                        ' the member's four steel slots.
                        Case "鉄骨"
                            If htatsu <> -1 Then
                                get_stl_memb(strTagValue, ii, j, bar_data, 1)
                                For i = 0 To 3
                                    datf(S_IND + 4 * htatsu + i) = bar_data(i)
                                Next
                            ElseIf kanaban <> -1 Then
                                get_stl_memb(strTagValue, ii, j, bar_data, 1)
                                For i = 0 To 3
                                    datf(29 + 4 * kanaban + i) = bar_data(i)
                                Next
                            End If
                        Case "b"
                            If htatsu <> -1 Then
                                datf(37 + htatsu) = str_to_float(strTagValue)
                            End If
                        Case "A"
                            If kei_ID = 0 Then
                                datf(16) = str_to_float(strTagValue)
                            End If
                        Case "コンクリート材料"
                            ' Fills the concrete type dati(20) and strength datf(18) from the
                            ' Fc/Lc text.
                            get_concrete_data(strTagValue, dati(20), datf(18))
                        Case "鉄筋"
                            ' Only the count and size of opening bars are kept; the middle output
                            ' j is not stored.
                            If kei_ID = 2 Then
                                get_bar_data1(strTagValue, bar_d_c, 10, dati(2), j, dati(3))
                            ElseIf kei_ID = 3 Then
                                get_bar_data1(strTagValue, bar_d_c, 10, dati(4), j, dati(5))
                            End If

                    End Select

                ElseIf reader.NodeType = System.Xml.XmlNodeType.EndElement Then
                    strTagName = reader.Name
                    Select Case strTagName
                        Case "左の柱", "右の柱", "上の梁", "下の梁", "内蔵ブレース", "内蔵鉄板", "開口補強筋-縦", "開口補強筋-横"
                            htatsu = -1
                            kanaban = -1
                            kei_ID = -1
                        Case "Record"
                            Return 1
                    End Select
                End If
            Loop
        Catch
            ' Reports code 81 and rethrows, so swall_200 treats the whole import as failed.
            err_100(81, 0)
            Throw
        End Try
        Return 0
    End Function
    '       ***************************************************************
    '               壁式耐震鉄骨付きRC造のpdf作成
    '       ***************************************************************

    Sub swall_pdf()
        ' Printing starts at page 1 and record 1. After pdf_init, a layout with no rows or columns
        ' ends the call with both counters at 0.
        pr_page_count = 1
        pr_data_count = 1

        pdf_init()
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        ' _pdf stays 1 while pages are produced, so swall_180 is called with no Graphics object.
        ' Each nonzero return starts a new PDF page and becomes the next starting record.
        _pdf = 1
        Do
            pr_data_count = swall_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            Else
                pr_page_count += 1
                _c1pdf.NewPage()
            End If
        Loop
        _pdf = 0
        ' The document is saved before the user is asked; it opens with the system's default
        ' handler, and an error is shown only if that fails.
        _c1pdf.Save(PdfFileName)
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub
    '     Call-Load
    Sub load_mat1(ByRef kei_mat() As Integer)
        Dim frm1 As frmMat1
        ' Must run while a form is active, since that form's position is copied into cur_left and
        ' cur_top before the dialog opens; the other load_ routines follow the same pattern.
        Dim form0 As Form = Form.ActiveForm        ' カレントフォームの設定
        Dim ii As Integer
        ' The dialog edits svi1, so kei_mat changes only when the dialog returns OK.
        For ii = 0 To 10
            svi1(ii) = kei_mat(ii)
        Next
        frm1 = New frmMat1()
        cur_left = form0.Left
        cur_top = form0.Top

        If frm1.ShowDialog() = DialogResult.OK Then
            For ii = 0 To 10
                kei_mat(ii) = svi1(ii)
            Next
        End If

        frm1.Dispose()
    End Sub
    Sub load_mat2()
        Dim frm2 As frmMat2
        Dim form0 As Form = Form.ActiveForm        ' カレントフォームの設定

        frm2 = New frmMat2()
        cur_left = form0.Left
        cur_top = form0.Top
        frm2.ShowDialog()
        frm2.Dispose()
    End Sub

    Sub load_prn_style()
        Dim frmPs As frmPrnStyle
        Dim form0 As Form = Form.ActiveForm        ' カレントフォームの設定

        frmPs = New frmPrnStyle()
        cur_left = form0.Left
        cur_top = form0.Top
        frmPs.ShowDialog()
        frmPs.Dispose()
    End Sub

    Function load_print_data() As Integer
        Dim frmPd As frmPrnData
        Dim form0 As Form = Form.ActiveForm        ' カレントフォームの設定

        frmPd = New frmPrnData()
        cur_left = form0.Left
        cur_top = form0.Top
        ' Returns 1 when the user confirms with OK and 0 otherwise; the title, delete, sort and
        ' XML export dialogs below return the same way.
        load_print_data = 0
        If frmPd.ShowDialog() = DialogResult.OK Then
            load_print_data = 1
        End If
        frmPd.Dispose()
    End Function

    Function load_title() As Integer
        Dim frmTl As frmTitle
        Dim form0 As Form = Form.ActiveForm        ' カレントフォームの設定

        frmTl = New frmTitle()
        cur_left = form0.Left
        cur_top = form0.Top
        load_title = 0
        If frmTl.ShowDialog() = DialogResult.OK Then
            load_title = 1
        End If
        frmTl.Dispose()
    End Function
    Function load_delete() As Integer
        Dim frm As frmDelete
        Dim form0 As Form = Form.ActiveForm        ' カレントフォームの設定

        frm = New frmDelete()
        cur_left = form0.Left
        cur_top = form0.Top
        load_delete = 0

        If frm.ShowDialog() = DialogResult.OK Then
            load_delete = 1
        End If
        frm.Dispose()
    End Function
    Function load_sort() As Integer
        Dim dlg As Form
        Dim form0 As Form = Form.ActiveForm        ' カレントフォームの設定

        dlg = New frmSort()
        cur_left = form0.Left
        cur_top = form0.Top
        load_sort = 0
        If dlg.ShowDialog() = DialogResult.OK Then
            load_sort = 1
        End If
        dlg.Dispose()
    End Function
    Function load_exp_xml() As Integer
        Dim dlg As Form
        Dim form0 As Form = Form.ActiveForm        ' カレントフォームの設定

        dlg = New frmExpXml
        cur_left = form0.Left
        cur_top = form0.Top
        load_exp_xml = 0
        If dlg.ShowDialog() = DialogResult.OK Then
            load_exp_xml = 1
        End If
        dlg.Dispose()
    End Function

End Module
'Namespace Project
