''' <summary>
''' Runs checks of a column with a base plate and anchor bolts in two directions, X and Y, and
''' carries each record through calculation, the binary work file, printout, PDF and XML. col_150
''' validates and scales one record. It then calls col_151 for the steel member terms, col_152 for
''' capacities and base plate moment ratios, and col_153 for shear, leaving everything in resf.
''' col_170 and col_ref write and read the same fixed-size record layout in FilWrk, and the print,
''' PDF and XML routines read records back through col_ref. col_200 and col_201 rebuild records from
''' XML. Module fields such as con_use, bar_use, bar_ft and svf0 are shared between steps, so
''' ext_def must fill the tables first, and col_150 sets the fields before col_152 and col_153 read
''' them.
''' </summary>
Public Module Col

Public frmMain As frmCol

' Common Constants
Public Const Dn1 = 14
''' <summary>
''' Dn1 is the offset between the X block and the Y block of the datf arrays, so direction i reads
''' datf(i*Dn1 + n). It is also used as plain slot 14 of resf. Dn1max is the top index of datf1, so
''' a record holds 38 Singles there.
''' </summary>
Public Const Dn1max = 37
Public Const Dn1maxOld = 27
''' <summary>
''' Per-direction offset in dati1: X counts are in slots 0..5 and Y counts in 6..11. Much of the
''' code writes the literal 6 instead.
''' </summary>
Public Const Sn1 = 6
''' <summary>
''' Top index of dati1. It is also used as resf slot 11, which holds the axial value from the col_nm
''' search.
''' </summary>
Public Const Sn1max = 11
Public Const Sn2 = 5
''' <summary>
''' Top index of opt. It is also resf slot 15, the long-term axial shear term written by col_153.
''' </summary>
Public Const Optmax = 15
''' <summary>
''' Top column of resf, giving 36 result slots per direction.
''' </summary>
Public Const Rn = 35
''' <summary>
''' MAX_RESF sizes m_dsp to the 28 cells col_dsp fills. MAX_DATF is the top index of datf_ind.
''' </summary>
Public Const MAX_RESF = 27
Public Const MAX_DATF = 17
Public Const MAX_DATI = 5
''' <summary>
''' Inputs below UNT1 are treated as missing by the checks in col_150 and col_191.
''' </summary>
Private Const UNT1 As Single = 0.001
Private Const UNT2 As Single = 0.00001
''' <summary>
''' Offset between the long-term result block (resf slots 7..14) and the short-term block (17..24).
''' It is also used as plain index 10, the last entry of bar_d_c and bar_at and the top index of
''' kei_mat.
''' </summary>
Public Const LOAD_IND = 10
Private Const DATA_BYTE_OLD = 619
''' <summary>
''' Becomes datsize, so record n starts at byte (n-1)*datsize+1 of FilWrk.
''' </summary>
Private Const DATA_BYTE = 649


'Printer Control Parameters
Public bar_use, bar_use_s As Integer

''' <summary>
''' col_150 sets con_use to 10 times Fc, and col_152 takes one third and two thirds of it. dt_s
''' holds the scaled cover that bar_dtf starts from.
''' </summary>
Public con_use, dt_s As Single
Public con_mat As Integer

Public con_g As Single
Public stl_mat As Integer
Public b_act As Integer
Public n_qd As Single
Public load_case, snow_case As Integer

'Chart definition Controls
Public stl_f(Sn2) As Single
Public stl_40(Sn2) As Single
''' <summary>
''' bar_d_c is indexed by opt(6) and opt(7). bar_m_c is indexed through kei_mat(opt(6)).
''' </summary>
Public bar_m_c(3), bar_d_c(11) As String
Public stl_c(Sn2) As String
''' <summary>
''' bar_ft rows are chosen through kei_mat, with column 0 long-term and column 1 short-term;
''' set_bar_ft1 fills it. bar_at runs parallel to bar_d_c.
''' </summary>
Public bar_ft(3, 2), bar_at(11) As Single

Public kei(9), at_n(11) As String
Public kei_ft(9, 2) As Single

'Anchor bolt related
Public blt_n, htb_mat, blt_d, blt_p As Integer
Public blt_r(4) As Single
Public blt_h As Single
Public blt_c(4) As String
Public htb_c(2) As String


''' <summary>
''' Buffers exchanged with dialogs: svi1 holds kei_mat for frmMat1, and svi2 holds opt for
''' frmColSR1.
''' </summary>
Public svi1(11), svi2(Optmax) As Integer
''' <summary>
''' svf0 is written per direction by col_152 (B, D, both plate widths, cze(1) and the reduced
''' cze(1)). svf2 is a copy of resf for frmColSR1.
''' </summary>
Public svf0(1, Sn2), svf2(1, Rn) As Single
''' <summary>
''' Positions in datf12. col_150 reads entries 8..15 only.
''' </summary>
Public datf_ind(MAX_DATF) As Integer
''' <summary>
''' Text for each result cell, filled by col_dsp.
''' </summary>
Public m_dsp(MAX_RESF) As String

''' <summary>
''' If get_user_info returns False, the application exits without creating a form. Otherwise visual
''' styles are enabled before frmCol, the first window, is created.
''' </summary>
<STAThread()> _
Sub Main()
    If get_user_info() = False Then
        Application.Exit()
    Else
        Application.EnableVisualStyles()
        Application.Run(New frmCol)
    End If
End Sub

''' <summary>
''' Fills the lookup tables and module defaults, so it must run before col_150, col_181 or col_191
''' read bar_d_c, bar_at or datf_ind. bar_d_c and bar_at are parallel: index n gives both the label
''' and the value col_152 and col_153 multiply by bar counts.
''' </summary>
Sub ext_def()
    'Main Extended file definition

    ' Bar Charistic Value group
    bar_m_c(0) = "SD295"
    bar_m_c(1) = "SD345"
    bar_m_c(2) = "SD390"
    bar_m_c(3) = "SD490"
    'bar diameter group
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
    bar_d_c(LOAD_IND) = "D41"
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
    bar_at(LOAD_IND) = 13.4

    stl_def()

    set_h_list()

    'Index of datf12
    datf_ind(0) = 0
    datf_ind(1) = 1
    datf_ind(2) = 14
    datf_ind(3) = 15
    datf_ind(4) = 3
    datf_ind(5) = 17
    datf_ind(6) = 4
    datf_ind(7) = 18
    datf_ind(8) = 5
    datf_ind(9) = 19
    datf_ind(10) = 6
    datf_ind(11) = 20
    datf_ind(12) = 7
    datf_ind(13) = 21
    datf_ind(14) = 8
    datf_ind(15) = 22
    datf_ind(16) = 13
    datf_ind(MAX_DATF) = 27


    ' Defaults only. con_use is replaced by 10*Fc inside col_150 before any capacity step, and
    ' datsize fixes the record stride in FilWrk.
    con_use = 21
    con_g = 24
    con_mat = 0
    counter = 0
    current = 0
    mode = 0
    t_count = 0
    datsize = DATA_BYTE
    datsize_old = DATA_BYTE_OLD
    cur_name = ""
    cur_path = ""
    pr_xw = 82
    pr_yw = 22
    MainFormWidth = 592
    MainFormHeight = 504
    PicScale = 0.74

    get_file_name()
End Sub

''' <summary>
''' Checks and computes one record, returning 1 on success. Every early exit keeps the 0 set at the
''' start. datf10 and dati1 are changed in the caller (direction copy, count floors, circular
''' unification), but unit scaling happens only on the copy datf12. Results land in resf.
''' </summary>
Function col_150(ByRef datf10() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByVal kei_mat() As Integer) As Integer

    Dim datf12() As Single, i, j, flg, sd1, sb1, min1, stl, sd, sb As Integer, wk1(1, 3) As Single
    Dim r_gegw(1, 6) As Single
    Dim b_ct(1, 6) As Single

    ' Sized to Dn1max so that indices 0..37 match datf10.
    ReDim datf12(Dn1max)
    col_150 = 0

    ' With both directions switched off, the message is shown and 0 returned.
    If opt(1) + opt(2) = 0 Then
        err_200("両方向とも「計算しない」となっています", 0)
        col_150 = 0
        Exit Function
    End If


    'Y方向の入力が無いとき
    If opt(1) = 1 Then
        ' When X is on (opt(1)=1), Y takes X's section with B and D crossed (slot 14 gets slot 1,
        ' slot 15 gets slot 0) plus X's NL in slot 17. The reverse copy runs only when opt(1) is
        ' not 1. With col_init's defaults both flags are 1, so the first copy runs.
        datf10(Dn1) = datf10(1)
        datf10(15) = datf10(0)
        datf10(17) = datf10(3)

        'X方向の入力が無いとき
    ElseIf opt(2) = 1 Then
        datf10(1) = datf10(Dn1)
        datf10(0) = datf10(15)
        datf10(3) = datf10(17)

    End If

    'Duplicate and change units
    For j = 0 To Dn1max
        datf12(j) = datf10(j)
    Next

    ' Scales the section sizes (0, 1, 14, 15), plate widths (9, 23), bolt spacings (10, 24) and
    ' cover (29) by 0.1. The printout labels these in mm, so 600 becomes 60 for the formulas
    ' below.
    For i = 0 To 1
        datf12(i) = 0.1 * datf12(i)
        datf12(Dn1 + i) = 0.1 * datf12(Dn1 + i)
        datf12(9 + i) = 0.1 * datf12(9 + i)
        datf12(23 + i) = 0.1 * datf12(23 + i)
    Next

    datf12(29) = 0.1 * datf12(29)

    ' Takes the absolute value of ML, ME, QL and QE in both directions. NL and NE keep their sign
    ' for the NS+ and NS- combinations.
    For i = 8 To 15
        datf12(datf_ind(i)) = System.Math.Abs(datf12(datf_ind(i)))
    Next


    'Initialize Output Data
    For i = 0 To 1
        For j = 0 To Rn
            resf(i, j) = 0
        Next
    Next
    'Directional use check
    ud(0) = opt(0)
    ' ud(i) becomes the shape code opt(0) (0 rectangular, 1 circular, as the bar unification below
    ' shows) or -1 when the direction is off. The result loops in col_152, col_153 and the
    ' printers skip directions with -1.
    ud(1) = opt(0)
    If opt(1) = 0 Then ud(0) = -1
    If opt(2) = 0 Then ud(1) = -1

    'Input data check
    flg = 0
    ' flg keeps the failing check, mapped to messages below: 1 section size, 2 steel member size,
    ' 3 concrete strength, 4 base plate width, 5 bolt spacing, 6 bolt diameter. A rectangular
    ' direction needs both B and D at least UNT1; a circular one needs only D.
    For i = 0 To 1
        'コンクリート断面　nullable check
        If ud(i) = 0 Then
            If datf12(i * Dn1) < UNT1 Or datf12(i * Dn1 + 1) < UNT1 Then flg = 1
        ElseIf ud(i) = 1 Then
            If datf12(i * Dn1 + 1) < UNT1 Then flg = 1
        End If
        '鉄骨部材サイズ  nullable  check
        If flg = 0 And opt(4) < 5 Then
            ' The member check is skipped for X when opt(4) is 4 and for Y when opt(4) is 3, the
            ' same members col_151 is not run for. dati2 other than 3 needs a nonzero index in
            ' dati2(2+i); dati2 of 3 needs four dimensions of at least UNT1.
            If i = 0 And opt(4) = 4 Then Continue For
            If i = 1 And opt(4) = 3 Then Continue For
            If dati2(i) <> 3 Then
                If dati2(2 + i) = 0 Then flg = 2
            Else
                For j = 0 To 3
                    If datf2(i, j) < UNT1 Then flg = 2
                Next
            End If
        End If
    Next
    ' opt(4) 5 and 6 use one shared member in datf2 row 0, needing three and two dimensions. This
    ' check sits outside the flg = 0 guard, so its flg 2 also applies when flg was already set.
    If opt(4) = 5 Then
        If datf2(0, 0) < UNT1 Or datf2(0, 1) < UNT1 Or datf2(0, 2) < UNT1 Then flg = 2
    ElseIf opt(4) = 6 Then
        If datf2(0, 0) < UNT1 Or datf2(0, 1) < UNT1 Then flg = 2
    End If


    'コンクリート強度 nullable check
    If flg = 0 Then
        ' Tested in order, so only the first missing value is reported: Fc, then plate widths,
        ' then bolt spacings, then a positive bolt diameter opt(9).
        If datf12(28) < UNT1 Then
            flg = 3

        ElseIf datf12(9) < UNT1 Or datf12(23) < UNT1 Then
            flg = 4
        ElseIf datf12(10) < UNT1 Or datf12(24) < UNT1 Then
            flg = 5
        ElseIf opt(9) <= 0 Then
            flg = 6

        End If
    End If

    ' Shows the message for the first failing input; the function still returns the 0 set at the
    ' start.
    If flg > 0 Then
        Select Case flg
            Case 1
                err_300("コンクリート断面寸法")
            Case 2
                err_300("鉄骨部材サイズ")
            Case 3
                err_300("コンクリート強度")
            Case 4
                err_300("ベースプレートの幅")
            Case 5
                err_300("アンカーボルトの間隔")
            Case 6
                err_300("アンカーボルトの径")
        End Select

        Exit Function
    End If

    '鉄筋数の確保
    For i = 0 To 1
        ' Raises the counts in dati1 slots 0, 1, 6 and 7 to at least 2. Slots 0 and 6 are main
        ' bars and 1 and 7 anchor bolts in the XML layout. The change stays in the caller's array.
        If dati1(i * Sn1) < 2 Then dati1(i * Sn1) = 2
        If dati1(i * Sn1 + 1) < 2 Then dati1(i * Sn1 + 1) = 2
    Next

    '円形柱の場合鉄筋数の統一
    If opt(0) = 1 Then
        ' For a circular column, both main bar counts take the larger of the two; for example 6
        ' and 10 both become 10. If the larger is under 8, the message ends the check with 0.
        If dati1(0) > dati1(6) Then
            min1 = dati1(0)
        Else
            min1 = dati1(6)
        End If

        If min1 < 8 Then
            err_200("円形柱の最低鉄筋本数は8本です", 0)
            Exit Function
        Else
            dati1(0) = min1
            dati1(6) = min1
        End If
    End If

    'Set Force Data
    For i = 0 To 1
        For j = 0 To 6
            r_gegw(i, j) = 0
        Next
        ' r_gegw columns per direction are 0 NL, 1 NL+NE, 2 NL-NE, 3 ML, 4 ML+ME, 5 QL and 6
        ' QL+QE, taken from slots 3..8 as col_201 fills them. A switched-off direction stays zero.
        If ud(i) <> -1 Then
            r_gegw(i, 0) = datf12(i * Dn1 + 3)
            r_gegw(i, 1) = datf12(i * Dn1 + 3) + datf12(i * Dn1 + 4)
            r_gegw(i, 2) = datf12(i * Dn1 + 3) - datf12(i * Dn1 + 4)
            r_gegw(i, 3) = datf12(i * Dn1 + 5)
            r_gegw(i, 4) = datf12(i * Dn1 + 5) + datf12(i * Dn1 + 6)
            r_gegw(i, 5) = datf12(i * Dn1 + 7)
            r_gegw(i, 6) = datf12(i * Dn1 + 7) + datf12(i * Dn1 + 8)
            ' With opt(3)=0 and a length Lf in slot 13, the short-term moment becomes |ML+ME -
            ' QE*Lf|. For example, ML 10, ME 30, QE 20 and Lf 1.5 give |40 - 30| = 10.
            If opt(3) = 0 And datf12(i * Dn1 + 13) > UNT1 Then
                r_gegw(i, 4) = System.Math.Abs(r_gegw(i, 4) - datf12(i * Dn1 + 8) * datf12(i * Dn1 + 13))
            End If
        End If
        ' Every force passes through kn_to_t here. The t_to_kn loop at the end converts resf back.
        For j = 0 To 6
            r_gegw(i, j) = kn_to_t(r_gegw(i, j))
        Next
    Next

    'Set Base Force
    For i = 0 To 1
        ' Clears columns 0..4, the ones col_151 writes for each member.
        For j = 0 To 4
            b_ct(i, j) = 0
        Next
    Next
    '仮の断面名とデータを基にする。

    Call stl_def()
    'set up each structural memeber
    For flg = 0 To 1
        ' flg is reused as the direction index. The same members skipped in the input check are
        ' skipped here.
        If flg = 0 And opt(4) = 4 Then
            '何もしない
        ElseIf flg = 1 And opt(4) = 3 Then
        Else
            col_151(flg, datf12, datf2, dati2, opt, resf, b_ct)
        End If

    Next


    'Calculate Stresses
    'Static Stresses
    For i = 0 To 1
        For j = 0 To 3
            wk1(i, j) = 0
        Next
    Next

    ' bar_ft must be filled before col_152 and col_153 index it. With Fc 21, con_use becomes 210,
    ' so cze is 70 long-term and 140 short-term.
    set_bar_ft1(bar_ft, 0)
    con_use = datf12(28)

    con_use = 10 * con_use
    ' These module fields are read by bar_dtf, col_152 and col_153, so they must be set before
    ' those calls.
    dt_s = datf12(29)
    bar_use = opt(6)
    bar_use_s = opt(7)
    con_mat = opt(8)

    If col_152(datf12, dati1, opt, resf, ud, kei_mat, r_gegw, b_ct, wk1) = 0 Then Exit Function
    ' After col_152, wk1(0,0) and wk1(0,1) are X's B and D. The X plate width must not exceed D,
    ' and the Y width must not exceed B.
    If datf12(9) > wk1(0, 1) Or datf12(23) > wk1(0, 0) Then
        err_200("ベースプレートの幅がコンクリート断面より大きくなっています", 0)
        Exit Function

    End If

    Call col_153(datf12, dati1, opt, resf, ud, kei_mat, r_gegw, wk1)

    ' Puts the force combinations into slots 0..6 so the printers show them beside the capacities.
    For stl = 0 To 1
        For sd = 0 To 6
            resf(stl, sd) = r_gegw(stl, sd)
        Next
    Next

    ' Slots 0..26 (forces and capacities) go back through t_to_kn. The ratio slots 27 and up keep
    ' their values.
    For sd = 0 To 1
        For sb = 0 To 26
            resf(sd, sb) = t_to_kn(resf(sd, sb))
        Next
    Next

    col_150 = 1
End Function
''' <summary>
''' Fills wk0(xy, 0..4) for one direction: 0.1 times four member dimensions plus ksg(0) from the
''' section routine. Column 2 takes datf11(3) and column 3 takes datf11(2). col_152 reads columns 1,
''' 2 and 4 to reduce the concrete area.
''' </summary>
Private Sub col_151(ByVal xy As Integer, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati2() As Integer, ByVal opt() As Integer, ByRef resf(,) As Single, ByRef wk0(,) As Single)
    Dim datf11(4), ksg(6) As Single
    Dim i, j, k As Integer


    If opt(4) < 5 Then

        ' dati2 under 3 takes a catalog member through stl_shp at index dati2(2+xy). A value of 3
        ' uses entered dimensions through bh_ai, and larger values go through hp_ai.
        k = dati2(xy)
        If k < 3 Then
            Call stl_shp(dati2(2 + xy), datf11, ksg)
        ElseIf k = 3 Then
            For i = 0 To 4
                datf11(i) = datf2(xy, i)
            Next
            bh_ai(datf11, ksg)
        Else
            For i = 0 To 4
                datf11(i) = datf2(xy, i)
            Next
            Call hp_ai(datf11, ksg)
        End If
        ' And binds tighter than Or, so this means opt(4) 1 for Y or opt(4) 2 for X. That is the
        ' member col_181 prints with a T prefix, and its ksg(0) loses 0.01*datf11(1)*datf11(3).
        If opt(4) = 1 And xy = 1 Or opt(4) = 2 And xy = 0 Then
            ksg(0) = ksg(0) - 0.01 * datf11(1) * datf11(3)
        End If
        wk0(xy, 0) = 0.1 * datf11(0)
        wk0(xy, 1) = 0.1 * datf11(1)
        wk0(xy, 2) = 0.1 * datf11(3)
        wk0(xy, 3) = 0.1 * datf11(2)
        wk0(xy, 4) = ksg(0)
    ElseIf opt(4) = 5 Then
        ' opt(4) 5 takes one member from datf2 row 0 for both directions. Y swaps the first two
        ' dimensions so each direction sees its own orientation, and datf11(2) fills both columns
        ' 2 and 3.
        For i = 0 To 3
            datf11(i) = datf2(0, i)
        Next
        bx_ai(datf11, ksg)
        If xy = 0 Then
            wk0(xy, 0) = 0.1 * datf11(0)
            wk0(xy, 1) = 0.1 * datf11(1)
        Else
            wk0(xy, 0) = 0.1 * datf11(1)
            wk0(xy, 1) = 0.1 * datf11(0)
        End If
        wk0(xy, 2) = 0.1 * datf11(2)
        wk0(xy, 3) = 0.1 * datf11(2)
        wk0(xy, 4) = ksg(0)

    Else
        ' opt(4) 6 passes two dimensions through pi_ai. The first fills columns 0 and 1, the
        ' second columns 2 and 3.
        For i = 0 To 1
            datf11(i) = datf2(0, i)
        Next
        pi_ai(datf11, ksg)
        wk0(xy, 0) = 0.1 * datf11(0)
        wk0(xy, 1) = 0.1 * datf11(0)
        wk0(xy, 2) = 0.1 * datf11(1)
        wk0(xy, 3) = 0.1 * datf11(1)
        wk0(xy, 4) = ksg(0)

    End If
End Sub

''' <summary>
''' Computes long-term (j=0) and short-term (j=1) capacities in both directions, plus the base plate
''' moment ratios. It writes datf1(2), datf1(16) and wk1 through shared array references.
''' Returns 0, after its message, when a direction has no effective depth; otherwise 1.
''' </summary>
Private Function col_152(ByVal datf1() As Single, ByVal dati1() As Integer, ByVal opt() As Integer, ByRef resf(,) As Single, ByVal ud() As Integer, ByVal kei_mat() As Integer, ByVal stress(,) As Single, ByVal wk0(,) As Single, ByVal wk1(,) As Single) As Integer
    Dim j, k As Integer
    Dim cze(1) As Single
    Dim stf(1) As Single
    Dim stc(1) As Single
    Dim sgt, asts As Single
    Dim sa, syt, sya As Single
    Dim lef(1), asrk As Single

    ' col_dtf writes the bar depth into datf1 slots 2 and 16, so each wk1 row holds B, D and that
    ' depth dt.
    Call col_dtf(datf1)
    For j = 0 To 1
        For k = 0 To 2
            wk1(j, k) = datf1(Dn1 * j + k)
        Next
    Next

    For j = 0 To 1
        ' D - 2*dt must stay positive; for example, D 60 and dt 6.65 leave 46.7. A failure returns
        ' the default 0.
        If wk1(j, 1) - 2 * wk1(j, 2) < UNT1 Then
            err_200("柱の有効せいが確保できません", 0)
            Exit Function
        End If
    Next

    ' Index 0 is long-term and index 1 short-term. stf comes from bar_ft for the grade kei_mat
    ' assigns to bar_use; a fixed value replaces it when user_mat is 0 and bar_use is 6 or more.
    cze(0) = con_use / 3
    stf(0) = bar_ft(kei_mat(bar_use), 0)
    If user_mat = 0 And bar_use >= 6 Then
        If unit_si = 0 Or unit_conv = 0 Then
            stf(0) = 2000
        Else
            stf(0) = bar_si(6)
        End If

    End If
    cze(1) = 2 * con_use / 3
    stf(1) = bar_ft(kei_mat(bar_use), 1)

    ' The long-term bolt value is the short-term value divided by 1.5.
    stc(0) = 0.75 * stl_f(opt(10)) / 1.5
    stc(1) = 0.75 * stl_f(opt(10))

    ' One bolt area, 0.01*pi*d^2/4, times the bolts on a rectangle with dati1(1) and dati1(7) per
    ' side and corners counted once: 2*(nx+ny) - 4. For example, diameter 20 with 3 and 3 gives
    ' 3.1416 * 8 = 25.13.
    sgt = 0.01 * PI * opt(9) * opt(9) / 4
    sgt = sgt * (2 * (dati1(1) + dati1(7)) - 4)
    Dim d, d0, df, max_cn, max_cm, cn, cm As Single
    For k = 0 To 1
        If ud(k) <> -1 Then
            For j = 0 To 1
                ' Slots 7 and 17 hold sgt*stc. Slots 12 and 22 hold 0.01*sgt*stc times the bolt
                ' spacing in slot 10 or 24, divided by 4.
                resf(k, 7 + j * LOAD_IND) = sgt * stc(j)
                resf(k, 12 + j * LOAD_IND) = 0.01 * sgt * stc(j) * datf1(k * Dn1 + 10) / 4
            Next
        End If
    Next


    ' asts is the plate area. Slots 8 and 18 hold 0.001*asts*cze.
    asts = datf1(9) * datf1(23)
    For k = 0 To 1
        If ud(k) <> -1 Then
            For j = 0 To 1
                resf(k, 8 + j * LOAD_IND) = 0.001 * asts * cze(j)
            Next

        End If
    Next
    '張間方向、軸方向によって多少考え方が異なる
    If opt(0) = 0 Then
        ' sa is the concrete area from the X row, B*D or pi*D^2/4 for a circular column, and it
        ' serves both directions.
        sa = wk1(0, 0) * wk1(0, 1)
    Else
        sa = PI * wk1(0, 1) * wk1(0, 1) / 4.0
    End If
    If opt(0) = 0 Then
        sya = (2 * (dati1(0) + dati1(6)) - 4) * bar_at(bar_use)
    Else
        If dati1(0) > dati1(6) Then
            sya = dati1(0) * bar_at(bar_use)
        Else
            sya = dati1(6) * bar_at(bar_use)
        End If
    End If


    ' Steel term per direction: the product of wk0 columns 1 and 2, or wk0 column 4 for the opt(4)
    ' 1 Y side, the opt(4) 2 X side and opt(4) 5 and 6. With opt(4) 3 or 4, the one existing
    ' member's term serves both directions.
    If opt(4) = 0 Then
        lef(0) = wk0(0, 1) * wk0(0, 2)
        lef(1) = wk0(1, 1) * wk0(1, 2)
    ElseIf opt(4) = 1 Then
        lef(0) = wk0(0, 1) * wk0(0, 2)
        lef(1) = wk0(0, 4)
    ElseIf opt(4) = 2 Then
        lef(0) = wk0(1, 4)
        lef(1) = wk0(1, 1) * wk0(1, 2)
    ElseIf opt(4) = 3 Then
        lef(0) = wk0(0, 1) * wk0(0, 2)
        lef(1) = lef(0)
    ElseIf opt(4) = 4 Then
        lef(1) = wk0(1, 1) * wk0(1, 2)
        lef(0) = lef(1)
    Else
        lef(0) = wk0(0, 4)
        lef(1) = lef(0)
    End If

    lef(0) = lef(0) / sa
    lef(1) = lef(1) / sa

    For k = 0 To 1
        If ud(k) <> -1 Then
            ' Main bar ratio: count * bar_at / sa. For example, 4 bars at 3.87 over 3600 give
            ' 0.0043.
            wk1(k, 3) = dati1(6 * k) * bar_at(bar_use) / sa
        End If

        ' lef becomes a factor on concrete: 1 - 15*ratio when opt(4) is under 5, otherwise 1 -
        ' 4*ratio. For example, 3.0/3600 gives 1 - 0.0125 = 0.9875.
        If opt(4) < 5 Then
            lef(k) = 1 - 15 * lef(k)
        Else
            lef(k) = 1 - 4 * lef(k)
        End If
    Next
    Dim wk, cda, cdb As Single
    For k = 0 To 1
        If ud(k) <> -1 Then
            ' cda is this direction's plate width and cdb the other's. col_nm and col_base_rm
            ' receive them as bd and bb.
            If k = 0 Then
                cdb = datf1(23)
                cda = datf1(9)
            Else
                cda = datf1(23)
                cdb = datf1(9)
            End If

            For j = 0 To 1
                ' Slots 9 and 19 hold 0.002 * bar area * stf. Slots 10 and 20 hold 0.001 * (sa -
                ' plate area) * cze * lef.
                resf(k, 9 + j * LOAD_IND) = 0.002 * sa * wk1(k, 3) * stf(j)
                resf(k, LOAD_IND + j * LOAD_IND) = 0.001 * (sa - asts) * cze(j) * lef(k)
                d0 = 0
                df = 0

                ' Searches the neutral axis ratio d from 0.3 in steps of 0.01. At the first drop
                ' in cm, the previous pair (d0, df) is kept, which is the largest moment found. If
                ' no drop occurs before d passes 1, the pair at that d is kept.
                d = 0.3
                Do
                    Call col_nm(wk1(k, 0), wk1(k, 1), cdb, cda, cze(j) * lef(k), d, cn, cm)
                    If d > 1 Then Exit Do
                    If cm < df Then
                        cn = d0
                        cm = df
                        Exit Do
                    Else
                        d0 = cn
                        df = cm
                    End If
                    d = d + 0.01
                Loop


                ' Slots 11/21 and 14/24 get the axial force and moment at that peak. Slots 13/23
                ' get the bar term, with D - 2*dt as the lever.
                resf(k, Sn1max + j * LOAD_IND) = cn
                resf(k, Dn1 + j * LOAD_IND) = cm
                resf(k, 13 + j * LOAD_IND) = 0.00001 * sa * wk1(k, 3) * (wk1(k, 1) - 2 * wk1(k, 2)) * stf(j)
            Next

        End If
    Next


    'Base Plate
    '長期、短期荷重の検定

    For k = 0 To 1
        If k = 0 Then
            cdb = datf1(23)
            cda = datf1(9)
        Else
            cda = datf1(23)
            cdb = datf1(9)
        End If
        df = 0
        If ud(k) <> -1 Then
            ' j 0 uses NL with cze(0). j 1 and 2 use NL+NE and NL-NE with cze(1), and col_base_rm
            ' maps both to the short-term slots.
            For j = 0 To 2
                If j = 0 Then
                    d0 = cze(0) * lef(k)
                Else
                    d0 = cze(1) * lef(k)
                End If
                col_base_rm(k, j, wk1(k, 0), wk1(k, 1), cdb, cda, stress(k, j), d0, resf, df)
                ' Ratio of applied to allowable moment: slot 27 is ML/rm, and slots 28 and 29 are
                ' (ML+ME)/rm for NS+ and NS-. An rm of 0.01 or less gives 99.99.
                If df > 0.01 Then
                    If j = 0 Then
                        resf(k, 27 + j) = stress(k, 3) / df
                    Else
                        resf(k, 27 + j) = stress(k, 4) / df
                    End If
                Else
                    resf(k, 27 + j) = 99.99
                End If
            Next
        End If
        ' Stored for both directions, including one whose ud is -1.
        svf0(k, 0) = wk1(k, 0)
        svf0(k, 1) = wk1(k, 1)
        svf0(k, 2) = cdb
        svf0(k, 3) = cda
        svf0(k, 4) = cze(1)
        svf0(k, 5) = cze(1) * lef(k)
    Next
    Return 1
End Function

''' <summary>
''' Finds the allowable moment rm at axial force nd from the eight slots col_152 stored: 7 dan, 8
''' dcn, 9 asx, 10 rna, 11 danj, 12 rma, 13 dq, 14 ccm, each plus 10 for short-term. nd is compared
''' with ascending limits. Each range uses a straight line from col_getx or the col_rma concrete
''' curve, and rm stays 0 below -asx-dan and from rna+dcn+asx up.
''' </summary>
Public Sub col_base_rm(ByVal xy As Integer, _
                                    ByVal load_case As Integer, _
                                    ByVal b As Single, _
                                    ByVal d As Single, _
                                    ByVal bb As Single, _
                                    ByVal bd As Single, _
                                    ByVal nd As Single, _
                                    ByVal fc As Single, _
                                    ByRef resf(,) As Single, _
                                    ByRef rm As Single)

    Dim rna, asx, danj, rma, dan, dcn, ccm, a, dq, ca, cb, cc As Single
    Dim k As Integer

    rm = 0

    ' load_case 0 reads the long-term slots; any other value reads the short-term slots.
    If load_case = 0 Then
        k = 0
    Else
        k = 1
    End If
    dan = resf(xy, k * LOAD_IND + 7)
    dcn = resf(xy, k * LOAD_IND + 8)
    asx = resf(xy, k * LOAD_IND + 9)
    rna = resf(xy, k * LOAD_IND + LOAD_IND)
    danj = resf(xy, k * LOAD_IND + Sn1max)
    rma = resf(xy, k * LOAD_IND + 12)
    dq = resf(xy, k * LOAD_IND + 13)
    ccm = resf(xy, k * LOAD_IND + Dn1)

    ' Up to -dan, rm is a line from 0 to dq. For example, asx 20, dan 10 and dq 10 give 5 at nd
    ' -20.
    If nd < -asx - dan Then
        '断面に有効な外力なし
        Exit Sub
    ElseIf nd < -dan Then
        '柱小径部のみ受け持ち
        '小径部
        rm = col_getx(0, -asx - dan, dq, -dan, nd)
    ElseIf nd < danj - dan Then
        '純柱部のみのとき
        Call col_rna(b, d, bb, bd, fc, cb, cc)
        ' Between -dan and danj-dan, the concrete curve at nd+dan is added to dq. col_rna supplies
        ' the regime limits cb and cc that col_rma compares against.
        Call col_rma(b, d, bb, bd, fc, cb, cc, rna, nd + dan, rm)
        rm = rm + dq

    Else
        '基礎が含まれる場合
        If nd < danj - dan / 2 Then
            '大径部のみを受け持つ
            ca = nd - (danj - dan)
            ' A line from 0 to rma over the first dan/2 past danj-dan, stacked on dq and ccm.
            rm = col_getx(0, 0, rma, dan / 2, ca)
            rm = rm + dq + ccm

        ElseIf nd < dcn + danj - dan / 2 Then
            '基礎が含まれ圧縮合力の位置が基礎内部にある場合
            ca = nd - (danj - dan / 2)
            ' cb runs from 0 to 1 across this range. The two formulas meet at cb 0.5, where both
            ' give bb*bd^2*fc/12, and both are 0 at the ends. The peak, 0.09375*bb*bd^2*fc, is at
            ' cb 0.375.
            cb = ca / dcn
            If cb < 0.5 Then
                rm = cb * (0.75 - cb) * 2 * bb * bd * bd * fc / 3
            Else
                rm = (1 - cb) * bb * bd * bd * fc / 6
            End If
            ' Scaled by 1e-5 and stacked on rma, dq and ccm.
            rm = 0.00001 * rm + rma + dq + ccm

        ElseIf nd < dcn + danj Then
            '圧縮合力の位置が基礎外部にある場合
            cb = rma + dq + ccm
            cc = dcn + danj - dan / 2
            ca = nd - cc
            ' Falls linearly from rma at the start of the range to 0 over dan/2, plus dq and ccm.
            rm = col_getx(rma, 0, 0, dan / 2, ca)
            rm = rm + dq + ccm


        ElseIf nd < rna + dcn Then
            '純柱部のみ
            ca = nd - dcn
            ' The concrete curve again at nd - dcn, plus dq.
            Call col_rna(b, d, bb, bd, fc, cb, cc)
            Call col_rma(b, d, bb, bd, fc, cb, cc, rna, ca, rm)
            rm = rm + dq


        ElseIf nd < rna + dcn + asx Then
            '側柱部
            cb = dcn + rna
            ' The last range falls from dq to 0 across asx.
            ca = nd - cb
            rm = col_getx(dq, 0, 0, asx, ca)

        End If
    End If
End Sub
''' <summary>
''' Shear check per direction. The allowable value is a term from axial force plus a term from
''' concrete width and shear bars, and the ratio is applied over allowable. Long-term results go to
''' slots 15, 16 and 30, short-term to 25, 26 and 31.
''' </summary>
Private Sub col_153(ByVal datf1() As Single, ByVal dati1() As Integer, ByVal opt() As Integer, ByRef resf(,) As Single, ByVal ud() As Integer, ByVal kei_mat() As Integer, ByVal stress(,) As Single, ByVal wk1(,) As Single)
    Dim sza As Single
    Dim bct(1) As Single
    Dim stt(1) As Single
    Dim nd, aty As Single
    Dim k As Integer


    '有効断面の合計
    Call con_fs(bct)
    ' bct comes from con_fs and stt from bar_ft; index 0 is long-term and index 1 short-term.
    stt(0) = bar_ft(kei_mat(bar_use), 0)
    stt(1) = bar_ft(kei_mat(bar_use), 1)

    For k = 0 To 1
        If ud(k) <> -1 Then
            ' sza is the other direction's plate width, subtracted from B below.
            If k = 0 Then
                sza = datf1(23)
            Else
                sza = datf1(9)
            End If

            ' Long-term axial is NL + slot 7 - slot 11, and slot 15 = 0.4*nd + 0.25*slot 7. nd is
            ' not floored at 0 here, unlike the short-term case.
            nd = stress(k, 0) + resf(k, 7) - resf(k, Sn1max)
            resf(k, Optmax) = 0.4 * nd + 0.25 * resf(k, 7)

            ' 0.004*(B - sza)*(D - dt)*7/8*bct. For example, B 60, sza 40, D 60 and dt 6.65 give
            ' 3.73*bct. Shear bars in dati1 slot 2 or 8 add 0.0005*bar_at*count*stt.
            resf(k, 16) = 0.004 * (wk1(k, 0) - sza) * (wk1(k, 1) - wk1(k, 2)) * 7 / 8 * bct(0)
            If dati1(k * 6 + 2) > 0 Then
                resf(k, 16) = resf(k, 16) + 0.0005 * bar_at(bar_use) * dati1(k * 6 + 2) * stt(0)
            End If
            resf(k, 30) = stress(k, 5) / (resf(k, Optmax) + resf(k, 16))
            ' Short-term takes the smaller of NL+NE and NL-NE (NL 50 and NE 20 give 30), adds slot
            ' 17, subtracts slot 21 and floors at 0.
            If stress(k, 1) < stress(k, 2) Then
                nd = stress(k, 1)
            Else
                nd = stress(k, 2)
            End If
            nd = nd + resf(k, 17) - resf(k, 21)
            If nd < 0 Then nd = 0
            resf(k, 25) = 0.4 * nd + 0.25 * resf(k, 17)

            resf(k, 26) = 0.004 * (wk1(k, 0) - sza) * (wk1(k, 1) - wk1(k, 2)) * 7 / 8 * bct(1)
            If dati1(k * 6 + 2) > 0 Then
                resf(k, 26) = resf(k, 26) + 0.0005 * bar_at(bar_use) * dati1(k * 6 + 2) * stt(1)
            End If

            resf(k, 31) = stress(k, 6) / (resf(k, 25) + resf(k, 26))

        End If
    Next
End Sub
''' <summary>
''' dt = dt_s + 0.1*(bdsa for bar_use_s + half of bdsa for bar_use). For example, dt_s 4, bar_use_s
''' 1 and bar_use 4 give 4 + 0.1*(14 + 12.5) = 6.65. When n2 &gt; 0, a second layer is averaged in
''' by counts; n1 4 and n2 2 give (4*6.65 + 2*12.45)/6 = 8.58.
''' </summary>
Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByRef dt As Single)

    Dim bdsa(10) As Integer
    Dim cs(10) As Integer
    Dim dtb, dtc As Single


    ' cs holds the numbers in the bar_d_c labels by index, and bdsa runs parallel to it. Both end
    ' at index 10, so a bar_use_s above 10 takes hi_bar_data(0) instead.
    cs(0) = 10
    cs(1) = 13
    cs(2) = 16
    cs(3) = 19
    cs(4) = 22
    cs(5) = 25
    cs(6) = 29
    cs(7) = 32
    cs(8) = 35
    cs(9) = 38
    cs(10) = 41

    bdsa(0) = 11
    bdsa(1) = 14
    bdsa(2) = 18
    bdsa(3) = 21
    bdsa(4) = 25
    bdsa(5) = 28
    bdsa(6) = 33
    bdsa(7) = 36
    bdsa(8) = 40
    bdsa(9) = 43
    bdsa(10) = 47

    If bar_use_s > 10 Then
        dtc = hi_bar_data(0)
    Else
        dtc = bdsa(bar_use_s)
    End If
    dtb = dt_s + 0.1 * (dtc + 0.5 * bdsa(bar_use))
    If n2 > 0 Then
        dtc = 1.5 * cs(bar_use)
        ' Second layer offset: 1.5 times the bar number, at least 31.25.
        If dtc < 31.25 Then dtc = 31.25
        dtc = dtb + 0.1 * (dtc + bdsa(bar_use))
        dtb = (n1 * dtb + n2 * dtc) / (n1 + n2)
    End If
    dt = dtb
End Sub
Private Sub col_dtf(ByRef datf As Single())
    Dim df As Single

    ' The same single-layer depth goes to both directions' slot 2 and slot 16.
    Call bar_dtf(0, 0, df)
    datf(2) = df
    datf(16) = df


End Sub
''' <summary>
''' Gives col_nm's axial force at the two regime boundaries, xn1 = cd and xn1 = ce, without col_nm's
''' 0.001 factor, so col_rma can compare 1000*nd with them. For example, d 60 and bd 30 give cd 0.25
''' and ce 0.75.
''' </summary>
Public Sub col_rna(ByVal b As Single, _
                            ByVal d As Single, _
                            ByVal bb As Single, _
                            ByVal bd As Single, _
                            ByVal fc As Single, _
                            ByRef bn1 As Single, _
                            ByRef bn2 As Single)

    Dim ba, ct As Single
    Dim cd, ce, cf As Single

    'BN1,BN2
    ba = bb / b
    ct = bd / d
    cd = (d - bd) / (2 * d)
    ce = (d + bd) / (2 * d)

    cf = cd
    bn1 = b * d * fc * (cf / 2)
    cf = ce
    bn2 = cf * cf - ba * (cf - cd) * (cf - cd)
    bn2 = b * d * fc * bn2 / (2 * cf)
End Sub
''' <summary>
''' Inverts col_nm: from axial nd it recovers the neutral axis ratio rrr in the regime bn1 and bn2
''' select, then returns col_nm's moment for that ratio. Above half of cnc, the moment instead falls
''' linearly from bmc to 0 at nd = cnc.
''' </summary>
Public Sub col_rma(ByVal b0 As Single, _
                             ByVal d0 As Single, _
                             ByVal bb As Single, _
                             ByVal bd As Single, _
                             ByVal fc As Single, _
                             ByVal bn1 As Single, _
                             ByVal bn2 As Single, _
                             ByVal cnc As Single, _
                             ByVal nd As Single, _
                             ByRef rm As Single)
    Dim ba, ct As Single
    Dim cd, ce, cf As Single
    Dim bmc, rrr, a0, bb0, cc0, cn0, cm0 As Single


    ba = bb / b0
    ct = bd / d0
    cd = (d0 - bd) / (2 * d0)
    ce = (d0 + bd) / (2 * d0)
    If nd > 0.5 * cnc Then
        'コンクリート自体に対する検討
        bmc = (b0 * d0 * d0 * d0 - bb * bd * bd * bd) * fc / (6 * d0)
        rm = 0.00001 * (1 - nd / cnc) * bmc

    Else

        ' Axial force normalized to col_nm's cn units.
        cn0 = 1000 * nd / (b0 * d0 * fc)
        If 1000 * nd < bn1 Then
            'コンクリートが全断面有効のとき
            rrr = 2 * cn0
            ' col_nm's first regime has cn = xn1/2, so xn1 = 2*cn0.
            rm = rrr * (3 - 2 * rrr) / 12
        ElseIf 1000 * nd < bn2 Then
            'コンクリートが一部無効のとき
            a0 = 1 - ba
            ' Rearranges cn0 = (x^2 - ba*(x-cd)^2)/(2x) to (1-ba)x^2 + 2(ba*cd - cn0)x - ba*cd^2 =
            ' 0 and takes the positive root.
            bb0 = 2 * (ba * cd - cn0)
            cc0 = -ba * cd * cd
            rrr = (-bb0 + Math.Sqrt(bb0 * bb0 - 4 * a0 * cc0)) / (2 * a0)
            rm = rrr * rrr * (3 - 2 * rrr) - ba * (rrr - cd) * (rrr - cd) * (1 - 2 * rrr + ct)
            rm = rm / (12 * rrr)

        Else
            'ベースプレートがコンクリート部から浮き上がっているとき
            a0 = 1
            ' Rearranges cn0 = (x^2 - ba*ct*(2x-1))/(2x) to x^2 - 2(ba*ct + cn0)x + ba*ct = 0.
            bb0 = -2 * (ba * ct + cn0)
            cc0 = ba * ct
            rrr = (-bb0 + Math.Sqrt(bb0 * bb0 - 4 * a0 * cc0)) / (2 * a0)
            rm = rrr * rrr * (3 - 2 * rrr) - ba * ct * ct * ct
            rm = rm / (12 * rrr)
        End If
        rm = 0.00001 * rm * b0 * d0 * d0 * fc
    End If
End Sub
''' <summary>
''' Computes axial force cn and moment cm for a b by d section less a bb part spanning ratios cd to
''' ce of d, with neutral axis ratio xn1 and stress fc. For example, b = d = 60, bd 30, fc 70 and
''' xn1 0.2 (under cd 0.25) give cn 25.2 and cm 6.55.
''' </summary>
Private Sub col_nm(ByVal b As Single, ByVal d As Single, ByVal bb As Single, ByVal bd As Single, ByVal fc As Single, ByVal xn1 As Single, ByRef cn As Single, ByRef cm As Single)
    Dim ba, ct As Single
    Dim cd, ce As Single

    ba = bb / b
    ct = bd / d
    cd = (d - bd) / (2 * d)
    ce = (d + bd) / (2 * d)

    If xn1 < cd Then
        cn = xn1 / 2
        cm = xn1 * (3 - 2 * xn1) / 12
    ElseIf xn1 < ce Then
        cn = xn1 * xn1 - ba * (xn1 - cd) * (xn1 - cd)
        cn = cn / (2 * xn1)
        cm = xn1 * xn1 * (3 - 2 * xn1) - ba * (xn1 - cd) * (xn1 - cd) * (1 - 2 * xn1 + ct)
        cm = cm / (12 * xn1)
    Else
        cn = xn1 * xn1 - ba * ct * (2 * xn1 - 1)
        cn = cn / (2 * xn1)
        cm = xn1 * xn1 * (3 - 2 * xn1) - ba * ct * ct * ct
        cm = cm / (12 * xn1)
    End If

    cn = 0.001 * cn * b * d * fc
    cm = 0.00001 * cm * b * d * d * fc
End Sub
''' <summary>
''' Returns the smaller of two shear values, each 0.001*b*(d-dt)*0.875 times a stress term with pw
''' capped at 0.006. One term is fs + 0.5*ft*pw, the other 2*b1*fs + ft*pw.
''' </summary>
Private Sub col_rqa(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal b1 As Single, ByVal fs As Single, ByVal ft As Single, ByVal pw As Single, ByRef rqa As Single)
    Dim sq1, sq, sqp As Single

    sq = pw
    If sq > 0.006 Then sq = 0.006
    sq1 = 0.001 * b * (d - dt) * 0.875 * (fs + 0.5 * ft * sq)
    sqp = 0.001 * b * (d - dt) * 0.875 * (2 * b1 * fs + ft * sq)

    If sq1 < sqp Then
        rqa = sq1
    Else
        rqa = sqp
    End If
End Sub
''' <summary>
''' Evaluates, at y0, x on the straight line through (x1,y1) and (x2,y2), extrapolating outside the
''' pair. When y1 and y2 are within 0.001, it returns x1. For example, (0,-30) and (10,-10) give 5
''' at y0 -20.
''' </summary>
Function col_getx(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal y0 As Single) As Single
    Dim aw, bw As Single

    If System.Math.Abs(y1 - y2) < 0.001 Then
        col_getx = x1
    Else
        aw = (x1 - x2) / (y1 - y2)
        bw = x1 - aw * y1
        col_getx = aw * y0 + bw
    End If

End Function


''' <summary>
''' Stores the arrays as record n of FilWrk, first running col_150 unless flag is nonzero; col_200
''' passes 1 so imported data is stored as read. Returns 0 without touching the file when col_150
''' fails.
''' </summary>
Function col_170(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf(,) As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer

    Dim i, j As Integer
    Dim idata1 As Short


    col_170 = 0
    If flag = 0 Then
        If col_150(datf1, datf2, dati1, dati2, resf, opt, ud, kei_mat) = 0 Then
            Exit Function
        End If
    End If

    FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
    ' The title starts the record at byte (n-1)*datsize+1, and the fields follow from the current
    ' position.
    Call title_fil(title, 0, (n - 1) * datsize + 1)

    ' Slots 37 down to 28 come first, then 0..27. col_ref reads in exactly this order, so the two
    ' must change together.
    For i = Dn1max To 28 Step -1
        FilePut(1, datf1(i))
    Next

    For i = 0 To 27
        FilePut(1, datf1(i))
    Next

    For j = 0 To 1
        For i = 0 To Sn2 + 2
            FilePut(1, datf2(j, i))
        Next
    Next
    For j = 0 To 1
        For i = 0 To Rn
            FilePut(1, resf(j, i))
        Next
    Next

    ' Integers are narrowed to 2-byte Shorts. With the 4-byte Singles, the fields after the title
    ' take 598 bytes.
    For i = 0 To Sn1max
        idata1 = dati1(i)
        FilePut(1, idata1)
    Next

    For i = 0 To Sn2
        idata1 = dati2(i)
        FilePut(1, idata1)
    Next

    For i = 0 To Optmax
        idata1 = opt(i)
        FilePut(1, idata1)
    Next

    For i = 0 To 1
        idata1 = ud(i)
        FilePut(1, idata1)
    Next

    For i = 0 To LOAD_IND
        idata1 = kei_mat(i)
        FilePut(1, idata1)
    Next

    FileClose(1)
    col_170 = 1
End Function
''' <summary>
''' Mirrors col_170's layout: reads record n into the caller's arrays and title, widening Shorts
''' back to Integer. Returns 1 whenever no exception is raised.
''' </summary>
Function col_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
    Dim i, j As Integer
    Dim idata1 As Short
    FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
    Call title_fil(title, 1, (n - 1) * datsize + 1)
    For i = Dn1max To 28 Step -1
        FileGet(1, datf1(i))
    Next

    For i = 0 To 27
        FileGet(1, datf1(i))
    Next

    For j = 0 To 1
        For i = 0 To Sn2 + 2
            FileGet(1, datf2(j, i))
        Next
    Next
    For j = 0 To 1
        For i = 0 To Rn
            FileGet(1, resf(j, i))
        Next
    Next

    For i = 0 To Sn1max
        FileGet(1, idata1)
        dati1(i) = idata1
    Next

    For i = 0 To Sn2
        FileGet(1, idata1)
        dati2(i) = idata1
    Next

    For i = 0 To Optmax
        FileGet(1, idata1)
        opt(i) = idata1
    Next

    For i = 0 To 1
        FileGet(1, idata1)
        ud(i) = idata1
    Next

    For i = 0 To LOAD_IND
        FileGet(1, idata1)
        kei_mat(i) = idata1
    Next
    FileClose(1)
    col_ref = 1

End Function
''' <summary>
''' Slots 0..27 of datf1 are cleared, and Fc 21 and cover 40 are set. Counts in slots 0,1,6,7
''' start at 2 to meet the floor in col_150. opt(6) 4 selects D22 in bar_d_c.
''' </summary>
Sub col_init(ByRef datf1() As Single, _
                    ByRef datf2(,) As Single, _
                    ByRef dati1() As Integer, _
                    ByRef dati2() As Integer, _
                    ByRef resf(,) As Single, _
                    ByRef opt() As Integer, _
                    ByRef ud() As Integer, _
                    ByRef title As String, _
                    ByRef kei_mat() As Integer)

    Dim i, j As Integer

    For i = 0 To 27
        datf1(i) = 0
    Next

    datf1(28) = 21 'Fc
    datf1(29) = 40 'かぶり厚さ

    For i = 0 To Sn1max
        If i Mod 6 < 2 Then
            dati1(i) = 2
        Else
            dati1(i) = 0
        End If
    Next

    For i = 0 To 1
        For j = 0 To Sn2 + 2
            datf2(i, j) = 0
        Next
    Next

    For i = 0 To Sn2
        dati2(i) = 0
    Next

    'Option
    For i = 0 To Optmax
        opt(i) = 0
    Next
    '柱の条件
    opt(1) = 1
    ' Both directions start switched on, so col_150 copies X's section into Y. The bolt diameter
    ' 20 prints as M20.
    opt(2) = 1
    'その他の項目
    opt(6) = 4 '主筋径
    opt(9) = 20 'アンカーボルト径
    'result
    For i = 0 To 1
        For j = 0 To Rn
            resf(i, j) = 0
        Next
    Next
    title = ""

End Sub
''' <summary>
''' Fills 28 cells, with even j for X and odd j for Y; row k = j \ 2 picks the slot. Nothing is
''' filled when force slots 0..5 sum to under 0.001, as for a record not yet computed.
''' </summary>
Sub col_dsp(ByVal resf(,) As Single, ByVal opt() As Integer, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
    Dim i, j, k As Integer
    Dim sa As Single

    For i = 0 To max_dsp
        m_dsp(i) = ""
        dsp_flag(i) = 0
    Next

    sa = 0
    For i = 0 To 1
        For j = 0 To 5
            sa = sa + System.Math.Abs(resf(i, j))
        Next
    Next
    If sa < 0.001 Then Exit Sub

    For j = 0 To 27

        ' k 0 and 1 map to slots 1 and 2, and k 2 to slot 4. k 3..7 map to ratios 27..31 with two
        ' decimals, flagged above 1. k 8..11 map to 17..20, with 17 and 19 negated, and k 12 and
        ' 13 to 22 and 23. For example, j 17 shows -resf(1,17).
        i = j Mod 2
        k = j \ 2
        If i = 0 And opt(1) = 0 Then
            'Do Nothing
        ElseIf i = 1 And opt(2) = 0 Then
        Else
            If k <= 1 Then
                m_dsp(j) = float_to_int_to_str(resf(i, 1 + k))
            ElseIf k = 2 Then
                m_dsp(j) = float_to_int_to_str(resf(i, 4))
            ElseIf k <= 7 Then

                m_dsp(j) = Format(resf(i, 24 + k), "#0.00")
                If resf(i, 24 + k) > 1 Then
                    dsp_flag(j) = 1
                End If
            ElseIf k = 8 Or k = LOAD_IND Then
                m_dsp(j) = float_to_int_to_str(-resf(i, 9 + k))
            ElseIf k <= Sn1max Then
                m_dsp(j) = float_to_int_to_str(resf(i, 9 + k))
            Else
                m_dsp(j) = float_to_int_to_str(resf(i, LOAD_IND + k))
            End If

        End If

    Next
End Sub
''' <summary>
''' Prints one page and returns the record number to resume from, or 0 after the last record.
''' Records run from pr_data_count to ind2. With pr_some_data 1, only records whose onoff is 1
''' print, and ind2 is the last such record.
''' </summary>
Function col_180(ByVal g As System.Drawing.Graphics) As Integer
    Dim i, j, ind1, ind2, ind3 As Integer
    Dim datf1(Dn1max), datf2(1, 7), resf(1, Rn) As Single
    Dim dati1(Sn1max), stl_kei(Sn2), opt(Optmax), ud(1), kei_mat(LOAD_IND) As Integer
    Dim titles As String
    Dim pagec, data1 As Integer

    pagec = pr_page_count
    data1 = pr_data_count

    'drawing position
    cur_x = origin_x
    cur_y = origin_y

    pr_page(g, pagec)
    If pagec = 1 Then pr_caption_print(g)
    ind1 = 0
    ind2 = 0
    ind3 = 0

    If pr_some_data = 0 Then
        ind2 = counter
    Else
        ind2 = 0
        For i = 1 To counter
            If onoff(i) = 1 Then
                ind2 = i
            End If
        Next

    End If


    For i = data1 To ind2
        j = 1
        If pr_some_data = 1 Then j = onoff(i)
        If j <> 0 Then
            If col_ref(datf1, datf2, dati1, stl_kei, resf, opt, ud, titles, kei_mat, i) > 0 Then
                Call col_181(g, datf1, datf2, dati1, stl_kei, resf, opt, ud, titles, kei_mat)

                ' ind1 counts rows in the current column and ind3 marks the second column. At
                ' pr_yn rows with records left, a one-column layout or a full second column ends
                ' the page. For example, pr_yn 3 and pr_xn 2 print records 1..6 and return 7.
                ind1 = ind1 + 1
                If i < ind2 And ind1 = pr_yn Then
                    ind1 = 0
                    If pr_xn = 1 Or ind3 = 1 Then
                        col_180 = i + 1
                        Exit Function
                    End If
                    ind3 = 1
                End If

                Call pr_set_info(ind3, ind1)
            Else
                col_180 = 0
                Exit Function
            End If
        End If


    Next

    col_180 = 0
End Function
''' <summary>
''' Draws one record's box, with labels on the left, X and Y values in two columns, and material and
''' bolt data on the right. pp(k) increments k and returns it, so each print through pp(k) moves
''' down one line.
''' </summary>
Sub col_181(ByVal g As System.Drawing.Graphics, _
                  ByVal datf1() As Single, _
                  ByVal datf2(,) As Single, _
                  ByVal dati1() As Integer, _
                  ByVal dati2() As Integer, _
                  ByVal resf(,) As Single, _
                  ByVal opt() As Integer, _
                  ByVal ud() As Integer, _
                  ByVal title As String, _
                  ByVal kei_mat() As Integer)

    Dim f1 As Font
    Dim i, j As Integer
    Dim k, t As Single
    Dim datf12(6) As Single, ksg(7) As Single, ss(3) As String
    Dim titles, dir As String
    Dim xp1 As Integer


    f1 = New Font(pr_font_name, pr_font_size1)
    pr_scale_x = 1
    pr_scale_y = 1
    'タイトル出力
    Call pr_title_print(g, title, 0)

    Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)


    xp1 = 16
    t = 4

    Call pr_print1(g, f1, 1, 22, "X方向")
    Call pr_print1(g, f1, 1, 38, "Y方向")
    Call pr_print1(g, f1, 2, 2, "断面")
    Call pr_print1(g, f1, 3, 2, "主筋")
    Call pr_print1(g, f1, 4, 2, "鉄骨部材")

    Call pr_print1(g, f1, 6, 0, "長期 NL")
    Call pr_print1(g, f1, 7, t, " ML  (検定)")
    Call pr_print1(g, f1, 8, t, " QL  (検定)")
    Call pr_print1(g, f1, 9, 0, "短期 NE, QE")
    Call pr_print1(g, f1, 10, t, " ME")
    Call pr_print1(g, f1, 11, t, " NS+, NS-")
    Call pr_print1(g, f1, 12, t, "aNt, aMo")
    Call pr_print1(g, f1, 13, t, "bNc")
    Call pr_print1(g, f1, 14, t, "mNt, mMo")
    Call pr_print1(g, f1, 15, t, "cNc")
    Call pr_print1(g, f1, 16, t, "cN1, cM1")
    Call pr_print1(g, f1, 17, t, " MS+ (検定)")
    Call pr_print1(g, f1, 18, t, " MS- (検定)")
    Call pr_print1(g, f1, 19, t, "sQa, rQa")
    Call pr_print1(g, f1, 20, t, " QS  (検定)")

    ' Crosses X's D and B into Y's section slots, as col_150 does when X is on. The change goes
    ' into the array passed in.
    datf1(Dn1) = datf1(1)
    datf1(15) = datf1(0)

    t = 18
    k = 1
    For i = 0 To 1

        If ud(i) = -1 Then
            ss(i) = ""
        Else
            ss(i) = Format(datf1(i * Dn1), "#####0") & " x " & Format(datf1(i * Dn1 + 1), "#####0")
        End If


    Next

    Call pr_print2(g, f1, pp(k), t, ss(0), t + xp1, ss(1))


    For i = 0 To 1
        ss(i) = CStr(dati1(i * 6)) & "-" & bar_d_c(opt(6))
    Next

    Call pr_print2(g, f1, pp(k), t, ss(0), t + xp1, ss(1))

    For i = 0 To 3
        ss(i) = ""
    Next

    ' ss(2i) and ss(2i+1) carry the first and last two dimensions, so each direction uses two
    ' lines. The T prefix follows col_151's direction rule, and B is added when dati2 is 3.
    If opt(4) < 5 Then
        For i = 0 To 1
            If i = 0 And opt(4) = 4 Then
            ElseIf i = 1 And opt(4) = 3 Then
            Else
                If dati2(i) <> 3 Then
                    If dati2(i) < 3 Then
                        Call stl_shp(dati2(2 + i), ksg, datf12)
                    Else
                        For j = 0 To 3
                            ksg(j) = datf2(i, j)
                        Next
                    End If
                    If opt(4) = 1 And i = 1 Or _
                        opt(4) = 2 And i = 0 Then
                        dir = "T-"
                    Else
                        dir = "H-"
                    End If
                Else
                    For j = 0 To 3
                        ksg(j) = datf2(i, j)
                    Next
                    If opt(4) = 1 And i = 1 Or _
                        opt(4) = 2 And i = 0 Then
                        dir = "BT-"
                    Else
                        dir = "BH-"
                    End If
                End If
                ss(2 * i) = dir & float_to_str(ksg(0), 0) & "x" & float_to_str(ksg(1), 0)
                ss(2 * i + 1) = "x" & float_to_str(ksg(2), 0) & "x" & float_to_str(ksg(3), 0)
            End If
        Next
        Call pr_print2(g, f1, pp(k), t, ss(0), t + xp1, ss(2))
        Call pr_print2(g, f1, pp(k), t, ss(1), t + xp1, ss(3))

    Else
        If opt(4) = 5 Then
            ss(0) = "□-" & float_to_str(datf2(0, 0), 0) & "x" & _
                    float_to_str(datf2(0, 1), 0) & "x" & _
                    float_to_str(datf2(0, 2), 0)
            If datf2(0, 3) > 0.01 Then
                ss(0) = ss(0) & "x" & float_to_str(datf2(0, 3), 0)
            End If

        Else
            ss(0) = "○-" & float_to_str(datf2(0, 0), 0) & _
                    "x" & float_to_str(datf2(0, 1), 0)
        End If
        Call pr_print1(g, f1, pp(k), t, ss(0))
        ' ss(1) is empty here, but printing it still advances pp(k), so NL lands on row 6 in both
        ' branches.
        Call pr_print1(g, f1, pp(k), t, ss(1))
    End If

    ' k is 5 after the section lines. From here each block adds one row, from NL on row 6 to QS on
    ' row 20, matching the labels.
    t = 16
    k = k + 1

    For i = 0 To 1
        If ud(i) <> -1 Then
            ss(i) = col_182(resf(i, 0))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If
    Next

    k = k + 1
    For i = 0 To 1
        ' Moment and shear rows need a value over 0.01. col_183 appends the ratio in parentheses.
        If ud(i) <> -1 And resf(i, 3) > 0.01 Then
            ss(i) = col_182(resf(i, 3)) & col_183(resf(i, 27))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If
    Next

    k = k + 1
    For i = 0 To 1
        If ud(i) <> -1 And resf(i, 5) > 0.01 Then
            ss(i) = col_182(resf(i, 5)) & col_183(resf(i, 30))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If
    Next


    k = k + 1

    For i = 0 To 1
        If ud(i) <> -1 Then
            ' NE and QE come from the raw input slots 4 and 8, not from resf.
            ss(i) = col_182(datf1(i * Dn1 + 4)) & _
                        "," & col_182(datf1(i * Dn1 + 8))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If
    Next

    k = k + 1


    For i = 0 To 1
        If ud(i) <> -1 Then

            ss(i) = col_182(datf1(i * Dn1 + 6))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If
    Next


    k = k + 1

    For i = 0 To 1
        If ud(i) <> -1 Then

            ss(i) = col_182(resf(i, 1))
            ss(i) = ss(i) & "," & col_182(resf(i, 2))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If
    Next

    k = k + 1
    For i = 0 To 1
        If ud(i) <> -1 Then
            ' Slots 17 and 19 print with their sign flipped, as in col_dsp and col_191.
            ss(i) = col_182(-resf(i, 17)) & "," & col_182(resf(i, 22))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If
    Next

    k = k + 1
    For i = 0 To 1
        If ud(i) <> -1 Then
            ss(i) = col_182(resf(i, 18))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If
    Next

    k = k + 1
    For i = 0 To 1
        If ud(i) <> -1 Then
            ss(i) = col_182(-resf(i, 19)) & "," & _
                    col_182(resf(i, 23))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If
    Next


    k = k + 1

    For i = 0 To 1
        If ud(i) <> -1 Then
            ss(i) = col_182(resf(i, 20))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If
    Next
    k = k + 1

    For i = 0 To 1
        If ud(i) <> -1 Then
            ss(i) = col_182(resf(i, 21)) & _
                    "," & col_182(resf(i, 24))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If
    Next


    k = k + 1
    For i = 0 To 1
        If ud(i) <> -1 And resf(i, 4) > 0.01 Then
            ss(i) = col_182(resf(i, 4)) & col_183(resf(i, 28))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If
    Next

    k = k + 1
    For i = 0 To 1
        If ud(i) <> -1 And resf(i, 4) > 0.01 Then
            ss(i) = "       " & col_183(resf(i, 29))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If
    Next

    k = k + 1
    For i = 0 To 1
        If ud(i) <> -1 Then
            ss(i) = col_182(resf(i, 25)) & "," & _
                    col_182(resf(i, 26))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If
    Next


    k = k + 1
    For i = 0 To 1
        If ud(i) <> -1 And resf(i, 6) > 0.01 Then
            ss(i) = col_182(resf(i, 6)) & col_183(resf(i, 31))
            Call pr_print1(g, f1, k, t + xp1 * i, ss(i))
        End If

    Next

    '----------------------------------
    'ボックス下部記入


    t = 50
    k = 1
    ' Widths and spacings are raw record values labelled mm, since col_150 scales only its own
    ' copy.
    Call pr_print1(g, f1, pp(k), t, "ベースプレートの幅(mm)")
    ss(0) = "X方向:" & col_184(datf1(9))
    ss(1) = "Y方向:" & col_184(datf1(23))
    Call pr_print1(g, f1, pp(k), t + 2, ss(0))
    Call pr_print1(g, f1, pp(k), t + 2, ss(1))
    '----------------------------------
    Call pr_print1(g, f1, pp(k), t, "アンカーボルトの本数・径")
    ss(0) = "X方向: " & CStr(dati1(1)) & "-M" & CStr(opt(9))
    ss(1) = "Y方向: " & CStr(dati1(7)) & "-M" & CStr(opt(9))
    Call pr_print1(g, f1, pp(k), t + 2, ss(0))
    Call pr_print1(g, f1, pp(k), t + 2, ss(1))

    Call pr_print1(g, f1, pp(k), t, "アンカーボルトの間隔(mm)")
    ss(0) = "X方向:" & col_184(datf1(LOAD_IND))
    ss(1) = "Y方向:" & col_184(datf1(24))
    Call pr_print1(g, f1, pp(k), t + 2, ss(0))
    Call pr_print1(g, f1, pp(k), t + 2, ss(1))

    If dati1(2) + dati1(8) > 0 Then
        Call pr_print1(g, f1, pp(k), t, "せん断補強用縦筋")
        If dati1(2) > 0 Then
            ss(0) = "X方向: " & CStr(dati1(2)) & "-" & bar_d_c(opt(6))
            Call pr_print1(g, f1, pp(k), t + 2, ss(0))
        End If

        If dati1(8) > 0 Then
            ss(0) = "Y方向: " & CStr(dati1(8)) & "-" & bar_d_c(opt(6))
            Call pr_print1(g, f1, pp(k), t + 2, ss(0))
        End If
    End If
    k = k + 1
    Call pr_print1(g, f1, pp(k), t, "使用材料")
    If opt(8) = 0 Then
        ss(0) = "Fc"
    Else
        ss(0) = "Lc"
    End If
    ss(0) = "コンクリート: " & ss(0) & Format(datf1(28), "#####")
    ' kei_mat maps the bar size index opt(6) to a row of bar_m_c.
    ss(1) = "鉄筋: " & bar_m_c(kei_mat(opt(6))) & "(主筋)"
    ss(2) = "アンカーボルト: " & stl_c(opt(LOAD_IND))

    For i = 0 To 2
        Call pr_print1(g, f1, pp(k), t, ss(i))
    Next


    t = 49

    ' Divider lines at rows 2, 4, 6 and 9, and at character columns 17, 33 and 49.
    Call pr_line(g, 0, 2 * line_h, t * chrx, 2 * line_h, 0, 1)
    Call pr_line(g, 0, 4 * line_h, t * chrx, 4 * line_h, 0, 1)
    Call pr_line(g, 0, 6 * line_h, t * chrx, 6 * line_h, 0, 1)
    Call pr_line(g, 0, 9 * line_h, t * chrx, 9 * line_h, 0, 1)
    Call pr_line(g, 17 * chrx, line_h, 17 * chrx, 21 * line_h, 0, 1)
    Call pr_line(g, 33 * chrx, line_h, 33 * chrx, 21 * line_h, 0, 1)
    Call pr_line(g, t * chrx, line_h, t * chrx, (pr_yw - 1) * line_h, 0, 1)
    f1.Dispose()

End Sub
Private Function col_182(ByVal s As Single) As String
    Dim s0 As String

    Call num_out_70(s, s0)
    ' num_out_70 may return an empty string; the padded 0 keeps the column width.
    If (s0 = "") Then s0 = "      0"
    col_182 = s0

End Function
Private Function col_183(ByVal s As Single) As String
    Dim s0 As String

    Call num_out_22(s, s0)
    If (s0 = "") Then s0 = " 0.00"
    col_183 = "  (" & s0 & ")"

End Function
Private Function col_184(ByVal s As Single) As String
    Dim s0 As String
    Call num_out_60(s, s0)
    col_184 = s0

End Function
''' <summary>
''' Increments k in place and returns the new value; k 1 gives 2 and leaves k at 2.
''' </summary>
Private Function pp(ByRef k As Single) As Single
    k = k + 1
    pp = k
End Function


''''''''''''''''''''''''''''''''
'' Xml Print
''''''''''''''''''''''''''''''''
Sub col_190(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf(,) As Single, _
                    ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer)
    Dim i As Integer
    Dim xslname, htmname, root, xslpath As String
    Dim ob As String

    ' Writes records 1..counter to XmlFileName on file number 2, one Record each. col_ref
    ' overwrites the arrays passed in, since only their references are passed by value.
    xslname = XmlFileName
    root = XmlRootName
    FileOpen(2, xslname, OpenMode.Output)

    PutDeclare()
    PutTagOpen(root, "", -1)

    For i = 1 To counter
        If col_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, i) > 0 Then
            PutTagOpen("Record", "", 0)
            Call col_191(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
            PutTagClose("Record", 0)
        End If
    Next

    PutTagClose(root, -1)

    FileClose(2)

    ' The sample stylesheet name includes job_id as two digits, so job_id 7 gives Sample_P07.Xsl.
    ' If it is missing, the message ends here with the XML already saved.
    If bMakeHtm Then
        htmname = HtmFileName
        If bSampleXsl Then
            ob = "Sample_P" & Format(job_id, "00") & ".Xsl"
            xslpath = xsl_path & "\" & ob
            If Not System.IO.File.Exists(xslpath) Then
                err_200("スタイルシート " & ob & " が見つかりません", 0)
                Exit Sub
            End If
        Else
            xslpath = XslFileName
        End If

        ExportHtm(xslname, xslpath, htmname)
    End If

End Sub
''' <summary>
''' Writes one record's elements; the tag names and IDs are those col_201 reads, so the two must
''' stay in step. Also writes datf2 columns 4..7 and Y section slots into the arrays passed in.
''' </summary>
Public Sub col_191(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf(,) As Single, _
                        ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer)
    Dim f1 As Font
    Dim i, j, jk, jk1 As Integer
    Dim prs, txt As String
    Dim datf12(6) As Single, ksg(7) As Single

    datf1(Dn1) = datf1(1)
    datf1(15) = datf1(0)

    PutElement("Name", "", title, 1, 0)

    For i = 0 To 1
        If ud(i) >= 0 Then
            jk = 1
        Else
            jk = 0
        End If

        ' Status is 1 for a direction in use and 0 otherwise. Name X or Y sets col_201's direct.
        prs = MakeStrProp("Status", CStr(jk))
        If i = 0 Then
            prs = prs & MakeStrProp("Name", "X")
        Else
            prs = prs & MakeStrProp("Name", "Y")
        End If
        PutTagOpen("Place", prs, 1)

        If ud(i) >= 0 Then

            Call PutElement("B", "", float_to_int_to_str(datf1(i * Dn1)), 2, 0)
            Call PutElement("D", "", float_to_int_to_str(datf1(i * Dn1 + 1)), 2, 0)
            txt = CStr(dati1(i * 6)) & "-" & bar_d_c(opt(6))
            PutElement("主筋", "", txt, 2, 0)

            ' The steel ID is -1 for a skipped member; otherwise the dati2 kind, or 5 for the T
            ' case with dati2 3, or opt(4)+1 (6 or 7) for shared members. col_201 maps 6 and 7
            ' back to opt(4) 5 and 6 and reads 5 as the T case.
            If opt(4) < 5 Then
                If i = 0 And opt(4) = 4 Then
                    jk = -1
                    txt = ""
                ElseIf i = 1 And opt(4) = 3 Then
                    jk = -1
                    txt = ""
                Else
                    ' prn_stl gets dati2 below 4 as is and 15 otherwise. Catalog dimensions are
                    ' copied into datf2 columns 4..7, so the eight values passed to prn_stl hold
                    ' them.
                    If dati2(i) < 4 Then
                        jk1 = dati2(i)
                    Else
                        jk1 = 15
                    End If
                    If dati2(i) <> 3 Then
                        If dati2(i) < 3 Then
                            Call stl_shp(dati2(2 + i), ksg, datf12)
                        Else
                            For j = 0 To 3
                                ksg(j) = datf2(i, j)
                            Next
                        End If

                        For j = 0 To 3
                            datf2(i, 4 + j) = ksg(j)
                        Next

                    ElseIf opt(4) = 1 And i = 1 Or _
                        opt(4) = 2 And i = 0 Then
                        jk1 = 16
                    End If

                    '型鋼断面の入力データの場合
                    For j = 0 To 7
                        ksg(j) = datf2(i, j)
                    Next

                    Call prn_stl(jk1, ksg, -1, txt)
                    If jk1 = 16 Then
                        jk = 5
                    Else
                        jk = dati2(i)
                    End If
                End If
            Else
                If opt(4) = 5 Then
                    txt = "□-" & float_to_str(datf2(0, 0), 0) & "x" & _
                            float_to_str(datf2(0, 1), 0) & "x" & _
                            float_to_str(datf2(0, 2), 0)
                    If datf2(0, 3) > 0.01 Then
                        txt = txt & "x" & float_to_str(datf2(0, 3), 0)
                    End If
                Else
                    txt = "○-" & float_to_str(datf2(0, 0), 0) & _
                            "x" & float_to_str(datf2(0, 1), 0)
                End If
                jk = opt(4) + 1
            End If

            prs = MakeStrProp("ID", CStr(jk))
            PutElement("鉄骨", prs, txt, 2, 0)


            PutElement("NL", "", float_to_int_to_str(resf(i, 0)), 2, 0)
            PutElement("ML", "", float_to_int_to_str(resf(i, 3)), 2, 0)
            Call num_out_22(resf(i, 27), txt)
            PutElement("検定比ML", "", txt, 2, 0)
            PutElement("QL", "", float_to_int_to_str(resf(i, 5)), 2, 0)
            Call num_out_22(resf(i, 30), txt)
            PutElement("検定比QL", "", txt, 2, 0)


            PutElement("NE", "", float_to_int_to_str(datf1(i * Dn1 + 4)), 2, 0)
            PutElement("QE", "", float_to_int_to_str(datf1(i * Dn1 + 8)), 2, 0)
            PutElement("ME", "", float_to_int_to_str(datf1(i * Dn1 + 6)), 2, 0)
            ' Same condition col_150 uses for the Lf moment reduction.
            If opt(3) = 0 And datf1(i * Dn1 + 13) > UNT1 Then
                PutElement("Lf", "", Format(datf1(i * Dn1 + 13), "###0.00"), 2, 0)
            End If

            PutElement("NS1", "", float_to_int_to_str(resf(i, 1)), 2, 0)
            PutElement("NS2", "", float_to_int_to_str(resf(i, 2)), 2, 0)
            PutElement("aNt", "", float_to_int_to_str(-resf(i, 17)), 2, 0)
            PutElement("aM0", "", float_to_int_to_str(resf(i, 22)), 2, 0)
            PutElement("bNc", "", float_to_int_to_str(resf(i, 18)), 2, 0)
            PutElement("mNt", "", float_to_int_to_str(-resf(i, 19)), 2, 0)
            PutElement("mM0", "", float_to_int_to_str(resf(i, 23)), 2, 0)
            PutElement("cNc", "", float_to_int_to_str(resf(i, 20)), 2, 0)
            PutElement("cN1", "", float_to_int_to_str(resf(i, 21)), 2, 0)
            PutElement("cM1", "", float_to_int_to_str(resf(i, 24)), 2, 0)

            PutElement("MS", "", float_to_int_to_str(resf(i, 4)), 2, 0)
            Call num_out_22(resf(i, 28), txt)
            PutElement("検定比MS1", "", txt, 2, 0)
            Call num_out_22(resf(i, 29), txt)
            PutElement("検定比MS2", "", txt, 2, 0)
            PutElement("sQa", "", float_to_int_to_str(resf(i, 25)), 2, 0)
            PutElement("rQa", "", float_to_int_to_str(resf(i, 26)), 2, 0)

            PutElement("QS", "", float_to_int_to_str(resf(i, 6)), 2, 0)
            Call num_out_22(resf(i, 31), txt)
            PutElement("検定比QS", "", txt, 2, 0)
        End If
        PutTagClose("Place", 1)
    Next

    PutElement("Bx", "", float_to_int_to_str((datf1(9))), 1, 0)
    PutElement("By", "", float_to_int_to_str((datf1(23))), 1, 0)

    PutTagOpen("アンカーボルト", "", 1)
    PutElement("Ax", "", float_to_int_to_str(datf1(10)), 2, 0)
    PutElement("Ay", "", float_to_int_to_str((datf1(24))), 2, 0)
    PutElement("径", "", CStr(opt(9)), 2, 0)
    PutElement("本数-X", "", CStr(dati1(1)), 2, 0)
    PutElement("本数-Y", "", CStr(dati1(7)), 2, 0)
    prs = MakeStrProp("ID", CStr(opt(10)))
    PutElement("材料", prs, stl_c(opt(10)), 2, 0)
    PutTagClose("アンカーボルト", 1)

    If dati1(2) + dati1(8) > 0 Then
        ' The opening tag reuses prs, so it carries the bolt material ID; col_201 reads no
        ' attribute from this tag.
        PutTagOpen("せん断補強用縦筋", prs, 1)
        PutElement("径", "", bar_d_c(opt(6)), 2, 0)
        PutElement("本数-X", "", CStr(dati1(2)), 2, 0)
        PutElement("本数-Y", "", CStr(dati1(8)), 2, 0)
        PutTagClose("せん断補強用縦筋", 1)
    End If

    prs = MakeStrProp("ID", CStr(opt(8)))
    If opt(8) = 0 Then
        txt = "Fc"
    Else
        txt = "Lc"
    End If
    PutElement("コンクリート材料", prs, txt & float_to_int_to_str(datf1(28)), 1, 0)

    prs = MakeStrProp("ID", CStr(kei_mat(opt(6))))
    PutElement("主筋材料", prs, bar_m_c(kei_mat(opt(6))), 1, 0)
    prs = MakeStrProp("ID", CStr(opt(7)))
    ' The cover travels as an attribute and is read back into datf1(29).
    prs = prs & MakeStrProp("かぶり厚", Format(datf1(29), "##0.0"))
    PutElement("フープ筋径", prs, bar_d_c(opt(7)), 1, 0)

End Sub

''''''''''''''''''''''''''''''''
'' Xml Read
''''''''''''''''''''''''''''''''
Function col_200(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf(,) As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer) As Integer
    Dim reader As System.Xml.XmlTextReader
    Dim i_count As Integer

    ' Imports each Record as record 1, 2, ... of FilWrk and returns the count. FilWrk is moved to
    ' FilTmp first. If nothing is imported or any exception occurs, FilTmp is copied back, and
    ' FilTmp is always deleted at the end.
    col_200 = 0
    i_count = 0


    reader = New System.Xml.XmlTextReader(XmlFileName)
    ' No external DTD or entity is resolved while reading.
    reader.XmlResolver = Nothing
    If System.IO.File.Exists(FilWrk) Then
        FileCopy(FilWrk, FilTmp)
        System.IO.File.Delete(FilWrk)
    End If

    Try
        While reader.Read
            If reader.NodeType = System.Xml.XmlNodeType.Element Then
                If reader.Name = "Record" Then
                    ' col_init resets the arrays per Record so absent tags keep defaults. Flag 1
                    ' makes col_170 store the record without running col_150.
                    Call col_init(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
                    If col_201(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, reader) > 0 Then
                        i_count = i_count + 1
                        Call col_170(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, i_count, 1)
                    End If
                End If
            End If
        End While

    Catch
        ' This also catches the exception col_201 rethrows, so a failed import restores the
        ' backup.
        i_count = 0
    End Try

    reader.Close()

    If i_count = 0 Then
        err_100(80, 0)

        If System.IO.File.Exists(FilTmp) Then
            FileCopy(FilTmp, FilWrk)

        End If

    End If
    If System.IO.File.Exists(FilTmp) Then System.IO.File.Delete(FilTmp)
    Return i_count

End Function

''' <summary>
''' Reads elements up to the end of one Record. prs keeps the last start tag, so each text node
''' belongs to it. direct comes from the Place name. alc_flag is 1 inside アンカーボルト and 2 inside
''' せん断補強用縦筋, which decides whether 径 and the 本数 tags go to the bolts or the bars. Returns 1 only on
''' reaching the Record end tag. An error is reported and passed on to the caller.
''' </summary>
Private Function col_201(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef title As String, _
                                 ByRef kei_mat() As Integer, ByRef reader As System.Xml.XmlTextReader) As Integer
    Dim prs As String
    Dim txt As String
    Dim dir As String
    Dim jk, jk1, sec1, sec2, jk3 As Integer
    Dim i As Integer
    Dim aip(1) As Integer
    Dim ksg(7) As Single
    Dim wk As DialogResult
    Dim direct, alc_flag As Integer


    ' aip(i) stays -1 until a steel element is seen for direction i, which decides opt(4) at the
    ' Record end.
    direct = -1
    alc_flag = 0
    aip(0) = -1
    aip(1) = -1

    Try
        While reader.Read
            If reader.NodeType = System.Xml.XmlNodeType.Element Then
                prs = reader.Name

                Select Case prs
                    Case "Place"
                        dir = GetStrAttr(reader, "Name")
                        If dir = "X" Then
                            direct = 0
                        ElseIf dir = "Y" Then
                            direct = 1
                        Else
                            direct = -1
                        End If

                    Case "鉄骨"
                        If direct <> -1 Then
                            aip(direct) = GetIntAttr(reader, "ID")
                        End If

                    Case "アンカーボルト"
                        alc_flag = 1
                    Case "せん断補強用縦筋"
                        alc_flag = 2

                    Case "材料"
                        If alc_flag = 1 Then
                            opt(10) = GetIntAttr(reader, "ID")
                        End If
                    Case "フープ筋径"
                        datf1(29) = GetFloatAttr(reader, "かぶり厚")
                        opt(7) = GetIntAttr(reader, "ID")

                End Select
            ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
                txt = reader.Value
                Select Case prs
                    Case "Name"
                        'ビームの断面名の場合
                        title = txt
                    Case "B"
                        If direct <> -1 Then datf1(direct * Dn1) = str_to_float(txt)
                    Case "D"
                        If direct <> -1 Then datf1(direct * Dn1 + 1) = str_to_float(txt)
                    Case "主筋"
                        If direct <> -1 Then Call get_bar_data1(txt, bar_d_c, 10, dati1(direct * 6), jk1, opt(6))

                    Case "鉄骨"
                        If direct <> -1 And txt <> "" Then
                            ' For IDs below 6, sets the direction's dati2 pair and datf2 row,
                            ' storing kinds 3 and above as 3, and aip takes the parsed kind, with
                            ' 16 becoming 5. For IDs 6 and 7, four dimensions go to datf2 row 0.
                            Call get_stl_memb(txt, jk, jk1, ksg, 0)
                            'transform into extended marker
                            If aip(direct) < 6 Then
                                dati2(2 + direct) = jk1
                                If jk < 3 Then
                                    dati2(direct) = jk
                                Else
                                    dati2(direct) = 3
                                End If

                                For i = 0 To 7
                                    datf2(direct, i) = ksg(i)
                                Next
                                If jk = 16 Then
                                    aip(direct) = 5
                                Else
                                    aip(direct) = jk
                                End If
                            Else
                                For i = 0 To 3
                                    datf2(0, i) = ksg(i)
                                Next
                            End If
                        End If
                    Case "NL"
                        If direct <> -1 Then datf1(3 + direct * Dn1) = str_to_float(txt)
                    Case "ML"
                        If direct <> -1 Then datf1(5 + direct * Dn1) = str_to_float(txt)
                    Case "QL"
                        If direct <> -1 Then datf1(7 + direct * Dn1) = str_to_float(txt)
                    Case "NE"
                        If direct <> -1 Then datf1(4 + direct * Dn1) = str_to_float(txt)
                    Case "ME"
                        If direct <> -1 Then datf1(6 + direct * Dn1) = str_to_float(txt)
                    Case "QE"
                        If direct <> -1 Then datf1(8 + direct * Dn1) = str_to_float(txt)
                    Case "Lf"
                        If direct <> -1 Then datf1(13 + direct * Dn1) = str_to_float(txt)
                    Case "Bx"
                        datf1(9) = str_to_float(txt)
                    Case "By"
                        datf1(23) = str_to_float(txt)
                    Case "Ax"
                        If alc_flag = 1 Then datf1(10) = str_to_float(txt)
                    Case "Ay"
                        If alc_flag = 1 Then datf1(24) = str_to_float(txt)
                    Case "径"
                        If alc_flag = 1 Then
                            opt(9) = str_to_int(txt, 0)
                        ElseIf alc_flag = 2 Then
                            opt(6) = get_list_index(txt, bar_d_c, 10)
                        End If
                    Case "本数-X"
                        If alc_flag = 1 Then
                            dati1(1) = str_to_int(txt, 0)
                        ElseIf alc_flag = 2 Then
                            dati1(2) = str_to_int(txt, 0)
                        End If

                    Case "本数-Y"
                        If alc_flag = 1 Then
                            dati1(7) = str_to_int(txt, 0)
                        ElseIf alc_flag = 2 Then
                            dati1(8) = str_to_int(txt, 0)
                        End If
                    Case "コンクリート材料"
                        ' Sets opt(8) and the strength in datf1(28) from the text.
                        Call get_concrete_data(txt, opt(8), datf1(28))
                End Select

            ElseIf reader.NodeType = System.Xml.XmlNodeType.EndElement Then
                Select Case reader.Name
                    Case "Place"
                        direct = -1
                    Case "アンカーボルト", "せん断補強用縦筋"
                        alc_flag = 0
                    Case "Record"
                        ' The first match wins: 6 gives 5, 7 gives 6, no X member gives 4, no Y
                        ' member gives 3, X kind 5 gives 2, and Y kind 5 gives 1. Otherwise opt(4)
                        ' keeps col_init's 0. For example, aip (1, 5) gives 1.
                        If aip(0) = 6 Or aip(1) = 6 Then
                            opt(4) = 5
                        ElseIf aip(0) = 7 Or aip(1) = 7 Then
                            opt(4) = 6
                        ElseIf aip(0) = -1 Then
                            opt(4) = 4
                        ElseIf aip(1) = -1 Then
                            opt(4) = 3
                        ElseIf aip(0) = 5 Then
                            opt(4) = 2
                        ElseIf aip(1) = 5 Then
                            opt(4) = 1
                        End If

                        col_201 = 1
                        Exit While
                End Select
            End If
        End While


    Catch
        ' Reports first, then rethrows so col_200 restores FilWrk.
        Call err_100(81, 0)
        Throw
    End Try

End Function

''' <summary>
''' Builds the PDF by calling col_180 with no Graphics while _pdf is 1. A page is added after each
''' call that returns a record to resume from, so no trailing blank page is made.
''' </summary>
Sub col_pdf()
    Dim i As Integer

    pr_page_count = 1
    pr_data_count = 1
    Call pdf_init()

    ' A layout with no rows or columns produces nothing and resets the counters.
    If pr_xn = 0 Or pr_yn = 0 Then
        pr_page_count = 0
        pr_data_count = 0
        Exit Sub
    End If


    _pdf = 1
    Do While (True)
        pr_data_count = col_180(Nothing)

        If pr_data_count = 0 Then
            pr_page_count = 0
            Exit Do
        End If
        pr_page_count = pr_page_count + 1
        _c1pdf.NewPage()
    Loop


    _pdf = 0
    _c1pdf.Save(PdfFileName)
    ' Asks whether to open the saved file; a launch failure shows a message.
    If (inf_200("このPDF文書を開きますか？") = 1) Then
        Try
            System.Diagnostics.Process.Start(PdfFileName)
        Catch
            err_200("PDF文書が開けません", 0)
        End Try
    End If

End Sub

''' <summary>
''' True when no stored record has opt(4) of 5 or more; False at the first such record. The arrays
''' are cloned first so reading records leaves the caller's data unchanged.
''' </summary>
Function col_old_data(ByVal datf1() As Single, _
                       ByVal datf2(,) As Single, _
                       ByVal dati1() As Integer, _
                       ByVal dati2() As Integer, _
                       ByVal resf(,) As Single, _
                       ByVal opt() As Integer, _
                       ByVal ud() As Integer, _
                       ByVal title As String, _
                       ByVal kei_mat() As Integer) As Boolean

    Dim j As Integer
    col_old_data = False
    datf1 = datf1.Clone() : datf2 = datf2.Clone() : dati1 = dati1.Clone() : dati2 = dati2.Clone()
    resf = resf.Clone() : opt = opt.Clone() : ud = ud.Clone() : kei_mat = kei_mat.Clone()

    For j = 1 To counter
        Call col_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, j)
        If opt(4) >= 5 Then Exit Function
    Next
    col_old_data = True
End Function

Sub load_mat1(ByRef kei_mat() As Integer)

    Dim i As Integer
    Dim frm_p As Form
    Dim frm_m1 As frmMat1
    ' kei_mat goes to svi1 for frmMat1 and comes back only when the dialog returns OK.
    For i = 0 To LOAD_IND
        svi1(i) = kei_mat(i)
    Next

    frm_p = Form.ActiveForm
    frm_m1 = New frmMat1()
    ' Each dialog routine records the active form's position in cur_left and cur_top for the new
    ' form to read.
    cur_left = frm_p.Left
    cur_top = frm_p.Top

    If frm_m1.ShowDialog() = Windows.Forms.DialogResult.OK Then
        For i = 0 To LOAD_IND
            kei_mat(i) = svi1(i)
        Next
    End If
    frm_m1.Dispose()
End Sub
''' <summary>
''' Shows frmMat2 modally; no result is returned.
''' </summary>
Sub load_mat2()
    Dim frm_p As Form
    Dim frm_m2 As frmMat2
    frm_p = Form.ActiveForm
    frm_m2 = New frmMat2()
    cur_left = frm_p.Left
    cur_top = frm_p.Top

    frm_m2.ShowDialog()
    frm_m2.Dispose()

End Sub

''' <summary>
''' Shows frmPrnStyle modally.
''' </summary>
Sub load_prn_style()
    Dim frm_p As Form
    Dim frm_m As frmPrnStyle
    frm_p = Form.ActiveForm
    frm_m = New frmPrnStyle()
    cur_left = frm_p.Left
    cur_top = frm_p.Top

    frm_m.ShowDialog()
    frm_m.Dispose()

End Sub

''' <summary>
''' Returns 1 when frmPrnData closes with OK, otherwise 0.
''' </summary>
Function load_print_data() As Integer
    Dim frm_p As Form
    Dim frm_m As frmPrnData

    frm_p = Form.ActiveForm
    frm_m = New frmPrnData()
    cur_left = frm_p.Left
    cur_top = frm_p.Top

    load_print_data = 0
    If frm_m.ShowDialog() = DialogResult.OK Then
        load_print_data = 1
    End If
    frm_m.Dispose()

End Function
''' <summary>
''' Returns 1 when frmTitle closes with OK, otherwise 0.
''' </summary>
Function load_title() As Integer
    Dim frm_p As Form
    Dim frm_m As frmTitle

    frm_p = Form.ActiveForm
    frm_m = New frmTitle()
    cur_left = frm_p.Left
    cur_top = frm_p.Top

    load_title = 0
    If frm_m.ShowDialog() = DialogResult.OK Then
        load_title = 1
    End If
    frm_m.Dispose()

End Function
''' <summary>
''' Returns 1 when frmDelete closes with OK, otherwise 0.
''' </summary>
Function load_delete() As Integer
    Dim frm_p As Form
    Dim frm_m As frmDelete

    frm_p = Form.ActiveForm
    frm_m = New frmDelete()
    cur_left = frm_p.Left
    cur_top = frm_p.Top

    load_delete = 0
    If frm_m.ShowDialog() = DialogResult.OK Then
        load_delete = 1
    End If
    frm_m.Dispose()

End Function
''' <summary>
''' Returns 1 when frmSort closes with OK, otherwise 0.
''' </summary>
Function load_sort() As Integer
    Dim frm_p As Form
    Dim frm_m As frmSort

    frm_p = Form.ActiveForm
    frm_m = New frmSort()
    cur_left = frm_p.Left
    cur_top = frm_p.Top

    load_sort = 0
    If frm_m.ShowDialog() = DialogResult.OK Then
        load_sort = 1
    End If
    frm_m.Dispose()

End Function

''' <summary>
''' Copies opt and resf into svi2 and svf2 for frmColSR1; nothing is copied back.
''' </summary>
Sub load_col1(ByVal opt() As Integer, ByVal resf(,) As Single)
    Dim i, j As Integer
    Dim frm_p As Form
    Dim frm_c1 As frmColSR1

    For i = 0 To Optmax
        svi2(i) = opt(i)
    Next

    For j = 0 To 1
        For i = 0 To Rn
            svf2(j, i) = resf(j, i)
        Next
    Next

    frm_p = Form.ActiveForm
    frm_c1 = New frmColSR1()
    cur_left = frm_p.Left
    cur_top = frm_p.Top

    frm_c1.ShowDialog()
    frm_c1.Dispose()
End Sub
''' <summary>
''' Returns 1 when frmExpXml closes with OK, otherwise 0.
''' </summary>
Function load_exp_xml() As Integer
    Dim frm_p As Form
    Dim frm_x As frmExpXml
    frm_p = Form.ActiveForm
    frm_x = New frmExpXml()
    cur_left = frm_p.Left
    cur_top = frm_p.Top

    load_exp_xml = 0
    If frm_x.ShowDialog() = DialogResult.OK Then
        load_exp_xml = 1
    End If
    frm_x.Dispose()

End Function

End Module
