' Checks a column in two directions, X and Y, using flat arrays: datf1 holds per-direction inputs
' in blocks of 14 (X at 0, Y at 14) plus shared values from index 28 up, and resf receives 40
' results per direction. col_150 validates the inputs, calls col_151 for each direction's steel
' data, then calls col_152, which fills resf through col_nm, col_rna, col_rma, col_bma and
' col_dtf. col_170 stores a record in a fixed-size slot of FilWrk, and col_ref reads it back in
' the same order. Printing, PDF, XML export and XML import are built on that pair. ext_def must
' fill the module tables before col_150 runs.
Imports System.Xml

Module Col
    ''' <summary>
    ''' Stride between the X and Y blocks of datf1. col_150 reads a direction's values at xy * Dn1 +
    ''' offset, so Y's first two values sit at 14 and 15.
    ''' </summary>
    Public Const Dn1 As Integer = 14
    ''' <summary>
    ''' Highest index of datf1; the arrays in this module are declared with this upper bound, which
    ''' gives 38 entries.
    ''' </summary>
    Public Const Dn1max As Integer = 37
    Public Const Dn1maxOld As Integer = 27
    Public Const Sn1 As Integer = 6
    Public Const Sn1max As Integer = 11
    Public Const Sn2 As Integer = 5

    ''' <summary>
    ''' Upper bounds that match the arrays below: opt runs to index 15 and each resf row runs to
    ''' index 39.
    ''' </summary>
    Public Const Optmax As Integer = 15
    Public Const Rn As Integer = 39
    ''' <summary>
    ''' MAX_RESF matches the last m_dsp index that col_dsp fills, and MAX_DATF matches the last
    ''' datf_ind entry.
    ''' </summary>
    Public Const MAX_RESF As Integer = 27
    Public Const MAX_DATF As Integer = 19
    Public Const LOAD_IND As Integer = 10
    ''' <summary>
    ''' Slots in each resf row. 37 holds the sum col_152 builds from steel dimensions. 38 holds the
    ''' value col_152 derives last from that sum and slot 22. FB_IND (12) is the slot col_150
    ''' converts with kgcm2_to_nmm2 instead of t_to_kn. 31 is the first of the ratio slots that
    ''' col_152 sets to 99.99 when no capacity is found.
    ''' </summary>
    Public Const BE_IND As Integer = 37
    Public Const BH_IND As Integer = 38
    Public Const FB_IND As Integer = 12
    Public Const R_IND As Integer = 31

    ''' <summary>
    ''' Record sizes of the work file; record n starts at (n - 1) * datsize + 1. The Single and
    ''' Short fields that col_170 writes after title_fil take 630 bytes of each record.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 651
    Private Const DATA_BYTE As Integer = 681
    ''' <summary>
    ''' UNT1 is the threshold below which an input counts as zero, and also the factor col_rna
    ''' applies to its outputs. UNT2 scales the moment that col_rma returns.
    ''' </summary>
    Private Const UNT1 As Single = 0.001!
    Private Const UNT2 As Single = 0.00001!
    Public frmMain As frmCol


    ''' <summary>
    ''' col_150 sets this to ten times datf1(28) before calling col_152. col_152, col_rna and
    ''' col_rma all pass it to get_n.
    ''' </summary>
    Public con_use As Single
    Public con_mat As Integer
    Public con_g As Single
    Public load_case As Integer
    Public snow_case As Integer
    ''' <summary>
    ''' col_150 copies opt(6), opt(7) and opt(8) into bar_use, bar_use_s and con_mat. bar_use
    ''' indexes bar_at for the main bars, and bar_use_s indexes the bar printed on the HOOP row, in
    ''' col_152 and bar_dtf.
    ''' </summary>
    Public bar_use As Integer
    Public bar_use_s As Integer
    Public b_act As Integer
    ''' <summary>
    ''' Base value to which bar_dtf adds its bar-size terms.
    ''' </summary>
    Public dt_s As Single
    Public n_qd As Single
    ''' <summary>
    ''' Index into stl_40 that col_151 uses for opt(4) 5 and 6 sections, in place of opt(5).
    ''' </summary>
    Public stl_mat As Integer
    Public blt_n As Integer
    Public htb_mat As Integer
    Public blt_d As Integer
    Public blt_p As Integer
    Public blt_h As Single

    ''' <summary>
    ''' The row is chosen by kei_mat(bar_use), and col_152 reads columns 0 and 1 as its two strength
    ''' levels. set_bar_ft1 fills it during col_150, before col_152 runs.
    ''' </summary>
    Public bar_ft(3, 2) As Single
    ''' <summary>
    ''' Same order as bar_d_c: entry i is the value col_152 multiplies by a bar count for the size
    ''' labelled bar_d_c(i). ext_def fills only entries 0 to 10.
    ''' </summary>
    Public bar_at(11) As Single
    Public kei_ft(9, 2) As Single
    Public kei(9) As String
    Public at_n(11) As String
    Public bar_m_c(3) As String
    Public bar_d_c(11) As String
    ''' <summary>
    ''' Both tables are indexed by steel material, opt(5) or opt(10). col_151 switches from stl_f to
    ''' stl_40 when the thickness dimension exceeds 40.
    ''' </summary>
    Public stl_f(8) As Single
    Public stl_40(8) As Single
    Public blt_r(4) As Single
    Public stl_c(8) As String
    Public blt_c(4) As String
    Public htb_c(2) As String

    ''' <summary>
    ''' Exchange buffer for load_mat1. It receives kei_mat before the dialog opens and is copied
    ''' back only when the dialog returns OK.
    ''' </summary>
    Public svi1(11) As Integer
    Public svi2(15) As Integer
    Public svf0(1, 5) As Single
    Public svf2(1, 39) As Single

    ''' <summary>
    ''' Maps a running index to datf1 positions. col_150 uses entries 8 to 15 to take the absolute
    ''' values of datf1 5 to 8 and 19 to 22.
    ''' </summary>
    Public datf_ind(19) As Integer
    ''' <summary>
    ''' Display strings that col_dsp builds, one per direction and result pair.
    ''' </summary>
    Public m_dsp(27) As String

    <STAThread()>
    Sub Main()
        ' Nothing starts when get_user_info returns False. Visual styles are enabled before the
        ' main form is created.
        If Not get_user_info() Then Application.Exit() : Exit Sub
        Application.EnableVisualStyles()
        Application.Run(New frmCol())
    End Sub

    Sub ext_def()
        ' These tables are filled once here. col_150, col_181 and col_191 index them directly with
        ' opt values, so they must be filled before any record is calculated or printed.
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

        ' Same index order as bar_d_c, so bar_at(opt(6)) belongs to the label bar_d_c(opt(6))
        ' printed for the main bars.
        bar_at(0) = 0.71!
        bar_at(1) = 1.27!
        bar_at(2) = 1.99!
        bar_at(3) = 2.87!
        bar_at(4) = 3.87!
        bar_at(5) = 5.07!
        bar_at(6) = 6.42!
        bar_at(7) = 7.94!
        bar_at(8) = 9.57!
        bar_at(9) = 11.4!
        bar_at(10) = 13.4!

        ' stl_def, stl_def_add and set_h_list fill the steel tables. col_150 calls stl_def again
        ' before each calculation.
        Call stl_def()
        Call stl_def_add()
        Call set_h_list()

        ' From entry 4 on, each pair is an X index k followed by its Y twin k + 14. For example,
        ' entries 8 and 9 give 5 and 19.
        datf_ind(0) = 0 : datf_ind(1) = 1 : datf_ind(2) = 14 : datf_ind(3) = 15
        datf_ind(4) = 3 : datf_ind(5) = 17 : datf_ind(6) = 4 : datf_ind(7) = 18
        datf_ind(8) = 5 : datf_ind(9) = 19 : datf_ind(10) = 6 : datf_ind(11) = 20
        datf_ind(12) = 7 : datf_ind(13) = 21 : datf_ind(14) = 8 : datf_ind(15) = 22
        datf_ind(16) = 13 : datf_ind(17) = 27 : datf_ind(18) = 11 : datf_ind(19) = 25

        ' con_use starts at 21 here, but col_150 overwrites it with ten times datf1(28) on every
        ' calculation.
        con_use = 21! : con_g = 24! : con_mat = 0
        counter = 0 : current = 0 : mode = 0 : t_count = 0
        ' Record sizes for the current work-file layout and the older one.
        datsize = DATA_BYTE : datsize_old = DATA_BYTE_OLD
        cur_name = "" : cur_path = ""

        pr_xw = 82 : pr_yw = 25
        MainFormWidth = 604
        MainFormHeight = 504
        PicScale = 0.74!

        Call get_file_name()
    End Sub


    ''' <summary>
    ''' Validates one record, normalises it and fills resf. Returns 1 on success and 0 after any
    ''' rejected input. datf10 and dati1 are ByRef, so the X/Y copy and the count defaults below
    ''' reach the caller's arrays. The 0.1 scaling touches only the local datf1.
    ''' </summary>
    Function col_150(ByRef datf10() As Single, ByRef datf2(,) As Single,
                     ByRef dati1() As Integer, ByRef dati2() As Integer,
                     ByRef resf(,) As Single, ByRef opt() As Integer,
                     ByRef ud() As Integer, ByVal kei_mat() As Integer) As Integer
        Dim s, c0, xy, i, j As Integer
        Dim s0(1, 6) As Single
        Dim s1(1, 6) As Single
        Dim s2(1, 3) As Single
        Dim datf1(37) As Single

        col_150 = 0
        ' Both direction switches are off, so there is nothing to calculate.
        If opt(1) + opt(2) = 0 Then Call err_200("両方向とも「計算しない」となっています", 0) : col_150 = 0 : GoTo ExitProc
        ' When X is on, X's depth, breadth and NL (offset 3) overwrite the Y block with breadth
        ' and depth swapped. Y feeds X only when X is off. If both are on, X wins.
        If opt(1) = 1 Then
            datf10(14) = datf10(1) : datf10(15) = datf10(0) : datf10(17) = datf10(3)
        ElseIf opt(2) = 1 Then
            datf10(1) = datf10(14) : datf10(0) = datf10(15) : datf10(3) = datf10(17)
        End If

        ' Works on a copy, so the scaling and Math.Abs below leave the caller's inputs unchanged.
        For i = 0 To 37
            datf1(i) = datf10(i)
        Next i
        ' Multiplies indices 0, 1, 14, 15, 9, 10, 23, 24 and 30 by 0.1. Every later step works in
        ' the scaled values; for example, a breadth of 600 becomes 60.
        For i = 0 To 1
            datf1(i) = 0.1 * datf1(i) : datf1(14 + i) = 0.1 * datf1(14 + i)
            datf1(9 + i) = 0.1 * datf1(9 + i) : datf1(23 + i) = 0.1 * datf1(23 + i)
        Next i
        datf1(30) = 0.1 * datf1(30)

        ' datf_ind entries 8 to 15 are datf1 5, 6, 7, 8, 19, 20, 21 and 22, so those values become
        ' non-negative in both directions. Offsets 3 and 4 (NL, NE) keep their sign.
        For i = 8 To 15
            datf1(datf_ind(i)) = Math.Abs(datf1(datf_ind(i)))
        Next i
        ' resf is cleared first. Later steps write only the slots of active directions, and
        ' col_152 reads the current contents of some ratio slots before overwriting them.
        For i = 0 To 1
            For j = 0 To 39
                resf(i, j) = 0.0!
            Next j
        Next i
        ' ud(xy) becomes opt(0) for an active direction and -1 for a skipped one, and every later
        ' step tests ud(xy) <> -1. opt(4) = 3 forces Y off and opt(4) = 4 forces X off, whatever
        ' opt(1) and opt(2) say.
        ud(0) = opt(0) : ud(1) = opt(0)
        If opt(1) = 0 Then ud(0) = -1
        If opt(2) = 0 Then ud(1) = -1
        If opt(4) = 3 Then
            ud(1) = -1
        ElseIf opt(4) = 4 Then
            ud(0) = -1
        End If

        ' col_150 is still 0 at this point, so leaving here returns failure.
        If ud(0) = -1 And ud(1) = -1 Then Call err_200("H鋼単材の場合の強軸側は「計算する」と指定して下さい", 0) : Exit Function

        ' c0 collects a failing group as a code from 1 to 7, and the Select below turns that code
        ' into a message. Any dimension under UNT1 (0.001) counts as missing. Within the loop, a
        ' later direction's dimension failure can overwrite an earlier steel code.
        c0 = 0
        If opt(4) < 5 Then
            '鉄骨の場合
            For xy = 0 To 1
                If ud(xy) = 0 Then
                    ' ud 0 needs both breadth and depth; ud 1 needs only the depth. This matches
                    ' col_152, where opt(0) other than 0 computes the area from the depth alone.
                    If datf1(xy * Dn1) < UNT1 Or datf1(xy * Dn1 + 1) < UNT1 Then c0 = 1
                ElseIf ud(xy) = 1 Then
                    If datf1(xy * Dn1 + 1) < UNT1 Then c0 = 1
                End If
                ' The steel check is skipped for the side that opt(4) 3 or 4 leaves without a
                ' frame. Any type other than 3 needs a nonzero catalogue index dati2(2 + xy). Type
                ' 3 needs its first four dimensions.
                If c0 = 0 Then
                    If xy = 0 And opt(4) = 4 Then
                        '強軸側の柱のフレーム芯が片側にある場合
                    ElseIf xy = 1 And opt(4) = 3 Then
                        '弱軸側の柱のフレーム芯が片側にある場合
                    ElseIf dati2(xy) <> 3 Then
                        If dati2(2 + xy) = 0 Then c0 = 2
                    Else
                        For i = 0 To 3
                            If datf2(xy, i) < UNT1 Then c0 = 2
                        Next i
                    End If
                End If
            Next xy
        Else
            '鉄骨以外の場合
            If opt(4) = 5 Then
                ' opt(4) = 5 needs three datf2 dimensions and opt(4) = 6 needs two. Only row 0 of
                ' datf2 is read for these shapes.
                If datf2(0, 0) < UNT1 Or datf2(0, 1) < UNT1 Or datf2(0, 2) < UNT1 Then c0 = 2
            Else
                If datf2(0, 0) < UNT1 Or datf2(0, 1) < UNT1 Then c0 = 2
            End If
        End If

        '入力データがゼロでないかどうかをチェック
        If c0 = 0 Then
            ' The checks run in this order: datf1(28), the widths 9 and 23, the spacings 10 and
            ' 24, opt(9), then datf1(30). Only the first zero found is reported.
            If datf1(28) < UNT1 Then
                c0 = 3
            ElseIf datf1(9) < UNT1 Or datf1(23) < UNT1 Then
                c0 = 4
            ElseIf datf1(10) < UNT1 Or datf1(24) < UNT1 Then
                c0 = 5
            ElseIf opt(9) <= 0 Then
                c0 = 6
            ElseIf datf1(30) < UNT1 Then
                c0 = 7
            End If
        End If
        ' Every failure path leaves through Exit Function with col_150 still 0.
        If c0 > 0 Then
            Select Case c0
                Case 1 : Call err_300("コンクリート断面寸法")
                Case 2 : Call err_300("鉄骨部材サイズ")
                Case 3 : Call err_300("コンクリート強度")
                Case 4 : Call err_300("ベースプレートの幅")
                Case 5 : Call err_300("アンカーボルトの間隔")
                Case 6 : Call err_300("アンカーボルトの径")
                Case 7 : Call err_300("埋込み長")
            End Select
            Exit Function
        End If

        ' opt(5) above 5 is accepted only when opt(4) = 5.
        If opt(4) <> 5 And opt(5) > 5 Then Call err_200("使用鋼材に BCP・BCR を指定することはできません", 0) : Exit Function

        '入出力データ値の入力モードをチェック
        For xy = 0 To 1
            ' Defaults for each six-entry block: entries 0 and 1 are raised to at least 2, and
            ' entry 2 becomes 100 when it is zero. These writes reach the caller's dati1.
            If dati1(xy * 6) < 2 Then dati1(xy * 6) = 2
            If dati1(xy * 6 + 1) < 2 Then dati1(xy * 6 + 1) = 2
            If dati1(xy * 6 + 2) = 0 Then dati1(xy * 6 + 2) = 100
        Next xy
        ' For opt(0) = 1 both directions share one count, the larger of dati1(0) and dati1(6). A
        ' count below 8 rejects the record. For example, 6 and 10 become 10 and 10.
        If opt(0) = 1 Then
            If dati1(0) > dati1(6) Then
                s = dati1(0)
            Else
                s = dati1(6)
            End If
            If s < 8 Then Call err_200("円形柱の最低鉄筋本数は8本です", 0) : GoTo ExitProc

            dati1(0) = s : dati1(6) = s
        End If

        ' Each s0 row uses the offsets that col_201 assigns to the XML tags: entry 0 = NL, entries
        ' 1 and 2 = NL plus and minus NE, entry 3 = ML, entry 4 = ML + ME, entry 5 = QL, entry 6 =
        ' QL + QE. A skipped direction stays all zero.
        For xy = 0 To 1
            For i = 0 To 6
                s0(xy, i) = 0.0!
            Next i
            If ud(xy) <> -1 Then
                '軸力・曲げモーメント・せん断力の左側と右側の値をセット
                s0(xy, 0) = datf1(xy * 14 + 3)
                s0(xy, 1) = datf1(xy * 14 + 3) + datf1(xy * 14 + 4)
                s0(xy, 2) = datf1(xy * 14 + 3) - datf1(xy * 14 + 4)
                s0(xy, 3) = datf1(xy * 14 + 5)
                s0(xy, 4) = datf1(xy * 14 + 5) + datf1(xy * 14 + 6)
                s0(xy, 5) = datf1(xy * 14 + 7)
                s0(xy, 6) = datf1(xy * 14 + 7) + datf1(xy * 14 + 8)
                ' With opt(3) = 0 and a positive Lf (offset 13), entry 4 becomes |ML + ME - QE ×
                ' Lf|. For example, ML 10, ME 30, QE 20 and Lf 0.5 give |40 - 10| = 30.
                If opt(3) = 0 And datf1(xy * 14 + 13) > UNT1 Then
                    s0(xy, 4) = Math.Abs(s0(xy, 4) - datf1(xy * 14 + 8) * datf1(xy * 14 + 13))
                End If
            End If
            For i = 0 To 6
                ' All seven entries go through kn_to_t, including the zeros of a skipped
                ' direction.
                s0(xy, i) = kn_to_t(s0(xy, i))
            Next i
        Next xy

        For xy = 0 To 1
            For i = 0 To 5
                s1(xy, i) = 0.0!
            Next i
        Next xy

        ' stl_def runs again so stl_f and stl_40 are filled before col_151 reads them.
        Call stl_def()

        ' col_151 fills row xy of s1 and resf(xy, 7, 8, 17, 18). The frameless side of opt(4) 3 or
        ' 4 keeps zeros.
        For xy = 0 To 1
            If xy = 0 And opt(4) = 4 Then
                '強軸側の柱のフレーム芯が片側にある場合
            ElseIf xy = 1 And opt(4) = 3 Then
                '弱軸側の柱のフレーム芯が片側にある場合
            Else
                Call col_151(xy, datf1, datf2, dati2, opt, resf, s1)
            End If
        Next xy
        ' In both rows, slots 7 and 17 become the sum over both directions. For example, 100 for X
        ' and 40 for Y leave 140 in both rows. A skipped side adds 0 because resf was cleared.
        resf(0, 7) = resf(0, 7) + resf(1, 7)
        resf(0, 17) = resf(0, 17) + resf(1, 17)

        resf(1, 7) = resf(0, 7)
        resf(1, 17) = resf(0, 17)

        For xy = 0 To 1
            For i = 0 To 3
                s2(xy, i) = 0.0!
            Next i
        Next xy

        ' bar_ft must be filled before col_152 reads its strengths.
        Call set_bar_ft1(bar_ft, 0)

        ' col_152, col_rna, col_rma and bar_dtf read these module values instead of parameters, so
        ' they must be set before the call.
        con_use = datf1(28) : con_use = 10.0 * con_use
        bar_use = opt(6)
        bar_use_s = opt(7)
        con_mat = opt(8)

        ' col_152 reads s0 as the applied values and s1 as the steel data from col_151, and it
        ' fills s2. Afterwards s0 is copied into resf slots 0 to 6.
        Call col_152(datf1, dati1, opt, resf, ud, kei_mat, s0, s1, s2)
        For xy = 0 To 1
            For i = 0 To 6
                resf(xy, i) = s0(xy, i)
            Next i
        Next xy

        ' With unit_si = 1, slots 0 to 30 are converted: FB_IND (12) and 22 through kgcm2_to_nmm2,
        ' the rest through t_to_kn. Slots 31 to 39 stay as they are.
        If unit_si = 1 Then
            For xy = 0 To 1
                For i = 0 To 30
                    If i = FB_IND Or i = 22 Then
                        resf(xy, i) = kgcm2_to_nmm2(resf(xy, i))
                    Else
                        resf(xy, i) = t_to_kn(resf(xy, i))
                    End If
                Next i
            Next xy
        End If
        ' Reached only when every check has passed.
        col_150 = 1
ExitProc:
    End Function


    ''' <summary>
    ''' Fills the steel data for one direction. wk0(xy, 0 to 5) receives scaled section dimensions
    ''' plus qa(0) from the section routine. resf(xy, 7, 8, 17, 18) receives capacities from qa(0),
    ''' qa(3) and the material strength qa0.
    ''' </summary>
    Private Sub col_151(ByVal xy As Integer, ByVal datf1() As Single, ByVal datf2(,) As Single, _
                        ByVal dati2() As Integer, ByVal opt() As Integer, _
                        ByRef resf(,) As Single, ByRef wk0(,) As Single)

        Dim qa0 As Single
        Dim qa(6) As Single
        Dim hp(4) As Single
        Dim i, s As Integer

        ' The strength comes from stl_f for opt(5). It is replaced by stl_40 when the relevant
        ' thickness dimension exceeds 40.
        qa0 = stl_f(opt(5))
        If opt(4) < 5 Then
            ' Section source depends on dati2(xy): below 3, catalogue entry dati2(2 + xy) via
            ' stl_shp; 3, the datf2 dimensions through bh_ai; above 3, the datf2 dimensions
            ' through hp_ai.
            s = dati2(xy)
            If s < 3 Then
                Call stl_shp(dati2(2 + xy), hp, qa)
            ElseIf s = 3 Then
                For i = 0 To 4
                    hp(i) = datf2(xy, i)
                Next i
                Call bh_ai(hp, qa)
                ' The fifth dimension is cleared after bh_ai, so wk0(xy, 5) is 0 for this type.
                hp(4) = 0.0!
            Else
                For i = 0 To 4
                    hp(i) = datf2(xy, i)
                Next i
                Call hp_ai(hp, qa)
            End If
            If hp(3) > 40.0 Then qa0 = stl_40(opt(5))

            ' And binds tighter than Or, so this applies to opt(4) 1 with Y and opt(4) 2 with X.
            ' qa(0) loses 0.01 × hp(1) × hp(3); for example, 200 and 12 take off 24.
            If opt(4) = 1 And xy = 1 Or opt(4) = 2 And xy = 0 Then
                qa(0) = qa(0) - 0.01 * hp(1) * hp(3)
            End If
            ' hp(3) is stored before hp(2): slot 2 gets 0.1 × hp(3) and slot 3 gets 0.1 × hp(2).
            ' col_152 depends on this order.
            wk0(xy, 0) = 0.1 * hp(0)
            wk0(xy, 1) = 0.1 * hp(1)
            wk0(xy, 2) = 0.1 * hp(3)
            wk0(xy, 3) = 0.1 * hp(2)
            wk0(xy, 4) = qa(0)
            wk0(xy, 5) = 0.1 * hp(4)
        ElseIf opt(4) = 5 Then
            For i = 0 To 3
                hp(i) = datf2(0, i)
            Next i
            ' For opt(4) = 5, X takes hp(0) then hp(1) and Y takes them in reverse. hp(2) fills
            ' both slot 2 and slot 3.
            Call bx_ai(hp, qa)
            If hp(2) > 40.0 Then qa0 = stl_40(stl_mat)
            If xy = 0 Then
                wk0(xy, 0) = 0.1 * hp(0)
                wk0(xy, 1) = 0.1 * hp(1)
            Else
                wk0(xy, 0) = 0.1 * hp(1)
                wk0(xy, 1) = 0.1 * hp(0)
            End If
            wk0(xy, 2) = 0.1 * hp(2)
            wk0(xy, 3) = 0.1 * hp(2)
            wk0(xy, 4) = qa(0)
        Else
            For i = 0 To 1
                hp(i) = datf2(0, i)
            Next i
            ' For the remaining shape, hp(0) fills slots 0 and 1 and hp(1) fills slots 2 and 3, so
            ' both directions get identical values.
            Call pi_ai(hp, qa)
            If hp(1) > 40.0 Then qa0 = stl_40(stl_mat)
            wk0(xy, 0) = 0.1 * hp(0)
            wk0(xy, 1) = 0.1 * hp(0)
            wk0(xy, 2) = 0.1 * hp(1)
            wk0(xy, 3) = 0.1 * hp(1)
            wk0(xy, 4) = qa(0)
        End If
        ' Slots 7 and 17 differ by the factor 1.5, as do slots 8 and 18. For example, qa(0) = 50
        ' and qa0 = 2.4 give 80 and 120.
        resf(xy, 7) = qa(0) * qa0 / 1.5
        resf(xy, 17) = qa(0) * qa0
        resf(xy, 8) = 0.01 * qa(3) * qa0 / 1.5
        resf(xy, 18) = 0.01 * qa(3) * qa0

    End Sub

    '---------------------------------------------------------
    '	柱の断面算定	SRC柱
    '
    '	col_152 ( datf1(),dati1(),opt(),resf(,),ud(),qa(,)
    '			  byval kei_mat(),stress(),p_stress() )
    '
    '---------------------------------------------------------
    Private Sub col_152(ByVal datf1() As Single, ByVal dati1() As Integer, ByVal opt() As Integer, _
                        ByRef resf(,) As Single, ByVal ud() As Integer, ByVal kei_mat() As Integer, _
                        ByVal stress(,) As Single, ByRef wk0(,) As Single, ByRef wk1(,) As Single)
        ' nm(xy, c, f) holds intermediate values per case c and field f. Case 0 is s0 entry 0;
        ' cases 1 and 2 are the plus and minus entries. Fields 0 and 1 bound the applied value,
        ' field 2 comes from col_nm, field 3 from col_rma, and field 4 from the col_151 capacity.
        ' Fields 5 to 8 are later copied into resf. Field 9 enables the ratios in slots 34 to 36.
        Dim aj, sum1, sum2, sum3, n As Single
        Dim cn, cm As Single
        Dim ft(1) As Single
        Dim at(1) As Single
        Dim qa(1) As Single
        Dim qa0, qa1, qa2, aa, ao, dd As Single
        Dim bn1, bn2, bn3, rnc, rnt As Single
        Dim rma As Single
        Dim i, j, k, xy As Integer
        Dim nm(1, 2, 9) As Single

        ' col_dtf writes datf1(2) and datf1(16). Arrays are reference types, so col_150's local
        ' copy changes as well, and wk1(., 2) below picks up the new value.
        Call col_dtf(datf1)
        For i = 0 To 1
            For j = 0 To 2
                wk1(i, j) = datf1(14 * i + j)
            Next j
        Next i
        '降伏応力度を設定
        ft(0) = con_use / 3.0
        ' ft(0) and ft(1) are con_use / 3 and 2 × con_use / 3, for example 70 and 140 when con_use
        ' = 210. at(0) and at(1) come from the bar_ft row of the main bar's material. For built-in
        ' materials from bar index 6 up, at(0) is replaced by bar_si(6).
        at(0) = bar_ft(kei_mat(bar_use), 0)
        If user_mat = 0 And bar_use >= 6 Then at(0) = bar_si(6)
        ft(1) = con_use * 2.0 / 3.0
        at(1) = bar_ft(kei_mat(bar_use), 1)

        'コンクリート断面
        If opt(0) = 0 Then
            ' Area from the X block: breadth × depth for opt(0) = 0, otherwise a circle on the
            ' depth.
            aa = wk1(0, 0) * wk1(0, 1)
        Else
            aa = PI * wk1(0, 1) * wk1(0, 1) / 4.0
        End If
        If opt(0) = 0 Then
            ao = (2 * (dati1(0) + dati1(6)) - 4) * bar_at(bar_use)
        Else
            If dati1(0) > dati1(6) Then
                ao = dati1(0) * bar_at(bar_use)
            Else
                ao = dati1(6) * bar_at(bar_use)
            End If
        End If
        ' qa(xy) first holds a steel value chosen by opt(4), then becomes a ratio after dividing
        ' by aa. The one-sided and frameless cases reuse one direction's value for the other.
        If opt(4) = 0 Then
            '鉄骨両側フレーム
            qa(0) = wk0(0, 1) * wk0(0, 2) : qa(1) = wk0(1, 1) * wk0(1, 2)
        ElseIf opt(4) = 1 Then
            '強軸側片側フレーム
            qa(0) = wk0(0, 1) * wk0(0, 2) : qa(1) = wk0(0, 4)
        ElseIf opt(4) = 2 Then
            '弱軸側片側フレーム
            qa(0) = wk0(1, 4) : qa(1) = wk0(1, 1) * wk0(1, 2)
        ElseIf opt(4) = 3 Then
            '強軸側無フレーム
            qa(0) = wk0(0, 1) * wk0(0, 2) : qa(1) = qa(0)
        ElseIf opt(4) = 4 Then
            '弱軸側無フレーム
            qa(1) = wk0(1, 1) * wk0(1, 2) : qa(0) = qa(1)
        Else
            qa(0) = wk0(0, 4) : qa(1) = qa(0)
        End If
        qa(0) = qa(0) / aa : qa(1) = qa(1) / aa

        'ヤング係数比 nの逆数
        n = get_n(con_use)

        ' Every nm entry starts at zero, so fields not reached below stay 0. Field 4 takes slot 8
        ' for case 0 and slot 18 for cases 1 and 2.
        For xy = 0 To 1
            For i = 0 To 2
                For j = 0 To 9
                    nm(xy, i, j) = 0.0!
                Next j
            Next i
            nm(xy, 0, 4) = resf(xy, 8)
            nm(xy, 1, 4) = resf(xy, 18)
            nm(xy, 2, 4) = resf(xy, 18)
        Next xy

        '鉄筋量 pt

        For xy = 0 To 1
            ' wk1(xy, 3) is the bar count dati1(6xy) times the bar value, divided by the area. It
            ' stays 0 for a skipped direction.
            If ud(xy) <> -1 Then
                wk1(xy, 3) = dati1(6 * xy) * bar_at(bar_use) / aa
            End If
        Next xy
        ' The ratio becomes a reduction factor: 1 - 15 × ratio for steel types, 1 - 4 × ratio for
        ' opt(4) 5 and 6. For example, a ratio of 0.02 gives 0.7 or 0.92.
        For xy = 0 To 1
            If opt(4) < 5 Then
                qa(xy) = 1.0 - 15.0 * qa(xy)
            Else
                qa(xy) = 1.0 - 4.0 * qa(xy)
            End If
            ' qa1 = aa × (1 + 2 n pt). Field 1 is 0.001 × the smaller of qa1 × ft × factor and qa1
            ' × at / n. Field 0 is 0.002 × aa × pt × at.
            qa1 = aa + n * 2.0 * aa * wk1(xy, 3)
            For i = 0 To 1
                nm(xy, i, 0) = 0.002 * aa * wk1(xy, 3) * at(i)
                qa2 = qa1 * ft(i) * qa(xy)
                qa0 = qa1 * at(i) / n
                If qa0 < qa2 Then qa2 = qa0
                nm(xy, i, 1) = 0.001 * qa2
            Next i
            ' Case 2 reuses the bounds of case 1.
            nm(xy, 2, 0) = nm(xy, 1, 0) : nm(xy, 2, 1) = nm(xy, 1, 1)
        Next xy

        'ひび割れモーメント
        For xy = 0 To 1
            If ud(xy) <> -1 Then
                ' X passes datf1(23) as col_nm's bb and datf1(9) as its bd; Y swaps the two.
                If xy = 0 Then
                    dd = datf1(23) : aj = datf1(9)
                Else
                    aj = datf1(23) : dd = datf1(9)
                End If
                For i = 0 To 1
                    ' Scans col_nm's ratio from 0.3 in steps of 0.01 and stops when cm first
                    ' drops, keeping the previous step's cn. If cm never drops, the loop ends just
                    ' past 1.0 with the last values. Field 2 stores cn, not cm.
                    sum1 = 0.0! : sum2 = 0.0! : sum3 = 0.3! '中立軸
                    Do
                        Call col_nm(wk1(xy, 0), wk1(xy, 1), dd, aj, ft(i) * qa(xy), sum3, cn, cm)
                        If sum3 > 1.0 Then Exit Do
                        If cm < sum2 Then
                            cn = sum1 : cm = sum2 : Exit Do
                        End If
                        sum1 = cn : sum2 = cm
                        sum3 = sum3 + 0.01
                    Loop
                    nm(xy, i, 2) = cn
                Next i
                nm(xy, 2, 2) = nm(xy, 1, 2)

                ' Case 0 uses strength index 0; cases 1 and 2 use index 1.
                For i = 0 To 2
                    If i = 0 Then k = 0 Else k = 1
                    'せん断ひび割れモーメント
                    If -nm(xy, i, 0) < stress(xy, i) And stress(xy, i) < nm(xy, i, 1) Then
                        rma = 0.0!
                        Call col_rna(wk1(xy, 0), wk1(xy, 1), wk1(xy, 2), ft(k) * qa(xy), at(k), _
                                     wk1(xy, 3), bn1, bn2, bn3, rnc, rnt)
                        If stress(xy, i) < rnc And stress(xy, i) > rnt Then
                            Call col_rma(wk1(xy, 0), wk1(xy, 1), wk1(xy, 2), ft(k) * qa(xy), at(k), _
                                         wk1(xy, 3), stress(xy, i), bn1, _
                                         bn2, bn3, rma)
                        End If
                        nm(xy, i, 3) = rma
                    End If

                    'ボンド応力度
                    If opt(11) = 0 Then
                        ' For opt(11) = 0, moment and shear are scaled by field 4 / (field 3 +
                        ' field 4), and the moment part is capped at field 4. For example, moment
                        ' 30, shear 12, field 3 = 10 and field 4 = 20 give 20 and 8.
                        nm(xy, i, 5) = stress(xy, 3 + k) * nm(xy, i, 4) / (nm(xy, i, 3) + nm(xy, i, 4))
                        nm(xy, i, 6) = stress(xy, 5 + k) * nm(xy, i, 4) / (nm(xy, i, 3) + nm(xy, i, 4))
                        If nm(xy, i, 5) > nm(xy, i, 4) Then nm(xy, i, 5) = nm(xy, i, 4)
                    Else
                        ' Otherwise the moment part is field 4, and the shear is scaled by field 4
                        ' / moment, or kept whole when the moment is at most UNT1. Both results
                        ' are then capped by the applied values.
                        nm(xy, i, 5) = nm(xy, i, 4)
                        If stress(xy, 3 + k) > UNT1 Then
                            nm(xy, i, 6) = stress(xy, 5 + k) * nm(xy, i, 4) / stress(xy, 3 + k)
                        Else
                            nm(xy, i, 6) = stress(xy, 5 + k)
                        End If
                        If nm(xy, i, 5) > stress(xy, 3 + k) Then nm(xy, i, 5) = stress(xy, 3 + k)
                        If nm(xy, i, 6) > stress(xy, 5 + k) Then nm(xy, i, 6) = stress(xy, 5 + k)
                    End If
                    ' With a positive h (offset 11), the shear part is limited to 2 × moment part
                    ' / h. For example, 20 with h = 4 is capped at 10.
                    If datf1(xy * 14 + 11) > UNT1 Then
                        sum1 = 2.0 * nm(xy, i, 5) / datf1(xy * 14 + 11)
                        If nm(xy, i, 6) > sum1 Then nm(xy, i, 6) = sum1
                    End If
                Next i
            End If
        Next xy

        ' Bolt strengths are 0.75 × stl_f(opt(10)), with and without division by 1.5. aa = 0.01 ×
        ' π × opt(9)² / 4, about 3.14 for opt(9) = 20. ao multiplies aa by 2 × (dati1(1) +
        ' dati1(7)) - 4, counting corners once; for example, 3 and 3 give 8.
        qa(0) = 0.75 * stl_f(opt(10)) / 1.5
        qa(1) = 0.75 * stl_f(opt(10))
        aa = 0.01 * PI * opt(9) * opt(9) / 4.0
        ao = aa * (2 * (dati1(1) + dati1(7)) - 4)
        For xy = 0 To 1
            If ud(xy) <> -1 Then
                For i = 0 To 1
                    ' Slots 9 and 19 are ao × strength. Slots 11 and 21 additionally multiply by
                    ' 0.01 × the spacing at offset 10 / 4.
                    resf(xy, 9 + i * 10) = ao * qa(i)
                    resf(xy, 11 + i * 10) = 0.01 * ao * qa(i) * datf1(xy * 14 + 10) / 4.0
                Next i
            End If
        Next xy

        ' Slots 10 and 20 use the product of datf1(9) and datf1(23) with ft, so both directions
        ' get the same values.
        ao = datf1(9) * datf1(23)
        For xy = 0 To 1
            If ud(xy) <> -1 Then
                For i = 0 To 1
                    resf(xy, 10 + i * 10) = 0.001 * ao * ft(i)
                Next i
            End If
        Next xy

        ' Slot 37 per direction is a sum of wk0 dimensions chosen by opt(4). One-sided frames
        ' count the far direction's terms once instead of twice. opt(4) 3 and 4 fill only the
        ' framed direction.
        sum1 = 0.0! : sum2 = 0.0!
        If opt(4) = 0 Then
            '鉄骨両側フレーム
            aa = 2.0 * wk0(1, 3) + 2.0 * (wk0(1, 2) + wk0(1, 5))
            ao = wk0(0, 3) + 2.0 * (wk0(0, 2) + wk0(0, 5))
            sum1 = aa + ao
            aa = 2.0 * wk0(0, 3) + 2.0 * (wk0(0, 2) + wk0(0, 5))
            ao = wk0(1, 3) + 2.0 * (wk0(1, 2) + wk0(1, 5))
            sum2 = aa + ao
        ElseIf opt(4) = 1 Then
            '強軸側片側フレーム
            aa = wk0(1, 3) + (wk0(1, 2) + wk0(1, 5))
            ao = wk0(0, 3) + 2.0 * (wk0(0, 2) + wk0(0, 5))
            sum1 = aa + ao
            sum2 = 2.0 * wk0(0, 3) + 2.0 * (wk0(0, 2) + wk0(0, 5))
        ElseIf opt(4) = 2 Then
            '弱軸側片側フレーム
            aa = wk0(0, 3) + (wk0(0, 2) + wk0(0, 5))
            ao = wk0(1, 3) + 2.0 * (wk0(1, 2) + wk0(1, 5))
            sum2 = aa + ao
            sum1 = 2.0 * wk0(1, 3) + 2.0 * (wk0(1, 2) + wk0(1, 5))
        ElseIf opt(4) = 3 Then
            '強軸側無フレーム
            sum1 = 2.0 * wk0(0, 3) + 2.0 * (wk0(0, 2) + wk0(0, 5))
        ElseIf opt(4) = 4 Then
            '弱軸側無フレーム
            sum2 = 2.0 * wk0(1, 3) + 2.0 * (wk0(1, 2) + wk0(1, 5))
        ElseIf opt(4) = 5 Then
            ' For opt(4) = 5 the value is 3.6 × wk0(0, 2), and for the remaining shape 0.4 ×
            ' wk0(0, 0). Both directions get the same value.
            sum1 = 3.6 * wk0(0, 2) : sum2 = sum1
        Else
            sum1 = 0.4 * wk0(0, 0) : sum2 = sum1
        End If
        resf(0, 37) = sum1 : resf(1, 37) = sum2
        '鉄筋の付着応力度

        aa = bar_at(bar_use_s)
        ' Values qa(0) and qa(1) for the HOOP-row bar: fixed 2000 and 3000 for built-in materials
        ' when unit_si or unit_conv is 0, bar_si(7) and bar_si(8) otherwise, and the bar_ft row of
        ' that bar's material for user materials.
        If user_mat = 0 Then
            If unit_si = 0 Or unit_conv = 0 Then
                qa(0) = 2000.0! : qa(1) = 3000.0!
            Else
                qa(0) = bar_si(7) : qa(1) = bar_si(8)
            End If
        Else
            qa(0) = bar_ft(kei_mat(bar_use_s), 0)
            qa(1) = bar_ft(kei_mat(bar_use_s), 1)
        End If
        For xy = 0 To 1
            If ud(xy) <> -1 Then
                For i = 0 To 1
                    ' Slots 12 and 22 = min(√(breadth / slot 37), 12) × ft. For example, breadth
                    ' 50 and slot 37 = 2 give 5 × 70 = 350.
                    ao = Math.Sqrt(wk1(xy, 0) / resf(xy, 37))
                    If ao > 12.0 Then ao = 12.0!
                    resf(xy, 12 + i * 10) = ao * ft(i)

                    ' When the 種別 ID dati1(6xy + 3) is 1, the value is also limited by 2 × bar
                    ' value × qa / (0.1 × dati1(2)) / slot 37. Both directions use the X block's
                    ' dati1(2).
                    If dati1(6 * xy + 3) = 1 Then
                        ao = 2.0 * bar_at(bar_use_s) * qa(i) / (0.1 * dati1(2)) / resf(xy, 37)
                        If resf(xy, 12 + i * 10) > ao Then resf(xy, 12 + i * 10) = ao
                    End If
                Next i
            End If
        Next xy

        '短期加力による曲げ戻しモーメントとひび割れモーメント

        ao = datf1(30)
        ' ao is the scaled datf1(30), and aa / sum1 is the length needed for field 6. Beyond that
        ' length the first formula applies and field 7 is floored at 0. Otherwise the second
        ' formula applies and field 9 is set. For example, field 6 = 8 and sum1 = 700 give about
        ' 11.4; ao = 20 then gives sum2 ≈ 32857, adding about 0.33 to field 5.
        For xy = 0 To 1
            If ud(xy) <> -1 Then
                For i = 0 To 2
                    If i = 0 Then
                        k = 0
                    Else
                        k = 10
                    End If
                    aa = 1000.0 * nm(xy, i, 6)
                    sum1 = resf(xy, 37) * resf(xy, 12 + k)
                    If ao > aa / sum1 Then
                        sum2 = aa * ao / 2.0 - sum1 / 4.0 * (ao * ao - aa * aa / (sum1 * sum1))
                        nm(xy, i, 7) = nm(xy, i, 5) + 0.00001 * sum2
                        If nm(xy, i, 7) < 0.0 Then nm(xy, i, 7) = 0.0!
                    Else
                        sum2 = aa * ao - sum1 * ao * ao / 4.0
                        nm(xy, i, 7) = Math.Abs(nm(xy, i, 5) + 0.00001 * sum2)
                        nm(xy, i, 9) = nm(xy, i, 6)
                    End If
                    ' opt(12) = 0 sets field 8 to the applied value minus field 2, floored at 0.
                    ' opt(12) = 1 sets it to 3/8 of slot 10 minus half of slot 9, capped at the
                    ' applied value. Other values leave it at 0.
                    If opt(12) = 0 Then
                        nm(xy, i, 8) = stress(xy, i) - nm(xy, i, 2)
                        If nm(xy, i, 8) < 0.0 Then nm(xy, i, 8) = 0.0!
                    ElseIf opt(12) = 1 Then
                        nm(xy, i, 8) = resf(xy, 10 + k) * 3.0 / 8.0 - resf(xy, 9 + k) / 2.0
                        If nm(xy, i, 8) > stress(xy, i) Then nm(xy, i, 8) = stress(xy, i)
                    End If

                Next i
            End If
        Next xy

        'ヒンジの検討

        For xy = 0 To 1
            If ud(xy) <> -1 Then
                For i = 0 To 2
                    If i = 0 Then
                        j = 0 : k = 0
                    Else
                        j = 1 : k = 10
                    End If
                    ' col_bma runs only when the applied value is strictly between -(slot 7 + slot
                    ' 9) and slot 7 + slot 10. Otherwise slot 31 + i keeps the 0 that col_150 set.
                    If -resf(xy, 7 + k) - resf(xy, 9 + k) < stress(xy, i) And stress(xy, i) < resf(xy, 7 + k) + resf(xy, 10 + k) Then
                        If xy = 0 Then
                            dd = datf1(23) : aj = datf1(9)
                        Else
                            dd = datf1(9) : aj = datf1(23)
                        End If
                        ' Mapping into col_bma: ant = slot 9, am0 = slot 11, bnc = slot 10, nd =
                        ' field 8.
                        Call col_bma(dd, aj, ft(j), resf(xy, 9 + k), resf(xy, 11 + k), resf(xy, 10 + k), nm(xy, i, 8), rma)
                        resf(xy, 31 + i) = rma
                    End If
                    ' The capacity becomes the ratio field 7 / capacity. A capacity at or below
                    ' UNT1 gives the fixed value 99.99.
                    If resf(xy, 31 + i) > UNT1 Then
                        resf(xy, 31 + i) = nm(xy, i, 7) / resf(xy, 31 + i)
                    Else
                        resf(xy, 31 + i) = 99.99!
                    End If

                    ' Runs only when field 9 was set. The slot's current value gains 0.4 × the
                    ' applied value (only if that is positive) plus 0.25 × slot 9, then becomes
                    ' field 9 divided by the total. For example, 50 and 40 give 30.
                    If nm(xy, i, 9) > UNT1 Then
                        If stress(xy, i) > UNT1 Then resf(xy, 34 + i) = 0.4 * stress(xy, i)
                        resf(xy, 34 + i) = resf(xy, 34 + i) + 0.25 * resf(xy, 9 + k)
                        resf(xy, 34 + i) = nm(xy, i, 9) / resf(xy, 34 + i)
                    End If
                Next i
            End If
        Next xy

        For xy = 0 To 1
            If ud(xy) <> -1 Then
                If datf1(xy * 14 + 11) > UNT1 Then
                    ' With a positive h: sum1 = 10⁵ × case-1 field 4, sum2 = 2000 × field 4 / h,
                    ' sum3 = slot 37 × slot 22. Slot 38 = sum2/sum3 + √(2(sum2/sum3)² + 4
                    ' sum1/sum3). For example, field 4 = 1, h = 4 and sum3 = 1000 give 0.5 +
                    ' √400.5 ≈ 20.5.
                    sum1 = 100000.0 * nm(xy, 1, 4)
                    sum2 = 2000.0 * nm(xy, 1, 4) / datf1(xy * 14 + 11)
                    sum3 = resf(xy, 37) * resf(xy, 22)
                    resf(xy, BH_IND) = sum2 / sum3 + Math.Sqrt(2.0 * sum2 * sum2 / sum3 / sum3 + 4.0 * sum1 / sum3)
                End If
            End If
        Next xy

        ' Fields 5 to 8 go to slots 13 to 16 for case 0, 23 to 26 for case 1 and 27 to 30 for case
        ' 2. col_181 and col_191 print these slots.
        For xy = 0 To 1
            If ud(xy) <> -1 Then
                For i = 0 To 1
                    For j = 0 To 3
                        resf(xy, 13 + 10 * i + j) = nm(xy, i, 5 + j)
                    Next j
                Next i
                For j = 0 To 3
                    resf(xy, 27 + j) = nm(xy, 2, 5 + j)
                Next j
            End If
        Next xy

    End Sub

    Private Sub col_rna(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal fc As Single, _
                        ByVal ft As Single, ByVal pt As Single, _
                        ByRef bn1 As Single, ByRef bn2 As Single, ByRef bn3 As Single, _
                        ByRef rnc As Single, ByRef rnt As Single)
        ' Computes the boundaries for col_rma: rnc = min(A fc, A ft / n) with A = b d (1 + 2 n
        ' pt), and rnt = -2 ft b d pt. bn1 to bn3 use k = (1 - dt/d) n fc / (ft + n fc). All five
        ' are scaled by UNT1 before returning.
        Dim aj As Single

        Dim n As Single = get_n(con_use)  '  ヤング係数比
        aj = b * d * (2.0 * n * pt + 1.0)
        Dim j As Single = dt / d
        Dim k As Single = (1.0 - j) * n * fc / (ft + n * fc)
        If aj * fc < aj * ft / n Then rnc = aj * fc Else rnc = aj * ft / n

        ' For example, ft = 3000, b = d = 50 and pt = 0.01 give -150000, which scaling turns into
        ' -150.
        rnt = -2.0 * ft * b * d * pt

        j = dt / d
        bn1 = fc * b * d * (0.5 + n * pt)
        bn2 = fc * b * d * (0.5 * k * k + n * pt * (2.0 * k - 1.0)) / k
        bn3 = -ft * pt * b * d / (1.0 - j)

        rnc = rnc * UNT1
        rnt = rnt * UNT1
        bn1 = bn1 * UNT1
        bn2 = bn2 * UNT1
        bn3 = bn3 * UNT1

    End Sub

    '============================================================================
    '	せん断ひび割れ時の中立軸位置の仮定から中立軸位置を求める
    '	call col_rma( b,d,dt,fc,ft,pt,d1,
    '	b1,b2,b3,rma )
    '============================================================================
    Private Sub col_rma(ByVal b As Single, ByVal d As Single, ByVal dt As Single, _
                        ByVal fc As Single, ByVal ft As Single, ByVal pt As Single, _
                        ByVal d1 As Single, ByVal b1 As Single, ByVal b2 As Single, _
                        ByVal b3 As Single, ByRef rma As Single)
        ' The applied value d1 and the boundaries b1 to b3 arrive scaled by UNT1 and are
        ' multiplied by 1000 back to col_rna's units. The moment found for the neutral-axis ratio
        ' d4 is returned scaled by UNT2.
        Dim n As Single, ba, bd1, bd2, bd3, bt0 As Single
        Dim a, b4, d4 As Single
        Dim c As Single

        n = get_n(con_use) 'ヤング係数比
        bt0 = dt / d

        ' 応力による三つの場合

        bd1 = d1 * 1000.0
        bd2 = b1 * 1000.0
        bd3 = b2 * 1000.0
        b4 = b3 * 1000.0

        ba = b * d
        c = b * d * d
        ' The formula is chosen by the first boundary d1 exceeds, tried from bn1 down to bn3.
        ' Below bn3 a direct formula without d4 is used.
        If bd1 > bd2 Then
            d4 = (0.5 + n * pt) / (1.0 + 2.0 * n * pt - bd1 / (ba * fc))
            rma = fc * c * (d4 * d4 - d4 + 0.33 + (2.0 * d4 * d4 - 2.0 * d4 + 2.0 * bt0 * bt0 - _
                        2.0 * bt0 + 1.0) * n * pt) / d4 + (0.5 - d4) * bd1 * d
        ElseIf bd1 > bd3 Then
            a = 2.0 * n * pt - bd1 / (ba * fc)
            a = a * a + 2.0 * n * pt
            ' The square-root argument is raised to UNT1 when it is under 0.001, so Math.Sqrt
            ' never receives a negative value.
            If a < 0.001 Then a = UNT1
            d4 = bd1 / (ba * fc) - 2.0 * n * pt + Math.Sqrt(a)
            rma = fc * c * (0.33 * d4 * d4 * d4 + (2.0 * d4 * d4 - 2.0 * d4 + _
                     2.0 * bt0 * bt0 - 2.0 * bt0 + 1.0) * n * pt) / d4 + (0.5 - d4) * bd1 * d
        ElseIf bd1 > b4 Then
            a = 2.0 * n * pt + n * bd1 / (ba * ft)
            a = a * a + 2.0 * (n * pt + 0.9 * n * bd1 / (ba * ft))
            If a < 0.001 Then a = UNT1
            d4 = -n * bd1 / (ba * ft) - 2.0 * n * pt + Math.Sqrt(a)
            rma = ft * c * (0.33 * d4 * d4 * d4 + (2.0 * d4 * d4 - 2.0 * d4 + 2.0 * bt0 * _
                  bt0 - 2.0 * bt0 + 1.0) * n * pt) / (n * (1.0 - d4 - bt0)) + (0.5 - d4) * bd1 * d
        Else
            rma = (1.0 - 2.0 * bt0) * c * (pt * ft + 0.5 * bd1 / ba)
        End If
        rma = rma * UNT2
    End Sub

    ''' <summary>
    ''' Moment capacity at axial force nd. It is 0 above bnc and at or below -ant. It
    ''' rises linearly to am0 on the two outer bands. On the middle band it is am0 plus a concrete
    ''' term, and both concrete formulas give b d² fc / 12 at c = 0.5.
    ''' </summary>
    Private Sub col_bma(ByVal b As Single, ByVal _
                        d As Single, ByVal fc As Single, ByVal ant As Single, _
                        ByVal am0 As Single, ByVal bnc As Single, ByVal nd As Single, ByRef rm As Single)
        Dim hn As Single
        Dim c As Single

        rm = 0.0!
        If nd > bnc Then Exit Sub

        ' With bnc = 100, ant = 40 and am0 = 10: nd = 90 gives 10 × 10 / 20 = 5, nd = 30 falls in
        ' the middle band, and nd = -30 gives 10 × 10 / 20 = 5.
        If nd > bnc - ant / 2.0 Then
            rm = am0 * (bnc - nd) / (ant / 2.0)
        ElseIf nd > -ant / 2.0 Then
            hn = nd + ant / 2.0
            ' hn runs from 0 at nd = -ant/2 to bnc at the top of the middle band, so c stays
            ' between 0 and 1 when bnc is positive.
            c = hn / bnc
            If c < 0.5 Then
                rm = c * (0.75 - c) * 2.0 * b * d * d * fc / 3.0
            Else
                rm = (1.0 - c) * b * d * d * fc / 6.0
            End If
            ' The concrete term is scaled by 0.00001 before am0 is added.
            rm = 0.00001 * rm + am0
        ElseIf nd > -ant Then
            rm = am0 * (nd + ant) / (ant / 2.0)
        End If

    End Sub

    Private Sub col_nm(ByVal b As Single, ByVal d As Single, ByVal bb As Single, ByVal _
                       bd As Single, ByVal fc As Single, ByVal xn1 As Single, _
                       ByRef cn As Single, ByRef cm As Single)
        ' Computes cn and cm at ratio xn1 in three bands bounded by xn4 = (d - bd)/(2d) and xn5 =
        ' (d + bd)/(2d). The results are scaled by 0.001 b d fc and 0.00001 b d² fc.
        Dim xn2 As Single
        Dim xn3 As Single
        Dim xn4 As Single
        Dim xn5 As Single

        xn2 = bb / b : xn3 = bd / d : xn4 = (d - bd) / (2.0 * d) : xn5 = (d + bd) / (2.0 * d)
        ' For example, d = 50 and bd = 10 give xn4 = 0.4. xn1 = 0.3 then falls in the first band,
        ' with cn = 0.15 and cm = 0.3 × 2.4 / 12 = 0.06 before scaling.
        If xn1 < xn4 Then
            '中立軸が下鉄筋より上の場合
            cn = xn1 / 2.0 : cm = xn1 * (3.0 - 2.0 * xn1) / 12.0
        ElseIf xn1 < xn5 Then
            'すべての鉄筋が圧縮にある場合
            cn = xn1 * xn1 - xn2 * (xn1 - xn4) * (xn1 - xn4) : cn = cn / (2.0 * xn1)
            cm = xn1 * xn1 * (3.0 - 2.0 * xn1) - xn2 * (xn1 - xn4) * (xn1 - xn4) * (1.0 - 2.0 * xn1 + xn3)
            cm = cm / (12.0 * xn1)
        Else
            '一部の鉄筋が張出方向にはいる場合
            cn = xn1 * xn1 - xn2 * xn3 * (2.0 * xn1 - 1.0) : cn = cn / (2.0 * xn1)
            cm = xn1 * xn1 * (3.0 - 2.0 * xn1) - xn2 * xn3 * xn3 * xn3 : cm = cm / (12.0 * xn1)
        End If

        cn = 0.001 * cn * b * d * fc
        cm = 0.00001 * cm * b * d * d * fc

    End Sub

    '============================================================
    '	柱の鉄筋の付着応力度検討用長さの算定
    '	ddtf1 = col_dtf(datf1())
    '============================================================
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByRef dt As Single)
        ' Returns in dt the value dt_s + 0.1 × (entry for bar_use_s + half the entry for bar_use).
        ' nh1 lists the numbers of the bar_d_c labels; nh is a second table with the same index.
        ' bar_use_s above 10 takes hi_bar_data(0) instead.
        Dim dt1 As Single
        Dim dt2 As Single
        Dim nh(10) As Integer
        Dim nh1(10) As Integer
        Dim dn1, dh As Single

        nh(0) = 11 : nh(1) = 14 : nh(2) = 18 : nh(3) = 21 : nh(4) = 25
        nh(5) = 28 : nh(6) = 33 : nh(7) = 36 : nh(8) = 40 : nh(9) = 43
        nh(10) = 47
        nh1(0) = 10 : nh1(1) = 13 : nh1(2) = 16 : nh1(3) = 19 : nh1(4) = 22
        nh1(5) = 25 : nh1(6) = 29 : nh1(7) = 32 : nh1(8) = 35 : nh1(9) = 38
        nh1(10) = 41
        If bar_use_s > 10 Then
            dn1 = hi_bar_data(0)
        Else
            dn1 = CSng(nh(bar_use_s))
        End If
        ' For example, dt_s = 4, bar_use_s = 1 (14) and bar_use = 5 (28) give 4 + 0.1 × (14 + 14)
        ' = 6.8.
        dt1 = dt_s + 0.1 * (dn1 + 0.5 * nh(bar_use))

        ' With n2 > 0 the result is the count-weighted mean of dt1 and a second value offset by at
        ' least 31.25. col_dtf passes 0 and 0, so dt1 is returned directly.
        If n2 > 0 Then
            'フープがある場合のdtf-hの計算
            dh = 1.5 * nh1(bar_use)
            If dh < 31.25 Then dh = 31.25

            dt2 = dt1 + 0.1 * (dh + nh(bar_use))
            dt1 = (n1 * dt1 + n2 * dt2) / (n1 + n2)
        End If
        dt = dt1
    End Sub

    '============================================================
    '	柱の鉄筋の付着応力度検討用長さの算定
    '	ddtf1 = col_dtf(datf1)
    '============================================================
    Private Sub col_dtf(ByRef datf As Single())
        ' Both direction blocks receive the same value, in slots 2 and 16.
        Dim dt As Single

        Call bar_dtf(0, 0, dt)
        datf(2) = dt
        datf(16) = dt

    End Sub

    '-------------------------------------------------------------------------------
    '
    '	２点Ｐ1(x1,y1),Ｐ2(x2,y2)を通る直線を求め，Ｙ=y0 に対するＸ座標を計算する
    '
    '-------------------------------------------------------------------------------
    Function col_getx(ByVal x1 As Single, ByVal y1 As Single, _
                      ByVal x2 As Single, ByVal y2 As Single, _
                      ByVal y0 As Single) As Single
        ' Returns x on the line through the two points at y0. When y1 and y2 differ by less than
        ' 0.001, it returns x1 instead of dividing. For example, (0, 0), (10, 5) and y0 = 2 give
        ' 4.
        Dim a, b As Single

        If Math.Abs(y1 - y2) < 0.001 Then
            col_getx = x1
        Else
            a = (x1 - x2) / (y1 - y2)
            b = x1 - a * y1
            col_getx = a * y0 + b
        End If
    End Function

    Function col_170(ByVal datf1() As Single, ByVal datf2(,) As Single, _
                     ByVal dati1() As Integer, ByVal dati2() As Integer, _
                     ByVal resf(,) As Single, ByVal opt() As Integer, _
                     ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer, _
                     ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        ' Stores record n. With flag 0 it first calls col_150, and a failed calculation returns 0
        ' without writing anything. Otherwise it returns 1.
        Dim i, j As Integer
        Dim dati As Short

        col_170 = 1
        If flag = 0 Then
            If col_150(datf1, datf2, dati1, dati2, resf, opt, ud, kei_mat) = 0 Then
                col_170 = 0 : Exit Function
            End If
        End If

        ' col_ref also uses file number 1. col_190 keeps number 2 open while it calls col_ref, so
        ' the two numbers must stay different.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        ' Record n starts at (n - 1) × datsize + 1, for example 1363 for n = 3. FilePut without a
        ' record number continues from the current position.
        Call title_fil(title, 0, (n - 1) * datsize + 1)
        ' datf1 is written from 37 down to 28 and then from 0 to 27. col_ref reads in the same
        ' order, so both loops must change together.
        For i = 37 To 28 Step -1
            FilePut(1, datf1(i))
        Next i

        For i = 0 To 27
            FilePut(1, datf1(i))
        Next i

        For i = 0 To 1
            For j = 0 To 7
                FilePut(1, datf2(i, j))
            Next j
        Next i
        For i = 0 To 1
            For j = 0 To 39
                FilePut(1, resf(i, j))
            Next j
        Next i

        ' Integer arrays are stored as 2-byte Short values, so every entry must fit in that range.
        For i = 0 To 11
            dati = CShort(dati1(i))
            FilePut(1, dati)
        Next i
        For i = 0 To 5
            dati = CShort(dati2(i))
            FilePut(1, dati)
        Next i
        For i = 0 To 15
            dati = CShort(opt(i))
            FilePut(1, dati)
        Next i
        For i = 0 To 1
            dati = CShort(ud(i))
            FilePut(1, dati)
        Next i
        For i = 0 To 10
            dati = CShort(kei_mat(i))
            FilePut(1, dati)
        Next i
        FileClose(1)

    End Function

    '***************************************
    Function col_ref(ByRef datf1() As Single, _
                     ByRef datf2(,) As Single, _
                     ByRef dati1() As Integer, _
                     ByRef dati2() As Integer, _
                     ByRef resf(,) As Single, _
                     ByRef opt() As Integer, _
                     ByRef ud() As Integer, _
                     ByRef Title As String, _
                     ByRef kei_mat() As Integer, _
                     ByVal n As Integer) As Integer
        ' Reads record n in exactly the order col_170 writes it and returns 1. A read failure
        ' surfaces as an exception, not as a return value.
        Dim i, j As Integer
        Dim dati As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(Title, 1, (n - 1) * datsize + 1)
        For i = 37 To 28 Step -1
            FileGet(1, datf1(i))
        Next i
        For i = 0 To 27
            FileGet(1, datf1(i))
        Next i

        For i = 0 To 1
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next j
        Next i

        For i = 0 To 1
            For j = 0 To 39
                FileGet(1, resf(i, j))
            Next j
        Next i

        For i = 0 To 11
            FileGet(1, dati)
            dati1(i) = CInt(dati)
        Next i

        For i = 0 To 5
            FileGet(1, dati)
            dati2(i) = CInt(dati)
        Next i

        For i = 0 To 15
            FileGet(1, dati)
            opt(i) = CInt(dati)
        Next i

        For i = 0 To 1
            FileGet(1, dati)
            ud(i) = CInt(dati)
        Next i

        For i = 0 To 10
            FileGet(1, dati)
            kei_mat(i) = CInt(dati)
        Next i

        FileClose(1)
        col_ref = 1

    End Function

    '****************************************
    Sub col_init(ByRef datf1() As Single, _
                 ByRef datf2(,) As Single, _
                 ByRef dati1() As Integer, _
                 ByRef dati2() As Integer, _
                 ByRef resf(,) As Single, _
                 ByRef opt() As Integer, _
                 ByRef ud() As Integer, _
                 ByRef Title As String, _
                 ByRef kei_mat() As Integer)    'datf initialaize

        ' Resets one record: datf1 all 0 except 28 = 21 and 29 = 4; each six-entry dati1 block as
        ' 2, 2, 100, 0, 0, 0; both directions on; opt(6) = 4 (D22 in bar_d_c); opt(9) = 20. ud and
        ' kei_mat are left unchanged.
        Dim i, j As Integer

        For i = 0 To 37
            datf1(i) = 0.0!
        Next i
        datf1(28) = 21.0! : datf1(29) = 4.0!

        For i = 0 To 11
            If i Mod 6 < 2 Then
                dati1(i) = 2
            ElseIf i Mod 6 = 2 Then
                dati1(i) = 100
            Else
                dati1(i) = 0
            End If
        Next i
        For i = 0 To 1
            For j = 0 To 7
                datf2(i, j) = 0.0!
            Next j
        Next i
        For i = 0 To 5
            dati2(i) = 0
        Next i
        For i = 0 To 15
            opt(i) = 0
        Next i
        opt(1) = 1 : opt(2) = 1 : opt(6) = 4 : opt(9) = 20
        For i = 0 To 1
            For j = 0 To 39
                resf(i, j) = 0.0!
            Next j
        Next i
        Title = ""
    End Sub

    '****************
    Sub col_dsp(ByVal resf(,) As Single, _
                ByVal ud() As Integer, _
                ByRef dsp_flag() As Integer, _
                ByVal max_dsp As Integer)

        ' Fills m_dsp 0 to 27 and sets dsp_flag for ratios above 1. Entry i belongs to direction i
        ' Mod 2 and to slot wb(i \ 2). Pairs 8 to 12 are ratios with two decimals, pair 13 is ten
        ' times slot 38 as an integer, and the rest go through float_to_int_to_str.
        Dim i, j, k As Integer
        Dim wb(13) As Integer
        Dim ss As Single


        For i = 0 To max_dsp
            m_dsp(i) = "" : dsp_flag(i) = 0
        Next i

        ' A record whose slots 0 to 5 sum to less than 0.001 in absolute value is treated as not
        ' calculated, and everything stays blank.
        ss = 0.0!
        For k = 0 To 1
            For j = 0 To 5
                ss = ss + Math.Abs(resf(k, j))
            Next j
        Next k
        If ss < 0.001 Then Exit Sub

        wb(0) = 1 : wb(1) = 2 : wb(2) = 4 : wb(3) = 15 : wb(4) = 25
        wb(5) = 26 : wb(6) = 29 : wb(7) = 30 : wb(8) = 31 : wb(9) = 32
        wb(10) = 33 : wb(11) = 34 : wb(12) = 35 : wb(13) = 38
        For i = 0 To 27
            k = i Mod 2 : j = i \ 2
            ' A skipped direction keeps an empty string and flag 0.
            If ud(k) = -1 Then GoTo Skip1
            If j > 7 And j < 13 Then
                ss = resf(k, wb(j))
                ' For pair FB_IND (12), the larger of slots 35 and 36 is shown. For example, i =
                ' 17 gives direction 1 and wb(8) = 31.
                If j = FB_IND And resf(k, wb(j) + 1) > ss Then ss = resf(k, wb(j) + 1)
                If ss > 1.0 Then dsp_flag(i) = 1
                m_dsp(i) = Format(ss, "#0.00")
            ElseIf i >= 26 Then
                m_dsp(i) = Format(10.0 * resf(k, wb(j)), "#####0")
            Else
                m_dsp(i) = float_to_int_to_str(resf(k, wb(j)))
            End If
Skip1:
        Next i
    End Sub

    Function col_180(ByVal g As Graphics) As Integer
        Dim datf1(37) As Single
        Dim datf2(1, 7) As Single
        Dim dati1(11) As Integer
        Dim dati2(5) As Integer
        Dim resf(1, 39) As Single
        Dim opt(15) As Integer
        Dim ud(1) As Integer
        Dim title As String = Nothing
        Dim kei_mat(10) As Integer

        ' Prints records from pr_data_count onward on one page and returns the record to continue
        ' with, or 0 after the last one. k counts records in a column (pr_yn per column), and j
        ' marks the second column. With pr_xn = 1 a full column ends the page.
        Dim i, j, k, t, last As Integer
        Dim flag1 As Integer

        ' t first holds the page number and is then reused as the record loop variable.
        t = pr_page_count : i = pr_data_count
        cur_x = origin_x : cur_y = origin_y
        Call pr_page(g, t)
        If t = 1 Then Call pr_caption_print(g)

        '変数の初期化
        j = 0 : k = 0

        '印刷範囲の設定
        If pr_some_data = 0 Then
            ' last is the final record to print: counter, or the highest selected record when
            ' pr_some_data is 1.
            last = counter
        Else
            last = 0
            For t = 1 To counter
                If onoff(t) = 1 Then last = t
            Next t
        End If

        For t = i To last
            flag1 = 1
            If pr_some_data = 1 Then flag1 = onoff(t)

            If flag1 <> 0 Then

                If col_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, t) <= 0 Then
                    col_180 = 0 : Exit Function
                End If
                Call col_181(g, datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
                k = k + 1

                If t < last Then
                    ' For example, with pr_yn = 2 and pr_xn = 2, j becomes 1 after two records,
                    ' and after four records the function returns t + 1.
                    If k = pr_yn Then
                        k = 0
                        If pr_xn = 1 Or j = 1 Then
                            col_180 = t + 1 : Exit Function
                        Else
                            j = 1
                        End If
                    End If
                End If
                Call pr_set_info(j, k)
            End If
        Next t
        col_180 = 0
    End Function

    Sub col_181(ByVal g As Graphics, _
                ByVal datf1() As Single, _
                ByVal datf2(,) As Single, _
                ByVal dati1() As Integer, _
                ByVal dati2() As Integer, _
                ByVal resf(,) As Single, _
                ByVal opt() As Integer, _
                ByVal ud() As Integer, _
                ByVal title As String, _
                ByVal kei_mat() As Integer)

        ' Draws one record. Rows advance through pp, which increments cpos before returning it, so
        ' the first pp call prints on row 2. X values start at column 16 or 18, and Y values sit
        ' u_sp = 16 columns further right.
        Dim u_sp As Single
        Dim i, j, k As Integer
        Dim datf(7) As Single
        Dim qa(6) As Single
        Dim dsp(3) As String
        Dim f1 As Font
        Dim swk As String
        Dim cpos As Single
        Dim dsp_up As Single
        Dim d_sp As Integer

        f1 = New Font(pr_font_name, pr_font_size1)
        pr_scale_x = 1.0! : pr_scale_y = 1.0!

        Call pr_title_print(g, title, 0)

        '囲み罫線
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        u_sp = 16.0! : dsp_up = 4.0!
        Call pr_print1(g, f1, 1, 22, "X方向")
        Call pr_print1(g, f1, 1, 38, "Y方向")
        Call pr_print1(g, f1, 2, 2, "断面")
        Call pr_print1(g, f1, 3, 2, "主筋")
        Call pr_print1(g, f1, 4, 2, "HOOP")
        Call pr_print1(g, f1, 5, 2, "鉄骨部材")

        Call pr_print1(g, f1, 7, 0, "長期 NL,  QL")
        Call pr_print1(g, f1, 8, dsp_up, " ML")
        Call pr_print1(g, f1, 9, dsp_up, "sMd, sQd")
        Call pr_print1(g, f1, 10, dsp_up, "bM   (検定)")
        Call pr_print1(g, f1, 11, dsp_up, "bQ   (検定)")
        Call pr_print1(g, f1, 12, 0, "短期 NE,  QE")
        Call pr_print1(g, f1, 13, dsp_up, " ME")
        Call pr_print1(g, f1, 14, dsp_up, " NS+, NS-")
        Call pr_print1(g, f1, 15, dsp_up, " MS,  QS")
        Call pr_print1(g, f1, 16, dsp_up, "sMd+, sQd+")
        Call pr_print1(g, f1, 17, dsp_up, "bN+")
        Call pr_print1(g, f1, 18, dsp_up, "bM+  (検定)")
        Call pr_print1(g, f1, 19, dsp_up, "sMd-, sQd-")
        Call pr_print1(g, f1, 20, dsp_up, "bN-")
        Call pr_print1(g, f1, 21, dsp_up, "bM-  (検定)")
        Call pr_print1(g, f1, 22, dsp_up, "bQ+  (検定)")
        Call pr_print1(g, f1, 23, dsp_up, "bQ-  (検定)")

        ' Y's section is printed as X's with breadth and depth swapped. The array is shared with
        ' col_180, so this write stays in it.
        datf1(14) = datf1(1) : datf1(15) = datf1(0)
        cpos = 1.0!
        dsp_up = 18.0!
        For d_sp = 0 To 1
            If ud(d_sp) <> -1 Then
                dsp(d_sp) = Format(datf1(d_sp * 14), "#####0") & " x " & Format(datf1(d_sp * 14 + 1), "#####0")
            Else
                dsp(d_sp) = ""
            End If
        Next d_sp
        Call pr_print2(g, f1, pp(cpos), dsp_up, dsp(0), _
                       dsp_up + u_sp, dsp(1))

        For d_sp = 0 To 1
            If ud(d_sp) <> -1 Then dsp(d_sp) = CStr(dati1(d_sp * 6)) & "-" & bar_d_c(opt(6)) Else dsp(d_sp) = ""
        Next d_sp
        Call pr_print2(g, f1, pp(cpos), dsp_up, dsp(0), _
                       dsp_up + u_sp, dsp(1))

        For d_sp = 0 To 1
            If ud(d_sp) <> -1 Then
                dsp(d_sp) = "2-" & bar_d_c(opt(7))
                dsp(d_sp) = dsp(d_sp) & "@" & CStr(dati1(2))
            Else
                dsp(d_sp) = ""
            End If
        Next d_sp
        Call pr_print2(g, f1, pp(cpos), dsp_up, dsp(0), _
                       dsp_up + u_sp, dsp(1))

        For d_sp = 0 To 3
            dsp(d_sp) = ""
        Next d_sp
        ' Steel rows come from stl_shp for catalogue types and from datf2 for types above 3. The
        ' prefix is T- or BT- on the one-sided frame side and H- or BH- otherwise.
        If opt(4) < 5 Then
            For d_sp = 0 To 1
                If d_sp = 0 And opt(4) = 4 Then
                    '強軸側の柱のフレーム芯が片側にある場合
                ElseIf d_sp = 1 And opt(4) = 3 Then
                    '弱軸側の柱のフレーム芯が片側にある場合
                Else
                    If dati2(d_sp) <> 3 Then
                        If dati2(d_sp) < 3 Then
                            Call stl_shp(dati2(2 + d_sp), datf, qa)
                        Else
                            For i = 0 To 3
                                datf(i) = datf2(d_sp, i)
                            Next i
                        End If
                        If opt(4) = 1 And d_sp = 1 Or opt(4) = 2 And d_sp = 0 Then
                            swk = "T-"
                        Else
                            swk = "H-"
                        End If

                    Else
                        For i = 0 To 3
                            datf(i) = datf2(d_sp, i)
                        Next i
                        If opt(4) = 1 And d_sp = 1 Or opt(4) = 2 And d_sp = 0 Then
                            swk = "BT-"
                        Else
                            swk = "BH-"
                        End If
                    End If
                    dsp(2 * d_sp) = swk & float_to_str(datf(0), 0) & "x" _
                                  & float_to_str(datf(1), 0)
                    dsp(2 * d_sp + 1) = "x" & float_to_str(datf(2), 0) & "x" _
                                      & float_to_str(datf(3), 0)
                End If
            Next d_sp
            Call pr_print2(g, f1, pp(cpos), dsp_up, dsp(0), _
                           dsp_up + u_sp, dsp(2))
            Call pr_print2(g, f1, pp(cpos), dsp_up, dsp(1), _
                           dsp_up + u_sp, dsp(3))
        Else
            If opt(4) = 5 Then
                dsp(0) = "□-" & float_to_str(datf2(0, 0), 0) _
                       & "x" & float_to_str(datf2(0, 1), 0) _
                       & "x" & float_to_str(datf2(0, 2), 0)
                If datf2(0, 3) > 0.01 Then
                    dsp(0) = dsp(0) & "x" & float_to_str(datf2(0, 3), 0)
                End If
            Else
                dsp(0) = "○-" & float_to_str(datf2(0, 0), 0) _
                       & "x" & float_to_str(datf2(0, 1), 0)
            End If
            ' For opt(4) 5 and 6, dsp(1) is still empty, so the second row is blank but still
            ' advances cpos.
            Call pr_print1(g, f1, pp(cpos), dsp_up, dsp(0))
            Call pr_print1(g, f1, pp(cpos), dsp_up, dsp(1))
        End If

        '-------
        dsp_up = 16.0!
        ' From here rows advance by cpos + 1, continuing from row 6, so the first value row is 7
        ' and lines up with the labels.
        cpos = cpos + 1.0
        For d_sp = 0 To 1
            If ud(d_sp) <> -1 Then
                dsp(d_sp) = col_182(resf(d_sp, 0)) & "," & _
                            col_182(resf(d_sp, 5))
                Call pr_print1(g, f1, cpos, dsp_up + u_sp * d_sp, dsp(d_sp))
            End If
        Next d_sp
        cpos = cpos + 1.0
        For d_sp = 0 To 1
            If ud(d_sp) <> -1 Then
                dsp(d_sp) = col_182(resf(d_sp, 3))
                Call pr_print1(g, f1, cpos, dsp_up + u_sp * d_sp, dsp(d_sp))
            End If
        Next d_sp
        cpos = cpos + 1.0
        For d_sp = 0 To 1
            If ud(d_sp) <> -1 Then
                dsp(d_sp) = col_182(resf(d_sp, 13)) & "," & _
                            col_182(resf(d_sp, 14))
                Call pr_print1(g, f1, cpos, dsp_up + u_sp * d_sp, dsp(d_sp))
            End If
        Next d_sp
        cpos = cpos + 1.0
        For d_sp = 0 To 1
            If ud(d_sp) <> -1 Then
                dsp(d_sp) = col_182(resf(d_sp, 15)) & col_183(resf(d_sp, 31))
                Call pr_print1(g, f1, cpos, dsp_up + u_sp * d_sp, dsp(d_sp))
            End If
        Next d_sp
        cpos = cpos + 1.0
        For d_sp = 0 To 1
            ' The ratio rows for slots 34 to 36 print only when the value is above 0.01, that is,
            ' when col_152 computed them.
            If ud(d_sp) <> -1 And resf(d_sp, 34) > 0.01 Then
                dsp(d_sp) = col_182(resf(d_sp, 14)) & col_183(resf(d_sp, 34))
                Call pr_print1(g, f1, cpos, dsp_up + u_sp * d_sp, dsp(d_sp))
            End If
        Next d_sp

        cpos = cpos + 1.0
        For d_sp = 0 To 1
            If ud(d_sp) <> -1 Then
                dsp(d_sp) = col_182(datf1(d_sp * 14 + 4)) & "," & _
                            col_182(datf1(d_sp * 14 + 8))
                Call pr_print1(g, f1, cpos, dsp_up + u_sp * d_sp, dsp(d_sp))
            End If
        Next d_sp
        cpos = cpos + 1.0
        For d_sp = 0 To 1
            If ud(d_sp) <> -1 Then
                dsp(d_sp) = col_182(datf1(d_sp * 14 + 6))
                Call pr_print1(g, f1, cpos, dsp_up + u_sp * d_sp, dsp(d_sp))
            End If
        Next d_sp
        cpos = cpos + 1.0
        For d_sp = 0 To 1
            If ud(d_sp) <> -1 Then
                dsp(d_sp) = col_182(resf(d_sp, 1)) & "," & _
                            col_182(resf(d_sp, 2))
                Call pr_print1(g, f1, cpos, dsp_up + u_sp * d_sp, dsp(d_sp))
            End If
        Next d_sp
        cpos = cpos + 1.0
        For d_sp = 0 To 1
            If ud(d_sp) <> -1 Then
                dsp(d_sp) = col_182(resf(d_sp, 4)) & "," & _
                            col_182(resf(d_sp, 6))
                Call pr_print1(g, f1, cpos, dsp_up + u_sp * d_sp, dsp(d_sp))
            End If
        Next d_sp
        ' j = 0 prints slots 23 to 26 with ratio slot 32; j = 1 prints slots 27 to 30 with ratio
        ' slot 33.
        For j = 0 To 1
            k = 23 + 4 * j

            cpos = cpos + 1.0
            For d_sp = 0 To 1
                If ud(d_sp) <> -1 Then
                    dsp(d_sp) = col_182(resf(d_sp, k)) & "," &
                                col_182(resf(d_sp, k + 1))
                    Call pr_print1(g, f1, cpos,
                                   dsp_up + u_sp * d_sp, dsp(d_sp))
                End If
            Next d_sp

            cpos = cpos + 1.0
            For d_sp = 0 To 1
                If ud(d_sp) <> -1 Then
                    dsp(d_sp) = col_182(resf(d_sp, k + 3))
                    Call pr_print1(g, f1, cpos,
                                  dsp_up + u_sp * d_sp, dsp(d_sp))
                End If
            Next d_sp

            cpos = cpos + 1.0
            For d_sp = 0 To 1
                If ud(d_sp) <> -1 Then
                    dsp(d_sp) = col_182(resf(d_sp, k + 2)) & col_183(resf(d_sp, 32 + j))
                    Call pr_print1(g, f1, cpos,
                                   dsp_up + u_sp * d_sp, dsp(d_sp))
                End If
            Next d_sp
        Next j
        For j = 0 To 1
            k = 23 + 4 * j
            cpos = cpos + 1.0
            For d_sp = 0 To 1
                If ud(d_sp) <> -1 And resf(d_sp, 35 + j) > 0.01 Then
                    dsp(d_sp) = col_182(resf(d_sp, k + 1)) & col_183(resf(d_sp, 35 + j))
                    Call pr_print1(g, f1, cpos, dsp_up + u_sp * d_sp, dsp(d_sp))
                End If
            Next d_sp
        Next j

        '-------------------
        dsp_up = 50.0! : cpos = 1.0!
        ' The right-hand column at position 50 starts again at row 2 through pp.
        Call pr_print1(g, f1, pp(cpos), dsp_up, "ベースプレートの幅(mm)")
        dsp(0) = "X方向:" & col_184(datf1(9))
        dsp(1) = "Y方向:" & col_184(datf1(23))
        Call pr_print1(g, f1, pp(cpos), dsp_up + 2, dsp(0))
        Call pr_print1(g, f1, pp(cpos), dsp_up + 2, dsp(1))

        Call pr_print1(g, f1, pp(cpos), dsp_up, "アンカーボルトの本数・径")
        dsp(0) = "X方向: " & CStr(dati1(1)) & _
                 "-M" & CStr(opt(9))
        dsp(1) = "Y方向: " & CStr(dati1(7)) & _
                 "-M" & CStr(opt(9))
        Call pr_print1(g, f1, pp(cpos), dsp_up + 2, dsp(0))
        Call pr_print1(g, f1, pp(cpos), dsp_up + 2, dsp(1))

        Call pr_print1(g, f1, pp(cpos), dsp_up, "アンカーボルトの間隔(mm)")
        dsp(0) = "X方向:" & col_184(datf1(10))
        dsp(1) = "Y方向:" & col_184(datf1(24))
        Call pr_print1(g, f1, pp(cpos), dsp_up + 2, dsp(0))
        Call pr_print1(g, f1, pp(cpos), dsp_up + 2, dsp(1))

        Call pr_print1(g, f1, pp(cpos), dsp_up, "埋込み長さ(mm): " & Format(datf1(30), "#####0"))

        Call pr_print1(g, f1, pp(cpos), dsp_up, "短期の許容支圧応力度")
        For d_sp = 0 To 1
            If ud(d_sp) <> -1 Then
                If d_sp = 0 Then
                    dsp(d_sp) = "X方向:"
                Else
                    dsp(d_sp) = "Y方向:"
                End If
                dsp(d_sp) = dsp(d_sp) & col_184(resf(d_sp, 22))
                If dati1(6 * d_sp + 3) = 0 Then
                    dsp(d_sp) = dsp(d_sp) & "（中柱）"
                Else
                    dsp(d_sp) = dsp(d_sp) & "（側柱）"
                End If
                Call pr_print1(g, f1, pp(cpos), dsp_up + 2, dsp(d_sp))
            End If
        Next d_sp
        Call pr_print1(g, f1, pp(cpos), dsp_up, "必要埋込み長さ(mm)")
        For d_sp = 0 To 1
            If ud(d_sp) <> -1 Then
                If d_sp = 0 Then
                    dsp(d_sp) = "X方向:"
                Else
                    dsp(d_sp) = "Y方向:"
                End If
                ' Slot 38 is shown multiplied by ten, as col_dsp and col_191 also do.
                dsp(d_sp) = dsp(d_sp) & col_184(10.0 * resf(d_sp, BH_IND))
                Call pr_print1(g, f1, pp(cpos), dsp_up + 2, dsp(d_sp))
            End If
        Next d_sp

        cpos = cpos + 1.0
        Call pr_print1(g, f1, pp(cpos), dsp_up, "使用材料")
        If opt(8) = 0 Then
            dsp(0) = "Fc"
        Else
            dsp(0) = "Lc"
        End If
        dsp(0) = "コンクリート: " & dsp(0) & Format(datf1(28), "#####")
        dsp(1) = "鉄筋: " & bar_m_c(kei_mat(opt(6))) & "(主筋)・" & _
                    bar_m_c(kei_mat(opt(7))) & "(HOOP)"

        dsp(2) = "柱鉄骨: " & stl_c(opt(5))
        dsp(3) = "アンカーボルト: " & stl_c(opt(10))
        For d_sp = 0 To 3
            Call pr_print1(g, f1, pp(cpos), dsp_up, dsp(d_sp))
        Next d_sp

        '横罫線
        dsp_up = 49.0!
        Call pr_line(g, 0, 2 * line_h, dsp_up * chrx, 2 * line_h, 0, 1)
        Call pr_line(g, 0, 5 * line_h, dsp_up * chrx, 5 * line_h, 0, 1)
        Call pr_line(g, 0, 7 * line_h, dsp_up * chrx, 7 * line_h, 0, 1)
        Call pr_line(g, 0, 12 * line_h, dsp_up * chrx, 12 * line_h, 0, 1)

        '縦罫線
        Call pr_line(g, 17 * chrx, line_h, 17 * chrx, 24 * line_h, 0, 1)
        Call pr_line(g, 33 * chrx, line_h, 33 * chrx, 24 * line_h, 0, 1)
        Call pr_line(g, dsp_up * chrx, line_h, dsp_up * chrx, (pr_yw - 1) * line_h, 0, 1)
        f1.Dispose()
    End Sub

    Private Function col_182(ByVal s As Single) As String
        ' Formats through num_out_70 and replaces an empty result with a padded zero.
        Dim swk As String = Nothing

        Call num_out_70(s, swk)
        If swk = "" Then swk = "      0"
        col_182 = swk

    End Function

    Private Function col_183(ByVal s As Single) As String
        ' Wraps the ratio text in parentheses, using " 0.00" when num_out_22 returns empty.
        Dim swk As String = Nothing

        Call num_out_22(s, swk)
        If swk = "" Then swk = " 0.00"
        col_183 = "  (" & swk & ")"

    End Function

    Private Function col_184(ByVal s As Single) As String
        Dim swk As String = Nothing

        Call num_out_60(s, swk)
        col_184 = swk

    End Function

    Private Function pp(ByRef k As Single) As Single
        ' k is ByRef, so the caller's row counter advances by one and the new row is returned.
        k = k + 1.0!
        pp = k
    End Function

    Sub col_190(ByVal datf1() As Single, ByVal datf2(,) As Single, _
                ByVal dati1() As Integer, ByVal dati2() As Integer, _
                ByVal resf(,) As Single, ByVal opt() As Integer, _
                ByVal ud() As Integer, ByVal title As String, _
                ByVal kei_mat() As Integer)

        ' Writes every record that col_ref reads as one Record element of an XML file. When
        ' bMakeHtm is set, it then converts the file to HTML through ExportHtm with a stylesheet.
        Dim i As Integer
        Dim s1, s2 As String
        Dim fn As String
        Dim new_fn As String
        Dim root_name As String

        fn = XmlFileName : root_name = XmlRootName

        FileOpen(2, fn, OpenMode.Output)
        Call PutDeclare()
        Call PutTagOpen(root_name, "", -1)

        For i = 1 To counter
            If col_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, i) > 0 Then
                Call PutTagOpen("Record", "", 0)
                Call col_191(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
                Call PutTagClose("Record", 0)
            End If
        Next i

        Call PutTagClose(root_name, -1)
        FileClose(2)

        If Not bMakeHtm Then Exit Sub
        new_fn = HtmFileName
        If bSampleXsl Then
            ' With bSampleXsl, the stylesheet name carries job_id as two digits (job_id 5 gives
            ' Sample_P05.Xsl). If that file is missing, the method stops before converting.
            s1 = "Sample_P" & Format(job_id, "00") & ".Xsl"
            s2 = xsl_path & "\" & s1
            If Not System.IO.File.Exists(s2) Then
                Call err_200("スタイルシート " & s1 & " が見つかりません", 0) : Exit Sub
            End If
        Else
            s2 = XslFileName
        End If

        Call ExportHtm(fn, s2, new_fn)

    End Sub

    Sub col_191(ByVal datf1() As Single, ByVal datf2(,) As Single, _
                ByVal dati1() As Integer, ByVal dati2() As Integer, _
                ByVal resf(,) As Single, ByVal opt() As Integer, _
                ByVal ud() As Integer, ByVal title As String, _
                ByVal kei_mat() As Integer)
        ' Writes the elements of one record. col_201 reads the same names and attribute IDs back,
        ' so the two must stay in step.
        Dim datf(7) As Single
        Dim datf_t(6) As Single
        Dim i, j As Integer
        Dim s, dsp As String
        Dim id As Integer
        Dim i_shp As Integer
        Dim xy_d(1) As String

        Call PutElement("Name", "", title, 1, 0)
        datf1(14) = datf1(1) : datf1(15) = datf1(0)

        ' Each Place carries Status 1 for an active direction and 0 for a skipped one. A skipped
        ' direction gets no child elements.
        For i = 0 To 1
            If ud(i) >= 0 Then
                id = 1
            Else
                id = 0
            End If
            s = MakeStrProp("Status", CStr(id))
            If i = 0 Then
                s = s & MakeStrProp("Name", "X")
            Else
                s = s & MakeStrProp("Name", "Y")
            End If
            Call PutTagOpen("Place", s, 1)
            If ud(i) >= 0 Then
                Call PutElement("B", "", float_to_int_to_str(datf1(i * 14)), 2, 0)
                Call PutElement("D", "", float_to_int_to_str(datf1(i * 14 + 1)), 2, 0)
                dsp = CStr(dati1(i * 6)) & "-" & bar_d_c(opt(6))
                Call PutElement("主筋", "", dsp, 2, 0)
                dsp = "2-" & bar_d_c(opt(7)) & "@" & CStr(dati1(2))
                Call PutElement("HOOP", "", dsp, 2, 0)
                If opt(4) < 5 Then
                    If i = 0 And opt(4) = 4 Then
                        '強軸側の柱のフレーム芯が片側にある場合
                        id = -1
                        dsp = ""
                    ElseIf i = 1 And opt(4) = 3 Then
                        '弱軸側の柱のフレーム芯が片側にある場合
                        id = -1
                        dsp = ""
                    Else
                        ' The steel ID written is dati2(i), 5 for a built-up T on the one-sided
                        ' side, -1 for the frameless side, and opt(4) + 1 (6 or 7) for the other
                        ' shapes. col_201 maps these IDs back to opt(4).
                        If dati2(i) >= 4 Then i_shp = 15 Else i_shp = dati2(i)
                        If dati2(i) <> 3 Then
                            If dati2(i) < 3 Then
                                Call stl_shp(dati2(2 + i), datf, datf_t)
                            Else
                                For j = 0 To 3
                                    datf(j) = datf2(i, j)
                                Next j
                            End If
                            ' Catalogue or entered dimensions are copied into datf2(i, 4 to 7) of
                            ' the caller's array before prn_stl reads all eight values.
                            For j = 0 To 3
                                datf2(i, 4 + j) = datf(j)
                            Next j
                        Else
                            If opt(4) = 1 And i = 1 Or opt(4) = 2 And i = 0 Then
                                i_shp = 16
                            End If
                        End If
                        For j = 0 To 7
                            datf(j) = datf2(i, j)
                        Next j
                        Call prn_stl(i_shp, datf, -1, dsp)
                        If i_shp = 16 Then
                            id = 5
                        Else
                            id = dati2(i)
                        End If
                    End If
                Else
                    If opt(4) = 5 Then
                        dsp = "□-" & float_to_str(datf2(0, 0), 0) & _
                              "x" & float_to_str(datf2(0, 1), 0) & _
                              "x" & float_to_str(datf2(0, 2), 0)
                        If datf2(0, 3) > 0.01 Then
                            dsp = dsp & "x" & float_to_str(datf2(0, 3), 0)
                        End If
                    Else
                        dsp = "○-" & float_to_str(datf2(0, 0), 0) & _
                              "x" & float_to_str(datf2(0, 1), 0)
                    End If
                    id = opt(4) + 1
                End If
                s = MakeStrProp("ID", CStr(id))
                Call PutElement("鉄骨", s, dsp, 2, 0)

                Call PutElement("NL", "", float_to_int_to_str(resf(i, 0)), 2, 0)
                Call PutElement("ML", "", float_to_int_to_str(resf(i, 3)), 2, 0)
                Call PutElement("QL", "", float_to_int_to_str(resf(i, 5)), 2, 0)
                Call PutElement("sMd-長期", "", float_to_int_to_str(resf(i, 13)), 2, 0)
                Call PutElement("sQd-長期", "", float_to_int_to_str(resf(i, 14)), 2, 0)
                Call PutElement("bM-長期", "", float_to_int_to_str(resf(i, 15)), 2, 0)
                Call num_out_22(resf(i, 31), dsp)
                Call PutElement("検定比bM-長期", "", dsp, 2, 0)
                ' Optional ratios are written only when above 0.01, matching the print layout.
                If resf(i, 34) > 0.01 Then
                    Call PutElement("bQ-長期", "", float_to_int_to_str(resf(i, 14)), 2, 0)
                    Call num_out_22(resf(i, 34), dsp)
                    Call PutElement("検定比bQ-長期", "", dsp, 2, 0)
                End If
                Call PutElement("NE", "", float_to_int_to_str(datf1(i * 14 + 4)), 2, 0)
                Call PutElement("ME", "", float_to_int_to_str(datf1(i * 14 + 6)), 2, 0)
                Call PutElement("QE", "", float_to_int_to_str(datf1(i * 14 + 8)), 2, 0)
                If opt(3) = 0 And datf1(i * 14 + 13) > UNT1 Then
                    Call PutElement("Lf", "", Format(datf1(i * 14 + 13), "###0.00"), 2, 0)
                End If
                If datf1(i * 14 + 11) > UNT1 Then
                    Call PutElement("h", "", Format(datf1(i * 14 + 11), "###0.00"), 2, 0)
                End If

                Call PutElement("NS1", "", float_to_int_to_str(resf(i, 1)), 2, 0)
                Call PutElement("NS2", "", float_to_int_to_str(resf(i, 2)), 2, 0)
                Call PutElement("MS", "", float_to_int_to_str(resf(i, 4)), 2, 0)
                Call PutElement("QS", "", float_to_int_to_str(resf(i, 6)), 2, 0)

                Call PutElement("sMd1-短期", "", float_to_int_to_str(resf(i, 23)), 2, 0)
                Call PutElement("sQd1-短期", "", float_to_int_to_str(resf(i, 24)), 2, 0)
                Call PutElement("bM1-短期", "", float_to_int_to_str(resf(i, 25)), 2, 0)
                Call PutElement("bN1-短期", "", float_to_int_to_str(resf(i, 26)), 2, 0)
                Call num_out_22(resf(i, 32), dsp)
                Call PutElement("検定比bM1-短期", "", dsp, 2, 0)

                Call PutElement("sMd2-短期", "", float_to_int_to_str(resf(i, 27)), 2, 0)
                Call PutElement("sQd2-短期", "", float_to_int_to_str(resf(i, 28)), 2, 0)
                Call PutElement("bM2-短期", "", float_to_int_to_str(resf(i, 29)), 2, 0)
                Call PutElement("bN2-短期", "", float_to_int_to_str(resf(i, 30)), 2, 0)
                Call num_out_22(resf(i, 33), dsp)
                Call PutElement("検定比bM2-短期", "", dsp, 2, 0)
                If resf(i, 35) > 0.01 Then
                    Call PutElement("bQ1-短期", "", float_to_int_to_str(resf(i, 24)), 2, 0)
                    Call num_out_22(resf(i, 35), dsp)
                    Call PutElement("検定比bQ1-短期", "", dsp, 2, 0)
                End If
                If resf(i, 36) > 0.01 Then
                    Call PutElement("bQ2-短期", "", float_to_int_to_str(resf(i, 28)), 2, 0)
                    Call num_out_22(resf(i, 36), dsp)
                    Call PutElement("検定比bQ2-短期", "", dsp, 2, 0)
                End If
                ' The 種別 ID is dati1(6i + 3); col_201 writes it back into the same slot.
                s = MakeStrProp("ID", CStr(dati1(i * 6 + 3)))
                If dati1(i * 6 + 3) = 0 Then
                    xy_d(i) = "中柱"
                Else
                    xy_d(i) = "側柱"
                End If
                Call PutElement("種別", s, xy_d(i), 2, 0)

                Call PutElement("fB", "", float_to_int_to_str(resf(i, 22)), 2, 0)
                Call PutElement("bh", "", float_to_int_to_str(10.0 * resf(i, BH_IND)), 2, 0)
            End If
            Call PutTagClose("Place", 1)
        Next i

        s = MakeStrProp("ID", CStr(opt(5)))
        Call PutElement("鉄骨材料", s, stl_c(opt(5)), 2, 0)
        Call PutElement("Bx", "", float_to_int_to_str(datf1(9)), 1, 0)
        Call PutElement("By", "", float_to_int_to_str(datf1(23)), 1, 0)

        Call PutTagOpen("アンカーボルト", "", 1)
        Call PutElement("Ax", "", float_to_int_to_str(datf1(10)), 2, 0)
        Call PutElement("Ay", "", float_to_int_to_str(datf1(24)), 2, 0)
        Call PutElement("径", "", CStr(opt(9)), 2, 0)
        Call PutElement("本数-X", "", CStr(dati1(1)), 2, 0)
        Call PutElement("本数-Y", "", CStr(dati1(7)), 2, 0)
        s = MakeStrProp("ID", CStr(opt(10)))
        Call PutElement("材料", s, stl_c(opt(10)), 2, 0)
        Call PutTagClose("アンカーボルト", 1)
        Call PutElement("埋込み長さ", "", float_to_int_to_str(datf1(30)), 1, 0)

        s = MakeStrProp("ID", CStr(opt(8)))
        If opt(8) = 0 Then
            dsp = "Fc"
        Else
            dsp = "Lc"
        End If
        Call PutElement("コンクリート材料", s, dsp & float_to_int_to_str(datf1(28)), 1, 0)

        s = MakeStrProp("ID", CStr(kei_mat(opt(6))))
        Call PutElement("主筋材料", s, bar_m_c(kei_mat(opt(6))), 1, 0)
        s = MakeStrProp("ID", CStr(kei_mat(opt(7))))
        Call PutElement("フープ筋材料", s, bar_m_c(kei_mat(opt(7))), 1, 0)

    End Sub

    Function col_200(ByVal datf1() As Single, ByVal datf2(,) As Single, _
                     ByVal dati1() As Integer, ByVal dati2() As Integer, _
                     ByVal resf(,) As Single, ByVal opt() As Integer, _
                     ByVal ud() As Integer, ByVal title As String, _
                     ByVal kei_mat() As Integer) As Integer

        ' Replaces the work file with the records in XmlFileName. FilWrk is first copied to FilTmp
        ' and deleted. Each Record is reset by col_init, parsed by col_201 and stored by col_170
        ' with flag 1 at the next number, so no calculation runs during import.
        Dim cnt As Integer
        Dim reader As XmlTextReader

        cnt = 0
        reader = New XmlTextReader(XmlFileName)
        ' With no resolver, the reader does not fetch external entities or DTDs.
        reader.XmlResolver = Nothing
        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp) : System.IO.File.Delete(FilWrk)
        End If
        Try
            Do While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        Call col_init(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
                        If col_201(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, reader) > 0 Then
                            cnt = cnt + 1
                            Call col_170(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, cnt, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            ' Any exception, including the one col_201 rethrows, resets the count so the backup is
            ' restored below.
            cnt = 0
        End Try
        reader.Close()

        ' When no record was read, the previous work file is restored from FilTmp. The backup is
        ' deleted in every case.
        If cnt = 0 Then Call err_100(80, 0) : If System.IO.File.Exists(FilTmp) Then FileCopy(FilTmp, FilWrk)
        If System.IO.File.Exists(FilTmp) Then System.IO.File.Delete(FilTmp)
        Return cnt
    End Function

    ''' <summary>
    ''' Reads up to the end of the Record element. Returns 1 at the Record end tag, or 0 at the end
    ''' of the stream. A read error is reported and passed on to the caller.
    ''' </summary>
    Private Function col_201(ByRef datf1() As Single, _
                             ByRef datf2(,) As Single, _
                             ByRef dati1() As Integer, _
                             ByRef dati2() As Integer, _
                             ByRef resf(,) As Single, _
                             ByRef opt() As Integer, _
                             ByRef ud() As Integer, _
                             ByRef title As String, _
                             ByRef kei_mat() As Integer, _
                             ByRef reader As XmlTextReader) As Integer

        ' Parses one Record. itm keeps the name of the last opened element, and text is assigned
        ' by that name. xy tracks the open Place (-1 outside one). flag_a makes Ax, Ay, 径, the
        ' counts and 材料 count only inside アンカーボルト. swk_d holds the steel ID per direction.
        Dim itm As String = Nothing
        Dim tstr As String
        Dim i As Integer
        Dim j As Integer
        Dim xy As Integer
        Dim s_datf(7) As Single
        Dim swk_d(1) As Integer
        Dim flag_a As Integer
        Dim cnt As Integer
        Dim d_sp As Integer

        ' swk_d stays -1 for a direction with no steel ID or with ID -1, and this decides opt(4)
        ' at the end.
        xy = -1 : flag_a = 0
        swk_d(0) = -1 : swk_d(1) = -1

        Try
            Do While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    itm = reader.Name
                    Select Case itm
                        Case "Place"
                            tstr = GetStrAttr(reader, "Name")
                            If tstr = "X" Then
                                xy = 0
                            ElseIf tstr = "Y" Then
                                xy = 1
                            Else
                                xy = -1
                            End If
                        Case "鉄骨"
                            If xy <> -1 Then
                                swk_d(xy) = GetIntAttr(reader, "ID")
                            End If
                        Case "種別"
                            If xy <> -1 Then
                                dati1(xy * 6 + 3) = GetIntAttr(reader, "ID")
                            End If
                        Case "鉄骨材料"
                            opt(5) = GetIntAttr(reader, "ID")
                        Case "アンカーボルト"
                            flag_a = 1
                        Case "材料"
                            If flag_a = 1 Then
                                opt(10) = GetIntAttr(reader, "ID")
                            End If
                    End Select
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    tstr = reader.Value
                    Select Case itm
                        Case "Name"
                            title = tstr
                        Case "B"
                            If xy <> -1 Then datf1(xy * 14) = str_to_float(tstr)
                        Case "D"
                            If xy <> -1 Then datf1(xy * 14 + 1) = str_to_float(tstr)
                        Case "主筋"
                            If xy <> -1 Then
                                ' get_bar_data1 fills the count in dati1(6xy) and the size in
                                ' opt(6).
                                Call get_bar_data1(tstr, bar_d_c, 10, dati1(xy * 6), i, opt(6))
                            End If
                        Case "HOOP"
                            If xy <> -1 Then
                                Call get_bar_data2(tstr, bar_d_c, 10, d_sp, opt(7), dati1(2))
                            End If
                        Case "鉄骨"
                            If xy <> -1 And tstr <> "" Then
                                ' For IDs below 6, d_sp gives the type, clamped to 3 for anything
                                ' from 3 up, and i gives the catalogue index. d_sp = 16 is
                                ' recorded as ID 5. Other shapes write their dimensions to row 0
                                ' of datf2.
                                Call get_stl_memb(tstr, d_sp, i, s_datf, 0)
                                If swk_d(xy) < 6 Then
                                    dati2(2 + xy) = i
                                    If d_sp < 3 Then
                                        dati2(xy) = d_sp
                                    Else
                                        dati2(xy) = 3
                                    End If
                                    For j = 0 To 7
                                        datf2(xy, j) = s_datf(j)
                                    Next j
                                    If d_sp = 16 Then
                                        swk_d(xy) = 5
                                    Else
                                        swk_d(xy) = d_sp
                                    End If
                                Else
                                    For j = 0 To 3
                                        datf2(0, j) = s_datf(j)
                                    Next j
                                End If
                            End If
                        Case "NL"
                            If xy <> -1 Then datf1(3 + xy * 14) = str_to_float(tstr)
                        Case "ML"
                            If xy <> -1 Then datf1(5 + xy * 14) = str_to_float(tstr)
                        Case "QL"
                            If xy <> -1 Then datf1(7 + xy * 14) = str_to_float(tstr)
                        Case "NE"
                            If xy <> -1 Then datf1(4 + xy * 14) = str_to_float(tstr)
                        Case "ME"
                            If xy <> -1 Then datf1(6 + xy * 14) = str_to_float(tstr)
                        Case "QE"
                            If xy <> -1 Then datf1(8 + xy * 14) = str_to_float(tstr)
                        Case "Lf"
                            If xy <> -1 Then datf1(13 + xy * 14) = str_to_float(tstr)
                        Case "h"
                            If xy <> -1 Then datf1(11 + xy * 14) = str_to_float(tstr)
                        Case "Bx"
                            datf1(9) = str_to_float(tstr)
                        Case "By"
                            datf1(23) = str_to_float(tstr)
                        Case "Ax"
                            If flag_a = 1 Then datf1(10) = str_to_float(tstr)
                        Case "Ay"
                            If flag_a = 1 Then datf1(24) = str_to_float(tstr)
                        Case "径"
                            If flag_a = 1 Then opt(9) = str_to_int(tstr, 0)
                        Case "本数-X"
                            If flag_a = 1 Then dati1(1) = str_to_int(tstr, 0)
                        Case "本数-Y"
                            If flag_a = 1 Then dati1(7) = str_to_int(tstr, 0)
                        Case "埋込み長さ"
                            datf1(30) = str_to_float(tstr)
                        Case "コンクリート材料"
                            Call get_concrete_data(tstr, opt(8), datf1(28))
                    End Select
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    Select Case reader.Name
                        Case "Place" : xy = -1
                        Case "アンカーボルト" : flag_a = 0
                        Case "Record"
                            ' opt(4) follows from the steel IDs in this order: any 6 gives 5, any
                            ' 7 gives 6, X missing gives 4, Y missing gives 3, X = 5 gives 2, Y =
                            ' 5 gives 1. Otherwise it stays 0 from col_init. For example, IDs 2
                            ' and 5 give 1.
                            If swk_d(0) = 6 Or swk_d(1) = 6 Then
                                opt(4) = 5
                            ElseIf swk_d(0) = 7 Or swk_d(1) = 7 Then
                                opt(4) = 6
                            ElseIf swk_d(0) = -1 Then
                                opt(4) = 4
                            ElseIf swk_d(1) = -1 Then
                                opt(4) = 3
                            ElseIf swk_d(0) = 5 Then
                                opt(4) = 2
                            ElseIf swk_d(1) = 5 Then
                                opt(4) = 1
                            End If
                            cnt = 1
                            GoTo Skip_1
                    End Select
                End If
            Loop
        Catch
            ' The error is reported here and rethrown, so col_200 abandons the whole import.
            Call err_100(81, 0)
            Throw
        End Try
        ' Reached only when the stream ends before the Record end tag.
        Return 0
Skip_1: Return cnt
    End Function

    ' ******************************************************************************************
    '
    '	   Col   PDF
    '
    ' ******************************************************************************************
    Sub col_pdf()
        ' Renders all pages into a PDF. col_180 is called without a Graphics while _pdf is 1, each
        ' nonzero return adds a page, and the counters return to 0 when the loop ends.
        pr_page_count = 1 : pr_data_count = 1
        Call pdf_init()
        ' A layout with no columns or no rows produces nothing.
        If pr_xn = 0 Or pr_yn = 0 Then pr_page_count = 0 : pr_data_count = 0 : Exit Sub

        _pdf = 1
        Do
            pr_data_count = col_180(Nothing)
            If pr_data_count = 0 Then pr_page_count = 0 : Exit Do
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop
        _pdf = 0
        _c1pdf.Save(PdfFileName)

        ' The file is opened only when inf_200 returns 1. A failure to start it shows a message
        ' instead of raising an exception.
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    '****************************************
    Function col_old_data(ByVal datf1() As Single, _
                          ByVal datf2(,) As Single, _
                          ByVal dati1() As Integer, _
                          ByVal dati2() As Integer, _
                          ByVal resf(,) As Single, _
                          ByVal opt() As Integer, _
                          ByVal ud() As Integer, _
                          ByVal title As String, _
                          ByVal kei_mat() As Integer) As Boolean
        ' Returns False as soon as a stored record has opt(4) of 5 or more, and True otherwise,
        ' including when counter is 0.
        Dim i As Integer
        col_old_data = False
        ' The arrays are cloned so col_ref's reads do not overwrite the caller's current record.
        ' The clones hold value types, so they are independent copies.
        datf1 = datf1.Clone() : datf2 = datf2.Clone() : dati1 = dati1.Clone() : dati2 = dati2.Clone()
        resf = resf.Clone() : opt = opt.Clone() : ud = ud.Clone() : kei_mat = kei_mat.Clone()
        For i = 1 To counter
            Call col_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, i)
            If opt(4) >= 5 Then
                Exit Function
            End If
        Next i
        col_old_data = True
    End Function

    Sub load_mat1(ByRef kei_mat() As Integer)
        Dim i As Integer
        Dim MatFrm As System.Windows.Forms.Form
        Dim Dlg1 As frmMat1

        ' kei_mat is passed to the dialog through svi1 and taken back only on OK, so Cancel leaves
        ' it unchanged.
        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next i
        MatFrm = System.Windows.Forms.Form.ActiveForm
        Dlg1 = New frmMat1()
        ' The active form's position is stored in cur_left and cur_top before the dialog opens.
        cur_left = MatFrm.Left : cur_top = MatFrm.Top
        If Dlg1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next i
        End If
        Dlg1.Dispose()

    End Sub


    Sub load_mat2()
        Dim MatFrm As System.Windows.Forms.Form
        Dim Dlg1 As frmMat2

        MatFrm = System.Windows.Forms.Form.ActiveForm
        Dlg1 = New frmMat2()
        cur_left = MatFrm.Left : cur_top = MatFrm.Top
        Call Dlg1.ShowDialog()
        Dlg1.Dispose()

    End Sub


    Sub load_prn_style()
        Dim MatFrm As System.Windows.Forms.Form
        Dim Dlg1 As frmPrnStyle

        MatFrm = System.Windows.Forms.Form.ActiveForm
        Dlg1 = New frmPrnStyle()
        cur_left = MatFrm.Left : cur_top = MatFrm.Top
        Call Dlg1.ShowDialog()
        Dlg1.Dispose()
    End Sub


    Function load_print_data() As Integer
        Dim MatFrm As System.Windows.Forms.Form
        Dim Dlg1 As frmPrnData

        MatFrm = System.Windows.Forms.Form.ActiveForm
        Dlg1 = New frmPrnData()
        cur_left = MatFrm.Left : cur_top = MatFrm.Top
        ' Returns 1 when the dialog closes with OK and 0 otherwise. load_title, load_delete,
        ' load_sort and load_exp_xml follow the same pattern.
        load_print_data = 0
        If Dlg1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If
        Dlg1.Dispose()
    End Function


    Function load_title() As Integer
        Dim MatFrm As System.Windows.Forms.Form
        Dim Dlg1 As frmTitle

        MatFrm = System.Windows.Forms.Form.ActiveForm
        Dlg1 = New frmTitle()
        cur_left = MatFrm.Left : cur_top = MatFrm.Top
        load_title = 0
        If Dlg1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        Dlg1.Dispose()
    End Function


    Function load_delete() As Integer
        Dim MatFrm As System.Windows.Forms.Form
        Dim Dlg1 As frmDelete

        MatFrm = System.Windows.Forms.Form.ActiveForm
        Dlg1 = New frmDelete()
        cur_left = MatFrm.Left : cur_top = MatFrm.Top
        load_delete = 0
        If Dlg1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        Dlg1.Dispose()
    End Function

    Function load_sort() As Integer
        Dim MatFrm As System.Windows.Forms.Form
        Dim Dlg1 As frmSort

        MatFrm = System.Windows.Forms.Form.ActiveForm
        Dlg1 = New frmSort()
        cur_left = MatFrm.Left : cur_top = MatFrm.Top
        load_sort = 0
        If Dlg1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        Dlg1.Dispose()
    End Function

    Function load_exp_xml() As Integer
        Dim MatFrm As System.Windows.Forms.Form
        Dim Dlg1 As frmExpXml

        MatFrm = System.Windows.Forms.Form.ActiveForm
        Dlg1 = New frmExpXml()
        cur_left = MatFrm.Left : cur_top = MatFrm.Top
        load_exp_xml = 0
        If Dlg1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        Dlg1.Dispose()
    End Function
End Module
