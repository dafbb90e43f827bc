' Runs the design workflow for a reinforced-concrete stair slab with landings: it sets up bar,
' material and capacity tables, calculates moments, shears and bar layouts for each record, and
' stores, displays, prints, exports and imports those records. kai_150 validates one record's
' dimensions and loads and picks a case index into dati(2). It fills resf with per-position
' results, using plat_100, kai_152 or kai_153 for the case-specific values, then chooses bars by
' searching the atf/atp tables built in ext_def. Records are fixed-size blocks in the work file,
' written by kai_170 and read back by kai_ref in the same field order, and the printing, XML and
' conversion paths all go through that pair. ext_def must run before any calculation, since it
' fills the tables, refr and the record size. kai_180 prints one page and returns the next record
' number, so kai_pdf loops until it gets 0.
Imports System.IO
Imports System.Drawing
Imports C1.C1Pdf
Imports System.Xml

Public Module Kai
    ''' <summary>
    ''' Highest index of the dimension and load array datf, so every loop over datf runs 0 to Dn (16
    ''' Single values), and each stored record holds exactly these 16.
    ''' </summary>
    Public Const Dn As Integer = 15
    Public Const MAX_RESF = 25
    ''' <summary>
    ''' KeiErr and PitchErr bound the kei and pitch indices held in bar_pla. A kei index must be
    ''' below 9, matching rows 0..8 of atf and the filled kei entries, and a pitch index below 11,
    ''' matching the 11 at_n labels and atf columns, before a check ratio is computed from them.
    ''' </summary>
    Public Const KeiErr = 9
    ''' <summary>
    ''' Count of at_n pitches, 0..10.
    ''' </summary>
    Public Const PitchErr = 11
    Private Const DATA_BYTE_OLD = 327   'Ver1-0
    ''' <summary>
    ''' Byte length of one record in the work file; record n starts at byte (n-1)*datsize+1. The
    ''' fields kai_170 writes take 306 bytes: 16 plus 40 four-byte Singles and 41 two-byte Shorts.
    ''' That leaves 51 bytes of each block outside those fields. The older size goes into
    ''' datsize_old.
    ''' </summary>
    Private Const DATA_BYTE = 357       'Ver1-1
    Public frmMain As frmKai
    ''' <summary>
    ''' Per-material steel values, indexed in the first dimension by bar_m_c position 0..3. It is
    ''' passed to set_bar_ft1 at the start of every calculation. Column 0, divided by 1000, is the
    ''' fs used in the bar-stress ratios, and bar_310 copies columns 0 and 1 into kei_ft.
    ''' </summary>
    Public bar_ft(,) As Single = New Single(3, 2) {}
    Public bar_at() As Single = New Single(11) {}
    ''' <summary>
    ''' One row per kei layout index 0..8, holding the selected material's bar_ft columns 0 and 1
    ''' divided by 1000. bar_310 rebuilds it for the current kei_mat before each calculation.
    ''' </summary>
    Public kei_ft(,) As Single = New Single(9, 2) {}
    Public kei(9) As String
    Public at_n(11) As String
    Public bar_m_c(3) As String   'Bar Material constant
    Public bar_d_c(11) As String   'Bar Diameter constant
    ''' <summary>
    ''' atf(kei, pitch) is the kei's bar area times 1000 divided by the pitch 50 + 25*pitch, so it
    ''' falls as the pitch index rises. atp is built the same way from a second set of per-kei
    ''' values. kai_150 compares the required values in resf rows 1 and 3 against these tables to
    ''' pick a pitch.
    ''' </summary>
    Public atf(8, 10) As Single
    Public atp(8, 10) As Single
    Public con_use As Single     'コンクリートの設計 fc or Lc
    Public con_mat As Integer    'コンクリート強度
    Public con_g As Single
    Public load_case As Integer  '荷重ケースの本数
    ''' <summary>
    ''' Scratch buffer shared with the material dialog: load_mat1 copies the 11 kei_mat entries into
    ''' svi1(0..10) and copies them back only when the dialog returns OK.
    ''' </summary>
    Public svi1(23) As Integer
    Public svf1(7) As Single
    Public svf2(7) As Single
    Public svf3(7) As Single
    ''' <summary>
    ''' refr(case, position) tells how each of the eight positions is treated for case index 0..4
    ''' (dati(2)). A value of 0 skips the position, and 1 gets a bar-stress ratio and a kei/pitch
    ''' search. A value of 2 marks a position shown as a bar count and diameter from dati(0) and
    ''' dati(1), which kai_153 fills for cases 0 and 1. Positions follow posname order: stair X
    ''' top/bottom, stair Y top/bottom, landing X top/bottom, landing Y top/bottom.
    ''' </summary>
    Public refr(4, 7) As Integer
    ''' <summary>
    ''' Display strings built by kai_dsp. Slots 0..7 hold the moment with the percentage below it,
    ''' 8..15 the kei and pitch text, 16..23 the check ratio, and 24 and 25 the labels for the stair
    ''' and landing calculation methods.
    ''' </summary>
    Public m_dsp(25) As String

    ''' <summary>
    ''' Entry point: the main form runs only when get_user_info returns True; otherwise the
    ''' application exits without showing any window.
    ''' </summary>
    <STAThread()> _
    Public Sub Main()

        If get_user_info() = False Then
            System.Windows.Forms.Application.Exit()
        Else
            System.Windows.Forms.Application.EnableVisualStyles()
            System.Windows.Forms.Application.Run(New frmKai())
        End If
    End Sub

    ''' <summary>
    ''' Fills the module-wide tables and defaults that the calculation, display and file code read:
    ''' bar names and areas, kei and pitch labels, the atf/atp tables and the refr case map. It also
    ''' resets the record counters, record sizes, print layout and scale. get_file_name is called
    ''' last, after all of these exist.
    ''' </summary>
    Public Sub ext_def()
        Dim dw As Single
        Dim l(10) As Single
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
        ' Single-bar areas in bar_d_c order, from 0.71 for D10 up to 13.4 for D41; kai_153 repeats
        ' the first five values.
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
        ' Nine bar layouts. The odd entries below 6 mix two neighbouring diameters, so kei 1 pairs
        ' D10 with D13. The index is what bar_pla(8+i), atf, atp and kei_ft use.
        kei(0) = "   D10"
        kei(1) = "D10D13"
        kei(2) = "   D13"
        kei(3) = "D13D16"
        kei(4) = "   D16"
        kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"

        ' Pitch labels for index 0..10, matching the spacing 50 + 25*index used to build atf and
        ' atp.
        at_n(0) = "@50 "
        at_n(1) = "@75 "
        at_n(2) = "@100"
        at_n(3) = "@125"
        at_n(4) = "@150"
        at_n(5) = "@175"
        at_n(6) = "@200"
        at_n(7) = "@225"
        at_n(8) = "@250"
        at_n(9) = "@275"
        at_n(10) = "@300"

        ' Default concrete values; kai_init uses the same 21 and 24 for datf(14) and datf(15).
        con_use = 21
        con_g = 24
        con_mat = 0
        load_case = 0
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE     '1996.06.23
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        pr_xw = 77
        pr_yw = 26
        PicScale = 0.5
        MainFormWidth = 716
        MainFormHeight = 516
        ' Per-kei areas for atf. Slots 0, 2, 4, 6, 7 and 8 take single-bar areas, and the odd
        ' slots 1, 3 and 5 take the average of their neighbours. For example, kei 1 (D10D13) gets
        ' (0.71+1.27)/2 = 0.99.
        l(0) = 0.71
        l(2) = 1.27
        l(4) = 1.99
        l(6) = 2.87
        l(7) = 3.87
        l(8) = 5.07
        l(1) = (l(0) + l(2)) / 2
        l(3) = (l(2) + l(4)) / 2
        l(5) = (l(4) + l(6)) / 2
        dw = 25
        ' dw is increased before use, so pitch index k uses 50 + 25k. For example, k = 0 gives
        ' atf(0,0) = 0.71*1000/50 = 14.2, and k = 2 gives 0.71*1000/100 = 7.1.
        For k As Integer = 0 To 10
            dw = dw + 25
            For l1 As Integer = 0 To 8
                atf(l1, k) = l(l1) * 1000 / dw
            Next
        Next
        ' Same construction for atp, with the values 3..8 and averaged odd slots. For example,
        ' atp(1,0) = 3.5*1000/50 = 70.
        l(0) = 3
        l(2) = 4
        l(4) = 5
        l(6) = 6
        l(7) = 7
        l(8) = 8
        l(1) = (l(0) + l(2)) / 2
        l(3) = (l(2) + l(4)) / 2
        l(5) = (l(4) + l(6)) / 2
        dw = 25
        For k As Integer = 0 To 10
            dw = dw + 25
            For l1 As Integer = 0 To 8
                atp(l1, k) = l(l1) * 1000 / dw
            Next
        Next

        '0ならば対象外
        refr(0, 0) = 0
        ' Rows are the case index, columns the eight positions. Cases 0 and 1 use only stair Y top
        ' (as 2) and the four landing positions. Case 2 uses all eight, with stair Y top as 2.
        ' Cases 3 and 4 use only the X positions 0, 1, 4 and 5.
        refr(0, 1) = 0
        refr(0, 2) = 2
        refr(0, 3) = 0
        refr(0, 4) = 1
        refr(0, 5) = 1
        refr(0, 6) = 1
        refr(0, 7) = 1

        refr(1, 0) = 0
        refr(1, 1) = 0
        refr(1, 2) = 2
        refr(1, 3) = 0
        refr(1, 4) = 1
        refr(1, 5) = 1
        refr(1, 6) = 1
        refr(1, 7) = 1

        refr(2, 0) = 1
        refr(2, 1) = 1
        refr(2, 2) = 2
        refr(2, 3) = 1
        refr(2, 4) = 1
        refr(2, 5) = 1
        refr(2, 6) = 1
        refr(2, 7) = 1

        refr(3, 0) = 1
        refr(3, 1) = 1
        refr(3, 2) = 0
        refr(3, 3) = 0
        refr(3, 4) = 1
        refr(3, 5) = 1
        refr(3, 6) = 0
        refr(3, 7) = 0

        refr(4, 0) = 1
        refr(4, 1) = 1
        refr(4, 2) = 0
        refr(4, 3) = 0
        refr(4, 4) = 1
        refr(4, 5) = 1
        refr(4, 6) = 0
        refr(4, 7) = 0
        get_file_name()
    End Sub

    ''' <summary>
    ''' Calculates one record and returns 1, or 0 after reporting the first invalid input or table
    ''' failure through err_100, err_300 or err_400. The caller's datf0 is only read, except that
    ''' datf0(13) is set at the end. dati(2) gets the case index, dati(0) may get a bar count, resf
    ''' gets the results, and bar_pla gets the chosen kei and pitch for positions left on automatic.
    ''' The globals kei_ft and con_use are overwritten as a side effect.
    ''' </summary>
    Public Function kai_150(ByRef datf0() As Single, ByRef dati() As Integer, _
                            ByRef bar_pla() As Integer, ByRef opt1() As Integer, _
                            ByRef opt2() As Integer, ByRef resf(,) As Single, _
                            ByVal kei_mat() As Integer) As Integer
        'ありえない入力は0を返す(すべてのチェックを行う)
        'main : resf(4, 7) 出力応力は配列 不足鉄筋は0以下のフラグ
        Const RESFL_MOM_P As Integer = 1  'Mの割合
        Const RESFL_SHR As Integer = 2
        Const RESFL_SHR_P As Integer = 3
        Const RESFL_RASIO As Integer = 4    'ratioB
        Dim lw(5) As Single
        Dim datf(15) As Single
        Dim ptr As Single, j As Integer, fs As Single
        Dim awk1(2) As Single
        Dim awk2(5) As Single
        Dim i As Integer, l_kei As Integer

        ' Works on a local copy so the unit changes below do not reach the caller's array.
        For j = 0 To Dn
            datf(j) = datf0(j)
        Next
        ' Load entries 8..10 go through kn_to_t, and datf(14) is multiplied by 10. The dimension
        ' entries 0..7 are then scaled to a tenth, and the drawing code multiplies them back by 10
        ' for its labels.
        datf(8) = kn_to_t(datf(8))      '1998.5.21
        datf(9) = kn_to_t(datf(9))      '1998.5.21
        datf(10) = kn_to_t(datf(10))    '1998.5.21
        datf(14) = 10 * datf(14)    '1998.5.21
        For j = 0 To 7
            datf(j) = 0.1 * datf(j)
        Next
        ' First check: L1, L2, L3, B and H must be positive; L4 (datf(3)) may be zero. Any failure
        ' reports once, sets i to 0 and skips the whole calculation, so the function returns 0.
        If (datf(0) < 0.001 Or datf(1) < 0.001 Or datf(2) < 0.001 Or _
            datf(4) < 0.001 Or datf(5) < 0.001) Then
            If (datf(0) < 0.001 Or datf(1) < 0.001) Then
                err_400("L1", "L2")
            ElseIf (datf(2) < 0.001) Then
                err_300("L3")
            Else
                err_400("B", "H")
            End If
            i = 0
        ElseIf (datf(6) < 0.001 Or datf(8) < 0.001 Or datf(9) < 0.001 Or _
                datf(11) < 0.999 Or datf(6) - datf(7) < 0.001) Then
            ' Second check: t, w1 and w2 must be positive, the stress factor datf(11) must be at
            ' least 0.999, and t must exceed dt, because t - dt is the depth used later.
            If (datf(6) < 0.001 Or datf(6) - datf(7) < 0.001) Then
                err_400("t", "dt")
            ElseIf (datf(8) < 0.001 Or datf(9) < 0.001) Then
                err_400("w1", "w2")
            Else
                err_300("応力割増率")
            End If
            i = 0
        Else
            ' bar_ft is refreshed before any steel value is read from it.
            set_bar_ft1(bar_ft, 0)
            ' Case index from the support options. When opt1(0) = 1 it is 0 if opt1(1) = 0, else 1
            ' if opt1(2) = 0, else 2; otherwise it is 3 or 4 by opt1(1). For example, opt1 = {1,
            ' 1, 0, ...} gives case 1.
            If (opt1(0) = 1) Then
                If (opt1(1) = 0) Then
                    l_kei = 0
                ElseIf (opt1(2) = 0) Then
                    l_kei = 1
                Else
                    l_kei = 2
                End If
            Else
                If (opt1(1) = 0) Then
                    l_kei = 3
                Else
                    l_kei = 4
                End If
            End If
            ' Stored before any later failure, so a record that fails in plat_100 still carries
            ' the new case index.
            dati(2) = l_kei
            ' Clears all 40 results, so positions the case skips stay 0 for display and storage.
            For i = 0 To 7
                For j = 0 To 4
                    resf(j, i) = 0    '初期化
                Next
            Next
            datf(13) = 0
            ' The concrete value is also published in the global con_use.
            con_use = datf(14)
            If (user_mat = 0) Then
                ptr = con_use / 10
                If (ptr > 13.5 + con_use / 25) Then ptr = 13.5 + con_use / 25
            Else
                ptr = user_con(2)
                ptr = 10 * ptr
            End If

            ' kei_ft must be rebuilt for this record's kei_mat before the bar-ratio loop reads it.
            bar_310(kei_mat)
            ' lw(1..4) hold L1..L4 scaled by 0.01 for the moment and table formulas.
            For i = 0 To 3
                lw(i + 1) = 0.01 * datf(i)
            Next

            ' lw(0) first holds the step diagonal sqrt(B^2+H^2), and lw(5) uses it before it is
            ' replaced. Example with scaled B = 40, H = 30, t = 12, dt = 4: the diagonal is 50 and
            ' 40*30/50 = 24. Adding 12 - 1.414*4 = 6.34 gives 30.34, and times 50/40 that is lw(5)
            ' = 37.9, the depth used for stair position 2 in cases 0 and 1.
            lw(0) = Math.Sqrt(datf(4) * datf(4) + datf(5) * datf(5))
            'lw(5)はアングル面積(cm^2)
            lw(5) = (datf(4) * datf(5) / lw(0) + datf(6) - 1.414 * datf(7)) _
                        * lw(0) / datf(4)
            ' lw(0) becomes L1 stretched by diagonal/B, the length measured along the slope.
            lw(0) = lw(1) * lw(0) / datf(4)
            '1. M の計算 
            If l_kei < 2 Then
                ' Cases 0 and 1 size stair position 2 with the hand formulas below on length
                ' lw(3), scaled by the stress factor datf(11). fs comes from the material of the
                ' diameter in dati(1).
                fs = 0.001 * bar_ft((kei_mat(dati(1))), 0)   'fs(矩形鉄筋なので上とする)
                'Ｍ=(w1*B)*b^2/2
                resf(0, 2) = 0.01 * datf(8) * datf(4) * lw(3) * lw(3) / 2
                'Ｍ+=(w2*B)*b
                resf(0, 2) = resf(0, 2) + 0.01 * datf(10) * datf(4) * lw(3)
                resf(0, 2) = resf(0, 2) * datf(11)
                ' Required value = 100*M / (fs * d * 7/8) with d = lw(5); kai_153 recomputes it
                ' the same way and turns it into a bar count.
                resf(1, 2) = 100 * resf(0, 2) / (fs * lw(5) * 7 / 8)
                '軸方向応力は 上下それぞれ N=w1*B*b+w2*B をもっている
                'Nは幅の中心軸に作用すると考える
                resf(2, 2) = 0.01 * datf(8) * datf(4) * lw(3)   'Nとする(このあとNに +=)
                resf(2, 2) = resf(2, 2) + 0.01 * datf(10) * datf(4)
                resf(2, 2) = resf(2, 2) * datf(11)
                ' Kept so it reaches datf0(13), and the drawings and printout show it as d.
                datf(13) = lw(5)     '段床応力割増し 1998.01.22
            ElseIf l_kei = 2 Then
                ' Case 2 needs L3 no longer than L1; otherwise it reports error 7 and returns 0.
                If (datf(2) > datf(0)) Then
                    err_100(7, 0)
                    i = 0
                    Return i
                End If
                ' Table inputs are the edge length lw(3), the sloped length lw(0), and w1 times
                ' the stress factor times (L1/sloped L1)^2. plat_100 picks its column from the
                ' ratio lw(0)/lw(3).
                awk1(0) = lw(3)
                awk1(1) = lw(0)
                awk1(2) = datf(8) * datf(11) * lw(1) * lw(1) / (lw(0) * lw(0))
                ' On success plat_100 returns 0 with six values in awk2. Values 0..3 become
                ' moments for positions 2, 3, 0 and 1, and values 4 and 5 go to resf row 2 for
                ' positions 2 and 0. A return of 1 means the ratio is beyond the table, reported
                ' as error 7.
                i = plat_100(2, awk1, awk2)
                If i = 0 Then
                    resf(0, 0) = awk2(2)
                    resf(0, 1) = awk2(3)
                    resf(0, 2) = awk2(0)
                    resf(0, 3) = awk2(1)

                    resf(2, 0) = awk2(5)
                    resf(2, 2) = awk2(4)

                ElseIf i = 1 Then
                    err_100(7, 0)
                    i = 0
                    Return i
                Else
                    err_100(2, 0)
                    i = 0
                    Return i
                End If
            End If

            ' Landing inputs are the edge L2, the span 2*L3 + L4 and the landing load w2
            ' (datf(9)). Cases 0..2 require L2 not to exceed that span.
            awk1(0) = lw(2)
            awk1(1) = 2 * lw(3) + lw(4)
            awk1(2) = datf(9)
            If (l_kei < 3) Then
                If (awk1(0) > awk1(1)) Then
                    err_100(7, 0)
                    i = 0
                    Return i
                End If
                ' Case 0 reads table block 2, and cases 1 and 2 read block 1. Both give four
                ' moments for positions 4..7 and two row-2 values for positions 4 and 6.
                If (l_kei = 0) Then
                    i = plat_100(2, awk1, awk2)
                Else
                    i = plat_100(1, awk1, awk2)
                End If
                If i = 0 Then
                    '応力の上外、下内を入力配列にはめる
                    '応力の単位はa/w（kg/cm^2)
                    'ANGLE    応力割増率     応力割増率
                    '上１      上２        上１
                    'resf(0-3,0)             resf(0-3,1)
                    '上２      上２=上１   上外 
                    'resf(0-3,2)             resf(0-3,3)
                    '上２外    上１外      下内
                    'resf(0-3,4) resf(0-3,5) resf(0-3,6) resf(0-3,7)
                    '
                    '下２      下２=下１ 
                    'resf(0-3,4) resf(0-3,5)
                    '下２外    下１外 
                    'resf(0-3,6) resf(0-3,7)
                    For j = 0 To 3
                        resf(0, j + 4) = awk2(j)
                    Next
                    resf(2, 4) = awk2(4)
                    resf(2, 6) = awk2(5)
                Else
                    If i = 1 Then
                        err_100(7, 0)
                    Else
                        err_100(2, 0)
                    End If
                    i = 0
                    Return i
                End If
            Else
                ' Cases 3 and 4 get their stair and landing values from the formulas in kai_152
                ' instead.
                kai_152(l_kei, datf, resf, lw)
            End If

            ' Bar-stress ratio for every position marked 1. The depth is t - dt, less 1 on the Y
            ' positions (2, 3, 6, 7) when opt1(3) = 0, or on the X positions (0, 1, 4, 5)
            ' otherwise.
            For i = 0 To 7
                If refr(l_kei, i) = 1 Then
                    ptr = datf(6) - datf(7)
                    If opt1(3) = 0 Then
                        If i = 2 Or i = 3 Or i = 6 Or i = 7 Then
                            ptr = ptr - 1
                        End If
                    Else
                        If i = 0 Or i = 1 Or i = 4 Or i = 5 Then
                            ptr = ptr - 1
                        End If
                    End If
                    '   (%) = 100*a/w / (ft * j) * (ft定義は0.001*ft)
                    'オプション指定はcase_opt2(3 * i)を見る
                    If bar_pla(i + 8) <= 0 Then
                        ' fs comes from the user's kei in bar_pla(8+i) when one is set, else from
                        ' the requested kei in opt2(3*i). kei_ft already holds bar_ft/1000.
                        fs = kei_ft(opt2(3 * i), 0)
                    Else
                        fs = kei_ft(bar_pla(i + 8), 0)
                    End If
                    ' Example: M = 2.0, fs = 2.0 and depth 10 give 100*2.0/(2.0*10*7/8) = 11.43.
                    resf(1, i) = 100 * resf(0, i) / (fs * ptr * 7 / 8)
                End If
            Next

            ' Bar search for positions marked 1 whose bar_pla(i) is not negative. bar_pla(i) = 0
            ' means automatic: opt2(3i) is the kei, and opt2(3i+1) and opt2(3i+2) are the first
            ' and last pitch index to try. A positive bar_pla(i) keeps the user's kei and pitch
            ' and only gets its ratio.
            For i = 0 To 7      'check and hoso kei hantei
                If refr(l_kei, i) <> 1 Or bar_pla(i) < 0 Then

                Else
                    If bar_pla(i) = 0 Then
                        ' If even the first pitch in range cannot carry the required values,
                        ' bar_pla(i) becomes -1, which the screen shows as '*'.
                        If resf(RESFL_MOM_P, i) > atf(opt2(3 * i), opt2(3 * i + 1)) Or _
                           resf(RESFL_SHR_P, i) > atp(opt2(3 * i), opt2(3 * i + 1)) Then
                            bar_pla(i) = -1
                        Else
                            ' The loop does not stop at the first fit: every passing pitch
                            ' overwrites the choice, and since atf and atp fall as the index
                            ' rises, the widest passing pitch is kept. Example with kei 0 and a
                            ' required value of 8: atf is 14.2 at index 0, 9.47 at 1 and 7.1 at 2,
                            ' so index 1 (@75) is kept if atp also passes.
                            For j = opt2(3 * i + 1) To opt2(3 * i + 2)
                                If resf(RESFL_MOM_P, i) < atf(opt2(3 * i), j) And _
                                   resf(RESFL_SHR_P, i) < atp(opt2(3 * i), j) Then

                                    'keiの方向を使わない
                                    bar_pla(i) = 1
                                    bar_pla(8 + i) = opt2(3 * i)

                                    'JがATの添字
                                    bar_pla(16 + i) = j
                                End If
                            Next
                        End If
                    End If

                    ' Check ratio = required / provided for the chosen kei and pitch; in the
                    ' example, 8/9.47 = 0.84. Values above 1 are flagged on screen.
                    If bar_pla(i) > 0 And bar_pla(8 + i) < KeiErr And bar_pla(16 + i) < PitchErr Then
                        resf(RESFL_RASIO, i) = resf(RESFL_MOM_P, i) / _
                            (atf(bar_pla(8 + i), bar_pla(16 + i)))
                    End If
                End If
            Next
            ' Cases 0 and 1 then turn stair position 2 into a bar count, with lw(5) as the depth.
            If l_kei < 2 Then
                kai_153(dati, resf, lw(5), kei_mat)
            End If

            ' The only value written back into the caller's datf0: the depth lw(5) for cases 0 and
            ' 1, or 0 otherwise.
            datf0(13) = datf(13)

            i = 1
        End If
        Return i
    End Function

    ''' <summary>
    ''' Stair and landing moments and shears for cases 3 and 4 (tp). ftmp(0,*) is the landing load
    ''' w2 over L2, and ftmp(1,*) is the stair load w1 times the stress factor over L1, each as
    ''' wL^2/12, wL^2/8 and wL/2. End values are then combined through lmax (1 minus the fixity
    ''' datf(12), at least 0) and lmin = 2*lw(0)/(2*lw(0)+lw(2)). Only the resf cells named below
    ''' are changed.
    ''' </summary>
    Private Sub kai_152(ByVal tp As Integer, ByVal datf() As Single, _
                         ByRef resf(,) As Single, ByVal lw() As Single)
        'Ｓｐａｎ端部拘束係数を求める
        Dim lmax, lmin, k As Single
        Dim ftmp(1, 2), rtmp(4), rtmp2(4) As Single

        ftmp(0, 0) = datf(9) * lw(2) * lw(2) / 12
        ftmp(0, 1) = datf(9) * lw(2) * lw(2) / 8
        ftmp(0, 2) = datf(9) * lw(2) / 2

        '1998.02.10  wb ->wt
        ftmp(1, 0) = datf(11) * datf(8) * lw(1) * lw(1) / 12
        ftmp(1, 1) = datf(11) * datf(8) * lw(1) * lw(1) / 8
        ftmp(1, 2) = datf(11) * datf(8) * lw(1) / 2

        ' Example: fixity 1 gives lmax = 0, and lw(0) = 3 with lw(2) = 1.5 gives lmin = 6/7.5 =
        ' 0.8. With lmax = 0, and F = ftmp(0,0), S = ftmp(1,0), rtmp(0) reduces to -(F +
        ' lmin*(F-S)/2) and rtmp(1) to F - lmin*(F-S).
        lmax = 1 - datf(12)
        If lmax < 0 Then lmax = 0
        lmin = 2 * lw(0) / (2 * lw(0) + lw(2))
        rtmp(0) = ftmp(0, 0) + lmin * (ftmp(0, 0) - ftmp(1, 0)) / 2 + ftmp(0, 0) * lmax * lmin / 4
        rtmp(0) = rtmp(0) + lmax * lmin * lmin * (ftmp(0, 0) - ftmp(1, 0)) / 8
        rtmp(0) = rtmp(0) * (lmax - 1)
        rtmp(1) = ftmp(0, 0) + lmin * (ftmp(0, 0) - ftmp(1, 0)) * (lmax - lmax * lmin - 4) / 4
        rtmp(1) = rtmp(1) + ftmp(0, 0) * lmax * (1 - lmin) * (4 + lmax * lmin) / 8
        ' rtmp(2) is the stair wL^2/8 value less rtmp(1). rtmp(3) and rtmp(4) are the landing wL/2
        ' value shifted by the sum of the two end values divided by L2.
        rtmp(2) = ftmp(1, 1) - rtmp(1)
        rtmp(3) = ftmp(0, 2) - (rtmp(0) + rtmp(1)) / lw(2)
        rtmp(4) = ftmp(0, 2) + (rtmp(0) + rtmp(1)) / lw(2)
        ' Case 4: position 5 is written only when rtmp(0) is positive. Positions 0, 4 and 1 always
        ' get moments, and position 0 also gets the stair wL/2 value.
        If tp = 4 Then
            If rtmp(0) > 0 Then
                resf(0, 5) = rtmp(0)
                resf(2, 5) = Math.Abs(rtmp(3))
            End If
            resf(0, 0) = rtmp(1)
            resf(0, 4) = rtmp(1)
            resf(2, 4) = rtmp(4)
            resf(0, 1) = rtmp(2)

            resf(2, 0) = ftmp(1, 2)
        Else
            ' Case 3: a second set rtmp2 is scaled by k = (stair wL/2 + rtmp(4)) / rtmp2(3) and
            ' added to rtmp. Only negative end values at positions 4 and 5 and a positive value at
            ' position 1 are written, all as magnitudes.
            rtmp2(0) = -1 + lmax + lmin / 2 - lmax * lmin * (6 - 2 * lmax - lmin + lmax * lmin) / 8
            rtmp2(1) = -1 + lmin + lmax / 2 - lmax * lmin * (6 - 2 * lmin - lmax + lmax * lmin) / 8
            rtmp2(2) = -rtmp2(1)
            rtmp2(3) = -(rtmp2(0) + rtmp2(1)) / lw(2)
            rtmp2(4) = rtmp2(3)
            k = (ftmp(1, 2) + rtmp(4)) / rtmp2(3)
            If k * rtmp2(0) + rtmp(0) < 0 Then resf(0, 4) = -(k * rtmp2(0) + rtmp(0))
            If k * rtmp2(1) + rtmp(1) < 0 Then resf(0, 5) = -(k * rtmp2(1) + rtmp(1))
            If k * rtmp2(2) + rtmp(2) > 0 Then resf(0, 1) = k * rtmp2(2) + rtmp(2)
            resf(2, 4) = Math.Abs(k * rtmp2(3) - rtmp(3))
            resf(2, 5) = Math.Abs(k * rtmp2(4) - rtmp(4))
            resf(2, 1) = ftmp(1, 2)
        End If


    End Sub

    ''' <summary>
    ''' Turns the stair position 2 requirement into a bar count for cases 0 and 1. dati(1) selects
    ''' the diameter. dati(0) = 0 asks for an automatic count, and any other value is kept as the
    ''' user's count. resf(1,2) is recomputed with depth d, and resf(4,2) gets the required area
    ''' divided by the provided area.
    ''' </summary>
    Private Sub kai_153(ByRef dati() As Integer, _
                    ByRef resf(,) As Single, ByVal d As Single, _
                    ByVal kei_mat() As Integer)
        'ここで計算されている数字は  fs = 0.001 * kei_ft(dati(1),0) 欄配筋
        '                             fs = 絶対値(kN/mm)
        '                             Q = r(kN)
        '                             b = jd(cm)
        '                             M = r * b

        Dim ppp As Single, awk1 As Single, j1 As Integer
        ' Single-bar areas for D10..D22, the same values as bar_at(0..4); only diameter indices
        ' 0..4 are handled.
        Select Case dati(1)
            Case 0
                ppp = 0.71
                '円の面積
            Case 1
                ppp = 1.27
            Case 2
                ppp = 1.99
            Case 3
                ppp = 2.87
            Case 4
                ppp = 3.87

        End Select

        awk1 = 0.001 * bar_ft(kei_mat(dati(1)), 0)   'fs
        resf(1, 2) = 100 * resf(0, 2) / (awk1 * d * 7 / 8)   'Qの計算
        ' Automatic count is Int(required/area) + 1. For example, 3.0 with D13 (1.27) gives
        ' Int(2.36) + 1 = 3 bars, written back into dati(0) so it is stored and displayed.
        If dati(0) = 0 Then
            j1 = Int(resf(1, 2) / ppp) + 1
            dati(0) = j1
        Else
            j1 = dati(0)

        End If
        ' Ratio = required / (count * area); for the example, 3.0 / 3.81 = 0.79.
        resf(4, 2) = resf(1, 2) / (j1 * ppp)

    End Sub

    ''' <summary>
    ''' Reads one 186-entry Short block from the binary table file rc_tbl and interpolates i3 + 2
    ''' values for the length ratio dat(1)/dat(0). It scales them by the load dat(2) and the lengths
    ''' into rsl, returning 1 when the ratio is beyond the block's range and 0 otherwise. tp selects
    ''' the block and its layout: i3 leading results scale with dat(0)^2, i4 is the row length, i5
    ''' the largest ratio, and sw chooses the scale factors.
    ''' </summary>
    Private Function plat_100( _
         ByVal tp As Integer, ByRef dat() As Single, ByRef rsl() As Single) As Integer
        'データをもとにデーターセットする関数
        'ここでの単位はKN, mm, cm
        '単位は 応力　 (N/mm^2)
        '     軸力　  (N)
        Dim i1(185) As Integer, i2 As Integer, i3 As Integer, i4 As Integer, i5 As Integer
        Dim i6(18) As Integer, i As Integer
        Dim i7 As Integer
        Dim sw As Integer
        Dim r1 As Short, r2 As Single
        Dim a1, a2, a3, ds As Integer
        ' i6 holds the number of Shorts in each block 0..18; block 0 is empty, so block 1 starts
        ' at byte 1.
        For i = 0 To 18
            i6(i) = 66
        Next
        i6(0) = 0
        i6(2) = 186
        i6(6) = 77
        i6(7) = 77
        i6(8) = 186
        i6(13) = 186
        i6(14) = 186

        ' 予めファイルを開く
        FileOpen(1, rc_tbl, OpenMode.Binary, OpenAccess.Read)
        ' Start byte = 1 + 2 * (sum of the earlier block sizes), at two bytes per Short. For
        ' example, tp = 2 gives 1 + 2*(0 + 66) = 133, and tp = 3 gives 1 + 2*(0 + 66 + 186) = 505.
        i2 = 1

        For i = 0 To tp - 1
            i2 = i2 + 2 * i6(i)
        Next
        ' Only the first read gets a position; the rest continue sequentially. 186 entries are
        ' read for every block, whatever its size in i6.
        For i = 0 To 185
            If i = 0 Then
                FileGet(1, r1, i2)
            Else
                FileGet(1, r1)
            End If
            i1(i) = r1
        Next
        FileClose(1)

        If tp = 3 Then
            i1(52) = 506 : i1(53) = 503 '重複を避ける
        End If

        Select Case tp
            Case 1                                                              '曲げモーメント
                i3 = 4 : i4 = 11 : i5 = 2 : sw = 0
            Case 2                                                              '鋼材許容せん断力
                i3 = 4 : i4 = 31 : i5 = 4 : sw = 1
            Case 3                                                              'コンクリート許容せん断力
                i3 = 4 : i4 = 11 : i5 = 2 : sw = 1
            Case 4                                                              '付着
                i3 = 4 : i4 = 11 : i5 = 2 : sw = 0
            Case 5                                                              '圧縮（N/nD）
                i3 = 4 : i4 = 11 : i5 = 2 : sw = 0

            Case 6
                i3 = 5 : i4 = 11 : i5 = 2 : sw = 0
            Case 7
                i3 = 5 : i4 = 11 : i5 = 2 : sw = 0
            Case 8                                                              'スパン端
                i3 = 4 : i4 = 31 : i5 = 4 : sw = 1
            Case 9
                i3 = 4 : i4 = 11 : i5 = 2 : sw = 1
            Case 10
                i3 = 4 : i4 = 11 : i5 = 2 : sw = 1
            Case 11
                i3 = 4 : i4 = 11 : i5 = 2 : sw = 1
            Case 12
                i3 = 4 : i4 = 11 : i5 = 2 : sw = 1
            Case 13
                i3 = 4 : i4 = 31 : i5 = 4 : sw = 1
            Case 14                                                             '付着(スパン内)
                i3 = 4 : i4 = 31 : i5 = 4 : sw = 0
            Case Else
                'ありえない (i=0ならば)
                i3 = 4 : i4 = 11 : i5 = 2 : sw = 0
        End Select

        'dat(0) はアングルまたはボウルトンの外端の長さ
        'dat(1) はアングルまたはボウルトンの断面の単位長さ当たりの長さ
        '  アングルと reinaの場合は b=dat2(0) なのでsw=0の場合は必要ない
        '  ボウルトンの場合は b=dat2(0)+dat2(1)/1000  cm なので必要
        '
        ds = 100 * (dat(1) / dat(0) + 0.00001)          'd の計算  単位(mm)

        ''2001.12.11
        If ds > i5 * 100 Then
            'err
            plat_100 = 1
            Exit Function
        ElseIf i5 = 4 And ds = i5 * 100 Then
            ' A ratio of exactly 4.00 in a 31-column block becomes 399. That gives i7 = 29 and
            ' interpolates 0.9 of the way from column 29 to column 30, instead of reading column
            ' 30 paired with the next row's first entry.
            ds = 399
        End If

        ' ds is 100 times the ratio, rounded to Integer. Column i7 = Int(ds/10 - 10) stands for
        ' ratio 1.0 + 0.1*i7, and ds Mod 10 gives the fraction toward the next column. For
        ' example, ds = 157 gives i7 = 5 and 0.7 of the way from column 5 to column 6. Row i
        ' starts at i*i4.
        i7 = Int(ds / 10 - 10)
        ' Results 0..i3-1 are scaled by dat(2)*dat(0)^2 and the last two by dat(2)*dat(0). The
        ' factors are 1e-5 and 1e-4 when sw = 0, or 1e-4 and 1e-3 when sw = 1, with a further 0.1
        ' for tp 10 to 12. A pair of zero table entries gives 0.
        For i = 0 To i3 + 1
            If i1(i * i4 + i7) = 0 And i1(i * i4 + i7 + 1) = 0 Then
                rsl(i) = 0
            Else
                a1 = i1(i * i4 + i7)
                a2 = i1(i * i4 + i7 + 1)
                a3 = ds Mod 10
                r2 = a3 / 10
                rsl(i) = a1 + (a2 - a1) * r2

                If i < i3 Then
                    If sw = 0 Then
                        rsl(i) = rsl(i) * 0.00001 * dat(2) * dat(0) * dat(0)
                    Else
                        rsl(i) = rsl(i) * 0.0001 * dat(2) * dat(0) * dat(0)
                    End If
                Else
                    If sw = 0 Then
                        rsl(i) = rsl(i) * 0.0001 * dat(2) * dat(0)
                    Else
                        rsl(i) = rsl(i) * 0.001 * dat(2) * dat(0)
                    End If
                    If tp = 10 Or tp = 11 Or tp = 12 Then
                        rsl(i) = rsl(i) * 0.1
                    End If

                End If
            End If
        Next

        plat_100 = 0
    End Function

    ''' <summary>
    ''' Fills kei_ft rows 0..8 from bar_ft for the materials chosen per diameter in kei_mat. Each
    ''' kei maps to two diameter indices in tmp (equal for single-diameter layouts), and the lower
    ''' of their two material indices is used. Example: kei 3 (D13D16) looks at kei_mat(1) and
    ''' kei_mat(2); with values 0 and 2 it copies bar_ft(0, 0..1)/1000.
    ''' </summary>
    Public Sub bar_310(ByVal kei_mat() As Integer)
        'KEI(0) = "   D10"
        'KEI(1) = "D10D13"
        'KEI(2) = "   D13"
        'KEI(3) = "D13D16"
        'KEI(4) = "   D16"
        'KEI(5) = "D16D19"
        'KEI(6) = "   D19"
        'KEI(7) = "   D22"
        Dim tmp(8, 1) As Integer, i1 As Integer, i2 As Integer
        Dim i As Integer, j As Integer, l As Integer
        tmp(0, 0) = 0
        tmp(0, 1) = 0
        tmp(1, 0) = 0
        tmp(1, 1) = 1
        tmp(2, 0) = 1
        tmp(2, 1) = 1
        tmp(3, 0) = 1
        tmp(3, 1) = 2
        tmp(4, 0) = 2
        tmp(4, 1) = 2
        tmp(5, 0) = 2
        tmp(5, 1) = 3
        tmp(6, 0) = 3
        tmp(6, 1) = 3
        tmp(7, 0) = 4
        tmp(7, 1) = 4
        tmp(8, 0) = 5
        tmp(8, 1) = 5
        For i = 0 To 8
            i1 = kei_mat(tmp(i, 0))
            i2 = kei_mat(tmp(i, 1))
            If i1 < i2 Then
                j = i1
            Else
                j = i2
            End If
            For l = 0 To 1
                kei_ft(i, l) = bar_ft(j, l) / 1000
            Next

        Next
    End Sub

    ''' <summary>
    ''' Writes record n of the work file FilWrk in the fixed layout kai_ref reads. With flag = 0 the
    ''' record is first recalculated by kai_150, and nothing is written if that returns 0. The
    ''' import and conversion paths pass 1 to store the arrays as they are. opt2 is not stored, so
    ''' it does not survive a save and reload.
    ''' </summary>
    Public Function kai_170(ByVal datf() As Single, _
        ByVal dati() As Integer, _
        ByVal bar_pla() As Integer, _
        ByVal opt1() As Integer, _
        ByVal opt2() As Integer, _
        ByVal resf(,) As Single, _
        ByVal title As String, _
        ByVal kei_mat() As Integer, _
        ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        'データーセット
        Dim i As Integer, j As Integer

        If flag = 0 Then
            If kai_150(datf, dati, bar_pla, opt1, opt2, resf, kei_mat) = 0 Then
                kai_170 = 0
                Exit Function
            End If
        End If

        ' File number 1 is opened and closed inside this call, so it must not already be in use by
        ' the caller.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        ' title_fil gets the record's first byte; the FilePut calls below give no position and so
        ' continue from where the file pointer was left.
        title_fil(title, 0, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FilePut(1, datf(i))
        Next
        For i = 0 To 4
            For j = 0 To 7
                FilePut(1, resf(i, j))
            Next
        Next

        ' Integer fields are narrowed to two-byte Shorts, so each stored value must fit the Short
        ' range.
        Dim it1 As Short
        For i = 0 To 23
            it1 = bar_pla(i)
            FilePut(1, it1)
        Next

        it1 = opt1(0) : FilePut(1, it1)
        it1 = opt1(1) : FilePut(1, it1)
        ' opt1(2..4) share one Short as decimal digits. For example, opt1(2) = 1, opt1(3) = 0 and
        ' opt1(4) = 1 store 101. Each must stay 0..9 for kai_ref to split it back.
        it1 = opt1(2) + opt1(3) * 10 + opt1(4) * 100 : FilePut(1, it1)

        ' 11 kei_mat entries are stored, indices 0..10.
        For i = 0 To 10
            it1 = kei_mat(i) : FilePut(1, it1)
        Next
        ' dati(2) is written before dati(0) and dati(1), and kai_ref reads them in the same order.
        it1 = dati(2) : FilePut(1, it1)

        For i = 0 To 1
            it1 = dati(i)
            FilePut(1, it1)
        Next

        FileClose(1)
        kai_170 = 1

    End Function

    ''' <summary>
    ''' Reads record n from FilWrk into the caller's arrays in exactly kai_170's order, leaving opt2
    ''' as the caller had it. It returns 1 in every path shown.
    ''' </summary>
    Public Function kai_ref(ByRef datf() As Single, _
            ByRef dati() As Integer, _
            ByRef bar_pla() As Integer, _
            ByRef opt1() As Integer, _
            ByRef opt2() As Integer, _
            ByRef resf(,) As Single, _
            ByRef title As String, _
            ByRef kei_mat() As Integer, _
            ByVal n As Integer) As Integer

        Dim i As Integer, j As Integer

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next
        For i = 0 To 4
            For j = 0 To 7
                FileGet(1, resf(i, j))
            Next
        Next
        Dim it1 As Short
        For i = 0 To 23
            FileGet(1, it1)
            bar_pla(i) = it1
        Next
        FileGet(1, it1)
        opt1(0) = it1
        FileGet(1, it1)
        opt1(1) = it1
        FileGet(1, it1)
        ' Splits the packed Short; for example, 101 gives opt1(2) = 1, opt1(3) = 0 and opt1(4) =
        ' 1.
        opt1(2) = it1 Mod 10
        opt1(3) = (it1 Mod 100) \ 10
        opt1(4) = it1 \ 100

        For i = 0 To 10
            FileGet(1, it1)
            kei_mat(i) = it1
        Next
        FileGet(1, it1)
        dati(2) = it1


        For i = 0 To 1
            FileGet(1, it1)
            dati(i) = it1
        Next

        FileClose(1)
        kai_ref = 1
    End Function

    ''' <summary>
    ''' Resets one record to defaults before editing or importing. All datf values are zero except
    ''' dt 40, stress factor and fixity 1, and concrete values 21 and 24. opt1(0) is 1, no bars are
    ''' chosen, and dati(2) = -1 marks the record as not calculated. kei_mat and opt2 are left as
    ''' they were.
    ''' </summary>
    Public Sub kai_init(ByRef datf() As Single, _
        ByRef dati() As Integer, _
        ByRef bar_pla() As Integer, _
        ByRef opt1() As Integer, _
        ByRef opt2() As Integer, _
        ByRef resf(,) As Single, _
        ByRef title As String, _
        ByRef kei_mat() As Integer)
        Dim j As Integer
        For j = 0 To Dn
            datf(j) = 0.0E+0
        Next
        datf(7) = 40
        datf(11) = 1
        datf(12) = 1
        datf(14) = 21
        datf(15) = 24

        For j = 1 To 4
            opt1(j) = 0
        Next
        opt1(0) = 1
        For j = 0 To 23
            bar_pla(j) = 0
        Next
        For j = 0 To 1
            dati(j) = 0
        Next
        ' -1 makes kai_dsp return with empty text, and kai_181, kai_191 and kai_bar_mat skip the
        ' refr lookups that need a valid row.
        dati(2) = -1
        For i As Integer = 0 To 4
            For j = 0 To 7
                resf(i, j) = 0
            Next
        Next
        title = ""
    End Sub

    ''' <summary>
    ''' Builds the on-screen text in m_dsp and dsp_flag for one record. Slots 0..max_dsp are cleared
    ''' first, so max_dsp must not exceed 25. Each position with a nonzero refr entry gets its
    ''' moment converted by t_to_kn, with the percentage 100*resf(1,j) on a second line. Positions
    ''' marked 1 also get bar text and a ratio, with dsp_flag set when the ratio exceeds 1.
    ''' </summary>
    Public Sub kai_dsp(ByVal dati() As Integer, _
                ByVal bar_pla() As Integer, _
                ByVal resf(,) As Single, _
                ByRef dsp_flag() As Integer, _
                ByVal max_dsp As Integer)
        Dim j As Integer
        Dim tmp As String
        For j = 0 To max_dsp
            m_dsp(j) = ""
            dsp_flag(j) = 0
        Next
        If dati(2) = -1 Then Exit Sub

        For j = 0 To 7
            If refr(dati(2), j) <> 0 Then
                num_out_31(t_to_kn(resf(0, j)), tmp)
                m_dsp(j) = tmp
                num_out_50(100 * resf(1, j), tmp)
                If tmp <> "" Then m_dsp(j) = m_dsp(j) + vbLf + "(" + tmp + ")"
                If refr(dati(2), j) = 1 Then
                    ' '   *' marks a position where no pitch in range fits; a user-set or found
                    ' layout shows kei and pitch instead.
                    If bar_pla(j) = -1 Then
                        m_dsp(8 + j) = "   *"
                    ElseIf bar_pla(j) > 0 Then
                        m_dsp(8 + j) = kei(bar_pla(8 + j)) & vbLf & at_n(bar_pla(16 + j))
                        num_out_22(resf(4, j), tmp)
                        m_dsp(16 + j) = tmp
                        If resf(4, j) > 1 Then dsp_flag(16 + j) = 1
                    End If
                End If
            End If
        Next

        ' Cases 0 and 1 replace position 2's bar slot with the count and diameter from kai_153.
        ' For example, dati(0) = 3 and dati(1) = 1 show '3-D13'.
        If dati(2) < 2 Then
            m_dsp(10) = CStr(dati(0)) & "-" & bar_d_c(dati(1))
            m_dsp(11) = ""
            num_out_22(resf(4, 2), tmp)
            m_dsp(18) = tmp
            If resf(4, 2) > 1 Then dsp_flag(18) = 1
            m_dsp(19) = ""
            dsp_flag(19) = 0
        End If

        ' Labels for the stair (24) and landing (25) methods; cases 3 and 4 both show the one-way
        ' slab label.
        Select Case dati(2)
            Case 0
                m_dsp(24) = "片持ち版" : m_dsp(25) = "三辺固定"
            Case 1
                m_dsp(24) = "片持ち版" : m_dsp(25) = "四辺固定"
            Case 2
                m_dsp(24) = "三辺固定" : m_dsp(25) = "四辺固定"
            Case Else
                m_dsp(24) = "一方向版" : m_dsp(25) = "一方向版"
        End Select
    End Sub

    ''' <summary>
    ''' Draws a fixed explanatory diagram that uses no record data. It shows a plan of the stair
    ''' between two landings with L1..L4, w1/w2 and X0/X1/Y0 labels, then a step section labelled t,
    ''' B and H. All coordinates are constants in drawing units.
    ''' </summary>
    Public Sub kai_draw_exp(ByRef g As Graphics)
        Dim i As Integer, l(3, 2) As Single
        Dim l_l As Single, l_b As Single, l_t As Single
        Dim l1 As Single
        l_l = 90 : l_b = 40 : l_t = 40 : l1 = 10
        ' Plan corners: (60,60), (60+90+2*40, 60) = (230,60), (60, 60+10+2*40) = (60,150) and
        ' (230,150).
        l(0, 0) = 60 : l(0, 1) = 60
        l(1, 0) = l(0, 0) + l_l + 2 * l_b : l(1, 1) = l(0, 1)
        l(2, 0) = l(0, 0) : l(2, 1) = l(0, 1) + l1 + 2 * l_t
        l(3, 0) = l(1, 0) : l(3, 1) = l(2, 1)
        NboxFill(g, l(0, 0), l(0, 1), l(3, 0), l(3, 1), 15)
        Nbox(g, l(0, 0), l(0, 1), l(3, 0), l(3, 1), 0)
        For i = 0 To 9
            Nline(g, l(0, 0) + l_b + i * 10, l(0, 1), l(0, 0) + _
                    l_b + i * 10, l(2, 1), 0, 0, 1)

        Next
        NboxFill(g, l(0, 0) + l_b, l(0, 1) + l_t, l(1, 0) - l_b, _
            l(3, 1) - l_t, 7)
        Nbox(g, l(0, 0) + l_b, l(0, 1) + l_t, l(1, 0) - l_b, _
            l(3, 1) - l_t, 0)
        Nline(g, l(0, 0), l(2, 1) + 20, l(1, 0), l(2, 1) + 20, 9, 0, 1)
        Nline(g, l(0, 0), l(2, 1) + 10, l(0, 0), l(2, 1) + 20, 9, 0, 1)
        Nline(g, l(0, 0) + l_b, l(2, 1) + 10, l(0, 0) + _
            l_b, l(2, 1) + 20, 9, 0, 1)
        Nline(g, l(0, 0) + l_b + l_l, l(2, 1) + 10, l(0, 0) + _
              l_b + l_l, l(2, 1) + 20, 9, 0, 1)
        Nline(g, l(3, 0), l(2, 1) + 10, l(3, 0), l(2, 1) + 20, 9, 0, 1)
        Nprint(g, l(0, 0) + (l_l + 2 * l_b) / 2 - 10, l(2, 1) + 25, "L1", 0)
        Nprint(g, l(0, 0) + l_b / 2 - 10, l(2, 1) + 25, "L2", 0)
        Nprint(g, l(0, 0) + l_b + l_l + l_b / 2 - 10, l(2, 1) + 25, "L2", 0)
        Nline(g, l(0, 0) - 20, l(0, 1), l(0, 0) - 20, l(2, 1), 9, 0, 1)
        Nline(g, l(0, 0) - 20, l(0, 1), l(0, 0) - 10, l(0, 1), 9, 0, 1)
        Nline(g, l(0, 0) - 20, l(0, 1) + l_t, l(0, 0) - 10, l(0, 1) + l_t, 9, 0, 1)
        Nline(g, l(0, 0) - 20, l(0, 1) + l_t + l1, l(0, 0) - 10, _
            l(0, 1) + l_t + l1, 9, 0, 1)
        Nline(g, l(0, 0) - 20, l(2, 1), l(0, 0) - 10, l(2, 1), 9, 0, 1)
        Nprint(g, l(0, 0) - 55, l(0, 1) + l_t / 2 - 10, "L3", 0)
        Nprint(g, l(0, 0) - 55, l(0, 1) + l_t + l1 / 2 - 10, "L4", 0)
        Nprint(g, l(0, 0) - 55, l(0, 1) + l_t + l1 + l_t / 2 - 10, "L3", 0)
        Nline(g, l(0, 0) - 1, l(0, 1) - 10, l(0, 0) - 1, l(2, 1) + 5, 2, 2, 1)
        Nline(g, l(0, 0) + l_b - 2, l(0, 1) - 10, l(0, 0) + l_b - 2, _
            l(2, 1) + 5, 2, 2, 1)
        Nline(g, l(0, 0) + l_b + l_l + 1, l(0, 1) - 10, l(0, 0) + l_b + _
                        l_l + 1, l(2, 1) + 5, 2, 2, 1)
        Nline(g, l(1, 0) + 1, l(0, 1) - 10, l(1, 0) + 1, l(2, 1) + 5, 2, 2, 1)
        Nline(g, l(0, 0) - 5, l(0, 1) - 1, l(1, 0) + 15, l(0, 1) - 1, 2, 2, 1)
        Nline(g, l(0, 0) - 5, l(2, 1) + 2, l(1, 0) + 15, l(2, 1) + 2, 2, 2, 1)
        Nbox(g, l(0, 0), l(0, 1), l(3, 0), l(3, 1), 0)
        NboxFill(g, l(0, 0) + l_b + l_l / 2 - 10, l(0, 1) + 10, _
            l(0, 0) + l_b + l_l / 2 + 10, l(0, 1) + 35, 15)
        Nprint(g, l(0, 0) + 5, l(0, 1) + 10, "w2", 0)
        Nprint(g, l(0, 0) + l_b + l_l / 2 - 12, l(0, 1) + 10, "w1", 0)
        Nprint(g, l(1, 0) - 35, l(0, 1) + 10, "w2", 0)
        Nprint(g, l(0, 0) - 10, l(0, 1) - 40, "X0", 2)
        Nprint(g, l(0, 0) + l_b - 10, l(0, 1) - 40, "X1", 2)
        Nprint(g, l(0, 0) + l_b + l_l - 10, l(0, 1) - 40, "X1", 2)
        Nprint(g, l(1, 0) - 10, l(0, 1) - 40, "X0", 2)
        Nprint(g, l(1, 0) + 15, l(1, 1) - 10, "Y0", 2)
        Nprint(g, l(1, 0) + 15, l(3, 1) - 10, "Y0", 2)

        ' Second diagram: the step section, with l(1) offset from l(0) by (-8.3, -12.5).
        l(0, 0) = 180 : l(0, 1) = 280
        l(1, 0) = l(0, 0) - 8.3 : l(1, 1) = l(0, 1) - 12.5
        Nline(g, l(0, 0), l(0, 1), l(0, 0) - 90, l(0, 1) + 60, 0, 0, 1)
        Nline(g, l(1, 0), l(1, 1), l(1, 0) - 30, l(1, 1), 0, 0, 1)
        Nline(g, l(1, 0) - 30, l(1, 1) + 20, l(1, 0) - 60, l(1, 1) + 20, 0, 0, 1)
        Nline(g, l(1, 0) - 60, l(1, 1) + 40, l(1, 0) - 90, l(1, 1) + 40, 0, 0, 1)
        Nline(g, l(1, 0) - 30, l(1, 1), l(1, 0) - 30, l(1, 1) + 20, 0, 0, 1)
        Nline(g, l(1, 0) - 60, l(1, 1) + 20, l(1, 0) - 60, l(1, 1) + 40, 0, 0, 1)
        Nline(g, l(0, 0) + 6, l(0, 1) - 4, l(0, 0) + 15, l(0, 1) - 10, 9, 0, 1)
        Nline(g, l(1, 0) + 6, l(1, 1) - 4, l(1, 0) + 15, l(1, 1) - 10, 9, 0, 1)
        Nline(g, l(0, 0) + 14, l(0, 1) - 9, l(1, 0) + 14, l(1, 1) - 9, 9, 0, 1)
        Nprint(g, l(1, 0) + 20, l(1, 1) - 30, "t", 0)
        Nline(g, l(1, 0) - 30, l(1, 1) - 20, l(1, 0) - 60, l(1, 1) - 20, 9, 0, 1)
        Nline(g, l(1, 0) - 30, l(1, 1) - 10, l(1, 0) - 30, l(1, 1) - 20, 9, 0, 1)
        Nline(g, l(1, 0) - 60, l(1, 1) - 10, l(1, 0) - 60, l(1, 1) - 20, 9, 0, 1)
        Nprint(g, l(1, 0) - 55, l(1, 1) - 50, "B", 0)
        Nline(g, l(1, 0) - 110, l(1, 1) + 20, l(1, 0) - 110, l(1, 1) + 40, 9, 0, 1)
        Nline(g, l(1, 0) - 100, l(1, 1) + 20, l(1, 0) - 110, l(1, 1) + 20, 9, 0, 1)
        Nline(g, l(1, 0) - 100, l(1, 1) + 40, l(1, 0) - 110, l(1, 1) + 40, 9, 0, 1)
        Nprint(g, l(1, 0) - 140, l(1, 1) + 20, "H", 0)

    End Sub

    ''' <summary>
    ''' Draws the current record's plan and step section on screen from its own datf and opt1.
    ''' Dimensions are scaled to a tenth as in kai_150, and labels show them times 10. Drawing is
    ''' refused, with a message, when L1, L2, L3, B, H or t is not positive. Thick lines mark fixed
    ''' edges chosen by opt1(0) and opt1(1), as the printed note says.
    ''' </summary>
    Public Sub kai_draw_shape(ByRef g As Graphics, ByVal datf0() As Single, _
                              ByVal opt1() As Integer)
        Dim l_sn As Single
        Dim fnt As Font = New System.Drawing.Font("MS UI Gothic", 9)
        Dim dw As Single, l_dt As Single, j As Integer, ss1 As Single
        Dim ds As String, awk1 As Single, awk2 As Single, l4 As Integer
        Dim datf(15) As Single
        Dim dd1 As Single, dd2 As Single, dd3 As Single
        Dim dh As Single, dd As Single

        ' Text height in drawing units is the font height divided by PicScale; l_dt, half of it,
        ' serves as a character width.
        l_sn = fnt.Height / PicScale
        fnt.Dispose()
        l_dt = l_sn / 2

        For j = 0 To Dn
            datf(j) = datf0(j)
        Next

        '単位は 1/10
        For j = 0 To 7
            datf(j) = 0.1 * datf(j)
        Next

        ' ----------整合性チェック-----------
        For j = 0 To 6
            ' L4 (index 3) is the only one of the first seven values allowed to be zero.
            If j <> 3 And datf(j) < 0.001 Then
                Nprint(g, 10, 10, "データの内容に誤りが", 0)
                Nprint(g, 10, 12 + l_sn, "あるため描画できません", 0)
                Return
            End If
        Next

        Dim f_s, n2, p2, p3, tmp As Single
        Dim plx(7, 1) As Single
        n2 = 70 : f_s = 50
        p2 = 180 : p3 = 240

        ' Scale awk1 (length per drawing unit) depends on whether the plan length L1 + 2*L2 or the
        ' height L4 + 2*L3 dominates. Example: L1 = 300, L2 = 120, L3 = 120, L4 = 0 gives 540 >
        ' 1.5*240, so awk1 = 540/150 = 3.6 and L2 is drawn 33.3 wide.
        tmp = datf(0) + 2 * datf(1)
        dd3 = datf(3) + 2 * datf(2)

        If tmp > 1.5 * dd3 Then
            awk1 = tmp / 150
        Else
            awk1 = dd3 / 90
        End If

        plx(0, 0) = n2
        plx(4, 0) = n2
        plx(1, 0) = n2 + datf(1) / awk1
        plx(5, 0) = plx(1, 0)

        ' The landing edge is snapped to a whole number of treads: ss1 steps by B until it reaches
        ' or passes the end of L1, so the drawn stair can be slightly longer than L1. B must be
        ' positive, as checked above, for this loop to end.
        ss1 = plx(1, 0)
        Do
            ss1 = ss1 + datf(4) / awk1
            If ss1 >= plx(1, 0) + datf(0) / awk1 Then Exit Do
        Loop

        plx(2, 0) = ss1
        plx(6, 0) = ss1
        plx(3, 0) = plx(2, 0) + datf(1) / awk1
        plx(7, 0) = plx(3, 0)
        For j = 0 To 3
            plx(j, 1) = f_s
        Next

        For j = 4 To 7
            plx(j, 1) = f_s + (datf(3) + 2 * datf(2)) / awk1
        Next

        NboxFill(g, plx(0, 0), plx(0, 1), plx(7, 0), plx(7, 1), 15)
        Nline(g, plx(1, 0), plx(1, 1), plx(5, 0), plx(5, 1), 0, 0, 1)
        Nline(g, plx(2, 0), plx(2, 1), plx(6, 0), plx(6, 1), 0, 0, 1)

        dd1 = f_s + datf(2) / awk1
        Nline(g, plx(1, 0), dd1, plx(2, 0), dd1, 0, 0, 1)

        ss1 = plx(1, 0)
        Do
            ss1 = ss1 + datf(4) / awk1
            If ss1 >= plx(2, 0) Then Exit Do
            Nline(g, ss1, f_s, ss1, dd1, 0, 0, 1)
        Loop

        dd1 = dd1 + datf(3) / awk1

        Nline(g, plx(1, 0), dd1, plx(2, 0), dd1, 0, 0, 1)

        ss1 = plx(1, 0)
        Do
            ss1 = ss1 + datf(4) / awk1
            If ss1 >= plx(2, 0) Then Exit Do
            Nline(g, ss1, plx(5, 1), ss1, dd1, 0, 0, 1)
        Loop

        ' Left and right edges are always drawn thick (width 2). Top and bottom edges are thin
        ' when opt1(0) = 0, and the stair/landing boundaries are thick only when opt1(1) = 1.
        l4 = 2
        Nline(g, plx(4, 0), plx(4, 1), plx(0, 0), plx(0, 1), 0, 0, l4)
        Nline(g, plx(7, 0), plx(7, 1), plx(3, 0), plx(3, 1), 0, 0, l4)
        If opt1(0) = 0 Then l4 = 1
        Nline(g, plx(4, 0), plx(4, 1), plx(7, 0), plx(7, 1), 0, 0, l4)
        Nline(g, plx(0, 0), plx(0, 1), plx(3, 0), plx(3, 1), 0, 0, l4)

        If opt1(1) = 1 Then
            l4 = 2
            Nline(g, plx(5, 0), plx(5, 1), plx(1, 0), plx(1, 1), 0, 0, l4)
            Nline(g, plx(6, 0), plx(6, 1), plx(2, 0), plx(2, 1), 0, 0, l4)

        End If
        ds = float_to_str(10 * datf(1), 0)
        Nprint(g, (plx(0, 0) + plx(1, 0)) / 2 - 2 * l_dt, plx(4, 1) + _
                  16, ds, 0)
        Nprint(g, (plx(2, 0) + plx(3, 0)) / 2 - 2 * l_dt, plx(4, 1) + _
                  16, ds, 0)
        ds = float_to_str(10 * datf(0), 0)
        Nprint(g, (plx(1, 0) + plx(2, 0)) / 2 - 2 * l_dt, plx(4, 1) + _
                  16, ds, 0)
        Nline(g, plx(0, 0), plx(4, 1) + 16, plx(0, 0), plx(4, 1) + 8, 9, 0, 1)
        Nline(g, plx(1, 0), plx(4, 1) + 16, plx(1, 0), plx(4, 1) + 8, 9, 0, 1)
        Nline(g, plx(2, 0), plx(4, 1) + 16, plx(2, 0), plx(4, 1) + 8, 9, 0, 1)
        Nline(g, plx(3, 0), plx(4, 1) + 16, plx(3, 0), plx(4, 1) + 8, 9, 0, 1)
        Nline(g, plx(0, 0), plx(4, 1) + 16, plx(3, 0), plx(4, 1) + 16, 9, 0, 1)

        ds = float_to_str(10 * datf(2), 0)
        dw = datf(2) / awk1

        Nprint(g, n2 - 6 * l_dt, f_s + dw / 2 - l_sn / 2, ds, 0)
        Nprint(g, n2 - 6 * l_dt, plx(4, 1) - dw / 2 - l_sn / 2, ds, 0)
        Nline(g, n2 - 8, f_s, n2 - 16, f_s, 9, 0, 1)
        If datf(3) > 0.001 Then
            ds = float_to_str(10 * datf(3), 0)
            Nprint(g, n2 - 6 * l_dt, (plx(0, 1) + plx(4, 1)) / 2 - l_sn / 2, ds, 0)
        End If

        dd1 = f_s + datf(2) / awk1
        Nline(g, n2 - 8, dd1, n2 - 16, dd1, 9, 0, 1)
        dd1 = dd1 + datf(3) / awk1
        Nline(g, n2 - 8, dd1, n2 - 16, dd1, 9, 0, 1)
        Nline(g, n2 - 8, plx(4, 1), n2 - 16, plx(4, 1), 9, 0, 1)
        Nline(g, n2 - 16, f_s, n2 - 16, plx(4, 1), 9, 0, 1)

        ' In the step section, the larger of tread and riser is drawn 25 units long. B = 300, H =
        ' 150 gives tread 25 and riser 12.5, while H larger than B gives riser 25 and a shorter
        ' tread.
        awk1 = 25
        If datf(4) < datf(5) Then
            awk1 = awk1 * datf(4) / datf(5)
        End If
        dd1 = p2 : dd2 = p3

        dh = awk1 * datf(5) / datf(4)

        For j = 0 To 2
            Nline(g, dd1, dd2, dd1 - awk1, dd2, 0, 0, 1)
            If j < 2 Then
                Nline(g, dd1 - awk1, dd2, dd1 - awk1, dd2 + dh, 0, 0, 1)
            Else
                Nline(g, dd1 - awk1, dd2, dd1 - awk1, dd2 + dh / 2, 0, 0, 1)
            End If

            dd1 = dd1 - awk1
            dd2 = dd2 + dh
        Next

        ' Slab thickness at the same scale as B. The soffit line is offset by it along (dh,
        ' awk1)/awk2, the unit normal to the step slope.
        ss1 = awk1 * datf(6) / datf(4)

        awk2 = Math.Sqrt(awk1 * awk1 + dh * dh)
        dw = p2 + ss1 * dh / awk2
        dd3 = p3 + ss1 * awk1 / awk2
        If datf(4) > datf(5) Then
            Nline(g, dw, dd3, dd1 + awk2 * ss1 / dh, dd2, 0, 0, 1)
        Else
            Nline(g, dd1 + awk2 * ss1 / dh, dd2, dw, dd3, 0, 0, 1)
        End If

        ds = float_to_str(10 * datf(4), 0)
        Nprint(g, p2 - 30 - 2 * l_dt, p3 - 16 - l_sn, ds, 0)

        ds = float_to_str(10 * datf(5), 0)
        Nprint(g, p2 - 75 - 5 * l_dt, p3 + dh, ds, 0)
        Nline(g, p2 - 25, p3 - 16, p2 - 50, p3 - 16, 9, 0, 1)
        Nline(g, p2 - 25, p3 - 16, p2 - 25, p3 - 8, 9, 0, 1)
        Nline(g, p2 - 50, p3 - 16, p2 - 50, p3 - 8, 9, 0, 1)
        Nline(g, p2 - 75 - 8, p3 + dh, p2 - 75 - 16, p3 + dh, 9, 0, 1)
        Nline(g, p2 - 75 - 8, p3 + 2 * dh, p2 - 75 - 16, p3 + 2 * dh, 9, 0, 1)
        Nline(g, p2 - 75 - 16, p3 + dh, p2 - 75 - 16, p3 + 2 * dh, 9, 0, 1)

        dd = 7 * dh / awk1
        ds = float_to_str(10 * datf(6), 0)
        Nprint(g, p2 + 30, p3 - 2 * dd - 4, ds, 0)
        Nline(g, dw + 7 + 7, dd3 - 2 * dd, dw + 7, dd3 - dd, 9, 0, 1)
        Nline(g, p2 + 7 + 7, p3 - 2 * dd, p2 + 7, p3 - dd, 9, 0, 1)
        Nline(g, dw + 7 + 7, dd3 - 2 * dd, p2 + 7 + 7, p3 - 2 * dd, 9, 0, 1)

        ' d shows the stored depth from kai_150 when present, else t - dt.
        If datf(13) > 0.001 Then
            ds = CStr(CInt(10 * datf(13)))
        Else
            num_out_50(datf(6) - datf(7), ds)
            ds = float_to_str(10 * (datf(6) - datf(7)), 0)
        End If
        ds = "d = " & ds
        Nprint(g, p2 - 10, dd2, ds, 0)
        Nprint(g, 10, dd2 + 2 * l_sn, "（太線は固定辺をあらわす）", 0)

    End Sub

    ''' <summary>
    ''' Prints one page of records, starting at pr_data_count. It returns the record number to start
    ''' the next page from, or 0 when the last record has been printed or a record could not be
    ''' read. With pr_some_data = 1 only records with onoff set are printed, and the range ends at
    ''' the last such record. Records are placed pr_yn per row, with at most two rows per page, or
    ''' one when pr_xn = 1.
    ''' </summary>
    Public Function kai_180(ByVal g As Graphics) As Integer
        '出力関数
        Dim datf(15) As Single, dati(2) As Integer
        Dim bar_pla(23) As Integer, opt1(4) As Integer, opt2(23) As Integer
        Dim l_flag As Integer, resf(4, 7) As Single
        Dim i As Integer, n1, n2, n3, kei_mat(10) As Integer, dd As String
        Dim i_page As Integer, i_print As Integer, yc As Integer, xc As Integer

        i_page = pr_page_count
        n1 = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        pr_page(g, i_page)

        ' Only the first page gets the caption block.
        If i_page = 1 Then
            pr_caption_print(g)
        End If
        yc = 0 : xc = 0
        If pr_some_data = 0 Then
            n2 = counter
        Else
            n2 = 0
            For i = 1 To counter
                If onoff(i) = 1 Then n2 = i
            Next
        End If
        For n3 = n1 To n2
            l_flag = 1
            If pr_some_data = 1 Then
                l_flag = onoff(n3)
            End If
            If l_flag <> 0 Then
                i_print = kai_ref(datf, dati, bar_pla, opt1, opt2, resf, dd, kei_mat, n3)
                If i_print > 0 Then
                    kai_181(g, datf, dati, bar_pla, opt1, opt2, resf, dd, kei_mat)
                    xc = xc + 1
                    ' A page break happens only while records remain. With pr_yn = 2 and pr_xn =
                    ' 2, records 1 and 2 fill row 0, records 3 and 4 fill row 1, and after record
                    ' 4 the function returns 5.
                    If n3 < n2 And xc = pr_yn Then
                        xc = 0
                        If pr_xn = 1 Or yc = 1 Then
                            kai_180 = n3 + 1
                            Exit Function
                        End If
                        yc = 1
                    End If
                    ' pr_set_info positions the next block from the row and column counters.
                    pr_set_info(yc, xc)
                Else
                    kai_180 = 0
                    Exit Function
                End If
            End If
        Next
        kai_180 = 0
    End Function

    ''' <summary>
    ''' Prints one record block: the title and frame, then the table 38 characters to the right. The
    ''' table holds the method lines, factors, and two rows per position (M, Q and bars, then
    ''' percentage and check ratio). kai_182 then draws the section into the left part, with
    ''' pr_scale set so that 280 drawing units fill those 38 characters.
    ''' </summary>
    Private Sub kai_181(ByVal g As Graphics, ByVal datf() As Single, _
        ByVal dati() As Integer, _
        ByVal bar_pla() As Integer, _
        ByVal opt1() As Integer, _
        ByVal opt2() As Integer, _
        ByVal resf(,) As Single, _
        ByVal title As String, _
        ByVal kei_mat() As Integer)
        Dim font_name As String, font_size1 As Integer, font_size2 As Integer  'pr_font.vb
        Dim l_x As Single
        Dim ss(5) As String
        Dim j, i As Integer, tmp As String
        Dim fonta As Font

        font_name = pr_font_name
        font_size1 = pr_font_size1
        font_size2 = pr_font_size2
        pr_scale_x = 1 : pr_scale_y = 1

        pr_title_print(g, title, 0)
        fonta = New System.Drawing.Font(font_name, font_size1)

        pr_box(g, chrx, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)


        ' d as on screen: the stored depth times 10 when present, else t - dt from the stored
        ' values.
        If datf(13) > 0.001 Then
            tmp = float_to_int_to_str(10 * datf(13))
        Else
            tmp = float_to_int_to_str(datf(6) - datf(7))
        End If
        tmp = "d = " & tmp
        pr_print1(g, fonta, 23, 2, tmp)

        ' opt1(4) = 1 labels the concrete value Lc, otherwise Fc.
        If opt1(4) = 1 Then
            tmp = "Lc"
        Else
            tmp = "Fc"
        End If
        tmp = "使用材料: " & tmp & float_to_str(datf(14), 0)

        ' The bar material printed is kai_bar_mat's choice from the diameters in use.
        tmp = tmp & " " & bar_m_c(kai_bar_mat(dati, bar_pla, kei_mat))
        pr_print1(g, fonta, 24, 2, tmp)

        ' The table is printed 38 characters to the right, and cur_x is restored before the
        ' drawing.
        Dim wx As Single = 38
        l_x = cur_x
        cur_x = l_x + wx * chrx

        ss(0) = "段床："
        ' Cases 0 and 1 print the cantilever label and, when datf(10) is positive, its value as p.
        ' Case 2 prints three-edge fixed, and cases 3 and 4 print one-way.
        If dati(2) <= 1 Then
            ss(1) = "片持ち版"
        ElseIf dati(2) = 2 Then
            ss(1) = "三辺固定"
        Else
            ss(1) = "一方向版"
        End If
        num_out_41(datf(8), tmp)
        ss(2) = ", w =" & tmp
        If dati(2) <= 1 And datf(10) > 0.001 Then
            num_out_41(datf(10), tmp)
            ss(3) = ", p =" & tmp
        Else
            ss(3) = ""
        End If
        pr_print1(g, fonta, 3, 2, ss(0) & ss(1) & ss(2) & ss(3))

        ss(0) = "踊場："
        If dati(2) = 0 Then
            ss(1) = "三辺固定"
        ElseIf dati(2) <= 2 Then
            ss(1) = "四辺固定"
        Else
            ss(1) = "一方向版"
        End If
        num_out_41(datf(9), tmp)
        ss(2) = ", w =" & tmp
        pr_print1(g, fonta, 4, 2, ss(0) & ss(1) & ss(2))


        ' The stress factor is printed only above 1.001, and the fixity only for cases 3 and 4.
        If datf(11) - 1 > 0.001 Then
            num_out_22(datf(11), tmp)
            ss(0) = "段床応力割増" & tmp
        Else
            ss(0) = ""
        End If
        If dati(2) > 2 Then
            If ss(0) <> "" Then ss(0) = ss(0) & ",  "
            num_out_22(datf(12), tmp)
            ss(1) = "固定度" & tmp
        Else
            ss(1) = ""
        End If
        pr_print1(g, fonta, 5, 2, ss(0) & ss(1))

        pr_print1(g, fonta, 7, 12, "   M       Q        配筋")
        pr_print1(g, fonta, 8, 12, "(     )           ( 検定 )")
        pr_print1(g, fonta, 8, 14.5, "at")

        pr_print1(g, fonta, 9, 2, "段床X 上")
        pr_print1(g, fonta, 11, 8, "下")

        pr_print1(g, fonta, 13, 2, "段床Y 上")
        pr_print1(g, fonta, 15, 8, "下")

        pr_print1(g, fonta, 17, 2, "踊場X 上")
        pr_print1(g, fonta, 19, 8, "下")

        pr_print1(g, fonta, 21, 2, "踊場Y 上")
        pr_print1(g, fonta, 23, 8, "下")

        ' Rows 9+2i and 10+2i belong to position i. Positions with refr 0, or any position of an
        ' uncalculated record, leave their rows blank.
        For i = 0 To 7
            If dati(2) >= 0 AndAlso refr(dati(2), i) > 0 Then
                num_out_41(t_to_kn(resf(0, i)), ss(0))

                num_out_41(t_to_kn(resf(2, i)), ss(1))

                For j = 0 To 1
                    If ss(j) = "" Then ss(j) = "   0.0"
                Next

                ' refr 2 shows count and diameter from dati, as on screen. Other positions show
                ' kei and pitch, or nothing when no layout is set.
                If refr(dati(2), i) = 2 Then
                    ss(2) = "   " + Format(dati(0), "##") + "-"
                    Select Case dati(1)
                        Case 0 : tmp = "D10"
                        Case 1 : tmp = "D13"
                        Case 2 : tmp = "D16"
                        Case 3 : tmp = "D19"
                        Case 4 : tmp = "D22"
                    End Select
                    ss(2) = ss(2) + tmp
                Else
                    If bar_pla(i) > 0 Then
                        ss(2) = kei(bar_pla(8 + i)) & at_n(bar_pla(16 + i))
                    Else
                        ss(2) = ""
                    End If
                End If
                num_out_50(100 * resf(1, i), tmp)
                ss(3) = tmp

                num_out_50(100 * resf(3, i), tmp)
                ss(4) = tmp
                num_out_32(resf(4, i), tmp)
                ss(5) = tmp

                ' Empty number strings become zero placeholders, and values 3..5 of the second row
                ' are wrapped in parentheses. ss(4) is then printed as an empty column.
                For j = 0 To 5
                    If ss(j) = "" Then
                        If j < 2 Or j = 5 Then
                            ss(j) = "  0.00"
                        ElseIf j = 3 Or j = 4 Then
                            ss(j) = "    0"
                        End If
                    End If
                    If j >= 3 Then
                        ss(j) = "(" & ss(j) & ")"
                    End If
                Next
                ss(4) = ""

                pr_print3(g, fonta, 9 + 2 * i, 12, ss(0), 20, ss(1), 28, ss(2))

                pr_print3(g, fonta, 10 + 2 * i, 12, ss(3), 20, ss(4), 30, ss(5))


            End If
        Next

        ' Grid: a line under the header, a full line every four rows from row 9 between the four
        ' member groups, and a shorter line from column 12 between each group's top and bottom.
        pr_line(g, 0, 6 * line_h, (pr_xw - wx) * chrx, 6 * line_h, 0, 1)

        For i = 0 To 3
            pr_line(g, 0, (9 + 4 * i) * line_h, (pr_xw - wx) * chrx, _
                    (9 + 4 * i) * line_h, 0, 1)
        Next

        For i = 0 To 3
            pr_line(g, 12 * chrx, (11 + 4 * i) * line_h, (pr_xw - wx) * chrx, _
                    (11 + 4 * i) * line_h, 0, 1)
        Next

        pr_line(g, 12 * chrx, 6 * line_h, 12 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 20 * chrx, 6 * line_h, 20 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 28 * chrx, 6 * line_h, 28 * chrx, (pr_yw - 1) * line_h, 0, 1)
        cur_x = l_x
        pr_line(g, wx * chrx, line_h, wx * chrx, (pr_yw - 1) * line_h, 0, 1)

        ' Drawing scale: 280 drawing units map onto the 38-character width.
        pr_scale_x = wx * chrx / 280
        pr_scale_y = pr_scale_x

        fonta.Dispose()
        kai_182(g, datf, opt1)

    End Sub

    ''' <summary>
    ''' Printer version of kai_draw_shape using pr_line, pr_print0 and the second print font. It has
    ''' the same scale choice, tread snapping and section geometry, but draws fixed edges at width 3
    ''' and centres labels by their character count.
    ''' </summary>
    Private Sub kai_182(ByVal g As Graphics, ByVal datf0() As Single, _
                              ByVal opt1() As Integer)
        Dim l(7, 1) As Single, l_sn, l_dt As Single
        Dim f_s, n2, p2, p3 As Single, tmp As String, i As Integer, ds1, ds2 As Single
        Dim awk1 As Single, l4 As Integer
        Dim datf(15) As Single, dt As Single
        Dim dd1, dd2, dd3 As Single
        Dim dw, dd As Single
        Dim fontb As Font
        fontb = New System.Drawing.Font(pr_font_name, pr_font_size2)

        ' Character width and height for the second font, scaled from chrx and chry by the font
        ' size ratio and used to centre labels.
        l_dt = chrx * pr_font_size2 / pr_font_size1
        l_sn = chry * pr_font_size2 / pr_font_size1

        For i = 0 To Dn
            datf(i) = datf0(i)
        Next
        For i = 0 To 7
            datf(i) = 0.1 * datf(i)
        Next
        f_s = 50     'fline

        n2 = 70
        p2 = 180 : p3 = 240

        dd3 = datf(3) + 2 * datf(2)
        ' Same choice as on screen: fit L1 + 2*L2 into 150 units or L4 + 2*L3 into 90.
        If (datf(0) + 2 * datf(1)) > 1.5 * dd3 Then
            awk1 = (datf(0) + 2 * datf(1)) / 150
        Else
            awk1 = dd3 / 90
        End If

        l(0, 0) = n2
        l(4, 0) = n2
        l(1, 0) = n2 + datf(1) / awk1
        l(5, 0) = l(1, 0)

        ds1 = l(1, 0)
        Do
            ds1 = ds1 + datf(4) / awk1
            If ds1 >= l(1, 0) + datf(0) / awk1 Then Exit Do
        Loop

        l(2, 0) = ds1
        l(6, 0) = ds1
        l(3, 0) = l(2, 0) + datf(1) / awk1
        l(7, 0) = l(3, 0)
        For i = 0 To 3
            l(i, 1) = f_s
        Next

        For i = 4 To 7
            l(i, 1) = f_s + (datf(3) + 2 * datf(2)) / awk1
        Next

        pr_box(g, l(0, 0), l(0, 1), l(7, 0), l(7, 1), 1)
        pr_line(g, l(1, 0), l(1, 1), l(5, 0), l(5, 1), 0, 1)
        pr_line(g, l(2, 0), l(2, 1), l(6, 0), l(6, 1), 0, 1)

        dd1 = f_s + datf(2) / awk1
        pr_line(g, l(1, 0), dd1, l(2, 0), dd1, 0, 1)

        ds1 = l(1, 0)
        Do
            ds1 = ds1 + datf(4) / awk1
            If ds1 >= l(2, 0) Then Exit Do
            pr_line(g, ds1, f_s, ds1, dd1, 0, 1)
        Loop

        dd1 = dd1 + datf(3) / awk1
        pr_line(g, l(1, 0), dd1, l(2, 0), dd1, 0, 1)


        ds1 = l(1, 0)
        Do
            ds1 = ds1 + datf(4) / awk1
            If ds1 >= l(2, 0) Then Exit Do
            pr_line(g, ds1, l(5, 1), ds1, dd1, 0, 1)
        Loop

        ' Left and right edges are thick; top and bottom are thin when opt1(0) = 0, and the inner
        ' boundaries are thick when opt1(1) = 1.
        l4 = 3
        pr_print0(g, fontb, n2, f_s + 120, "（太線は固定辺を示す）")
        pr_line(g, l(4, 0), l(4, 1), l(0, 0), l(0, 1), 0, l4)
        pr_line(g, l(7, 0), l(7, 1), l(3, 0), l(3, 1), 0, l4)
        If opt1(0) = 0 Then l4 = 1
        pr_line(g, l(4, 0), l(4, 1), l(7, 0), l(7, 1), 0, l4)
        pr_line(g, l(0, 0), l(0, 1), l(3, 0), l(3, 1), 0, l4)

        If opt1(1) = 1 Then
            l4 = 3
            pr_line(g, l(5, 0), l(5, 1), l(1, 0), l(1, 1), 0, l4)
            pr_line(g, l(6, 0), l(6, 1), l(2, 0), l(2, 1), 0, l4)

        End If
        tmp = float_to_int_to_str(10 * datf(1))
        pr_print0(g, fontb, (l(0, 0) + l(1, 0)) / 2 - Len(tmp) * l_dt / 2, _
                 l(4, 1) + 16, tmp)

        pr_print0(g, fontb, (l(2, 0) + l(3, 0)) / 2 - Len(tmp) * l_dt / 2, _
                 l(4, 1) + 16, tmp)

        tmp = float_to_str(10 * datf(0), 0)
        pr_print0(g, fontb, (l(1, 0) + l(2, 0)) / 2 - Len(tmp) * l_dt / 2, _
                l(4, 1) + 16, tmp)

        pr_line(g, l(0, 0), l(4, 1) + 16, l(0, 0), l(4, 1) + 8, 0, 0)
        pr_line(g, l(1, 0), l(4, 1) + 16, l(1, 0), l(4, 1) + 8, 0, 0)
        pr_line(g, l(2, 0), l(4, 1) + 16, l(2, 0), l(4, 1) + 8, 0, 0)
        pr_line(g, l(3, 0), l(4, 1) + 16, l(3, 0), l(4, 1) + 8, 0, 0)
        pr_line(g, l(0, 0), l(4, 1) + 16, l(3, 0), l(4, 1) + 16, 0, 0)

        tmp = float_to_int_to_str(10 * datf(2))
        dw = datf(2) / awk1

        pr_print0(g, fontb, n2 - 20 - (Len(tmp) + 1) * l_dt, f_s + dw / 2 - l_sn / 2, tmp)

        pr_print0(g, fontb, n2 - 20 - (Len(tmp) + 1) * l_dt, l(4, 1) - dw / 2 - l_sn / 2, tmp)

        pr_line(g, n2 - 8, f_s, n2 - 16, f_s, 0, 0)
        If datf(3) > 0.001 Then
            tmp = float_to_int_to_str(10 * datf(3))
            pr_print0(g, fontb, n2 - 20 - (Len(tmp) + 1) * l_dt, (l(0, 1) + l(4, 1)) / 2 - l_sn / 2, tmp)
        End If

        dd1 = f_s + datf(2) / awk1
        pr_line(g, n2 - 8, dd1, n2 - 16, dd1, 0, 0)
        dd1 = dd1 + datf(3) / awk1
        pr_line(g, n2 - 8, dd1, n2 - 16, dd1, 0, 0)
        pr_line(g, n2 - 8, l(4, 1), n2 - 16, l(4, 1), 0, 0)
        pr_line(g, n2 - 16, f_s, n2 - 16, l(4, 1), 0, 0)

        ' Same section geometry as on screen: the larger of tread and riser is 25 units.
        awk1 = 25
        If datf(4) < datf(5) Then
            awk1 = awk1 * datf(4) / datf(5)
        End If
        dd1 = p2 : dd2 = p3

        dt = awk1 * datf(5) / datf(4)


        For i = 0 To 2
            pr_line(g, dd1, dd2, dd1 - awk1, dd2, 0, 1)
            If i < 2 Then
                pr_line(g, dd1 - awk1, dd2, dd1 - awk1, dd2 + dt, 0, 1)
            Else
                pr_line(g, dd1 - awk1, dd2, dd1 - awk1, dd2 + dt / 2, 0, 1)
            End If

            dd1 = dd1 - awk1
            dd2 = dd2 + dt
        Next

        ds1 = awk1 * datf(6) / datf(4)

        ds2 = Math.Sqrt(awk1 * awk1 + dt * dt)
        dw = p2 + ds1 * dt / ds2
        dd3 = p3 + ds1 * awk1 / ds2
        If datf(4) > datf(5) Then
            pr_line(g, dw, dd3, dd1 + ds2 * ds1 / dt, dd2, 0, 1)
        Else
            pr_line(g, dd1 + ds2 * ds1 / dt, dd2, dw, dd3, 0, 1)
        End If


        tmp = float_to_int_to_str(10 * datf(4))
        pr_print0(g, fontb, p2 - 30 - Len(tmp) * l_dt, p3 - 16 - 1.5 * l_sn, tmp)
        tmp = float_to_int_to_str(10 * datf(5))

        pr_print0(g, fontb, p2 - 95 - (Len(tmp) + 1) * l_dt, p3 + dt, tmp)
        pr_line(g, p2 - 25, p3 - 16, p2 - 50, p3 - 16, 0, 0)
        pr_line(g, p2 - 25, p3 - 16, p2 - 25, p3 - 8, 0, 0)
        pr_line(g, p2 - 50, p3 - 16, p2 - 50, p3 - 8, 0, 0)
        pr_line(g, p2 - 75 - 8, p3 + dt, p2 - 75 - 16, p3 + dt, 0, 0)
        pr_line(g, p2 - 75 - 8, p3 + 2 * dt, p2 - 75 - 16, p3 + 2 * dt, 0, 0)
        pr_line(g, p2 - 75 - 16, p3 + dt, p2 - 75 - 16, p3 + 2 * dt, 0, 0)

        dd = 7 * dt / awk1
        tmp = float_to_str(10 * datf(6), 0)
        pr_print0(g, fontb, p2 + 30, p3 - 2 * dd - 4, tmp)
        pr_line(g, dw + 7 + 7, dd3 - 2 * dd, dw + 7, dd3 - dd, 0, 0)
        pr_line(g, p2 + 7 + 7, p3 - 2 * dd, p2 + 7, p3 - dd, 0, 0)
        pr_line(g, dw + 7 + 7, dd3 - 2 * dd, p2 + 7 + 7, p3 - 2 * dd, 0, 0)
        fontb.Dispose()

    End Sub
    ''' <summary>
    ''' Exports every record 1..counter to the XML file named in XmlMod, one Record element per
    ''' record read by kai_ref, through file number 2. When bMakeHtm is set, it then turns the XML
    ''' into HTML with either a sample stylesheet from xsl_path or XslFileName.
    ''' </summary>
    Public Sub kai_190()
        Dim datf(15) As Single, dati(2) As Integer
        Dim bar_pla(23) As Integer, opt1(4) As Integer, opt2(23) As Integer
        Dim resf(4, 7) As Single
        Dim kei_mat(10) As Integer
        Dim i As Integer, dd As String
        Dim tmp As String
        Dim xmlname As String
        tmp = XmlMod.XmlFileName
        xmlname = XmlMod.XmlRootName

        FileOpen(2, tmp, OpenMode.Output)

        XmlMod.PutDeclare()
        XmlMod.PutTagOpen(xmlname, "", -1)


        For i = 1 To counter
            If kai_ref(datf, dati, bar_pla, opt1, opt2, resf, dd, kei_mat, i) > 0 Then
                XmlMod.PutTagOpen("Record", "", 0)
                kai_191(datf, dati, bar_pla, opt1, opt2, resf, dd, kei_mat)
                XmlMod.PutTagClose("Record", 0)
            End If
        Next

        XmlMod.PutTagClose(xmlname, -1)
        FileClose(2)
        If XmlMod.bMakeHtm Then
            Dim htmfile As String, XslFile As String
            Dim sXsl As String

            htmfile = XmlMod.HtmFileName
            If XmlMod.bSampleXsl Then
                ' The sample stylesheet name carries job_id as two digits; for example, job_id 5
                ' gives Sample_R05.Xsl. If that file is missing, the XML stays written and no HTML
                ' is made.
                sXsl = "Sample_R" & Format(job_id, "00") & ".Xsl"
                XslFile = xsl_path & "\" & sXsl
                If System.IO.File.Exists(XslFile) = False Then
                    err_200("スタイルシート " & sXsl & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                XslFile = XmlMod.XslFileName
            End If

            XmlMod.ExportHtm(tmp, XslFile, htmfile)
        End If
    End Sub

    ''' <summary>
    ''' Writes one Record's elements: the stored dimensions and loads, support options as
    ''' attributes, and the stair and landing methods with an ID. These are followed by the optional
    ''' factor and fixity, one Place per position with Status set to its refr value, and the
    ''' concrete and bar materials. Only Name, L1..p, fixity and the support attributes are read
    ''' back by kai_201.
    ''' </summary>
    Public Sub kai_191(ByVal datf() As Single, _
                       ByVal dati() As Integer, _
                       ByVal bar_pla() As Integer, _
                       ByVal opt1() As Integer, _
                       ByVal opt2() As Integer, _
                       ByVal resf(,) As Single, _
                       ByVal title As String, _
                       ByVal kei_mat() As Integer)
        Dim ss(5) As String, tmp As String
        Dim j, i As Integer
        Dim j1 As Integer
        Dim ddd(5) As Integer

        Dim posname(7) As String
        posname(0) = "段床X上"
        posname(1) = "段床X下"
        posname(2) = "段床Y上"
        posname(3) = "段床Y下"
        posname(4) = "踊場X上"
        posname(5) = "踊場X下"
        posname(6) = "踊場Y上"
        posname(7) = "踊場Y下"

        XmlMod.PutElement("Name", "", title, 1, 0)

        ' Dimensions are written as stored, before kai_150's scaling, so kai_201 can put them
        ' straight back into the same datf slots.
        XmlMod.PutElement("L1", "", float_to_int_to_str(datf(0)), 1, 0)
        XmlMod.PutElement("L2", "", float_to_int_to_str(datf(1)), 1, 0)
        XmlMod.PutElement("L3", "", float_to_int_to_str(datf(2)), 1, 0)
        XmlMod.PutElement("L4", "", float_to_int_to_str(datf(3)), 1, 0)
        XmlMod.PutElement("B", "", float_to_int_to_str(datf(4)), 1, 0)
        XmlMod.PutElement("H", "", float_to_int_to_str(datf(5)), 1, 0)
        XmlMod.PutElement("t", "", float_to_int_to_str(datf(6)), 1, 0)
        XmlMod.PutElement("dt", "", float_to_int_to_str(datf(7)), 1, 0)
        XmlMod.PutElement("w1", "", Format(datf(8), "###0.0"), 1, 0)
        XmlMod.PutElement("w2", "", Format(datf(9), "###0.0"), 1, 0)

        num_out_41(datf(10), tmp)
        XmlMod.PutElement("p", "", tmp, 1, 0)
        ss(0) = XmlMod.MakeStrProp("Y0", CStr(opt1(0)))
        ss(0) = ss(0) & XmlMod.MakeStrProp("X1", CStr(opt1(1)))
        XmlMod.PutElement("拘束条件", ss(0), "", 1, 0)

        ' Stair IDs: 0 for cantilever (cases up to 1), 1 for three-edge fixed (case 2), 2 for
        ' one-way. The landing below uses 0 for three-edge (case 0), 1 for four-edge (cases 1 and
        ' 2), and 2 for one-way.
        If dati(2) <= 1 Then
            j1 = 0 : tmp = "片持ち版"
        ElseIf dati(2) = 2 Then
            j1 = 1
            tmp = "三辺固定"
        Else
            j1 = 2
            tmp = "一方向版"
        End If

        ss(0) = XmlMod.MakeStrProp("ID", CStr(j1))
        XmlMod.PutElement("段床の計算", ss(0), tmp, 1, 0)

        If dati(2) = 0 Then
            j1 = 0 : tmp = "三辺固定"
        ElseIf dati(2) <= 2 Then
            j1 = 1 : tmp = "四辺固定"
        Else
            j1 = 2 : tmp = "一方向版"
        End If
        ss(0) = XmlMod.MakeStrProp("ID", CStr(j1))
        XmlMod.PutElement("踊場の計算", ss(0), tmp, 1, 0)
        If datf(11) - 1 > 0.001 Then
            num_out_22(datf(11), tmp)
        Else
            tmp = ""
        End If
        XmlMod.PutElement("段床の応力割増し", "", tmp, 1, 0)

        If dati(2) > 2 Then
            num_out_22(datf(12), tmp)
            XmlMod.PutElement("固定度", "", tmp, 1, 0)
        End If

        For i = 0 To 5
            ddd(i) = 0
        Next

        ' Status is 0 for an uncalculated record (dati(2) = -1), because refr is then not
        ' consulted.
        For i = 0 To 7
            j1 = 0
            If dati(2) >= 0 Then j1 = refr(dati(2), i)
            ss(0) = XmlMod.MakeStrProp("Status", CStr(j1))
            ss(0) = ss(0) & XmlMod.MakeStrProp("Name", posname(i))
            XmlMod.PutTagOpen("Place", ss(0), 1)

            If j1 > 0 Then
                num_out_41(t_to_kn(resf(0, i)), ss(0))          'm
                num_out_41(t_to_kn(resf(2, i)), ss(1))          'q
                If refr(dati(2), i) = 2 Then
                    ss(2) = Format(dati(0), "##") + "-"
                    Select Case dati(1)
                        Case 0 : tmp = "D10"
                        Case 1 : tmp = "D13"
                        Case 2 : tmp = "D16"
                        Case 3 : tmp = "D19"
                        Case 4 : tmp = "D22"
                    End Select
                    ss(2) = ss(2) + tmp
                Else
                    If bar_pla(i) > 0 Then
                        ss(2) = kei(bar_pla(8 + i)) & at_n(bar_pla(16 + i))
                    Else
                        ss(2) = ""
                    End If
                End If
                num_out_50(100 * resf(1, i), tmp)       'qratio
                ss(3) = tmp
                num_out_32(resf(4, i), tmp)      'ratio
                ss(5) = tmp

                ' ddd marks which of D10..D25 appear in the bar text; a mixed layout such as
                ' D10D13 marks both.
                For j = 0 To 5
                    If InStr(ss(2), bar_d_c(j)) > 0 Then
                        ddd(j) = 1
                    End If
                Next
                If ss(2) = "" Then ss(2) = "-"

                XmlMod.PutElement("M", "", ss(0), 2, 0)
                XmlMod.PutElement("Q", "", ss(1), 2, 0)
                XmlMod.PutElement("配筋", "", ss(2), 2, 0)
                XmlMod.PutElement("at", "", ss(3), 2, 0)
                XmlMod.PutElement("検定比", "", ss(5), 2, 0)

            End If
            XmlMod.PutTagClose("Place", 1)
        Next
        ' The concrete value is written as a whole number, with opt1(4) as its ID.
        ss(0) = XmlMod.MakeStrProp("ID", CStr(opt1(4)))
        XmlMod.PutElement("コンクリート材料", ss(0), Format(Int(datf(14) + 0.001), "####"), 1, 0)

        ' Each diameter in use becomes an attribute carrying its material name; for example, D13
        ' gets bar_m_c(kei_mat(1)).
        ss(0) = ""
        For i = 0 To 5
            If ddd(i) > 0 Then
                ss(0) = ss(0) + XmlMod.MakeStrProp(bar_d_c(i), bar_m_c(kei_mat(i)))
            End If
        Next

        XmlMod.PutElement("鉄筋材料", ss(0), "", 1, 0)

    End Sub

    ''' <summary>
    ''' Returns the material index for the lowest diameter index used by any active position. refr 2
    ''' positions use dati(1), and positions with a chosen layout use get_kei_num of their kei. With
    ''' no bars in use it returns kei_mat(10).
    ''' </summary>
    Private Function kai_bar_mat(ByVal dati() As Integer, _
                                 ByVal bar_pla() As Integer, _
                                 ByVal kei_mat() As Integer) As Integer
        Dim i, j As Integer, b_max As Integer, bm As Integer
        b_max = 10
        For i = 0 To 7
            If dati(2) >= 0 AndAlso refr(dati(2), i) > 0 Then
                bm = b_max
                If refr(dati(2), i) = 2 Then
                    bm = dati(1)
                ElseIf bar_pla(i) > 0 Then
                    bm = get_kei_num(bar_pla(8 + i))
                End If
                If bm < b_max Then
                    b_max = bm
                End If
            End If
        Next
        kai_bar_mat = kei_mat(b_max)

    End Function

    ''' <summary>
    ''' Imports records from the XML file, replacing the work file. FilWrk is moved to FilTmp first;
    ''' each Record is reset by kai_init, filled by kai_201 and written as the next record number.
    ''' If nothing is imported or reading throws, error 80 is shown and FilTmp is copied back.
    ''' FilTmp is deleted in every case, and the return value is the number of records written.
    ''' </summary>
    Public Function kai_200() As Integer
        Dim datf(15) As Single, dati(2) As Integer, i As Integer
        Dim bar_pla(23) As Integer, opt1(4) As Integer, opt2(23) As Integer
        Dim resf(4, 7) As Single
        Dim kei_mat(10) As Integer
        Dim j As Integer, title As String
        j = 0
        Dim reader As XmlTextReader
        reader = New XmlTextReader(XmlMod.XmlFileName)
        ' With no resolver, the reader does not fetch external resources the document refers to.
        reader.XmlResolver = Nothing
        ' The backup is taken before any reading, so a failed import can restore the previous work
        ' file.
        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If
        Try
            While reader.Read
                If reader.NodeType = XmlNodeType.Element And reader.Name = "Record" Then
                    kai_init(datf, dati, bar_pla, opt1, opt2, resf, title, kei_mat)
                    If kai_201(datf, dati, bar_pla, opt1, opt2, resf, title, kei_mat, reader) > 0 Then
                        j = j + 1
                        ' flag 1 stores the record as read, without recalculation, so dati(2)
                        ' stays -1 from kai_init until the record is calculated.
                        kai_170(datf, dati, bar_pla, opt1, opt2, resf, title, kei_mat, j, 1)
                    End If
                End If
            End While
        Catch
            j = 0
        End Try
        reader.Close()
        If j = 0 Then
            err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If
        If System.IO.File.Exists(FilTmp) Then System.IO.File.Delete(FilTmp)

        kai_200 = j

    End Function

    ''' <summary>
    ''' Reads the elements of one Record from the shared reader until its end tag, returning 1
    ''' there, or 0 if the document ends first. tmp keeps the last start-tag name, so each text node
    ''' goes to the slot its element names, and unknown names are ignored. On a parse error it shows
    ''' error 81 and rethrows to kai_200.
    ''' </summary>
    Public Function kai_201(ByRef datf() As Single, _
                            ByRef dati() As Integer, _
                            ByRef bar_pla() As Integer, _
                            ByRef opt1() As Integer, _
                            ByRef opt2() As Integer, _
                            ByRef resf(,) As Single, _
                            ByRef title As String, _
                            ByRef kei_mat() As Integer, _
                            ByRef reader As XmlTextReader) As Integer

        Dim tmp As String

        Try
            While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    tmp = reader.Name
                    Select Case tmp
                        Case "拘束条件"
                            opt1(0) = XmlMod.GetIntAttr(reader, "Y0")
                            opt1(1) = XmlMod.GetIntAttr(reader, "X1")
                    End Select
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    Dim ltemp As String
                    ltemp = reader.Value
                    ' Text is matched against the enclosing element's name; fields not listed keep
                    ' the values kai_init or the caller gave them.
                    Select Case tmp
                        Case "Name"
                            title = ltemp
                        Case "L1"
                            datf(0) = str_to_float(ltemp)
                        Case "L2"
                            datf(1) = str_to_float(ltemp)
                        Case "L3"
                            datf(2) = str_to_float(ltemp)
                        Case "L4"
                            datf(3) = str_to_float(ltemp)
                        Case "B"
                            datf(4) = str_to_float(ltemp)
                        Case "H"
                            datf(5) = str_to_float(ltemp)
                        Case "t"
                            datf(6) = str_to_float(ltemp)
                        Case "dt"
                            datf(7) = str_to_float(ltemp)
                        Case "w1"
                            datf(8) = str_to_float(ltemp)
                        Case "w2"
                            datf(9) = str_to_float(ltemp)
                        Case "p"
                            datf(10) = str_to_float(ltemp)
                        Case "固定度"
                            datf(12) = str_to_float(ltemp)
                    End Select
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    If reader.Name = "Record" Then
                        Return 1
                    End If
                End If
            End While
        Catch
            err_100(81, 0)
            Throw
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Renders all selected records to a PDF by calling kai_180 with no Graphics while _pdf = 1,
    ''' starting at record 1 on page 1. Each nonzero return starts a new PDF page from that record.
    ''' After saving to PdfFileName, it offers to open the file through the shell. With pr_xn or
    ''' pr_yn set to 0, nothing is printed and both counters are reset to 0.
    ''' </summary>
    Public Sub kai_pdf()

        pr_page_count = 1
        pr_data_count = 1
        pdf_init()
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If
        _pdf = 1
        While True
            pr_data_count = kai_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit While
            Else
                pr_page_count = pr_page_count + 1
                _c1pdf.NewPage()
            End If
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

    ''' <summary>
    ''' Edits kei_mat through frmMat1 by way of the shared svi1 buffer, so kei_mat changes only on
    ''' OK. The active form's Left and Top go into cur_left and cur_top before the dialog opens.
    ''' </summary>
    Public Sub load_mat1(ByRef kei_mat() As Integer)
        Dim frm As frmMat1
        Dim f1 As System.Windows.Forms.Form
        Dim i As Integer
        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next
        f1 = System.Windows.Forms.Form.ActiveForm
        frm = New frmMat1()
        cur_left = f1.Left : cur_top = f1.Top
        If frm.ShowDialog() = DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern as the other load_* routines: record the active form's position, show the
    ''' dialog modally, then dispose it.
    ''' </summary>
    Public Sub load_mat2()
        Dim frm As frmMat2
        Dim f1 As System.Windows.Forms.Form
        f1 = System.Windows.Forms.Form.ActiveForm
        frm = New frmMat2()
        cur_left = f1.Left : cur_top = f1.Top
        frm.ShowDialog()
        frm.Dispose()
    End Sub
    Public Sub load_prn_style()
        Dim frm As frmPrnStyle
        Dim f1 As System.Windows.Forms.Form
        f1 = System.Windows.Forms.Form.ActiveForm
        frm = New frmPrnStyle()
        cur_left = f1.Left : cur_top = f1.Top
        frm.ShowDialog()
        frm.Dispose()

    End Sub
    ''' <summary>
    ''' Returns 1 only when the dialog closes with OK, otherwise 0; load_title, load_delete,
    ''' load_sort, load_bar1 and load_exp_xml follow the same rule.
    ''' </summary>
    Public Function load_print_data() As Integer
        Dim frm As frmPrnData
        Dim f1 As System.Windows.Forms.Form
        f1 = System.Windows.Forms.Form.ActiveForm
        frm = New frmPrnData()
        cur_left = f1.Left : cur_top = f1.Top
        load_print_data = 0
        If frm.ShowDialog() = DialogResult.OK Then
            load_print_data = 1
        End If
        frm.Dispose()
    End Function
    Public Function load_title() As Integer
        'タイトルのセーブ
        Dim frm As frmTitle
        Dim f1 As System.Windows.Forms.Form
        f1 = System.Windows.Forms.Form.ActiveForm
        frm = New frmTitle()
        cur_left = f1.Left : cur_top = f1.Top
        load_title = 0
        If frm.ShowDialog() = DialogResult.OK Then
            load_title = 1
        End If
        frm.Dispose()
    End Function
    Public Function load_delete() As Integer
        Dim frm As frmDelete
        Dim f1 As System.Windows.Forms.Form
        f1 = System.Windows.Forms.Form.ActiveForm
        frm = New frmDelete()
        cur_left = f1.Left : cur_top = f1.Top
        load_delete = 0
        If frm.ShowDialog() = DialogResult.OK Then
            load_delete = 1
        End If
        frm.Dispose()
    End Function

    Public Function load_sort() As Integer

        Dim frm As frmSort
        Dim f1 As System.Windows.Forms.Form
        f1 = System.Windows.Forms.Form.ActiveForm
        frm = New frmSort()
        cur_left = f1.Left : cur_top = f1.Top
        load_sort = 0
        If frm.ShowDialog() = DialogResult.OK Then
            load_sort = 1
        End If
        frm.Dispose()

    End Function

    Public Function load_bar1() As Integer
        Dim frm As frmKai2
        Dim f1 As System.Windows.Forms.Form
        f1 = System.Windows.Forms.Form.ActiveForm
        frm = New frmKai2()
        cur_left = f1.Left : cur_top = f1.Top
        load_bar1 = 0
        If frm.ShowDialog() = DialogResult.OK Then
            load_bar1 = 1
        End If
        frm.Dispose()
    End Function
    Public Function load_exp_xml() As Integer
        Dim frm As frmExpXml
        Dim f1 As System.Windows.Forms.Form
        f1 = System.Windows.Forms.Form.ActiveForm
        frm = New frmExpXml()
        cur_left = f1.Left : cur_top = f1.Top
        load_exp_xml = 0
        If frm.ShowDialog() = DialogResult.OK Then
            load_exp_xml = 1
        End If
        frm.Dispose()

    End Function

    ''' <summary>
    ''' flag = 1 backs up FilWrk to FilTmp and rewrites every record with its kei_mat passed through
    ''' conv_sd490, without recalculation. Any other flag undoes that by restoring FilWrk from
    ''' FilTmp and deleting the backup.
    ''' </summary>
    Public Sub kai_old_file(ByVal flag As Integer)
        Dim datf(15) As Single, dati(2) As Integer, i As Integer
        Dim bar_pla(23) As Integer, opt1(4) As Integer, opt2(23) As Integer
        Dim resf(4, 7) As Single
        Dim kei_mat(10) As Integer
        Dim dd As String
        If flag = 1 Then
            FileCopy(FilWrk, FilTmp)
            For i = 1 To counter
                kai_ref(datf, dati, bar_pla, opt1, opt2, resf, dd, kei_mat, i)
                conv_sd490(kei_mat)
                kai_170(datf, dati, bar_pla, opt1, opt2, resf, dd, kei_mat, i, 1)
            Next
        Else
            System.IO.File.Delete(FilWrk)
            FileCopy(FilTmp, FilWrk)
            System.IO.File.Delete(FilTmp)
        End If

    End Sub
End Module
