' Holds the shared tables, the calculation, the record storage, the printing and the XML exchange
' for a shear-strength check of a reinforced concrete wall, with an optional side-column check.
' ext_def fills the bar tables once. swall_150 then validates a record, averages mixed-bar
' stresses through bar_310 and computes the strength through swall_151 into resf. Each record
' occupies a fixed-length slot in the binary work file FilWrk: swall_170 writes slot n and
' swall_ref reads it back in the same field order. Printing, PDF output and XML export all pull
' records through swall_ref. XML import rebuilds FilWrk from Record elements and keeps a copy of
' the old file to restore if nothing is read.
Option Strict Off
Option Explicit On
Imports C1.C1Pdf
Imports System.Xml
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Printing

Public Module Swall

    Public con_use As Single
    Public con_mat As Integer
    Public con_g As Single
    ''' <summary>
    ''' Rows follow the bar grades and only columns 0 and 1 are read. swall_150 multiplies every
    ''' entry by 0.1 in place on each call, after handing the array to set_bar_ft1.
    ''' </summary>
    Public bar_ft(3, 2) As Single '//[SD295,SD345,SD390,SD490]
    ''' <summary>
    ''' Areas in cm², in the same order as bar_d_c. The hoop calculation multiplies them by 100 to
    ''' get mm².
    ''' </summary>
    Public bar_at(11) As Single '//[D10,D13,D16,D19,---]
    ''' <summary>
    ''' Rows follow kei. bar_310 fills them as averages of two bar_ft rows, and swall_150 then
    ''' scales them by 0.1.
    ''' </summary>
    Public kei_ft(9, 2) As Single '//[D10,D10-D13,D13,D13-D16,---]
    ''' <summary>
    ''' Single sizes are left-padded to six characters, so printing and export apply Trim$.
    ''' swall_201 passes this table to get_bar_data2 to match imported text.
    ''' </summary>
    Public kei(9) As String '//[D10,D10-D13,D13,D13-D16,---]
    Public at_n(11) As String '//[D10,D13,D16,D19,---]
    Public bar_m_c(3) As String '//[SD295,SD345,SD390,SD490]
    Public bar_d_c(11) As String '//[D10,D13,D16,D19,---]
    ''' <summary>
    ''' A mixed entry is the mean of its two neighbours, e.g. atf(1) = (0.71 + 1.27) / 2 = 0.99.
    ''' swall_150 uses these values for the wall-bar ratio.
    ''' </summary>
    Public atf(8) As Single '//[D10,D10-D13,D13,---]
    ''' <summary>
    ''' Holds a copy of kei_mat(0..10) while load_mat1's dialog is open.
    ''' </summary>
    Public svi1(10) As Integer

    ''' <summary>
    ''' These bounds fix the work-file record: 20 Single inputs, 30 Single results, then 15 inputs
    ''' and 11 materials stored as 2-byte Short, which is 252 bytes of numbers per record. Sn is
    ''' also used as resf(14), and MAX_RESF as resf(12), so changing them moves
    ''' more than array sizes.
    ''' </summary>
    Public Const Dn = 19, Sn = 14, Rn = 29, MAX_RESF = 12
    ''' <summary>
    ''' Display strings built by swall_dsp, indices 0 to 12.
    ''' </summary>
    Public m_dsp(12) As String
    Const DATA_BYTE_OLD = 303
    ''' <summary>
    ''' Slot length in bytes. Record n starts at byte (n-1)*303+1, so record 3 starts at byte 607.
    ''' </summary>
    Const DATA_BYTE = 303

    Public frmMain As frmSwall

    '//-----------------------------------------------------------
    '// メインプログラム
    '//-----------------------------------------------------------
    Public Sub Main()
        ' Leaves before visual styles are enabled or any form is created.
        If get_user_info() = False Then
            Application.Exit()
            Exit Sub
        End If

        ' Visual styles must be enabled before any control exists, so this runs before New
        ' frmSwall.
        Application.EnableVisualStyles()
        Application.Run(New frmSwall)
    End Sub

    '//-----------------------------------------------------------
    '// 初期設定
    '//-----------------------------------------------------------
    Public Sub ext_def()
        '//  主筋材料
        bar_m_c(0) = "SD295"
        ' bar_310, swall_150, swall_181 and swall_201 all index these tables, which hold zeros and
        ' Nothing until this routine runs. It also resets the record count and the work-file slot
        ' sizes.
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"

        '//  主筋径
        bar_d_c(0) = "D10"
        ' dati(4) (hoop) and dati(5) (main bar) index this list. A dati(4) above 10 selects the
        ' separate high-strength bar data instead.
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

        '//  鉄筋断面積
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

        '//  壁筋径
        kei(0) = "   D10"
        ' Mixed entries sit between the two single sizes they combine. bar_310 and atf use the
        ' same order.
        kei(1) = "D10D13"
        kei(2) = "   D13"
        kei(3) = "D13D16"
        kei(4) = "   D16"
        kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"

        atf(0) = 0.71
        atf(1) = 0.99
        atf(2) = 1.27
        atf(3) = 1.63
        atf(4) = 1.99
        atf(5) = 2.43
        atf(6) = 2.87
        atf(7) = 3.87
        atf(8) = 5.07

        ' Fc 21 matches the datf(9) default set by swall_init.
        con_use = 21
        con_g = 24
        con_mat = 0

        ' No records yet. swall_180 and swall_190 loop up to counter.
        counter = 0
        current = 0

        mode = 0
        t_count = 0
        ' swall_170 and swall_ref multiply datsize by the record index to find a slot.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""

        ' swall_181 draws its record box pr_xw*chrx wide and (pr_yw-1)*line_h tall.
        pr_xw = 80
        pr_yw = 13
        MainFormWidth = 556
        MainFormHeight = 464

        '//ﾌｧｲﾙ名の取得
        get_file_name()
    End Sub

    '//-----------------------------------------------------------
    '// 中間鉄筋の材料
    '//-----------------------------------------------------------
    Public Sub bar_310(ByVal kei_mat() As Integer)
        ' Fills kei_ft from bar_ft. Each kei entry takes two bar_d_c diameter indices from k,
        ' looks up each diameter's grade through kei_mat and averages the two grade rows. For
        ' kei(3) D13D16, k gives (1,2), so kei_ft(3,j) = (bar_ft(kei_mat(1),j) +
        ' bar_ft(kei_mat(2),j)) / 2. kei_mat(0..5) must each be a valid bar_ft row 0..3.
        Dim i, j, k1, k2 As Integer
        Dim k(8, 1) As Integer

        ' Single sizes list the same diameter twice and so keep that grade's value unchanged. The
        ' D22 and D25 rows use diameter indices 4 and 5.
        k(0, 0) = 0 : k(0, 1) = 0
        k(1, 0) = 0 : k(1, 1) = 1
        k(2, 0) = 1 : k(2, 1) = 1
        k(3, 0) = 1 : k(3, 1) = 2
        k(4, 0) = 2 : k(4, 1) = 2
        k(5, 0) = 2 : k(5, 1) = 3
        k(6, 0) = 3 : k(6, 1) = 3
        k(7, 0) = 4 : k(7, 1) = 4
        k(8, 0) = 5 : k(8, 1) = 5

        ' Only rows 0 to 8 are filled, and row 9 of kei_ft is left untouched.
        For i = 0 To 8
            k1 = kei_mat(k(i, 0))
            k2 = kei_mat(k(i, 1))
            For j = 0 To 1
                kei_ft(i, j) = (bar_ft(k1, j) + bar_ft(k2, j)) / 2
            Next
        Next
    End Sub

    '//-----------------------------------------------------------
    '// 応力度計算プロシージャー
    '//-----------------------------------------------------------
    Public Function swall_150(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByVal kei_mat() As Integer) _
        As Integer
        ' Computes one record into resf and returns 1. A rejected input shows an error and exits
        ' early, returning the Integer default 0, which swall_170 treats as failure. Span datf(1)
        ' and height datf(2) are in metres and are turned into millimetres here. Thickness, B, D
        ' and cover are used directly in millimetre formulas, and datf(4) is the denominator of
        ' Ru.
        Dim Kei_nmb(10) As Integer, ft_bar As Single
        Dim phai_A As Single, phai_B As Single, t As Single, h As Single, Lwa As Single
        Dim a1 As Single, D_sect As Single
        Dim be As Single, Lcx As Single, Lcy As Single
        Dim ft_hoop As Single, round_mat As Single
        Dim Vu As Single, Vaw As Single, Vtc As Single
        Dim i, j As Integer
        Dim tmp_k As Single, tmp_a As Single, tmp_b As Single, tmp_c As Single, tmp_d As Single
        Dim Ru, ft, pw As Single
        Dim fc, Nu As Single
        Dim Ace, c_sect As Single

        ' The checks run in order, so only the first failing field is reported. Thickness must be
        ' at least 100, and the other fields must exceed 0.001.
        If datf(0) < 100 Then
            err_300("壁厚") : Exit Function
        ElseIf datf(1) < 0.001 Then
            err_300("L") : Exit Function
        ElseIf datf(2) < 0.001 Then
            err_300("H") : Exit Function
        ElseIf datf(4) < 0.001 Then
            err_300("Ru") : Exit Function
        ElseIf datf(5) < 0.001 Then
            err_300("B") : Exit Function
        ElseIf datf(6) < 0.001 Then
            err_300("D") : Exit Function
        ElseIf datf(9) < 0.001 Then
            err_300("Fc") : Exit Function
        ElseIf datf(5) > 1000 * datf(1) Then
            err_400("L", "D") : Exit Function
        ElseIf dati(1) < 2 Then
            err_300("フープ本数") : Exit Function
        ElseIf dati(2) = 0 Then
            err_300("フープ間隔") : Exit Function
        ElseIf dati(4) > 10 And hi_bar = 0 Then
            err_100(70, 0) : Exit Function
        ElseIf dati(0) = 0 Then
            err_300("壁筋の間隔") : Exit Function
        End If

        '//出力項目の初期化
        For i = 0 To Rn
            resf(i) = 0
        Next

        '//主筋の材料
        set_bar_ft1(bar_ft, 0)
        '//主筋の中間材料
        Call bar_310(kei_mat)

        ' Scaling happens after bar_310 has averaged, so kei_ft gets its own scaling loop below.
        ' Both tables are changed in place.
        For i = 0 To 3
            For j = 0 To 1
                bar_ft(i, j) = 0.1 * bar_ft(i, j)
            Next j
        Next i

        For i = 0 To 8
            For j = 0 To 1
                kei_ft(i, j) = 0.1 * kei_ft(i, j)
            Next j
        Next i

        ' Indexed like bar_d_c (0 = D10 … 10 = D41) and feeds round_mat in the cover deduction.
        Kei_nmb(0) = 11
        Kei_nmb(1) = 14
        Kei_nmb(2) = 18
        Kei_nmb(3) = 21
        Kei_nmb(4) = 25
        Kei_nmb(5) = 28
        Kei_nmb(6) = 33
        Kei_nmb(7) = 36
        Kei_nmb(8) = 40
        Kei_nmb(9) = 43
        Kei_nmb(10) = 47
        ' These are reset so that a record without the column check (dati(6) ≠ 1) reports zeros
        ' for them.
        a1 = 0 : Vaw = 0 : Ace = 0 : be = 0
        Vtc = 0

        If dati(7) = 0 Then
            ' A nonzero dati(7) raises both the wall-bar stress and the hoop stress by 10 %.
            tmp_k = 1.0#
        Else
            tmp_k = 1.1
        End If
        '//断面性能
        D_sect = datf(6) : t = datf(0) : h = 1000 * datf(2) : Lwa = 1000 * datf(1) - D_sect
        phai_A = 0 : phai_B = 0 : tmp_d = datf(9)

        '//ヒンジの位置までの長さ
        If dati(6) = 1 Then
            ' a1 = B·D − 1000·Ncc/Fc. For B = D = 600, Ncc = 1000 and Fc = 21, a1 = 360000 − 47619
            ' = 312381.
            a1 = datf(5) * datf(6) - 1000 * datf(7) / tmp_d
            If a1 > 0 Then
                ' Capped at 3·t·D. With t = 150 and D = 600 the cap is 270000, so the value above
                ' becomes 270000.
                If a1 > 3 * t * D_sect Then
                    a1 = 3 * t * D_sect
                End If
                ' Below t·D, both extensions are a1/t. Otherwise phai_A = (D + √(a1·D/t)) / 2 and
                ' phai_B = D. With a1 = 270000 this gives (600 + 1039.2) / 2 ≈ 819.6 and 600.
                If a1 < t * D_sect Then
                    phai_A = a1 / t : phai_B = a1 / t
                Else
                    phai_A = (D_sect + Math.Sqrt(a1 * D_sect / t)) / 2 : phai_B = D_sect
                End If
            End If
        End If

        '//柱心からヒンジまでの長さ
        Lcx = Lwa + D_sect + phai_A : Lcy = Lwa + D_sect + phai_B

        '//引張鉄筋の許容応力度
        ft_bar = kei_ft(dati(3), 1) : ft_bar = tmp_k * ft_bar
        If ft_bar > 390 Then
            ft_bar = 390
        End If
        '//壁筋比
        pw = 200 * atf(dati(3)) / (t * dati(0))

        '//コンクリートの折点応力度
        fc = 0.7 - tmp_d / 200

        '//歪に対する劣化の考え方をチェックする
        Ru = 1 / datf(4)

        ' pw counts two layers of the atf area (cm² × 100), hence the 200: D10 @200 in t = 150
        ' gives 200·0.71/(150·200) ≈ 0.0047. fc = 0.7 − Fc/200 is 0.595 for Fc 21. Ru = 1/datf(4)
        ' is 0.01 for the default 100. Nu falls linearly from fc at Ru 0.005 to 0.4·fc at Ru 0.02,
        ' meeting both ends, so Ru 0.01 gives 0.8·fc ≈ 0.476.
        If Ru < 0.005 Then
            Nu = fc
        ElseIf Ru < 0.02 Then
            Nu = (1.2 - 40 * Ru) * fc
        Else
            Nu = 0.4 * fc
        End If
        ' The outputs land as tt → tmp_a, beta → tmp_c, arch term → tmp_b and strength → Vu. The
        ' column check below needs tmp_b and tmp_c from this first pass.
        swall_151(t, h, Lcx, Lcy, tmp_d, ft_bar, pw, Nu, tmp_a, tmp_c, tmp_b, Vu)

        '//側柱
        If dati(6) = 1 And a1 > 0.01 Then
            ' The column check runs only when a1 is positive. A nonpositive a1 keeps the zero
            ' extensions set earlier.
            Vaw = 2 * tmp_b * (phai_A - D_sect / 2) / (Lcx * (1.0# + tmp_a * tmp_a) / 2)
            '//フープ筋の引張耐力
            If dati(4) > 10 Then
                ' A high-strength hoop takes its area from hi_bar_data(1) and its deduction from
                ' hi_bar_data(0). A standard hoop takes them from bar_at and Kei_nmb.
                ft_hoop = hi_bar_data(1) : round_mat = hi_bar_data(0)
            Else
                ft_hoop = bar_at(dati(4)) : round_mat = Kei_nmb(dati(4))
            End If
            ' The area goes from cm² to mm². Ace = n·area/(B·s): 2 D13 @100 in B = 600 gives
            ' 2·127/(600·100) ≈ 0.0042.
            ft_hoop = 100 * ft_hoop
            Ace = dati(1) * ft_hoop / (datf(5) * dati(2))
            If dati(4) > 10 Then
                ft = hi_bar_data(3)
            Else
                ' The hoop grade comes from kei_mat at the hoop's diameter index, using bar_ft
                ' column 1, already scaled by 0.1 above.
                ft = bar_ft(kei_mat(dati(4)), 1)
            End If
            ft = tmp_k * ft
            ft_hoop = Ace * ft

            ' The hoop contribution is limited to fc·Fc/2.
            If ft_hoop > fc * tmp_d / 2 Then
                ft_hoop = fc * tmp_d / 2
            End If

            ' The core width removes cover and half the deduction value on each side: D = 600,
            ' cover 40 and D13 (14) give 600 − 2·47 = 506.
            be = a1 / D_sect - tmp_c * t
            c_sect = D_sect - 2 * (datf(8) + round_mat / 2)
            Vtc = be * c_sect * ft_hoop

            '//ΔLwa,ΔLwb=0か判定する
            If Vtc < Vaw Then
                phai_A = 0 : phai_B = 0 : Lcx = Lwa + D_sect + phai_A
                Lcy = Lwa + D_sect + phai_B
                swall_151(t, h, Lcx, Lcy, tmp_d, ft_bar, pw, Nu, tmp_a, tmp_c, tmp_b, Vu)
            End If
        End If

        ' swall_dsp, swall_181 and swall_191 read these slot numbers, so they must stay in step
        ' with them.
        resf(0) = Lcx
        resf(1) = Lcy
        resf(2) = phai_A
        resf(3) = phai_B
        resf(4) = pw
        resf(5) = fc
        resf(6) = Nu
        resf(7) = tmp_a
        resf(8) = tmp_c
        'Vu
        resf(9) = Vu * 0.001
        '// Vu/Q
        If Math.Abs(datf(3)) > 0.1 Then
            ' Set only when |Q| exceeds 0.1. Otherwise it stays 0 from the clearing loop.
            resf(10) = resf(9) / Math.Abs(datf(3))
        End If
        resf(11) = a1
        resf(12) = be
        resf(13) = tmp_b
        ' Forces are converted from N to kN like Vu. Index 14 is the slot named by Sn elsewhere.
        resf(14) = Vaw * 0.001

        resf(15) = Vtc * 0.001

        swall_150 = 1
    End Function
    ''' <summary>
    ''' Returns tt = √((hw/lwa)² + 1) − hw/lwa, which is 0.618 for hw 3000 and lwa 6000. It also
    ''' returns beta, the arch term va and the total vu = tw·lwb·(ps·ssy) + va. lwa and lwb are the
    ''' caller's Lcx and Lcy, and phai stays 1.
    ''' </summary>
    Private Sub swall_151(ByVal tw As Single, ByVal hw As Single, ByVal lwa As Single, ByVal lwb As Single, ByVal sb As Single, _
    ByVal ssy As Single, ByVal ps As Single, ByVal nu As Single, ByRef tt As Single, ByRef beta As Single, _
    ByRef va As Single, ByRef vu As Single)
        Dim tmp_a As Single '// 作業変数の宣言
        Dim phai As Single
        tmp_a = hw / lwa
        tt = Math.Sqrt(tmp_a * tmp_a + 1) - tmp_a
        phai = 1.0#
        tmp_a = ps * ssy
        ' Capping the steel term at nu·sb/2 keeps beta = 2·tmp_a/(nu·sb) within 0..1, so the arch
        ' term never turns negative.
        If tmp_a > nu * sb / 2 Then
            tmp_a = nu * sb / 2
        End If

        beta = (1 + phai * phai) * tmp_a / (nu * sb)
        va = tt * (1 - beta) * tw * lwa * nu * sb / 2
        vu = tw * lwb * tmp_a * phai + va

    End Sub

    '//-----------------------------------------------------------
    '// 応力度計算
    '//-----------------------------------------------------------
    Public Function swall_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
            ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        '//応力度を計算
        If flag = 0 Then
            ' With a nonzero flag, the stored record gets resf exactly as passed in. swall_200
            ' uses this to store imported records with the zero results left by swall_init.
            If swall_150(datf, dati, resf, kei_mat) = 0 Then
                swall_170 = 0 : Exit Function
            End If
        End If

        '//入力データと出力データの上書き
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        '//入力データ書込み
        title_fil(title, 0, (n - 1) * datsize + 1)
        ' title_fil runs at the slot start, and FilePut without a position continues from there.
        ' The order is Dn+1 Singles, Rn+1 Singles, Sn+1 Shorts, then 11 Shorts. swall_ref reads in
        ' the same order, so changing one side alone shifts every later field.
        Dim i As Integer, dat2 As Short
        For i = 0 To Dn
            FilePut(1, datf(i))
        Next

        '//出力データ書込み
        For i = 0 To Rn
            FilePut(1, resf(i))
        Next

        '//入力データ書込み(整数)-1
        For i = 0 To Sn
            ' Integer inputs are narrowed to Short, so they must lie within −32768..32767.
            dat2 = dati(i)
            FilePut(1, dat2)
        Next
        '//入力データ書込み(整数)-2
        For i = 0 To 10
            dat2 = kei_mat(i)
            FilePut(1, dat2)
        Next

        ' File number 1 is fixed, so no other file may be open under that number during the write.
        FileClose(1)
        swall_170 = 1 : Exit Function
    End Function

    '//-----------------------------------------------------------
    '// データの読み込み
    '//-----------------------------------------------------------
    Public Function swall_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        ' Reads slot n (counting from 1) into the caller's arrays in swall_170's write order. It
        ' returns 1 whenever the reads finish.
        Dim i As Integer, dat2 As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        '//タイトル名と入力データ部の読み込み
        title_fil(title, 1, (n - 1) * datsize + 1)

        '//入力データ読込み
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next
        '//出力データ読込み
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next
        '//入力データ読込み(整数)-1
        For i = 0 To Sn
            ' The stored Shorts are widened back into the Integer arrays.
            FileGet(1, dat2) : dati(i) = dat2
        Next
        '//入力データ読込み(整数)-2
        For i = 0 To 10
            FileGet(1, dat2) : kei_mat(i) = dat2
        Next

        FileClose(1)
        swall_ref = 1 : Exit Function
    End Function

    '//-----------------------------------------------------------
    '// データ初期化
    '//-----------------------------------------------------------
    Public Sub swall_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer)
        ' Resets a record to editing defaults. kei_mat is passed in but left unchanged.
        Dim i As Integer

        '入力データのクリア
        For i = 0 To Dn
            datf(i) = 0
        Next

        ' Ru denominator 100, cover 40 and Fc 21.
        datf(4) = 100
        datf(8) = 40
        datf(9) = 21

        For i = 0 To Sn
            dati(i) = 0
        Next
        ' Bar spacing 200, 2 hoops and hoop spacing 100 satisfy swall_150's checks on those
        ' fields. dati(5) = 4 is D22 in bar_d_c.
        dati(0) = 200
        dati(1) = 2
        dati(2) = 100
        dati(5) = 4


        '//出力データのクリア
        For i = 0 To Rn
            resf(i) = 0
        Next

        title = ""

    End Sub

    '//-----------------------------------------------------------
    '// 出力画面の表示データ作成
    '//-----------------------------------------------------------
    Public Sub swall_dsp(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        ' Fills m_dsp and dsp_flag for one record. max_dsp must be at least 12, because flags 10
        ' and 11 are set, and must not exceed 12, the last m_dsp index.
        Dim i As Integer

        '// 出力データ
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next

        ' A record with no computed strength, such as one just imported, shows blanks.
        If resf(9) < 0.001 Then
            Exit Sub
        End If

        m_dsp(0) = Format(resf(9), "######0")
        If Math.Abs(datf(3)) > 0.1 Then
            m_dsp(1) = Format$(resf(10), "###0.00")
            ' Flag slot 10 marks a Vu/Q below 1, even though the text goes into m_dsp(1).
            If resf(10) < 1 Then
                dsp_flag(10) = 1
            End If
        End If
        m_dsp(2) = Format(resf(0), "######0")
        m_dsp(3) = Format(resf(2), "######0")
        m_dsp(4) = Format(resf(1), "######0")
        m_dsp(5) = Format(resf(3), "######0")
        m_dsp(6) = Format(resf(6), "####0.000")
        m_dsp(7) = Format(resf(7), "####0.000")
        m_dsp(8) = Format(resf(8), "####0.000")

        ' resf(11) holds a1, so this branch shows the arch comparison only when a1 was positive.
        If dati(6) = 1 Then
            If resf(11) > 0.1 Then
                m_dsp(9) = Format(resf(Sn), "######0")
                m_dsp(10) = Format(resf(15), "######0")
                ' Vaw above Vtc is the case where swall_150 dropped the extensions.
                If resf(Sn) > resf(15) Then
                    m_dsp(11) = "< ①"
                    dsp_flag(11) = 1
                    m_dsp(12) = "→ ⊿lwa = ⊿lwb = 0"
                Else
                    m_dsp(11) = "> ①"
                End If

            Else
                m_dsp(12) = "Ace < 0 のため ⊿lwa = ⊿lwb = 0"
            End If
        End If
    End Sub

    '//-----------------------------------------------------------
    '// データを印刷
    '//-----------------------------------------------------------
    Public Function swall_180(ByVal g As Graphics) As Integer
        ' Prints one page per call, starting at record pr_data_count. It returns the index to
        ' resume from, or 0 when the records are finished or a read fails.
        Dim i, page_end, data_end, current_page As Integer, proceed As Integer
        Dim datf(19) As Single, dati(14) As Integer, resf(29) As Single, title As String, kei_mat(10) As Integer
        current_page = pr_page_count
        data_end = pr_data_count
        cur_x = origin_x : cur_y = origin_y
        pr_page(g, current_page)
        If current_page = 1 Then
            pr_caption_print(g)
        End If
        Dim page_flag As Integer = 0
        Dim tmp_pr_yn As Integer = 0
        ' When only marked records are printed, the last record with onoff set to 1 ends the run.
        If pr_some_data = 0 Then
            page_end = counter
        Else
            page_end = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    page_end = i
                End If
            Next
        End If

        ' The loop starts at the saved resume index, so successive calls continue where the last
        ' page stopped.
        For i = data_end To page_end
            proceed = 1
            If pr_some_data = 1 Then
                proceed = onoff(i)
            End If
            If proceed <> 0 Then
                If swall_ref(datf, dati, resf, title, kei_mat, i) > 0 Then
                    swall_181(g, datf, dati, resf, title, kei_mat)
                    tmp_pr_yn = tmp_pr_yn + 1
                    ' After pr_yn records, a second group of pr_yn goes on the same page unless
                    ' pr_xn is 1. With pr_yn = 3 and pr_xn = 2, records 1 to 6 print and the call
                    ' returns 7.
                    If i < page_end And tmp_pr_yn = pr_yn Then
                        tmp_pr_yn = 0
                        If pr_xn = 1 Or page_flag = 1 Then
                            swall_180 = i + 1 : Exit Function
                        Else
                            page_flag = 1
                        End If
                    End If

                    pr_set_info(page_flag, tmp_pr_yn)
                Else
                    ' A failed read ends printing at once.
                    swall_180 = 0 : Exit Function
                End If
            End If
        Next
        swall_180 = 0
    End Function
    Private Sub swall_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
                ByVal title As String, ByVal kei_mat() As Integer)
        ' Lays out one record in fixed rows 1 to 11 inside a box. The font created here is
        ' disposed at the end.
        Dim a(5) As String, font1 As Font = New System.Drawing.Font(pr_font_name, pr_font_size1)
        pr_scale_x = 1 : pr_scale_y = 1

        '//タイトル部
        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, (pr_xw) * chrx, (pr_yw - 1) * line_h, 1)

        a(0) = "壁のスパン長: " & Format(datf(1), "##0.00") & "m"
        a(1) = ", 壁の高さ: " & Format(datf(2), "##0.00") & "m"
        a(2) = ", 壁厚: " & float_to_int_to_str(datf(0))
        ' The wall bars print as two layers with the trimmed kei name and spacing dati(0).
        a(3) = " ( 2-" & Trim$(kei(dati(3))) & "@" & dati(0) & " )"
        pr_print1(g, font1, 1, 2, (a(0) & a(1) & a(2) & a(3)))

        a(0) = "側柱の断面( B x D ) " & float_to_int_to_str(datf(5)) & " x " & float_to_int_to_str(datf(6))
        If dati(6) = 1 Then
            a(1) = ", 主筋径 " & bar_d_c(dati(5))
            a(2) = ", HOOP " & dati(1) & "-"
            Dim sect_M As String
            ' Indices above 10 print hi_bar_name instead of a diameter from the list.
            If dati(4) > 10 Then
                sect_M = hi_bar_name
            Else
                sect_M = bar_d_c(dati(4))
            End If
            a(2) = a(2) & sect_M & "@" & dati(2)

        Else
            a(1) = ""
            a(2) = ""
        End If
        pr_print1(g, font1, 2, 2, (a(0) & a(1) & a(2)))

        a(0) = "コンクリート Fc" & float_to_int_to_str(datf(9))
        a(1) = ", 鉄筋 " & bar_m_c(kei_mat(get_kei_num(dati(3)))) & "(壁筋)"
        Dim main_mat As String
        If dati(4) > 10 Then
            main_mat = "高強度"
        Else
            main_mat = bar_m_c(kei_mat(dati(4)))
        End If

        a(1) = a(1) & " " & main_mat & "(HOOP)"
        pr_print1(g, font1, 3, 2, (a(0) & a(1)))

        a(0) = "せん断強度(kN)"
        If dati(6) = 0 Then
            a(0) = a(0) & " ( ⊿lwa = ⊿lwb = 0 とする )"
        End If
        pr_print1(g, font1, 5, 2, (a(0)))

        a(0) = "Vu = " & float_to_int_to_str(resf(9))

        ' Q and Vu/Q print only for a positive Q, whereas swall_150 tests the absolute value.
        If datf(3) > 0.1 Then
            a(1) = ", Q = " & float_to_int_to_str(datf(3))
            a(2) = ", Vu/Q = " & Format(resf(10), "##0.00")

        Else
            a(1) = "" : a(2) = ""
        End If
        pr_print1(g, font1, 6, 2, (a(0) & a(1) & a(2)))

        a(0) = "( lwa = " & Format(resf(0), "#######0")
        a(0) = a(0) & ", ⊿lwa = " & Format(resf(2), "#######0")
        a(0) = a(0) & ", lwb = " & Format(resf(1), "#######0")
        a(0) = a(0) & ", ⊿lwb = " & Format(resf(3), "#######0")
        pr_print1(g, font1, 7, 2, (a(0)))

        a(0) = "  Ru = 1/" & Format(datf(4), "######0")
        a(0) = a(0) & ", ν = " & Format(resf(6), "##0.000")
        a(0) = a(0) & ", tanθ = " & Format(resf(7), "##0.000")
        a(0) = a(0) & ", β = " & Format(resf(8), "##0.000")
        a(0) = a(0) & " )"
        pr_print1(g, font1, 8, 2, (a(0)))

        a(0) = "側柱の検証"
        pr_print1(g, font1, 9, 2, (a(0)))

        If dati(6) = 0 Then
            a(0) = "⊿lwa = ⊿lwb = 0 としたので軸力の検証は行わない"
            pr_print1(g, font1, 10, 2, (a(0)))
        Else
            ' resf(11) is a1, which prints here as Ace.
            If resf(11) > 0.1 Then
                a(0) = "壁アーチ機構による柱のせん断力(kN) " & float_to_int_to_str(resf(Sn))
                a(1) = "Vtc = " & float_to_int_to_str(resf(15))
                If resf(Sn) > resf(15) Then
                    a(1) = " > " & a(1)
                Else
                    a(1) = " < " & a(1)
                End If
                If resf(Sn) > resf(15) Then
                    a(1) = a(1) & " → ⊿lwa = ⊿lwb = 0"
                End If
                pr_print1(g, font1, 10, 2, (a(0) & a(1)))

                a(0) = "( Ncc = " & Format(datf(7), "######0")
                a(0) = a(0) & ", Ace = " & float_to_int_to_str(resf(11))
                a(0) = a(0) & ", be = " & float_to_int_to_str(resf(MAX_RESF)) & " )"

                pr_print1(g, font1, 11, 2, (a(0)))
            Else
                a(0) = "Ncc = " & Format(datf(7), "######0")
                a(0) = a(0) & " → Ace < 0 となるため ⊿lwa = ⊿lwb = 0 とする"
                pr_print1(g, font1, 10, 2, (a(0)))

            End If
        End If
        font1.Dispose()
    End Sub

    '//-----------------------------------------------------------
    '// XMLデータ作成
    '//-----------------------------------------------------------
    Public Sub swall_190(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
        ByVal title As String, ByVal kei_mat() As Integer)

        ' Writes every record 1..counter to XmlFileName on file number 2. It can then turn the XML
        ' into HTML with either a numbered sample stylesheet or a chosen one.
        Dim i As Integer
        Dim strXsl, strHtm, strXml, strRoot, strXslPath As String

        '//XMLファイルのオープン
        strXml = XmlFileName
        strRoot = XmlRootName

        FileOpen(2, strXml, OpenMode.Output)
        '//宣言文の書き込み
        PutDeclare()

        '//ルートタグの書き込み
        PutTagOpen(strRoot, "", -1)

        '//各データの書き込み
        For i = 1 To counter

            ' Records that cannot be read are skipped, with no Record element written.
            If swall_ref(datf, dati, resf, title, kei_mat, i) > 0 Then
                PutTagOpen("Record", "", 0)
                swall_191(datf, dati, resf, title, kei_mat)
                PutTagClose("Record", 0)
            End If
        Next

        PutTagClose(strRoot, -1)
        FileClose(2)

        '//HTMファイルの出力
        If (bMakeHtm) Then
            strHtm = HtmFileName

            If (bSampleXsl) Then
                ' The name is built from job_id as two digits, so job_id 3 gives Sample_R03.Xsl.
                strXsl = "Sample_R" & Format$(job_id, "00") & ".Xsl"

                strXslPath = xsl_path & "\" & strXsl

                ' A missing stylesheet stops only the HTML step, because the XML file is already
                ' closed by then.
                If File.Exists(strXslPath) = False Then
                    err_200("スタイルシート " & strXsl & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                strXslPath = XslFileName
            End If

            ExportHtm(strXml, strXslPath, strHtm)
        End If
    End Sub

    '//データ部の書込み
    Private Sub swall_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
        ByVal title As String, ByVal kei_mat() As Integer)

        ' swall_201 reads back Name, t, L, H, Q, B, D, Ncc, Ru, 壁筋, 主筋径, HOOP, コンクリート材料 and the
        ' Method attribute. The other elements are output only.
        Dim it As Integer, strProp As String
        Dim str(9) As String

        'タイトル名
        PutElement("Name", "", title, 1, 0)

        'データ部の書込み
        PutElement("t", "", float_to_int_to_str(datf(0)), 1, 0)
        PutElement("L", "", Format(datf(1), "##0.00"), 1, 0)
        PutElement("H", "", Format(datf(2), "##0.00"), 1, 0)

        ' Q is omitted when it is 0.1 or less, so an import leaves datf(3) at 0.
        If datf(3) > 0.1 Then
            PutElement("Q", "", float_to_int_to_str(datf(3)), 1, 0)
        End If

        PutElement("B", "", float_to_int_to_str(datf(5)), 1, 0)
        PutElement("D", "", float_to_int_to_str(datf(6)), 1, 0)

        Dim sect_d As String
        ' Written as "1/denominator", because swall_201 takes the text after the slash.
        sect_d = "1/" & float_to_str(datf(4), 0)
        PutElement("Ru", "", sect_d, 1, 0)

        '//壁筋の材料と径
        str(0) = "2-" & Trim$(kei(dati(3))) & "@" & dati(0)
        PutElement("壁筋", "", str(0), 1, 0)

        '//コンクリート部
        sect_d = "Fc" & Format(Int(datf(9) + 0.1), "####")
        PutElement("コンクリート材料", "", sect_d, 1, 0)

        If dati(6) = 1 Then
            '//HOOP筋の材料と径
            If dati(4) > 10 Then
                sect_d = hi_bar_name
            Else
                sect_d = bar_d_c(dati(4))
            End If

            str(0) = dati(1) & "-" & sect_d & "@" & dati(2)
            PutElement("HOOP", "", str(0), 1, 0)

            '//主筋の径
            PutElement("主筋径", "", bar_d_c(dati(5)), 1, 0)

            ' The ID is 3 for a high-strength hoop, otherwise the hoop's grade index from kei_mat.
            If dati(4) > 10 Then
                it = 3 : sect_d = hi_bar_name
            Else
                it = kei_mat(dati(4)) : sect_d = bar_m_c(it)
            End If
            strProp = MakeStrProp("ID", it)
            strProp = strProp & MakeStrProp("かぶり厚", float_to_int_to_str(datf(8)))
            PutElement("フープ筋材料", strProp, sect_d, 1, 0)

        End If

        '//結果部
        str(0) = Format(resf(9), "#######0")
        str(1) = Format(resf(10), "###0.00")
        str(2) = Format(resf(0), "#######0")
        str(3) = Format(resf(1), "#######0")
        str(4) = Format(resf(2), "#######0")
        str(5) = Format(resf(3), "#######0")
        str(6) = Format(resf(6), "###0.000")
        str(7) = Format(resf(7), "###0.000")
        str(8) = Format(resf(8), "###0.000")
        str(9) = "1/" & Format(datf(4), "######0")
        '//結果のステータスを取得
        strProp = MakeStrProp("Method", dati(6))

        ' Method carries dati(6), which swall_201 restores from this attribute when it reads Vu.
        PutElement("Vu", strProp, str(0), 1, 0)
        If datf(3) > 0.1 Then
            PutElement("Vu_Q", "", str(1), 1, 0)
        End If
        PutElement("lwa", "", str(2), 1, 0)
        PutElement("lwb", "", str(3), 1, 0)
        PutElement("dlwa", "", str(4), 1, 0)
        PutElement("dlwb", "", str(5), 1, 0)
        PutElement("ν", "", str(6), 1, 0)
        PutElement("tanθ", "", str(7), 1, 0)
        PutElement("β", "", str(8), 1, 0)
        ' Ru is written a second time here. On import, both copies set datf(4) to the same value.
        PutElement("Ru", "", str(9), 1, 0)

        If dati(6) = 1 And resf(11) > 0.1 Then
            str(0) = Format(resf(11), "#######0")
            str(1) = Format(resf(MAX_RESF), "#######0")
            str(2) = Format(resf(Sn), "#######0")
            str(3) = Format(resf(15), "#######0")
            str(4) = Format(datf(7), "#######0")
            PutElement("Ace", "", str(0), 1, 0)
            PutElement("be", "", str(1), 1, 0)

            ' Status 0 marks Vaw above Vtc, the case where the extensions were dropped.
            If resf(Sn) > resf(15) Then
                it = 0
            Else
                it = 1
            End If
            strProp = MakeStrProp("Status", it)
            PutElement("Vaw", strProp, str(2), 1, 0)

            PutElement("Vtc", "", str(3), 1, 0)
            PutElement("Ncc", "", str(4), 1, 0)
        End If

    End Sub

    '//-----------------------------------------------------------
    '// XMLデータ読込み処理
    '//-----------------------------------------------------------
    Public Function swall_200(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
        ByVal title As String, ByVal kei_mat() As Integer) As Integer

        ' Replaces the work file with the records in XmlFileName and returns how many were stored.
        ' Each Record is reset with swall_init, filled by swall_201 and stored as the next slot by
        ' swall_170 without calculation.
        Dim reader As XmlTextReader
        Dim cnt As Integer

        cnt = 0
        reader = New XmlTextReader(XmlFileName)
        ' With no resolver, external DTDs and entities referenced by the XML are not fetched.
        reader.XmlResolver = Nothing

        '//旧データの保存、旧データの消去
        If File.Exists(FilWrk) Then
            ' The old work file is kept as FilTmp so it can be restored if the import yields
            ' nothing.
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If

        Try
            Do While reader.Read()
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        '//データのセット
                        swall_init(datf, dati, resf, title, kei_mat)

                        '//Swallデータの読込み
                        If swall_201(datf, dati, resf, title, kei_mat, reader) > 0 Then
                            '//データ件数のインクリメント
                            cnt = cnt + 1
                            ' cnt doubles as the slot number. Results stay zero until
                            ' recalculated, and kei_mat is stored as the caller passed it, since
                            ' the XML does not supply it.
                            swall_170(datf, dati, resf, title, kei_mat, cnt, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            ' Any exception, including the one swall_201 rethrows, discards the count so that the
            ' old file is restored below.
            cnt = 0
        End Try
        reader.Close()

        ' An empty or failed import copies the backup back over FilWrk.
        If cnt = 0 Then
            err_100(80, 0)
            If File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If

        ' The backup is removed whether or not it was restored.
        If File.Exists(FilTmp) Then
            File.Delete(FilTmp)
        End If

        Return cnt
    End Function

    '//Swallデータの読込み
    Private Function swall_201(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, _
        ByRef title As String, ByRef kei_mat() As Integer, ByRef reader As XmlTextReader) As Integer

        ' Reads elements until the end of the current Record and returns 1 there. It returns 0 if
        ' the document ends first. Text nodes are assigned to the most recent start element's
        ' name.
        Dim tagName, strValue As String
        Dim strKey As String
        Dim idx As Integer

        Try
            Do While reader.Read()
                If reader.NodeType = XmlNodeType.Element Then
                    tagName = reader.Name

                    Select Case tagName
                        Case "Vu"
                            ' dati(6) comes from the Vu start tag's attribute, not from its text.
                            dati(6) = GetIntAttr(reader, "Method")

                    End Select
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    strValue = reader.Value

                    Select Case tagName
                        Case "Name"
                            title = strValue

                        Case "t"
                            datf(0) = str_to_float(strValue)

                        Case "L"
                            datf(1) = str_to_float(strValue)

                        Case "H"
                            datf(2) = str_to_float(strValue)

                        Case "Q"
                            datf(3) = str_to_float(strValue)

                        Case "B"
                            datf(5) = str_to_float(strValue)

                        Case "D"
                            datf(6) = str_to_float(strValue)

                        Case "Ncc"
                            datf(7) = str_to_float(strValue)

                        Case "Ru"
                            ' "1/100" gives 100. Text without a slash after the first character
                            ' leaves datf(4) unchanged.
                            idx = strValue.IndexOf("/")
                            If idx > 0 Then
                                strKey = strValue.Substring(idx + 1)
                                datf(4) = str_to_float(strKey)
                            End If

                        Case "壁筋"
                            '//壁筋の defineを得る
                            get_bar_data2(strValue, kei, 9, idx, dati(3), dati(0))

                        Case "主筋径"
                            dati(5) = get_list_index(strValue, bar_d_c, 11)

                        Case "HOOP"
                            '//HOOP筋の define を得る
                            get_bar_data2(strValue, bar_d_c, 11, dati(1), dati(4), dati(2))

                        Case "コンクリート材料"
                            get_concrete_data(strValue, idx, datf(9))

                    End Select

                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    ' The end of Record returns control to swall_200 with the reader positioned
                    ' just after it.
                    If reader.Name = "Record" Then
                        Return 1
                    End If
                End If
            Loop
        Catch
            '//xmlファイル異常
            err_100(81, 0)
            Throw
        End Try

        Return 0
    End Function

    '//-----------------------------------------------------------
    '// PDF出力
    '//-----------------------------------------------------------
    Public Sub swall_pdf()

        ' Both counters start at 1 so that swall_180 begins on page 1 with record 1.
        pr_page_count = 1
        pr_data_count = 1

        pdf_init()

        ' With a zero layout, no page can hold a record, so the counters are cleared and nothing
        ' is saved.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        ' _pdf is set while swall_180 draws, and swall_180 is called with no Graphics.
        _pdf = 1
        Do While True
            pr_data_count = swall_180(Nothing)
            ' A nonzero return is the next record to print, so a new page is added and the loop
            ' continues.
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop
        _pdf = 0
        _c1pdf.Save(PdfFileName)

        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                ' The saved PDF is opened through the shell, and a failure only shows an error.
                Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    '//-----------------------------------------------------------
    '// 鉄筋材料マスターの呼出し
    '//-----------------------------------------------------------
    Public Sub load_mat1(ByRef kei_mat() As Integer)
        ' The dialog's result reaches kei_mat only through svi1, which is copied back on OK.
        ' Cancel leaves kei_mat as it was.
        Dim frmMat As frmMat1, form0 As Form, i As Integer

        '//データの退避and復元用
        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next

        form0 = Form.ActiveForm

        frmMat = New frmMat1
        ' The active form's position is recorded in shared variables before the dialog opens. Each
        ' loader below does the same.
        cur_left = form0.Left
        cur_top = form0.Top

        If (frmMat.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            '//OKボタン押下
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next
        End If
        frmMat.Dispose()
    End Sub

    '//-----------------------------------------------------------
    '// マスターの呼出し
    '//-----------------------------------------------------------
    Public Sub load_mat3()
        Dim frmMat As frmMat3, form0 As Form

        form0 = Form.ActiveForm
        frmMat = New frmMat3
        cur_left = form0.Left
        cur_top = form0.Top
        frmMat.ShowDialog()
        frmMat.Dispose()
    End Sub

    '//-----------------------------------------------------------
    '// 計算書印刷スタイルの変更
    '//-----------------------------------------------------------
    Public Sub load_prn_style()
        Dim frmPrn As frmPrnStyle, form0 As Form

        form0 = Form.ActiveForm
        frmPrn = New frmPrnStyle
        cur_left = form0.Left
        cur_top = form0.Top
        frmPrn.ShowDialog()
        frmPrn.Dispose()
    End Sub

    '//-----------------------------------------------------------
    '// 印刷範囲データのロード
    '//-----------------------------------------------------------
    Public Function load_print_data() As Integer
        Dim dlg As frmPrnData, form0 As Form

        form0 = Form.ActiveForm
        dlg = New frmPrnData
        cur_left = form0.Left
        cur_top = form0.Top
        ' Returns 1 only when the dialog closes with OK. The title, delete, sort and export
        ' loaders follow the same pattern.
        load_print_data = 0
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            '//[OK]が押されたら
            load_print_data = 1
        End If

        dlg.Dispose()

    End Function

    '//-----------------------------------------------------------
    '// ファイルタイトル表示の呼出し
    '//-----------------------------------------------------------
    Public Function load_title() As Integer
        Dim dlg As frmTitle, form0 As Form

        form0 = Form.ActiveForm

        dlg = New frmTitle()
        cur_left = form0.Left
        cur_top = form0.Top

        load_title = 0
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        dlg.Dispose()
    End Function

    '//-----------------------------------------------------------
    '// 不要データ消去
    '//-----------------------------------------------------------
    Public Function load_delete() As Integer
        Dim dlg As frmDelete, form0 As Form

        form0 = Form.ActiveForm

        dlg = New frmDelete()
        cur_left = form0.Left
        cur_top = form0.Top

        load_delete = 0
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        dlg.Dispose()

    End Function

    '//-----------------------------------------------------------
    '// データのソート
    '//-----------------------------------------------------------
    Public Function load_sort() As Integer
        Dim dlg As frmSort, form0 As Form

        form0 = Form.ActiveForm

        dlg = New frmSort()
        cur_left = form0.Left
        cur_top = form0.Top

        load_sort = 0
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        dlg.Dispose()

    End Function

    '//-----------------------------------------------------------
    '// Xmlファイルの出力
    '//-----------------------------------------------------------
    Public Function load_exp_xml() As Integer
        Dim dlg As frmExpXml, form0 As Form

        form0 = Form.ActiveForm

        dlg = New frmExpXml()
        cur_left = form0.Left
        cur_top = form0.Top

        load_exp_xml = 0
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        dlg.Dispose()

    End Function

End Module
