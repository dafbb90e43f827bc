' Checks a beam whose section combines a steel shape with reinforced concrete at five positions
' along the span: index 0 left end, 1 left joint, 2 centre, 3 right joint, 4 right end. These
' positions are built from three input sections (left, centre, right), held in Dn1-wide blocks of
' datf1 and Sn1-wide blocks of dati1. beam_150 validates and normalises one record and derives the
' long- and short-term moments and shears at each position. It then calls beam_151, beam_152 and
' beam_153 for the steel and concrete allowables and writes demands, allowables and check ratios
' into resf. beam_170 and beam_ref store and load fixed-size binary records of these arrays in
' FilWrk, and the print, PDF, XML and text routines all go through them. Helpers share module
' fields such as con_use, bar_use, bar_use_s, dt_s and blt_d, set by one stage and read by later
' ones, and ext_def must fill the lookup tables before any calculation runs.
Option Strict Off
Option Explicit On 

Imports System.IO
Imports System.Xml
Imports C1.C1Pdf

Public Module Beam

    '*** 数値 ***

    ' キーワード標準設定値など
    Public Const Dn1 As Integer = 10
    ''' <summary>
    ''' Dn1 (10) is both the stride between the left, centre and right blocks of datf1 and, in
    ''' places, a literal index: resf(j, Dn1) and the kei_mat upper bound. Dn1max is the top index
    ''' of datf1.
    ''' </summary>
    Public Const Dn1max As Integer = 41
    ''' <summary>
    ''' Also the last index written after the 30..41 block in a record, and the print height
    ''' pr_yw.
    ''' </summary>
    Public Const Dn1maxOld As Integer = 29
    ''' <summary>
    ''' Stride of one section's block in dati1: offsets 0 and 1 are the first- and second-row top
    ''' bar counts, 2 and 3 the bottom ones, 4 the stirrup count and 5 the stirrup pitch, as
    ''' beam_181 prints them.
    ''' </summary>
    Public Const Sn1 As Integer = 6
    ''' <summary>
    ''' Top index of dati1: three sections of Sn1 entries give 0..17, the range beam_170 and
    ''' beam_ref transfer.
    ''' </summary>
    Public Const Sn1max As Integer = 17
    ''' <summary>
    ''' Top index of dati2; entries 0..2 hold each section's steel shape kind and 3..5 its shape
    ''' code.
    ''' </summary>
    Public Const Sn2 As Integer = 8
    ''' <summary>
    ''' Top index of opt; beam_170 and beam_ref store all Optmax + 1 options as Short values.
    ''' </summary>
    Public Const Optmax As Integer = 19
    ''' <summary>
    ''' The top column index of resf.
    ''' </summary>
    Public Const Rn As Integer = 28

    ' 印刷位置
    Public Const MAX_POS As Integer = 4

    ' 文字数
    Public Const MAX_RESF As Integer = 64
    Public Const MAX_DATF As Integer = 19
    Public Const MAX_DATI As Integer = 17

    ''' <summary>
    ''' Record stride in the work file: record n starts at byte (n - 1) * datsize + 1 in both
    ''' beam_170 and beam_ref, so they must agree; ext_def keeps this smaller size in datsize_old
    ''' and makes DATA_BYTE the current one.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 1001
    Private Const DATA_BYTE As Integer = DATA_BYTE_OLD + 30

    ''' <summary>
    ''' Allowable bar tension stresses filled by set_bar_ft1, indexed by bar grade (through kei_mat)
    ''' and case; column 0 is used alongside the fs(0) concrete value and column 1 alongside fs(1).
    ''' </summary>
    Public bar_ft(3, 2) As Single

    ' 鉄筋の断面積
    Public bar_at(11) As Single

    Public kei(9) As String
    Public kei_ft(9, 2) As Single

    Public at_n(11) As String

    ''' <summary>
    ''' Bar grade names, indexed by the grade value kei_mat gives for a diameter index.
    ''' </summary>
    Public bar_m_c(3) As String

    '***************************************************************
    '* 鉄筋径
    '*   0 : D10
    '*   1 : D13
    '*   2 : D16
    '*   3 : D19
    '*   4 : D22
    '*   5 : D25
    '*   6 : D29
    '*   7 : D32
    '*   8 : D35
    '*   9 : D38
    '*  10 : D41
    '***************************************************************
    Public bar_d_c(11) As String

    ''' <summary>
    ''' Steel strength per grade index (opt(4) at the ends, opt(5) at the centre), refilled by
    ''' stl_def; beam_151 uses it for bending and, divided by 1.73205, for shear.
    ''' </summary>
    Public stl_f(5) As Single
    ''' <summary>
    ''' Used in place of stl_f for the bending allowable when the shape's flange thickness shps(3)
    ''' exceeds 40.
    ''' </summary>
    Public stl_40(5) As Single

    Public frmMain As frmBeam

    Public Const MAX_SHAPE As Integer = 4

    ''' <summary>
    ''' Steel grade names printed and exported through opt(4) and opt(5).
    ''' </summary>
    Public stl_c(5) As String
    ''' <summary>
    ''' Hole-method names; beam_201 turns an imported name back into its index with get_list_index,
    ''' so the order must stay fixed.
    ''' </summary>
    Public blt_c(4) As String
    ''' <summary>
    ''' Per-method value indexed by blt_d; beam_151 takes 10 * blt_r(blt_d) + blt_h as the width of
    ''' one hole allowance at a joint.
    ''' </summary>
    Public blt_r(4) As Single
    Public blt_n As Integer
    Public htb_c(2) As String

    ''' <summary>
    ''' beam_152 sets this to ten times datf1(30) and beam_rma passes it to get_n, so every RC
    ''' stress below works from the scaled value.
    ''' </summary>
    Public con_use As Single
    ''' <summary>
    ''' Copied from opt(2) by beam_152; opt(2) = 0 is printed as Fc and any other value as Lc.
    ''' </summary>
    Public con_mat As Integer
    Public con_g As Single

    '荷重条件

    Public load_case As Integer
    Public snow_case As Integer

    '鉄筋種類
    Public bar_use As Integer
    ''' <summary>
    ''' Stirrup diameter index from opt(13), set by beam_152; indexes above 10 make bar_dtf take its
    ''' size from hi_bar_data.
    ''' </summary>
    Public bar_use_s As Integer

    '接合部の状態入力
    Public b_act As Integer

    ''' <summary>
    ''' Concrete cover in cm (datf1(31) after beam_150's conversion); bar_dtf measures the bar depth
    ''' from it.
    ''' </summary>
    Public dt_s As Single
    ''' <summary>
    ''' Copied from datf1(32), the QE multiplier of the opt(11) = 2 shear formula, which beam_150
    ''' requires to be at least 1.
    ''' </summary>
    Public n_qd As Single

    'データセット 1
    Public stl_mat As Integer
    ''' <summary>
    ''' Index into blt_r and blt_c taken from opt(3) by beam_151.
    ''' </summary>
    Public blt_d As Integer
    Public blt_p As Integer
    Public htb_mat As Integer
    ''' <summary>
    ''' Bolt hole diameter from datf1(36), added to each hole allowance in beam_151.
    ''' </summary>
    Public blt_h As Single
    ''' <summary>
    ''' Transfer buffer for load_mat1: it receives kei_mat before the material dialog opens and is
    ''' copied back only when the dialog returns OK.
    ''' </summary>
    Public svi1(13) As Integer
    Public svf1(5) As Single
    Public svf2(2, 8) As Single
    ''' <summary>
    ''' datf1 slot list filled by ext_def; beam_150 reads entries 9..14 to make those slots
    ''' positive.
    ''' </summary>
    Public datf_ind(19) As Integer

    ' 印刷関変数
    Public m_dsp(64) As String

    ''' <summary>
    ''' Path of the text file imported by beam_300.
    ''' </summary>
    Public TxtFileName As String

    ' 印刷イメージデータ変換テーブル
    Private DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 15}


    ''' <summary>
    ''' The application ends before any form is created when get_user_info fails; visual styles are
    ''' enabled before Application.Run creates frmBeam.
    ''' </summary>
    <STAThread()> _
    Public Sub Main()

        If get_user_info() = False Then
            System.Windows.Forms.Application.Exit()
            Return
        End If

        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.Run(New frmBeam)
    End Sub

    Public Sub ext_def()

        ' Fills the name, area and steel tables and the default settings that every calculation,
        ' print and import routine reads; bar_d_c and bar_at share the diameter index 0..10.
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

        ' Bar areas by the bar_d_c index; beam_152 and beam_153 divide count times area by lengths
        ' in cm to get the steel ratios.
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

        stl_def()
        set_h_list()

        ' Slots in order: B and D of each section (0, 1, 10, 11, 20, 21), ML (3, 13, 23), ME (4,
        ' 14, 24), QL (5, 25), QE (6), then span, end offsets and joint lengths (7, 8, 28, 9, 29).
        datf_ind(0) = 0
        datf_ind(1) = 1
        datf_ind(2) = 10
        datf_ind(3) = 11
        datf_ind(4) = 20
        datf_ind(5) = 21
        datf_ind(6) = 3
        datf_ind(7) = 13
        datf_ind(8) = 23
        datf_ind(9) = 4
        datf_ind(10) = 14
        datf_ind(11) = 24
        datf_ind(12) = 5
        datf_ind(13) = 25
        datf_ind(14) = 6
        datf_ind(15) = 7
        datf_ind(16) = 8
        datf_ind(17) = 28
        datf_ind(18) = 9
        datf_ind(19) = 29

        con_use = 21
        con_g = 24
        con_mat = 0
        counter = 0
        current = 0
        mode = 0
        t_count = 0

        ' title_fil offsets in beam_170 and beam_ref are multiples of datsize.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        cur_name = ""
        cur_path = ""

        ' Print box width in characters; beam_181 right-aligns text against it and draws its rules
        ' across pr_xw * chrx.
        pr_xw = 82
        pr_yw = Dn1maxOld

        MainFormWidth = 708
        MainFormHeight = 488

        get_file_name()
    End Sub

    '===============================================================================
    '   断面の検討
    '-------------------------------------------------------------------------------
    '   返り値
    '       0.エラー
    '       1.正常終了
    '-------------------------------------------------------------------------------
    Public Function beam_150(ByRef datf10() As Single, ByRef datf2(,) As Single, _
                            ByRef dati1() As Integer, ByRef dati2() As Integer, _
                            ByRef resf(,) As Single, ByRef opt() As Integer, _
                            ByRef ud() As Integer, ByVal kei_mat() As Integer) As Integer

        ' Returns 1 only when every stage succeeds. On an input error or a failed stage it reports
        ' through err_300, err_400 or err_200 and returns 0. Moments and shears for positions 0..4
        ' are first gathered in resk: row 0 ML, row 1 the ME values later turned into the upper
        ' short-term moment, row 2 the lower one, row 3 QL, row 4 QS, row 5 QE. They are moved
        ' into resf once beam_151 and beam_152 have supplied the allowable moments.
        Dim err_no As Integer
        Dim i As Integer, j As Integer, k As Integer

        Dim datf1(Dn1max) As Single
        Dim mdl As Single, kej As Single, alp As Single
        Dim z As Single, bet As Single

        Dim resk(5, 4) As Single

        Dim whw(2, 1) As Single

        Dim kei_m(2, 2) As Single

        Dim stl_span As Single

        beam_150 = 0

        '----- データの調整 -----

        For i = 0 To Dn1max
            ' Working copy: the unit changes below act on this local array only, so the caller's
            ' datf10 keeps B, D and cover in mm for beam_170 to store.
            datf1(i) = datf10(i)
        Next

        ' 応力度計算用の単位に変換
        For i = 0 To 2
            ' B,D : [mm] --> [cm]
            datf1(i * Dn1) *= 0.1
            ' Each section's B and D (slots 0/1, 10/11, 20/21) go from mm to cm, like the cover in
            ' slot 31; beam_152 and beam_153 work in cm.
            datf1(i * Dn1 + 1) *= 0.1
        Next

        ' かぶり厚 : [mm] --> [cm]
        datf1(31) *= 0.1

        ' Sのマイナス符号を取る
        For i = 9 To 14
            ' datf_ind(9..14) are slots 4, 14, 24, 5, 25 and 6, so ME, QL and QE are used by
            ' magnitude whatever sign they were entered with.
            datf1(datf_ind(i)) = Math.Abs(datf1(datf_ind(i)))
        Next

        ' FS
        datf1(33) = 1

        '----- データのチェック -----

        err_no = 0
        ' A section whose kind dati2(i) is not 3 needs a nonzero shape code in dati2(i + 3). The
        ' centre (i = 1) is excused when opt(9) = 1 and the right (i = 2) when opt(8) = 1, because
        ' both are copied from the left below. Kind 3 needs all four datf2 dimensions. The right
        ' section is skipped entirely when opt(1) = 1.
        For i = 0 To 2
            If i = 2 And opt(1) = 1 Then GoTo EXTRACT
            If dati2(i) <> 3 Then
                If dati2(i + 3) = 0 Then
                    If i = 0 Then
                        err_no = 1
                    ElseIf i = 1 And opt(9) = 0 Then
                        err_no = 1
                    ElseIf i = 2 And opt(8) = 0 Then
                        err_no = 1
                    End If
                End If
            Else
                For j = 0 To 3
                    If datf2(i, j) < 0.001F Then
                        err_no = 2
                    End If
                Next j
            End If
EXTRACT:
        Next i

        If err_no = 0 Then
            ' Span checks run only after the shape checks pass, and only the first failure is
            ' reported; the two end offsets datf1(8) and datf1(28) may not add up to more than the
            ' span, since they are later subtracted to form the clear span L'.
            If datf1(7) < 0.001F Then
                err_no = 3
            ElseIf datf1(8) + datf1(28) > datf1(7) Then
                err_no = 4
            ElseIf datf1(33) < 0.001F Then
                err_no = 5
            ElseIf datf1(30) < 0.001F Then
                err_no = 6
            ElseIf datf1(32) < 1# - 0.001F Then
                ' datf1(32) multiplies QE in the opt(11) = 2 shear formula and must be at least 1,
                ' within 0.001.
                err_no = 7
            End If
        End If

        ' No caller array has been changed yet when these errors return, so a rejected record
        ' leaves the caller's data as it was.
        If err_no > 0 Then
            Select Case err_no
                Case 1, 2
                    Call err_300("部材サイズ")
                Case 3
                    Call err_300("スパン長")
                Case 4
                    Call err_400("スパン長", "継手長")
                Case 5
                    Call err_300("溶接の有効強度")
                Case 6
                    Call err_300("コンクリート強度")
                Case 7
                    Call err_300("せん断力の割増し率")
            End Select
            Exit Function
        End If

        '主筋数のチェック
        For j = 0 To 2
            ' First-row top and bottom counts and the stirrup count below 2 become 2, and a zero
            ' pitch becomes 200, matching beam_init; dati1 is ByRef, so the caller keeps the
            ' corrections.
            If dati1(j * Sn1) < 2 Then dati1(j * Sn1) = 2
            If dati1(j * Sn1 + 2) < 2 Then dati1(j * Sn1 + 2) = 2
            If dati1(j * Sn1 + 4) < 2 Then dati1(j * Sn1 + 4) = 2
            If dati1(j * Sn1 + 5) = 0 Then dati1(j * Sn1 + 5) = 200
        Next j

        'データの調整
        If opt(9) = 1 Then
            ' 左端-->右端（端部の断面形状が同じ）
            dati2(1) = dati2(0)
            ' With opt(9) = 1, section 1 (the centre, whose ML is slot 13) takes the left
            ' section's kind, shape code and all eight datf2 values.
            dati2(4) = dati2(3)
            For i = 0 To 7
                datf2(1, i) = datf2(0, i)
            Next
        End If

        ' With opt(8) = 1 or opt(1) = 1, section 2 (the right) becomes a copy of the left; opt(1)
        ' = 1 also sets the right offset equal to the left one below.
        If (opt(8) = 1 Or opt(1) = 1) Then
            ' 左端-->中央（中央の断面形状が同じ）
            dati2(2) = dati2(0)
            dati2(5) = dati2(3)
            For i = 0 To 7
                datf2(2, i) = datf2(0, i)
            Next
        End If

        If opt(1) = 1 Then
            datf1(28) = datf1(8)
        End If

        '== データの初期化 ==

        For j = 0 To 4
            ' Only columns 0..23 are cleared; beam_153 rewrites column 24 for each section it
            ' checks.
            For i = 0 To 23
                resf(j, i) = 0
            Next i
        Next j

        'スパン長

        stl_span = datf1(7)

        ' ud marks positions to skip with -1: 4 when the right end mirrors the left (opt(1) = 1),
        ' 1 and 3 when the left or right joint length is zero. Positions 0 and 2 are never skipped
        ' here.
        For i = 0 To 4
            ud(i) = 0
        Next

        For j = 0 To 5
            For i = 0 To 4
                resk(j, i) = 0
            Next i
        Next j

        If opt(1) = 1 Then
            ud(4) = -1
        End If

        If datf1(9) < 0.001F Then
            ud(1) = -1
        End If

        If datf1(29) < 0.001F Then
            ud(3) = -1
        End If

        'M
        '左
        resk(0, 0) = datf1(3)
        '中
        resk(0, 2) = datf1(13)
        ' Row 3 holds QL: slot 5 on the left and, unless the right mirrors the left, slot 25 on
        ' the right.
        resk(3, 0) = datf1(5)

        If opt(1) = 0 Then
            '右
            resk(0, 4) = datf1(23)
            resk(3, 4) = datf1(25)
        Else
            ' A mirrored right end reuses the left values, which makes the moment curve below
            ' symmetric.
            resk(0, 4) = resk(0, 0)
            resk(3, 4) = resk(3, 0)
        End If

        '****** M *******

        alp = (2# * (resk(0, 4) - resk(0, 0)) + 4# * (resk(0, 2) + resk(0, 0))) / stl_span / stl_span
        ' alp, bet and z give M(x) = alp·x² + bet·x + z with M(0) = left ML, M(L) = right ML and
        ' M(L/2) = minus the centre ML, so the centre is entered with the opposite sign. Example:
        ' ends 100, centre 50, L = 10 give alp = 6, bet = -60, z = 100, so M(5) = -50 and M(2) =
        ' 4.
        bet = (-4# * resk(0, 2) - 3# * resk(0, 0) - resk(0, 4)) / stl_span

        z = resk(0, 0)

        '左継手位置
        If ud(1) <> -1 Then
            ' Left joint at x = left joint length (slot 9): ML is taken from the curve, and QL is
            ' interpolated linearly from +left QL at x = 0 to -right QL at x = L, by magnitude.
            mdl = datf1(9)
            resk(0, 1) = alp * mdl * mdl + bet * datf1(9) + z
            ' Example: QL 60 left, 40 right, L = 10, x = 2 gives |60 - 2 · 100 / 10| = 40.
            resk(3, 1) = Math.Abs(resk(3, 0) - mdl * (resk(3, 0) + resk(3, 4)) / stl_span)
        End If

        '右継手位置
        If ud(3) <> -1 Then
            ' The right joint lies the right joint length (slot 29) in from the right end, so x =
            ' L - slot 29.
            mdl = stl_span - datf1(29)
            resk(0, 3) = alp * mdl * mdl + bet * mdl + z
            resk(3, 3) = Math.Abs(resk(3, 0) - mdl * (resk(3, 0) + resk(3, 4)) / stl_span)
        End If

        ' Position 2 keeps the negated slot-13 value; beam_191 exports it that way and beam_201
        ' negates it back on import.
        resk(0, 2) = -resk(0, 2)

        '****** Q *******

        '左

        resk(1, 0) = datf1(4)

        '中

        resk(1, 2) = datf1(14)

        If opt(1) = 0 Then
            '右
            resk(1, 4) = datf1(24)
        Else
            resk(1, 4) = resk(1, 0)
        End If

        ' kej is QE from datf1(6) when given; otherwise it is the two end row-1 values summed and
        ' divided by the span. Example: 100 and 80 over L = 5 give 36. The same kej goes to every
        ' position.
        kej = datf1(6)
        If kej < 0.001F Then
            kej = (resk(1, 0) + resk(1, 4)) / stl_span
        End If
        resk(4, 0) = kej
        resk(4, 2) = kej
        resk(4, 4) = kej

        If ud(1) <> -1 Then
            '左側
            resk(1, 1) = resk(1, 0) - kej * datf1(9)
            ' At the joints, row 1 falls from the end value by kej per unit length; e.g. 100 - 36
            ' · 1.2 = 56.8 for a joint 1.2 from the left.
            resk(4, 1) = kej
        End If

        If ud(3) <> -1 Then
            '右側
            resk(1, 3) = resk(1, 4) - kej * datf1(29)
            resk(4, 3) = kej
        End If

        ' With opt(10) = 0 the end row-1 values are reduced to the points at offsets datf1(8) and
        ' datf1(28); a mirrored right end is left unchanged.
        If opt(10) = 0 Then
            resk(1, 0) -= kej * datf1(8)
            If ud(4) <> -1 Then
                resk(1, 4) -= kej * datf1(28)
            End If
        End If

        ' Combines ML (row 0) with the magnitude of row 1 into upper (row 1) and lower (row 2)
        ' short-term moments. A positive ML adds to the upper, and the lower gets the excess
        ' floored at 0: ML 30 with 50 gives 80 and 20, ML -30 gives 20 and 80. ML of 0 gives both
        ' the row-1 value. Row 4 becomes kej + QL and row 5 |QE|.
        For j = 0 To 4
            If ud(j) <> -1 Then
                alp = resk(0, j)
                bet = Math.Abs(resk(1, j))
                If alp > 0.001F Then
                    resk(1, j) = alp + bet
                    If alp > bet Then
                        resk(2, j) = 0
                    Else
                        resk(2, j) = bet - alp
                    End If
                Else
                    alp = -alp
                    resk(2, j) = alp + bet
                    If alp > bet Then
                        resk(1, j) = 0
                    Else
                        resk(1, j) = bet - alp
                    End If
                End If
                resk(4, j) += resk(3, j)
                resk(5, j) = Math.Abs(datf1(6))
            End If
        Next j

        'tonに変換
        For j = 0 To 5
            ' Every resk value goes through kn_to_t; the checks run in those units and resf is
            ' converted back with t_to_kn at the end only when unit_si is 1.
            For i = 0 To 4
                resk(j, i) = kn_to_t(resk(j, i))
            Next i
        Next j

        For j = 0 To 2
            For i = 0 To 1
                whw(j, i) = 0
            Next i
        Next j

        ' beam_151 fills the steel columns 7, 8, 16, 18 and 20 of resf and the steel width and
        ' depth of each section in whw.
        k = beam_151(datf1, datf2, dati2, opt, resf, ud, whw)

        If k = 0 Then Exit Function

        For j = 0 To 2
            For i = 0 To 2
                kei_m(j, i) = 0
            Next i
        Next j

        ' beam_152 fills the RC allowable moments (columns 9..12) and the column-21 end moments,
        ' and returns each section's B, D and bar depth in kei_m; it also edits the local datf1.
        k = beam_152(datf1, dati1, opt, resf, ud, kei_mat, kei_m)
        If k = 0 Then Exit Function

        ' In each checked section the RC width and depth, both in cm, must be at least the steel
        ' width and depth.
        For j = 0 To 2
            If ud(2 * j) <> -1 Then
                If kei_m(j, 0) < whw(j, 0) Then
                    Call err_200("RC断面の幅が鉄骨の幅より小さくなっています", 0)
                    Exit Function
                ElseIf kei_m(j, 1) < whw(j, 1) Then
                    Call err_200("RC断面のせいが鉄骨せいより小さくなっています", 0)
                    Exit Function
                End If
            End If
        Next j

        ' For each checked position, columns 0..2 get ML and the upper and lower short-term
        ' moments, and column 22 the share of the long-term moment taken by the steel. bet and z
        ' are the steel allowable (column 7) and the RC allowable for the tension side (9 or 10 by
        ' the sign of ML), each over |ML|.
        For j = 0 To 4
            If ud(j) = -1 Then GoTo RMA
            For i = 0 To 2
                resf(j, i) = resk(i, j)
            Next i
            If Math.Abs(resf(j, 0)) > 0.001F Then
                bet = resf(j, 7) / Math.Abs(resf(j, 0))
                If resf(j, 0) > 0.001F Then
                    alp = resf(j, 9)
                Else
                    alp = resf(j, Dn1)
                End If
                z = alp / Math.Abs(resf(j, 0))
                ' If the steel alone falls short its share is bet; if the RC alone falls short the
                ' steel takes 1 - z; otherwise the shares follow the capacities. Examples with ML
                ' = 100: steel 150, RC 50 give share 0.5; steel 200, RC 300 give 2 / (2 + 3) =
                ' 0.4.
                If bet < 1 Then
                    resf(j, 22) = bet
                ElseIf z < 1 Then
                    resf(j, 22) = 1# - z
                Else
                    resf(j, 22) = bet / (bet + z)
                End If
            Else
                ' With ML near zero the share is the steel allowable over steel plus the larger RC
                ' allowable.
                If resf(j, 9) > resf(j, Dn1) Then
                    alp = resf(j, 9)
                Else
                    alp = resf(j, Dn1)
                End If
                resf(j, 22) = resf(j, 7) / (resf(j, 7) + alp)
            End If
            ' QL is split by that share: column 3 is the steel part and column 4 the RC part.
            resf(j, 3) = resk(3, j) * resf(j, 22)
            resf(j, 4) = resk(3, j) * (1# - resf(j, 22))
            'Md / M
            If Math.Abs(resf(j, 1) + resf(j, 2)) > 0.001F Then
                ' The short-term share in column 23 follows the same rule, using the larger of the
                ' upper and lower moments, the steel allowable in column 8 and the RC allowable
                ' for that face, 11 upper or 12 lower.
                If resf(j, 1) > resf(j, 2) Then
                    bet = resf(j, 8) / resf(j, 1)
                    z = resf(j, 11) / resf(j, 1)
                Else
                    bet = resf(j, 8) / resf(j, 2)
                    z = resf(j, 12) / resf(j, 2)
                End If
                If bet < 1 Then
                    resf(j, 23) = bet
                ElseIf z < 1 Then
                    resf(j, 23) = 1# - z
                Else
                    resf(j, 23) = bet / (bet + z)
                End If
            Else
                If resf(j, 11) > resf(j, 12) Then
                    alp = resf(j, 11)
                Else
                    alp = resf(j, 12)
                End If
                resf(j, 23) = resf(j, 8) / (resf(j, 8) + alp)
            End If
            ' Column 5 is the steel part of QS; the RC part in column 6 is set after beam_153 by
            ' the opt(11) rule.
            resf(j, 5) = resk(4, j) * resf(j, 23)

RMA:
        Next j

        ' beam_153 reads column 4 (the RC part of QL) for its opt(11) = 1 shear-span factor, and
        ' writes the RC allowable shears into columns 17 and 19 and the stirrup ratio into column
        ' 24.
        k = beam_153(datf1, dati1, opt, resf, ud, kei_mat, whw, kei_m)

        If k = 0 Then Exit Function

        ' ΣrMy/L': the column-21 end moments summed over the clear span L minus both end offsets;
        ' e.g. 40 + 50 over 9 gives 10.
        alp = (resf(0, 21) + resf(4, 21)) / (datf1(7) - datf1(8) - datf1(28))

        For j = 0 To 4
            If ud(j) = -1 Then GoTo NEXT_J

            ' opt(11) picks the RC short-term shear: 0 takes (1 - share) of QS, 1 takes (1 -
            ' share) of QL plus ΣrMy/L', and any other value takes (1 - share) of QL + n·QE with n
            ' = datf1(32).
            If opt(11) = 0 Then
                resf(j, 6) = resk(4, j) * (1# - resf(j, 23))
            ElseIf opt(11) = 1 Then
                resf(j, 6) = resk(3, j) * (1# - resf(j, 23)) + alp
            Else
                resf(j, 6) = (1# - resf(j, 23)) * (resk(3, j) + datf1(32) * resk(5, j))
            End If
NEXT_J:
        Next j

        For j = 0 To 4
            If ud(j) = -1 Then GoTo NEXT_I

            ' Column 13 is |ML| over steel plus RC allowable for the tension side; columns 14 and
            ' 15 are the upper and lower short-term ratios.
            If resf(j, 0) > 0 Then
                resf(j, 13) = resf(j, 0) / (resf(j, 7) + resf(j, 9))
            Else
                resf(j, 13) = -resf(j, 0) / (resf(j, 7) + resf(j, Dn1))
            End If
            For i = 0 To 1
                resf(j, 14 + i) = resf(j, 1 + i) / (resf(j, 8) + resf(j, 11 + i))
            Next i
            ' Columns 16..19 arrive holding the allowable shears (steel, RC, long-term then
            ' short-term) and are overwritten with demand over allowable. Printing and export
            ' recover an allowable as demand divided by this ratio.
            For i = 0 To 3
                resf(j, 16 + i) = resf(j, 3 + i) / resf(j, 16 + i)
            Next i
NEXT_I:
        Next j

        ' Only the force and moment columns 0..12 and 21 are converted; ratios, shares and the
        ' section modulus in column 20 stay as computed.
        If unit_si = 1 Then
            'tonから KNに変換
            For j = 0 To 4
                For i = 0 To 12
                    resf(j, i) = t_to_kn(resf(j, i))
                Next
                resf(j, 21) = t_to_kn(resf(j, 21))
            Next j
        End If

        beam_150 = 1
    End Function

    '===============================================================================
    '   鉄骨の検討
    '-------------------------------------------------------------------------------
    '   返り値
    '       1.正常終了
    '-------------------------------------------------------------------------------
    Private Function beam_151(ByVal datf1() As Single, ByVal datf2(,) As Single, _
                            ByVal dati2() As Integer, ByVal opt() As Integer, _
                            ByRef resf(,) As Single, ByVal ud() As Integer, _
                            ByRef wk As Single(,)) As Integer

        ' Computes the steel allowables. Each section gets its section modulus and allowable
        ' moments, the joints get values reduced from the centre section, and every checked
        ' position gets shear allowables from the web area. It fills resf columns 7, 8, 16, 18 and
        ' 20 and the steel width and depth in cm per section in wk, and returns 1 when it reaches
        ' the end.
        Dim bx As Single
        Dim err_no As Integer, i As Integer, j As Integer, j1 As Integer
        Dim stlf As Single

        Dim shps(4) As Single
        Dim mta(6) As Single
        Dim frmax As Single, inmax As Single, kis As Single, alps As Single
        Dim whmax As Single, mkMax As Single
        ' mkt row 0 holds the web area per position, row 1 the centre shape's dimensions reused
        ' for the joints, row 2 the hole and web deductions at the joints.
        Dim mkt(2, 4) As Single

        beam_151 = 0

        '鉄骨材料の初期化
        stl_def()

        ' blt_d and blt_h are module fields read below for the joint hole allowance.
        blt_d = opt(3)
        'ボルト孔径
        blt_h = datf1(36)

        err_no = 0

        For i = 0 To 4
            mkt(0, i) = 0
        Next i

        For j = 0 To 2

            If j = 2 And opt(1) = 1 Then Exit For
            If dati2(j) <= 3 Then
                j1 = dati2(j)
            Else
                j1 = 0
            End If

            ' Kind 3 builds the properties from four dimensions with bh_ai, kind 4 from five with
            ' hp_ai, and any other kind looks the shape up by its code in dati2(3 + j); each fills
            ' shps and mta.
            If dati2(j) = 3 Then

                For i = 0 To 3
                    shps(i) = datf2(j, i)
                Next i
                '形状計算
                bh_ai(shps, mta)

            ElseIf dati2(j) = 4 Then

                For i = 0 To 4
                    shps(i) = datf2(j, i)
                Next i

                hp_ai(shps, mta)

            Else
                '形状コード計算
                stl_shp(dati2(3 + j), shps, mta)
            End If

            ' 鉄骨材料強度
            If j <> 1 Then
                ' The centre section (j = 1) uses the centre grade opt(5); both ends use opt(4).
                stl_mat = opt(4)
            Else
                stl_mat = opt(5)
            End If

            stlf = stl_f(stl_mat)
            If shps(3) > 40 Then
                stlf = stl_40(stl_mat)
            End If
            ' datf1(33) scales the strength; beam_150 sets it to 1.
            stlf *= datf1(33)

            ' With opt(6) = 0 the web's bending is ignored: Z = 2I / H with I = B(H³ - Hi³) / 12
            ' from the flanges alone, in cm. Example: H 400, B 200, flange 16 (mm) give I ≈ 23607
            ' and Z ≈ 1180.
            If opt(6) = 0 Then
                frmax = 0.1 * shps(0)
                inmax = 0.1 * (shps(0) - 2# * shps(3))
                whmax = 0.1 * shps(1)
                mkMax = whmax * (frmax * frmax * frmax - inmax * inmax * inmax) / 12#
                mta(3) = 2# * mkMax / frmax
            ElseIf Not j = 1 And datf1(34) < 1# - 0.001F Then
                ' Otherwise, at an end section whose web efficiency datf1(34) is below 1, the
                ' ineffective web share (1 - e)·tw·hw² / 6 is taken off the shape's modulus.
                frmax = 0.1 * (shps(0) - 2# * shps(3))
                kis = 0.1 * (1# - datf1(34)) * shps(2)
                mta(3) = mta(3) - kis * frmax * frmax / 6#
            End If

            ' Web area tw·(H - 2tf), mm² scaled to cm², stored at the section's position (0, 2 or
            ' 4) for the shear allowables below.
            mkt(0, 2 * j) = 0.01 * shps(2) * (shps(0) - 2# * shps(3))

            resf(2 * j, 20) = mta(3)

            ' The long-term allowable moment is the short-term one divided by 1.5.
            resf(2 * j, 7) = 0.01 * stlf * mta(3) / 1.5
            resf(2 * j, 8) = 0.01 * stlf * mta(3)

            ' Steel width and depth in cm, compared with the RC B and D in beam_150.
            wk(j, 0) = 0.1 * shps(1)
            wk(j, 1) = 0.1 * shps(0)

            If j = 1 Then
                For i = 0 To 4
                    mkt(1, i) = shps(i)
                Next i
            End If

        Next j

        mkt(2, 0) = 0
        mkt(2, 1) = 0

        ' Joint values start from the centre section's modulus and web area.
        inmax = resf(2, 20)
        mkMax = mkt(0, 2)

        '継手位置
        If Not (ud(1) = -1 And ud(3) = -1) Then

            '継手部の断面欠損
            If opt(7) = 1 Then
                ' One hole width is 10·blt_r + hole diameter. It is counted 2 times when the
                ' centre flange width is below 250, 4 times above it and 2.75 times at 250. The
                ' lost flange area times its lever H - tf comes off the modulus.
                frmax = 10# * blt_r(blt_d) + blt_h
                If mkt(1, 1) < 250# - 0.001F Then
                    frmax = 2# * frmax
                ElseIf mkt(1, 1) > 250# + 0.001F Then
                    frmax = 4# * frmax
                Else
                    frmax = 2.75 * frmax
                End If
                inmax = inmax - 0.001 * frmax * mkt(1, 3) * (mkt(1, 0) - mkt(1, 3))
                mkt(2, 0) = 0.002 * frmax * mkt(1, 3)
            End If

            ' When the web's bending is counted (opt(6) = 1) and the joint efficiency datf1(35) is
            ' below 1, the ineffective web also comes off the joint modulus.
            If opt(6) = 1 And datf1(35) < 1# - 0.001F Then
                frmax = 0.1 * (mkt(1, 0) - 2# * mkt(1, 3))
                kis = 0.1 * (1# - datf1(35)) * mkt(1, 2)
                inmax = inmax - kis * frmax * frmax / 6#
            End If

            ' The joint web area is reduced by the ineffective web whenever the joint efficiency
            ' is below 1, whatever opt(6) is.
            If datf1(35) < 1# - 0.001F Then
                frmax = 0.1 * (mkt(1, 0) - 2# * mkt(1, 3))
                kis = 0.1 * (1# - datf1(35)) * mkt(1, 2)
                mkMax = mkMax - kis * frmax
                mkt(2, 1) = frmax * 0.1 * mkt(1, 2) * (1# - datf1(35))
            End If
            '左継手
            If ud(1) <> -1 Then
                ' Joint allowables are the centre's scaled by the reduced modulus over the centre
                ' modulus; a modulus 10% lower gives allowables 10% lower.
                resf(1, 20) = inmax
                resf(1, 7) = resf(2, 7) * inmax / resf(2, 20)
                resf(1, 8) = resf(2, 8) * inmax / resf(2, 20)
                mkt(0, 1) = mkMax
            End If
            '右継手
            If ud(3) <> -1 Then
                resf(3, 20) = inmax
                resf(3, 7) = resf(2, 7) * inmax / resf(2, 20)
                resf(3, 8) = resf(2, 8) * inmax / resf(2, 20)
                mkt(0, 3) = mkMax
            End If
        End If

        ' Shear strength is stl_f over 1.73205 (√3), without the stl_40 or datf1(33) adjustments;
        ' the ends use opt(4), the joints and centre opt(5).
        kis = stl_f(opt(4)) / 1.73205
        If opt(4) <> opt(5) Then
            alps = stl_f(opt(5)) / 1.73205
        Else
            alps = kis
        End If

        For i = 0 To 4
            If ud(i) = -1 Then GoTo EXTRACT
            If i = 0 Or i = 4 Then
                stlf = kis
            Else
                stlf = alps
            End If

            bx = 1#

            ' At the ends a web efficiency strictly between 0 and 1 scales the shear area; 0 or 1
            ' leaves it whole.
            If (i = 0 Or i = 4) And (datf1(34) < 1# - 0.001F And (datf1(34)) > 0.001F) Then bx = datf1(34)

            ' The long-term allowable shear is the short-term one over 1.5; beam_150 later turns
            ' both columns into ratios.
            resf(i, 16) = stlf * mkt(0, i) * bx / 1.5
            resf(i, 18) = stlf * mkt(0, i) * bx

EXTRACT:
        Next i

        beam_151 = 1

    End Function
    '===============================================================================
    '   RC部分の曲げの検討
    '-------------------------------------------------------------------------------
    '   返り値
    '       0.エラー
    '       1.正常終了
    '-------------------------------------------------------------------------------
    Private Function beam_152(ByRef datf1() As Single, ByVal dati1() As Integer, _
                            ByVal opt() As Integer, ByRef resf(,) As Single, _
                            ByVal ud() As Integer, _
                            ByVal kei_mat() As Integer, _
                            ByRef wk1 As Single(,)) As Integer

        ' Computes the RC allowable moments for each tension face and both cases, reading
        ' materials and cover from module fields, and returns each section's B, D and bar depth in
        ' wk1. It returns 0 after reporting a section with no effective depth. datf1 is beam_150's
        ' local copy, so the edits here stay there.
        Dim alp As Single, rm As Single
        Dim j As Integer, k As Integer, l As Integer
        Dim r As Single
        Dim c As Single
        Dim d1 As Single
        Dim d2 As Single
        Dim fs() As Single, ft() As Single
        Dim gm(2, 1) As Single, mk(2, 1) As Single

        ' Index 0 of fs and ft feeds the long-term columns 9 and 10 and index 1 the short-term
        ' columns 11 and 12.
        ReDim fs(1), ft(1)

        beam_152 = 0

        ' The allowable bar stress table must be loaded before ft is read from it.
        set_bar_ft1(bar_ft, 0)

        ' 設計基準強度
        con_use = datf1(30)
        con_use = 10# * con_use

        dt_s = datf1(31)
        n_qd = datf1(32)

        bar_use = opt(12)
        bar_use_s = opt(13)

        con_mat = opt(2)

        '接合部の状態入力
        b_act = 0

        ' With opt(0) = 0 the centre and right sections take the left section's B and D.
        If opt(0) = 0 Then
            For j = 0 To 1
                datf1(Dn1 + j) = datf1(j)
                datf1(20 + j) = datf1(j)
            Next
        End If

        ' The bar depth slots are cleared so that beam_dtf fills only the checked sections.
        For j = 0 To 2
            datf1(j * Dn1 + 2) = 0
        Next

        'Dtの計算

        beam_dtf(datf1, dati1, opt, ud, d1, d2)

        For j = 0 To 2
            If ud(2 * j) = -1 Then GoTo NEXT_J

            wk1(j, 0) = datf1(j * Dn1)
            wk1(j, 1) = datf1(j * Dn1 + 1)
            wk1(j, 2) = datf1(j * Dn1 + 2)

            'B, D の範囲のチェック
            If wk1(j, 0) < 0.001F Or wk1(j, 1) - 2# * wk1(j, 2) < 0.001F Then
                ' A zero width, or a depth not more than twice the bar depth, leaves no effective
                ' depth; the message names the section.
                If j = 0 Then
                    Call err_200("梁の有効せいが確保出来ません（左端）", 0)
                ElseIf j = 1 Then
                    Call err_200("梁の有効せいが確保出来ません（中央）", 0)
                Else
                    Call err_200("梁の有効せいが確保出来ません（右端）", 0)
                End If
                Exit Function
            End If

NEXT_J:
        Next j

        ' Long-term concrete stress is a third of con_use and short-term two thirds; bar stresses
        ' come from bar_ft through the grade kei_mat gives the main bar diameter.
        fs(0) = con_use / 3#
        ft(0) = bar_ft(kei_mat(bar_use), 0)

        ' Without user materials (user_mat = 0), main bars of index 6 (D29) or larger use a fixed
        ' long-term stress instead of the table value.
        If user_mat = 0 And bar_use >= 6 Then
            If unit_si = 0 Or unit_conv = 0 Then
                ft(0) = 2000
            Else
                ft(0) = bar_si(6)
            End If
        End If

        fs(1) = con_use * 2# / 3#
        ft(1) = bar_ft(kei_mat(bar_use), 1)

        For j = 0 To 2

            If ud(2 * j) = -1 Then GoTo RMA

            For k = 0 To 1
                ' k = 0 counts both top rows and k = 1 both bottom rows. gm is at / (B·d) with d =
                ' D - dt, and mk = 0.9·at·ft(1)·d scaled by 0.00001. Example: 4 bars of D22 (3.87
                ' each), B = 40, d = 70 give at = 15.48 and a ratio of about 0.00553.
                c = (dati1(j * Sn1 + 2 * k) + dati1(j * Sn1 + 2 * k + 1)) * bar_at(bar_use)
                gm(j, k) = c / (wk1(j, 0) * (wk1(j, 1) - wk1(j, 2)))
                mk(j, k) = 0.9 * c * ft(1) * (wk1(j, 1) - wk1(j, 2))
                mk(j, k) *= 0.00001
            Next k
RMA:
        Next j

        ' Column 21 gets mk for the bottom bars of the left section and the top bars of the right;
        ' a mirrored right end (opt(1) = 1) uses the left section's top bars.
        If opt(1) = 0 Then
            resf(0, 21) = mk(0, 1)
            resf(4, 21) = mk(2, 0)
        Else
            resf(0, 21) = mk(0, 1)
            resf(4, 21) = mk(0, 0)
        End If

        For j = 0 To 2

            If ud(2 * j) = -1 Then GoTo NEXT_J2

            For k = 0 To 1
                ' The compression ratio rm is the other face's ratio over this one, capped at 1: 4
                ' top and 2 bottom bars give 0.5 with the top in tension and 1 with the bottom in
                ' tension.
                alp = gm(j, k)
                If k = 0 Then
                    rm = gm(j, 1) / alp
                Else
                    rm = gm(j, 0) / alp
                End If
                If rm > 1 Then rm = 1
                For l = 0 To 1
                    beam_rma(wk1(j, 0), wk1(j, 1), wk1(j, 2), wk1(j, 2), _
                            alp, rm, fs(l), ft(l), c, r)
                    ' Results land in column 9 + 2·l + k: 9 and 10 long-term with top or bottom in
                    ' tension, 11 and 12 short-term. A result of 0.001 or less leaves the zero set
                    ' in beam_150.
                    If r > 0.001F Then
                        resf(j * 2, 9 + 2 * l + k) = r        'Mo
                    End If
                Next l

            Next k
NEXT_J2:
        Next j

        ' Joints take the allowable moments of the nearer end section.
        If ud(1) <> -1 Then
            For j = 9 To 12
                resf(1, j) = resf(0, j)
            Next
        End If

        If ud(3) <> -1 Then
            For j = 9 To 12
                resf(3, j) = resf(4, j)
            Next
        End If

        beam_152 = 1

    End Function
    '===============================================================================
    '   RC部分のせん断の検討
    '-------------------------------------------------------------------------------
    '   返り値
    '       1.正常終了
    '-------------------------------------------------------------------------------
    Private Function beam_153(ByVal datf1() As Single, ByVal dati1() As Integer, _
                            ByVal opt() As Integer, ByRef resf(,) As Single, _
                            ByVal ud() As Integer, _
                            ByVal kei_mat() As Integer, _
                            ByVal wk0 As Single(,), ByVal wk1 As Single(,)) As Integer

        ' Computes the RC allowable shears for the three sections and copies the end values to the
        ' joints. Each section gets α factors from its moment-to-shear ratios and a stirrup ratio
        ' in column 24. beam_rqa then gives the long-term and short-term allowables in columns 17
        ' and 19. Returns 1 when it reaches the end.
        Dim rqa As Single
        Dim n As Integer, j As Integer
        Dim fs() As Single, ft() As Single
        Dim beta As Single, bet As Single
        Dim rma(2, 2) As Single

        ReDim fs(1), ft(1)

        beam_153 = 0

        con_fs(fs)

        ' Without user materials the stirrup stresses are fixed numbers in non-SI or unconverted
        ' units and bar_si or table values otherwise; with user materials both come from bar_ft by
        ' the stirrup grade.
        If user_mat = 0 Then
            If unit_si = 0 Or unit_conv = 0 Then
                ft(0) = 2000
                ft(1) = 3000
            Else
                ft(0) = bar_si(7)
                ft(1) = bar_ft(kei_mat(bar_use_s), 1)
            End If
        Else
            ' 補強筋の許容引張応力度
            ft(0) = bar_ft(kei_mat(bar_use_s), 0)
            ft(1) = bar_ft(kei_mat(bar_use_s), 1)
        End If

        ' Each α starts at 1000, which 4 / (r + 1) below brings to the floor of 1; the centre row
        ' is later replaced by the smaller end value.
        rma(1, 0) = 1000
        rma(1, 1) = 1000
        rma(1, 2) = 1000

        For j = 0 To 2 Step 2

            ' Only the end sections (j = 0 and 2) get their own α. A skipped right end keeps 1000
            ' because the jump passes over the clamp, so the centre minimum then takes the left
            ' value.
            rma(j, 0) = 1000
            rma(j, 1) = 1000
            rma(j, 2) = 1000
            If ud(2 * j) = -1 Then GoTo NEXT_J

            ' beta is d = D - dt scaled by 0.01. Index 0 is |ML| / (QL·d). Index 1 is (|ML| +
            ' |ME|) / ((QL + QE)·d). Index 2, for opt(11) = 1, is the column-21 moment over (RC
            ' long-term shear + ΣrMy/L')·d.
            beta = 0.01 * (wk1(j, 1) - wk1(j, 2))
            If Math.Abs(datf1(j * Dn1 + 5)) > 0.001F Then
                rma(j, 0) = Math.Abs(datf1(j * Dn1 + 3) / _
                                    (datf1(j * Dn1 + 5) * beta))
            End If

            bet = Math.Abs(datf1(j * Dn1 + 3)) + Math.Abs(datf1(j * Dn1 + 4))

            If (datf1(j * Dn1 + 5) + datf1(6)) > 0.001F Then
                bet /= ((datf1(j * Dn1 + 5)) + (datf1(6))) * (beta)
            Else
                bet = 1000
            End If

            rma(j, 1) = bet

            rqa = (resf(0, 21) + resf(4, 21)) / _
                    (datf1(7) - datf1(8) - datf1(28))
            rqa = resf(j * 2, 21) / _
                ((resf(j * 2, 4) + rqa) * (beta))
            rma(j, 2) = rqa

            '各値は最小 1 最大 2

            For n = 0 To 2
                ' α = 4 / (M/(Qd) + 1), clamped to [1, 2]: a ratio of 1 gives 2, 1.5 gives 1.6,
                ' and 3 or more gives 1.
                rma(j, n) = 4# / (rma(j, n) + 1#)
                If rma(j, n) < 1 Then
                    rma(j, n) = 1
                ElseIf rma(j, n) > 2 Then
                    rma(j, n) = 2
                End If
            Next n

NEXT_J:
        Next j

        ' The centre section uses the smaller α of the two ends.
        For n = 0 To 2
            If rma(0, n) < rma(2, n) Then
                rma(1, n) = rma(0, n)
            Else
                rma(1, n) = rma(2, n)
            End If
        Next n

        For j = 0 To 2
            If ud(j * 2) = -1 Then GoTo NEXT_J2
            ' Stirrup ratio pw = count·area / (B·pitch), B in cm and the pitch in mm turned to cm
            ' by 0.1. Example: 2 bars of D10 (0.71) at 200 in B = 40 give 0.001775.
            resf(j * 2, 24) = dati1(6 * j + 4) * bar_at(bar_use_s) / _
                    (0.1 * wk1(j, 0) * dati1(6 * j + 5))
NEXT_J2:
        Next j

        For j = 0 To 2

            If ud(2 * j) = -1 Then GoTo NEXT_J3

            ' The long-term allowable uses α index 0; the short-term one uses index 2 when opt(11)
            ' = 1 and index 1 otherwise. wk0 supplies the steel width that narrows the concrete in
            ' beam_rqa's second bound.
            beam_rqa(wk1(j, 0), wk1(j, 1), wk1(j, 2), wk0(j, 0), _
                    fs(0), ft(0), rma(j, 0), resf(j * 2, 24), 0, rqa)
            resf(j * 2, 17) = rqa
            If opt(11) <> 1 Then
                beam_rqa(wk1(j, 0), wk1(j, 1), wk1(j, 2), wk0(j, 0), _
                        fs(1), ft(1), rma(j, 1), resf(j * 2, 24), 1, rqa)
                resf(j * 2, 19) = rqa
            Else
                beam_rqa(wk1(j, 0), wk1(j, 1), wk1(j, 2), wk0(j, 0), _
                        fs(1), ft(1), rma(j, 2), resf(j * 2, 24), 1, rqa)
                resf(j * 2, 19) = rqa
            End If
NEXT_J3:
        Next j

        ' Joint positions take the allowable shears of their end section.
        If ud(1) <> -1 Then
            resf(1, 17) = resf(0, 17)
            resf(1, 19) = resf(0, 19)
        End If

        If ud(3) <> -1 Then
            resf(3, 17) = resf(4, 17)
            resf(3, 19) = resf(4, 19)
        End If

        beam_153 = 1

    End Function

    '===============================================================================
    '   引張鉄筋の重心位置Dtの算出
    '-------------------------------------------------------------------------------
    Private Sub beam_dtf(ByRef datf() As Single, ByVal dati() As Integer, _
                        ByVal opt() As Integer, ByVal ud() As Integer, _
                        ByVal d1 As Single, ByVal d2 As Single)

        ' For each checked section, picks the face with more bars (the bottom on a tie) and stores
        ' its bar centroid depth from bar_dtf in slot j·Dn1 + 2. d1 and d2 are passed by value, so
        ' the row depths bar_dtf produces do not reach the caller.
        Dim j As Integer
        Dim n1 As Integer, n2 As Integer
        Dim dt As Single

        For j = 0 To 2
            If ud(2 * j) = -1 Then GoTo NEXT_J

            If (dati(j * 6) + dati(j * 6 + 1)) > (dati(j * 6 + 2) + dati(j * 6 + 3)) Then
                n1 = dati(j * 6)
                n2 = dati(j * 6 + 1)
            Else
                n1 = dati(j * 6 + 2)
                n2 = dati(j * 6 + 3)
            End If

            Call bar_dtf(n1, n2, dt, d1, d2)

            datf(j * Dn1 + 2) = dt
NEXT_J:
        Next j

    End Sub
    '===============================================================================
    '   Dtの計算（１段筋・２段筋）
    '-------------------------------------------------------------------------------
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByRef dt As Single, _
                        ByRef d1 As Single, ByRef d2 As Single)
        ' Depth in cm from the concrete face to the centroid of n1 first-row and n2 second-row
        ' main bars, built from the module fields dt_s, bar_use and bar_use_s.
        Dim bas As Single
        Dim dc(10) As Integer
        Dim dd(10) As Integer

        ' Per-diameter values in mm, indexed like bar_d_c, scaled by 0.1 into cm below.
        dc(0) = 11                  '(D10)
        dc(1) = 14                  '(D13)
        dc(2) = 18                  '(D16)
        dc(3) = 21                  '(D19)
        dc(4) = 25                  '(D22)
        dc(5) = 28                  '(D25)
        dc(6) = 33                  '(D29)
        dc(7) = 36                  '(D32)
        dc(8) = 40                  '(D35)
        dc(9) = 43                  '(D38)
        dc(10) = 47                 '(D41)

        ' 鉄筋径のサイズ
        dd(0) = 10
        dd(1) = 13
        dd(2) = 16
        dd(3) = 19
        dd(4) = 22
        dd(5) = 25
        dd(6) = 29
        dd(7) = 32
        dd(8) = 35
        dd(9) = 38
        dd(10) = 41

        ' Stirrup indexes above 10 take their size from hi_bar_data(0).
        If bar_use_s > 10 Then
            bas = hi_bar_data(0)
        Else
            bas = dc(bar_use_s)
        End If

        ' First row: cover plus the stirrup size plus half the main bar size. Example: cover 4,
        ' stirrup 11, main 25 give 4 + 0.1·(11 + 12.5) = 6.35.
        d1 = dt_s + 0.1 * (bas + 0.5 * dc(bar_use))

        ' Second row: a spacing of 1.5 main diameters, at least 31.25, plus one main bar size
        ' below the first row; for D22 that is 6.35 + 0.1·(33 + 25) = 12.15.
        d2 = 1.5 * dd(bar_use)
        If d2 < 31.25 Then d2 = 31.25

        d2 = d1 + 0.1 * (d2 + dc(bar_use))

        '主筋段数別の計算
        If n2 > 0 Then
            ' The rows are weighted by count: 4 and 2 bars give (4·6.35 + 2·12.15) / 6 ≈ 8.28;
            ' with no second row the first-row depth is used.
            dt = (n1 * d1 + n2 * d2) / (n1 + n2)
        Else
            dt = d1
        End If

    End Sub
    '===============================================================================
    '   許容曲げモーメント
    '-------------------------------------------------------------------------------
    Private Sub beam_rma(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal dc As Single, _
                        ByVal pt As Single, ByVal r As Single, ByVal fc As Single, _
                        ByVal ft As Single, ByVal c As Single, ByRef rm As Single)

        ' Allowable moment of a rectangular RC section with bars on both faces. pt is the tension
        ' ratio, r the compression-to-tension ratio, dc the compression bar depth and z = d - dt
        ' the effective depth. j is the neutral-axis ratio and k feeds the concrete- and
        ' steel-governed coefficients. The smaller coefficient times b·z², scaled by 0.00001, is
        ' returned in rm; c is only a by-value scratch variable.
        Dim n As Single, j As Single, bet As Single, z As Single
        Dim k As Single, bas As Single

        n = get_n(con_use)

        z = d - dt

        bet = 1# + r
        ' j = n·pt·(√((1 + r)² + 2(1 + r·dc/z) / (n·pt)) - (1 + r)), with n from get_n for the
        ' current con_use.
        j = n * pt * (Math.Sqrt(bet * bet + 2# * (1# + r * dc / z) / (n * pt)) - bet)

        k = (1# - j) * (3# - j) - r * (j - dc / z) * (3# * dc / z - j)

        bas = n * pt * fc / (3# * j) * k
        bet = pt * ft / (3# * (1# - j)) * k

        ' The smaller coefficient governs, so whichever of the concrete or the tension bars
        ' reaches its allowable first sets the moment.
        If bas < bet Then
            c = bas
        Else
            c = bet
        End If

        rm = c * b * z * z * 0.00001

    End Sub
    '===============================================================================
    '   許容せん断力
    '-------------------------------------------------------------------------------
    Private Sub beam_rqa( _
                        ByVal b As Single, _
                        ByVal d As Single, _
                        ByVal dt As Single, _
                        ByVal bs As Single, _
                        ByVal fs As Single, _
                        ByVal ft As Single, _
                        ByVal alp As Single, _
                        ByVal pw As Single, _
                        ByVal l_case As Integer, _
                        ByRef rqa As Single)

        ' Allowable shear as the smaller of two bounds, each 0.001·b·(7/8)(d - dt) times a stress:
        ' α·fs + ft·pw / 2, or 2·((b - bs)/b)·fs + ft·pw, where bs is the steel width. pw above
        ' 0.006 counts as 0.006. VB's / is floating division, so 1 / 2 is 0.5.
        Dim rqa1 As Single, rqa2 As Single
        Const PWMax As Single = 0.006
        Dim b1 As Single

        'Pw
        If pw > PWMax Then
            b1 = PWMax
        Else
            b1 = pw
        End If

        ' Example: b = 40, d - dt = 62, α = 1.5, fs = 7, ft = 2000, pw = 0.002 give
        ' 0.001·2170·(10.5 + 2) ≈ 27.1.
        rqa1 = 0.001 * b * (d - dt) * 7 / 8 * (alp * fs + 1 / 2 * ft * b1)
        rqa2 = 0.001 * b * (d - dt) * 7 / 8 * (2# * ((b - bs) / b) * fs + ft * b1)
        If rqa1 < rqa2 Then
            rqa = rqa1
        Else
            rqa = rqa2
        End If

    End Sub
    '===============================================================================
    '   部材データの書込み
    '===============================================================================
    Public Function beam_170(ByVal datf1() As Single, ByVal datf2(,) As Single, _
                            ByVal dati1() As Integer, ByVal dati2() As Integer, _
                            ByVal resf(,) As Single, ByVal opt() As Integer, _
                            ByVal ud() As Integer, _
                            ByVal title As String, _
                            ByVal l_name As String, _
                            ByVal r_name As String, _
                            ByVal kei_mat() As Integer, _
                            ByVal n As Integer, _
                            Optional ByVal flag As Integer = 0) As Integer

        ' Stores one record at slot n of FilWrk. flag 0 runs beam_150 first so resf holds fresh
        ' results, and the write is skipped with 0 returned if that check fails; the import
        ' routines pass 1 to store the arrays as given. Field order and types must match beam_ref
        ' exactly, since the file carries no field markers.
        Dim i As Integer, j As Integer
        Dim w_int As Short

        beam_170 = 0

        If flag = 0 Then
            '断面検定の実行

            If beam_150(datf1, datf2, dati1, dati2, resf, opt, ud, kei_mat) = 0 Then Exit Function
        End If

        ' Channel 1 is opened and closed within this call; title_fil positions at (n - 1)·datsize
        ' + 1, so record numbers start at 1.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        Call title_fil(title, 0, (n - 1) * datsize + 1)

        ' Slots 41 down to 30 come first, then 0..29.
        For i = Dn1max To 30 Step -1
            FilePut(1, datf1(i))
        Next i

        For i = 0 To Dn1maxOld
            FilePut(1, datf1(i))
        Next i

        For i = 0 To 2
            For j = 0 To 7
                FilePut(1, datf2(i, j))
            Next j
        Next i

        For i = 0 To 4
            For j = 0 To Rn
                FilePut(1, resf(i, j))
            Next j
        Next i

        For i = 0 To 17
            ' Integer fields are stored as 16-bit Short, so each value must fit -32768..32767 or
            ' the conversion raises an overflow.
            w_int = dati1(i)
            FilePut(1, w_int)
        Next i

        For i = 0 To 8
            w_int = dati2(i)
            FilePut(1, w_int)
        Next i

        For i = 0 To Optmax
            w_int = opt(i)
            FilePut(1, w_int)
        Next i

        For i = 0 To 4
            w_int = ud(i)
            FilePut(1, w_int)
        Next i

        For i = 0 To Dn1
            w_int = kei_mat(i)
            FilePut(1, w_int)
        Next i

        ' The two end names follow the arrays, in the order beam_ref reads them.
        Call name_fil(l_name, 0)
        Call name_fil(r_name, 0)

        FileClose(1)

        beam_170 = 1

    End Function

    '部材データ読込み
    Public Function beam_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, _
                        ByRef dati1() As Integer, ByRef dati2() As Integer, _
                        ByRef resf(,) As Single, ByRef opt() As Integer, _
                        ByRef ud() As Integer, _
                        ByRef title As String, _
                        ByRef l_name As String, _
                        ByRef r_name As String, _
                        ByRef kei_mat() As Integer, _
                        ByVal n As Integer) As Integer

        ' Reads record n into the caller's arrays in beam_170's order. There is no failure return:
        ' a read error surfaces as an exception.
        Dim i As Integer, j As Integer
        Dim w_int As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        ' Mode 1 makes title_fil read from the position where beam_170's mode 0 wrote.
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        For i = Dn1max To 30 Step -1
            FileGet(1, datf1(i))
        Next i

        For i = 0 To Dn1maxOld
            FileGet(1, datf1(i))
        Next i

        For i = 0 To 2
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next j
        Next i

        For i = 0 To 4
            For j = 0 To Rn
                FileGet(1, resf(i, j))
            Next j
        Next i

        For i = 0 To 17
            FileGet(1, w_int)
            dati1(i) = w_int
        Next i

        For i = 0 To 8
            FileGet(1, w_int)
            dati2(i) = w_int
        Next i

        For i = 0 To Optmax
            FileGet(1, w_int)
            opt(i) = w_int
        Next i

        For i = 0 To 4
            FileGet(1, w_int)
            ud(i) = w_int
        Next i

        For i = 0 To Dn1
            FileGet(1, w_int)
            kei_mat(i) = w_int
        Next i

        Call name_fil(l_name, 1)
        Call name_fil(r_name, 1)

        FileClose(1)

        beam_ref = 1

    End Function

    ' 初期化
    Public Sub beam_init(ByRef datf1() As Single, ByRef datf2(,) As Single, _
                        ByRef dati1() As Integer, ByRef dati2() As Integer, _
                        ByRef resf(,) As Single, ByRef opt() As Integer, _
                        ByRef ud() As Integer, _
                        ByRef title As String, _
                        ByRef l_name As String, _
                        ByRef r_name As String, ByRef kei_mat() As Integer)

        ' Resets one record to defaults before input or import; kei_mat and ud are not touched and
        ' keep whatever the caller holds.
        Dim i As Integer, j As Integer

        For i = 0 To Dn1max
            datf1(i) = 0
        Next i

        ' Slot 30 concrete strength, 31 cover in mm, 32 the QE multiplier (at least 1 for
        ' beam_150), 33..35 the strength factor and the two web efficiencies, 36 the hole
        ' diameter.
        datf1(30) = 21
        datf1(31) = 40
        datf1(32) = 2
        datf1(33) = 1
        datf1(34) = 1
        datf1(35) = 1
        datf1(36) = 2

        For i = 0 To 2
            ' The same minimums beam_150 enforces: two first-row bars per face, two stirrups at
            ' pitch 200, no second rows.
            dati1(i * Sn1) = 2
            dati1(i * Sn1 + 2) = 2
            dati1(i * Sn1 + 4) = 2
            dati1(i * Sn1 + 5) = 200        'pitch
            dati1(i * Sn1 + 1) = 0
            dati1(i * Sn1 + 3) = 0
        Next

        For i = 0 To 2
            For j = 0 To 7
                datf2(i, j) = 0
            Next j
        Next i

        For i = 0 To Sn2
            dati2(i) = 0
        Next i

        For i = 0 To Optmax
            opt(i) = 0
        Next i

        ' Hole method index 2, web bending counted, joint hole loss applied, main bars at index 4
        ' (D22).
        opt(3) = 2
        opt(6) = 1
        opt(7) = 1
        opt(12) = 4

        For i = 0 To 4
            For j = 0 To Rn
                resf(i, j) = 0
            Next j
        Next i

        title = ""
        l_name = ""
        r_name = ""

    End Sub

    ' 表示データ作成
    Public Sub beam_dsp(ByVal resf(,) As Single, ByVal ud() As Integer, _
                        ByRef dsp_flag() As Integer, _
                        ByVal max_dsp As Integer)

        ' Builds 65 grid strings in m_dsp (0..64), five per row, one per position. k advances for
        ' skipped positions too, so each value lands in a fixed slot. dsp_flag marks ratio cells
        ' above 1.
        Dim i As Integer, j As Integer, k As Integer = 0
        Dim al As Single

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i

        al = 0
        For i = 0 To 4
            If ud(i) = -1 Then GoTo NEXT_I
            al = al + Math.Abs(resf(i, 1)) + Math.Abs(resf(i, 2))
NEXT_I:
        Next i

        ' If every checked position has zero short-term moments, all cells stay blank.
        If al < 0.001 Then
            Exit Sub
        End If

        ' Slots 0..4: the larger of the upper and lower short-term moments.
        For i = 0 To 4
            If ud(i) <> -1 Then
                If resf(i, 1) > resf(i, 2) Then
                    m_dsp(k) = _
                        Format(resf(i, 1), "#######0")
                Else
                    m_dsp(k) = _
                        Format(resf(i, 2), "#######0")
                End If
            End If
            k += 1
        Next i

        ' Slots 5..9: short-term shear, steel part plus RC part.
        For i = 0 To 4
            If ud(i) <> -1 Then
                m_dsp(k) = Format(resf(i, 5) + resf(i, 6), "#######0")
            End If
            k += 1
        Next i

        ' Slots 10..44: the seven ratio columns 13..19, one row each.
        For j = 0 To 6
            For i = 0 To 4
                If ud(i) = -1 Then GoTo NEXT_I_3
                m_dsp(k) = Format(resf(i, 13 + j), "##0.00")
                If resf(i, 13 + j) > 1 Then dsp_flag(k) = 1
NEXT_I_3:
                k += 1
            Next i
        Next j

        ' Slots 45..49: short-term steel moment; slots 50..54: the larger short-term RC moment.
        For i = 0 To 4
            If ud(i) <> -1 Then m_dsp(k) = _
                        Format(resf(i, 8), "#######0")

            k += 1
        Next i

        For i = 0 To 4
            If ud(i) <> -1 Then
                If resf(i, 11) > resf(i, 12) Then
                    m_dsp(k) = _
                        Format(resf(i, 11), "#######0")
                Else
                    m_dsp(k) = _
                        Format(resf(i, 12), "#######0")
                End If
            End If
            k += 1
        Next i

        '  Md / M
        For i = 0 To 4
            ' Slots 55..59: steel share of the short-term moment; slots 60..64: stirrup ratio in
            ' percent, blank when zero.
            If ud(i) <> -1 Then
                m_dsp(k) = _
                        Format(resf(i, 23), "##0.00")
            End If
            k += 1
        Next i

        '  PW
        For i = 0 To 4
            If ud(i) <> -1 And resf(i, 24) > 0.001F Then
                m_dsp(k) = _
                        Format(resf(i, 24) * 100#, "##0.00")
            End If
            k += 1
        Next i

    End Sub

    ' 印刷ルーチン
    Public Function beam_180(ByVal g As System.Drawing.Graphics) As Integer

        ' Prints one page starting at record pr_data_count. It returns the record to start the
        ' next page from, or 0 when no records remain or one cannot be read. Records fill pr_yn
        ' rows per column, and a second column when pr_xn allows, before the page ends.
        Dim i As Integer
        Dim datf1(Dn1max) As Single
        Dim datf2(2, 7) As Single
        Dim dati1(Sn1max) As Integer
        Dim dati2(Sn2) As Integer
        Dim resf(4, Rn) As Single
        Dim opt(Optmax) As Integer
        Dim cnt As Integer
        Dim pa As Integer
        Dim ud(4) As Integer
        Dim title As String
        Dim l_name As String
        Dim r_name As String
        Dim kei_mat(Dn1) As Integer

        Dim max_page As Integer, max_cnt As Integer

        Dim x_cnt As Integer, y_cnt As Integer

        max_page = pr_page_count
        max_cnt = pr_data_count

        cur_x = origin_x
        cur_y = origin_y

        Call pr_page(g, max_page)

        If max_page = 1 Then
            Call pr_caption_print(g)
        End If

        x_cnt = 0
        y_cnt = 0

        ' pa is the last record to print: counter, or in selective mode the highest record whose
        ' onoff flag is 1.
        If pr_some_data = 0 Then
            pa = counter
        Else
            '指定モードの場合
            pa = 0
            For i = 1 To counter
                If onoff(i) = 1 Then pa = i
            Next i

        End If

        For i = max_cnt To pa

            cnt = 1

            ' In selective mode records with onoff = 0 are skipped without taking a slot.
            If pr_some_data = 1 Then cnt = onoff(i)

            If cnt <> 0 Then

                If beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, i) > 0 Then

                    Call beam_181(g, datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat)

                    y_cnt += 1

                    ' When a column is full and records remain, a one-column layout or a full
                    ' second column ends the page and returns the next record; otherwise printing
                    ' moves to the second column.
                    If i < pa And y_cnt = pr_yn Then
                        y_cnt = 0

                        If pr_xn = 1 Or x_cnt = 1 Then
                            beam_180 = i + 1
                            Exit Function
                        Else
                            x_cnt = 1
                        End If
                    End If
                    pr_set_info(x_cnt, y_cnt)

                Else
                    Exit For

                End If
            End If

        Next i

        beam_180 = 0

    End Function

    ' 印刷ルーチン（１部材）
    Public Sub beam_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, _
                        ByVal dati1() As Integer, ByVal dati2() As Integer, _
                        ByVal resf(,) As Single, ByVal opt() As Integer, _
                        ByVal ud() As Integer, _
                        ByVal title As String, _
                        ByVal l_name As String, _
                        ByVal r_name As String, ByVal kei_mat() As Integer)

        ' Draws one record's table: section, bar, stirrup and steel rows, then the long- and
        ' short-term rows for the five positions, the rQd formula, the web and hole options, the
        ' materials and the rules. pp advances the row j_f and returns it; calls given j_f itself
        ' print on the current row.
        Dim mta(6) As Single
        Dim j As Integer, k As Integer
        Dim stl_name As String
        Dim j1 As Integer
        Dim bf(7) As Single
        Dim v_s(5) As String
        Dim j_f As Single
        Dim j_f_sz As Integer
        Dim y_s As Single

        Dim fnt As System.Drawing.Font

        fnt = New System.Drawing.Font(pr_font_name, pr_font_size1)
        pr_scale_x = 1
        pr_scale_y = 1

        'タイトル
        Call pr_title_print(g, title, 0)

        'ボックス描画
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        ' Position j prints at character column y_s + j_f_sz·j, so the five positions are 13
        ' characters apart.
        j_f_sz = 13
        y_s = 4

        '項目見出し

        Call pr_print1(g, fnt, 1, 2, "断面")
        Call pr_print1(g, fnt, 2, 2, "主筋")
        Call pr_print1(g, fnt, 3, 2, "ST.")
        Call pr_print1(g, fnt, 4, 2, "鉄骨部材")
        Call pr_print1(g, fnt, 7, 0, "長期 ML  (検定)")
        Call pr_print1(g, fnt, 8, y_s, "sMo, rMo")
        Call pr_print1(g, fnt, 9, 0, "長期 QL")
        Call pr_print1(g, fnt, 10, y_s, "sQa, rQa")
        Call pr_print1(g, fnt, 11, y_s, "sQd  (検定)")
        Call pr_print1(g, fnt, 12, y_s, "rQd  (検定)")

        Call pr_print1(g, fnt, 13, 0, "短期 ME")
        Call pr_print1(g, fnt, 14, y_s, "sMo")
        Call pr_print1(g, fnt, 15, y_s, "rMo上, 下")
        Call pr_print1(g, fnt, 16, y_s, " MS上(検定)")
        Call pr_print1(g, fnt, 17, y_s, " MS下(検定)")

        Call pr_print1(g, fnt, 18, 0, "短期 QS,  QE")
        Call pr_print1(g, fnt, 19, y_s, "sQa, rQa")
        Call pr_print1(g, fnt, 20, y_s, "sQd  (検定)")
        Call pr_print1(g, fnt, 21, y_s, "rQd  (検定)")

        Call pr_print1(g, fnt, 22, y_s, "sMd/M")

        j_f = 0
        For j = 0 To 2
            ' A section's B and D appear only when both exceed 0.1.
            If ud(2 * j) <> -1 And datf1(j * Dn1) > 0.1 And datf1(j * Dn1 + 1) > 0.1 Then
                v_s(j) = Format(datf1(j * Dn1), "#####0") & " x " & Format(datf1(j * Dn1 + 1), "#####0")
            Else
                v_s(j) = ""
            End If

        Next j

        Call pr_print3(g, fnt, pp(j_f), 18, v_s(0), 39, v_s(1), 60, v_s(2))

        For j = 0 To 2
            If ud(2 * j) <> -1 Then
                v_s(j) = CStr(dati1(j * Sn1))
                If dati1(j * Sn1 + 1) > 0 Then
                    v_s(j) &= "/" & CStr(dati1(j * Sn1 + 1))
                End If
                v_s(j) &= "(上)"
                v_s(j) &= CStr(dati1(j * Sn1 + 2))
                If dati1(j * Sn1 + 3) > 0 Then
                    v_s(j) &= "/" & CStr(dati1(j * Sn1 + 3))
                End If
                v_s(j) &= "(下)" & "-" & bar_d_c(opt(12))
            Else
                v_s(j) = ""
            End If
        Next j
        Call pr_print3(g, fnt, pp(j_f), 18, v_s(0), 39, v_s(1), 60, v_s(2))

        For j = 0 To 2
            If ud(2 * j) <> -1 Then

                v_s(j) = CStr(dati1(j * Sn1 + 4))
                v_s(j) &= "-" & bar_d_c(opt(13))
                v_s(j) &= "@" & CStr(dati1(j * Sn1 + 5))

            Else
                v_s(j) = ""
            End If
        Next j
        Call pr_print3(g, fnt, pp(j_f), 18, v_s(0), 39, v_s(1), 60, v_s(2))

        For j = 0 To 2
            If ud(2 * j) <> -1 Then
                ' Kinds below 4 go to prn_stl unchanged and any other kind as 15, the value
                ' DATA_TO_SNUM pairs with kind 4.
                If dati2(j) < 4 Then
                    j1 = dati2(j)
                Else
                    j1 = 15
                End If

                ' For shapes chosen by code, stl_shp's first four dimensions are written into
                ' datf2(j, 4..7) before the name is built from all eight values.
                If dati2(j) <> 3 Then

                    '形状コード計算
                    stl_shp(dati2(3 + j), bf, mta)

                    For k = 0 To 3
                        datf2(j, 4 + k) = bf(k)
                    Next k

                End If

                For k = 0 To 7
                    bf(k) = datf2(j, k)
                Next k

                '鉄骨名称
                Call prn_stl(j1, bf, -1, stl_name)

                v_s(j) = Trim(stl_name)

            Else
                v_s(j) = ""
            End If
        Next j

        ' This row shows only the left steel name and the right one aligned to the box edge; the
        ' centre name goes on the next row, between the joint lengths.
        k = pr_xw - (Len(v_s(2)) + 2)
        Call pr_print2(g, fnt, pp(j_f), 18, v_s(0), k, v_s(2))

        For j = 0 To 1
            If ud(1 + 2 * j) <> -1 Then
                ' Joint lengths come from slot 9 (left) and slot 29 (right).
                v_s(4 + j) = "(継手長：" & Format(datf1(2 * j * Dn1 + 9), "###0.00") & ")"
            Else
                v_s(4 + j) = ""
            End If
        Next j
        k = pr_xw - (Len(v_s(5)) + 5)
        Call pr_print3(g, fnt, pp(j_f), 17, v_s(4), 39, v_s(1), k, v_s(5))

        ' End headings default to left and right when the names are blank and get the end suffix;
        ' the centre and joints get fixed labels, as in beam_191.
        For j = 0 To 4
            If ud(j) <> -1 Then
                If j = 0 Then

                    v_s(j) = Trim(l_name)
                    If v_s(j) = "" Then v_s(j) = "左"
                    v_s(j) &= "端"

                ElseIf j = 4 Then
                    v_s(j) = Trim(r_name)
                    If v_s(j) = "" Then v_s(j) = "右"
                    v_s(j) &= "端"
                ElseIf j = 2 Then
                    v_s(j) = "中央"
                Else
                    v_s(j) = "継手"
                End If
            Else
                v_s(j) = ""
            End If
        Next j
        Call pr_print5(g, fnt, pp(j_f), 20, v_s(0), 33, v_s(1), 46, v_s(2), 59, v_s(3), 72, v_s(4))

        y_s = 16

        j_f += 1

        For j = 0 To 4
            If ud(j) <> -1 Then
                ' ML with its ratio, then the steel allowable and the RC allowable for the tension
                ' side chosen by the sign of ML, as in beam_150.
                v_s(j) = beam_182(resf(j, 0)) & beam_183(resf(j, 13))
                Call pr_print1(g, fnt, j_f, y_s + j_f_sz * j, v_s(j))
            End If
        Next j

        j_f += 1

        For j = 0 To 4
            If ud(j) <> -1 Then
                v_s(j) = beam_182(resf(j, 7)) & ","
                If resf(j, 0) > 0 Then
                    v_s(j) &= beam_184(resf(j, 9))
                Else
                    v_s(j) &= beam_184(resf(j, 10))
                End If
                Call pr_print1(g, fnt, j_f, y_s + j_f_sz * j, v_s(j))
            End If

        Next j

        'QL
        j_f += 1

        ' QL appears only at the two ends, from slots 5 and 25.
        Call pr_print1(g, fnt, j_f, y_s, beam_182(datf1(5)))
        Call pr_print1(g, fnt, j_f, y_s + j_f_sz * 4, beam_182(datf1(25)))

        j_f += 1

        For j = 0 To 4

            If ud(j) <> -1 And j <> 2 Then
                ' Long-term allowable shears are recovered as demand over ratio and shown only
                ' when both ratios are positive; the centre has no long-term shear rows.
                If resf(j, 16) > 0.001F And resf(j, 17) > 0.001F Then

                    v_s(j) = beam_182(resf(j, 3) / resf(j, 16)) & ","
                    v_s(j) &= beam_184(resf(j, 4) / resf(j, 17))
                    Call pr_print1(g, fnt, j_f, y_s + j_f_sz * j, v_s(j))
                End If
            End If
        Next j

        j_f += 1

        For j = 0 To 4
            If ud(j) <> -1 And j <> 2 Then
                v_s(j) = beam_182(resf(j, 3))
                v_s(j) &= beam_183(resf(j, 16))
                Call pr_print1(g, fnt, j_f, y_s + j_f_sz * j, v_s(j))
            End If
        Next j

        j_f += 1

        For j = 0 To 4
            If ud(j) <> -1 And j <> 2 Then
                v_s(j) = beam_182(resf(j, 4))
                v_s(j) &= beam_183(resf(j, 17))
                Call pr_print1(g, fnt, j_f, y_s + j_f_sz * j, v_s(j))
            End If
        Next j

        'ME
        j_f += 1

        For j = 0 To 2
            If ud(2 * j) <> -1 Then
                ' ME appears under positions 0, 2 and 4, from slots 4, 14 and 24.
                v_s(j) = beam_182(datf1(4 + j * Dn1))
                Call pr_print1(g, fnt, j_f, y_s + j_f_sz * 2 * j, v_s(j))
            End If

        Next j

        j_f += 1

        For j = 0 To 4
            If ud(j) <> -1 Then
                Call pr_print1(g, fnt, j_f, y_s + j_f_sz * j, beam_182(resf(j, 8)))
            End If
        Next j

        j_f += 1

        For j = 0 To 4
            If ud(j) <> -1 Then
                v_s(j) = beam_182(resf(j, 11)) & ","
                v_s(j) &= beam_184(resf(j, 12))
                Call pr_print1(g, fnt, j_f, y_s + j_f_sz * j, v_s(j))
            End If
        Next j

        j_f += 1

        For j = 0 To 4
            ' Both short-term moment rows are gated on the upper moment being positive.
            If ud(j) <> -1 And resf(j, 1) > 0.001F Then
                v_s(j) = beam_182(resf(j, 1))
                v_s(j) &= beam_183(resf(j, 14))
                Call pr_print1(g, fnt, j_f, y_s + j_f_sz * j, v_s(j))
            End If
        Next j

        j_f += 1

        For j = 0 To 4
            If ud(j) <> -1 And resf(j, 1) > 0.001F Then
                v_s(j) = beam_182(resf(j, 2))
                v_s(j) &= beam_183(resf(j, 15))
                Call pr_print1(g, fnt, j_f, y_s + j_f_sz * j, v_s(j))
            End If

        Next j

        j_f += 1

        For j = 0 To 4
            If ud(j) <> -1 Then
                ' Short-term shear is steel plus RC part; the left column adds QE after a comma.
                v_s(j) = beam_182(resf(j, 5) + resf(j, 6))
                If j = 0 Then
                    v_s(j) &= "," & beam_184(datf1(6))
                End If
                Call pr_print1(g, fnt, j_f, y_s + j_f_sz * j, v_s(j))
            End If
        Next j

        j_f += 1

        For j = 0 To 4
            If ud(j) <> -1 And resf(j, 18) > 0.001F And resf(j, 19) > 0.001F Then
                v_s(j) = beam_182(resf(j, 5) / resf(j, 18)) & ","
                v_s(j) &= beam_184(resf(j, 6) / resf(j, 19))
                Call pr_print1(g, fnt, j_f, y_s + j_f_sz * j, v_s(j))
            End If
        Next j

        j_f += 1

        For j = 0 To 4
            If ud(j) <> -1 Then
                v_s(j) = beam_182(resf(j, 5))
                v_s(j) &= beam_183(resf(j, 18))
                Call pr_print1(g, fnt, j_f, y_s + j_f_sz * j, v_s(j))
            End If
        Next j

        j_f += 1

        For j = 0 To 4
            If ud(j) <> -1 Then
                v_s(j) = beam_182(resf(j, 6))
                v_s(j) &= beam_183(resf(j, 19))
                Call pr_print1(g, fnt, j_f, y_s + j_f_sz * j, v_s(j))
            End If
        Next j

        'sMd/M
        j_f += 1

        For j = 0 To 4
            If ud(j) <> -1 Then
                num_out_32(resf(j, 23), v_s(j))
                Call pr_print1(g, fnt, j_f, y_s + j_f_sz * j, v_s(j))
            End If
        Next j

        ' Text of the opt(11) formula, matching the three cases in beam_150.
        v_s(0) = "短期設計せん断力rQdの計算式： "
        If opt(11) = 0 Then
            v_s(0) &= "(rMd/M)･Qd"
        ElseIf opt(11) = 1 Then
            v_s(0) &= "(rMd/M)･QL+ΣrMy/L'"
            v_s(0) &= " (L' = " & Format(datf1(7) - datf1(8) - datf1(28), "##0.00") & ")"
        Else
            v_s(0) &= "(rMd/M)･(QL+" & Format(datf1(32), "0.00") & "QE)"
        End If

        Call pr_print1(g, fnt, pp(j_f), 2, v_s(0))

        v_s(2) = "ウェブの曲げ耐力: "
        If opt(6) = 1 Then
            v_s(3) = "考慮"
        Else
            v_s(3) = "無視"
        End If
        ' stl_name is reused as scratch for the formatted efficiencies.
        num_out_22(datf1(34), stl_name)
        v_s(0) = ",  ウェブの有効率: " & stl_name & "(端部)"

        num_out_22(datf1(35), stl_name)
        v_s(0) &= stl_name & "(継手部) "

        Call pr_print1(g, fnt, pp(j_f), 2, v_s(2) & v_s(3) & v_s(0))

        '継手部の断面欠損
        v_s(1) = "継手部の断面欠損: "
        If opt(7) = 1 Then
            v_s(2) = "あり(" & blt_c(opt(3)) & ")"
        Else
            v_s(2) = "なし"
        End If

        Call pr_print1(g, fnt, pp(j_f), 2, v_s(1) & v_s(2))

        '使用材料
        Call pr_print1(g, fnt, pp(j_f), 2, "使用材料")

        v_s(0) = "鉄骨: " & stl_c(opt(4)) & "(端部)" _
                & "・" & stl_c(opt(5)) & "(中央)"

        If opt(2) = 0 Then
            v_s(1) = "Fc"
        Else
            v_s(1) = "Lc"
        End If
        v_s(1) = "コンクリート: " & v_s(1) & Format(datf1(30), "#####")
        v_s(2) = "鉄筋: " & bar_m_c(kei_mat(opt(12))) & "(主筋)" & "・" & bar_m_c(kei_mat(opt(13))) & "(ST.)"

        Call pr_print1(g, fnt, j_f, 12, v_s(0))
        Call pr_print1(g, fnt, pp(j_f), 12, v_s(1) & ", " & v_s(2))

        ' Horizontal rules split the header, long-term and short-term blocks; vertical rules split
        ' the label column and the position columns.
        Call pr_line(g, 0, 4 * line_h, pr_xw * chrx, 4 * line_h, 0, 1)
        Call pr_line(g, 0, 7 * line_h, pr_xw * chrx, 7 * line_h, 0, 1)
        Call pr_line(g, 0, 9 * line_h, pr_xw * chrx, 9 * line_h, 0, 1)
        Call pr_line(g, 0, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)
        Call pr_line(g, 0, 18 * line_h, pr_xw * chrx, 18 * line_h, 0, 1)
        Call pr_line(g, 0, 23 * line_h, pr_xw * chrx, 23 * line_h, 0, 1)
        Call pr_line(g, 16 * chrx, 6 * line_h, pr_xw * chrx, 6 * line_h, 0, 1)
        Call pr_line(g, 16 * chrx, 1 * line_h, 16 * chrx, 23 * line_h, 0, 1)

        For j = 0 To 3
            Call pr_line(g, (30 + j_f_sz * j) * chrx, 6 * line_h, (30 + 13 * j) * chrx, 23 * line_h, 0, 1)
        Next j
        fnt.Dispose()

    End Sub

    ''' <summary>
    ''' Formats a value with num_out_60 and prints a space-padded 0 when the helper returns an empty
    ''' string.
    ''' </summary>
    Private Function beam_182(ByVal s As Single) As String

        Dim str As String

        Call num_out_60(s, str)

        If str = "" Then
            str = "     0"
        End If

        beam_182 = str

    End Function
    ''' <summary>
    ''' Wraps the two-decimal text from num_out_22 in parentheses.
    ''' </summary>
    Private Function beam_183(ByVal s As Single) As String

        Dim str As String

        Call num_out_22(s, str)

        beam_183 = "(" & str & ")"

    End Function
    ''' <summary>
    ''' Values above -10000 and below 100000 go through num_out_50, larger magnitudes through
    ''' num_out_60; an empty result becomes a space-padded 0.
    ''' </summary>
    Private Function beam_184(ByVal s As Single) As String

        Dim str As String

        If -10000 < s And s < 100000 Then
            Call num_out_50(s, str)
        Else
            Call num_out_60(s, str)
        End If
        If str = "" Then
            str = "    0"
        End If

        beam_184 = str

    End Function

    ''' <summary>
    ''' Increments the row counter passed by reference and returns the new value, so each pp(j_f)
    ''' moves printing one row down.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single

        k += 1
        pp = k

    End Function

    '＊＊＊＊ 以下、XML 入出力の為の関数 ＊＊＊＊

    ' 断面算定結果出力
    Public Sub beam_190(ByVal datf1() As Single, ByVal datf2(,) As Single, _
                        ByVal dati1() As Integer, ByVal dati2() As Integer, _
                        ByVal resf(,) As Single, ByVal opt() As Integer, _
                        ByVal ud() As Integer, _
                        ByVal title As String, _
                        ByVal l_name As String, _
                        ByVal r_name As String, ByVal kei_mat() As Integer)

        ' Exports records 1..counter to XmlFileName on channel 2, each wrapped in a Record element
        ' by beam_191, then optionally turns the XML into HTML with an XSL file. The arrays passed
        ' in serve only as working storage, reloaded by beam_ref for each record.
        Dim i As Integer
        Dim htm_flnm As String, xsl_flnm As String, xml_flnm As String
        Dim rootName As String
        Dim xslfullpath As String

        ' XML ファイル生成
        xml_flnm = XmlFileName
        rootName = XmlRootName
        FileOpen(2, xml_flnm, OpenMode.Output)
        PutDeclare()
        PutTagOpen(rootName, "", -1)

        For i = 1 To counter
            '断面算定
            If beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, _
                title, l_name, r_name, kei_mat, i) > 0 Then

                PutTagOpen("Record", "", 0)
                beam_191(datf1, datf2, dati1, dati2, resf, opt, ud, _
                        title, l_name, r_name, kei_mat)
                PutTagClose("Record", 0)
            End If
        Next i

        PutTagClose(rootName, -1)
        FileClose(2)

        If bMakeHtm Then
            ' HTM 生成
            htm_flnm = HtmFileName

            ' The sample stylesheet name carries job_id as two digits; if that file is missing the
            ' XML stays written and no HTML is made.
            If bSampleXsl Then
                ' サンプル XSL を使って HTM 生成
                xsl_flnm = "Sample_P" & Format(job_id, "00") & ".Xsl"
                xslfullpath = xsl_path & "\" & xsl_flnm

                If Not File.Exists(xslfullpath) Then
                    Call err_200("スタイルシート " & xsl_flnm & " が見つかりません", 0)
                    Return
                End If
            Else
                ' ユーザー指定 XSL を使って HTM 生成
                xslfullpath = XslFileName
            End If

            ExportHtm(xml_flnm, xslfullpath, htm_flnm)
        End If

    End Sub

    '断面算定結果出力（１部材）
    Public Sub beam_191(ByVal datf1() As Single, ByVal datf2(,) As Single, _
                        ByVal dati1() As Integer, ByVal dati2() As Integer, _
                        ByVal resf(,) As Single, ByVal opt() As Integer, _
                        ByVal ud() As Integer, _
                        ByVal title As String, _
                        ByVal l_name As String, _
                        ByVal r_name As String, ByVal kei_mat() As Integer)

        ' Writes one record in the layout beam_201 reads back: Name, five Place elements, then
        ' lengths, materials and options for the whole member. Place elements are written for
        ' skipped positions too, with Status 0.
        Dim shps(7) As Single
        Dim mta(6) As Single
        Dim s As String                 '部材表示名
        Dim prop As String              '属性文字列
        Dim r, c, j1, k As Integer
        Dim stl_name As String
        Dim j As Single

        PutElement("Name", "", title, 1, 0)

        ' 諸量出力
        For r = 0 To 4
            ' End names carry the end suffix that beam_201 looks for to tell the two ends apart;
            ' joints get a fixed label that beam_201 ignores.
            If ud(r) <> -1 Then

                prop = MakeStrProp("Status", "1")

                If r = 0 Then
                    s = Trim(l_name)
                    If s = "" Then s = "左"
                    s &= "端"
                ElseIf r = 4 Then
                    s = Trim(r_name)
                    If s = "" Then s = "右"
                    s &= "端"
                ElseIf r = 2 Then
                    s = "中央"
                Else
                    s = "継手"
                End If
                prop &= MakeStrProp("Name", s)
            Else
                prop = MakeStrProp("Status", "0")
            End If

            PutTagOpen("Place", prop, 1)

            ' Section data appears only at even positions, c = r / 2 being the section index, so
            ' joint places carry results alone.
            If r Mod 2 = 0 Then

                c = r \ 2

                If dati2(c) < 4 Then
                    j1 = dati2(c)
                Else
                    j1 = 15
                End If

                '鉄骨断面寸法

                If dati2(c) <> 3 Then

                    '形状コード計算
                    stl_shp(dati2(3 + c), shps, mta)

                    For k = 0 To 3
                        datf2(c, 4 + k) = shps(k)
                    Next k

                End If

                For k = 0 To 7
                    shps(k) = datf2(c, k)
                Next k

                '鉄骨名称
                Call prn_stl(j1, shps, -1, stl_name)

                prop = MakeStrProp("ID", CStr(dati2(c)))
                PutElement("鉄骨", prop, stl_name, 2, 0)

                ' A section without its own B and D reports the left section's values.
                If datf1(c * Dn1) > 0.1 And datf1(c * Dn1 + 1) > 0.1 Then
                    PutElement("B", "", Format(float_to_int_to_str(datf1(c * Dn1)), ""), 2, 0)
                    PutElement("D", "", Format(float_to_int_to_str(datf1(c * Dn1 + 1)), ""), 2, 0)
                Else
                    PutElement("B", "", Format(float_to_int_to_str(datf1(0)), ""), 2, 0)
                    PutElement("D", "", Format(float_to_int_to_str(datf1(1)), ""), 2, 0)
                End If

                s = CStr(dati1(c * Sn1))
                If dati1(c * Sn1 + 1) > 0 Then
                    s &= "/" & CStr(dati1(c * Sn1 + 1))
                End If
                s &= "-" & bar_d_c(opt(12))
                PutElement("上端主筋", "", s, 2, 0)

                s = CStr(dati1(c * Sn1 + 2))
                If dati1(c * Sn1 + 3) > 0 Then
                    s &= "/" & CStr(dati1(c * Sn1 + 3))
                End If
                s &= "-" & bar_d_c(opt(12))
                PutElement("下端主筋", "", s, 2, 0)

                s = CStr(dati1(c * Sn1 + 4))
                s &= "-" & bar_d_c(opt(13))
                s &= "@" & CStr(dati1(c * Sn1 + 5))

                PutElement("ST", "", s, 2, 0)

                ' 中央部分は除く
                If r <> 2 Then
                    ' ME is written for the ends only; beam_201 reads it back into slots 4 and 24.
                    PutElement("ME", "", float_to_int_to_str(datf1(4 + c * Dn1)), 2, 0)
                End If

            End If

            ' At the centre this ML is the negated entry from beam_150, which beam_201 negates
            ' back on import.
            PutElement("ML", "", float_to_int_to_str(resf(r, 0)), 2, 0)
            num_out_22(resf(r, 13), s)
            PutElement("検定比ML", "", s, 2, 0)

            PutElement("sM0-長期", "", float_to_int_to_str(resf(r, 7)), 2, 0)
            ' The long-term RC allowable is the one for the tension side given by the sign of ML.
            If resf(r, 0) > 0 Then
                j = resf(r, 9)
            Else
                j = resf(r, 10)
            End If
            PutElement("rM0-長期", "", float_to_int_to_str(j), 2, 0)

            If r = 0 Or r = 4 Then
                If r = 0 Then
                    j = datf1(5)
                Else
                    j = datf1(25)
                End If
                PutElement("QL", "", float_to_int_to_str(j), 2, 0)
            End If

            If r <> 2 Then
                ' Allowables are recovered as demand over ratio and left out when either ratio is
                ' not positive.
                If resf(r, 16) > 0.001F And resf(r, 17) > 0.001F Then
                    PutElement("sQa-長期", "", float_to_int_to_str(resf(r, 3) / resf(r, 16)), 2, 0)
                    PutElement("rQa-長期", "", float_to_int_to_str(resf(r, 4) / resf(r, 17)), 2, 0)
                End If

                PutElement("sQd-長期", "", float_to_int_to_str(resf(r, 3)), 2, 0)
                num_out_22(resf(r, 16), s)
                PutElement("検定比sQd-長期", "", s, 2, 0)
            End If

            If r <> 2 Then
                PutElement("rQd-長期", "", float_to_int_to_str(resf(r, 4)), 2, 0)
                num_out_22(resf(r, 17), s)
                PutElement("検定比rQd-長期", "", s, 2, 0)
            End If

            PutElement("sM0-短期", "", float_to_int_to_str(resf(r, 8)), 2, 0)
            PutElement("rM0上-短期", "", float_to_int_to_str(resf(r, 11)), 2, 0)
            PutElement("rM0下-短期", "", float_to_int_to_str(resf(r, 12)), 2, 0)

            If resf(r, 1) > 0.001F Then
                PutElement("MS上", "", float_to_int_to_str(resf(r, 1)), 2, 0)
                num_out_22(resf(r, 14), s)
                PutElement("検定比MS上", "", s, 2, 0)
                PutElement("MS下", "", float_to_int_to_str(resf(r, 2)), 2, 0)
                num_out_22(resf(r, 15), s)
                PutElement("検定比MS下", "", s, 2, 0)
            End If

            PutElement("QS", "", float_to_int_to_str(resf(r, 5) + resf(r, 6)), 2, 0)
            If r = 0 Then
                PutElement("QE", "", float_to_int_to_str(datf1(6)), 2, 0)
            End If

            If resf(r, 18) > 0.001F And resf(r, 19) > 0.001F Then
                PutElement("sQa-短期", "", float_to_int_to_str(resf(r, 5) / resf(r, 18)), 2, 0)
                PutElement("rQa-短期", "", float_to_int_to_str(resf(r, 6) / resf(r, 19)), 2, 0)
            End If
            PutElement("sQd-短期", "", float_to_int_to_str(resf(r, 5)), 2, 0)
            num_out_22(resf(r, 18), s)
            PutElement("検定比sQd-短期", "", s, 2, 0)
            PutElement("rQd-短期", "", float_to_int_to_str(resf(r, 6)), 2, 0)
            num_out_22(resf(r, 19), s)
            PutElement("検定比rQd-短期", "", s, 2, 0)
            num_out_32(resf(r, 23), s)
            PutElement("sMd_M", "", s, 2, 0)

            PutTagClose("Place", 1)
        Next

        ' データ出力
        num_out_32(datf1(7), s)
        PutElement("L", "", s, 1, 0)

        num_out_32(datf1(9), s)
        PutElement("Lj左", "", s, 1, 0)

        num_out_32(datf1(29), s)
        PutElement("Lj右", "", s, 1, 0)

        num_out_32(datf1(8), s)
        PutElement("Lf左", "", s, 1, 0)

        num_out_32(datf1(28), s)
        PutElement("Lf右", "", s, 1, 0)

        ' 鉄骨材料
        prop = MakeStrProp("ID", CStr(opt(4)))
        PutElement("鉄骨材料-端部", prop, stl_c(opt(4)), 1, 0)

        prop = MakeStrProp("ID", CStr(opt(5)))
        PutElement("鉄骨材料-中央", prop, stl_c(opt(5)), 1, 0)

        If opt(2) = 0 Then
            s = "Fc"
        Else
            s = "Lc"
        End If
        prop = MakeStrProp("ID", CStr(opt(2)))
        PutElement("コンクリート材料", prop, s & float_to_int_to_str(datf1(30)), 1, 0)

        ' 鉄筋種類
        prop = MakeStrProp("ID", CStr(kei_mat(opt(12))))
        PutElement("主筋材料", prop, bar_m_c(kei_mat(opt(12))), 1, 0)

        prop = MakeStrProp("ID", CStr(kei_mat(opt(13))))
        prop &= MakeStrProp("かぶり厚", float_to_int_to_str(datf1(31)))
        PutElement("スタラップ筋材料", prop, bar_m_c(kei_mat(opt(13))), 1, 0)

        ' 短期 Qd 計算法選択オプション
        prop = MakeStrProp("Method", CStr(opt(11)))
        ' The multiplier n is written only for method 2.
        If opt(11) = 2 Then
            prop &= MakeStrProp("n", Format(datf1(32), "0.00"))
        End If
        PutElement("短期rQdの計算", prop, "", 1, 0)

        ' ウェブの曲げ耐力有効係数
        If opt(6) = 1 Then
            num_out_22(datf1(34), s)
            PutElement("ウェブの有効率-端部", "", s, 1, 0)
            num_out_22(datf1(35), s)
            PutElement("ウェブの有効率-継手部", "", s, 1, 0)
        Else
            s = "0"
            PutElement("ウェブの有効率-端部", "", s, 1, 0)
            PutElement("ウェブの有効率-継手部", "", s, 1, 0)
        End If

        ' 孔明け工法区分、孔径
        If opt(7) = 1 Then
            ' Without hole loss (opt(7) = 0) the element gets ID -1 and empty text.
            prop = MakeStrProp("ID", CStr(opt(3)))
            prop &= MakeStrProp("穴径", Format(datf1(36), "#0.00"))
            s = blt_c(opt(3))
        Else
            prop = MakeStrProp("ID", "-1")
            s = ""
        End If

        PutElement("継手部の断面欠損", prop, s, 1, 0)

    End Sub

    ' 断面算定結果読込み
    Public Function beam_200(ByVal datf1() As Single, ByVal datf2(,) As Single, _
                            ByVal dati1() As Integer, ByVal dati2() As Integer, _
                            ByVal resf(,) As Single, ByVal opt() As Integer, _
                            ByVal ud() As Integer, _
                            ByVal title As String, _
                            ByVal l_name As String, _
                            ByVal r_name As String, ByVal kei_mat() As Integer) As Integer

        ' Imports every Record element in XmlFileName as new records in FilWrk and returns how
        ' many were stored. The old work file is moved to FilTmp and restored only when nothing
        ' was imported or reading failed. Each record is reset by beam_init, filled by beam_201
        ' and written by beam_170 with flag 1. resf is therefore stored as beam_init's zeros.
        beam_200 = 0

        Dim reader As XmlTextReader

        reader = New XmlTextReader(XmlFileName)
        ' With no resolver the reader does not fetch external resources named in the document.
        reader.XmlResolver = Nothing

        ' 仮設計ファイルのバックアップ
        If File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If

        Try
            While (reader.Read())

                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then

                        ' 初期化
                        beam_init(datf1, datf2, dati1, dati2, _
                                resf, opt, ud, title, l_name, r_name, kei_mat)

                        If beam_201(datf1, datf2, dati1, dati2, _
                                    resf, opt, ud, title, l_name, r_name, kei_mat, reader) > 0 Then
                            ' The running count is the record number, so the first import becomes
                            ' record 1.
                            beam_200 += 1
                            beam_170(datf1, datf2, dati1, dati2, _
                                    resf, opt, ud, title, l_name, r_name, kei_mat, beam_200, 1)
                        End If
                    End If
                End If

            End While

        Catch e As Exception
            ' Any exception, including the one beam_201 rethrows, resets the count so the backup
            ' is restored below.
            beam_200 = 0
        End Try

        reader.Close()

        ' 該当データなし
        If beam_200 = 0 Then
            Call err_100(80, 0)
            ' Records written in this call are replaced by the saved copy of the old file.
            If File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If

        ' 仮設計ファイル消去
        If File.Exists(FilTmp) Then
            File.Delete(FilTmp)
        End If

    End Function

    ' 断面算定結果読込み（１部材）
    Public Function beam_201(ByRef datf1() As Single, ByRef datf2(,) As Single, _
                            ByRef dati1() As Integer, ByRef dati2() As Integer, _
                            ByRef resf(,) As Single, ByRef opt() As Integer, _
                            ByRef ud() As Integer, ByRef title As String, _
                            ByRef l_name As String, _
                            ByRef r_name As String, ByRef kei_mat() As Integer, _
                            ByRef reader As XmlTextReader) As Integer

        ' Reads up to the end of the current Record and fills one record's inputs, returning 1 at
        ' the Record end tag and 0 if the stream ends first. r is the section of the current Place
        ' (0 left, 1 centre, 2 right), or -1 outside one or for a joint. nm keeps the last element
        ' name so the following text node knows its field.
        Dim s, s1 As String
        Dim k, j, r, k1, n, c As Integer
        Dim shps(7) As Single
        Dim nm As String

        n = 0
        r = -1

        Try
            While (reader.Read())

                If reader.NodeType = XmlNodeType.Element Then
                    nm = reader.Name

                    Select Case nm
                        Case "Place"
                            s1 = GetStrAttr(reader, "Name")
                            ' A Place name ending in the end suffix, with at least one character
                            ' before it, is an end: the first is the left (section 0) and any
                            ' later one the right (section 2), and the text before the suffix
                            ' becomes the end name. The centre label gives section 1; anything
                            ' else is ignored.
                            c = s1.LastIndexOf("端")

                            If c > 0 Then
                                n += 1
                                s1 = s1.Substring(0, c)
                                If n = 1 Then
                                    r = 0
                                    l_name = s1
                                Else
                                    r = 2
                                    r_name = s1
                                End If
                            ElseIf s1 = "中央" Then
                                r = 1
                            Else
                                r = -1
                            End If

                        Case "鉄骨材料-端部"
                            opt(4) = GetIntAttr(reader, "ID")

                        Case "鉄骨材料-中央"
                            opt(5) = GetIntAttr(reader, "ID")

                        Case "スタラップ筋材料"
                            datf1(31) = GetFloatAttr(reader, "かぶり厚")

                        Case "短期rQdの計算"
                            ' n is raised to at least 1 so a record exported without it still
                            ' passes beam_150's check.
                            opt(11) = GetFloatAttr(reader, "Method")
                            datf1(32) = GetFloatAttr(reader, "n")
                            If datf1(32) < 1 Then datf1(32) = 1

                        Case "継手部の断面欠損"
                            datf1(36) = GetFloatAttr(reader, "穴径")

                    End Select

                ElseIf reader.NodeType = XmlNodeType.Text Then

                    s = reader.Value
                    Select Case nm
                        Case "Name"
                            title = s

                        Case "鉄骨"
                            If r <> -1 Then
                                '鉄骨部材名称及び寸法取得
                                get_stl_memb(s, k, k1, shps, 0)
                                ' get_stl_memb returns a kind value k and a shape code k1 from the
                                ' steel name; DATA_TO_SNUM maps k back to the dati2 kind (0..3
                                ' unchanged, 15 to 4), and an unmatched k leaves the kind as it
                                ' was.
                                dati2(3 + r) = k1
                                For j = 0 To 4
                                    If k = DATA_TO_SNUM(j) Then
                                        dati2(r) = j
                                        Exit For
                                    End If
                                Next
                                For j = 0 To 7
                                    datf2(r, j) = shps(j)
                                Next j
                            End If
                        Case "B"
                            ' Sections are 10 apart in datf1, the Dn1 stride.
                            If r <> -1 Then datf1(r * 10) = str_to_float(s)

                        Case "D"
                            If r <> -1 Then datf1(r * 10 + 1) = str_to_float(s)

                        Case "上端主筋"
                            If r <> -1 Then
                                ' The same opt(12) slot is passed for the top and the bottom bars.
                                get_bar_data1(s, bar_d_c, 11, _
                                            dati1(r * 6), dati1(r * 6 + 1), _
                                            opt(12))
                            End If

                        Case "下端主筋"
                            If r <> -1 Then
                                get_bar_data1(s, bar_d_c, 11, _
                                                dati1(r * 6 + 2), dati1(r * 6 + 3), _
                                                opt(12))
                            End If

                        Case "ST"
                            If r <> -1 Then
                                get_bar_data2(s, bar_d_c, 11, _
                                        dati1(r * 6 + 4), opt(13), dati1(r * 6 + 5))
                            End If

                        Case "ML"
                            If r <> -1 Then

                                datf1(3 + r * Dn1) = str_to_float(s)
                                ' The centre ML is negated back to the sign beam_150 expects in
                                ' slot 13.
                                If r = 1 Then datf1(3 + r * Dn1) = datf1(3 + r * Dn1) * -1

                            End If

                        Case "ME"
                            ' ME and QL are read only for the ends, into slots 4/24 and 5/25.
                            If r = 0 Or r = 2 Then
                                datf1(4 + r * Dn1) = str_to_float(s)
                            End If

                        Case "QL"
                            If r = 0 Or r = 2 Then
                                datf1(5 + r * Dn1) = str_to_float(s)

                            End If

                        Case "QE"
                            If r = 0 Then
                                datf1(6) = str_to_float(s)
                            End If

                        Case "L"
                            datf1(7) = str_to_float(s)

                        Case "Lj左"
                            datf1(9) = str_to_float(s)

                        Case "Lj右"
                            datf1(29) = str_to_float(s)

                        Case "Lf左"
                            datf1(8) = str_to_float(s)

                        Case "Lf右"
                            datf1(28) = str_to_float(s)

                        Case "コンクリート材料"
                            get_concrete_data(s, opt(2), datf1(30))

                        Case "ウェブの有効率-端部"
                            datf1(34) = str_to_float(s)

                        Case "ウェブの有効率-継手部"
                            datf1(35) = str_to_float(s)

                        Case "継手部の断面欠損"
                            ' opt(3) becomes the position of the hole-method name in blt_c.
                            opt(3) = get_list_index(s, blt_c, 4)      '継手部の断面欠損
                    End Select
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    Select Case reader.Name
                        Case "Place"
                            ' Leaving a Place stops later text from being stored into a section.
                            r = -1
                        Case "Record"
                            beam_201 = 1                    '正常終了
                            Exit Function
                    End Select
                End If
            End While

        Catch e As Exception
            ' An error is reported and passed on, so beam_200 discards the whole import.
            Call err_100(81, 0)
            Throw
        End Try
        beam_201 = 0

    End Function

    ' テキストファイルからの読込み
    Public Function beam_300(ByVal datf1() As Single, ByVal datf2(,) As Single, _
                        ByVal dati1() As Integer, ByVal dati2() As Integer, _
                        ByVal resf(,) As Single, ByVal opt() As Integer, _
                        ByVal ud() As Integer, ByVal title As String, _
                        ByVal l_name As String, _
                        ByVal r_name As String, ByVal kei_mat() As Integer) As Integer

        ' Imports records from a text file of three-line groups: a title, then two lines of values
        ' 0..5 each. beam_init resets the arrays once before the loop; each group then overwrites
        ' its mapped datf1 slots. Fields not in the file therefore keep their defaults, and each
        ' group is stored through beam_170 with flag 1.
        Dim s1, s2 As String
        Dim mlt As Single()
        Dim mrt As Single()
        Dim w_txt As String
        Dim nfile As Integer
        Dim i_l, i_r As Integer()
        Dim j As Integer

        beam_300 = 0
        ReDim mlt(5)
        ReDim mrt(5)

        nfile = 2
        ReDim i_l(5)
        ReDim i_r(5)

        w_txt = FilWrk & ".Tmp"

        If File.Exists(FilWrk) Then
            FileCopy(FilWrk, w_txt)
            File.Delete(FilWrk)
        End If

        ' 各行の値の格納先
        i_l(0) = 3
        ' First-line values go to slots 3, 13, 23 (ML), 5 and 25 (QL) and 7 (span).
        i_l(1) = 13
        i_l(2) = 23
        i_l(3) = 5
        i_l(4) = 25
        i_l(5) = 7

        ' Second-line values go to slots 4, 14, 24 (ME), 6 (QE) and 26; -1 drops the sixth value.
        i_r(0) = 4
        i_r(1) = 14
        i_r(2) = 24
        i_r(3) = 6
        i_r(4) = 26
        i_r(5) = -1

        Call beam_init(datf1, datf2, dati1, dati2, _
                resf, opt, ud, title, l_name, r_name, kei_mat)

        Try

            FileOpen(nfile, TxtFileName, OpenMode.Input)

            ' End of file is tested only before a group, so a short last group makes LineInput
            ' fail and the saved work file is restored.
            While Not EOF(nfile)

                title = LineInput(nfile)
                s1 = LineInput(nfile)
                s2 = LineInput(nfile)
                line_to_val(s1, 5, mlt)
                line_to_val(s2, 5, mrt)

                For j = 0 To 5

                    If i_l(j) <> -1 Then datf1(i_l(j)) = mlt(j)
                    If i_r(j) <> -1 Then datf1(i_r(j)) = mrt(j)

                Next j

                beam_300 += 1

                ' Record numbers follow the count, starting at 1.
                beam_170(datf1, datf2, dati1, dati2, resf, opt, ud, _
                title, l_name, r_name, kei_mat, beam_300, 1)

            End While

            If beam_300 = 0 Then
                ' データ形式が不適当
                err_100(80, 0)
            End If

        Catch
            ' Any failure reports, zeroes the count and, after the file is closed, restores the
            ' saved work file.
            err_200("ファイル読込み中にエラーが発生しました", 0)
            beam_300 = 0

        Finally
            FileClose(nfile)
        End Try

        ' 旧ファイルを戻す
        If beam_300 = 0 And File.Exists(w_txt) Then

            FileCopy(w_txt, FilWrk)
        End If

        ' 一時ファイルの消去
        If File.Exists(w_txt) Then
            File.Delete(w_txt)
        End If

    End Function

    ' PDF 印刷ルーチン
    Public Sub beam_pdf()

        ' Renders pages into the PDF object until beam_180 reports no more records, then saves to
        ' PdfFileName and offers to open it. _pdf is 1 only while rendering, and beam_180 gets
        ' Nothing for its Graphics.
        pr_page_count = 1
        pr_data_count = 1

        pdf_init()

        ' A layout with no rows or no columns produces nothing.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        _pdf = 1
        Do
            pr_data_count = beam_180(Nothing)

            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count += 1
            ' A new page is added only after a page whose return showed more records to print.
            _c1pdf.NewPage()
        Loop Until False

        _pdf = 0

        _c1pdf.Save(PdfFileName)

        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                ' Opens the saved file with the program registered for it.
                Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub

    ' 鉄筋材料選択ダイアログ処理
    Public Sub load_mat1(ByRef kei_mat() As Integer)
        ' svi1 carries kei_mat entries 0..Dn1 into frmMat1 and back, so kei_mat changes only on
        ' OK; cur_left and cur_top are set from the active form before the dialog is shown.
        Dim i As Integer
        For i = 0 To Dn1
            svi1(i) = kei_mat(i)
        Next
        Dim parent As Form = Form.ActiveForm
        With New frmMat1
            cur_left = parent.Left
            cur_top = parent.Top
            If .ShowDialog() = DialogResult.OK Then
                For i = 0 To Dn1
                    kei_mat(i) = svi1(i)
                Next
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Shows frmMat2 modally after storing the active form's position in cur_left and cur_top; its
    ''' result is not returned.
    ''' </summary>
    Public Sub load_mat2()
        Dim parent As Form = Form.ActiveForm
        With New frmMat2
            cur_left = parent.Left
            cur_top = parent.Top
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Public Sub load_prn_style()
        Dim parent As Form = Form.ActiveForm
        With New frmPrnStyle
            cur_left = parent.Left
            cur_top = parent.Top

            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Like the other load_ functions, it sets cur_left and cur_top from the active form, shows the
    ''' dialog modally and returns 1 only when it closes with OK.
    ''' </summary>
    Public Function load_print_data() As Integer

        Dim parent As Form = Form.ActiveForm
        With New frmPrnData
            cur_left = parent.Left
            cur_top = parent.Top

            load_print_data = 0
            If .ShowDialog() = DialogResult.OK Then
                load_print_data = 1
            End If

            .Dispose()
        End With

    End Function
    Public Function load_title() As Integer

        Dim parent As Form = Form.ActiveForm
        With New frmTitle
            cur_left = parent.Left
            cur_top = parent.Top

            load_title = 0
            If .ShowDialog() = DialogResult.OK Then
                load_title = 1
            End If

            .Dispose()
        End With

    End Function
    Public Function load_delete() As Integer

        Dim parent As Form = Form.ActiveForm
        With New frmDelete
            cur_left = parent.Left
            cur_top = parent.Top

            load_delete = 0
            If .ShowDialog() = DialogResult.OK Then
                load_delete = 1
            End If

            .Dispose()
        End With

    End Function
    Public Function load_sort() As Integer

        Dim parent As Form = Form.ActiveForm
        With New frmSort
            cur_left = parent.Left
            cur_top = parent.Top

            load_sort = 0
            If .ShowDialog() = DialogResult.OK Then
                load_sort = 1
            End If

            .Dispose()
        End With

    End Function
    Public Function load_exp_xml() As Integer

        Dim parent As Form = Form.ActiveForm
        With New frmExpXml
            cur_left = parent.Left
            cur_top = parent.Top

            load_exp_xml = 0
            If .ShowDialog() = DialogResult.OK Then
                load_exp_xml = 1
            End If

            .Dispose()
        End With

    End Function

End Module
