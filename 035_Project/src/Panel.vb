' Holds the shared tables and the entry points for a column-beam joint panel check. From the input
' arrays of one record it computes two required panel thicknesses and, optionally, an ultimate
' capacity. Records are stored as fixed-size binary blocks in the work file FilWrk. panel_170
' computes a record through panel_150 and writes it, panel_ref reads it back in the same field
' order, and panel_init resets the arrays. Printing (panel_180 and panel_181, driven by
' panel_pdf), XML export (panel_190 and panel_191) and XML import (panel_200 and panel_201) all
' work by record number and pass through panel_ref or panel_170. Every record offset depends on
' datsize, which ext_def sets.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Xml
Imports C1.C1Pdf

Public Module Panel

    ''' <summary>
    ''' Highest index of datf1, so each record carries 24 Singles. panel_170 and panel_ref store
    ''' indices 23 down to 14 before the block 0 to Dn1maxOld.
    ''' </summary>
    Public Const Dn1max = 23
    Public Const Dn1maxOld = 13
    Public Const Sn1max = 5
    Public Const Sn2max = 5
    ''' <summary>
    ''' Highest index of opt, so each record stores 12 option flags as Shorts.
    ''' </summary>
    Public Const Optmax = 11
    ''' <summary>
    ''' Highest index of resf. panel_150 clears indices 0 to 9, then sets 0 to 5 and 7 to 9.
    ''' </summary>
    Public Const Rnmax = 9
    Public Const MAX_RESF = 3
    Public Const MAX_DATF = 12

    Private Const DATA_BYTE_OLD = 291 '古いデータ構造・バイト数
    ''' <summary>
    ''' Assigned to datsize in ext_def, which spaces records in the work file. Record n starts at
    ''' byte (n - 1) * datsize + 1, so record 3 starts at 643. After the title, panel_170 writes 270
    ''' bytes: 50 Singles and 35 Shorts.
    ''' </summary>
    Private Const DATA_BYTE = 321 'データ構造・バイト数

    ''' <summary>
    ''' Threshold below which panel_150 treats an input size, strength or height as missing.
    ''' </summary>
    Private Const UNT1 As Single = 0.001
    Private Const UNT2 As Single = 0.00001

    Public frmMain As frmPanel

    Public con_use As Single
    Public con_mat As Integer
    Public con_g As Single
    Public load_case As Integer
    Public snow_case As Integer
    Public bar_use, bar_use_s As Integer
    ''' <summary>
    ''' Filled by set_bar_ft1 in panel_150. Column 1 of the row picked by kei_mat(opt(4)) supplies
    ''' sig_wy there.
    ''' </summary>
    Public bar_ft(3, 2) As Single
    ''' <summary>
    ''' Bar cross-section areas, indexed like bar_d_c, so index 1 is D13 with 1.27. panel_150 reads
    ''' them for the hoop ratio lam.
    ''' </summary>
    Public bar_at(11) As Single
    Public kei_ft(9, 2) As Single
    Public kei(9) As String
    Public at_n(11) As String
    Public bar_m_c(3) As String
    Public bar_d_c(11) As String
    Public b_act As Integer
    Public dt_s As Single
    Public n_qd As Single
    ''' <summary>
    ''' Indexed by opt(3) in panel_150, where it gives the steel shear value jt.
    ''' </summary>
    Public stl_f(5) As Single
    Public stl_40(5) As Single
    Public blt_r(4) As Single
    Public stl_mat As Integer
    Public blt_n As Integer
    Public htb_mat As Integer
    Public blt_d As Integer
    Public blt_p As Integer
    Public blt_h As Single
    ''' <summary>
    ''' Names indexed by opt(3) for print and XML output. panel_150 declares a local Single array
    ''' with the same name, so inside that function stl_c means the scaled inputs.
    ''' </summary>
    Public stl_c(5) As String
    Public blt_c(4) As String
    Public htb_c(2) As String

    ''' <summary>
    ''' Exchange buffer for load_mat1. kei_mat is copied in before the frmMat1 dialog opens and
    ''' copied back only when it returns OK.
    ''' </summary>
    Public svi1(10) As Integer

    ''' <summary>
    ''' Display strings built by panel_dsp. Entries 0 and 1 are the two required thicknesses, 2 is
    ''' the capacity and 3 is the comparison text.
    ''' </summary>
    Public m_dsp(3) As String

    <STAThread()>
    Public Sub Main()
        'ユーザー情報の問い合わせ
        If Not get_user_info() Then
            Application.Exit()
        Else
            System.Windows.Forms.Application.EnableVisualStyles()
            System.Windows.Forms.Application.Run(New frmPanel())
        End If
    End Sub
    ''' <summary>
    ''' Fills the bar grade, bar size and bar area tables, resets the record counters and file
    ''' names, and sets datsize and datsize_old from the two record-size constants. Index k of
    ''' bar_d_c and index k of bar_at describe the same bar.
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

        stl_def() '鉄骨D
        set_h_list() '計算書用H鋼リスト

        ' con_use starts at 21, but panel_150 overwrites it from each record it computes.
        con_use = 21.0
        con_g = 24.0
        con_mat = 0
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""

        ' 計算書の制御データ
        pr_xw = 76
        ' pr_xw and pr_yw size the box that panel_181 draws: pr_xw character widths across and
        ' pr_yw - 1 line heights down.
        pr_yw = 12

        MainFormWidth = 584
        MainFormHeight = 508
        PicScale = 1

        Call get_file_name()  'ファイル名設定

    End Sub
    ''' <summary>
    ''' Checks one record's inputs and computes its results into resf. Returns 1 on success and 0
    ''' after any reported error, because each early Exit Function leaves the Integer result at its
    ''' default. datf10 is copied into a local array whose first six entries are scaled by 0.1, so
    ''' 600 becomes 60; entry 14 is the concrete strength and is not scaled. Besides filling resf,
    ''' it sets dati1(0) to 150 when it is 0 and overwrites the module-level con_use.
    ''' </summary>
    Function panel_150(ByRef datf10() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf() As Single, ByVal opt() As Integer, ByVal kei_mat() As Integer) As Integer

        Dim i, j As Integer
        Dim err_no As Integer
        Dim stl_w As Single
        Dim bfs, lys, lyn, stl_tw As Single
        Dim jd As Single
        Dim jt As Single
        Dim lam As Single
        Dim ts As Single
        Dim sig_wy As Single

        Dim datf1() As Single
        Dim stf2(1, 6) As Single

        Dim hh As Single
        Dim ld As Single
        Dim hs As Single
        'snow_r用
        Dim snow_r() As Single
        'snow_rここまで

        ReDim snow_r(1)
        ReDim datf1(4)
        Dim stl_c(Dn1max) As Single
        Dim g_from_150 As Integer

        g_from_150 = 0

        For i = 0 To Dn1max
            stl_c(i) = datf10(i)
        Next i

        For i = 0 To 5
            stl_c(i) = 0.1 * stl_c(i)
        Next i

        'Ｗ表用 
        For i = 0 To 9
            ' All ten results are zeroed first, so a rejected record leaves resf cleared instead
            ' of holding a previous record's values.
            resf(i) = 0.0
        Next i

        ' opt(1) and opt(2) flag the left and the right beam. At least one of them must be 1.
        If opt(1) + opt(2) = 0 Then
            Call err_200("左右いずれかに梁がなければなりません", 0)
            Exit Function
        End If

        'エラーチェック
        err_no = 0
        ' Checks the column (i = 0), then the beam (i = 1). A shape type other than 3 needs a
        ' nonzero size id in dati2(2 + i); type 3 needs its first four datf2 dimensions above
        ' UNT1. If both fail, the beam's code 2 wins because the loop overwrites err_no.
        For i = 0 To 1
            If dati2(i) <> 3 Then
                If dati2(2 + i) = 0 Then err_no = i + 1
            Else
                For j = 0 To 3
                    If datf2(i, j) < UNT1 Then err_no = i + 1
                Next j
            End If
        Next i
        ' Each later group of checks runs only if the earlier ones passed, so only the first
        ' failing group is reported. The beam concrete sizes (entries 3 and 4) are required only
        ' when opt(6) = 0.
        If err_no = 0 Then
            If stl_c(0) < UNT1 Or stl_c(1) < UNT1 Then
                err_no = 3
            ElseIf opt(6) = 0 And (stl_c(3) < UNT1 Or stl_c(4) < UNT1) Then
                err_no = 4
            End If
        End If
        If err_no = 0 Then
            If stl_c(14) < UNT1 Then
                err_no = 5
            ElseIf stl_c(10) < UNT1 Then
                err_no = 6
            ElseIf opt(0) = 1 And stl_c(11) < UNT1 Then
                err_no = 7
            ElseIf stl_c(1) - 2.0 * stl_c(2) < UNT1 Then
                err_no = 8
            ElseIf opt(6) = 0 And stl_c(4) - 2.0 * stl_c(5) < UNT1 Then
                err_no = 9
            End If
        End If
        ' Each code maps to one message naming the input at fault. err_400 names two inputs whose
        ' relation failed.
        If err_no > 0 Then
            Select Case err_no
                Case 1
                    Call err_300("柱の鉄骨部材サイズ")
                    Exit Function
                Case 2
                    Call err_300("梁の鉄骨部材サイズ")
                    Exit Function
                Case 3
                    Call err_300("柱のコンクリート断面寸法")
                    Exit Function
                Case 4
                    Call err_300("梁のコンクリート断面寸法")
                    Exit Function
                Case 5
                    Call err_300("コンクリート強度")
                    Exit Function
                Case 6
                    Call err_300("階高")
                    Exit Function
                Case 7
                    Call err_300("上階の階高")
                    Exit Function
                Case 8
                    Call err_400("柱のD", "dt")
                    Exit Function
                Case 9
                    Call err_400("梁のD", "dt")
                    Exit Function
            End Select
            Exit Function
        End If

        ' lam below divides by this spacing, so 0 is replaced by 150, and the change is visible in
        ' the caller's array.
        If dati1(0) = 0 Then
            dati1(0) = 150
        End If

        For j = 0 To 1
            For i = 0 To 6
                stf2(j, i) = 0
            Next i
        Next j
        ' Beam end values come from datf10 entries 6 to 9 (ML left and right, then ME left and
        ' right), passed through kn_to_t and multiplied by 100000. Column 0 holds ML, column 1 the
        ' absolute ME, and columns 2 and 3 the two combinations. Left and right combine with
        ' opposite signs: for left ML = 10, ME = 20 and right ML = 8, ME = 15, row 0 gets 30 and
        ' -10 and row 1 gets -7 and 23.
        If opt(1) = 1 Then
            stf2(0, 0) = 100000 * kn_to_t(stl_c(6))    '0.1*10^3*10^6=10^5
            stf2(0, 1) = 100000 * Math.Abs(kn_to_t(stl_c(8)))
            stf2(0, 2) = stf2(0, 0) + stf2(0, 1)
            stf2(0, 3) = stf2(0, 0) - stf2(0, 1)
        End If
        If opt(2) = 1 Then
            stf2(1, 0) = 100000 * kn_to_t(stl_c(7))
            stf2(1, 1) = 100000 * Math.Abs(kn_to_t(stl_c(9)))
            stf2(1, 2) = stf2(1, 0) - stf2(1, 1)
            stf2(1, 3) = stf2(1, 0) + stf2(1, 1)
        End If

        ' Reloads the steel tables and fills bar_ft before sig_wy is chosen.
        stl_def()
        Call set_bar_ft1(bar_ft, 0)

        '計算モード

        con_use = stl_c(14)

        ' con_use becomes ten times the record's strength, so 21 gives 210. con_fs then fills
        ' snow_r(0) and snow_r(1), which the two thickness formulas below use.
        con_use = 10.0 * con_use
        Call con_fs(snow_r)     '短期許容応力度

        Dim snow_hd As Single
        Dim snow_stl_tw As Single
        Dim sdatf1() As Single

        ReDim sdatf1(6)

        'datf2をデータとしてstl_sizeの配列に入れる
        For j = 0 To 1
            ' Gets shape data for the column (j = 0), then the beam (j = 1). Types below 3 come
            ' from stl_shp by size id. Type 3 copies datf2 but forces datf1(4) to 0. Higher types
            ' copy five datf2 values. Because datf1 is reused, it holds the beam's shape after the
            ' loop, and the RC branch for hs relies on that.
            If dati2(j) < 3 Then
                Call stl_shp(dati2(2 + j), datf1, sdatf1)  'stl_shp (id, dt, dts)
            ElseIf dati2(j) = 3 Then
                For i = 0 To 4
                    datf1(i) = datf2(j, i)
                Next i
                datf1(4) = 0
            Else
                For i = 0 To 4
                    datf1(i) = datf2(j, i)
                Next i
            End If
            ' Only the column shape supplies stl_w, snow_stl_tw and snow_hd; snow_hd becomes the
            ' panel thickness reported in resf(9) unless opt(8) overrides it. The beam shape
            ' supplies only stl_tw.
            If j = 0 Then
                stl_w = 0.1 * (datf1(0) - datf1(3))
                snow_stl_tw = 0.1 * datf1(1)
                snow_hd = datf1(2)
            Else
                stl_tw = 0.1 * (datf1(0) - datf1(3))
            End If
        Next j

        ' The concrete column width must exceed the column steel's dimension 1 by at least 0.1.
        If stl_c(0) - snow_stl_tw < 0.1 Then
            Call err_200("柱の幅が鉄骨断面の幅より小さくなっています", 0)
            Exit Function
        End If

        '階高
        hh = 0.5 * (stl_c(10) + stl_c(11))

        ' hh is the mean of the two storey heights in datf10 entries 10 and 11. hs subtracts the
        ' beam depth: the scaled concrete depth when opt(6) = 0, otherwise beam steel dimension 0.
        ' For example, heights 3.5 and 4.0 give hh = 3.75, and a scaled depth of 60 gives hs =
        ' 3.75 - 0.6 = 3.15.
        If opt(6) = 0 Then '鉄骨
            hs = hh - 0.01 * stl_c(4) '梁の代表幅
        Else 'RC
            hs = hh - 0.001 * datf1(0)

        End If

        ' Rejected when the beam depth leaves no positive column length hs.
        If hs < UNT1 Then
            Call err_400("階高", "梁せい")
            Exit Function
        End If

        '支点間距離
        '柱芯－柱芯
        ld = stl_c(1)

        ' lys is the column depth less twice its dt, and lyn is the same for the beam. bfs and lyn
        ' are set only when opt(6) = 0 and are read only in those branches.
        lys = stl_c(1) - 2.0 * stl_c(2)   '柱幅
        If opt(6) = 0 Then '梁断面が異なる場合

            bfs = stl_c(3)

            lyn = stl_c(4) - 2.0 * stl_c(5)
        End If

        ' resf(2) and resf(3) are exported as cV and cVe. For H shapes, resf(3) adds the beam
        ' width bfs to ld. In both branches resf(3) is half of a product like resf(2).
        If opt(6) = 0 Then 'H形
            resf(2) = ld * lyn * lys
        Else  'rect
            resf(2) = ld * stl_tw * lys
        End If

        ' The first thickness uses only the difference between the left and right values in stf2
        ' column 0.
        ts = Math.Abs(stf2(0, 0) - stf2(1, 0))   '梁端部最大せん断力の差

        ' Negative values are kept at this stage and only clamped to 0 after resf(1) has been
        ' computed.
        resf(0) = hs * ts / (hh * resf(2) * 2.0 * snow_r(0)) - 1

        resf(0) = 10.0 * resf(0) * lys * ld / (15.0 * stl_w)   'tw（鉄骨パネル板厚）

        If opt(6) = 0 Then 'H形
            resf(3) = (ld + bfs) * lyn * lys / 2.0
        Else  'rect
            resf(3) = ld * stl_tw * lys / 2.0

        End If

        ' jd counts the members present among the upper column, the left beam and the right beam,
        ' from 1 to 3. It multiplies snow_r(1) and, later, Nn.
        jd = opt(0) + opt(1) + opt(2)  'jd は使用するスターラップの数

        ' 3000 is used only when user_mat is 0 and either unit_si or unit_conv is 0. In every
        ' other case, the bar_ft row chosen by the hoop grade kei_mat(opt(4)) applies.
        If user_mat = 0 Then
            If unit_si = 0 Or unit_conv = 0 Then
                sig_wy = 3000.0 '他のﾌﾟﾛｸﾞﾗﾑとの整合のため
            Else
                sig_wy = bar_ft(kei_mat(opt(4)), 1)
            End If
        Else  'ユーザー指定
            sig_wy = bar_ft(kei_mat(opt(4)), 1)
        End If

        ' The stl_f value for grade opt(3), times 1000, divided by the square root of 3.
        jt = 1000.0 * stl_f(opt(3)) / 1.73205 '鉄骨の短期許容せん断力度

        ' Twice the chosen bar's area over the scaled width times the spacing. For example, D13
        ' (1.27), width 60 and spacing 150 give 2.54 / 900, about 0.00282.
        lam = 2.0 * bar_at(opt(4)) / (0.1 * stl_c(0) * dati1(0))  '柱の等価補強筋比

        ' The second thickness takes the larger of the two combination differences. With the
        ' numbers above, |30 - (-7)| = 37 beats |-10 - 23| = 33, so ts = 37.
        If Math.Abs(stf2(0, 2) - stf2(1, 2)) > Math.Abs(stf2(0, 3) - stf2(1, 3)) Then
            ts = Math.Abs(stf2(0, 2) - stf2(1, 2))
        Else
            ts = Math.Abs(stf2(0, 3) - stf2(1, 3))
        End If
        'NSに関してはts未定

        resf(1) = hs * ts / hh - resf(3) * (2.0 * snow_r(1) * jd + lam * sig_wy)

        resf(1) = 10.0 * resf(1) / (stl_tw * stl_w * jt)

        ' Negative required thicknesses are reported as 0.
        If resf(0) < 0.0# Then resf(0) = 0.0#
        If resf(1) < 0.0# Then resf(1) = 0.0#

        resf(4) = hh
        resf(5) = hs

        ' opt(8) = 1 replaces the shape's panel thickness with the value entered in datf10(12).
        If opt(8) = 1 Then
            snow_hd = stl_c(12)
        End If

        ' The capacity check uses En, built from the panel thickness, stl_tw and stl_w, and Nn,
        ' which grows with strength but is capped at 0.12 * con_use. For example, con_use 210
        ' gives 18 + 7.56 = 25.56, which is capped to 25.2. resf(7) is scaled by 1.0E-04 and
        ' compared by callers with resf(8), the sum of the absolute datf10 entries 15 and 16 times
        ' hs / hh.
        If opt(7) = 1 Then

            Dim En As Single
            Dim Nn As Single
            En = 0.1 * snow_hd * stl_tw * stl_w

            Nn = 18 + 3.6 * con_use / 100.0

            If Nn > 0.12 * con_use Then
                Nn = 0.12 * con_use
            End If

            resf(7) = resf(3) * ((Nn * jd) + lam * sig_wy) + 1.2 * En * jt
            resf(7) = 1.0E-04 * resf(7)
            resf(8) = (Math.Abs(stl_c(15)) + Math.Abs(stl_c(16))) * hs / hh
        End If

        ' resf(9) is the panel thickness that panel_dsp and panel_181 compare both required
        ' thicknesses against.
        resf(9) = snow_hd

        g_from_150 = 1

        panel_150 = g_from_150

    End Function
    ''' <summary>
    ''' Writes record n to FilWrk, normally after computing it with panel_150. With flag 1 the
    ''' computation is skipped and resf is stored as passed, which is how imported records are
    ''' saved. Returns 0, writing nothing, only when the computation fails. The field order must
    ''' match panel_ref exactly, because the file has no field markers.
    ''' </summary>
    Function panel_170(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer

        Dim i, j As Integer
        Dim ret As Integer

        If flag = 0 Then
            ret = panel_150(datf1, datf2, dati1, dati2, resf, opt, kei_mat)
            If ret = 0 Then  ' error happened
                panel_170 = 0
                Exit Function
            End If
        End If

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        ' title_fil receives the record's start byte, computed from datsize and the 1-based record
        ' number.
        Call title_fil(title, 0, (n - 1) * datsize + 1)

        ' Indices 23 down to 14 are written first and the block 0 to Dn1maxOld last; panel_ref
        ' reads them back in that order.
        For i = Dn1max To 14 Step -1
            FilePut(1, datf1(i))
        Next i

        '古いデータ分書き込む
        For i = 0 To Dn1maxOld
            FilePut(1, datf1(i))
        Next i

        For i = 0 To 1
            For j = 0 To 7
                FilePut(1, datf2(i, j))
            Next j
        Next i

        For i = 0 To 9
            FilePut(1, resf(i))
        Next i

        ' Each Integer array is narrowed to Short, 2 bytes per value. A value outside the Short
        ' range makes CType throw an overflow exception.
        For i = 0 To 5
            Dim tmp3 As Short
            tmp3 = CType(dati1(i), Short)
            FilePut(1, tmp3)
        Next i

        For i = 0 To 5
            Dim tmp3 As Short
            tmp3 = CType(dati2(i), Short)
            FilePut(1, tmp3)
        Next i

        For i = 0 To Optmax
            Dim tmp3 As Short
            tmp3 = CType(opt(i), Short)
            FilePut(1, tmp3)
        Next i

        For i = 0 To 10
            Dim tmp3 As Short
            tmp3 = CType(kei_mat(i), Short)
            FilePut(1, tmp3)
        Next i

        FileClose(1)

        panel_170 = 1

    End Function
    ''' <summary>
    ''' Reads record n from FilWrk into the caller's arrays in exactly the order panel_170 writes
    ''' them, widening the Shorts back to Integer. Returns 1 once it finishes; callers treat a
    ''' positive result as a present record.
    ''' </summary>
    Function panel_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer

        Dim i, j As Integer

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        Call title_fil(title, 1, (n - 1) * datsize + 1)

        For i = Dn1max To 14 Step -1
            FileGet(1, datf1(i))
        Next i

        '古いデータ分読み込む
        For i = 0 To Dn1maxOld
            FileGet(1, datf1(i))
        Next i


        For i = 0 To 1
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next j
        Next i

        For i = 0 To 9
            FileGet(1, resf(i))
        Next i

        For i = 0 To 5
            Dim tmp3 As Short
            FileGet(1, tmp3)
            dati1(i) = tmp3
        Next i

        For i = 0 To 5
            Dim tmp3 As Short
            FileGet(1, tmp3)
            dati2(i) = tmp3
        Next i

        For i = 0 To Optmax
            Dim tmp3 As Short
            FileGet(1, tmp3)
            opt(i) = tmp3
        Next i

        For i = 0 To 10
            Dim tmp3 As Short
            FileGet(1, tmp3)
            kei_mat(i) = tmp3
        Next i

        FileClose(1)

        panel_ref = 1

    End Function
    ''' <summary>
    ''' Resets one record to defaults: datf1 all zero except both dt values at 60 and strength 21,
    ''' hoop spacing 150, and all three members present (opt 0 to 2). The other options, the results
    ''' and the title are cleared; kei_mat is left unchanged.
    ''' </summary>
    Public Sub panel_init(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef title As String, ByRef kei_mat() As Integer)

        Dim i, j As Integer

        For i = 0 To Dn1max
            datf1(i) = 0.0
        Next i
        datf1(2) = 60
        datf1(5) = 60
        datf1(14) = 21

        For i = 0 To 5
            dati1(i) = 0
        Next i
        dati1(0) = 150

        For i = 0 To 1
            For j = 0 To 7
                datf2(i, j) = 0.0
            Next j
        Next i

        For i = 0 To 5
            dati2(i) = 0
        Next i

        For i = 0 To Optmax
            If i <= 2 Then
                opt(i) = 1
            Else
                opt(i) = 0
            End If
        Next i

        For i = 0 To 9
            resf(i) = 0.0
        Next i

        title = ""

    End Sub
    ''' <summary>
    ''' Fills m_dsp and dsp_flag to show one record's results. max_dsp must not exceed 3, the upper
    ''' bound of m_dsp. Nothing but the clearing happens when both resf(2) and resf(3) are under
    ''' 0.001, which holds for a record fresh from panel_init.
    ''' </summary>
    Public Sub panel_dsp(ByVal opt() As Integer, ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)

        Dim i As Integer

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i

        If resf(2) < 0.001 And resf(3) < 0.001 Then
            Exit Sub
        End If

        ' A flag of 1 marks a required thickness greater than the panel thickness resf(9).
        For i = 0 To 1
            m_dsp(i) = Format(resf(i), "######0.0")
            If resf(i) > resf(9) Then dsp_flag(i) = 1
        Next i

        ' Here the flag marks a capacity resf(7) that does not exceed resf(8). m_dsp(3) gets the
        ' comparison sign followed by resf(8).
        If opt(7) = 1 Then
            m_dsp(2) = Format(resf(7), "########0")
            If resf(7) > resf(8) Then
                m_dsp(3) = "> "
            Else
                m_dsp(3) = "< "
                dsp_flag(2) = 1
            End If
            m_dsp(3) = m_dsp(3) + Format(resf(8), "########0")
        End If

    End Sub
    ''' <summary>
    ''' Prints one page of records, starting at pr_data_count, and returns the record to resume from
    ''' on the next page. Returns 0 when all records are printed or a read fails. Records go pr_yn
    ''' to a column, in two columns when pr_xn is not 1. For example, pr_yn = 3 and pr_xn = 2 print
    ''' records 1 to 6 and return 7 when more exist.
    ''' </summary>
    Function panel_180(ByVal g As System.Drawing.Graphics) As Integer

        Dim n, ns, i As Integer
        Dim datf1(Dn1max) As Single
        Dim datf2(1, 7) As Single
        Dim dati1(5) As Integer
        Dim dati2(5) As Integer
        Dim opt(Optmax) As Integer
        Dim resf(Rnmax) As Single
        Dim title As String
        Dim kei_mat(10) As Integer

        Dim flag, count_p, count_y As Integer
        Dim data_flag As Integer

        '計算書の制御データ

        count_p = pr_page_count
        n = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, count_p)   '新しいページ

        If count_p = 1 Then Call pr_caption_print(g)

        flag = 0
        count_y = 0
        ' With pr_some_data = 1, only records whose onoff entry is 1 are printed, and ns is the
        ' last such record, so the break test below knows which record is final.
        If pr_some_data = 0 Then
            ns = counter
        Else
            ns = 0
            For i = 1 To counter
                If onoff(i) = 1 Then ns = i
            Next i
        End If

        For i = n To ns
            data_flag = 1
            If pr_some_data = 1 Then
                data_flag = onoff(i)
            End If
            If data_flag <> 0 Then
                If panel_ref(datf1, datf2, dati1, dati2, resf, opt, title, kei_mat, i) > 0 Then

                    '印字
                    Call panel_181(g, datf1, datf2, dati1, dati2, resf, opt, title, kei_mat)

                    count_y = count_y + 1
                    ' Breaks only before the final record. A break in single-column layout, or a
                    ' second break on the page, ends the page; the first break in two-column
                    ' layout moves to the second column.
                    If i < ns And count_y = pr_yn Then   '最後のデータ以外
                        '行かわり
                        count_y = 0
                        If pr_xn = 1 Or flag = 1 Then   '１列２行、または同じＸ列
                            Return i + 1
                        End If
                        flag = 1
                    End If
                    pr_set_info(flag, count_y)
                Else
                    Return 0
                End If
            End If
        Next i

        Return 0

    End Function
    ''' <summary>
    ''' Draws one record's report block: joint shape, column and beam sections, hoops and storey
    ''' lengths, materials, beam moments, both required thicknesses against resf(9), and the
    ''' capacity line when opt(7) = 1. The s array is reused: after the steel loop, s(0) and s(1)
    ''' hold the column and beam steel descriptions used in the section lines.
    ''' </summary>
    Sub panel_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal title As String, ByVal kei_mat() As Integer)

        Dim i, k, ft As Integer
        Dim se As String
        Dim s(3) As String
        Dim stf2(7) As Single
        Dim stf4(6) As Single
        Dim ftm As Font
        Dim x_pos As Single

        ftm = New System.Drawing.Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1.0#
        pr_scale_y = 1.0#

        Call pr_title_print(g, title, 0)

        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        x_pos = 0
        s(0) = "接合部の形式: "

        ' The box-drawing symbol shows which members are present: all three, two of them (with the
        ' left beam, the right beam or the upper column missing), or a single beam.
        If opt(0) + opt(1) + opt(2) = 3 Then
            s(1) = "┼"
        ElseIf opt(0) + opt(1) + opt(2) = 2 Then
            If opt(1) = 0 Then
                s(1) = "├"
            ElseIf opt(2) = 0 Then
                s(1) = "┤"
            Else
                s(1) = "┬"
            End If
        Else
            If opt(1) = 1 Then
                s(1) = "┐"
            Else
                s(1) = "┌"
            End If
        End If

        Call pr_print1(g, ftm, pp(x_pos), 2.0, s(0) + s(1))

        For k = 0 To 1

            ' Types below 4 are passed to prn_stl as their own format code; all other types are
            ' passed as 15.
            If dati2(k) < 4 Then
                '4:内ダイアフラム 8:通しダイアフラム
                ft = dati2(k)
            Else
                ft = 15
            End If

            ' For shape types other than 3, datf2 entries 4 to 7 are refilled from stl_shp. Arrays
            ' are references, so the caller's datf2 sees the change.
            If dati2(k) <> 3 Then
                Call stl_shp(dati2(2 + k), stf2, stf4)

                For i = 0 To 3
                    datf2(k, 4 + i) = stf2(i)
                Next i
            End If

            For i = 0 To 7
                stf2(i) = datf2(k, i)
            Next i

            Call prn_stl(ft, stf2, -1, se)

            s(k) = Trim(se)

        Next k

        s(2) = float_to_str(datf1(0), 0) + " x " + float_to_str(datf1(1), 0)
        s(2) = s(2) + " (dt = " + float_to_str(datf1(2), 0) + ")  " + s(0)

        s(2) = s(2) + ", パネル板厚: " + float_to_str(resf(9), 0)

        If opt(6) = 0 Then   'H形の場合
            s(3) = float_to_str(datf1(3), 0) + " x " + float_to_str(datf1(4), 0)
            s(3) = s(3) + " (dt = " + float_to_str(datf1(5), 0) + ")  " + s(1)
        Else 'RC
            s(3) = s(1)
        End If

        Call pr_print1(g, ftm, pp(x_pos), 2.0, "柱断面: " + s(2))
        Call pr_print1(g, ftm, pp(x_pos), 2.0, "梁断面: " + s(3))

        s(0) = "接合部内のHOOP筋: " + bar_d_c(opt(4)) + "@" + Format(dati1(0), "####")
        s(1) = ", 柱の長さ: h = " + Format(resf(4), "##0.00") + ", h' = " + Format(resf(5), "##0.00") + "m"

        Call pr_print1(g, ftm, pp(x_pos), 2.0, s(0) + s(1))

        If opt(5) = 0 Then
            s(0) = "Fc"
        Else
            s(0) = "Lc"
        End If
        s(0) = "コンクリート: " + s(0) + Format(datf1(14), "#####")
        s(1) = "HOOP筋: " + bar_m_c(kei_mat(opt(4)))
        s(2) = "鉄骨: " + stl_c(opt(3))
        Call pr_print2(g, ftm, pp(x_pos), 2.0, "使用材料", 12.0, s(0) + ", " + s(1) + ", " + s(2))


        ' Mm is printed only when the capacity check is on, matching the inputs that panel_150
        ' reads for resf(8).
        If opt(1) = 1 Then
            s(0) = "ML =" + panel_182(datf1(6)) + ", ME =" + panel_182(datf1(8))
            If opt(7) = 1 Then
                s(0) = s(0) + ", Mm =" + panel_182(datf1(15))
            End If
            s(0) = s(0) + "kN･m"
        Else
            s(0) = "なし"
        End If

        If opt(2) = 1 Then
            s(1) = "ML =" + panel_182(datf1(7)) + ", ME =" + panel_182(datf1(9))

            If opt(7) = 1 Then
                s(1) = s(1) + ", Mm =" + panel_182(datf1(16))
            End If
            s(1) = s(1) + "kN･m"
        Else
            s(1) = "なし"
        End If

        Call pr_print2(g, ftm, pp(x_pos), 2.0, "梁の応力", 12.0, "左側： " + s(0))
        Call pr_print1(g, ftm, pp(x_pos), 12.0, "右側： " + s(1))

        ' An empty result from num_out_31 is printed as 0.0. The sign shows whether the required
        ' thickness is below the panel thickness.
        For k = 0 To 1
            Call num_out_31(resf(k), s(k))
            If s(k) = "" Then s(k) = "  0.0"
            If resf(k) < resf(9) Then
                s(k) = s(k) + " < "
            Else
                s(k) = s(k) + " > "
            End If
            Call num_out_31(resf(9), se)
            s(k) = s(k) + se + "mm"
        Next k

        Call pr_print1(g, ftm, pp(x_pos), 2.0, "長期応力から決まるパネルの必要板厚：" + s(0))
        Call pr_print1(g, ftm, pp(x_pos), 2.0, "短期応力から決まるパネルの必要板厚：" + s(1))

        If opt(7) = 1 Then
            s(0) = "曲げに換算した接合部の終局耐力 Mu = " + Format(resf(7), "#######0")
            If resf(7) > resf(8) Then
                s(1) = " > "
            Else
                s(1) = " < "
            End If
            s(1) = s(1) + Format(resf(8), "#######0") + "kN･m"
            Call pr_print1(g, ftm, pp(x_pos), 2.0, s(0) + s(1))
        End If

        Call pr_line(g, 0, 8 * line_h, pr_xw * chrx, 8 * line_h, 0, 1)    '２段目の下
        ftm.Dispose()

    End Sub
    ''' <summary>
    ''' Formats a moment through num_out_60 and shows an empty result as a right-aligned 0.
    ''' </summary>
    Private Function panel_182(ByVal s As Single) As String


        Call num_out_60(s, panel_182)

        If panel_182 = "" Then
            panel_182 = "     0"
        End If

    End Function
    ''' <summary>
    ''' Increments the caller's position by one and returns the new value, so each print call in
    ''' panel_181 gets the next position.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single

        '座標を返す

        k = k + 1.0
        pp = k

    End Function
    ''' <summary>
    ''' Exports every stored record, 1 to counter, to XmlFileName as Record elements through
    ''' panel_191, using the arrays passed in as scratch space. It can then convert the XML to HTML
    ''' through an XSL stylesheet.
    ''' </summary>
    Sub panel_190(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal title As String, ByVal kei_mat() As Integer)

        Dim n As Integer
        Dim xml_file, xsl_file, htm_file As String
        Dim xml_root As String
        Dim s As String
        Dim flag As Integer

        xml_file = XmlFileName
        xml_root = XmlRootName

        '書き出し
        FileOpen(2, xml_file, OpenMode.Output)

        Call PutDeclare()  '<?xml version="1.0" encoding="Shift_JIS" ?>
        Call PutTagOpen(xml_root, "", -1) '<C1DATAFILE>

        For n = 1 To counter
            flag = panel_ref(datf1, datf2, dati1, dati2, resf, opt, title, kei_mat, n)
            If flag > 0 Then   'データがある
                Call PutTagOpen("Record", "", 0)
                Call panel_191(datf1, datf2, dati1, dati2, resf, opt, title, kei_mat)
                Call PutTagClose("Record", 0)
            End If
        Next

        Call PutTagClose(xml_root, -1)  '</C1DATAFILE>

        FileClose(2)

        If bMakeHtm = True Then
            '簡易印刷用HTMLへ変換
            htm_file = HtmFileName

            ' The sample stylesheet name uses a two-digit job_id, so job 7 gives Sample_P07.Xsl.
            ' If that file is missing, the XML has already been written and only the HTML step is
            ' skipped.
            If bSampleXsl = True Then
                s = "Sample_P" & Format(job_id, "00") & ".Xsl"
                xsl_file = xsl_path & "\" & s
                If Not File.Exists(xsl_file) Then
                    Call err_200("スタイルシート " & s & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                xsl_file = XslFileName
            End If

            Call ExportHtm(xml_file, xsl_file, htm_file)

        End If

    End Sub
    ''' <summary>
    ''' Writes one record's elements in the layout that panel_201 reads back: member flags as
    ''' attributes, then the column and beam groups, the materials and the results. Element and
    ''' attribute names must stay in step with panel_201.
    ''' </summary>
    Sub panel_191(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal title As String, ByVal kei_mat() As Integer)

        Dim k, ft As Integer
        Dim se As String
        Dim s As String
        Dim stf2(7) As Single
        Dim stf4(6) As Single

        Call PutElement("Name", "", title, 1, 0)

        s = MakeStrProp("上の柱", CStr(opt(0)))
        s = s + MakeStrProp("左の梁", CStr(opt(1)))
        s = s + MakeStrProp("右の梁", CStr(opt(2)))
        Call PutElement("形状", s, "", 1, 0)

        Call PutTagOpen("柱", "", 1)
        Call PutElement("B", "", float_to_int_to_str(datf1(0)), 2, 0)
        Call PutElement("D", "", float_to_int_to_str(datf1(1)), 2, 0)
        Call PutElement("dt", "", float_to_int_to_str(datf1(2)), 2, 0)

        If dati2(0) < 4 Then
            '4:内ダイアフラム 8:通しダイアフラム
            ft = dati2(0)
        Else
            ft = 15
        End If

        ' As in panel_181, datf2 entries 4 to 7 are refreshed from stl_shp before the steel is
        ' described.
        If dati2(0) <> 3 Then
            Call stl_shp(dati2(2), stf2, stf4)
            For k = 0 To 3
                datf2(0, 4 + k) = stf2(k)
            Next k
        End If

        For k = 0 To 7
            stf2(k) = datf2(0, k)
        Next k

        Call prn_stl(ft, stf2, -1, se)

        s = MakeStrProp("ID", CStr(dati2(0)))
        Call PutElement("鉄骨", s, se, 2, 0)

        Call num_out_32(datf1(10), se)
        Call PutElement("階高-上", "", se, 2, 0)
        Call num_out_32(datf1(11), se)
        Call PutElement("階高-下", "", se, 2, 0)

        se = bar_d_c(opt(4)) + "@" + Format(dati1(0), "####")
        Call PutElement("HOOP", "", se, 2, 0)

        Call PutElement("tw", "", float_to_str(resf(9), 0), 2, 0)

        Call PutTagClose("柱", 1)

        s = MakeStrProp("Status", CStr(opt(6)))

        Call PutTagOpen("梁", s, 1)

        If opt(6) = 0 Then   'H形の場合
            Call PutElement("B", "", float_to_str(datf1(3), 0), 2, 0)
            Call PutElement("D", "", float_to_str(datf1(4), 0), 2, 0)
            Call PutElement("dt", "", float_to_str(datf1(5), 0), 2, 0)
        End If

        If dati2(1) < 4 Then
            '4:内ダイアフラム 8:通しダイアフラム
            ft = dati2(1)
        Else
            ft = 15
        End If

        If dati2(1) <> 3 Then
            Call stl_shp(dati2(3), stf2, stf4)
            For k = 0 To 3
                datf2(1, 4 + k) = stf2(k)
            Next k
        End If

        For k = 0 To 7
            stf2(k) = datf2(1, k)
        Next k

        Call prn_stl(ft, stf2, -1, se)
        Call PutElement("鉄骨", s, se, 2, 0)

        ' Moments are written only for beams that are present, and Mm only when the capacity check
        ' is on, so an import leaves the others at panel_init's zero.
        If opt(1) = 1 Then
            Call PutElement("ML-左", "", float_to_str(datf1(6), 0), 2, 1)
            Call PutElement("ME-左", "", float_to_str(datf1(8), 0), 2, 1)
            If opt(7) = 1 Then
                Call PutElement("Mm-左", "", float_to_str(datf1(15), 0), 2, 1)
            End If
        End If

        If opt(2) = 1 Then
            Call PutElement("ML-右", "", float_to_str(datf1(7), 0), 2, 1)
            Call PutElement("ME-右", "", float_to_str(datf1(9), 0), 2, 1)

            If opt(7) = 1 Then
                Call PutElement("Mm-右", "", float_to_str(datf1(16), 0), 2, 1)
            End If
        End If

        Call PutTagClose("梁", 1)

        s = MakeStrProp("ID", CStr(opt(5)))
        If opt(5) = 0 Then
            se = "Fc"
        Else
            se = "Lc"
        End If
        se = se + Format(datf1(14), "#####")
        Call PutElement("コンクリート材料", s, se, 1, 0)
        s = MakeStrProp("ID", CStr(kei_mat(opt(4))))
        Call PutElement("フープ筋材料", s, bar_m_c(kei_mat(opt(4))), 1, 0)
        s = MakeStrProp("ID", CStr(opt(3)))
        Call PutElement("鉄骨材料", s, stl_c(opt(3)), 1, 0)

        Call num_out_31(resf(0), se)
        Call PutElement("必要板厚-長期", "", se, 1, 1)
        Call num_out_31(resf(1), se)
        Call PutElement("必要板厚-短期", "", se, 1, 1)
        Call PutElement("cV", "", float_to_int_to_str(resf(2)), 1, 0)
        Call PutElement("cVe", "", float_to_int_to_str(resf(3)), 1, 0)
        If opt(7) = 1 Then
            Call PutElement("Mu", "", float_to_int_to_str(resf(7)), 1, 0)
            Call PutElement("pM", "", float_to_int_to_str(resf(8)), 1, 0)
        End If

    End Sub
    ''' <summary>
    ''' Imports Record elements from XmlFileName into FilWrk, replacing its contents, and returns
    ''' the number of records stored. Each record is reset by panel_init, parsed by panel_201 and
    ''' written by panel_170 with flag 1, so its results stay zero until it is recomputed.
    ''' </summary>
    Function panel_200(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal title As String, ByVal kei_mat() As Integer) As Integer

        Dim i_count As Integer
        Dim reader As XmlTextReader
        Dim xml_file As String

        xml_file = XmlFileName

        reader = New XmlTextReader(xml_file)

        i_count = 0

        '旧ファイルの退避
        If File.Exists(FilWrk) Then
            ' The old work file is copied to FilTmp and removed so that records are written into
            ' an empty file. FilTmp is copied back only if nothing was imported.
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If

        Try
            While reader.Read()

                'ノードの種類で処理を分岐
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then

                        Call panel_init(datf1, datf2, dati1, dati2, resf, opt, title, kei_mat)

                        If panel_201(datf1, datf2, dati1, dati2, resf, opt, title, kei_mat, reader) > 0 Then
                            i_count = i_count + 1
                            Call panel_170(datf1, datf2, dati1, dati2, resf, opt, title, kei_mat, i_count, 1)
                        End If
                    End If
                End If
            End While
        Catch
            ' Any exception, including one rethrown by panel_201, drops the count to 0, so the old
            ' file is copied back even after some records were written.
            i_count = 0
        End Try

        reader.Close()

        If i_count = 0 Then
            Call err_100(80, 0)  '入力エラー
            '旧ファイルの復帰
            If File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If

        '一時ファイルの削除
        If File.Exists(FilTmp) Then
            ' FilTmp is removed whether or not it was copied back.
            File.Delete(FilTmp)
        End If

        panel_200 = i_count

    End Function
    ''' <summary>
    ''' Reads from just after a Record start tag up to its end tag. Steel and hoop material IDs, tw
    ''' and result elements are not read back, so opt(3) stays at 0 from panel_init. A read error
    ''' is reported and passed on to panel_200.
    ''' </summary>
    Private Function panel_201(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByRef reader As XmlTextReader) As Integer

        Dim Idx As Integer  'カレントレコード内のインデックス
        Dim s As String
        Dim stl_id As Integer
        Dim stl_t As Integer
        Dim CurNode As String
        Dim i_pos As Integer
        Dim g_from_201 As Integer
        Dim stf2(7) As Single
        Dim bar_size(1) As Integer

        ' i_pos is 0 outside the groups, 1 inside the column group and 2 inside the beam group. B,
        ' D and dt appear in both groups, and i_pos decides where each one is stored.
        i_pos = 0

        Try
            While reader.Read()

                If reader.NodeType = XmlNodeType.Element Then
                    ' CurNode keeps the latest element name, so the text node that follows is
                    ' assigned to that element.
                    CurNode = reader.Name

                    Select Case CurNode
                        Case "形状"
                            opt(0) = GetIntAttr(reader, "上の柱")
                            opt(1) = GetIntAttr(reader, "左の梁")
                            opt(2) = GetIntAttr(reader, "右の梁")
                        Case "柱"
                            i_pos = 1
                        Case "梁"
                            i_pos = 2
                            opt(6) = GetIntAttr(reader, "Status")
                    End Select

                ElseIf reader.NodeType = XmlNodeType.Text Then
                    s = reader.Value

                    Select Case CurNode
                        Case "Name"
                            title = s

                        Case "B"
                            If i_pos = 1 Then
                                datf1(0) = str_to_float(s)
                            ElseIf i_pos = 2 Then
                                datf1(3) = str_to_float(s)
                            End If

                        Case "D"
                            If i_pos = 1 Then
                                datf1(1) = str_to_float(s)
                            ElseIf i_pos = 2 Then
                                datf1(4) = str_to_float(s)
                            End If

                        Case "dt"
                            If i_pos = 1 Then
                                datf1(2) = str_to_float(s)
                            ElseIf i_pos = 2 Then
                                datf1(5) = str_to_float(s)
                            End If

                        Case "鉄骨"
                            ' get_stl_memb parses the steel text into a type, a size id and eight
                            ' dimensions. Types 3 and above are stored as type 3, with their
                            ' dimensions kept in datf2.
                            Call get_stl_memb(s, stl_id, stl_t, stf2, 0)

                            If i_pos = 1 Then
                                dati2(2) = stl_t
                                If stl_id < 3 Then
                                    dati2(0) = stl_id
                                Else
                                    dati2(0) = 3
                                End If
                                For Idx = 0 To 7
                                    datf2(0, Idx) = stf2(Idx)
                                Next Idx
                            ElseIf i_pos = 2 Then
                                dati2(3) = stl_t
                                If stl_id < 3 Then
                                    dati2(1) = stl_id
                                Else
                                    dati2(1) = 3
                                End If
                                For Idx = 0 To 7
                                    datf2(1, Idx) = stf2(Idx)
                                Next Idx
                            End If

                        Case "階高-上"
                            If i_pos = 1 Then
                                datf1(10) = str_to_float(s)
                            End If

                        Case "階高-下"
                            If i_pos = 1 Then
                                datf1(11) = str_to_float(s)
                            End If

                        Case "HOOP"
                            If i_pos = 1 Then
                                ' The hoop text is parsed with bar_d_c into the bar index opt(4)
                                ' and the spacing dati1(0).
                                Call get_bar_data2(s, bar_d_c, 10, stl_id, opt(4), dati1(0))
                            End If

                        Case "ML-左"
                            If i_pos = 2 Then
                                datf1(6) = str_to_float(s)
                            End If
                        Case "ME-左"
                            If i_pos = 2 Then
                                datf1(8) = str_to_float(s)
                            End If
                        Case "Mm-左"
                            If i_pos = 2 Then
                                datf1(15) = str_to_float(s)
                            End If
                        Case "ML-右"
                            If i_pos = 2 Then
                                datf1(7) = str_to_float(s)
                            End If
                        Case "ME-右"
                            If i_pos = 2 Then
                                datf1(9) = str_to_float(s)
                            End If
                        Case "Mm-右"
                            If i_pos = 2 Then
                                datf1(16) = str_to_float(s)
                            End If


                        Case "コンクリート材料"
                            ' Sets the concrete kind opt(5) and the strength datf1(14) from the
                            ' material text.
                            Call get_concrete_data(s, opt(5), datf1(14))

                    End Select

                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    ' Leaving a column or beam group clears i_pos. Reaching the Record end tag is
                    ' the only way to return 1, so a truncated record returns 0 and panel_200
                    ' skips it.
                    Select Case reader.Name
                        Case "柱", "梁"
                            i_pos = 0
                        Case "Record"
                            g_from_201 = 1
                            Exit While
                    End Select
                End If
            End While
        Catch
            Call err_100(81, 0)  '入力エラー
            Throw
        End Try

        panel_201 = g_from_201

    End Function
    ''' <summary>
    ''' Renders all records to a PDF by calling panel_180 repeatedly, with no Graphics, while _pdf
    ''' is 1. Each resume point panel_180 returns starts a new page. The file is then saved to
    ''' PdfFileName and the user is offered to open it.
    ''' </summary>
    Sub panel_pdf()

        '計算書の出力

        ' 計算書の制御データ
        pr_page_count = 1
        pr_data_count = 1

        Call pdf_init()

        ' With zero columns or rows there is nothing to lay out, so the counters are reset and no
        ' PDF is saved.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        _pdf = 1

        Do
            ' The return value becomes the next page's starting record; 0 ends the loop.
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
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                ' Opening goes through the shell's file association, and a failure is shown as a
                ' message instead of being raised.
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Lets the user edit the hoop material choices in frmMat1, using svi1 as a buffer, so kei_mat
    ''' changes only on OK. The active form's position is stored in cur_left and cur_top before the
    ''' dialog opens.
    ''' </summary>
    Public Sub load_mat1(ByRef kei_mat() As Integer)

        Dim i As Integer
        Dim form As System.Windows.Forms.Form
        Dim dlg1 As frmMat1

        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next i

        form = System.Windows.Forms.Form.ActiveForm
        dlg1 = New frmMat1

        cur_left = form.Left
        cur_top = form.Top

        If dlg1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next i
        End If

        dlg1.Dispose()

    End Sub
    ''' <summary>
    ''' Shows frmMat2 modally after recording the active form's position; the dialog result is
    ''' ignored.
    ''' </summary>
    Public Sub load_mat2()

        Dim form As System.Windows.Forms.Form
        Dim dlg2 As frmMat2

        form = System.Windows.Forms.Form.ActiveForm
        dlg2 = New frmMat2

        cur_left = form.Left
        cur_top = form.Top


        dlg2.ShowDialog()

        dlg2.Dispose()

    End Sub
    ''' <summary>
    ''' Shows frmPrnStyle modally after recording the active form's position; the dialog result is
    ''' ignored.
    ''' </summary>
    Public Sub load_prn_style()
        Dim form As System.Windows.Forms.Form

        Dim dlg As frmPrnStyle

        form = System.Windows.Forms.Form.ActiveForm
        dlg = New frmPrnStyle

        cur_left = form.Left
        cur_top = form.Top


        dlg.ShowDialog()

        dlg.Dispose()

    End Sub
    ''' <summary>
    ''' Returns 1 when frmPrnData closes with OK, otherwise 0, after recording the active form's
    ''' position.
    ''' </summary>
    Public Function load_print_data() As Integer
        Dim form As System.Windows.Forms.Form

        Dim dlg As frmPrnData

        form = System.Windows.Forms.Form.ActiveForm
        dlg = New frmPrnData

        cur_left = form.Left
        cur_top = form.Top

        load_print_data = 0
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If

        dlg.Dispose()

    End Function
    ''' <summary>
    ''' Returns 1 when frmTitle closes with OK, otherwise 0, after recording the active form's
    ''' position.
    ''' </summary>
    Public Function load_title() As Integer
        Dim form As System.Windows.Forms.Form

        Dim dlg As frmTitle

        form = System.Windows.Forms.Form.ActiveForm
        dlg = New frmTitle

        cur_left = form.Left
        cur_top = form.Top

        load_title = 0
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If

        dlg.Dispose()

    End Function
    ''' <summary>
    ''' Returns 1 when frmDelete closes with OK, otherwise 0, after recording the active form's
    ''' position.
    ''' </summary>
    Public Function load_delete() As Integer
        Dim form As System.Windows.Forms.Form

        Dim dlg As frmDelete

        form = System.Windows.Forms.Form.ActiveForm
        dlg = New frmDelete

        cur_left = form.Left
        cur_top = form.Top

        load_delete = 0
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If

        dlg.Dispose()

    End Function
    ''' <summary>
    ''' Returns 1 when frmSort closes with OK, otherwise 0, after recording the active form's
    ''' position.
    ''' </summary>
    Public Function load_sort() As Integer
        Dim form As System.Windows.Forms.Form

        Dim dlg As frmSort

        form = System.Windows.Forms.Form.ActiveForm
        dlg = New frmSort

        cur_left = form.Left
        cur_top = form.Top

        load_sort = 0
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If

        dlg.Dispose()

    End Function
    ''' <summary>
    ''' Returns 1 when frmExpXml closes with OK, otherwise 0, after recording the active form's
    ''' position.
    ''' </summary>
    Public Function load_exp_xml() As Integer
        Dim form As System.Windows.Forms.Form

        Dim dlg As frmExpXml

        form = System.Windows.Forms.Form.ActiveForm
        dlg = New frmExpXml

        cur_left = form.Left
        cur_top = form.Top

        load_exp_xml = 0
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If

        dlg.Dispose()

    End Function
End Module
