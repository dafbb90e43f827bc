''' <summary>
''' Checks a steel column base (column section, anchor bolts, base plate, optional rib plates,
''' concrete) for one or two load cases, and stores, prints, draws, exports and imports the records.
''' base_s_calc runs base_s_150, which converts units, validates the inputs and works out each
''' part's stresses into resf with help from base_s_151 (panel moment tables), base_s_152 (neutral
''' axis and bolt tension) and base_s_153 (plastic moment); a second case reruns it with datf2's
''' loads into resf2. Each record sits at a fixed offset in a binary work file, written by
''' base_s_170 and read back in the same order by base_s_ref, which the printing and export routines
''' call before using a record. dati is both input and output: base_s_150 writes the column sizes
''' and, when zero, the chosen plate thickness into it, and the drawings depend on those values.
''' </summary>
Public Module Base_s
    ''' <summary>
    ''' Upper bounds, not lengths, of the record arrays: datf runs 0..Dn (13 Singles), dati 0..Sn
    ''' (19), resf and resf2 0..Rn (30) and datf2 0..Dn2 (5). Loops throughout run To these values
    ''' inclusively.
    ''' </summary>
    Public Const Dn As Integer = 12
    Public Const Sn As Integer = 18
    Public Const Rn As Integer = 29
    Public Const Dn2 As Integer = 4

    ''' <summary>
    ''' Bounds of the shorter record layout; in this module only RnOld is read, as the end of the
    ''' first block of results that base_s_170 writes and base_s_ref reads.
    ''' </summary>
    Public Const DnOld As Integer = 8
    Public Const SnOld As Integer = 12
    Public Const RnOld As Integer = 23

    ''' <summary>
    ''' MAX_RESF bounds m_dsp, so base_s_dsp can fill slots 0..20 and its max_dsp argument must not
    ''' exceed it.
    ''' </summary>
    Public Const MAX_RESF As Integer = 20
    Public Const MAX_RESF2 As Integer = 16

    ''' <summary>
    ''' Byte sizes of one stored record, used as the stride in (n - 1) * datsize + 1. The
    ''' difference, 140 bytes, is exactly the 5 datf2 and 30 resf2 Singles (4 bytes each) that
    ''' base_s_170 writes last and that base_s_convert appends as zeros when widening old records.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 269
    Private Const DATA_BYTE As Integer = 409

    Public frmMain As frmBase_s

    ''' <summary>
    ''' Per-material steel values indexed by the material number in dati(15): base_s_153 multiplies
    ''' stl_f into the plastic moment, and stl_c supplies the printed and exported name. stl_def and
    ''' stl_def_add fill them, and base_s_150 calls both again before each calculation.
    ''' </summary>
    Public stl_f(8) As Single
    Public stl_40(8) As Single

    Public stl_c(8) As String

    Public blt_r(4) As Single
    Public blt_c(4) As String

    Public stl_mat As Integer

    Public blt_n As Integer
    Public blt_d As Integer
    Public blt_p As Integer
    Public blt_h As Single
    Public htb_mat As Integer

    Public htb_c(2) As String

    Public svf1(3) As Single
    Public svi1(3) As Integer
    Public ind_i(9) As Integer

    ''' <summary>
    ''' Display strings built by base_s_dsp: slots 0..4 hold check ratios, 5..8 plate moments, 9..13
    ''' ultimate moments and shears, 14..16 ultimate ratios, 17 rotational stiffness and 18..20 the
    ''' comparison texts against Mu and Qu.
    ''' </summary>
    Public m_dsp(MAX_RESF) As String

    ''' <summary>
    ''' Shear-strength and combined-tension options, copied from dati(17) and dati(18) at the start
    ''' of each base_s_150 run. base_s_170 stores them packed with dati(16) into one Short.
    ''' </summary>
    Private opt_fs As Integer
    Private opt_ft As Integer

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread. When get_user_info returns
    ''' False the program exits before any window is created; otherwise the main form runs the
    ''' message loop until it closes.
    ''' </summary>
    <STAThread()>
    Sub Main()
        If get_user_info() = False Then
            Application.Exit()
            Exit Sub
        End If

        Application.EnableVisualStyles()
        Application.Run(New frmBase_s)
    End Sub

    ''' <summary>
    ''' Resets module-wide session state: the steel tables, record counter and cursor, the current
    ''' and old record sizes (datsize and datsize_old), the print frame size and the screen scale.
    ''' get_file_name runs last, after those values are set.
    ''' </summary>
    Sub ext_def()
        Call stl_def()
        Call stl_def_add()

        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""

        pr_xw = 98
        pr_yw = 22
        PicScale = 0.64
        MainFormWidth = 756
        MainFormHeight = 520

        Call get_file_name()
    End Sub

    ''' <summary>
    ''' Returns 0 only when the first case fails validation. The second case runs only when the
    ''' absolute values of its axial force, moment and shear add up to more than 0.1, and its
    ''' outcome does not change the return value. Its input is datf with indices 10, 4 and 5
    ''' replaced by datf2(0), (1) and (2), so both cases share all material and geometry. base_s_150
    ''' writes dati(4) when it is 0, so the second case checks the plate thickness the first case
    ''' chose instead of sizing its own.
    ''' </summary>
    Function base_s_calc(ByRef datf() As Single, ByRef dati() As Integer, _
                         ByRef resf() As Single, ByRef addi() As Integer, _
                         ByRef datf2() As Single, ByRef resf2() As Single) As Integer
        If base_s_150(datf, dati, resf, addi) <= 0 Then Return 0

        If Math.Abs(datf2(0)) + Math.Abs(datf2(1)) + Math.Abs(datf2(2)) > 0.1 Then
            Dim datf_tmp(Dn) As Single
            Dim i As Integer
            For i = 0 To Dn
                datf_tmp(i) = datf(i)
                datf_tmp(10) = datf2(0)
                datf_tmp(4) = datf2(1)
                datf_tmp(5) = datf2(2)
            Next
            base_s_150(datf_tmp, dati, resf2, addi)
        End If
        Return 1
    End Function

    ''' <summary>
    ''' Validates and evaluates one load case. It fills resf(0..29) and returns 1, or reports an
    ''' error and returns 0. datf0 is copied before conversion, so the caller's inputs keep their
    ''' input units. dati is changed in place: dati(1) and dati(2) receive the column depth and
    ''' width from addi, and dati(4) receives the required plate thickness when it arrives as 0.
    ''' resf is cleared only after validation passes, so a rejected case leaves the caller's earlier
    ''' results in place.
    ''' </summary>
    Function base_s_150(ByRef datf0() As Single, ByRef dati() As Integer, _
                         ByRef resf() As Single, ByRef addi() As Integer) As Integer
        Dim pc As Single, z_tmp As Single
        Dim AsTk_tmp As Single, Asgm_tmp As Single, b_tmp As Single
        Dim e_tmp As Integer
        Dim kbf(30) As Integer, klf(30) As Integer
        Dim lst(10) As Integer
        Dim a_tmp As Single
        Dim datf(Dn) As Single
        Dim d_tmp As Single, fb_tmp As Single
        Dim n1_tmp As Integer, k_tmp As Integer
        Dim md_tmp As Single, nd_tmp As Single, r_tmp As Single
        Dim xw_tmp(6) As Single
        Dim t_tmp As Single
        Dim n3 As Integer
        Dim v_tmp As Single, w_tmp As Single, x_tmp As Single, y_tmp As Single
        Dim fmin_tmp(3) As Single

        base_s_150 = 0

        Call stl_def()
        Call stl_def_add()
        ' set_young supplies pc, which only the rotational stiffness below uses.
        Call set_young(pc)

        For k_tmp = 0 To Dn
            datf(k_tmp) = datf0(k_tmp)
        Next k_tmp

        opt_fs = dati(17)
        opt_ft = dati(18)

        ' 単位変換
        For k_tmp = 0 To 1
            ' After this block datf(0) and datf(1), the bolt and plate F, pass through kn_to_t and
            ' are divided by 10. datf(2), the concrete strength, is multiplied by 10 (21 becomes
            ' 210). datf(3..5) and datf(10) pass through kn_to_t, and datf(7) and datf(8) become a
            ' tenth of their input. Every later formula assumes these internal values.
            datf(k_tmp) = kn_to_t(datf(k_tmp)) / 10.0
        Next
        datf(2) = 10.0 * datf(2)

        For k_tmp = 3 To 5
            datf(k_tmp) = kn_to_t(datf(k_tmp))
        Next
        datf(6) = kn_to_t(datf(6)) / 10.0
        datf(10) = kn_to_t(datf(10))

        ' From here on moment and shear are magnitudes; the sign of datf(4) and datf(5) never
        ' affects the check.
        datf(4) = Math.Abs(datf(4))
        datf(5) = Math.Abs(datf(5))
        datf(7) = 0.1 * datf(7)
        datf(8) = 0.1 * datf(8)

        n1_tmp = 0

        ' n3 is 0 for bolt layouts 0..2 and 1 for 3..5. Printing labels the first group as H
        ' columns and the second as box columns, and the drawings put bolts on two faces for the
        ' first group and on all four for the second.
        n3 = dati(0) \ 3

        ' first check
        If datf(0) < 0.001F Or datf(1) < 0.001F Then
            n1_tmp = 1
        ElseIf datf(2) < 0.001F Then
            n1_tmp = 2
        ElseIf addi(0) = 0 Then
            n1_tmp = 3
        ElseIf dati(3) = 0 Then
            n1_tmp = 4
        ElseIf dati(5) = 0 Then
            n1_tmp = 5
        ElseIf dati(7) = 0 Then
            n1_tmp = 6
        ElseIf dati(0) < 3 And (addi(1) = 0 Or dati(6) = 0) Then
            n1_tmp = 7
        ElseIf dati(9) = 1 And (dati(10) = 0 Or dati(11) = 0) Then
            n1_tmp = 8
        ElseIf addi(0) >= dati(5) Then
            n1_tmp = 9
        ElseIf (dati(5) - addi(0)) / 2.0 <= dati(7) Then
            n1_tmp = 10
        ElseIf dati(13) = 1 Then
            If datf(9) < 0.999F Then
                n1_tmp = 11
            ElseIf dati(14) = 1 Then
                If dati(16) = 0 And datf(11) < 0.999F Then
                    n1_tmp = 12
                End If
            ElseIf datf(12) < 0.1 Then
                n1_tmp = 13
            End If
            If n3 = 0 Then
                If addi(2) = 0 Or addi(3) = 0 Then
                    n1_tmp = 14
                End If
            Else
                If addi(1) = 0 Then
                    n1_tmp = 14
                End If
            End If
        End If
        ' Single missing or invalid items go to err_300; err_400 receives the two items whose
        ' relation failed.
        If n1_tmp > 0 Then
            Select Case n1_tmp
                Case 1
                    Call err_300("ft")
                Case 2
                    Call err_300("コンクリート強度")
                Case 3
                    Call err_300("sd")
                Case 4
                    Call err_300("アンカーボルトの径")
                Case 5
                    Call err_300("D")
                Case 6
                    Call err_300("a")
                Case 7
                    Call err_400("sb", "B")
                Case 8
                    Call err_300("リブプレートの形状")
                Case 9
                    Call err_400("sd", "D")
                Case 10
                    Call err_400("sd", "a")
                Case 11
                    Call err_300("終局時の応力割増し")
                Case 12
                    Call err_300("塑性モーメント割増し")
                Case 13
                    Call err_300("ねじ部の断面積")
                Case 14
                    Call err_300("鉄骨形状")
            End Select
            Exit Function
        End If

        w_tmp = 0.0
        x_tmp = 1.0

        ' モーメント係数
        kbf(0) = 2900
        ' Moment coefficient tables for base_s_151, indexed by side ratio in steps of 0.1 starting
        ' at 1.0. kbf and klf have 31 entries, covering ratios 1.0 to 4.0, and lst has 11,
        ' covering 1.0 to 2.0. base_s_151 multiplies the interpolated value by 0.0001, so 2900
        ' acts as 0.29.
        kbf(1) = 3143
        kbf(2) = 3357 : kbf(3) = 3357 : kbf(4) = 3743 : kbf(5) = 3871
        kbf(6) = 4028 : kbf(7) = 4143 : kbf(8) = 4250 : kbf(9) = 4328
        kbf(10) = 4400 : kbf(11) = 4457 : kbf(12) = 4514 : kbf(13) = 4557
        kbf(14) = 4600
        kbf(15) = 4628 : kbf(16) = 4657 : kbf(17) = 4700 : kbf(18) = 4714
        kbf(19) = 4728 : kbf(20) = 4757 : kbf(21) = 4771 : kbf(22) = 4786
        kbf(23) = 4807 : kbf(24) = 4814 : kbf(25) = 4828 : kbf(26) = 4843
        kbf(27) = 4857 : kbf(28) = 4871 : kbf(29) = 4878 : kbf(30) = 4900

        klf(0) = 850
        klf(1) = 1014 : klf(2) = 1200 : klf(3) = 1428 : klf(4) = 1664
        klf(5) = 1886 : klf(6) = 2078 : klf(7) = 2264 : klf(8) = 2436
        klf(9) = 2600 : klf(10) = 2786 : klf(11) = 2914 : klf(12) = 3057
        klf(13) = 3186 : klf(14) = 3300 : klf(15) = 3443 : klf(16) = 3550
        klf(17) = 3650 : klf(18) = 3750 : klf(19) = 3843 : klf(20) = 3928
        klf(21) = 4000 : klf(22) = 4078 : klf(23) = 4143 : klf(24) = 4214
        klf(25) = 4264 : klf(26) = 4300 : klf(27) = 4336 : klf(28) = 4364
        klf(29) = 4400 : klf(30) = 4428

        ' lst is consulted only by the third-panel branch where the overhang v is not less than
        ' the panel length y. Its 11 entries match the 1.95 switch there.
        lst(0) = 850
        lst(1) = 848 : lst(2) = 846 : lst(3) = 843 : lst(4) = 841
        lst(5) = 839 : lst(6) = 837 : lst(7) = 835 : lst(8) = 832
        lst(9) = 830 : lst(10) = 828

        ' Clearing comes after validation, so any index the branches below do not reach (ribs,
        ' shear method, ultimate check) reads 0 for this case.
        For k_tmp = 0 To Rn
            resf(k_tmp) = 0.0
        Next k_tmp
        ' These writes go back to the caller's dati and are stored with the record; base_s_shape
        ' and base_s_182 need dati(1) and dati(2) to draw the column. For a box the width repeats
        ' the depth.
        dati(1) = addi(0)
        If n3 = 0 Then
            dati(2) = addi(1)
        Else
            dati(2) = addi(0)
        End If
        ' Plate depth D, plate width B (equal to D for layouts 3..5) and bolt edge distance, each
        ' being the stored integer divided by 10.
        a_tmp = dati(5) / 10.0
        If dati(0) < 3 Then
            b_tmp = dati(6) / 10.0
        Else
            b_tmp = a_tmp
        End If
        d_tmp = dati(7) / 10.0

        ' The design axial force is datf(3) + datf(10), exported as NL and NE. base_s_152 treats a
        ' positive value as compression.
        nd_tmp = datf(3) + datf(10)
        md_tmp = datf(4)

        '*********************************************************
        '     アンカーボルト
        '*********************************************************
        w_tmp = dati(3) / 10.0
        ' Asgm is the bolt area on one tension side: 2 + dati(0) Mod 3 gives 2, 3 or 4 bolts. AsTk
        ' is the total bolt area. Doubling covers two faces, and layouts 4 and 5 scale 6 to 8 and
        ' 8 to 12 bolts because their patterns add bolts on the other two faces; layout 3 keeps
        ' its 4 corner bolts. For diameter 20, w is 2.0 and one bolt is 3.14, so layout 1 gives
        ' Asgm = 9.42.
        Asgm_tmp = (2 + dati(0) Mod 3) * CSng(Math.PI) * w_tmp * w_tmp / 4.0
        AsTk_tmp = 2.0 * Asgm_tmp
        If dati(0) = 4 Then
            AsTk_tmp = AsTk_tmp * 8.0 / 6.0
        ElseIf dati(0) = 5 Then
            AsTk_tmp = AsTk_tmp * 12.0 / 8.0
        End If

        ' base_s_152 supplies eccentricity, neutral axis, concrete edge stress, bolt tension and
        ' Asgm to resf(0..6).
        Call base_s_152(dati, xw_tmp, nd_tmp, md_tmp, Asgm_tmp)
        For k_tmp = 0 To 6
            resf(k_tmp) = xw_tmp(k_tmp)
        Next

        ' The allowable concrete stress is two thirds of the scaled strength. Fc 21 becomes 210
        ' and then 140, which base_s_181 prints as 14.0 after its 0.1 factor.
        resf(3) = datf(2) * 2.0 / 3.0

        ' 応力度
        resf(4) = resf(2) / resf(3)
        ' resf(23) is the allowable bolt tension stress, 0.75 of F. The combined-tension option
        ' below may lower it and recompute resf(8).
        resf(23) = 0.75 * datf(0)
        ' 検定比
        resf(7) = resf(5) / resf(6)
        resf(8) = resf(7) / resf(23)

        ' 回転剛性
        If addi(5) > 0 Then
            ' The lever arm is half the plate depth, minus the edge distance, plus half the column
            ' depth (0.05 times the stored depth equals half of it after the /10 scaling). The
            ' stiffness is pc·Asgm·y²/(0.2·L) divided by 100000. Without a bolt length in addi(5)
            ' it is skipped and resf(29) stays 0.
            y_tmp = 0.5 * a_tmp - d_tmp + 0.05 * dati(1)
            resf(29) = pc * Asgm_tmp * y_tmp * y_tmp / (0.2 * addi(5))
            resf(29) = resf(29) / 100000.0
        End If

        ' ベースプレート
        t_tmp = resf(2) / 1000.0
        ' t_tmp undoes base_s_152's factor of 1000 to give the bearing pressure used as a uniform
        ' load. v is the plate overhang beyond the column face in the D direction: D 500 with
        ' depth 300 gives (50 - 30) / 2 = 10.
        v_tmp = (a_tmp - dati(1) / 10.0) / 2.0
        e_tmp = dati(0)
        ' Layout 3 with a rib offset g behaves like layout 4 for panel shapes. From here on e_tmp,
        ' not dati(0), decides which panels exist, here and in the rib section.
        If e_tmp = 3 And dati(8) > 0 Then
            e_tmp += 1
        End If
        ' Without ribs the overhang is a simple cantilever strip, and resf(10) and resf(11) stay
        ' 0.
        If dati(9) = 0 Then
            resf(9) = t_tmp * v_tmp * v_tmp / 2.0
        Else
            ' With ribs, y is the panel length along the plate edge. It is half of B when e_tmp
            ' Mod 3 is 0; otherwise it is the distance (a + g)/10 from the edge to the first rib.
            ' w and x become the short and long panel sides, and both equal y when e_tmp is above
            ' 3.
            If e_tmp Mod 3 = 0 Then
                y_tmp = b_tmp / 2.0
            Else
                y_tmp = (dati(7) + dati(8)) / 10.0
            End If
            If e_tmp > 3 Then
                w_tmp = y_tmp
                x_tmp = y_tmp
            ElseIf v_tmp < y_tmp Then
                w_tmp = v_tmp
                x_tmp = y_tmp
            Else
                w_tmp = y_tmp
                x_tmp = v_tmp
            End If
            ' From a side ratio of 4.0 on the panel is taken as a cantilever, M = t·w²/2, instead
            ' of using the table.
            If x_tmp / w_tmp >= 4.0 Then
                z_tmp = t_tmp * w_tmp * w_tmp / 2.0
            Else
                ' base_s_151 needs a ratio x/w of at least 1.0. The branches above make w the
                ' shorter side, and the 4.0 switch keeps the index within the 31-entry kbf table.
                Call base_s_151(w_tmp, x_tmp, t_tmp, kbf, z_tmp)
            End If
            resf(10) = z_tmp
            ' A third panel exists only when a rib sits off the plate centre line. For e_tmp Mod 3
            ' = 1 its length is B minus the two end panels; for Mod 3 = 2 it is half of that,
            ' because a central rib splits it. A length that is not positive means the edge panels
            ' already span B, and the shape is rejected.
            If e_tmp Mod 3 <> 0 Then
                If e_tmp Mod 3 = 1 Then
                    y_tmp = b_tmp - 2.0 * y_tmp
                Else
                    y_tmp = (b_tmp - 2.0 * y_tmp) / 2.0
                End If
                If y_tmp < 0.001F Then
                    Call err_200("ベースプレートの形状に誤りがあります", 0)
                    Exit Function
                End If
                ' Each branch keeps the ratio inside its table. Above 3.95 the klf branch falls
                ' back to a cantilever over v, and above 1.95 the lst branch falls back to
                ' t·y²/12. At 3.95 the index is 29 and at 1.95 it is 9, the last pair each table
                ' holds.
                If v_tmp < y_tmp Then
                    If y_tmp / v_tmp > 3.95 Then
                        z_tmp = t_tmp * v_tmp * v_tmp / 2.0
                    Else
                        Call base_s_151(v_tmp, y_tmp, t_tmp, klf, z_tmp)
                    End If
                    resf(11) = z_tmp
                Else
                    If v_tmp / y_tmp > 1.95 Then
                        z_tmp = t_tmp * y_tmp * y_tmp / 12.0
                    Else
                        Call base_s_151(y_tmp, v_tmp, t_tmp, lst, z_tmp)
                    End If
                    resf(11) = z_tmp
                End If
            End If
        End If

        ' Tension-side moment about the column face. The bolt line sits w = v - a/10 from the
        ' face, the total tension is shared by the bolts on that side, and resf(13) = 2w is the
        ' effective width. With v = 10 and a = 50, w is 5 and the width is 10.
        If resf(5) > 0.001F Then
            w_tmp = v_tmp - dati(7) / 10.0
            resf(12) = w_tmp * resf(5) / (2 + dati(0) Mod 3)
            resf(13) = 2.0 * w_tmp
        End If

        ' fb
        fb_tmp = 1.5 * datf(1) / 1.3
        ' The allowable plate bending stress is 1.5F/1.3, the same value base_s_181 prints as fb.
        resf(15) = fb_tmp
        ' When no plate thickness is given, each moment yields a required thickness from σ =
        ' 6M/t², per unit width, with the tension-side moment spread over resf(13). The largest is
        ' stored as CInt(10t + 1): 1.83 becomes CInt(19.3) = 19, so the stored thickness always
        ' exceeds the requirement.
        If dati(4) = 0 Then
            For k_tmp = 0 To 3
                If k_tmp < 3 Then
                    fmin_tmp(k_tmp) = Math.Sqrt(6.0 * resf(9 + k_tmp) / fb_tmp)
                ElseIf resf(13) > 0.001F Then
                    fmin_tmp(k_tmp) = Math.Sqrt(6.0 * resf(9 + k_tmp) / (resf(13) * fb_tmp))
                Else
                    fmin_tmp(k_tmp) = 0
                End If
            Next
            w_tmp = 0.0
            For k_tmp = 0 To 3
                If fmin_tmp(k_tmp) > w_tmp Then
                    w_tmp = fmin_tmp(k_tmp)
                End If
            Next
            dati(4) = CInt(10.0 * w_tmp + 1.0)
        End If
        ' The stresses use the final thickness, whether given or just chosen, with section modulus
        ' t²/6 per unit width. resf(14) takes the largest stress and resf(16) its ratio to fb.
        w_tmp = dati(4) / 10.0
        w_tmp = w_tmp * w_tmp / 6.0

        For k_tmp = 0 To 3
            If k_tmp < 3 Then
                fmin_tmp(k_tmp) = resf(9 + k_tmp) / w_tmp
            ElseIf resf(13) > 0.001F Then
                fmin_tmp(k_tmp) = resf(9 + k_tmp) / (w_tmp * resf(13))
            Else
                fmin_tmp(k_tmp) = 0
            End If
        Next k_tmp

        w_tmp = 0.0
        For k_tmp = 0 To 3
            If fmin_tmp(k_tmp) > w_tmp Then
                w_tmp = fmin_tmp(k_tmp)
            End If
        Next k_tmp
        resf(14) = w_tmp
        resf(16) = w_tmp / fb_tmp

        ' リブプレート
        If dati(9) > 0 Then
            ' Rib shear is the bearing pressure times a tributary width w times the overhang v. w
            ' is half of B for central ribs; for edge ribs it depends on the rib position x = (a +
            ' g)/10. The shear stress divides by the rib section t·h/100 and is compared with F/√3
            ' (1.73205) of the plate F.
            x_tmp = (dati(7) + dati(8)) / 10.0
            If e_tmp Mod 3 = 0 Then
                w_tmp = b_tmp / 2.0
            ElseIf e_tmp Mod 3 = 1 Then
                w_tmp = b_tmp / 2.0 - x_tmp / 2.0
            Else
                y_tmp = b_tmp / 2.0 - x_tmp
                If y_tmp > x_tmp Then
                    w_tmp = (x_tmp + y_tmp) / 2.0
                Else
                    w_tmp = y_tmp
                End If
            End If
            z_tmp = dati(10) * dati(11) / 100.0
            resf(17) = t_tmp * w_tmp * v_tmp
            resf(18) = resf(17) / z_tmp
            resf(19) = datf(1) / 1.73205
            resf(20) = resf(18) / resf(19)
        End If

        ' せん断耐力
        nd_tmp = datf(3) + datf(10)
        ' dati(12) selects the shear resistance. 0 uses friction, 0.4·(N + bolt tension), and only
        ' under compression. 1 uses bolt shear. Any other value uses the embedded column, and only
        ' when its width exceeds B and its depth exceeds 6. When nothing applies resf(21) stays 0
        ' and the ratio below becomes 99.99.
        If dati(12) = 0 Then
            ' ベースプレート下面の摩擦
            If nd_tmp > 0.0 Then
                resf(21) = 0.4 * (nd_tmp + xw_tmp(5))
            End If
        ElseIf dati(12) = 1 Then
            ' アンカーボルトのせん断
            If opt_fs = 0 Then
                w_tmp = datf(6)
            Else
                w_tmp = 0.25 * datf(0)
            End If
            ' Bolt shear capacity uses the total area AsTk. The allowable shear is datf(6) (175 by
            ' default, converted like the forces), or a quarter of bolt F when opt_fs is set.
            resf(21) = 0.75 * AsTk_tmp * w_tmp
            If opt_ft = 1 Then
                ' With opt_ft = 1 the allowable tension is reduced for shear, to 1.4ft - 1.6τ with
                ' τ = |Q|/(2·Asgm), and it is never raised above 0.75F. The bolt ratio resf(8) is
                ' recomputed with the lower value.
                w_tmp = 1.4 * resf(23) - 1.6 * Math.Abs(datf(5)) / (2.0 * resf(6))
                If w_tmp < resf(23) Then
                    resf(23) = w_tmp
                    resf(8) = resf(7) / resf(23)
                End If
            End If

        ElseIf datf(7) > b_tmp And datf(8) > 6.0 Then
            ' 根巻き柱のせん断抵抗
            w_tmp = (datf(8) - 6.0) * 7.0 / 8.0
            ' Embedded-column resistance. The effective depth is (datf(8) - 6)·7/8, the concrete
            ' term is min(Fc/30, 4.9 + Fc/100) × 1.5 on the scaled strength, and the width is
            ' datf(7) - B. For Fc 21 (210 internally) both limits give 7.0, so the factor is 10.5.
            x_tmp = datf(2) / 30.0
            If x_tmp > 4.9 + datf(2) / 100.0 Then
                x_tmp = 4.9 + datf(2) / 100.0
            End If
            x_tmp = 1.5 * x_tmp
            y_tmp = datf(7) - b_tmp
            resf(21) = 0.004 * y_tmp * w_tmp * x_tmp
        End If
        ' resf(22) is |Q| / R. 99.99 marks a case with no resistance, so it shows as failing
        ' instead of dividing by zero.
        If resf(21) > 0.001F Then
            resf(22) = Math.Abs(datf(5)) / resf(21)
        Else
            resf(22) = 99.99
        End If

        ' 終局耐力
        If dati(13) <> 0 Then
            If dati(14) = 1 Then   '伸び能力あり
                ' N here is NL + γ·NE with γ = datf(9). w is the concrete capacity
                ' 0.85·B·D·Fc/1000, x the yield force of the tension-side bolts Asgm·F, y half the
                ' distance between bolt lines, and z the bolt shear yield x/√3. Three ranges of N,
                ' running from w down to -2x, give Mu in resf(24), friction in resf(26) and bolt
                ' shear in resf(27). Outside those ranges all three stay 0.
                nd_tmp = datf(3) + datf(9) * datf(10)
                w_tmp = 0.85 * b_tmp * a_tmp * datf(2) / 1000.0
                x_tmp = resf(6) * datf(0)
                y_tmp = (a_tmp - 2.0 * d_tmp) / 2.0
                z_tmp = x_tmp / 1.73205
                If w_tmp >= nd_tmp And nd_tmp > w_tmp - x_tmp Then
                    If Math.Abs(datf(3)) > 0.001F Then
                        ' Mu in this range divides by datf(3); when |datf(3)| is at most 0.001,
                        ' resf(24) stays 0.
                        resf(24) = nd_tmp * y_tmp * (w_tmp / datf(3) - 1.0)
                    End If
                    resf(26) = 0.5 * nd_tmp
                    resf(27) = 2.0 * z_tmp
                ElseIf w_tmp - x_tmp >= nd_tmp And nd_tmp > -x_tmp Then
                    resf(24) = x_tmp * y_tmp + (nd_tmp + x_tmp) * a_tmp / 2.0 * (1 - (nd_tmp + x_tmp) / w_tmp)
                    resf(26) = 0.5 * (nd_tmp + x_tmp)
                    If resf(26) > 0.5 * (w_tmp - x_tmp) Then
                        resf(26) = 0.5 * (w_tmp - x_tmp)
                    End If
                    ' r is the tension the bolts still carry, capped at x. The bolt shear capacity
                    ' z(1 + √(1 - (r/x)²)) falls from 2z at r = 0 to z at r = x.
                    r_tmp = w_tmp - x_tmp - nd_tmp
                    If r_tmp > x_tmp Then
                        r_tmp = x_tmp
                    End If
                    resf(27) = z_tmp * (1.0 + Math.Sqrt(1.0 - r_tmp / x_tmp * (r_tmp / x_tmp)))
                ElseIf -x_tmp >= nd_tmp And nd_tmp > -2.0 * x_tmp Then
                    resf(24) = (nd_tmp + 2.0 * x_tmp) * y_tmp
                    resf(26) = 0
                    ' Here the bolts carry -x - N, which lies between 0 and x, so the shear
                    ' capacity falls from z towards 0 and no friction is counted.
                    r_tmp = -x_tmp - nd_tmp
                    resf(27) = z_tmp * Math.Sqrt(1.0 - r_tmp / x_tmp * (r_tmp / x_tmp))
                End If
                ' Qu is the larger of friction and bolt shear. resf(24) is divided by 100 and Mp
                ' from base_s_153 is scaled by 0.01, so base_s_dsp and base_s_183 compare resf(24)
                ' with α·resf(28) directly.
                If resf(26) > resf(27) Then
                    resf(25) = resf(26)
                Else
                    resf(25) = resf(27)
                End If
                resf(24) = resf(24) / 100.0
                resf(28) = 0.01 * base_s_153(n3, addi, dati(15), nd_tmp)
            Else
                ' Without elongation capacity the elastic analysis is repeated with N = NL + γ·NE
                ' and M = γ·MS. resf(24) is the concrete edge stress, resf(25) the bolt tension,
                ' and resf(26) that tension per bolt over the threaded area datf(12). xw_tmp is
                ' reused, but resf(0..6) were copied from it earlier.
                nd_tmp = datf(3) + datf(9) * datf(10)
                md_tmp = datf(9) * datf(4)
                Call base_s_152(dati, xw_tmp, nd_tmp, md_tmp, Asgm_tmp)
                resf(24) = xw_tmp(2)
                resf(25) = xw_tmp(5)
                resf(26) = xw_tmp(5) / ((2 + dati(0) Mod 3) * datf(12))
                nd_tmp = datf(3) + datf(9) * datf(10)
                If dati(12) = 0 Then
                    If nd_tmp > 0.0 Then
                        resf(27) = 0.4 * (nd_tmp + xw_tmp(5))
                    End If
                ElseIf dati(12) = 1 Then
                    If opt_fs = 0 Then
                        w_tmp = datf(6)
                    Else
                        w_tmp = 0.25 * datf(0)
                    End If
                    ' Bolt shear here uses the threaded area, 2 × bolts per side × datf(12),
                    ' scaled for layouts 4 and 5 as AsTk is above, and without the 0.75 factor of
                    ' the allowable check.
                    AsTk_tmp = 2.0 * (2 + dati(0) Mod 3) * datf(12)
                    If dati(0) = 4 Then
                        AsTk_tmp = AsTk_tmp * 8.0 / 6.0
                    ElseIf dati(0) = 5 Then
                        AsTk_tmp = AsTk_tmp * 12.0 / 8.0
                    End If
                    resf(27) = AsTk_tmp * w_tmp
                ElseIf datf(7) > b_tmp And datf(8) > 6.0 Then
                    w_tmp = (datf(8) - 6.0) * 7.0 / 8.0
                    x_tmp = datf(2) / 30.0
                    If x_tmp > 4.9 + datf(2) / 100.0 Then
                        x_tmp = 4.9 + datf(2) / 100.0
                    End If
                    x_tmp = 1.5 * x_tmp
                    y_tmp = datf(7) - b_tmp
                    resf(27) = 0.004 * y_tmp * w_tmp * x_tmp
                End If
            End If
        End If

        base_s_150 = 1

    End Function

    ''' <summary>
    ''' Interpolates a panel moment coefficient from table c by the side ratio ly/lx and returns m =
    ''' 0.0001·p·w·lx². The ratio is truncated to hundredths in iw. Its tens digit picks the pair
    ''' c(j), c(j+1) with j = iw \ 10 - 10, and its last digit gives the fraction between them. For
    ''' ly/lx = 1.37: iw = 137, j = 3, mfr = 0.7, so with kbf p = 3357 + 0.7 × (3743 - 3357) =
    ''' 3627.2. Callers must keep ly ≥ lx, since a smaller ratio makes j negative.
    ''' </summary>
    Private Sub base_s_151(ByVal lx As Single, ByVal ly As Single, _
                            ByVal w As Single, ByVal c() As Integer, _
                            ByRef m As Single)
        'モーメント係数補間
        Dim iw As Integer, j As Integer
        Dim p As Single, mfr As Single
        Dim mf1 As Single, mf2 As Single

        iw = Int(100.0 * (ly / lx))
        j = iw \ 10 - 10

        '係数＝0
        If c(j) = 0 And c(j + 1) = 0 Then
            m = 0
            Exit Sub
        End If

        'モーメント係数
        mf1 = c(j)
        mf2 = c(j + 1)
        mfr = (iw Mod 10) / 10
        p = mf1 + (mf2 - mf1) * mfr

        'モーメント　計算
        m = 0.0001 * p * w * lx * lx

    End Sub

    ''' <summary>
    ''' Elastic analysis of the plate under axial force nd and moment md. resw(0) gets the
    ''' eccentricity 100·|md/nd| (left 0 when nd is near 0), resw(1) the neutral axis depth, resw(2)
    ''' the concrete edge stress times 1000, resw(5) the bolt tension and resw(6) the bolt area
    ''' passed in. Under compression the eccentricity selects full bearing, partial bearing with
    ''' slack bolts, or a bisected neutral axis with tensioned bolts. Otherwise the plate is treated
    ''' as bending plus uniform tension.
    ''' </summary>
    Sub base_s_152(ByVal dati() As Integer, ByRef resw() As Single, _
                    ByVal nd As Single, ByVal md As Single, ByVal at As Single)
        Dim a As Single, e As Single, c As Single, ecc As Single
        Dim i_tmp As Integer

        ' Output datas
        ' 0 : 偏心距離 e
        ' 1 : 中立軸位置 xn
        ' 2 : コンクリートの圧縮縁応力度
        ' 5 : アンカーボルトの引張力

        For i_tmp = 0 To 6
            resw(i_tmp) = 0.0
        Next i_tmp

        If Math.Abs(nd) > 0.001F Then
            resw(0) = 100.0 * Math.Abs(md / nd)
            ecc = resw(0)
        End If

        e = dati(5) / 10.0
        If dati(0) < 3 Then
            a = dati(6) / 10.0
        Else
            a = e
        End If
        c = dati(7) / 10.0

        resw(6) = at

        Dim a_tmp As Single, b_tmp As Single, d_tmp As Single, c_tmp As Single
        Dim e_tmp As Single, f_tmp As Single
        If nd > 0.001F Then

            ' Within the kern (e ≤ D/6) the whole plate bears, σ = N(1 + 6e/D)/(B·D). Up to D/6 +
            ' c/3 the bearing is triangular and the bolts stay slack, σ = 2N / (3B(D/2 - e)),
            ' leaving resw(1) and resw(5) at 0.
            If resw(0) <= e / 6.0 Then
                resw(2) = nd * (1.0 + 6.0 * resw(0) / e) / (a * e)

            ElseIf resw(0) <= e / 6.0 + c / 3.0 Then
                resw(2) = 2.0 * nd / (3.0 * a * (e / 2.0 - resw(0)))

            Else
                ' Bisection for xn on [0, D]. The bracket halves until it is narrower than 0.1,
                ' and the upper end moves down whenever the cubic is positive. For D = 50 it
                ' shrinks from 50 to 0.098 in nine steps, and xn is the last midpoint tried. The
                ' result is a root only when the cubic changes sign once on that range.
                a_tmp = 0
                b_tmp = e
                Do
                    If (b_tmp - a_tmp) < 0.1 Then
                        Exit Do
                    End If
                    c_tmp = (a_tmp + b_tmp) / 2.0
                    d_tmp = c_tmp * c_tmp * c_tmp + 3.0 * (ecc - e / 2.0) * c_tmp * c_tmp _
                        - 90.0 * at * (ecc + e / 2.0 - c) * (e - c - c_tmp) / a
                    If d_tmp > 0.0 Then
                        b_tmp = c_tmp
                    Else
                        a_tmp = c_tmp
                    End If
                Loop
                resw(1) = c_tmp

                ' σc and T follow from moment balance, with the compression resultant at xn/3 from
                ' the edge. Both use the lever arm D - c - xn/3 to the bolt line.
                resw(2) = 2.0 * nd * (resw(0) + e / 2.0 - c)
                resw(2) = resw(2) / (a * resw(1) * (e - c - resw(1) / 3.0))

                resw(5) = nd * (resw(0) - e / 2.0 + resw(1) / 3.0)
                resw(5) = resw(5) / (e - c - resw(1) / 3.0)

            End If

            ' Callers undo this factor of 1000; base_s_150 divides by 1000 to get the plate
            ' pressure.
            resw(2) = 1000.0 * resw(2)

        Else
            ' With nd at most 0.001, the concrete bears only where the bending stress 6|M|/(B·D²)
            ' exceeds the uniform tension -N/(B·D); otherwise resw(2) stays 0. The bolt tension is
            ' half the pull plus the moment over the bolt-line distance D - 2c.
            e_tmp = -nd / (a * e)
            f_tmp = 100.0 * Math.Abs(md) * 6.0 / (a * e * e)
            If f_tmp > e_tmp Then
                resw(2) = 1000.0 * (f_tmp - e_tmp)
            End If

            ' positive = tension
            resw(5) = -nd / 2.0 + 100.0 * Math.Abs(md) / (e - 2.0 * c)
        End If

    End Sub

    ''' <summary>
    ''' Plastic moment of the column for the ultimate check, reduced for axial force. shape 0 reads
    ''' addi as an H section (depth, flange width, web, flange, plus a term from addi(4)); otherwise
    ''' it reads a square box with side addi(0), wall addi(1) and an optional addi(2) correction.
    ''' With Ny = A·F from stl_f(mat), Mp is 0 when N exceeds Ny, the full F·Z while N/Ny is at most
    ''' half the web's share of the area, and 1.14(1 - N/Ny)F·Z beyond that. Tension (negative N)
    ''' always gives the full value.
    ''' </summary>
    Private Function base_s_153(ByVal shape As Integer, _
                        ByVal addi() As Integer, ByVal mat As Integer, _
                        ByVal nd As Single) As Single

        Dim a_tmp As Single, b_tmp As Single, c_tmp As Single
        Dim d_tmp As Single, e_tmp As Single, f_tmp As Single
        Dim g_tmp As Single, h_tmp As Single, i_tmp As Single

        If shape = 0 Then
            'H Steel
            a_tmp = 0.1 * addi(0)
            b_tmp = 0.1 * addi(1)
            c_tmp = 0.1 * addi(2)
            d_tmp = 0.1 * addi(3)
            e_tmp = 0.1 * addi(4)

            f_tmp = a_tmp - 2.0 * d_tmp
            g_tmp = b_tmp * d_tmp * (a_tmp - d_tmp) + f_tmp * f_tmp * c_tmp / 4.0 _
                     + 0.4292 * e_tmp * e_tmp * (f_tmp - 0.4467 * e_tmp)

            f_tmp = 2 * b_tmp * d_tmp + c_tmp * (a_tmp - 2.0 * d_tmp)
            h_tmp = f_tmp * stl_f(mat)
            If nd > h_tmp Then
                base_s_153 = 0.0
            ElseIf nd / h_tmp <= c_tmp * (a_tmp - 2 * d_tmp) / (2 * f_tmp) Then
                base_s_153 = stl_f(mat) * g_tmp
            Else
                base_s_153 = stl_f(mat) * g_tmp * 1.14 * (1.0 - nd / h_tmp)
            End If

        Else
            'Box
            b_tmp = 0.1 * addi(0)
            ' The box is taken as square: both outer sides come from addi(0) and both wall
            ' thicknesses from addi(1).
            a_tmp = 0.1 * addi(0)
            d_tmp = 0.1 * addi(1)
            e_tmp = 0.1 * addi(1)
            f_tmp = 0.1 * addi(2)

            g_tmp = a_tmp * b_tmp * b_tmp / 4.0
            h_tmp = (a_tmp - 2.0 * d_tmp) * (b_tmp - 2.0 * e_tmp) * (b_tmp - 2.0 * e_tmp) / 4.0

            If addi(2) > 0 Then
                g_tmp = g_tmp - 0.4292 * f_tmp * f_tmp * (b_tmp - 0.4467 * f_tmp)
                h_tmp = h_tmp - 0.4292 * (f_tmp - e_tmp) * (f_tmp - e_tmp) * (b_tmp - 2.0 * e_tmp - 0.4467 * (f_tmp - e_tmp))
            End If

            i_tmp = g_tmp - h_tmp

            f_tmp = 2 * a_tmp * e_tmp + 2.0 * d_tmp * (b_tmp - 2.0 * e_tmp)

            h_tmp = f_tmp * stl_f(mat)
            If nd > h_tmp Then
                base_s_153 = 0.0
            ElseIf nd / h_tmp <= d_tmp * (b_tmp - 2 * e_tmp) / (2 * f_tmp) Then
                base_s_153 = stl_f(mat) * i_tmp
            Else
                base_s_153 = stl_f(mat) * i_tmp * 1.14 * (1.0 - nd / h_tmp)
            End If
        End If

    End Function

    ' -----< メイン計算 >
    Function base_s_170(ByVal datf() As Single, ByVal dati() As Integer, _
                   ByVal resf() As Single, ByVal addi() As Integer, _
                   ByVal datf2() As Single, ByVal resf2() As Single, _
                   ByVal title As String, ByVal n As Integer, _
                   Optional ByVal flag As Integer = 0) As Integer

        ' Writes record n into the work file. It computes the record first unless flag is
        ' non-zero; the XML import passes 1, so parsed inputs are stored with the results
        ' base_s_init cleared. File number 1 is opened here and closed at the end, so it must not
        ' be in use by the caller.
        If flag = 0 Then
            If base_s_calc(datf, dati, resf, addi, datf2, resf2) = 0 Then Return 0
        End If

        ' 計算書出力
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        ' title_fil runs with mode 0 here and mode 1 in base_s_ref, at the record's start offset
        ' (record 3 starts at byte 2 × 409 + 1 = 819, as Binary positions count from 1). The
        ' FilePut calls then continue in sequence. The order must match base_s_ref and
        ' base_s_convert exactly: the bytes before datf2 add up to the 269-byte layout, and datf2
        ' and resf2 fill the last 140.
        Call title_fil(title, 0, (n - 1) * datsize + 1)
        Dim ig As Integer
        For ig = 0 To 8
            FilePut(1, datf(ig))
        Next ig
        ' 結果
        For ig = 0 To RnOld
            FilePut(1, resf(ig))
        Next ig
        ' 整数データ
        Dim ig2 As Short
        ' dati values are narrowed to Short: indices 0..12 here, 13..15 after the extension
        ' fields, and 16..18 packed into one Short below.
        For ig = 0 To Dn
            ig2 = dati(ig)
            FilePut(1, ig2)
        Next ig
        For ig = 9 To Dn
            FilePut(1, datf(ig))
        Next ig
        For ig = 24 To Rn
            FilePut(1, resf(ig))
        Next ig
        For ig = 13 To 15
            ig2 = dati(ig)
            FilePut(1, ig2)
        Next ig

        ' Packs three option digits, dati(18) as hundreds, dati(17) as tens and dati(16) as units,
        ' so 1, 0, 1 becomes 101. base_s_ref splits it back, so each value must stay within 0..9.
        ig2 = 100 * dati(18) + 10 * dati(17) + dati(16)
        FilePut(1, ig2)
        For ig = 0 To 5
            ig2 = addi(ig)
            FilePut(1, ig2)
        Next ig
        For ig = 0 To 4
            FilePut(1, datf2(ig))
        Next ig
        For ig = 0 To Rn
            FilePut(1, resf2(ig))
        Next ig
        Dim ii(0) As Integer
        ii(0) = 1 : FileClose(ii)
        Return 1
    End Function

    ''' <summary>
    ''' Reads record n into the caller's arrays in exactly the order base_s_170 wrote it, and
    ''' returns 1. The arrays are overwritten, so callers reuse one set of buffers across records.
    ''' </summary>
    Function base_s_ref(ByRef datf() As Single, ByRef dati() As Integer, _
                         ByRef resf() As Single, ByRef addi() As Integer, _
                         ByVal datf2() As Single, ByVal resf2() As Single, _
                         ByRef title As String, ByVal n As Integer) As Integer
        ' 計算書入力
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        Dim ig As Integer
        For ig = 0 To 8
            FileGet(1, datf(ig))
        Next ig
        ' 結果
        For ig = 0 To RnOld
            FileGet(1, resf(ig))
        Next ig
        ' 整数データ
        Dim ig2 As Short
        For ig = 0 To Dn
            FileGet(1, ig2)
            dati(ig) = ig2
        Next ig
        For ig = 9 To Dn
            FileGet(1, datf(ig))
        Next ig
        For ig = 24 To Rn
            FileGet(1, resf(ig))
        Next ig
        For ig = 13 To 15
            FileGet(1, ig2)
            dati(ig) = ig2
        Next

        ' Unpacks 100·dati(18) + 10·dati(17) + dati(16): 101 gives dati(16) = 1, dati(17) = 0 and
        ' dati(18) = 1.
        FileGet(1, ig2)
        dati(16) = ig2 Mod 10
        dati(17) = (ig2 Mod 100) \ 10
        dati(18) = ig2 \ 100

        For ig = 0 To 5
            FileGet(1, ig2)
            addi(ig) = ig2
        Next ig
        For ig = 0 To 4
            FileGet(1, datf2(ig))
        Next ig
        For ig = 0 To Rn
            FileGet(1, resf2(ig))
        Next ig
        Dim ii(0) As Integer
        ii(0) = 1 : FileClose(ii)
        Return 1
    End Function

    ''' <summary>
    ''' Defaults for a new record: bolt and plate F from steel_si(0), concrete strength 21, bolt
    ''' shear input 175 and γ = 2.0. dati(13), dati(14) and dati(16) are set to 1, so the ultimate
    ''' check with elongation capacity and the default α are on. Results, the second-case loads and
    ''' the title are cleared.
    ''' </summary>
    Sub base_s_init(ByRef datf() As Single, ByRef dati() As Integer, _
                         ByRef resf() As Single, ByRef addi() As Integer, _
                         ByRef datf2() As Single, ByVal resf2() As Single, _
                         ByRef title As String)
        Dim i As Integer

        ' 基準値
        For i = 0 To Dn
            If i <= 1 Then
                datf(i) = steel_si(0)
            ElseIf i = 2 Then
                datf(i) = 21
            ElseIf i = 6 Then
                datf(i) = 175
            ElseIf i = 9 Then
                datf(i) = 2.0
            Else
                datf(i) = 0.0
            End If
        Next i
        ' 整数データ
        For i = 0 To Sn
            If i = 13 Or i = 14 Or i = 16 Then
                dati(i) = 1
            Else
                dati(i) = 0
            End If
        Next i
        ' 結果
        For i = 0 To Rn
            resf(i) = 0.0
        Next i
        For i = 0 To 4
            addi(i) = 0
        Next
        For i = 0 To 4
            datf2(i) = 0
        Next i
        For i = 0 To Rn
            resf2(i) = 0
        Next i
        title = ""

    End Sub


    ''' <summary>
    ''' Builds the screen summary in m_dsp and dsp_flag from datf in input units and resf in
    ''' internal units. A flag of 1 marks a failing item, and a single -1 marks the governing plate
    ''' moment. It stops after the five ratios when their sum is below 0.00001, which is the case
    ''' for a record that was never calculated.
    ''' </summary>
    Sub base_s_dsp(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
                    ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim n1 As Integer, i_tmp As Integer
        Dim n As String, nmax As Single
        Dim resw(3) As Single
        For i_tmp = 0 To max_dsp
            m_dsp(i_tmp) = ""
            dsp_flag(i_tmp) = 0
        Next i_tmp
        nmax = 0.0
        For n1 = 0 To 4
            ' By n1 the ratios are: 0 concrete resf(4), 1 bolt resf(8), 2 plate resf(16), 3 rib
            ' resf(20), 4 shear resf(22). The rib slot stays blank without ribs.
            If Not (dati(9) = 0 And n1 = 3) Then
                If n1 <= 1 Then
                    i_tmp = 4 + 4 * n1
                ElseIf n1 <= 3 Then
                    i_tmp = 16 + 4 * (n1 - 2)
                Else
                    i_tmp = 22
                End If
                Call num_out_22(resf(i_tmp), n)

                If resf(i_tmp) > 1 Then
                    dsp_flag(n1) = 1
                End If
                m_dsp(n1) = n
                nmax = nmax + resf(i_tmp)
            End If
        Next n1
        If nmax < 0.00001 Then Exit Sub
        nmax = 0.0
        i_tmp = 0
        ' The governing moment compares the three panel moments per unit width with the
        ' tension-side moment divided by its width resf(13), as the thickness check in base_s_150
        ' does. When all are 0, slot 5 is marked.
        For n1 = 0 To 3
            m_dsp(5 + n1) = float_to_int_to_str(tcm_to_nm(resf(9 + n1)))
            If n1 < 3 Then
                resw(n1) = resf(9 + n1)
            ElseIf resf(13) > 0.001F Then
                resw(n1) = resf(9 + n1) / resf(13)
            Else
                resw(n1) = 0.0
            End If
            If resw(n1) > nmax Then
                i_tmp = n1
                nmax = resw(n1)
            End If
        Next n1
        dsp_flag(5 + i_tmp) = -1
        If dati(13) = 1 Then
            If dati(14) = 1 Then

                ' Elongation case. m_dsp(9) holds Mu and (10) α·Mp, followed by γ·M (11), Qu (12)
                ' and γ·Q (13). The raw datf forces go through kn_to_t before they are compared
                ' with resf. Where the capacity does not exceed the demand, both the value slot
                ' and its text slot are flagged.
                m_dsp(9) = float_to_int_to_str(t_to_kn(resf(24)))

                nmax = get_alpha(dati(16), dati(15), datf(11))
                m_dsp(10) = float_to_int_to_str(nmax * t_to_kn(resf(28)))

                If resf(24) > nmax * resf(28) Then
                    m_dsp(18) = " < Mu"
                Else
                    m_dsp(18) = " > Mu"
                    dsp_flag(10) = 1
                    dsp_flag(18) = 1
                End If

                m_dsp(11) = float_to_int_to_str(datf(9) * datf(4))
                If resf(24) > datf(9) * kn_to_t(Math.Abs(datf(4))) Then
                    m_dsp(19) = " < Mu"
                Else
                    m_dsp(19) = " > Mu"
                    dsp_flag(11) = 1
                    dsp_flag(19) = 1
                End If

                m_dsp(12) = float_to_int_to_str(t_to_kn(resf(25)))
                m_dsp(13) = float_to_int_to_str(datf(9) * datf(5))
                If resf(25) > datf(9) * kn_to_t(Math.Abs(datf(5))) Then
                    m_dsp(20) = " < Qu"
                Else
                    m_dsp(20) = " > Qu"
                    dsp_flag(13) = 1
                    dsp_flag(20) = 1
                End If

            Else
                ' Without elongation capacity the ratios are rebuilt from resf (internal units)
                ' over the raw datf inputs, so the divisor depends on unit_si. resw(2) is γ|Q|/R,
                ' or 99.99 when R is 0. Not (x < 1) flags ratios of 1 and above.
                If unit_si = 0 Then
                    resw(0) = resf(24) / datf(2)
                    resw(1) = resf(26) / datf(0)
                Else
                    resw(0) = resf(24) / (10.0 * datf(2))
                    resw(1) = resf(26) / (0.1 * kn_to_t(datf(0)))
                End If
                If resf(27) > 0.001 Then
                    resw(2) = datf(9) * kn_to_t(Math.Abs(datf(5))) / resf(27)
                Else
                    resw(2) = 99.99
                End If

                For i_tmp = 0 To 2
                    Call num_out_22(resw(i_tmp), n)
                    m_dsp(14 + i_tmp) = n
                    If Not (resw(i_tmp) < 1) Then
                        dsp_flag(14 + i_tmp) = 1
                    End If
                Next i_tmp

            End If
        End If
        ' The stiffness is shown as stored when unit_si is 0, and otherwise converted with
        ' tcm_to_nm and 0.01. It stays blank when resf(29) is 0.
        If resf(29) > 0.001 Then
            If unit_si = 0 Then
                m_dsp(17) = Format(resf(29), "####0.00")
            Else
                m_dsp(17) = Format(0.01 * tcm_to_nm(resf(29)), "####0.00")
            End If
        End If

    End Sub

    ' -----< 係数 >
    Private Function get_alpha(ByVal use_def As Integer, ByVal use_mat As Integer, ByVal user_val As Single) As Single
        ' α for the plastic moment check. With use_def = 1 it depends only on the material number:
        ' 1.3 for 0, 1 and 6, and 1.2 for the rest. Otherwise the user's value is returned
        ' unchanged.
        Dim resw As Single

        If use_def = 1 Then
            If use_mat < 2 Or use_mat = 6 Then
                resw = 1.3
            Else
                resw = 1.2
            End If
        Else
            resw = user_val
        End If

        get_alpha = resw
    End Function

    ' -----< 形状表示 >
    Sub base_s_shape(ByRef g As Graphics, ByVal dati() As Integer)
        ' Draws the plate plan on screen: outline, column section, dimension lines, bolts and
        ' ribs, scaled so the larger plate side spans 80 units. Instead of drawing, it prints a
        ' message when the column sizes written by base_s_150 (dati(1), dati(2)) or the bolt,
        ' plate or edge data are zero.
        Dim cs1 As Integer = 0, cs2 As Integer = 9, col As Integer = 0, ci As Integer = 12
        Dim rs1 As Single, b1 As Single, cshape As Single
        Dim a1 As Single, rb1 As Single
        Dim as1 As String
        Dim pitch As Single
        Dim f_font As Font = New Font("MS UI Gothic", 9)
        Dim e1 As Single, c1 As Single, fhgt As Single, fwid As Single, a3 As Single, ds As Single
        Dim rx0 As Single = 60
        Dim dx As Single
        Dim ry0 As Single = 40
        Dim co As Single

        ' Only the font's height is needed, converted to drawing units through PicScale; the
        ' character width is taken as half of it.
        fhgt = f_font.Height / PicScale : fwid = fhgt / 2
        f_font.Dispose()

        If dati(1) = 0 Or dati(3) = 0 Or dati(5) = 0 Or dati(7) = 0 Then
            Nprint(g, 10, 10, "データの内容に誤りが", 0)
            Nprint(g, 10, 12 + fhgt, "あるため描画できません", 0)
            Exit Sub
        End If
        If dati(0) < 3 And (dati(2) = 0 Or dati(6) = 0) Then
            Nprint(g, 10, 10, "データの内容に誤りが", 0)
            Nprint(g, 10, 12 + fhgt, "あるため描画できません", 0)
            Exit Sub
        End If

        a3 = 80

        ' 寸法 Dxが基準
        ds = dati(5) / a3
        If dati(0) < 3 And dati(6) > dati(5) Then ds = dati(6) / a3
        ' ds is the scale divisor. With D 500 and B 400, ds = 6.25, so the plate draws 80 by 64,
        ' and a column depth of 300 draws 48, leaving dx = 16 on each side.
        a1 = dati(5) / ds : c1 = dati(1) / ds
        If dati(0) < 3 Then
            b1 = dati(6) / ds : e1 = dati(2) / ds
        Else
            b1 = a1 : e1 = c1
        End If

        ' 外枠
        NboxFill(g, rx0, ry0, rx0 + a1, ry0 + b1, 15)
        Nbox(g, rx0, ry0, rx0 + a1, ry0 + b1, cs1)
        ' 中空部
        dx = (a1 - c1) / 2
        co = (b1 - e1) / 2
        ' H columns draw two 3-unit flanges and a 2-unit web at mid height. Boxes draw a filled
        ' square and then an inner square 3 units in, in colour 15, leaving the wall.
        If dati(0) < 3 Then
            NboxFill(g, rx0 + dx, ry0 + co, rx0 + dx + 3, ry0 + co + e1, cs1)
            NboxFill(g, rx0 + a1 - dx, ry0 + co, rx0 + a1 - dx - 3, ry0 + co + e1, cs1)
            NboxFill(g, rx0 + dx + 3, ry0 + b1 / 2 - 1, rx0 + a1 - dx - 3, ry0 + b1 / 2 + 1, cs1)
        Else
            NboxFill(g, rx0 + dx, ry0 + co, rx0 + dx + c1, ry0 + co + c1, cs1)
            NboxFill(g, rx0 + dx + 3, ry0 + co + 3, rx0 + dx + c1 - 3, ry0 + co + c1 - 3, 15)
        End If
        ' 柱寸法
        as1 = Format(dati(1), "####")
        Nprint(g, rx0 + a1 / 2 - 1.5 * fwid, ry0 + b1 + 20 - fhgt, as1, 0)
        Nline(g, rx0 + dx, ry0 + b1 + 4, rx0 + dx, ry0 + b1 + 16, cs2, 0, 1)
        Nline(g, rx0 + a1 - dx, ry0 + b1 + 4, rx0 + a1 - dx, ry0 + b1 + 16, cs2, 0, 1)
        Nline(g, rx0 + dx, ry0 + b1 + 16, rx0 + a1 - dx, ry0 + b1 + 16, cs2, 0, 1)
        ' 外形寸法
        as1 = Format(dati(5), "####")
        Nprint(g, rx0 + a1 / 2 - 1.5 * fwid, ry0 + b1 + 34 - fhgt, as1, 0)
        Nline(g, rx0, ry0 + b1 + 4, rx0, ry0 + b1 + 30, cs2, 0, 1)
        Nline(g, rx0 + a1, ry0 + b1 + 4, rx0 + a1, ry0 + b1 + 30, cs2, 0, 1)
        Nline(g, rx0, ry0 + b1 + 30, rx0 + a1, ry0 + b1 + 30, cs2, 0, 1)

        ' When dati(6) is 0, as1 still holds the D text from above, so the side dimension of a
        ' square plate repeats D.
        If dati(6) > 0 Then
            as1 = Format(dati(6), "####")
        End If
        Nprint(g, rx0 + a1 + 16, ry0 + b1 / 2 - fhgt / 2.0, as1, 0)
        Nline(g, rx0 + a1 + 4, ry0, rx0 + a1 + 12, ry0, cs2, 0, 1)
        Nline(g, rx0 + a1 + 4, ry0 + b1, rx0 + a1 + 12, ry0 + b1, cs2, 0, 1)
        Nline(g, rx0 + a1 + 12, ry0, rx0 + a1 + 12, ry0 + b1, cs2, 0, 1)

        ' ボルト配置
        rs1 = dati(7) / ds
        ' The bolts match the counts used in base_s_150. The four corners are always drawn. Mod 3
        ' = 1 adds mid-side bolts and Mod 3 = 2 adds two at thirds, on the left and right faces,
        ' and layouts above 2 repeat them on the top and bottom faces.
        Call bolt_dsp(g, (rx0 + rs1), (ry0 + rs1), col)
        Call bolt_dsp(g, (rx0 + rs1), (ry0 + b1 - rs1), col)
        Call bolt_dsp(g, (rx0 + a1 - rs1), (ry0 + rs1), col)
        Call bolt_dsp(g, (rx0 + a1 - rs1), (ry0 + b1 - rs1), col)
        If dati(0) Mod 3 = 1 Then
            Call bolt_dsp(g, (rx0 + rs1), (ry0 + b1 / 2), col)
            Call bolt_dsp(g, (rx0 + a1 - rs1), (ry0 + b1 / 2), col)
            ' ボルト列数
            If dati(0) > 2 Then
                Call bolt_dsp(g, (rx0 + a1 / 2), (ry0 + rs1), col)
                Call bolt_dsp(g, (rx0 + a1 / 2), (ry0 + b1 - rs1), col)
            End If
        ElseIf dati(0) Mod 3 = 2 Then
            pitch = (b1 - 2 * rs1) / 3
            Call bolt_dsp(g, (rx0 + rs1), (ry0 + rs1 + pitch), col)
            Call bolt_dsp(g, (rx0 + rs1), (ry0 + rs1 + pitch + pitch), col)
            Call bolt_dsp(g, (rx0 + a1 - rs1), (ry0 + rs1 + pitch), col)
            Call bolt_dsp(g, (rx0 + a1 - rs1), (ry0 + rs1 + pitch + pitch), col)
            ' ボルト列数
            If dati(0) > 2 Then
                Call bolt_dsp(g, (rx0 + rs1 + pitch), (ry0 + rs1), col)
                Call bolt_dsp(g, (rx0 + rs1 + pitch + pitch), (ry0 + rs1), col)
                Call bolt_dsp(g, (rx0 + rs1 + pitch), (ry0 + b1 - rs1), col)
                Call bolt_dsp(g, (rx0 + rs1 + pitch + pitch), (ry0 + b1 - rs1), col)
            End If
        End If
        as1 = Format(dati(7), "####")
        Nprint(g, rx0 + rs1 / 2, ry0 - 12 - fhgt, as1, 0)
        Nline(g, rx0, ry0 - 12, rx0, ry0 - 4, cs2, 0, 1)
        Nline(g, rx0 + rs1, ry0 - 12, rx0 + rs1, ry0 - 4, cs2, 0, 1)
        Nline(g, rx0, ry0 - 12, rx0 + rs1, ry0 - 12, cs2, 0, 1)
        Nprint(g, rx0 - 12 - 3 * fwid, ry0 + rs1 / 2 - fhgt / 2, as1, 0)
        Nline(g, rx0 - 12, ry0, rx0 - 4, ry0, cs2, 0, 1)
        Nline(g, rx0 - 12, ry0 + rs1, rx0 - 4, ry0 + rs1, cs2, 0, 1)
        Nline(g, rx0 - 12, ry0, rx0 - 12, ry0 + rs1, cs2, 0, 1)

        ' リブプレート
        If dati(9) = 1 Then
            ' cshape follows the same rule as e_tmp in base_s_150: layout 3 with a rib offset
            ' draws like layout 4. Central ribs (Mod 3 = 0) run from plate edge to column at
            ' mid-side. Other layouts place ribs at the edge distance plus g, Mod 3 = 2 adds the
            ' central ones, and layouts above 2 repeat them top and bottom.
            cshape = dati(0)
            If cshape = 3 And dati(8) > 0 Then cshape += 1
            If cshape Mod 3 = 0 Then
                Nline(g, rx0, ry0 + b1 / 2, rx0 + dx, ry0 + b1 / 2, ci, 0, 1)
                Nline(g, rx0 + a1 - dx, ry0 + b1 / 2, rx0 + a1, ry0 + b1 / 2, ci, 0, 1)
                If cshape > 2 Then
                    Nline(g, rx0 + a1 / 2, ry0, rx0 + a1 / 2, ry0 + co, ci, 0, 1)
                    Nline(g, rx0 + a1 / 2, ry0 + b1 - co, rx0 + a1 / 2, ry0 + b1, ci, 0, 1)
                End If
            Else
                rb1 = dati(8) / ds
                Nline(g, rx0, ry0 + rs1 + rb1, rx0 + dx, ry0 + rs1 + rb1, ci, 0, 1)
                Nline(g, rx0, ry0 + b1 - rs1 - rb1, rx0 + dx, ry0 + b1 - rs1 - rb1, ci, 0, 1)
                Nline(g, rx0 + a1 - dx, ry0 + rs1 + rb1, rx0 + a1, ry0 + rs1 + rb1, ci, 0, 1)
                Nline(g, rx0 + a1 - dx, ry0 + b1 - rs1 - rb1, rx0 + a1, ry0 + b1 - rs1 - rb1, ci, 0, 1)
                If cshape > 2 Then
                    Nline(g, rx0 + rs1 + rb1, ry0, rx0 + rs1 + rb1, ry0 + co, ci, 0, 1)
                    Nline(g, rx0 + a1 - rs1 - rb1, ry0, rx0 + a1 - rs1 - rb1, ry0 + co, ci, 0, 1)
                    Nline(g, rx0 + rs1 + rb1, ry0 + b1 - co, rx0 + rs1 + rb1, ry0 + b1, ci, 0, 1)
                    Nline(g, rx0 + a1 - rs1 - rb1, ry0 + b1 - co, rx0 + a1 - rs1 - rb1, ry0 + b1, ci, 0, 1)
                End If
                If cshape Mod 3 = 2 Then
                    Nline(g, rx0, ry0 + b1 / 2, rx0 + dx, ry0 + b1 / 2, ci, 0, 1)
                    Nline(g, rx0 + a1 - dx, ry0 + b1 / 2, rx0 + a1, ry0 + b1 / 2, ci, 0, 1)
                    If cshape > 2 Then
                        Nline(g, rx0 + a1 / 2, ry0, rx0 + a1 / 2, ry0 + co, ci, 0, 1)
                        Nline(g, rx0 + a1 / 2, ry0 + b1 - co, rx0 + a1 / 2, ry0 + b1, ci, 0, 1)
                    End If
                End If
                as1 = Format(dati(8), "####")
                Nprint(g, rx0 - 12 - 3 * fwid, ry0 + rs1 + rb1 / 2 - fhgt / 2, as1, 0)
                Nline(g, rx0 - 12, ry0 + rs1 + rb1, rx0 - 4, ry0 + rs1 + rb1, cs2, 0, 1)
                Nline(g, rx0 - 12, ry0 + rs1, rx0 - 12, ry0 + rs1 + rb1, cs2, 0, 1)
            End If
        End If
    End Sub

    ' -----< ボルト配置表示 >
    Private Sub bolt_dsp(ByRef g As Graphics, _
                         ByVal x1 As Single, ByVal y1 As Single, ByVal col As Integer)
        ' Bolts are circles of radius 2 in drawing units.
        Call Ncircle(g, x1, y1, 2, col)
    End Sub

    ' -----< データの表示 >
    Function base_s_180(ByVal g As Graphics) As Integer
        ' Prints one page of records and returns the index to resume from on the next page, or 0
        ' when printing is finished or a read returns 0. pr_page_count and pr_data_count carry the
        ' page number and first record between calls, and base_s_pdf drives the loop. Records fill
        ' pr_yn rows per column in up to two columns (pr_xn), and pr_set_info is told the current
        ' column n1 and row n3.
        Dim ifile As Integer
        ' データ定義
        Dim datf(Dn) As Single, resf(Rn) As Single, dati(Sn) As Integer
        Dim datf2(Dn2) As Single, resf2(Rn) As Single, addi(5) As Integer
        Dim n1 As Integer, si As Integer, i As Integer, n3 As Integer
        Dim ymax As Integer, istart As Integer
        Dim title As String

        ymax = pr_page_count
        istart = pr_data_count
        cur_x = origin_x : cur_y = origin_y
        Call pr_page(g, ymax)

        If ymax = 1 Then Call pr_caption_print(g)

        n1 = 0 : n3 = 0
        ' In partial printing, the loop ends at the last selected record, and unselected records
        ' in between are skipped through onoff.
        If pr_some_data = 0 Then  ' 全部データ印刷の場合
            ifile = counter
        Else                     ' 一部印刷の場合
            ifile = 0
            For si = 1 To counter
                If onoff(si) = 1 Then
                    ifile = si
                End If
            Next
        End If

        For si = istart To ifile
            i = 1
            If pr_some_data = 1 Then
                i = onoff(si)
            End If
            If i <> 0 Then
                If base_s_ref(datf, dati, resf, addi, datf2, resf2, title, si) > 0 Then
                    Call base_s_181(g, datf, dati, resf, addi, datf2, resf2, title)
                    n3 += 1

                    ' A full column moves printing to the second column. With one column, or with
                    ' the second already full, the page ends and the next record's index is
                    ' returned. The si < ifile test stops the last record from returning an index
                    ' past the end.
                    If si < ifile And n3 = pr_yn Then
                        n3 = 0
                        If pr_xn = 1 Or n1 = 1 Then Return si + 1
                        n1 = 1
                    End If
                    Call pr_set_info(n1, n3)
                Else
                    Return 0
                End If
            End If
        Next si
        Return 0
    End Function

    ' -----< データの印刷１ >
    Private Sub base_s_181(ByVal g As Graphics, _
                    ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
                    ByVal addi() As Integer, ByVal datf2() As Single, ByVal resf2() As Single, ByVal title As String)
        ' Prints one record's block: the specification column on the left, condition 1 results at
        ' column srd and, when the second case has loads, condition 2 at srdx, followed by grid
        ' lines and the plate drawing. The fonts are created per call and disposed at the end.
        Dim f1 As Font, f1s As Font
        Dim si As Integer, i As Integer
        Dim str2(2) As String
        Dim py1 As Single
        Dim srd As Single, ssd As Single, fd As String, srdx As Single, k0i As Single
        Dim st As Single

        f1 = New Font(pr_font_name, pr_font_size1)
        f1s = New Font(pr_font_name, 0.7 * pr_font_size1)

        pr_scale_x = 1.0 : pr_scale_y = 1.0

        Call pr_title_print(g, title, 0)
        ' 枠の印刷
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        py1 = 25    ' 枠のためのオフセット
        ssd = 9
        srd = 40 : srdx = 69
        ' ssd is the first specification row; it moves one row lower when the line height equals
        ' the character height.
        If Math.Abs(line_h - chry) < 0.001 Then
            ssd = 10
        End If

        '断面寸法
        If dati(0) < 3 Then
            str2(0) = "H-"
        Else
            str2(0) = "□-"
        End If
        str2(0) = str2(0) & Format(addi(0), "####")
        For si = 1 To 3
            If addi(si) = 0 Then Exit For
            str2(0) = str2(0) & "x" & Format(addi(si), "####")
        Next
        Call pr_print1(g, f1, ssd, 2, "柱 " & str2(0))
        ssd = ssd + 1

        ' Box columns (layouts 3 and up) with material 0 or 2 are named STKR400 or STKR490 instead
        ' of the stl_c entry. base_s_191 applies the same rule.
        If dati(0) >= 3 And (dati(15) = 0 Or dati(15) = 2) Then
            If dati(15) = 0 Then
                str2(0) = "STKR400"
            Else
                str2(0) = "STKR490"
            End If
        Else
            str2(0) = stl_c(dati(15))
        End If

        Call pr_print1(g, f1, ssd, 2, "柱の使用鋼材 " & str2(0))

        'アンカーボルト
        If dati(3) < 10 Then
            str2(0) = " " & Format(dati(3), "#")
        Else
            str2(0) = Format(dati(3), "##")
        End If

        ssd = ssd + 1
        Call pr_print1(g, f1, ssd, 2, "ｱﾝｶｰﾎﾞﾙﾄ")

        str2(0) = dati(3)
        ' The ft and fb printed here are the raw-input forms of resf(23) and resf(15), 0.75·F and
        ' 1.5·F/1.3, truncated.
        fd = Format(Int(0.75 * datf(0) + 0.001F), "#####")
        str2(1) = ", ft = " & fd

        ssd = ssd + 1
        Call pr_print1(g, f1, ssd, 2, "φ" & str2(0) & str2(1))

        'ベースプレート
        ssd = ssd + 1
        Call pr_print1(g, f1, ssd, 2, "ﾍﾞｰｽﾌﾟﾚｰﾄ")

        str2(0) = dati(4)
        fd = Format(Int(1.5 * datf(1) / 1.3 + 0.001F), "#####")
        str2(1) = ", fb = " & fd

        ssd = ssd + 1
        Call pr_print1(g, f1, ssd, 2, "t = " & str2(0) & str2(1))


        'リブプレート
        If dati(9) > 0 Then
            ssd = ssd + 1
            Call pr_print1(g, f1, ssd, 2, "ﾘﾌﾞﾌﾟﾚｰﾄ")

            If dati(10) < 10 Then
                str2(0) = " " & Format(dati(10), "#")
            Else
                str2(0) = Format(dati(10), "##")
            End If

            str2(0) = dati(10)
            str2(1) = ", h = " & Format(dati(11), "####")

            ssd = ssd + 1
            Call pr_print1(g, f1, ssd, 2, "t = " & str2(0) & str2(1))
        End If

        'コンクリート
        ssd = ssd + 1
        Call pr_print1(g, f1, ssd, 2, "使用ｺﾝｸﾘｰﾄ")

        str2(0) = "Fc" & Format(Int(datf(2) + 0.001F), "####")
        str2(1) = ", fc = " & Format(0.1 * resf(3), "##0.0")
        ssd = ssd + 1
        Call pr_print1(g, f1, ssd, 2, str2(0) & str2(1))

        ' 回転剛性
        If addi(5) > 0 And resf(29) > 0.001 Then
            ssd = ssd + 1
            Call pr_print1(g, f1, ssd, 2, "回転剛性")
            Call num_out_42(0.01 * tcm_to_nm(resf(29)), fd)
            ssd = ssd + 1
            Call pr_print1(g, f1, ssd, 2, fd & "x10 N･m/rad")
            If _pdf = 0 Then
                Call pr_print0(g, f1s, 12.5 * chrx, ssd * line_h - chry / 2, "7")
            Else
                Call pr_print0(g, f1s, 11 * chrx, ssd * line_h - chry / 2, "7")
            End If
        End If

        ' k0i is the label column of the results table, two characters right of the divider drawn
        ' at py1 + 1.
        k0i = py1 + 2

        Call pr_print2(g, f1, 1, srd + 11, "条件1", srdx + 11, "条件2")
        Call pr_print1(g, f1, 2, k0i, "設計応力")

        Call pr_print1(g, f1, 5, k0i, "ｺﾝｸﾘｰﾄ σc")

        Call pr_print1(g, f1, 6, k0i, "ｱﾝｶｰﾎﾞﾙﾄ T")
        Call pr_print1(g, f1, 7, k0i, "ﾍﾞｰｽﾌﾟﾚｰﾄ")
        Call pr_print1(g, f1, 8, k0i, "  圧縮側 M")

        Call pr_print1(g, f1, 10, k0i, "  引張側 M")
        Call pr_print1(g, f1, 11, k0i, "       σb")

        Call pr_print1(g, f1, 12, k0i, "ﾘﾌﾞﾌﾟﾚｰﾄ Q")

        Call pr_print1(g, f1, 13, k0i, "せん断耐力")
        Call pr_print1(g, f1, 14, k0i, "         R")

        Call base_s_183(g, datf, dati, resf, py1, srd, 1)

        ' Condition 2 reuses datf with NE, MS and QS replaced by datf2, the same substitution
        ' base_s_calc made, so the printed loads match resf2.
        If Math.Abs(datf2(0)) + Math.Abs(datf2(1)) + Math.Abs(datf2(2)) > 0.1 Then
            Dim datf_tmp(Dn) As Single
            For i = 0 To Dn
                datf_tmp(i) = datf(i)
                datf_tmp(10) = datf2(0)
                datf_tmp(4) = datf2(1)
                datf_tmp(5) = datf2(2)
            Next
            Call base_s_183(g, datf_tmp, dati, resf2, py1, srdx, 2)
        End If

        st = py1 + 1    ' タイトルとの区切り位置
        Call pr_line(g, st * chrx, line_h, st * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, st * chrx, 2 * line_h, pr_xw * chrx, 2 * line_h, 0, 1)
        Call pr_line(g, st * chrx, 5 * line_h, pr_xw * chrx, 5 * line_h, 0, 1)
        Call pr_line(g, st * chrx, 7 * line_h, pr_xw * chrx, 7 * line_h, 0, 1)
        Call pr_line(g, st * chrx, 12 * line_h, pr_xw * chrx, 12 * line_h, 0, 1)
        Call pr_line(g, st * chrx, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)
        Call pr_line(g, st * chrx, 15 * line_h, pr_xw * chrx, 15 * line_h, 0, 1)
        Call pr_line(g, (srd - 1) * chrx, line_h, (srd - 1) * chrx, 15 * line_h, 0, 1)

        Call pr_line(g, (srdx - 1) * chrx, line_h, (srdx - 1) * chrx, (pr_yw - 1) * line_h, 0, 1)

        ' 形状の印刷
        py1 = cur_y : pr_scale_x = 23 * chrx / 200.0 : pr_scale_y = pr_scale_x
        ' The drawing scale maps 200 drawing units to 23 character widths. cur_y is saved in py1
        ' and restored afterwards, so the shift made for the drawing does not move the next
        ' record.
        cur_x = cur_x + chrx : cur_y = cur_y + line_h

        Call base_s_182(g, dati)

        cur_y = py1
        f1.Dispose()
        f1s.Dispose()

    End Sub

    ''' <summary>
    ''' Prints one case's results in column x2, on fixed rows that line up with the labels
    ''' base_s_181 wrote at x0. datf holds input values, printed with kN labels, while resf is
    ''' converted for printing with t_to_kn, tcm_to_nm and kgcm2_to_nmm2. nCase 1 also prints the
    ''' shear method and the ultimate-check labels on the left; nCase 2 prints only values under its
    ''' own column.
    ''' </summary>
    Private Sub base_s_183(ByVal g As Graphics, _
                     ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
                     ByVal x0 As Integer, ByVal x2 As Integer, ByVal nCase As Integer)
        Dim nout As Integer
        Dim str2(2) As String
        Dim n As String, f_tmp As Single, alpha As Single
        Dim f1 As Font
        f1 = New Font(pr_font_name, pr_font_size1)

        ' -----< ベースプレート >

        x0 += 2
        ' 応力
        If Math.Abs(datf(3) + datf(10)) > 0.001F Then
            str2(0) = float_to_str(datf(3) + datf(10), 0)
        Else
            str2(0) = "0"
        End If
        For nout = 1 To 2
            If Math.Abs(datf(3 + nout)) > 0.001F Then
                str2(nout) = float_to_str(datf(3 + nout), 0)
            Else
                str2(nout) = "0"
            End If
        Next nout
        f_tmp = 2.0
        Call pr_print1(g, f1, f_tmp, x2 + 1, "N = " & str2(0) & "kN, " & _
                        "M = " & str2(1) & "kN･m")

        f_tmp = f_tmp + 1.0
        Call pr_print1(g, f1, f_tmp, x2 + 1, "Q = " & str2(2) & "kN")

        ' e and xn are printed times 10, which undoes the /10 applied to plate dimensions.
        For nout = 0 To 1
            If Math.Abs(resf(nout)) > 0.001F Then
                str2(nout) = Format(10.0 * resf(nout), "####0")
            Else
                str2(nout) = "0"
            End If
        Next nout
        f_tmp = f_tmp + 1.0
        Call pr_print1(g, f1, f_tmp, x2, "( → e = " & str2(0) & ", " & "xn = " & str2(1) & " )")

        Call num_out_41(kgcm2_to_nmm2(resf(2)), n)
        If n = "" Then n = "   0.0"
        str2(0) = n
        Call num_out_22(resf(4), n)
        If n = "" Then n = " 0.00"
        str2(1) = n

        Call pr_print2(g, f1, 5, x2, str2(0) & "N/mm2,", _
                                x2 + 13, "σc/fc =" & str2(1))

        Call num_out_60(t_to_kn(resf(5)), n)

        If n = "" Then n = "     0"
        str2(0) = n

        Call num_out_22(resf(8), n)
        If n = "" Then n = " 0.00"
        str2(1) = n

        Call pr_print2(g, f1, 6, x2, str2(0) & "kN,", x2 + 13, "σt/ft =" & str2(1))

        ' Panel moments print on rows 7 to 9 as cantilever, two-edge fixed and three-edge fixed,
        ' in resf(9..11) order, each only when it is non-zero.
        If resf(9) + resf(10) + resf(11) > 0.001F Then
            For nout = 0 To 2
                f_tmp = 7 + nout
                If resf(9 + nout) > 0.001F Then
                    Call num_out_60(tcm_to_nm(resf(9 + nout)), n)
                    str2(0) = n & "N･m"
                    If nout = 0 Then
                        str2(1) = "(片持ち版)"
                    ElseIf nout = 1 Then
                        str2(1) = "(二辺固定)"
                    Else
                        str2(1) = "(三辺固定)"
                    End If

                    Call pr_print1(g, f1, f_tmp, x2, str2(0) & " " & str2(1))
                End If
            Next nout
        End If

        If resf(12) > 0.001F Then
            Call num_out_60(tcm_to_nm(resf(12)), n)
            n = n & "N･m"
            str2(0) = n
            Call num_out_41(10.0 * resf(13), n)
            str2(1) = "(幅" & Left(n, 4) & "mm)"

            Call pr_print1(g, f1, 10, x2, str2(0) & " " & str2(1))
        End If
        ' resf(14) carries the 1/1000 scale of the plate pressure, so it is multiplied by 1000 to
        ' return to base_s_152's stress scale before conversion.
        Call num_out_50(kgcm2_to_nmm2(1000.0 * resf(14)), str2(0))
        Call num_out_22(resf(16), str2(1))
        Call pr_print2(g, f1, 11, x2, str2(0) & "N/mm2,", _
                                x2 + 13, "σb/fb =" & str2(1))

        ' リブプレート
        If dati(9) = 1 Then
            Call num_out_50(t_to_kn(resf(17)), str2(0))
            Call num_out_22(resf(20), str2(1))
            Call pr_print2(g, f1, 12, x2, str2(0) & "kN,", _
                                x2 + 13, "τs/fs =" & str2(1))
        End If

        ' せん断耐力
        If nCase = 1 Then
            ' dati(12) values 0 and 1 name friction and bolt shear; any other value prints the
            ' embedded column with its datf(7) × datf(8) size.
            If dati(12) = 0 Then
                str2(0) = "ﾍﾞｰｽﾌﾟﾚｰﾄ下面の摩擦による"
            ElseIf dati(12) = 1 Then
                str2(0) = "ｱﾝｶｰﾎﾞﾙﾄのせん断による"
            Else
                str2(0) = "根巻き柱(" & float_to_str(datf(7), 0) & "x" & float_to_str(datf(8), 0) & ")"
                str2(0) = str2(0) & "のせん断抵抗による"
            End If
            Call pr_print1(g, f1, 13, x2, str2(0))
        End If
        Call num_out_50(t_to_kn(resf(21)), str2(0))
        Call num_out_22(resf(22), str2(1))
        Call pr_print2(g, f1, 14, x2, str2(0) & "kN,", _
                                x2 + 13, "  Q/R  =" & str2(1))

        f_tmp = 15.0

        ' 終局耐力
        If dati(13) = 1 And dati(14) = 1 Then
            ' Elongation case rows: Mu, then α × Mp against Mu, γ × M, Qu and γ × Q. " < Mu" is
            ' printed when the capacity exceeds the demand. These comparisons set t_to_kn of resf
            ' against the raw datf values.
            Call pr_print1(g, f1, f_tmp, x0, "終局耐力の検定 (ｱﾝｶｰﾎﾞﾙﾄの伸び能力あり)")
            n = float_to_str(t_to_kn(resf(24)), 1)
            n = "Mu = " & n & "kN･m"
            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print1(g, f1, f_tmp, x0, n)
            Else
                Call pr_print1(g, f1, f_tmp, x2 + 2, n)
            End If

            alpha = get_alpha(dati(16), dati(15), datf(11))
            Call num_out_22(alpha, n)
            str2(0) = n
            Call num_out_50(t_to_kn(resf(28)), n)
            str2(0) = str2(0) & "x" & n
            Call num_out_60(alpha * t_to_kn(resf(28)), n)
            str2(0) = str2(0) & " =" & n
            If resf(24) > alpha * resf(28) Then
                str2(0) = str2(0) & " < Mu"
            Else
                str2(0) = str2(0) & " > Mu"
            End If
            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print2(g, f1, f_tmp, x0, "塑性曲げのα倍", x0 + 15, str2(0))
            Else
                Call pr_print1(g, f1, f_tmp, x2 + 1, str2(0))
            End If

            Call num_out_22(datf(9), n)
            str2(0) = n
            Call num_out_50(datf(4), n)
            str2(0) = str2(0) & "x" & n
            Call num_out_60(datf(9) * datf(4), n)
            str2(0) = str2(0) & " =" & n
            If t_to_kn(resf(24)) > datf(9) * Math.Abs(datf(4)) Then
                str2(0) = str2(0) & " < Mu"
            Else
                str2(0) = str2(0) & " > Mu"
            End If
            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print2(g, f1, f_tmp, x0, "設計応力のγ倍", x0 + 15, str2(0))
            Else
                Call pr_print1(g, f1, f_tmp, x2 + 1, str2(0))
            End If

            n = float_to_str(t_to_kn(resf(25)), 1)
            n = "Qu = " & n & "kN"
            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print1(g, f1, f_tmp, x0, n)
            Else
                Call pr_print1(g, f1, f_tmp, x2 + 2, n)
            End If

            Call num_out_22(datf(9), n)
            str2(0) = n
            Call num_out_50(datf(5), n)
            str2(0) = str2(0) & "x" & n
            Call num_out_60(datf(9) * datf(5), n)
            str2(0) = str2(0) & " =" & n
            If t_to_kn(resf(25)) > datf(9) * Math.Abs(datf(5)) Then
                str2(0) = str2(0) & " < Qu"
            Else
                str2(0) = str2(0) & " > Qu"
            End If
            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print2(g, f1, f_tmp, x0, "設計応力のγ倍", x0 + 15, str2(0))
            Else
                Call pr_print1(g, f1, f_tmp, x2 + 1, str2(0))
            End If
        ElseIf dati(13) = 1 And dati(14) = 0 Then
            ' Without elongation capacity the rows are the factor γ, the concrete stress and its
            ' ratio to datf(2), the tension per bolt (resf(25) over the bolts per side) with its
            ' stress ratio against datf(0), and the shear resistance with γ|Q|/R (99.99 when R is
            ' 0).
            Call pr_print1(g, f1, f_tmp, x0, "終局耐力の検定 (ｱﾝｶｰﾎﾞﾙﾄの伸び能力なし)")
            Call num_out_22(datf(9), n)
            f_tmp = f_tmp + 1.0
            Call pr_print1(g, f1, f_tmp, x0, "設計応力の割増し率 " & n)

            Call num_out_50(kgcm2_to_nmm2(resf(24)), str2(0))
            Call num_out_22(kgcm2_to_nmm2(resf(24)) / datf(2), str2(1))
            If str2(0) = "" Then str2(0) = "      0"
            If str2(1) = "" Then str2(1) = " 0.00"
            str2(0) = str2(0) & "N/mm2,"
            str2(1) = "σc/fc =" & str2(1)
            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print2(g, f1, f_tmp, x0, "ｺﾝｸﾘｰﾄ  σc =" & str2(0), x0 + 13 * 2, str2(1))
            Else
                Call pr_print2(g, f1, f_tmp, x2, str2(0), x2 + 13, str2(1))
            End If

            Call num_out_50(t_to_kn(resf(25)) / (2 + dati(0) Mod 3), n)
            If n = "" Then n = "      0"
            str2(0) = n & "kN,"

            Call num_out_22(10.0 * t_to_kn(resf(26)) / datf(0), n)
            If n = "" Then n = " 0.00"
            str2(1) = "σt/ft =" & n

            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print2(g, f1, f_tmp, x0, "ｱﾝｶｰﾎﾞﾙﾄ  T =" & str2(0), x0 + 13 * 2, str2(1))
            Else
                Call pr_print2(g, f1, f_tmp, x2, str2(0), x2 + 13, str2(1))
            End If
            Call num_out_50(t_to_kn(resf(27)), n)

            n = n & "kN"
            str2(0) = n

            If resf(27) > 0.001 Then
                Call num_out_22(datf(9) * Math.Abs(datf(5)) / t_to_kn(resf(27)), n)
            Else
                n = CStr(99.99)
            End If
            str2(1) = "  Q/R  =" & n
            f_tmp = f_tmp + 1.0
            If nCase = 1 Then
                Call pr_print2(g, f1, f_tmp, x0, "せん断力  R =" & str2(0), x0 + 13 * 2, str2(1))
            Else
                Call pr_print2(g, f1, f_tmp, x2, str2(0), x2 + 13, str2(1))
            End If
        End If
        f1.Dispose()
    End Sub

    ' -----< ベースプレート表示 >
    Sub base_s_182(ByRef g As Graphics, ByVal dati() As Integer)
        ' Printer form of base_s_shape, with the same geometry and scaling (larger plate side 80
        ' units, origin at 60, 40), drawn through the pr_ routines with labels centred by
        ' Len(as1). As on screen, dati(1) and dati(2) come from base_s_150.
        Dim rs1 As Single, b1 As Single, ci As Single
        Dim a1 As Single
        Dim f_font As Font
        Dim rb1 As Single
        Dim as1 As String
        Dim m As Single, e1 As Single, c1 As Single, fhgt As Single, fwid As Single, a3 As Single, ds As Single
        Dim dx As Single
        Dim co As Single

        f_font = New Font(pr_font_name, pr_font_size2)

        ' The label height scales chry by the ratio of the two print font sizes, and the width is
        ' half of it.
        fhgt = chry * pr_font_size2 / pr_font_size1
        fwid = fhgt / 2
        a3 = 80
        ' 寸法 Dxが基準
        ds = dati(5) / a3
        If dati(0) < 3 And dati(6) > dati(5) Then ds = dati(6) / a3
        a1 = dati(5) / ds : c1 = dati(1) / ds
        If dati(0) < 3 Then
            b1 = dati(6) / ds : e1 = dati(2) / ds
        Else
            b1 = a1 : e1 = c1
        End If

        ' 外枠
        Call pr_box(g, 60, 40, 60 + a1, 40 + b1, 1)
        ' 中空部
        dx = (a1 - c1) / 2
        co = (b1 - e1) / 2
        If dati(0) < 3 Then
            Call pr_line(g, 60 + dx, 40 + co, 60 + dx, 40 + co + e1, 0, 3)
            Call pr_line(g, 60 + a1 - dx, 40 + co, 60 + a1 - dx, 40 + co + e1, 0, 3)
            Call pr_line(g, 60 + dx, 40 + b1 / 2, 60 + a1 - dx, 40 + b1 / 2, 0, 3)
        Else
            Call pr_box(g, 60 + dx, 40 + co, 60 + dx + c1, 40 + co + c1, 3)
        End If
        ' 柱寸法
        as1 = Format(dati(1), "####")
        Call pr_print0(g, f_font, 60 + a1 / 2 - fwid * Len(as1) / 2, 40 + b1 + 16 - fhgt, as1)
        Call pr_line(g, 60 + dx, 40 + b1 + 4, 60 + dx, 40 + b1 + 16, 0, 0)
        Call pr_line(g, 60 + a1 - dx, 40 + b1 + 4, 60 + a1 - dx, 40 + b1 + 16, 0, 0)
        Call pr_line(g, 60 + dx, 40 + b1 + 16, 60 + a1 - dx, 40 + b1 + 16, 0, 0)

        ' 外形寸法
        as1 = Format(dati(5), "####")
        Call pr_print0(g, f_font, 60 + a1 / 2 - fwid * Len(as1) / 2, 40 + b1 + 30 - fhgt, as1)
        Call pr_line(g, 60, 40 + b1 + 4, 60, 40 + b1 + 30, 0, 0)
        Call pr_line(g, 60 + a1, 40 + b1 + 4, 60 + a1, 40 + b1 + 30, 0, 0)
        Call pr_line(g, 60, 40 + b1 + 30, 60 + a1, 40 + b1 + 30, 0, 0)

        ' As on screen, a zero dati(6) leaves the D text in as1 for the side label.
        If dati(6) > 0 Then
            as1 = Format(dati(6), "####")
        End If
        Call pr_print0(g, f_font, 60 + a1 + 16, CSng(40 + b1 / 2 - fhgt / 2.0), as1)
        Call pr_line(g, 60 + a1 + 4, 40, 60 + a1 + 12, 40, 0, 0)
        Call pr_line(g, 60 + a1 + 4, 40 + b1, 60 + a1 + 12, 40 + b1, 0, 0)
        Call pr_line(g, 60 + a1 + 12, 40, 60 + a1 + 12, 40 + b1, 0, 0)

        ' ボルト配置
        rs1 = dati(7) / ds
        Call pr_bolt_dsp(g, (60 + rs1), (40 + rs1))
        Call pr_bolt_dsp(g, (60 + rs1), (40 + b1 - rs1))
        Call pr_bolt_dsp(g, (60 + a1 - rs1), (40 + rs1))
        Call pr_bolt_dsp(g, (60 + a1 - rs1), (40 + b1 - rs1))
        If dati(0) Mod 3 = 1 Then
            Call pr_bolt_dsp(g, (60 + rs1), (40 + b1 / 2))
            Call pr_bolt_dsp(g, (60 + a1 - rs1), (40 + b1 / 2))
            ' ボルト列数
            If dati(0) > 2 Then
                Call pr_bolt_dsp(g, (60 + a1 / 2), (40 + rs1))
                Call pr_bolt_dsp(g, (60 + a1 / 2), (40 + b1 - rs1))
            End If
        ElseIf dati(0) Mod 3 = 2 Then
            m = (b1 - 2 * rs1) / 3
            Call pr_bolt_dsp(g, (60 + rs1), (40 + rs1 + m))
            Call pr_bolt_dsp(g, (60 + rs1), (40 + rs1 + m + m))
            Call pr_bolt_dsp(g, (60 + a1 - rs1), (40 + rs1 + m))
            Call pr_bolt_dsp(g, (60 + a1 - rs1), (40 + rs1 + m + m))
            ' ボルト列数
            If dati(0) > 2 Then
                Call pr_bolt_dsp(g, (60 + rs1 + m), (40 + rs1))
                Call pr_bolt_dsp(g, (60 + rs1 + m + m), (40 + rs1))
                Call pr_bolt_dsp(g, (60 + rs1 + m), (40 + b1 - rs1))
                Call pr_bolt_dsp(g, (60 + rs1 + m + m), (40 + b1 - rs1))
            End If
        End If
        as1 = Format(dati(7), "####")
        Call pr_print0(g, f_font, 60, 40 - 12 - fhgt, as1)
        Call pr_line(g, 60, 40 - 12, 60, 40 - 4, 0, 0)
        Call pr_line(g, 60 + rs1, 40 - 12, 60 + rs1, 40 - 4, 0, 0)
        Call pr_line(g, 60, 40 - 12, 60 + rs1, 40 - 12, 0, 0)
        Call pr_print0(g, f_font, 60 - 12 - (Len(as1) + 1) * fwid, 40 + rs1 / 2 - fhgt / 2, as1)
        Call pr_line(g, 60 - 12, 40, 60 - 4, 40, 0, 0)
        Call pr_line(g, 60 - 12, 40 + rs1, 60 - 4, 40 + rs1, 0, 0)
        Call pr_line(g, 60 - 12, 40, 60 - 12, 40 + rs1, 0, 0)

        ' リブプレート
        If dati(9) = 1 Then
            ' ci plays the role of e_tmp in base_s_150: layout 3 with a rib offset is treated as
            ' layout 4.
            ci = dati(0)
            If ci = 3 And dati(8) > 0 Then ci += 1
            If ci Mod 3 = 0 Then
                Call pr_line(g, 60, 40 + b1 / 2, 60 + dx, 40 + b1 / 2, 0, 1)
                Call pr_line(g, 60 + a1 - dx, 40 + b1 / 2, 60 + a1, 40 + b1 / 2, 0, 1)
                If ci > 2 Then
                    Call pr_line(g, 60 + a1 / 2, 40, 60 + a1 / 2, 40 + co, 0, 1)
                    Call pr_line(g, 60 + a1 / 2, 40 + b1 - co, 60 + a1 / 2, 40 + b1, 0, 1)
                End If
            Else
                rb1 = dati(8) / ds
                Call pr_line(g, 60, 40 + rs1 + rb1, 60 + dx, 40 + rs1 + rb1, 0, 1)
                Call pr_line(g, 60, 40 + b1 - rs1 - rb1, 60 + dx, 40 + b1 - rs1 - rb1, 0, 1)
                Call pr_line(g, 60 + a1 - dx, 40 + rs1 + rb1, 60 + a1, 40 + rs1 + rb1, 0, 1)
                Call pr_line(g, 60 + a1 - dx, 40 + b1 - rs1 - rb1, 60 + a1, 40 + b1 - rs1 - rb1, 0, 1)
                If ci > 2 Then
                    Call pr_line(g, 60 + rs1 + rb1, 40, 60 + rs1 + rb1, 40 + co, 0, 1)
                    Call pr_line(g, 60 + a1 - rs1 - rb1, 40, 60 + a1 - rs1 - rb1, 40 + co, 0, 1)
                    Call pr_line(g, 60 + rs1 + rb1, 40 + b1 - co, 60 + rs1 + rb1, 40 + b1, 0, 1)
                    Call pr_line(g, 60 + a1 - rs1 - rb1, 40 + b1 - co, 60 + a1 - rs1 - rb1, 40 + b1, 0, 1)
                End If
                If ci Mod 3 = 2 Then
                    Call pr_line(g, 60, 40 + b1 / 2, 60 + dx, 40 + b1 / 2, 0, 1)
                    Call pr_line(g, 60 + a1 - dx, 40 + b1 / 2, 60 + a1, 40 + b1 / 2, 0, 1)
                    If ci > 2 Then
                        Call pr_line(g, 60 + a1 / 2, 40, 60 + a1 / 2, 40 + co, 0, 1)
                        Call pr_line(g, 60 + a1 / 2, 40 + b1 - co, 60 + a1 / 2, 40 + b1, 0, 1)
                    End If
                End If
                as1 = Format(dati(8), "####")
                Call pr_print0(g, f_font, 60 - 12 - (Len(as1) + 1) * fwid, 40 + rs1 + rb1 / 2 - fhgt / 2, as1)
                Call pr_line(g, 60 - 12, 40 + rs1 + rb1, 60 - 4, 40 + rs1 + rb1, 0, 0)
                Call pr_line(g, 60 - 12, 40 + rs1, 60 - 12, 40 + rs1 + rb1, 0, 0)
            End If
        End If
        f_font.Dispose()

    End Sub

    ' -----< ボルト配置表示 >
    Private Sub pr_bolt_dsp(ByRef g As Graphics, _
                         ByVal x1 As Single, ByVal y1 As Single)
        Call pr_circle(g, x1, y1, 2, 0)
    End Sub

    ' -----< データの保存 >
    Sub base_s_190(ByVal datf() As Single, ByVal dati() As Integer, _
                    ByVal resf() As Single, ByVal addi() As Integer, _
                    ByVal datf2() As Single, ByVal resf2() As Single, _
                    ByVal title As String)
        ' Exports every record to XmlFileName. Each record is read with base_s_ref into the
        ' argument arrays, used as buffers, and written as a Record element through base_s_191.
        ' For HTML output the XML is transformed with either the sample stylesheet ("Sample_S",
        ' two-digit job_id, ".Xsl") from xsl_path or XslFileName. A missing sample stylesheet
        ' stops with an error after the XML has already been written.
        Dim ifile As Integer
        Dim ssl As String, n1 As String, n3 As String
        Dim n2 As String = XmlFileName
        Dim s1 As String

        ' 出力準備
        n3 = XmlRootName

        ' File number 2 keeps the output open while base_s_ref opens and closes file 1 for each
        ' record.
        FileOpen(2, n2, OpenMode.Output)
        PutDeclare()  ' XML文書宣言を書き込む
        PutTagOpen(n3, "", -1)  ' ルート開始

        ' 基本リストを読み込みXML出力
        For ifile = 1 To counter
            If base_s_ref(datf, dati, resf, addi, datf2, resf2, title, ifile) > 0 Then
                PutTagOpen("Record", "", 0)
                base_s_191(datf, dati, resf, addi, datf2, resf2, title)
                PutTagClose("Record", 0)
            End If
        Next ifile

        ' ルート終了
        PutTagClose(n3, -1)

        FileClose(2)

        ' HTML 変換
        If bMakeHtm Then
            n1 = HtmFileName
            If bSampleXsl Then
                ssl = "Sample_S" & Format(job_id, "00") & ".Xsl"
                s1 = xsl_path & "\" & ssl
                If System.IO.File.Exists(s1) = False Then
                    Call err_200("スタイルシート " & ssl & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                s1 = XslFileName
            End If
            Call ExportHtm(n2, s1, n1)
        End If
    End Sub

    ' -----< XML エクスポート >
    Sub base_s_191(ByVal datf() As Single, ByVal dati() As Integer, _
                    ByVal resf() As Single, ByVal addi() As Integer, _
                    ByVal datf2() As Single, ByVal resf2() As Single, _
                    ByVal title As String)
        ' Writes one record. Tag names and their sections must match base_s_201: 径, F, L and A
        ' inside アンカーボルト; t, D, B, a, g and F inside ベースプレート; t and h inside リブプレート; 材料, B and D
        ' inside コンクリート. base_s_201 skips computed values such as T, the moments, γ and 検定比, so an
        ' import does not restore them.
        Dim id As String, s1 As String
        Dim ikai As Integer, i1 As Integer
        Dim ip As Single

        ' 現在のレコードを書き込む
        PutElement("Name", "", title, 1, 0)
        id = MakeStrProp("ID", dati(0))
        PutElement("種別", id, "", 1, 0)

        ' 断面寸法
        If dati(0) < 3 Then
            s1 = "H-"
        Else
            s1 = "□-"
        End If
        s1 = s1 & Format(addi(0), "####")
        For i1 = 1 To 3
            If addi(i1) = 0 Then Exit For
            s1 = s1 & "x" & Format(addi(i1), "####")
        Next
        PutElement("柱断面", "", s1, 1, 0)

        id = MakeStrProp("ID", dati(15))
        ' 鉄骨材料
        If dati(0) >= 3 And (dati(15) = 0 Or dati(15) = 2) Then
            If dati(15) = 0 Then
                s1 = "STKR400"
            Else
                s1 = "STKR490"
            End If
        Else
            s1 = stl_c(dati(15))
        End If

        PutElement("鉄骨材料", id, s1, 1, 0)

        ' アンカーボルト
        PutTagOpen("アンカーボルト", "", 1)
        PutElement("径", "", dati(3), 2, 0)
        PutElement("本数", "", (2 + dati(0) Mod 3), 2, 0)
        PutElement("F", "", float_to_int_to_str(datf(0)), 2, 0)
        PutElement("L", "", addi(5), 2, 0)
        PutElement("T", "", float_to_int_to_str(t_to_kn(resf(5))), 2, 0)
        PutElement("A", "", Format(datf(12), "##0.00"), 2, 0)
        Call num_out_22(resf(8), s1)
        PutElement("検定比", "", s1, 2, 0)

        PutTagClose("アンカーボルト", 1)

        ' ベースプレート
        PutTagOpen("ベースプレート", "", 1)
        PutElement("t", "", dati(4), 2, 0)
        PutElement("D", "", dati(5), 2, 0)
        ' A zero B is written as D, so an imported square plate gets dati(6) = D.
        If dati(6) > 0 Then
            PutElement("B", "", dati(6), 2, 0)
        Else
            PutElement("B", "", dati(5), 2, 0)
        End If

        PutElement("a", "", dati(7), 2, 0)
        PutElement("g", "", dati(8), 2, 0)
        PutElement("F", "", float_to_int_to_str(datf(1)), 2, 0)

        PutElement("片持ち版M", "", float_to_int_to_str(tcm_to_nm(resf(9))), 2, 0)
        PutElement("二辺固定版M", "", float_to_int_to_str(tcm_to_nm(resf(10))), 2, 0)
        PutElement("三辺固定版M", "", float_to_int_to_str(tcm_to_nm(resf(11))), 2, 0)
        id = MakeStrProp("幅", float_to_int_to_str(10.0 * resf(13)))
        PutElement("引張側M", id, float_to_int_to_str(tcm_to_nm(resf(12))), 2, 0)
        Call num_out_60(kgcm2_to_nmm2(1000.0 * resf(14)), s1)
        PutElement("σb", "", s1, 2, 0)
        Call num_out_22(resf(16), s1)
        PutElement("検定比", "", s1, 2, 0)

        PutTagClose("ベースプレート", 1)

        ' リブプレート
        If dati(9) > 0 Then
            PutTagOpen("リブプレート", "", 1)
            PutElement("t", "", dati(10), 2, 0)
            PutElement("h", "", dati(11), 2, 0)
            PutElement("Q", "", float_to_int_to_str(t_to_kn(resf(17))), 2, 0)
            Call num_out_22(resf(20), s1)
            PutElement("検定比", "", s1, 2, 0)

            PutTagClose("リブプレート", 1)
        End If

        ' コンクリート
        PutTagOpen("コンクリート", "", 1)
        PutElement("材料", "", "Fc" & float_to_int_to_str(datf(2)), 2, 0)
        Call num_out_41(kgcm2_to_nmm2(resf(2)), s1)
        PutElement("σc", "", s1, 2, 0)

        Call num_out_22(resf(4), s1)
        PutElement("検定比", "", s1, 2, 0)
        If dati(12) = 2 Then
            PutElement("B", "", float_to_int_to_str(datf(7)), 2, 0)
            PutElement("D", "", float_to_int_to_str(datf(8)), 2, 0)
        End If

        PutTagClose("コンクリート", 1)

        ' せん断耐力
        id = MakeStrProp("Method", dati(12))
        PutTagOpen("せん断耐力", id, 1)
        PutElement("R", "", float_to_int_to_str(t_to_kn(resf(21))), 2, 0)
        Call num_out_22(resf(22), s1)
        PutElement("検定比", "", s1, 2, 0)
        PutTagClose("せん断耐力", 1)

        ' 回転剛性
        If addi(5) > 0 And resf(29) > 0.001 Then
            Call num_out_42(0.01 * tcm_to_nm(resf(29)), s1)
        Else
            s1 = "0"
        End If
        PutElement("回転剛性", "", s1, 1, 0)

        ' 応力
        PutElement("NL", "", float_to_int_to_str(datf(3)), 1, 0)
        PutElement("NE", "", float_to_int_to_str(datf(10)), 1, 0)
        PutElement("MS", "", float_to_int_to_str(datf(4)), 1, 0)
        PutElement("QS", "", float_to_int_to_str(datf(5)), 1, 0)
        PutElement("e", "", float_to_int_to_str(10.0 * resf(0)), 1, 0)
        PutElement("xn", "", float_to_int_to_str(10.0 * resf(1)), 1, 0)
        PutElement("NE2", "", float_to_int_to_str(datf2(0)), 1, 0)
        PutElement("MS2", "", float_to_int_to_str(datf2(1)), 1, 0)
        PutElement("QS2", "", float_to_int_to_str(datf2(2)), 1, 0)

        ' 終局耐力
        If dati(13) = 0 Then
            ikai = 0    ' 検定しない
        ElseIf dati(14) = 0 Then
            ikai = 1    ' 伸び能力なし
        Else
            ikai = 2    ' 伸び能力あり
        End If
        ' Method 0, 1 or 2 encodes dati(13) and dati(14); base_s_201 decodes it back onto the
        ' base_s_init defaults.
        id = MakeStrProp("Method", ikai)
        PutTagOpen("終局耐力", id, 1)

        If dati(13) = 1 And dati(14) = 1 Then
            PutElement("Mu", "", float_to_int_to_str(t_to_kn(resf(24))), 2, 0)
            ip = get_alpha(dati(16), dati(15), datf(11))
            Call num_out_22(ip, s1)
            PutElement("α", "", s1, 2, 0)
            PutElement("Mp", "", float_to_int_to_str(t_to_kn(resf(28))), 2, 0)
            PutElement("αMp", "", float_to_int_to_str(ip * t_to_kn(resf(28))), 2, 0)
            Call num_out_22(datf(9), s1)
            PutElement("γ", "", s1, 2, 0)
            PutElement("γM", "", float_to_int_to_str(datf(9) * datf(4)), 2, 0)
            PutElement("Qu", "", float_to_int_to_str(t_to_kn(resf(25))), 2, 0)
            PutElement("γQ", "", float_to_int_to_str(datf(9) * datf(5)), 2, 0)

        ElseIf dati(13) = 1 And dati(14) = 0 Then
            Call num_out_22(datf(9), s1)
            PutElement("γ", "", s1, 2, 0)
            PutElement("σc", "", float_to_int_to_str(kgcm2_to_nmm2(resf(24))), 2, 0)

            Call num_out_22(kgcm2_to_nmm2(resf(24)) / datf(2), s1)
            PutElement("検定比σc", "", s1, 2, 0)

            PutElement("T", "", float_to_int_to_str(t_to_kn(resf(25)) / (2 + dati(0) Mod 3)), 2, 0)
            Call num_out_22(10.0 * t_to_kn(resf(26)) / datf(0), s1)
            PutElement("検定比T", "", s1, 2, 0)
            PutElement("R", "", float_to_int_to_str(t_to_kn(resf(27))), 2, 0)

            Call num_out_22(datf(9) * Math.Abs(datf(5)) / t_to_kn(resf(27)), s1)
            PutElement("検定比R", "", s1, 2, 0)
        End If
        PutTagClose("終局耐力", 1)
    End Sub

    ' -----< データのインポート >
    Function base_s_200(ByVal datf() As Single, ByVal dati() As Integer, _
                        ByVal resf() As Single, ByVal addi() As Integer, _
                        ByVal datf2() As Single, ByVal resf2() As Single, _
                        ByVal title As String) As Integer
        ' Replaces the work file with the records in XmlFileName and returns how many were
        ' imported. The current file is first copied to FilTmp and deleted. Each Record is parsed
        ' onto fresh base_s_init defaults and written by base_s_170 with flag 1, so the stored
        ' results stay zero. Any exception discards the count; with no records imported the backup
        ' is copied back, and the backup is then deleted.
        Dim ifile As Integer
        Dim reader As New Xml.XmlTextReader(XmlFileName)
        ' With no resolver, the reader does not fetch external resources named in the document.
        reader.XmlResolver = Nothing

        ' 現在のデータ
        ifile = 0
        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If

        ' XMLレコードを読み込み、リスト出力
        Try
            While (reader.Read())
                If reader.NodeType = Xml.XmlNodeType.Element Then

                    If reader.Name = "Record" Then
                        Call base_s_init(datf, dati, resf, addi, datf2, resf2, title)
                        ' ifile is incremented before writing, so records are stored as 1, 2, 3 in
                        ' document order, whatever the file held before.
                        If base_s_201(datf, dati, resf, addi, datf2, resf2, title, reader) > 0 Then
                            ifile += 1
                            Call base_s_170(datf, dati, resf, addi, datf2, resf2, title, ifile, 1)
                        End If
                    End If
                End If
            End While
        Catch
            ifile = 0
        End Try
        reader.Close()
        If ifile = 0 Then
            Call err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then FileCopy(FilTmp, FilWrk)
        End If
        If System.IO.File.Exists(FilTmp) Then System.IO.File.Delete(FilTmp)
        Return ifile
    End Function

    ' -----< XMLレコード読込 >
    Private Function base_s_201(ByRef datf() As Single, ByRef dati() As Integer, _
                                 ByRef resf() As Single, ByRef addi() As Integer, _
                                 ByRef datf2() As Single, ByVal resf2() As Single, _
                                 ByRef title As String, ByRef reader As Xml.XmlTextReader) As Integer
        ' Reads one Record up to its end tag and returns 1. It returns 0 if the document ends
        ' first; an exception is shown and passed on to base_s_200. Text is assigned by the last
        ' start element elm, and si tracks the enclosing section, so F, t, D and B go to different
        ' fields.
        Dim ikai As Integer, ikai2 As Integer, elm As String, s As String, si As Integer, i As Integer
        Dim sgw(7) As Single

        ' Section-dependent tags are ignored outside their section because si returns to 0 at each
        ' section end tag. A リブプレート start tag also sets dati(9) = 1. 終局耐力 Method 1 clears only
        ' dati(14) and keeps the dati(13) = 1 set by base_s_init.
        Try
            si = 0    ' 要素初期化
            While (reader.Read())
                If reader.NodeType = Xml.XmlNodeType.Element Then
                    ' 要素開始
                    elm = reader.Name
                    Select Case elm
                        Case "種別"
                            dati(0) = GetIntAttr(reader, "ID")
                        Case "鉄骨材料"
                            dati(15) = GetIntAttr(reader, "ID")
                        Case "アンカーボルト"
                            si = 1    ' アンカーボルト
                        Case "ベースプレート"
                            si = 2    ' ベースプレート
                        Case "リブプレート"
                            si = 3    ' リブプレート
                            dati(9) = 1
                        Case "コンクリート"
                            si = 4    ' コンクリート
                        Case "せん断耐力"
                            dati(12) = GetIntAttr(reader, "Method")
                        Case "終局耐力"
                            ikai = GetIntAttr(reader, "Method")
                            If ikai = 0 Then    ' 検定しない
                                dati(13) = 0
                            ElseIf ikai = 1 Then     ' 伸び能力なし
                                dati(14) = 0
                            ElseIf ikai = 2 Then
                                dati(14) = 1  ' 伸び能力あり
                            End If
                    End Select
                ElseIf reader.NodeType = Xml.XmlNodeType.Text Then
                    ' テキスト取得
                    s = reader.Value
                    Select Case elm
                        Case "Name"
                            title = s
                        Case "柱断面"
                            ' get_stl_memb parses section text in the form base_s_191 writes
                            ' (prefix, then values joined by "x") into sgw. The first four values
                            ' become addi(0..3), with 0.001 added before the Integer conversion.
                            Call get_stl_memb(s, ikai, ikai2, sgw, 1)
                            For i = 0 To 3
                                addi(i) = sgw(i) + 0.001
                            Next
                        Case "径"
                            If si = 1 Then   ' アンカーボルト
                                dati(3) = str_to_int(s, 0)
                            End If
                        Case "F"
                            If si = 1 Then   ' アンカーボルト
                                datf(0) = str_to_float(s)
                            ElseIf si = 2 Then   ' ベースプレート
                                datf(1) = str_to_float(s)
                            End If
                        Case "L"
                            If si = 1 Then   ' アンカーボルト
                                addi(5) = str_to_int(s, 0)
                            End If
                        Case "A"
                            If si = 1 Then   ' アンカーボルト
                                datf(12) = str_to_float(s)
                            End If
                        Case "t"
                            If si = 2 Then   ' ベースプレート
                                dati(4) = str_to_int(s, 0)
                            ElseIf si = 3 Then   ' リブプレート
                                dati(10) = str_to_int(s, 0)
                            End If
                        Case "D"
                            If si = 2 Then   ' ベースプレート
                                dati(5) = str_to_int(s, 0)
                            ElseIf si = 4 Then   ' コンクリート
                                datf(8) = str_to_float(s)
                            End If
                        Case "B"
                            If si = 2 Then   ' ベースプレート
                                dati(6) = str_to_int(s, 0)
                            ElseIf si = 4 Then   ' コンクリート
                                datf(7) = str_to_float(s)
                            End If
                        Case "a"
                            If si = 2 Then   ' ベースプレート
                                dati(7) = str_to_int(s, 0)
                            End If
                        Case "g"
                            If si = 2 Then   ' ベースプレート
                                dati(8) = str_to_int(s, 0)
                            End If
                        Case "h"
                            If si = 3 Then   ' リブプレート
                                dati(11) = str_to_int(s, 0)
                            End If
                        Case "材料"
                            If si = 4 Then   ' コンクリート
                                ' get_concrete_data parses the "Fc" text written by base_s_191
                                ' into datf(2).
                                Call get_concrete_data(s, ikai, datf(2))
                            End If
                        Case "NL"
                            datf(3) = str_to_float(s)
                        Case "NE"
                            datf(10) = str_to_float(s)
                        Case "MS"
                            datf(4) = str_to_float(s)
                        Case "QS"
                            datf(5) = str_to_float(s)
                        Case "NE2"
                            datf2(0) = str_to_float(s)
                        Case "MS2"
                            datf2(1) = str_to_float(s)
                        Case "QS2"
                            datf2(2) = str_to_float(s)
                    End Select
                ElseIf reader.NodeType = Xml.XmlNodeType.EndElement Then
                    ' 要素終了
                    Select Case reader.Name
                        Case "アンカーボルト", "ベースプレート", "リブプレート", "コンクリート"
                            si = 0
                        Case "Record"    ' レコード読込
                            Return 1
                    End Select
                End If
            End While
        Catch
            Call err_100(81, 0)
            Throw
        End Try
        Return 0

    End Function

    ' -----< PDF 出力 >
    Sub base_s_pdf()
        ' Renders every page to PDF by calling base_s_180 with no Graphics until it returns 0,
        ' adding a new page after each page that has a successor. pr_page_count starts at 1 and
        ' counts pages, and pr_data_count carries the next record. _pdf is 1 during the loop;
        ' base_s_181 reads it to place the stiffness exponent. With zero rows or columns
        ' configured, the counters are reset and nothing is saved.
        pr_page_count = 1
        pr_data_count = 1
        Call pdf_init()

        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        _pdf = 1
        Do
            pr_data_count = base_s_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0 : Exit Do
            Else
                pr_page_count += 1
                _c1pdf.NewPage()
            End If
        Loop
        _pdf = 0
        _c1pdf.Save(PdfFileName)
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    '-----< データを変換 >----------------------------------------------------------
    Sub base_s_convert()

        ' Widens every record from the DATA_BYTE_OLD layout to DATA_BYTE. It copies the old bytes
        ' unchanged, one Byte at a time through the variable named dati, and appends 5 + 30 zero
        ' Singles (140 bytes) for datf2 and resf2. The output goes to FilTmp, which then replaces
        ' FilWrk, so counter must hold the number of old records.
        Dim dati As Byte, ss As Integer, si As Integer

        Dim we As Single
        we = 0.0
        FileOpen(2, FilWrk, OpenMode.Binary, OpenAccess.Read)
        FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.Write)

        For ss = 1 To counter
            For si = 1 To datsize_old
                FileGet(2, dati)
                FilePut(1, dati)
            Next
            For si = 0 To Dn2
                FilePut(1, we)
            Next
            For si = 0 To Rn
                FilePut(1, we)
            Next
        Next
        Dim ifile(0) As Integer
        ifile(0) = 1 : FileClose(ifile)
        ifile(0) = 2 : FileClose(ifile)

        System.IO.File.Delete(FilWrk)
        FileCopy(FilTmp, FilWrk)
        System.IO.File.Delete(FilTmp)

    End Sub

    ' -----< データ出力オプション外部起動 >
    Function load_print_data() As Integer
        ' Shows the print-data dialog modally and returns 1 when it closes with OK, otherwise 0.
        ' The active form's position is saved in cur_left and cur_top first; the other load_
        ' routines below follow the same pattern.
        Dim f1 As Form, f2 As frmPrnData
        Dim c As Integer

        f1 = Form.ActiveForm
        f2 = New frmPrnData()
        cur_left = f1.Left : cur_top = f1.Top    ' フォームの現在位置を記憶
        c = 0
        If f2.ShowDialog() = Windows.Forms.DialogResult.OK Then c = 1
        f2.Dispose()
        Return c
    End Function

    ' -----< プリントスタイル設定オプション外部起動 >
    Sub load_prn_style()
        ' Same pattern with frmPrnStyle, except that the dialog result is not reported.
        Dim f1 As Form, f2 As frmPrnStyle

        f1 = Form.ActiveForm
        f2 = New frmPrnStyle()
        cur_left = f1.Left : cur_top = f1.Top    ' フォームの現在位置を記憶
        f2.ShowDialog()
        f2.Dispose()
    End Sub

    ' -----< タイトル設定オプション外部起動 >
    Function load_title() As Integer
        ' Returns 1 when frmTitle closes with OK.
        Dim f1 As Form, f2 As frmTitle
        Dim c As Integer

        f1 = Form.ActiveForm
        f2 = New frmTitle()
        cur_left = f1.Left : cur_top = f1.Top    ' フォームの現在位置を記憶
        c = 0
        If f2.ShowDialog() = Windows.Forms.DialogResult.OK Then c = 1
        f2.Dispose()
        Return c
    End Function

    ' -----< データ削除オプション外部起動 >
    Function load_delete() As Integer
        ' Returns 1 when frmDelete closes with OK.
        Dim f1 As Form, f2 As frmDelete
        Dim c As Integer

        f1 = Form.ActiveForm
        f2 = New frmDelete()
        cur_left = f1.Left : cur_top = f1.Top    ' フォームの現在位置を記憶
        c = 0
        If f2.ShowDialog() = Windows.Forms.DialogResult.OK Then c = 1
        f2.Dispose()
        Return c
    End Function

    ' -----< ソートオプション外部起動 >
    Function load_sort() As Integer
        ' Returns 1 when frmSort closes with OK.
        Dim f1 As Form, f2 As frmSort
        Dim c As Integer

        f1 = Form.ActiveForm
        f2 = New frmSort()
        cur_left = f1.Left : cur_top = f1.Top    ' フォームの現在位置を記憶
        c = 0
        If f2.ShowDialog() = Windows.Forms.DialogResult.OK Then c = 1
        f2.Dispose()
        Return c
    End Function

    ' -----< エクスポートオプション外部起動 >
    Function load_exp_xml() As Integer
        ' Returns 1 when frmExpXml closes with OK.
        Dim f1 As Form, f2 As frmExpXml
        Dim c As Integer

        f1 = Form.ActiveForm
        f2 = New frmExpXml()
        cur_left = f1.Left : cur_top = f1.Top    ' フォームの現在位置を記憶
        c = 0
        If f2.ShowDialog() = Windows.Forms.DialogResult.OK Then c = 1
        f2.Dispose()
        Return c
    End Function

End Module
