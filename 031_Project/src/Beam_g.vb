' Checks a steel beam that acts together with a concrete slab at five positions along its span:
' left end, left joint, centre, right joint and right end. Each beam is stored as a fixed-size
' binary record in the work file. beam_g_150 turns the floor data, section sizes, integer flags
' and options into the 55-slot result array resf, calling beam_g_151 for the composite section
' properties at each position. beam_g_170 and beam_g_ref write and read record n at byte
' (n-1)*datsize+1, and the print, PDF, XML and text paths all pass through them. beam_g_dsp
' formats one result array for the screen, and ext_def fills the shared bar tables that the check
' reads.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Xml
Public Module Beam_g
    ''' <summary>
    ''' Tolerance for every "is zero" and "is below 1" test in the module; for example, a joint
    ''' length under 0.001 counts as no joint at all.
    ''' </summary>
    Private Const EPS As Single = 0.001
    Private Const EPP As Single = 0.0001
    Public Const Dn As Integer = 17 '2005/04/26
    Public Const Sn As Integer = 17 '2005/04/26
    ''' <summary>
    ''' Last index of resf (55 Singles). Layout: 0-4 ML, 5-8 ME, 9-12 MS, 13-16 QL, 17-20 QS, 21-25
    ''' ML ratios, 26-29 MS ratios, 30-33 QL ratios, 34-37 QS ratios, 38-42 Zc, 43-47 Zt, 48 ra, 49
    ''' qs, 50-54 In.
    ''' </summary>
    Public Const Rn As Integer = 54
    ''' <summary>
    ''' Indexes datf1(16), the concrete strength printed after "Fc", and dati(16), the flag that
    ''' copies end shapes; it is also the last datf1 slot written in the first block of a record.
    ''' </summary>
    Public Const DnOld As Integer = 16 '2005/04/26
    ''' <summary>
    ''' Indexes datf1(15), the joint web efficiency, and dati(15), the required stud count;
    ''' dati(0..SnOld) are the Shorts stored in a record.
    ''' </summary>
    Public Const SnOld As Integer = 15 '2005/04/26
    ''' <summary>
    ''' First index of the four short-term bending ratios resf(26..29), and also the last slot of
    ''' m_dsp.
    ''' </summary>
    Public Const MAX_RESF As Integer = 26 '2005/11/26
    Private Const DATA_BYTE_OLD As Integer = 451 '2005/04/26
    ''' <summary>
    ''' Byte length of one work-file record; ext_def copies it into datsize, and every record
    ''' position is (n-1)*datsize+1.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 481 '2005/04/26
    Public frmMain As frmBeam_g '2005/06/14
    Public Const MAX_SHAPE As Integer = 4 '2005/08/01
    ''' <summary>
    ''' Indexed by opt(0) for the end steel and opt(5) for the centre steel; beam_g_150 divides it
    ''' by 1.5 for bending and by 1.5·√3 for shear.
    ''' </summary>
    Public stl_f(5) As Single
    Public stl_40(5) As Single
    Public stl_c(5) As String
    Public stl_mat As Integer
    Public blt_n As Integer
    Public blt_d As Integer
    ''' <summary>
    ''' Indexed by blt_d (opt(4)); 10·blt_r plus blt_h gives the single hole width that is deducted
    ''' at the joint.
    ''' </summary>
    Public blt_r(4) As Single
    Public blt_c(4) As String
    Public htb_mat As Integer
    Public htb_c(2) As String
    Public blt_p As Integer
    Public blt_h As Single
    Public svf1(4) As Single, svi1(4) As Integer
    Public bar_c(5) As String
    ''' <summary>
    ''' Entries 0/1 belong to bar grade 0, 2/3 to grade 1 and 4/5 to grade 2; entry 6 replaces the
    ''' first value of each pair for bar index 6 and above. beam_g_150 uses them scaled by 0.01.
    ''' </summary>
    Public bar_si(8) As Integer
    ''' <summary>
    ''' Copied from opt(6) at the start of each check; when it is 1, the long-term ratios are
    ''' divided by 1.5 at the end of beam_g_150.
    ''' </summary>
    Dim snow_case As Integer '2005/11/26
    Public TxtFileName As String '2006/08/26
    ''' <summary>
    ''' Maps a member shape code (dati(0..2), 0-4) to the shape number that prn_stl expects; codes
    ''' 0-3 map to themselves and 4 maps to SnOld. beam_g_201 searches it in reverse when importing.
    ''' </summary>
    Private DATA_TO_SNUM() As Integer = {0, 1, 2, 3, SnOld}
    ''' <summary>
    ''' Display strings built by beam_g_dsp, one per slot from 0 to MAX_RESF.
    ''' </summary>
    Public m_dsp(MAX_RESF) As String '2007/02/08
    <System.STAThread()>
    Public Sub Main()

        Dim ok As Boolean
        ' If get_user_info fails, the program ends before any form is created; otherwise frmBeam_g
        ' runs as the main window until it closes.
        ok = get_user_info()
        If ok = False Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If
        Application.EnableVisualStyles()
        Application.Run(New frmBeam_g)
    End Sub
    Public Sub ext_def()
        ' Resets the record counters and the current file name and path, and sets the print grid
        ' and form size before the tables are filled.
        counter = 0 : current = 0
        mode = 0 : t_count = 0 '2005/04/26
        ' The current record length is used for all reads and writes; datsize_old keeps the
        ' shorter length for the older layout.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD ' 2005/04/26
        cur_name = "" : cur_path = ""
        pr_xw = 77 : pr_yw = 17
        PicScale = 1.0 : MainFormWidth = 748
        MainFormHeight = 512
        '2005/04/26 : begin
        bar_c(0) = "D10" : bar_c(1) = "D13"
        bar_c(2) = "D16" : bar_c(3) = "D19"
        bar_c(4) = "D22" : bar_c(5) = "D25"
        ' In the check, dati(14) picks the pair: grade 0 uses bar_si(0)/(1), grade 1 uses (2)/(3)
        ' and grade 2 uses (4)/(5); bar indices of 6 or more take bar_si(6) as the first value.
        bar_si(0) = 195 : bar_si(1) = 295
        bar_si(2) = 215 : bar_si(3) = 345
        bar_si(4) = 215 : bar_si(5) = 395
        bar_si(6) = 195 : bar_si(7) = 195 : bar_si(8) = 295
        ' Table setup comes before get_file_name, so the steel and list tables exist before any
        ' file is touched.
        stl_def()
        set_h_list()
        '2005/04/26 : end
        get_file_name()
    End Sub
    '＊Function：梁のチェック関数（８－１６項）                           
    '＊Parameter：float pf10[](I)   フロアデータ                                  
    '￥　          float pf26[][](I)（桁塔資材データ×２６）                     
    '￥　          int pi26[](I)    （整数型データ×２６）                        
    '￥　          int po7[](I)     （オプションデータ）                         
    '￥　          float pr54[](O) （出力用データ（２４項））                   
    '＊Return：int  （１：組合せ断面  ０：エラー）                         
    Public Function beam_g_150(ByRef datf10() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single) As Integer '2005/04/26

        ' Returns 1 after filling resf, or 0 after showing one input error. Its ByRef arrays are
        ' also changed in place: the shape-copy flags rewrite dati, and the stud count lands in
        ' dati(SnOld). beam_g_170 saves those changed values.
        Dim hs As Integer, i As Integer, j As Integer
        Dim a As Single, bd() As Single, tv As Single, n As Integer '2005/04/26
        Dim d As Single, si2() As Single '2005/04/26
        Dim sh() As Single, err_no As Integer
        Dim b1 As Single, t1 As Single, b As Single, t As Single, c As Single, b2 As Single
        Dim m7 As Integer, i7 As Integer, v(1) As Single
        Dim sm(5) As Single, si(4, 5) As Single '2005/04/26
        Dim sa(4) As Single, gs(4) As Single, hw(4) As Single '2005/04/26
        Dim sik_min As Single, sik_28 As Single
        bd = New Single(6) {} '2005/04/26
        sh = New Single(17) {} '2005/04/26
        si2 = New Single(1) {} '2005/04/26
        ' sh is a working copy, so datf10 keeps its input units while the check works in converted
        ' ones.
        stl_def() : err_no = 0
        For j = 0 To 17 : sh(j) = datf10(j) : Next
        ' Moments and shears sh(6..12) go through kn_to_t; ME and QL (9..12) become magnitudes;
        ' sh(16) is scaled by 10; the slab sizes B, t and t' in sh(3..5) change from mm, as
        ' printed, to cm.
        For j = 6 To 12 : sh(j) = kn_to_t(sh(j)) : Next j
        For j = 9 To 12 : sh(j) = Math.Abs(sh(j)) : Next j
        sh(16) = 10.0# * sh(16)
        For j = 3 To 5 : sh(j) = 0.1 * sh(j) : Next j
        ' The joint bolt options are copied into module fields here, because the hole deduction
        ' further down reads blt_r(blt_d) and blt_h rather than opt.
        blt_n = opt(1)
        htb_mat = opt(2)
        blt_p = opt(3)
        blt_d = opt(4)
        blt_h = sh(17)
        n = 0
        snow_case = opt(6) '2005/11/26
        '断面チェック
        m7 = 0
        ' m7=1 switches the end web to the scallop treatment; beam_g_init sets datf1(13) to 2.1,
        ' so new records start in that mode, and the printout then shows the scallop text instead
        ' of an efficiency.
        If sh(13) > 2.0# Then m7 = 1 '2005/08/05
        ' resf is cleared first, so positions that are skipped later (a joint of zero length, for
        ' example) read as 0 in the display and the report.
        For j = 0 To Rn
            resf(j) = 0.0
        Next j
        ' n keeps only the last code set in this loop. Code 3 (built from dimensions) needs four
        ' positive sizes; any other shape needs a nonzero list index in dati(3+j).
        For j = 0 To 2
            Select Case dati(j)
                Case 3
                    For hs = 0 To 3
                        If datf2(j, hs) < EPS Then
                            n = 2
                        End If '2005/04/26
                    Next hs
                Case Else
                    If dati(j + 3) = 0 Then
                        n = 1 '2006/03/08
                    End If
            End Select
        Next j
        ' Geometry is checked only when all members pass, and the order of the tests decides which
        ' single message the user sees.
        If n = 0 Then
            If sh(0) < EPS Then
                n = 3
            ElseIf sh(1) + sh(2) > sh(0) Then
                n = 4 '2005/04/26
            ElseIf sh(3) < EPS Or sh(4) < EPS Then
                n = 6 '2005/08/01
            ElseIf sh(16) < EPS Then
                n = 7 '2005/04/26
            ElseIf dati(12) = 0 Then
                n = 8 '2005/11/26
            End If
        End If
        ' Every error path shows one message and leaves the function at its default return value
        ' 0, so callers such as beam_g_170 write nothing.
        If n > 0 Then
            Select Case n
                Case 1
                    err_200("部材を指定して下さい", 0)
                Case 2
                    err_300("部材サイズ") '2006/03/08
                Case 3
                    err_300("スパン長")
                Case 4
                    err_400("スパン長", "継手長")
                Case 6
                    err_400("B", "t")
                Case 7 '2005/04/26
                    err_300("コンクリート強度") '2005/04/26
                Case 8 '2005/11/26
                    err_300("鉄筋本数") '2005/11/26
            End Select
            err_no = 0
        Else
            '鋼材ブロックを先に
            If dati(DnOld) = 1 Then
                dati(2) = dati(0) '2005/04/26
            ElseIf dati(DnOld) = 2 Then
                dati(1) = dati(0) '2005/04/26
                dati(2) = dati(0) '2005/04/26
            End If '2005/04/26
            If dati(17) = 1 Then
                dati(2) = dati(0) '2005/04/26
                dati(5) = dati(3) '2005/04/26
            ElseIf dati(17) = 2 Then
                dati(1) = dati(0) '2005/04/26
                dati(2) = dati(0) '2005/04/26
                dati(4) = dati(3) '2005/04/26
                dati(5) = dati(3) '2005/04/26
            End If '2005/04/26
            '鉄筋の引張抵抗力
            Select Case dati(11) '2005/04/26
                Case 0
                    resf(48) = 0.71
                Case 1
                    resf(48) = 1.27
                Case 2
                    resf(48) = 1.99
                Case 3
                    resf(48) = 2.87
                Case 4
                    resf(48) = 3.87
                Case 5
                    resf(48) = 5.07
                Case 6
                    resf(48) = 6.42
                Case 7
                    resf(48) = 7.94
                Case 8
                    resf(48) = 9.57
                Case 9
                    resf(48) = 11.4
                Case 10
                    resf(48) = 13.4
            End Select
            resf(48) = resf(48) * dati(12) '2005/04/26
            '伏図を同じに入れる
            a = (2.0# * (sh(8) - sh(6)) + 4.0# * (sh(7) + sh(6))) / sh(0) / sh(0)
            b = (-4.0# * sh(7) - 3.0# * sh(6) - sh(8)) / sh(0)
            c = sh(6)
            '中央ばりの鉄鋼分
            d = (sh(9) + sh(10)) / sh(0)
            resf(0) = sh(6) '2005/04/26
            resf(2) = -sh(7) '2005/04/26
            resf(4) = sh(8) '2005/04/26
            resf(5) = sh(9) '2005/04/26
            resf(8) = sh(10) '2005/04/26
            resf(9) = sh(6) + sh(9) '2005/04/26
            resf(12) = sh(8) + sh(10) '2005/04/26
            resf(13) = sh(11) '2005/04/26
            resf(16) = sh(12) '2005/04/26
            resf(17) = sh(11) + d '2005/04/26
            resf(20) = sh(12) + d '2005/04/26
            ' At the left joint x=sh(1): resf(1) is ML from the parabola, resf(6) is ME on the
            ' line, and resf(10) is MS=|ML|+ME with ML's sign. resf(14) is QL interpolated from
            ' sh(11) toward -sh(12); for example, L=8, x=1 and both shears 40 give |40-80/8| = 30.
            If sh(1) > EPS Then
                t1 = sh(1)
                resf(1) = a * t1 * t1 + b * t1 + c
                resf(6) = resf(5) - d * t1
                resf(10) = Math.Abs(resf(1)) + resf(6)
                If resf(1) < 0.0 Then resf(10) = -1.0 * resf(10) '2005/04/26
                resf(14) = Math.Abs(resf(13) - t1 * (sh(11) + sh(12)) / sh(0))
                resf(18) = resf(14) + d
            End If
            ' The right joint is measured from the right end: the parabola is evaluated at
            ' x=L-sh(2), and ME and QL are taken at distance sh(2) from sh(10) and sh(12).
            If sh(2) > EPS Then
                t1 = sh(0) - sh(2)
                resf(3) = a * t1 * t1 + b * t1 + c
                resf(7) = resf(8) - d * sh(2) '2005/04/26
                resf(11) = Math.Abs(resf(3)) + resf(7)
                If resf(3) < 0.0 Then resf(11) = -1.0 * resf(11) '2005/04/26
                resf(15) = Math.Abs(resf(16) - sh(2) * (sh(11) + sh(12)) / sh(0))
                resf(19) = resf(15) + d

            End If
            ' si and gs are cleared so that joint rows stay 0 when there is no joint; the checks
            ' below skip any position whose si(.,0) or gs is not above EPS.
            For i = 0 To 4
                For j = 0 To 5
                    si(i, j) = 0 '2005/04/26
                Next j
                gs(i) = 0.0#
            Next i
            '３箇所の断面係数
            For i7 = 0 To 2 '2005/08/05
                If i7 < 2 Then
                    j = 2 * i7 '2005/04/26
                Else
                    j = 1
                End If
                ' The formulas below show sa(0)=depth H, sa(1)=flange width, sa(2)=web thickness
                ' and sa(3)=flange thickness, in mm. bd(0) is the area in cm² and bd(1) the second
                ' moment in cm⁴.
                Select Case dati(j) '2005/04/26
                    Case 3
                        For i = 0 To 3
                            sa(i) = datf2(j, i) '2005/06/15
                        Next i
                        bh_ai(sa, bd) '2005/04/26
                    Case 4
                        For i = 0 To 4
                            sa(i) = datf2(j, i) '2005/04/26
                        Next i
                        hp_ai(sa, bd) '2005/04/26
                    Case Else
                        stl_shp(dati(3 + j), sa, bd) '2005/04/26
                End Select
                'ウェブの有効率
                If dati(9) > 0 Then
                    t1 = 0.5 * (sa(0) - sa(3))
                    bd(0) = 0.01 * sa(1) * sa(3) * 2.0# '2005/04/26
                    bd(1) = 0.0001 * sa(1) * sa(3) * t1 * t1 * 2.0# '2005/04/26
                Else
                    ' Ends only. With m7=0 and sh(14)<1, a strip (1-sh(14)) of web thickness is
                    ' removed over the web depth. For example, H=400, tf=16, tw=9 and 0.8 give a
                    ' depth of 36.8 cm and a strip of 0.18 cm, so the area falls by 6.624 cm².
                    If j <> 1 Then '2005/08/05
                        If m7 = 0 And sh(14) < 1.0# - EPS Then '2006/02/06
                            t1 = 0.1 * (sa(0) - 2.0# * sa(3))
                            b1 = 0.1 * (1.0# - sh(14)) * sa(2)
                            bd(0) = bd(0) - b1 * t1
                            bd(1) = bd(1) - b1 * t1 * t1 * t1 / 12.0# '2005/04/26
                        ElseIf m7 = 1 Then '2006/02/06
                            t1 = 0.1 * sa(0) '2006/02/06
                            b1 = 0.1 * (sa(0) - 2.0# * sa(3)) '2006/02/06
                            tv = 0.1 * sa(1)
                            v(0) = tv * (t1 * t1 * t1 - b1 * b1 * b1) / 12.0#
                            b1 = b1 - 7.0# '2006/02/06
                            If b1 > 0.0 Then
                                tv = 2.0# * tv * 0.1 * sa(3) '2006/02/06
                                tv = tv + 0.1 * sa(2) * b1
                                v(0) = v(0) + 0.1 * sa(2) * b1 * b1 * b1 / 12.0#
                                bd(0) = tv : bd(1) = v(0)
                            End If
                        End If
                    End If
                End If
                ' Web area in cm² for the shear check, and web depth in mm for the 70 mm test in
                ' the scallop shear branch.
                gs(2 * j) = 0.01 * sa(2) * (sa(0) - 2.0# * sa(3)) '2005/04/26
                hw(2 * j) = sa(0) - 2.0# * sa(3)
                beam_g_151(sh(3), sh(4), sh(5), 0.1 * sa(0), resf(48), bd(0), bd(1), sm)
                For i = 0 To 5
                    si(2 * j, i) = sm(i) '2005/04/26
                Next i
                ' b ends as the smaller end-section area and b2 as the centre area; both limit the
                ' stud force further down.
                Select Case j
                    Case 0
                        b = bd(0)
                    Case 2
                        If b > bd(0) Then b = bd(0) '2005/04/26
                    Case 1
                        b2 = bd(0)

                End Select
            Next i7
            ' The joint hole deduction works on the centre section that the loop left in sa and
            ' bd. The hole width t1 is doubled, quadrupled or multiplied by 2.75 when the flange
            ' width is below, above or equal to 250. Area loses t1·tf/100, and inertia loses
            ' 2·t1·tf·t²/10⁴.
            If dati(10) = 0 Then '2005/11/26
                t1 = 10.0# * blt_r(blt_d) + blt_h '2005/08/01
                If sa(1) < 250.0# - EPS Then
                    t1 = 2.0# * t1 '2005/08/01
                ElseIf sa(1) > 250.0# + EPS Then
                    t1 = 4.0# * t1 '2005/08/01
                Else
                    t1 = 2.75 * t1 '2005/08/01
                End If
                t = 0.5 * (sa(0) - sa(3)) '2005/11/26
                bd(0) = bd(0) - 0.01 * t1 * sa(3) '2005/11/26
                bd(1) = bd(1) - 0.0001 * t1 * sa(3) * t * t * 2.0# '2005/11/26
            End If '2005/11/26
            ' The web efficiency at the joint is sh(15). It is skipped when the web is ignored.
            If dati(9) = 0 And sh(15) < 1.0# - EPS Then '2006/02/06
                'ウェッブが無視されていない(下記のAIの出し方違！）
                t1 = 0.1 * (sa(0) - 2.0# * sa(3))
                b1 = 0.1 * (1.0# - sh(15)) * sa(2)
                bd(0) = bd(0) - t1 * b1
                bd(1) = bd(1) - b1 * t1 * t1 * t1 / 12.0#
            End If
            ' Composite properties of the reduced joint section; they are copied to rows 1 and 3
            ' only for joints that exist.
            beam_g_151(sh(3), sh(4), sh(5), 0.1 * sa(0), resf(48), bd(0), bd(1), sm)
            ' The joint web area for shear starts from the centre web area and is cut by sh(15)
            ' whenever that is below 1; this test does not look at dati(9).
            tv = gs(2)
            If sh(15) < 1.0# - EPS Then '2006/02/06
                t1 = 0.1 * (sa(0) - 2.0# * sa(3))
                b1 = 0.1 * (1.0# - sh(15)) * sa(2)
                tv = tv - b1 * t1
            End If
            If sh(1) > EPS Then
                For i = 0 To 5
                    si(1, i) = sm(i) '2005/04/26
                Next i
                gs(1) = tv
            End If
            If sh(2) > EPS Then
                For i = 0 To 5
                    si(3, i) = sm(i) '2005/04/26
                Next i
                gs(3) = tv
            End If
            '鉄筋の間隔
            If dati(14) = 0 Then
                If unit_si = 0 Or unit_conv = 0 Then
                    si2(0) = 2.0
                    si2(1) = 3.0
                Else
                    si2(0) = 0.01 * bar_si(0)
                    si2(1) = 0.01 * bar_si(1)
                End If
            ElseIf dati(14) = 1 Then
                If unit_si = 0 Or unit_conv = 0 Then
                    If dati(11) < 6 Then
                        si2(0) = 2.2
                    Else
                        si2(0) = 2.0
                    End If
                    si2(1) = 3.5
                Else
                    If dati(11) < 6 Then
                        si2(0) = 0.01 * bar_si(2)
                    Else
                        si2(0) = 0.01 * bar_si(6)
                    End If
                    si2(1) = 0.01 * bar_si(3)
                End If
            Else
                If unit_si = 0 Or unit_conv = 0 Then
                    If dati(11) < 6 Then
                        si2(0) = 2.2
                    Else
                        si2(0) = 2.0
                    End If
                    si2(1) = 4.0
                Else
                    If dati(11) < 6 Then
                        si2(0) = 0.01 * bar_si(4)
                    Else
                        si2(0) = 0.01 * bar_si(6)
                    End If
                    si2(1) = 0.01 * bar_si(5)
                End If
            End If
            ' Bending checks at all five positions. sik_28 is stl_f/1.5, taken from the end steel
            ' opt(0) at positions 0 and 4 and from the centre steel opt(5) at 1-3. Rows whose
            ' si(.,0) is not above EPS keep ratio 0.
            For i7 = 0 To 4 '2005/08/05
                If i7 = 0 Or i7 = 4 Then
                    sik_28 = stl_f(opt(0)) / 1.5
                Else
                    sik_28 = stl_f(opt(5)) / 1.5
                End If
                If si(i7, 0) > EPS Then '2006/05/16
                    ' ML is scaled by 100. A positive moment uses the moduli with concrete
                    ' ignored, taking the smaller of bottom modulus×sik_28 and rebar
                    ' modulus×si2(0). Otherwise it uses the composite moduli: slab
                    ' modulus×Fc/3/1000 against steel modulus×sik_28. For example,
                    ' 300/min(500,400) = 0.75.
                    t1 = 100 * resf(i7) '2005/04/26
                    If t1 > 0.0 Then
                        tv = si(i7, 2) * sik_28
                        v(0) = si(i7, 3) * si2(0)
                        ' The moduli and inertia actually used are kept in resf(38..54) for the
                        ' Zc, Zt and In columns of the display, the printout and the XML.
                        resf(38 + i7) = si(i7, 2) '2005/10/26
                        resf(43 + i7) = si(i7, 3) '2005/10/26
                        resf(50 + i7) = si(i7, 5) '2005/10/26
                    Else
                        tv = 0.001 * si(i7, 0) * sh(16) / 3.0# '2005/04/26
                        v(0) = si(i7, 1) * sik_28
                        resf(38 + i7) = si(i7, 0) '2005/10/26
                        resf(43 + i7) = si(i7, 1) '2005/10/26
                        resf(50 + i7) = si(i7, 4) '2005/10/26
                    End If
                    If tv > v(0) Then
                        b1 = v(0) '2005/04/26
                    Else
                        b1 = tv
                    End If
                    resf(21 + i7) = Math.Abs(t1 / b1) '2005/04/26
                    ' The short-term check skips the centre. j maps positions 0, 1, 3, 4 to 0, 1,
                    ' 2, 3, so that MS resf(9+j) and its ratio resf(26+j) line up; the allowances
                    ' rise by 1.5 and concrete uses 2·Fc/3.
                    If i7 <> 2 Then
                        If i7 < 2 Then
                            j = i7
                        Else
                            j = i7 - 1
                        End If
                        t1 = 100 * resf(9 + j) '2005/04/26
                        If t1 > 0.0 Then
                            tv = si(i7, 2) * sik_28 * 1.5
                            v(0) = si(i7, 3) * si2(1)
                        Else
                            tv = 0.001 * si(i7, 0) * sh(16) * 2.0# / 3.0# '2005/04/26
                            v(0) = si(i7, 1) * sik_28 * 1.5
                        End If
                        If tv > v(0) Then
                            b1 = v(0) '2005/04/26
                        Else
                            b1 = tv
                        End If
                        resf(MAX_RESF + j) = Math.Abs(t1 / b1) '2005/04/26
                    End If
                End If
            Next i7
            ' Shear allowance is stl_f/1.5/√3 (1.73205). The centre is never checked, and a joint
            ' that does not exist still has gs of 0, so it is skipped too.
            For i7 = 0 To 4 '2005/08/05
                If i7 = 0 Or i7 = 4 Then
                    sik_min = stl_f(opt(0)) / 1.5 / 1.73205
                Else
                    sik_min = stl_f(opt(5)) / 1.5 / 1.73205
                End If
                If i7 = 2 Or gs(i7) < EPS Then '2005/04/26
                Else
                    If i7 < 2 Then
                        j = i7
                    Else
                        j = i7 - 1
                    End If
                    '2006/02/06
                    t1 = 1.0#
                    ' Only the end sections get the web reduction here. At the joints, gs(1) and
                    ' gs(3) were already reduced by sh(15), so t1 stays 1 there and the
                    ' reduction is not applied twice.
                    If (i7 = 0 Or i7 = 4) And m7 = 0 And sh(14) < 1.0# - EPS And sh(14) > EPS Then
                        t1 = sh(14)
                    ElseIf (i7 = 0 Or i7 = 4) And m7 = 1 Then
                        ' In scallop mode only web depth above 70 mm counts. For example, hw=368
                        ' gives t1=298/368≈0.81, which raises the ratio by dividing by it; a web
                        ' of 70 mm or less keeps t1=1.
                        b1 = hw(i7)
                        If b1 > 70.0 Then t1 = (b1 - 70.0) / b1
                    End If
                    ' QL is checked at the base allowance and QS at 1.5 times it, both against the
                    ' same web area.
                    resf(30 + j) = Math.Abs(resf(13 + j) / (sik_min * gs(i7))) / t1 '2006/02/06
                    resf(34 + j) = Math.Abs(resf(17 + j) / (sik_min * gs(i7) * 1.5)) / t1 '2006/02/06
                End If
            Next i7
            '2005/08/31 : begin
            If dati(13) > 0 Then
                t1 = 210000 * Math.Sqrt(sh(16) / 200.0) '2005/12/01
                tv = dati(13) / 10.0 / 2.0
                tv = 3.1415927! * tv * tv
                resf(49) = 0.5 * tv * Math.Sqrt(sh(16) * t1) / 1000.0 '2005/12/01
                b1 = 0.00085 * sh(16) * sh(3) * sh(4) '2005/04/26
                ' sik_28 still holds its value from the last bending pass, i7=4, so both limits
                ' here use the end steel opt(0).
                v(0) = b2 * sik_28 * 1.5 '2005/04/26
                If b1 < v(0) Then t1 = b1 Else t1 = v(0)
                b1 = resf(48) * si2(1)
                v(0) = b * sik_28 * 1.5 '2005/04/26
                If b1 < v(0) Then tv = b1 Else tv = v(0)
                dati(SnOld) = Int((t1 + tv) / resf(49)) + 1 '2005/04/26
            End If
            '2005/08/31 : end
            '積雪の時（常時と短期）の検定を1.5で割る
            If snow_case = 1 Then '2005/11/26
                For i = 21 To 25
                    resf(i) = resf(i) / 1.5 '2005/11/26
                Next i '2005/11/26
                For i = 30 To 33
                    resf(i) = resf(i) / 1.5 '2005/11/26
                Next i
            End If '2005/11/26
            beam_g_150 = 1 : err_no = 1
        End If
    End Function
    '＊Function：梁にスラブの断面の寸法を入れて、鉄筋コンクリートを組み合わせる関数 
    '＊Parameter：float pfmn[](I)  鉄骨データ                                     
    '￥　          pfspp[](O) 出力データ                                        
    Private Sub beam_g_151(ByVal b As Single, ByVal t As Single, ByVal h As Single, ByVal d As Single, ByVal ra As Single, ByVal sa As Single, ByVal si As Single, ByRef rs() As Single) '2005/04/26
        ' Inputs are in cm: slab width b, slab thickness t, extra depth h between the steel top
        ' and the slab, and steel depth d. ra is the rebar value, and sa and si are the steel area
        ' and inertia. The modular ratio 15 turns concrete into steel-equivalent area.
        Dim a As Single, ai As Single, y2 As Single, y As Single, x As Single, r As Single, n As Single, g As Single '2005/04/26
        Const n15 As Single = 15.0 '2005/04/26
        ' g is the distance from the slab top to the steel centroid, d/2+h+t.
        g = d + t + h - 0.5 * d
        'コンクリート部分の計算
        r = sa / (b * g)
        n = t / g
        ' The test chooses whether the neutral axis falls inside the slab. r is the steel ratio
        ' sa/(b·g), and n is the slab's share t/g of that distance.
        If r < n * n / (2.0# * n15 * (1.0# - n)) Then
            ' y2 is the root of b·y2²/2 = 15·sa·(g-y2), the neutral-axis depth from the top. The
            ' inertia is the cracked concrete block over 15, plus the steel's own inertia, plus
            ' sa·y².
            y2 = n15 * r * g * (Math.Sqrt(1.0# + 2.0# / n15 / r) - 1.0#)
            y = g - y2
            ai = b * y2 * y2 * y2 / 3.0# / n15 + si + sa * y * y
        Else
            ' The neutral axis lies below the slab, so the whole slab is in compression:
            ' b·t·(y2-t/2) = 15·sa·(g-y2) gives y2, and x is the slab centroid's distance from the
            ' axis.
            y2 = g * (n * n + 2.0# * n15 * r) / (2.0# * (n + n15 * r))
            y = g - y2
            x = y2 - t / 2.0#
            ai = b * t * (t * t / 12.0# + x * x) / n15 + si + sa * y * y
        End If
        rs(0) = n15 * ai / y2
        rs(1) = ai / (d + t + h - y2) '2005/04/26
        rs(4) = ai '2005/04/26
        '$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$
        'コンクリート無視の時
        '$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$
        g = d + h + 0.5 * t
        y2 = (sa * d / 2.0# + ra * g) / (sa + ra)
        ai = si + sa * (y2 - 0.5 * d) * (y2 - 0.5 * d) + ra * (g - y2) * (g - y2) '2005/04/26
        rs(2) = ai / y2 '2005/04/26
        rs(3) = ai / (g - y2) '2005/04/26
        rs(5) = ai '2005/04/26
    End Sub
    '＊Function :表示用のデータを作る                                          
    '＊Parameter :int pi26[](I) （整数型データ×２６）                          
    '￥　　          float pr54[](I) （出力データ（２４項））                    
    '￥　　          int * pfm(O)（Ｆ型の表示用のフラグ）                        
    Public Sub beam_g_dsp(ByVal dati() As Integer, ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer) '2007/02/08
        ' Fills m_dsp and dsp_flag from one result array. dsp_flag marks ratios above 1 so that
        ' the form can highlight them.
        Dim i As Integer, j As Integer, c As Single
        c = 0.0#
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i
        For i = 0 To 8
            c = c + resf(21 + i)
        Next i
        ' A record whose nine bending ratios sum to nearly 0 has not been checked, so every slot
        ' stays blank.
        If c < 0.00001 Then Exit Sub
        For i = 0 To 8
            num_out_22(resf(21 + i), m_dsp(i)) '2005/04/26
            If resf(21 + i) > 1.0 Then dsp_flag(i) = 1
        Next i
        For i = 0 To 1

            For j = 0 To 3
                ' Shear ratios resf(30..37) fill slots 9-16: QL for the four non-centre positions,
                ' then QS.
                num_out_22(resf(30 + 4 * i + j), m_dsp(9 + 4 * i + j)) '2005/04/26
                If resf(30 + 4 * i + j) > 1.0 Then dsp_flag(9 + 4 * i + j) = 1
            Next j
        Next i
        ' Slot 17 shows the stud count; slots 18-26 step by 2 to show In, Zc and Zt at the left
        ' end, centre and right end only.
        m_dsp(17) = dati(SnOld) '2005/04/26
        For i = 0 To 2
            m_dsp(18 + i) = Format(resf(50 + i * 2), "#########") '2005/10/26
            m_dsp(21 + i) = Format(resf(38 + i * 2), "#########") '2005/10/26
            m_dsp(24 + i) = Format(resf(43 + i * 2), "#########") '2005/10/26
        Next i
    End Sub


    '    （７）シート(RECord.DAT)参照（RefSeq.DAT)に関するサブルーチン
    '＊Function :データのファイルへの書き出し                                  
    '＊Parameter :float pa10[]	(I)フロアデータ                                  
    '￥			 float pa26[][](I)桁塔資材データ(2*16)(ファイ用)                 
    '￥			 int pi26[](I)	整数型データ(16)                                
    '￥			 int po7[]	(I)オプション(7)                                    
    '￥     	     float pr54[](I)出力用データ（32-22)                             
    '￥			 char ps[]	(I)部材名称（30バイト)                               
    '￥			 int pn	(I)データ数                                             
    '＊Return :int  （１：成功  ０：失敗）                                     
    Public Function beam_g_170(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer '2005/04/26
        ' Stores record n. Fields are written in a fixed order, and beam_g_ref reads them back in
        ' exactly that order.
        Dim i As Integer, j As Integer
        Dim k As Short '2006/02/20
        ' flag=0 recomputes the record first and writes nothing if the check fails. The importers
        ' pass 1, so their records are saved with whatever resf they already hold.
        If flag = 0 Then '2006/02/20
            If beam_g_150(datf1, datf2, dati, opt, resf) = 0 Then
                beam_g_170 = 0 : Exit Function
            End If
        End If
        ' Opening for Write in Binary mode keeps the other records in place; title_fil then
        ' positions file 1 at this record's first byte.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        title_fil(title, 0, (n - 1) * datsize + 1)
        ' 97 Singles come first: datf1(0..16), then datf2 as 3×8, then resf(0..54), then
        ' datf1(17). That is 388 bytes, which is the offset shape_check adds to reach dati.
        For i = 0 To DnOld '2005/04/26
            FilePut(1, datf1(i)) '2005/04/26
        Next i
        For i = 0 To 2
            For j = 0 To 7
                FilePut(1, datf2(i, j))
            Next j
        Next i
        For i = 0 To Rn '2005/04/26
            FilePut(1, resf(i)) '2005/04/26
        Next i

        FilePut(1, datf1(17))
        For i = 0 To SnOld '2005/04/26
            ' dati(0..15) are narrowed to Shorts.
            k = dati(i)
            FilePut(1, k) '2005/04/26
        Next i
        ' Both steel choices share one Short: 10·(opt(5)+1)+opt(0). For example, opt(0)=2 and
        ' opt(5)=1 give 22. The +1 keeps the value at 10 or more, which beam_g_ref uses to tell it
        ' from the older single-code form.
        k = 10 * (opt(5) + 1) + opt(0)
        FilePut(1, k)
        For i = 1 To 2
            k = opt(i)
            FilePut(1, k) '2006/01/01
        Next i
        k = opt(4)
        FilePut(1, k) '2006/01/01
        ' Four single digits share one Short. For example, opt(3)=1, dati(16)=2, dati(17)=0 and
        ' opt(6)=1 give 1021. Each field must stay within 0-9 to unpack correctly.
        k = opt(3) + 10 * dati(DnOld) + 100 * dati(17) + 1000 * opt(6) '2006/02/20
        FilePut(1, k) '2006/02/20
        FileClose(1)
        beam_g_170 = 1
    End Function
    '2006/02/20 : end
    '＊Function : データの読み込み                                             
    '＊Parameter :float pa10[]	(O) フロアデータ                                
    '￥			 float pa26[][](O) 桁塔資材データ(2*16)(ファイ用)               
    '￥			 int pi26[](O)	整数型データ(16)                                
    '￥			 int po7[]	(O) オプション(7)                                    
    '￥     	     float pr54[](O)出力用データ（32-22)                             
    '￥			 char ps[]	(O) 部材名称（30バイト)                              
    '＊Return :int(１：成功  ０：失敗)                                         
    Public Function beam_g_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer '2005/04/26
        ' Reads record n in the order beam_g_170 writes it and undoes the two packed Shorts. It
        ' returns 1 whenever no exception occurs.
        Dim i As Integer, j As Integer, lwrk_flag As Short
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To DnOld '2005/04/26
            FileGet(1, datf1(i)) '2005/04/26
        Next i
        For i = 0 To 2
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next j
        Next i
        For i = 0 To Rn '2005/04/26
            FileGet(1, resf(i)) '2005/04/26
        Next i
        FileGet(1, datf1(17))
        For i = 0 To SnOld '2005/04/26
            FileGet(1, lwrk_flag) '2005/04/26
            dati(i) = lwrk_flag '2006/02/20
        Next i
        FileGet(1, lwrk_flag)
        ' A value below 10 comes from the older form that held one steel code, so it is used for
        ' both the end and the centre.
        If lwrk_flag < 10 Then '2005/04/26
            opt(0) = lwrk_flag '2005/04/26
            opt(5) = lwrk_flag '2007/02/02
        Else
            opt(0) = lwrk_flag Mod 10 '2005/04/26
            opt(5) = lwrk_flag \ 10 - 1 '2007/02/02
        End If
        For i = 1 To 2
            FileGet(1, lwrk_flag) '2006/02/20
            opt(i) = lwrk_flag '2006/02/20
        Next i
        FileGet(1, lwrk_flag) '2006/02/20
        opt(4) = lwrk_flag '2006/02/20
        ' Unpacks 1021 back to opt(3)=1, dati(16)=2, dati(17)=0 and opt(6)=1, using Mod and
        ' integer division.
        FileGet(1, lwrk_flag) '2006/02/20
        opt(3) = lwrk_flag Mod 10 '2006/02/20
        dati(DnOld) = (lwrk_flag Mod 100) \ 10 '2006/02/20
        dati(17) = (lwrk_flag Mod 1000) \ 100 '2006/02/20
        opt(6) = lwrk_flag \ 1000 '2006/02/20
        FileClose(1)
        beam_g_ref = 1

    End Function
    '＊Function :桁塔データの初期化                                            
    '＊Parameter:float pa10[]	(O) フロアデータ                                 
    '￥			 float pa26[][](O) 桁塔資材データ(2*16)(ファイ用)                
    '￥			 int pi26[](O)	整数型データ(16)                                 
    '￥			 int po7[]	(O) オプション(7)                                     
    '￥     	     float pr54[](O)出力用データ（32-22)                              
    '￥			 char ps[]	(O) 部材名称（30バイト)                               
    Public Sub beam_g_init(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef title As String) '2005/04/26
        ' Sets the defaults that new records and imports start from; the importers then overwrite
        ' only the fields they find.
        Dim i As Integer, j As Integer
        For i = 0 To DnOld
            ' datf1(0..12) are cleared, datf1(13..15) start at 1, and datf1(16), the concrete
            ' strength, starts at 21.
            If i < 13 Then
                datf1(i) = 0.0
            ElseIf i < DnOld Then
                datf1(i) = 1.0#
            ElseIf i = DnOld Then
                datf1(i) = 21.0# '2005/04/26
            End If
        Next i
        datf1(17) = 2.0#
        ' Setting datf1(13) above 2 after the loop turns scallop mode on by default; datf1(17)
        ' starts the joint hole size at 2.
        datf1(13) = 2.1 '2005/08/05
        For i = 0 To 2
            For j = 0 To 7
                datf2(i, j) = 0.0
            Next j
        Next i
        For i = 0 To 17 '2005/04/26
            dati(i) = 0
        Next i
        ' The stud diameter defaults to 16, so the stud count is computed unless the diameter is
        ' cleared; opt(2) and opt(4) get nonzero defaults.
        dati(13) = 16 '2005/04/26
        For i = 0 To 6
            opt(i) = 0
        Next i
        opt(2) = 1 '2005/04/26
        opt(4) = 2 '2006/01/01
        For i = 0 To Rn '2005/04/26
            resf(i) = 0.0
        Next i
        title = ""
    End Sub
    '断面欠損に小口をチェックする 2005/11/26
    Public Sub shape_check()
        ' Brings saved records back into range after the list behind shape code 4 has shrunk to
        ' h_pat entries, and reports through err_100 if any record changed.
        Dim add As Integer, i As Integer, k As Integer, j As Integer '2005/06/14
        Dim shape5(2) As Short, knsu5(2) As Short '2005/06/14
        add = 0 '2005/06/14
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For i = 1 To counter '2005/06/14
            k = (i - 1) * datsize + 1 '2005/06/14
            ' The 388 bytes are the 97 Singles ahead of dati, so the six Shorts read are
            ' dati(0..2), the shape codes, then dati(3..5), the list indices.
            k = k + 51 + 388 '2005/06/14
            FileGet(1, shape5(0), k) '2005/06/14
            FileGet(1, shape5(1)) '2005/06/14
            FileGet(1, shape5(2)) '2005/06/14
            FileGet(1, knsu5(0)) '2005/06/14
            FileGet(1, knsu5(1)) '2005/06/14
            FileGet(1, knsu5(2)) '2005/06/14
            ' If any shape-4 position has an index beyond h_pat, only the positions at fault are
            ' rewritten.
            If (shape5(0) = 4 And knsu5(0) > h_pat) Or (shape5(1) = 4 And knsu5(1) > h_pat) Or (shape5(2) = 4 And knsu5(2) > h_pat) Then
                add = add + 1 '2005/06/14
                For j = 0 To 2
                    If shape5(j) <> 4 Or knsu5(j) <= h_pat Then Continue For
                    ' With an empty list (h_pat 0), the position falls back to shape code 2 with
                    ' list index 73; otherwise its index is clamped to h_pat. The six Shorts are
                    ' then rewritten in place.
                    If h_pat = 0 Then
                        shape5(j) = 2 '2005/06/14
                        knsu5(j) = 73 '2005/06/14
                    Else
                        knsu5(j) = h_pat '2005/06/14
                    End If
                Next j
                FilePut(1, shape5(0), k) '2005/06/14
                FilePut(1, shape5(1)) '2005/06/14
                FilePut(1, shape5(2)) '2005/06/14
                FilePut(1, knsu5(0)) '2005/06/14
                FilePut(1, knsu5(1)) '2005/06/14
                FilePut(1, knsu5(2))  '2005/06/14
            End If
        Next i
        FileClose(1)
        If add > 0 Then '2005/06/14
            err_100(52, 0)
        End If
    End Sub
    '*********************************************************************
    '＊Fucntion : 桁１個のデータを帳票に出力する                               
    '＊Parameter: g    ：グラフィックオブジェクト
    '*********************************************************************
    Public Function beam_g_180(ByVal g As Graphics) As Integer '2007/08/20
        ' Draws one page of records, starting at pr_data_count. It returns the record that should
        ' start the next page, or 0 when printing is finished.
        Dim i As Integer, j As Integer, cflag As Integer
        Dim datf10(17) As Single, pa26(2, 7) As Single, pi26() As Integer, po7() As Integer
        Dim pr54(Rn) As Single
        Dim pn As Integer, pr_start As Integer
        Dim pp As Integer, pn2 As Integer, title As String
        Dim flag As Integer
        pi26 = New Integer(17) {}
        po7 = New Integer(6) {}

        pr_start = pr_page_count
        pn = pr_data_count

        cur_x = origin_x : cur_y = origin_y
        pr_page(g, pr_start)
        If pr_start = 1 Then
            pr_caption_print(g)
        End If

        j = 0 : pn2 = 0
        ' When only selected records are printed, cflag becomes the highest record with onoff=1,
        ' so the page-break test knows whether more output follows.
        If pr_some_data = 0 Then
            cflag = counter
        Else
            cflag = 0
            For i = 1 To counter
                If onoff(i) = 1 Then cflag = i '2006/07/27
            Next i
        End If
        ' cflag stays the last record to print, so the page break below can test against it.
        For i = pn To cflag '2006/07/27
            ' Unselected records are skipped without using a slot on the page.
            flag = 1
            If pr_some_data = 1 Then flag = onoff(i)
            If flag = 0 Then Continue For '2006/07/31
            If beam_g_ref(datf10, pa26, pi26, po7, pr54, title, i) <= 0 Then
                beam_g_180 = 0 : Exit Function
            End If
            beam_g_181(g, datf10, pa26, pi26, po7, pr54, title)

            pn2 = pn2 + 1
            ' pn2 counts records in the current column. When a column is full and more remain, a
            ' one-column layout (or a full second column) ends the page; otherwise printing moves
            ' on to column j=1.
            If i < cflag And pn2 = pr_yn Then
                pn2 = 0
                If pr_xn = 1 Or j = 1 Then
                    beam_g_180 = i + 1 '2006/07/27
                    Exit Function
                Else
                    j = 1
                End If

            End If
            pr_set_info(j, pn2)
        Next i
        beam_g_180 = 0
    End Function

    ''' <summary>
    ''' Draws one record's block: member names, section moduli, the moment and shear rows with their
    ''' ratios, then the slab, rebar, stud, web and material lines, and finally the grid.
    ''' </summary>
    Private Sub beam_g_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal title As String)
        Dim pa2 As New Font(pr_font_name, pr_font_size1)
        Dim i As Integer, j As Integer, k As Integer
        Dim buf As String, pb1(5) As String
        Dim sh(7) As Single, bd(6) As Single, kk2 As Integer
        pr_scale_x = 1.0 : pr_scale_y = 1.0
        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1) '2005/05/20
        '2005/04/26 : begin
        For i = 0 To 2
            ' Code 4 prints as shape number SnOld; codes 0-3 print under their own number, the
            ' same mapping as DATA_TO_SNUM.
            If dati(i) < 4 Then '2005/08/01
                kk2 = dati(i) '2005/08/01
            Else
                kk2 = SnOld '2005/08/01
            End If
            ' List shapes take their four sizes from stl_shp into datf2(i,4..7). The array object
            ' is shared with the caller, so the caller's copy sees these values as well.
            If dati(i) < 3 Then
                stl_shp(dati(3 + i), sh, bd)
                For j = 0 To 3
                    datf2(i, 4 + j) = sh(j) '2005/05/20
                Next j
            End If
            For j = 0 To 7
                sh(j) = datf2(i, j) '2005/04/26
            Next j
            prn_stl(kk2, sh, -1, buf)
            pb1(i) = Trim(buf) '2005/04/26
        Next i
        ' The right-end member text is right-aligned by starting it at the grid width less its own
        ' length.
        j = pr_xw - Len(pb1(2)) - 2 '2005/04/26
        pr_print3(g, pa2, 1.0, 2.0, "部材", 13.0, pb1(0), j, pb1(2)) '2005/04/26
        For i = 0 To 1
            If datf1(1 + i) > EPS Then
                pb1(4 + i) = "(継手長：" + Format(datf1(1 + i), "##0.00") + "m)" '2005/04/26
            Else
                pb1(4 + i) = "" '2005/04/26
            End If
        Next i
        j = pr_xw - Len(pb1(5)) - 5 '2005/04/26
        pr_print3(g, pa2, 2.0, 12.0, pb1(4), 36.0, pb1(1), j, pb1(5)) '2005/04/26
        pr_print5(g, pa2, 3.0, 15.0, "左  端", 28.0, "左継手", 41.0, "中  央", 54.0, "右継手", 67.0, "右  端")
        '2005/04/26 : end
        For i = 0 To 1
            For j = 0 To 4
                ' Moduli above 99999 go through float_to_str; smaller ones use num_out_51 with a
                ' leading space so the columns line up.
                If resf(38 + i * 5 + j) > 99999.0 Then '2006/12/04
                    buf = float_to_str(resf(38 + i * 5 + j), 1) '2005/09/03
                Else
                    num_out_51(resf(38 + 5 * i + j), buf) '2006/01/06
                    buf = " " & buf '2006/12/04
                End If
                pb1(j) = buf '2005/04/26
            Next j
            If i = 0 Then
                buf = "Zc"
            Else
                buf = "Zt"
            End If
            pr_print4(g, pa2, 4 + i, 2.0, buf, 15.0, pb1(0), 28.0, pb1(1), 41.0, pb1(2))
            pr_print2(g, pa2, 4 + i, 54.0, pb1(3), 67.0, pb1(4))
        Next i
        ' Each value is printed as a magnitude through beam_g_182. Its ratio is added in brackets
        ' only when the value text is not empty.
        For i = 0 To 4
            pb1(i) = beam_g_182(t_to_kn(resf(i)))
            If pb1(i) = "" Then '2006/01/07
            Else
                num_out_22(resf(21 + i), buf) '2005/04/26
                pb1(i) = pb1(i) & "(" & buf & ")" '2005/04/26
            End If
        Next i
        pr_print4(g, pa2, 6.0, 2.0, "ML(検定)", 11.0, pb1(0), 24.0, pb1(1), 37.0, pb1(2))
        pr_print2(g, pa2, 6.0, 50.0, pb1(3), 63.0, pb1(4))

        ' ME, MS, QL and QS have four positions, so the centre column at 37 is left out and the
        ' third value goes to column 50.
        For i = 0 To 3
            pb1(i) = beam_g_182(t_to_kn(resf(5 + i)))
        Next i
        pr_print4(g, pa2, 7.0, 2.0, "ME", 11.0, pb1(0), 24.0, pb1(1), 50.0, pb1(2))
        pr_print1(g, pa2, 7.0, 63.0, pb1(3))

        For i = 0 To 3
            pb1(i) = beam_g_182(t_to_kn(resf(9 + i)))
            If pb1(i) = "" Then '2006/01/07
            Else
                num_out_22(resf(MAX_RESF + i), buf) '2005/04/26
                pb1(i) = pb1(i) & "(" & buf & ")" '2005/04/26
            End If
        Next i
        pr_print4(g, pa2, 8.0, 2.0, "MS(検定)", 11.0, pb1(0), 24.0, pb1(1), 50.0, pb1(2))
        pr_print1(g, pa2, 8.0, 63.0, pb1(3))
        '2005/04/26 : begin
        For i = 0 To 1
            For j = 0 To 3
                If j < 2 Then
                    k = j
                Else
                    k = j + 1
                End If
                pb1(j) = beam_g_182(t_to_kn(resf(13 + 4 * i + j)))
                ' A shear ratio that is not above EPS, such as a position skipped in the check,
                ' prints without brackets.
                If pb1(j) = "" Or resf(30 + 4 * i + j) <= EPS Then '2006/02/20
                Else
                    num_out_22(resf(30 + 4 * i + j), buf) '2005/04/26
                    pb1(j) = pb1(j) & "(" & buf & ")" '2005/04/26
                End If
            Next j
            If i = 0 Then
                buf = "QL(検定)" '2005/04/26
            Else
                buf = "QS(検定)" '2005/04/26
            End If
            pr_print4(g, pa2, 9.0 + i, 2.0, buf, 11.0, pb1(0), 24.0, pb1(1), 50.0, pb1(2))
            pr_print1(g, pa2, 9.0 + i, 63.0, pb1(3))
        Next i
        pb1(0) = "スラブ断面: "
        pb1(1) = "B = " & float_to_str(datf1(3), 0) & "mm"
        pb1(2) = ", t = " & float_to_str(datf1(4), 0) & "mm"
        If datf1(5) > 0.01 Then
            pb1(3) = ", t' = " & float_to_str(datf1(5), 0) & "mm"
        Else
            pb1(3) = "" '2006/02/20
        End If
        ' Adding EPS before Int stops a stored strength just below a whole number from printing
        ' one lower.
        pb1(4) = " (Fc" & Format(Int(datf1(DnOld) + EPS), "####") & ")"
        pr_print1(g, pa2, 11.0, 2.0, pb1(0) & pb1(1) & pb1(2) & pb1(3) & pb1(4)) '2005/04/26
        pb1(0) = "鉄筋: " & Format(dati(12), "###") & "-" & bar_c(dati(11))
        ' Each grade line jumps to l4, which is also the next line. An unknown grade adds no grade
        ' text, and an index beyond bar_c cannot be printed.
        If dati(14) = 0 Then pb1(0) = pb1(0) & "(SD295)" : GoTo l4
        If dati(14) = 1 Then pb1(0) = pb1(0) & "(SD345)" : GoTo l4
        If dati(14) = 2 Then pb1(0) = pb1(0) & "(SD390)" : GoTo l4
l4:     '2005/04/26 : end
        pb1(0) = pb1(0) & " → ra = " & float_to_str(100.0# * resf(48), 1) '2005/04/26 '2006/01/06
        pb1(1) = ", 必要スタッド本数 " & Format(dati(SnOld), "####") & "-" & Format(dati(13), "##") & "φ" '2005/04/26
        num_out_41(t_to_kn(resf(49)), buf) '2005/04/26
        pb1(1) = pb1(1) & " (qs = " & Trim(buf) & ")" '2005/08/31
        pr_print1(g, pa2, 12.0, 2.0, pb1(0) & pb1(1))
        num_out_22(datf1(0), buf)
        pb1(0) = "スパン長: " & Trim(buf) & "m" & ", " '2006/01/17
        '2005/11/26 : begin
        pb1(2) = "ウェブの曲げ耐力：" '2005/04/26
        If dati(9) = 0 Then
            pb1(3) = "考慮"
        Else
            pb1(3) = "無視"
        End If
        pb1(4) = ", 継手部の断面欠損: " '2005/04/26
        If dati(10) = 0 Then

            pb1(4) = pb1(4) & "あり(" & blt_c(opt(4)) & ")" '2006/01/01
        Else
            pb1(4) = pb1(4) & "なし"
        End If
        pr_print1(g, pa2, 13.0, 2.0, pb1(0) & pb1(2) & pb1(3) & pb1(4)) '2005/04/26
        pb1(0) = "ウェブの有効率:" '2005/04/26
        ' The same datf1(13)>2 threshold that sets m7 in the check decides whether the scallop
        ' text replaces the end efficiency.
        If datf1(13) < 2 Then '2006/03/14
            num_out_22(datf1(14), buf)
        Else
            buf = " 35mmのスカラップを考慮"
        End If
        pb1(1) = buf & "(端部) " '2006/02/20
        num_out_22(datf1(SnOld), buf)
        pb1(2) = buf & "(継手部)"
        pr_print1(g, pa2, 14.0, 2.0, pb1(0) & pb1(1) & pb1(2)) '2006/02/20
        '2005/08/31 : end
        pb1(0) = "使用鋼材: "
        pb1(1) = stl_c(opt(0))
        If opt(6) = 0 Then '2006/02/27
            pb1(3) = ""
        Else
            pb1(3) = " 短期扱い"
        End If
        ' Shape code 4 at the left end prints one steel material; any other code prints both the
        ' end and the centre materials.
        If dati(0) = 4 Then '2006/02/27
            pr_print1(g, pa2, 15.0, 2.0, pb1(0) & pb1(1) & pb1(3)) '2006/02/27
        Else
            pb1(1) = pb1(1) & "(端部), " '2006/02/27
            pb1(2) = stl_c(opt(5)) & "(中央)" '2007/02/03
            pr_print1(g, pa2, 15.0, 2.0, pb1(0) & pb1(1) & pb1(2) & pb1(3)) '2006/02/20
        End If
        '2005/04/26 : end

        pr_line(g, 0, 4.0 * line_h, pr_xw * chrx, 4.0 * line_h, 0, 1) '2006/01/07
        ' The horizontal rules fall between the text rows set above; the vertical rules split the
        ' heading column and the five position columns at intervals of 13 characters.
        pr_line(g, 0, 6.0 * line_h, pr_xw * chrx, 6.0 * line_h, 0, 1) '2006/01/07
        pr_line(g, 0, 7.0 * line_h, pr_xw * chrx, 7.0 * line_h, 0, 1) '2006/01/07
        pr_line(g, 0, 9.0 * line_h, pr_xw * chrx, 9.0 * line_h, 0, 1) '2006/01/07
        pr_line(g, 0, 11.0 * line_h, pr_xw * chrx, 11.0 * line_h, 0, 1) '2006/02/20
        pr_line(g, 0, 13.0 * line_h, pr_xw * chrx, 13.0 * line_h, 0, 1) '2006/02/20
        pr_line(g, 12.0 * chrx, 3.0 * line_h, pr_xw * chrx, 3.0 * line_h, 0, 1)
        pr_line(g, 12.0 * chrx, 1.0 * line_h, 12.0 * chrx, 11.0 * line_h, 0, 1)
        For i = 0 To 3
            pr_line(g, (25 + 13 * i) * chrx, 3.0 * line_h, (25 + 13 * i) * chrx, 11.0 * line_h, 0, 1)
        Next i
        pa2.Dispose()
    End Sub
    ''' <summary>
    ''' Formats the magnitude of w, so negative moments print without their sign.
    ''' </summary>
    Private Function beam_g_182(ByVal w As Single) As String '2005/04/26
        Dim buf As String
        num_out_60(Math.Abs(w), buf) '2005/04/26
        beam_g_182 = buf
    End Function
    '*********************************************************************
    '＊Fucntion : XML形式でデータを出力する                               
    '*********************************************************************
    Public Sub beam_g_190()
        ' Writes every record as a Record element under the root tag. If asked, it then builds an
        ' HTML file from the XML and a stylesheet.
        Dim pi_wrk As Integer, i As Integer
        Dim datf10(17) As Single, pa26(2, 7) As Single, pi26() As Integer, po7() As Integer
        Dim pr54(Rn) As Single
        Dim title As String, rec_title As String
        Dim xsl_name As String, xsl_sheet As String, xml As String, htm As String
        pi26 = New Integer(17) {}
        po7 = New Integer(6) {}
        xml = XmlFileName
        title = XmlRootName

        FileOpen(2, xml, OpenMode.Output)
        PutDeclare()
        PutTagOpen(title, "", -1)
        ' Records that beam_g_ref does not report as read are left out of the XML.
        For i = 1 To counter
            pi_wrk = beam_g_ref(datf10, pa26, pi26, po7, pr54, rec_title, i)
            If pi_wrk > 0 Then
                PutTagOpen("Record", "", 0)
                beam_g_191(datf10, pa26, pi26, po7, pr54, rec_title)
                PutTagClose("Record", 0)
            End If
        Next i
        PutTagClose(title, -1)
        FileClose(2)
        ' The sample stylesheet name depends on job_id. If it is missing, the XML stays written,
        ' but no HTML is made.
        If bMakeHtm Then
            htm = HtmFileName
            If bSampleXsl Then
                xsl_name = "Sample_S" & Format(job_id, "00") & ".Xsl"
                xsl_sheet = xsl_path & "\" & xsl_name
                If File.Exists(xsl_sheet) = False Then '2007/02/15
                    err_200("スタイルシート " & xsl_name & _
                        " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                xsl_sheet = XslFileName
            End If
            ExportHtm(xml, xsl_sheet, htm)
        End If
    End Sub
    ''' <summary>
    ''' Writes one record's elements. The names used here are the ones beam_g_201 matches when
    ''' reading, so renaming one side breaks the round trip.
    ''' </summary>
    Public Sub beam_g_191(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal title As String)
        Dim buf As String, prp As String, ss As Integer, ss2 As Integer
        Dim i As Integer, j As Integer, kk2 As Integer
        Dim sh() As Single, bd() As Single, buf1() As String, buf2() As String
        bd = New Single(6) {}
        sh = New Single(7) {} '2006/01/06
        buf1 = New String(4) {}
        buf2 = New String(2) {}
        buf1(0) = "左端" '2006/01/17
        buf1(1) = "左継手" '2006/01/17
        buf1(2) = "中央" '2006/01/17
        buf1(3) = "右継手" '2006/01/17
        buf1(4) = "右端" '2006/01/17
        PutElement("Name", "", title, 1, 0)
        For i = 0 To 2
            ' dati(i) must lie within 0-4 to index DATA_TO_SNUM.
            kk2 = DATA_TO_SNUM(dati(i))
            If dati(i) < 3 Then
                stl_shp(dati(3 + i), sh, bd)
                For j = 0 To 3
                    datf2(i, 4 + j) = sh(j)
                Next j
            End If
            For j = 0 To 7
                sh(j) = datf2(i, j)
            Next j
            prn_stl(kk2, sh, -1, buf)
            buf2(i) = buf
        Next i

        ' A joint with no length gets Status 0, and its values are not written.
        For i = 0 To 4
            If i = 1 And datf1(1) < EPS Then
                ss = 0
            ElseIf i = 3 And datf1(2) < EPS Then
                ss = 0
            Else
                ss = 1
            End If
            prp = MakeStrProp("Status", ss)
            prp = prp & _
                    MakeStrProp("Name", buf1(i))
            PutTagOpen("Place", prp, 1)
            If ss > 0 Then
                ' ss2 picks the member shown: the left end, the right end, or the centre member
                ' for the centre and both joints.
                If i = 0 Then
                    ss2 = 0
                ElseIf i = 4 Then
                    ss2 = 2
                Else
                    ss2 = 1
                End If

                prp = MakeStrProp("ID", dati(ss2))
                PutElement("部材", prp, buf2(ss2), 2, 0)
                PutElement("Zc", "", float_to_int_to_str(resf(38 + i)), 2, 0)
                PutElement("Zt", "", float_to_int_to_str(resf(43 + i)), 2, 0)
                PutElement("In", "", float_to_int_to_str(resf(50 + i)), 2, 0)
                PutElement("ML", "", float_to_int_to_str(t_to_kn(resf(i))), 2, 0)
                num_out_22(resf(21 + i), buf)
                PutElement("検定比ML", "", buf, 2, 0)
                If i = 2 Then
                    buf = "0" '2006/01/07
                    PutElement("ME", "", "0", 2, 0)
                    PutElement("MS", "", "0", 2, 0)
                    PutElement("検定比MS", "", "0", 2, 0)
                    PutElement("QL", "", "0", 2, 0)
                    PutElement("QS", "", "0", 2, 0)
                    PutElement("検定比QL", "", "0", 2, 0)
                    PutElement("検定比QS", "", "0", 2, 0)
                Else
                    ' Places 0-4 map onto the four-slot arrays by dropping the centre. For
                    ' example, the right joint (i=3) uses ME resf(7), MS resf(11) and ratio
                    ' resf(28).
                    If i < 2 Then
                        kk2 = 0
                    Else
                        kk2 = -1
                    End If
                    ' Moments and shears go through t_to_kn, so the exported values are in the
                    ' units that beam_g_201 stores directly in datf1.
                    PutElement("ME", "", float_to_int_to_str(t_to_kn(resf(5 + kk2 + i))), 2, 0)
                    PutElement("MS", "", float_to_int_to_str(t_to_kn(resf(9 + kk2 + i))), 2, 0)
                    num_out_22(resf(MAX_RESF + kk2 + i), buf)
                    PutElement("検定比MS", "", buf, 2, 0)
                    PutElement("QL", "", float_to_int_to_str(t_to_kn(resf(13 + kk2 + i))), 2, 0)
                    num_out_22(resf(30 + kk2 + i), buf)
                    PutElement("検定比QL", "", buf, 2, 0)
                    PutElement("QS", "", float_to_int_to_str(t_to_kn(resf(17 + kk2 + i))), 2, 0)
                    num_out_22(resf(34 + kk2 + i), buf)
                    PutElement("検定比QS", "", buf, 2, 0)
                End If
            End If
            PutTagClose("Place", 1)
        Next i
        num_out_22(datf1(0), buf)
        PutElement("L", "", buf, 1, 0)
        num_out_22(datf1(1), buf) '2005/04/26
        PutElement("継手長-左", "", buf, 1, 0)
        num_out_22(datf1(2), buf) '2005/04/26
        PutElement("継手長-右", "", buf, 1, 0)
        PutElement("鉄骨材料-端部", MakeStrProp("ID", opt(0)), stl_c(opt(0)), 1, 0) '2006/01/06
        PutElement("鉄骨材料-中央", MakeStrProp("ID", opt(5)), stl_c(opt(5)), 1, 0) '2007/02/02

        ' Web efficiencies are exported as 0 when the web is ignored.
        If dati(9) = 0 Then '2005/11/26
            num_out_22(datf1(14), buf)
            PutElement("ウェブの有効率-端部", "", buf, 1, 0)
            num_out_22(datf1(SnOld), buf)
            PutElement("ウェブの有効率-継手部", "", buf, 1, 0)
        Else '2005/11/26
            buf = "0" '2006/01/07
            PutElement("ウェブの有効率-端部", "", buf, 1, 0)
            PutElement("ウェブの有効率-継手部", "", buf, 1, 0)
        End If '2005/11/26
        ' With section loss on, the hole list index and the hole size are attributes, and the hole
        ' name is the text; otherwise ID is -1 and the text is empty.
        If dati(10) = 0 Then '2005/11/26
            prp = MakeStrProp("ID", opt(4))
            prp = prp & MakeStrProp("穴径", Format(datf1(17), "#0.00"))
            buf = blt_c(opt(4))
        Else
            prp = MakeStrProp("ID", "-1")
            buf = ""
        End If
        PutElement("継手部の断面欠損", prp, buf, 1, 0) '2006/02/20
        prp = MakeStrProp("ID", opt(6)) '2006/01/01
        PutElement("短期扱い", prp, "", 1, 0) '2006/01/01
        PutElement("コンクリート材料", "", "Fc" & Format(Int(datf1(DnOld) + EPS), "####"), 1, 0)
        PutElement("B", "", float_to_int_to_str(datf1(3)), 1, 0)
        PutElement("t", "", float_to_int_to_str(datf1(4)), 1, 0)
        PutElement("td", "", float_to_int_to_str(datf1(5)), 1, 0)
        PutElement("鉄筋", "", Format(dati(12), "###") & "-" & bar_c(dati(11)), 1, 0)
        PutElement("ra", "", float_to_int_to_str(100.0# * resf(48)), 1, 0)
        Select Case dati(14)
            Case 0
                buf = "SD295"
            Case 1
                buf = "SD345"
            Case 2
                buf = "SD390" '2005/04/26
        End Select
        PutElement("鉄筋材料", "", buf, 1, 0) '2006/02/20
        buf = Format(dati(SnOld), "####") & "-" & Format(dati(13), "##") & "φ" '2005/04/26
        PutElement("必要スタッド本数", "", buf, 1, 0) '2006/02/20
        num_out_41(t_to_kn(resf(49)), buf) '2005/04/26
        PutElement("qs", "", buf, 1, 0)
    End Sub
    '＊Function : XML形式のデータからStudsのデータを出力する                               
    '*********************************************************************
    Public Function beam_g_200() As Integer '2006/02/20
        ' Imports Record elements from XmlFileName into a fresh work file and returns how many
        ' were stored. The old work file is kept in FilTmp until the import succeeds.
        Dim pi_wrk As Integer
        Dim datf10(17) As Single, pa26(2, 7) As Single, pi26() As Integer, po7() As Integer
        Dim pr54(Rn) As Single
        Dim counter As Integer, r2 As XmlTextReader
        Dim title As String '2006/02/20
        pi26 = New Integer(17) {}
        po7 = New Integer(6) {}
        counter = 0 '2006/02/20
        r2 = New XmlTextReader(XmlFileName) '2006/02/20
        ' No external resource named in the XML is fetched while reading.
        r2.XmlResolver = Nothing
        ' The work file is moved aside, so records are written starting from number 1.
        If File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If
        Try
            While r2.Read
                If r2.NodeType = XmlNodeType.Element Then
                    If r2.Name = "Record" Then
                        beam_g_init(datf10, pa26, pi26, po7, pr54, title)
                        ' Each Record starts from beam_g_init defaults, so fields missing from the
                        ' XML keep those values.
                        pi_wrk = beam_g_201(datf10, pa26, pi26, po7, pr54, title, r2)
                        If pi_wrk > 0 Then
                            counter = counter + 1
                            ' flag=1 stores the record without running the check, leaving resf at
                            ' the zeros set by beam_g_init.
                            beam_g_170(datf10, pa26, pi26, po7, pr54, title, counter, 1)
                        End If
                    End If
                End If
            End While
        Catch
            ' Any exception discards the whole import, even if some records were already written.
            counter = 0
        End Try

        r2.Close()
        ' When nothing was imported, the user is told and the old work file is copied back; the
        ' temporary copy is then deleted in either case.
        If counter = 0 Then
            err_100(80, 0)
            If File.Exists(FilTmp) Then '2007/02/01
                FileCopy(FilTmp, FilWrk)
            End If
        End If
        If File.Exists(FilTmp) Then File.Delete(FilTmp)
        Return counter
    End Function
    ''' <summary>
    ''' Reads elements until the matching Record end tag and returns 1 there. If the stream ends
    ''' first, it returns 0. ename keeps the last element opened, so each text node is assigned to
    ''' that element.
    ''' </summary>
    Private Function beam_g_201(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef title As String, ByRef reader As XmlTextReader) As Integer
        Dim vbuf1 As String, vbuf2 As String, n1 As Integer, n2 As Integer
        Dim nn As Integer, ename As String, buf As String
        Dim sh(7) As Single, j As Integer
        Dim bd() As Single, i_place As Integer
        bd = New Single(5) {}
        Try
            ' Only the left end, centre and right end set i_place; the joint places get -1, so
            ' their values are ignored.
            i_place = -1
            While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    ename = reader.Name
                    Select Case ename
                        Case "鉄骨材料-端部"
                            opt(0) = GetIntAttr(reader, "ID")
                        Case "鉄骨材料-中央"
                            opt(5) = GetIntAttr(reader, "ID") '2007/02/02
                        Case "短期扱い"
                            opt(6) = GetIntAttr(reader, "ID") '2006/01/01
                        Case "継手部の断面欠損"
                            datf1(17) = GetFloatAttr(reader, "穴径")
                        Case "Place"
                            vbuf1 = GetStrAttr(reader, "Name")
                            If vbuf1 = "左端" Then
                                i_place = 0
                            ElseIf vbuf1 = "中央" Then
                                i_place = 1
                            ElseIf vbuf1 = "右端" Then
                                i_place = 2
                            Else
                                i_place = -1
                            End If
                    End Select
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    ' Values are stored as read; beam_g_150 converts moments and shears with
                    ' kn_to_t later.
                    vbuf1 = reader.Value
                    Select Case ename
                        Case "Name"
                            title = vbuf1
                        Case "L"
                            datf1(0) = str_to_float(vbuf1)
                        Case "継手長-左"
                            datf1(1) = str_to_float(vbuf1)
                        Case "継手長-右"
                            datf1(2) = str_to_float(vbuf1)
                        Case "ウェブの有効率-端部"
                            datf1(14) = str_to_float(vbuf1)
                        Case "ウェブの有効率-継手部"
                            datf1(SnOld) = str_to_float(vbuf1)
                        Case "継手部の断面欠損"
                            opt(4) = get_list_index(vbuf1, blt_c, 4)
                        Case "コンクリート材料"
                            get_concrete_data(vbuf1, n1, datf1(DnOld))
                        Case "B"
                            datf1(3) = str_to_float(vbuf1)
                        Case "t"
                            datf1(4) = str_to_float(vbuf1)
                        Case "td"
                            datf1(5) = str_to_float(vbuf1)
                        Case "鉄筋"
                            ' The text "count-name" sets the bar count dati(12) and the bar index
                            ' dati(11) found in bar_c.
                            get_bar_data1(vbuf1, bar_c, 5, dati(12), n2, dati(11))
                        Case "鉄筋材料"
                            If vbuf1 = "SD295" Then
                                dati(14) = 0
                            ElseIf vbuf1 = "SD345" Then
                                dati(14) = 1
                            ElseIf vbuf1 = "SD390" Then
                                dati(14) = 2
                            End If
                        Case "必要スタッド本数"
                            ' The text "count-diameterφ" is split at "-" and then at "φ"; if there
                            ' is no "-", both the stud count and the diameter keep their defaults.
                            get_sub_string(vbuf1, "-", vbuf1, buf, n1)
                            If n1 > 0 Then
                                dati(SnOld) = str_to_int(vbuf1, 0)
                                vbuf1 = buf
                                get_sub_string(vbuf1, "φ", vbuf1, buf, n2)
                                If n2 > 0 Then dati(13) = str_to_int(vbuf1, 0)
                            End If
                        Case "部材"

                            If i_place <> -1 Then
                                get_stl_memb(vbuf1, n1, n2, sh, 0)

                                ' The shape number from the text is mapped back to a code through
                                ' DATA_TO_SNUM. A number that matches no entry leaves the earlier
                                ' code, while the list index and sizes are still replaced.
                                dati(3 + i_place) = n2
                                For j = 0 To 4
                                    If n1 = DATA_TO_SNUM(j) Then
                                        dati(i_place) = j
                                        Exit For
                                    End If
                                Next j


                                For j = 0 To 7
                                    datf2(i_place, j) = sh(j)
                                Next j
                            End If
                        Case "ML"
                            If i_place <> -1 Then
                                datf1(6 + i_place) = str_to_float(vbuf1)
                                ' The centre ML was exported as resf(2), which is -sh(7), so it is
                                ' negated back to the stored sign.
                                If i_place = 1 Then
                                    datf1(6 + i_place) = datf1(6 + i_place) * -1.0#
                                End If
                            End If
                        Case "ME"
                            If i_place = 0 Then
                                datf1(9) = str_to_float(vbuf1)
                            ElseIf i_place = 2 Then
                                datf1(10) = str_to_float(vbuf1)
                            End If
                        Case "QL"
                            If i_place = 0 Then
                                datf1(11) = str_to_float(vbuf1)
                            ElseIf i_place = 2 Then
                                datf1(12) = str_to_float(vbuf1)
                            End If
                    End Select
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    Select Case reader.Name
                        Case "Place"
                            i_place = -1
                        Case "Record"
                            nn = 1
                            Exit While
                    End Select
                End If
            End While
        Catch
            ' The read error is shown here, then rethrown, so beam_g_200's Catch abandons the
            ' whole import.
            err_100(81, 0)
            Throw
        End Try
        Return nn
    End Function
    Public Function beam_g_300(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal title As String) As Integer
        ' Imports beams from a text file of three-line groups: a title, then a line of six values
        ' and a line of up to three values. It returns the count stored and restores the old work
        ' file when none are stored.
        Dim buf1 As String, buf2 As String
        Dim ff1() As Single, ff2() As Single
        Dim i As Integer, counter As Integer
        Dim v1() As Integer, v2() As Integer
        Dim FilTmp As String
        counter = 0
        ff1 = New Single(5) {}
        ff2 = New Single(5) {}

        ' This FilTmp is local, so the temporary name here is always the work file name plus
        ' ".Tmp".
        FilTmp = FilWrk & ".Tmp"
        If File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If
        v1 = New Integer(5) {}
        v2 = New Integer(5) {}


        v1(0) = 6 : v1(1) = 7 : v1(2) = 8 : v1(3) = 11 : v1(4) = 12 : v1(5) = 0
        v2(0) = 9 : v2(1) = -1 : v2(2) = 10 : v2(3) = -1 : v2(4) = -1 : v2(5) = -1
        ' Defaults are set once, before the loop, so each record changes only the mapped fields
        ' and keeps everything else from the record before it.
        beam_g_init(datf1, datf2, dati, opt, resf, title)
        Try
            FileOpen(2, TxtFileName, OpenMode.Input)
            While Not EOF(2)
                ' A final group with fewer than three lines makes LineInput fail at end of file,
                ' which lands in the Catch and discards the import.
                title = LineInput(2)
                buf1 = LineInput(2)
                buf2 = LineInput(2)
                line_to_val(buf1, 5, ff1)
                line_to_val(buf2, 5, ff2)
                For i = 0 To 5
                    If v1(i) <> -1 Then datf1(v1(i)) = ff1(i)
                    If v2(i) <> -1 Then datf1(v2(i)) = ff2(i)
                Next i
                counter = counter + 1
                beam_g_170(datf1, datf2, dati, opt, resf, title, counter, 1)
            End While
            If counter = 0 Then err_100(80, 0)
        Catch
            err_200("ファイル読込み中にエラーが発生しました", 0)
            counter = 0
        Finally
            FileClose(2)
        End Try
        ' The backup is restored only when nothing was stored.
        If counter = 0 And File.Exists(FilTmp) Then FileCopy(FilTmp, FilWrk)
        If File.Exists(FilTmp) Then File.Delete(FilTmp)
        Return counter
    End Function
    Public Sub beam_g_pdf()
        ' Sets up a PDF document and prints pages by calling beam_g_180 until it returns 0,
        ' starting a new page after each call that returns a record number.
        pr_page_count = 1
        pr_data_count = 1
        pdf_init()
        ' A layout with no columns or rows yields no pages, and the counters are reset to 0.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0 : pr_data_count = 0
            Exit Sub
        End If
        ' _pdf is 1 while pages are drawn with no Graphics object, and is cleared before saving.
        _pdf = 1
        While True
            pr_data_count = beam_g_180(Nothing) '2005/04/26
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit While
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        End While
        _pdf = 0
        _c1pdf.Save(PdfFileName)
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    Public Sub load_prn_style()
        ' Opens the print style dialog modally; the active form's position is stored in cur_left
        ' and cur_top first.
        Dim pprint As frmPrnStyle
        Dim frm As Form
        frm = System.Windows.Forms.Form.ActiveForm
        pprint = New frmPrnStyle
        cur_left = frm.Left : cur_top = frm.Top
        pprint.ShowDialog()
        pprint.Dispose()
    End Sub
    Public Function load_print_data() As Integer
        Dim pprint As frmPrnData
        Dim frm As Form
        ' The same pattern is used by each loader below: record the active form's position, show
        ' the dialog modally, dispose it, and return 1 only when it closes with OK.
        frm = System.Windows.Forms.Form.ActiveForm
        pprint = New frmPrnData
        cur_left = frm.Left : cur_top = frm.Top
        load_print_data = 0
        If pprint.ShowDialog() = DialogResult.OK Then
            load_print_data = 1
        End If
        pprint.Dispose()
    End Function
    Public Function load_title() As Integer
        Dim title As frmTitle
        Dim frm As Form
        frm = System.Windows.Forms.Form.ActiveForm
        title = New frmTitle
        cur_left = frm.Left : cur_top = frm.Top
        load_title = 0
        If title.ShowDialog() = DialogResult.OK Then
            load_title = 1
        End If
        title.Dispose()
    End Function
    Public Function load_delete() As Integer
        Dim del As frmDelete
        Dim frm As Form
        frm = System.Windows.Forms.Form.ActiveForm
        del = New frmDelete
        cur_left = frm.Left : cur_top = frm.Top
        load_delete = 0
        If del.ShowDialog() = DialogResult.OK Then
            load_delete = 1
        End If
        del.Dispose()
    End Function
    Public Function load_sort() As Integer
        Dim sort As frmSort
        Dim frm As Form
        frm = System.Windows.Forms.Form.ActiveForm
        sort = New frmSort
        cur_left = frm.Left : cur_top = frm.Top
        load_sort = 0
        If sort.ShowDialog() = DialogResult.OK Then
            load_sort = 1
        End If
        sort.Dispose()
    End Function
    Public Sub load_jis()
        Dim pmat As frmMatJis
        Dim frm As Form
        frm = System.Windows.Forms.Form.ActiveForm
        pmat = New frmMatJis
        cur_left = frm.Left : cur_top = frm.Top
        pmat.ShowDialog()
        pmat.Dispose()
    End Sub
    Public Function load_exp_xml() As Integer
        Dim txml As frmExpXml '2006/08/26
        Dim frm As Form '2006/08/26
        frm = System.Windows.Forms.Form.ActiveForm '2006/08/26
        txml = New frmExpXml
        cur_left = frm.Left : cur_top = frm.Top
        load_exp_xml = 0
        If txml.ShowDialog() = DialogResult.OK Then
            load_exp_xml = 1
        End If
        txml.Dispose()
    End Function
End Module
