''' <summary>
''' Computes section properties, allowable bending moments and allowable shear for a beam with a
''' wall above it, below it or both, and stores, prints and exports the results. ext_def fills the
''' module-level bar and wall-bar tables that the other routines index. bwall_init sets input
''' defaults, and bwall_150 turns the datf/dati inputs into the resf results, setting dati(20) only
''' when it succeeds. bwall_170 writes record n to the binary work file and bwall_ref reads it back;
''' bwall_dsp, bwall_180/181 and bwall_190/191 format those records for the screen, for printing or
''' PDF, and for XML/HTML. bwall_200/201 rebuild the work file from XML, and the load_* routines
''' open modal dialogs.
''' </summary>
Module Bwall

    ''' <summary>
    ''' Upper index of datf, so each input set holds 20 Singles (0..19); bwall_150, bwall_170,
    ''' bwall_ref and bwall_init all loop to it, and bwall_180 sizes its local copy as datf(19).
    ''' </summary>
    Public Const Dn As Integer = 19
    ''' <summary>
    ''' Upper index of resf, 60 Singles (0..59); bwall_150 zeros all of them first, so any slot it
    ''' does not compute stays 0 in saved records.
    ''' </summary>
    Public Const Rn As Integer = 59
    ''' <summary>
    ''' Upper index of dati; bwall_170 narrows each of the 25 entries to a Short, so the file holds
    ''' 2 bytes per entry.
    ''' </summary>
    Public Const MaxDati As Integer = 24
    ''' <summary>
    ''' Upper index of m_dsp; bwall_dsp fills display slots 0..21, and its max_dsp argument must not
    ''' exceed this.
    ''' </summary>
    Public Const MAX_RESF As Integer = 21
    ''' <summary>
    ''' Record stride in the work file. After the title, a record holds 20 Singles (80 bytes), 25
    ''' Shorts (50), 60 Singles (240) and 11 Shorts (22), which is 392 bytes, so the stride must
    ''' leave room for what title_fil writes.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 443

    ''' <summary>
    ''' Rows are material indexes (the values stored in kei_mat) and columns are read as 0 and 1.
    ''' Column 0 pairs with the Fc/3 limit and column 1 with the 2*Fc/3 limit in bwall_150;
    ''' set_bar_ft1 fills it there.
    ''' </summary>
    Public bar_ft(,) As Single = New Single(3, 2) {}
    ''' <summary>
    ''' Per-bar area for each bar-size index, in the same order as bar_d_c; bwall_150 multiplies it
    ''' by 100 and by the bar count.
    ''' </summary>
    Public bar_at(11) As Single
    ''' <summary>
    ''' Per wall-bar-choice values averaged by bar_310 from two bar_ft rows; only rows 0..8 and
    ''' columns 0..1 are written.
    ''' </summary>
    Public kei_ft(,) As Single = New Single(9, 2) {}
    ''' <summary>
    ''' Wall-bar choice labels indexed by dati(10); the single sizes are left-padded to six
    ''' characters and trimmed before printing or export.
    ''' </summary>
    Public kei(9) As String

    Public at_n(11) As String
    ''' <summary>
    ''' Steel material names, looked up through kei_mat so that each bar size can carry its own
    ''' material.
    ''' </summary>
    Public bar_m_c(3) As String
    ''' <summary>
    ''' Bar-size names; the index is shared with bar_at, with the db1/db2 tables in bar_dtf and with
    ''' kei_mat.
    ''' </summary>
    Public bar_d_c(11) As String
    ''' <summary>
    ''' Concrete inputs handed to con_fs through module state; bwall_150 overwrites con_use and
    ''' con_mat just before calling it.
    ''' </summary>
    Public con_use As Single
    Public con_mat As Integer
    Public con_g As Single

    ''' <summary>
    ''' Area per wall-bar choice, parallel to kei and indexed by dati(10).
    ''' </summary>
    Public atf(8) As Single
    ''' <summary>
    ''' Scratch copy of kei_mat shared with the frmMat1 dialog; load_mat1 fills it before the dialog
    ''' opens and copies it back only on OK.
    ''' </summary>
    Public svi1(10) As Integer
    ''' <summary>
    ''' Strings produced by bwall_dsp, one per display slot.
    ''' </summary>
    Public m_dsp(MAX_RESF) As String
    Public frmMain As frmBwall

    ''' <summary>
    ''' Shows frmBwall only after RC6Mod.get_user_info returns True; otherwise Main returns without
    ''' opening any window.
    ''' </summary>
    <STAThread()> _
    Public Sub Main()
        If RC6Mod.get_user_info() = False Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.Run(New frmBwall)
    End Sub

    ''' <summary>
    ''' Fills the bar, wall-bar and concrete tables and resets the record counters and print size.
    ''' bar_at, atf, kei and the name tables are assigned nowhere else in this module, and the
    ''' calculation, printing and export routines all index them.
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
        ' Areas in bar-size order, from index 0 (D10) to index 10 (D41).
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
        ' Nine wall-bar choices, 0..8, that alternate a single size with a mixed pair. Their order
        ' matches atf and the barN rows in bar_310.
        kei(0) = "   D10"
        kei(1) = "D10D13"
        kei(2) = "   D13"
        kei(3) = "D13D16"
        kei(4) = "   D16"
        kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"
        ' A mixed choice takes the mean of its two neighbours, for example atf(1) = (0.71 + 1.27)
        ' / 2 = 0.99 and atf(5) = (1.99 + 2.87) / 2 = 2.43.
        atf(0) = 0.71
        atf(1) = 0.99
        atf(2) = 1.27
        atf(3) = 1.63
        atf(4) = 1.99
        atf(5) = 2.43
        atf(6) = 2.87
        atf(7) = 3.87
        atf(8) = 5.07
        con_use = 21.0
        con_g = 24.0
        con_mat = 0

        ' Clears the record count and cursor. Both the current and previous record sizes start at
        ' DATA_BYTE, which bwall_170 and bwall_ref use as the stride.
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE
        cur_name = ""
        cur_path = ""

        ' bwall_181 draws its frame pr_xw*chrx wide and (pr_yw-1)*line_h tall, so these values set
        ' the size of each printed block.
        pr_xw = 94
        pr_yw = 17

        get_file_name()
    End Sub

    ''' <summary>
    ''' For each wall-bar choice i, barN(i,0) and barN(i,1) are the bar-size indexes of the two
    ''' sizes it mixes, and they are equal for a single size. Each size goes through kei_mat to a
    ''' bar_ft material row, and kei_ft takes the mean of the two rows. Example: for i = 1 (D10D13),
    ''' with kei_mat(0) = 0 and kei_mat(1) = 2, kei_ft(1, j) = (bar_ft(0, j) + bar_ft(2, j)) / 2.
    ''' bar_ft must already be filled when this runs.
    ''' </summary>
    Sub bar_310(ByVal kei_mat As Integer())
        Dim i, j As Integer
        Dim barN(8, 1) As Integer
        Dim b1, b2 As Integer
        ' Row i lines up with kei(i): row 7 is (4,4), which is D22 alone, and row 3 is (1,2),
        ' which is D13 with D16.
        barN(0, 0) = 0
        barN(0, 1) = 0
        barN(1, 0) = 0
        barN(1, 1) = 1
        barN(2, 0) = 1
        barN(2, 1) = 1
        barN(3, 0) = 1
        barN(3, 1) = 2
        barN(4, 0) = 2
        barN(4, 1) = 2
        barN(5, 0) = 2
        barN(5, 1) = 3
        barN(6, 0) = 3
        barN(6, 1) = 3
        barN(7, 0) = 4
        barN(7, 1) = 4
        barN(8, 0) = 5
        barN(8, 1) = 5
        For i = 0 To 8
            b1 = kei_mat(barN(i, 0))
            b2 = kei_mat(barN(i, 1))
            For j = 0 To 1
                ' The mean is computed in Double and stored back into Single.
                kei_ft(i, j) = (bar_ft(b1, j) + bar_ft(b2, j)) / 2.0#
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Validates the inputs, then derives the geometry, bar depths, bending capacities and shear
    ''' capacities into resf. It returns 1 and sets dati(20) = 1 only on success. Any failed check
    ''' reports an error and returns 0, leaving resf all zero and dati(20) at 0. bwall_170 calls it
    ''' before saving, and bwall_dsp/bwall_191 rely on dati(20) to decide whether results exist.
    ''' </summary>
    Public Function bwall_150(ByRef datf0() As Single, ByRef dati() As Integer, _
       ByRef resf() As Single, ByVal kei_mat As Integer()) As Integer

        ' A local copy of the Dn+1 inputs; datf0 itself is only ever read.
        Dim datf(Dn) As Single
        Dim i, j As Integer
        Dim dir_v, dir_h As Boolean
        Dim sig1f(1) As Single
        Dim tf(1) As Single
        Dim bar_d_tf(1, 1) As Single
        Dim sct1f, sct0f, st1f As Single
        Dim n As Integer

        Dim pwf As Single
        Dim lam_c As Integer

        ' n is both the return value and a scratch index. Every error branch exits before n is
        ' reassigned, so failures return 0, and the success path ends with n = 1.
        n = 0
        For i = 0 To Dn
            datf(i) = datf0(i)
        Next i

        ' Clearing resf and the result flag first means a rejected input never leaves results from
        ' an earlier run in the caller's arrays.
        For i = 0 To Rn
            resf(i) = 0
        Next i
        dati(20) = 0

        ' The checks run in order and only the first failure is reported. Wall thickness must be
        ' at least 100. B, D and Fc must be positive. The shear factor datf(10) must be at least
        ' 0.99, so 1.0 passes despite rounding.
        If datf(4) < 100 Then
            Call err_200("壁厚が100mm以下の断面は取り扱えません", 0)
        ElseIf datf(0) < 0.001 Then
            Call err_300("B")
        ElseIf datf(1) < 0.001 Then
            Call err_300("D")
        ElseIf datf(4) < 0.001 Then
            Call err_300("壁厚")
        ElseIf datf(11) < 0.001 Then
            Call err_300("Fc")
        ElseIf datf(10) < 0.99 Then
            Call err_300("せん断力割増率")
        ElseIf datf(2) < 0.001 And datf(3) < 0.001 Then
            Call err_200("上または下の壁の長さを指定してください", 0)
            ' 断面性能計算
        Else
            ' resf(0) is the total depth D + upper wall + lower wall. sct0f is the area, B*D plus
            ' t times the two wall lengths. sct1f is twice the difference between the first
            ' moments of the lower and upper walls about the beam centre.
            resf(0) = datf(1) + datf(2) + datf(3)
            sct0f = datf(0) * datf(1) + datf(4) * (datf(2) + datf(3))
            sct1f = datf(4) * datf(3) * (datf(3) + datf(1))
            sct1f = sct1f - datf(4) * datf(2) * (datf(2) + datf(1))
            ' resf(1) is the centroid offset from the beam centre, positive toward the upper wall.
            ' Example: B = 300, D = 600, t = 150, no upper wall, lower wall 900. The area is
            ' 315000 and sct1f = 150*900*1500 = 202500000, so e = -321.4.
            resf(1) = -0.5 * sct1f / sct0f
            ' resf(2) is the distance from the lower edge to the centroid and resf(3) the distance
            ' from the upper edge; in the example they are 1200 - 321.4 = 878.6 and 621.4.
            resf(2) = datf(3) + 0.5 * datf(1) + resf(1)
            resf(3) = resf(0) - resf(2)
            ' 鉄筋の断面位置
            Call bar_dtf(dati(0), dati(1), dati(4), dati(6), _
               datf(12), sct0f, sct1f, st1f)
            ' bar_dtf has just overwritten sct0f with the layer-weighted depth of the top bars and
            ' sct1f with their first-layer depth, both measured from the beam face. From here on
            ' they no longer hold the area and moment. If either depth exceeds D, the bars do not
            ' fit in the beam.
            If sct0f > datf(1) Or sct1f > datf(1) Then
                Call err_200("梁の有効せいが確保できません", 0)
            Else
                ' The top bars give resf(4) (first layer) and resf(5) (weighted); the bottom bars,
                ' checked next, give resf(6) and resf(7). Both sets use bar size dati(4) and
                ' stirrup size dati(6).
                resf(4) = sct1f
                resf(5) = sct0f
                Call bar_dtf(dati(2), dati(3), dati(4), dati(6), _
                   datf(12), sct0f, sct1f, st1f)
                If sct0f > datf(1) Or sct1f > datf(1) Then
                    Call err_200("梁の有効せいが確保できません", 0)
                Else
                    resf(6) = sct1f
                    resf(7) = sct0f

                    ' Maps the wall-bar choice to the larger bar size it contains, for example 3
                    ' (D13D16) gives 2 (D16). That size is passed as bar2 to bar_dtf for the
                    ' wall's flexural bars.
                    Select Case dati(10)
                        Case 1, 2
                            n = 1
                        Case 3, 4
                            n = 2
                        Case 5, 6
                            n = 3
                        Case 7
                            n = 4
                        Case 8
                            n = 5
                        Case Else
                            n = 0
                    End Select
                    ' 縦筋の断面位置
                    Call bar_dtf(dati(14), dati(15), dati(16), n, _
                       datf(12), sct0f, sct1f, st1f)
                    ' The depths of the wall's flexural bars come from counts dati(14)/dati(15)
                    ' and size dati(16).
                    resf(8) = sct1f
                    resf(9) = sct0f
                    ' A wall counts as present when its length is at least 0.001. That decides
                    ' whether the wall's flexural bars or the beam's own bars take tension on that
                    ' side.
                    If datf(2) < 0.001 Then
                        dir_v = False
                    Else
                        dir_v = True
                    End If
                    If datf(3) < 0.001 Then
                        dir_h = False
                    Else
                        dir_h = True
                    End If
                    ' Converts the cover-side depths into depths measured from the opposite face.
                    ' resf(10) comes from the first layer and resf(11) from the weighted layer.
                    If dir_v = True Then
                        resf(10) = resf(0) - resf(8)
                        resf(11) = resf(0) - resf(9)
                    Else
                        resf(10) = resf(0) - resf(4)
                        resf(11) = resf(0) - resf(5)
                    End If
                    ' The bottom-tension case mirrors the top-tension case: it uses the wall's
                    ' flexural bars when a lower wall exists, and the beam bottom bars otherwise.
                    If dir_h = True Then
                        resf(12) = resf(0) - resf(8)
                        resf(13) = resf(0) - resf(9)
                    Else
                        resf(12) = resf(0) - resf(6)
                        resf(13) = resf(0) - resf(7)
                    End If

                    ' xn is two-thirds of the distance from the centroid to the compressed edge.
                    ' In the example, resf(14) = 878.6*2/3 = 585.7 and resf(15) = 621.4*2/3 =
                    ' 414.3.
                    resf(14) = (resf(0) - resf(3)) * 2.0# / 3.0#
                    resf(15) = (resf(0) - resf(2)) * 2.0# / 3.0#
                    ' 曲げ補強筋の引張鉄筋比
                    tf(0) = datf(11) / 3.0#
                    tf(1) = 2.0# * tf(0)

                    ' Picks the integer passed to calc_ma as n from Fc bands. Fc 21 or 27 gives
                    ' 15, 30 gives 13, 45 gives 11 and 60 gives 9. The 0.001 margin keeps exact
                    ' boundary values such as 27 in the lower band.
                    If datf(11) < 27.001 Then
                        lam_c = 15
                    ElseIf datf(11) < 36.001 Then
                        lam_c = 13
                    ElseIf datf(11) < 48.001 Then
                        lam_c = 11
                    Else
                        lam_c = 9
                    End If
                    ' set_bar_ft1 must run before bar_310 because bar_310 averages bar_ft.
                    Call set_bar_ft1(bar_ft, 1)
                    Call bar_310(kei_mat)
                    ' Row 0 holds the values for the beam main bar's material and row 1 those for
                    ' the wall flexural bar's material, with columns as in bar_ft.
                    For j = 0 To 1
                        bar_d_tf(0, j) = bar_ft(kei_mat(dati(4)), j)
                        bar_d_tf(1, j) = bar_ft(kei_mat(dati(16)), j)
                    Next j

                    ' Despite its name, pwf here is the total tension-bar area: 100 * bar_at * the
                    ' count over both layers. n then selects the bar_d_tf row for the bar type in
                    ' tension.
                    If dir_v = True Then
                        pwf = 100.0 * bar_at(dati(16)) * (dati(14) + dati(15))
                        n = 1
                    Else
                        pwf = 100.0 * bar_at(dati(4)) * (dati(0) + dati(1))
                        n = 0
                    End If
                    ' The call writes the concrete stress, the steel stress and the allowable
                    ' moment into resf(16..18) for the top-tension check at the first cap.
                    Call calc_ma(tf(0), bar_d_tf(n, 0), lam_c, pwf, _
                       resf(14), resf(10), resf(11), resf(16), resf(17), resf(18))
                    ' A positive datf(6) is a top-tension demand. resf(20) = demand / capacity,
                    ' and a value below 1 is shown with " > ".
                    If datf(6) > 0.001 Then
                        resf(19) = datf(6)
                        resf(20) = resf(19) / resf(18)
                    End If
                    Call calc_ma(tf(1), bar_d_tf(n, 1), lam_c, pwf, _
                       resf(14), resf(10), resf(11), resf(26), resf(27), resf(28))
                    ' The second top-tension check adds datf(8) to datf(6) and is compared with
                    ' resf(28), which was computed at the 2*Fc/3 cap and bar_ft column 1.
                    If datf(6) + datf(8) > 0.001 Then
                        resf(29) = datf(6) + datf(8)
                        resf(30) = resf(29) / resf(28)
                    End If

                    ' Without a lower wall, the area uses the bottom bar counts dati(2)+dati(3).
                    If dir_h = True Then
                        pwf = 100.0 * bar_at(dati(16)) * (dati(14) + dati(15))
                        n = 1
                    Else
                        pwf = 100.0 * bar_at(dati(4)) * (dati(2) + dati(3))
                        n = 0
                    End If
                    Call calc_ma(tf(0), bar_d_tf(n, 0), lam_c, pwf, _
                       resf(15), resf(12), resf(13), resf(21), resf(22), resf(23))
                    ' A negative datf(6) is read as a bottom-tension demand and stored as its
                    ' magnitude, so at most one of resf(19) and resf(24) is set.
                    If datf(6) < -0.001 Then
                        resf(24) = -datf(6)
                        resf(25) = resf(24) / resf(23)
                    End If
                    Call calc_ma(tf(1), bar_d_tf(n, 1), lam_c, pwf, _
                       resf(15), resf(12), resf(13), resf(31), resf(32), resf(33))
                    ' For bottom tension the combined demand is datf(8) - datf(6); for example,
                    ' datf(6) = -40 and datf(8) = 100 give 140 against resf(33).
                    If datf(8) - datf(6) > 0.001 Then
                        resf(34) = datf(8) - datf(6)
                        resf(35) = resf(34) / resf(33)

                    End If
                    ' con_fs reads con_use and con_mat from module state, so both must be set
                    ' first. dati(18) = 0 prints as Fc and any other value as Lc.
                    con_use = 10.0 * datf(11)
                    con_mat = dati(18)
                    Call con_fs(sig1f)

                    ' Scales both con_fs outputs by 0.1 before the shear formulas use them.
                    For j = 0 To 1
                        sig1f(j) = 0.1 * sig1f(j)
                    Next

                    ' resf(36) = 0.001 * t * L * sig1f(0). Example: t = 150, L = 1500 and sig1f(0)
                    ' = 0.7 give 157.5. It is compared with the shear demand datf(7) through the
                    ' ratio resf(38).
                    resf(36) = datf(4) * (datf(1) + datf(2) + datf(3)) * sig1f(0)
                    resf(36) = 0.001 * resf(36)
                    resf(37) = datf(7)
                    resf(38) = resf(37) / resf(36)

                    ' dati(13) = 0 means two layers of wall bars ("2-" when printed), and 1 means
                    ' a single layer.
                    If dati(13) = 0 Then
                        pwf = 2.0#
                    Else
                        pwf = 1.0#
                    End If
                    ' resf(39) = layers * 100 * area / (t * spacing). For 2 layers of D10 at 200
                    ' with t = 150, that is 142/30000 = 0.00473, shown as 0.47%.
                    resf(39) = pwf * 100.0 * atf(dati(10)) / (datf(4) * dati(11))
                    resf(40) = resf(39)
                    ' Only the capped copy resf(40) feeds Qw and the display; XML export writes
                    ' the uncapped resf(39).
                    If resf(40) > 0.012 Then
                        resf(40) = 0.012
                    End If
                    ' Q1 uses the whole depth L with the second concrete value.
                    resf(43) = datf(4) * (datf(1) + datf(2) + datf(3)) * sig1f(1)
                    resf(43) = 0.001 * resf(43)
                    ' pwf is reused for the column-1 value of the chosen wall-bar mix. Qw counts
                    ' only the wall lengths (upper + lower), not the beam depth.
                    pwf = kei_ft(dati(10), 1)
                    resf(45) = resf(40) * datf(4) * 0.9 * (datf(2) + datf(3)) * pwf
                    resf(45) = 0.001 * resf(45)

                    Dim pw_min, pw_max, gpw, gpw_ft, asf0 As Single

                    ' A stirrup index above 10 means a high-strength stirrup. Its area, ft and pw
                    ' limits come from hi_bar_data: the minimum as a fraction, the maximum as a percentage.
                    If dati(6) > 10 Then
                        pw_min = hi_bar_data(4)
                        pw_max = 0.01 * hi_bar_data(5)
                        pwf = dati(5) * hi_bar_data(1)
                        gpw_ft = hi_bar_data(3)
                    Else
                        pw_min = 0.002
                        pw_max = 0.012
                        pwf = dati(5) * bar_at(dati(6))
                        gpw_ft = bar_ft(kei_mat(dati(6)), 1)
                    End If
                    ' The stirrup area is 100 * count dati(5) * per-bar area, and resf(41) divides
                    ' it by B * spacing dati(7). For example, 2-D10@200 with B = 300 gives
                    ' 142/60000 = 0.00237.
                    pwf = 100.0# * pwf
                    resf(41) = pwf / (datf(0) * dati(7))
                    gpw = resf(41)

                    ' resf(41) keeps the raw ratio, while gpw is clamped to [pw_min, pw_max] and
                    ' saved as resf(42).
                    If gpw > pw_max Then
                        gpw = pw_max
                    ElseIf gpw < pw_min Then
                        gpw = pw_min
                    End If

                    ' Qg = 0.001 * 0.8*B*D * (sig1f(1) + 0.5*ft*(gpw - pw_min)). When gpw sits at
                    ' pw_min, the stirrup term is zero.
                    asf0 = 0.8 * datf(0) * datf(1)
                    resf(46) = 0.001 * asf0 * (sig1f(1) + _
                       0.5 * gpw_ft * (gpw - pw_min))
                    resf(42) = gpw
                    ' Q2 = Qw + Qg, and the allowable shear resf(47) is whichever of Q1 and Q2 is
                    ' larger.
                    resf(44) = resf(45) + resf(46)

                    If resf(43) > resf(44) Then
                        resf(47) = resf(43)
                    Else
                        resf(47) = resf(44)
                    End If

                    ' The demand is QL + factor * QE; for example, 50 + 1.5*100 = 200.
                    resf(48) = datf(7) + datf(10) * datf(9)
                    resf(49) = resf(48) / resf(47)
                    ' dati is ByRef, so the caller sees this flag; it marks the record as holding
                    ' valid results.
                    dati(20) = 1
                    n = 1

                End If
            End If
        End If
        bwall_150 = n
    End Function

    ''' <summary>
    ''' Given the bar depth de and the neutral-axis depth xn, finds the compressed-edge stress at
    ''' which the bar reaches ft (linear strain, divided by n) and caps it at fc. It then takes the
    ''' bar stress at dt from that edge stress and returns the moment as at*st*(dt - xn/3), scaled
    ''' by 1e-6.
    ''' </summary>
    Private Sub calc_ma( _
       ByVal fc As Single, ByVal ft As Single, ByVal n As Single, _
       ByVal at As Single, _
       ByVal xn As Single, ByVal de As Single, ByVal dt As Single, _
       ByRef sc As Single, ByRef st As Single, ByRef ma As Single)

        Dim scf As Single

        ' Example: xn = 586, de = 1300, ft = 200 and n = 15 give (586/714)*200/15 = 10.94, which
        ' is capped to fc = 8.
        scf = (xn / (de - xn)) * ft / n
        If scf > fc Then
            sc = fc
        Else
            sc = scf
        End If
        ' With that cap and dt = 1280, st = 15*8*694/586 = 142.1, which is below ft because the
        ' concrete limit governs.
        st = n * sc * (dt - xn) / xn
        ma = at * st * (dt - xn / 3.0#)
        ma = 0.000001 * ma

    End Sub

    ''' <summary>
    ''' Returns depths from the beam face. d1 is the first-layer bar centre, d2 is the second layer,
    ''' and dt is their count-weighted mean. bar1 is the size of these bars and bar2 is the size of
    ''' the bar lying outside them, whose db1 width is added to the cover.
    ''' </summary>
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, _
       ByVal bar1 As Integer, ByVal bar2 As Integer, ByVal d0 As Single, _
       ByRef dt As Single, ByRef d1 As Single, ByRef d2 As Single)

        ' db1 gives a width per bar-size index and is used for clearances; db2 gives the nominal
        ' size used for layer spacing.
        Dim db1(10) As Integer
        Dim db2(10) As Integer
        Dim dbmin As Single

        db1(0) = 11
        db1(1) = 14
        db1(2) = 18
        db1(3) = 21
        db1(4) = 25
        db1(5) = 28
        db1(6) = 33
        db1(7) = 36
        db1(8) = 40
        db1(9) = 43
        db1(10) = 47

        db2(0) = 10
        db2(1) = 13
        db2(2) = 16
        db2(3) = 19
        db2(4) = 22
        db2(5) = 25
        db2(6) = 29
        db2(7) = 32
        db2(8) = 35
        db2(9) = 38
        db2(10) = 41

        ' A bar2 index above 10 takes its width from hi_bar_data(0), the same index range that
        ' bwall_150 treats as high-strength stirrups.
        If bar2 > 10 Then
            dbmin = hi_bar_data(0)
        Else
            dbmin = db1(bar2)
        End If

        ' Example: cover 40, bar2 = D10 (11) and bar1 = D22 (25) give d1 = 40 + 11 + 12.5 = 63.5.
        d1 = d0 + dbmin + 0.5 * db1(bar1)

        d2 = 1.5 * db2(bar1)
        ' The floor of 31.25 governs for bar1 sizes D10 to D19, since 1.5*19 = 28.5; from D22 on,
        ' 1.5*22 = 33 is larger.
        If d2 < 31.25 Then
            d2 = 31.25
        End If
        ' Continuing the example: d2 = 63.5 + 33 + 25 = 121.5.
        d2 = d1 + d2 + db1(bar1)

        ' With 3 first-layer and 2 second-layer bars, dt = (3*63.5 + 2*121.5)/5 = 86.7. With n2 =
        ' 0, dt is simply d1.
        If n2 > 0 Then
            dt = (n1 * d1 + n2 * d2) / (n1 + n2)
        Else
            dt = d1
        End If

    End Sub

    ''' <summary>
    ''' Saves one record at slot n of the work file. With flag 0 it recomputes first through
    ''' bwall_150 and writes nothing if that fails; with flag 1 (used by XML import) it writes the
    ''' arrays as given. The write order must match bwall_ref exactly: title, datf, dati, resf, then
    ''' kei_mat.
    ''' </summary>
    Public Function bwall_170(ByVal datf() As Single, ByVal dati() As Integer, _
       ByVal resf() As Single, ByVal title As String, _
       ByVal kei_mat As Integer(), ByVal n As Integer, _
       Optional ByVal flag As Integer = 0) As Integer

        Dim i As Integer
        Dim dati_p(MaxDati) As Short

        If flag = 0 Then
            If bwall_150(datf, dati, resf, kei_mat) = 0 Then
                bwall_170 = 0
                Exit Function
            End If
        End If

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        ' Slot n starts at byte (n-1)*datsize+1; record 3 at 443 bytes starts at byte 887. The
        ' FilePut calls that follow carry no position, so they continue from wherever title_fil
        ' leaves the file pointer.
        Call title_fil(title, 0, (n - 1) * datsize + 1)

        For i = 0 To Dn
            FilePut(1, datf(i))
        Next i

        For i = 0 To MaxDati
            ' CShort throws an OverflowException for values outside -32768..32767, so every dati
            ' entry must fit in a Short.
            dati_p(i) = CShort(dati(i))
            FilePut(1, dati_p(i))
        Next i

        For i = 0 To Rn
            FilePut(1, resf(i))
        Next i

        ' The 11 material indexes, one per bar size, are reused in dati_p's first slots as a Short
        ' buffer.
        For i = 0 To 10
            dati_p(i) = CShort(kei_mat(i))
            FilePut(1, dati_p(i))
        Next i

        FileClose(1)
        bwall_170 = 1
    End Function

    ''' <summary>
    ''' Reads slot n back in the same order bwall_170 wrote it, widening the Shorts back to Integer.
    ''' It returns 1 once all reads complete; file errors surface as exceptions from FileOpen or
    ''' FileGet.
    ''' </summary>
    Public Function bwall_ref(ByRef datf() As Single, ByRef dati() As Integer, _
      ByRef resf() As Single, _
      ByRef title As String, ByRef kei_mat As Integer(), ByVal n As Integer) As Integer

        Dim i As Integer
        Dim dati_p(MaxDati) As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i

        For i = 0 To MaxDati
            FileGet(1, dati_p(i))
            ' The value is widened from Short to Integer on assignment.
            dati(i) = dati_p(i)
        Next i

        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i

        For i = 0 To 10
            FileGet(1, dati_p(i))
            kei_mat(i) = dati_p(i)
        Next i

        FileClose(1)
        bwall_ref = 1
    End Function

    ''' <summary>
    ''' Resets the inputs to a starting record and clears the results and title; kei_mat is left as
    ''' the caller passed it. With both wall lengths at 0, bwall_150 rejects these defaults until a
    ''' wall length is entered.
    ''' </summary>
    Public Sub bwall_init(ByRef datf() As Single, ByRef dati() As Integer, _
       ByRef resf() As Single, ByRef title As String, ByRef kei_mat As Integer())

        Dim i As Integer

        For i = 0 To Dn
            datf(i) = 0
        Next i

        ' Defaults: shear factor 1.0, Fc 21 and cover 40.
        datf(10) = 1.0#
        datf(11) = 21.0#
        datf(12) = 40.0#

        ' Defaults: 2 top bars, 2 bottom bars and 2 stirrups; main bar size index 4 (D22); stirrup
        ' and flexural bar size index 1 (D13); stirrup and wall-bar spacing 200; one first-layer
        ' flexural bar. Wall choice 0, double layer and no results take the Case Else value 0.
        For i = 0 To MaxDati
            Select Case i
                Case 0, 2, 5
                    dati(i) = 2
                Case 4
                    dati(i) = 4
                Case 7, 11
                    dati(i) = 200
                Case 6, 14, 16
                    dati(i) = 1
                Case Else
                    dati(i) = 0
            End Select
        Next i

        For i = 0 To Rn
            resf(i) = 0
        Next i

        title = ""
    End Sub

    ''' <summary>
    ''' Turns saved results into the m_dsp display strings. dsp_flag(k) = 1 marks a line whose
    ''' demand/capacity ratio is 1 or more; such a line is shown with " &lt; ", while a ratio below
    ''' 1 is shown with " &gt; ". A record without results leaves every slot empty and unflagged.
    ''' </summary>
    Public Sub bwall_dsp(ByVal datf() As Single, ByVal dati() As Integer, _
       ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)

        Dim i As Integer
        Dim stemp As String

        ' The caller's dsp_flag must have at least max_dsp+1 entries, and max_dsp must not exceed
        ' MAX_RESF.
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i

        If dati(20) = 0 Then
            Exit Sub
        End If

        m_dsp(0) = Format(resf(1), "#####")

        If datf(2) > 0.001 Then
            m_dsp(1) = "→ 壁の曲げ補強筋による"
        Else
            m_dsp(1) = "→ 梁の上端筋による"
        End If

        m_dsp(2) = Format(resf(10), "#####")
        m_dsp(3) = Format(resf(11), "#####")
        m_dsp(4) = Format(resf(14), "#####")
        If datf(3) > 0.001 Then
            m_dsp(5) = "→ 壁の曲げ補強筋による"
        Else
            m_dsp(5) = "→ 梁の下端筋による"
        End If
        m_dsp(6) = Format(resf(12), "#####")
        m_dsp(7) = Format(resf(13), "#####")
        m_dsp(8) = Format(resf(15), "#####")

        ' Only one bending line is shown: the top-tension set if it has a demand, otherwise the
        ' bottom-tension set. With neither, slots 9 and 10 stay empty.
        If resf(19) > 0.001 Then
            m_dsp(9) = Format(resf(17), "#####")
            stemp = Format(resf(18), "#####")
            If resf(20) < 1.0# Then
                stemp = stemp + " > " + Format(resf(19), "#####")
            Else
                stemp = stemp + " < " + Format(resf(19), "#####")
                dsp_flag(10) = 1
            End If
            m_dsp(10) = stemp
        ElseIf resf(24) > 0.001 Then
            m_dsp(9) = Format(resf(22), "#####")
            stemp = Format(resf(23), "#####")
            If resf(25) < 1.0# Then
                stemp = stemp + " > " + Format(resf(24), "#####")
            Else
                stemp = stemp + " < " + Format(resf(24), "#####")
                dsp_flag(10) = 1
            End If
            m_dsp(10) = stemp
        End If

        ' The second-limit capacities are always shown; the demand is appended only when it
        ' exceeds 0.001.
        m_dsp(11) = Format(resf(27), "#####")
        stemp = Format(resf(28), "#####")
        If resf(29) > 0.001 Then
            If resf(30) < 1.0# Then
                stemp = stemp + " > " + Format(resf(29), "#####")
            Else
                stemp = stemp + " < " + Format(resf(29), "#####")
                dsp_flag(12) = 1
            End If
        End If
        m_dsp(12) = stemp

        m_dsp(13) = Format(resf(32), "#####")
        stemp = Format(resf(33), "#####")
        If resf(34) > 0.001 Then
            If resf(35) < 1.0# Then
                stemp = stemp + " > " + Format(resf(34), "#####")
            Else
                stemp = stemp + " < " + Format(resf(34), "#####")
                dsp_flag(14) = 1
            End If
        End If
        m_dsp(14) = stemp

        stemp = Format(resf(36), "#####")
        If resf(37) > 0.001 Then
            If resf(38) < 1.0# Then
                stemp = stemp + " > " + Format(resf(37), "#####")
            Else
                stemp = stemp + " < " + Format(resf(37), "#####")
                dsp_flag(15) = 1
            End If
        End If
        m_dsp(15) = stemp

        m_dsp(16) = Format(resf(43), "#####")
        m_dsp(17) = Format(resf(44), "#####")
        m_dsp(18) = Format(resf(45), "#####")
        ' The capped wall-bar ratio is shown as a percentage with two decimals, for example
        ' 0.00473 becomes "0.47".
        m_dsp(19) = Format(100.0 * resf(40), "##0.00")
        m_dsp(20) = Format(resf(46), "#####")

        stemp = Format(resf(47), "#####")
        If resf(48) > 0.001 Then
            If resf(49) < 1.0# Then
                stemp = stemp + " > " + Format(resf(48), "#####")
            Else
                stemp = stemp + " < " + Format(resf(48), "#####")
                dsp_flag(21) = 1
            End If
        End If
        m_dsp(21) = stemp

    End Sub

    ''' <summary>
    ''' Prints one page, starting at record pr_data_count, and returns the next record index when
    ''' the page fills or 0 once no records remain. The layout has at most two columns of pr_yn
    ''' records each (only one when pr_xn = 1). Records without results are skipped and not counted.
    ''' bwall_pdf passes Nothing for g.
    ''' </summary>
    Public Function bwall_180(ByVal g As System.Drawing.Graphics) As Integer

        Dim i, cls As Integer
        Dim n, loop1, j As Integer
        Dim datf(19) As Single
        Dim dati(24) As Integer
        Dim resf(59) As Single
        Dim title As String
        Dim kei_mat(10) As Integer
        Dim page_count As Integer
        Dim p_count As Integer

        ' Local arrays are sized 19/24/59/10 to match Dn, MaxDati, Rn and kei_mat's 11 entries, as
        ' bwall_ref requires.
        page_count = pr_page_count
        p_count = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, page_count)
        If page_count = 1 Then
            Call pr_caption_print(g)
        End If

        n = 0
        loop1 = 0

        ' When only selected records print, cls becomes the highest j with onoff(j) = 1, so the
        ' loop stops after the last selected record.
        If pr_some_data = 0 Then
            cls = counter
        Else
            cls = 0
            For j = 1 To counter
                If onoff(j) = 1 Then
                    cls = j
                End If
            Next j
        End If
        For j = p_count To cls

            i = 1
            If pr_some_data = 1 Then
                i = onoff(j)
            End If

            ' i is the selection flag when printing a selection, and 1 otherwise.
            If i <> 0 Then
                If bwall_ref(datf, dati, resf, _
                   title, kei_mat, j) > 0 Then
                    If dati(20) <> 0 Then
                        Call bwall_181(g, datf, dati, resf, title, kei_mat)
                        n = n + 1
                        ' Example: pr_xn = 2 and pr_yn = 3 put records 1..3 in the first column
                        ' and 4..6 in the second, then return 7. The j < cls test stops a full
                        ' column on the last record from starting an empty page.
                        If j < cls And n = pr_yn Then
                            n = 0
                            If pr_xn = 1 Or loop1 = 1 Then
                                bwall_180 = j + 1
                                Exit Function
                            Else
                                loop1 = 1
                            End If
                        End If
                        ' pr_set_info gets the current column flag and row count before the next
                        ' record is drawn.
                        Call pr_set_info(loop1, n)
                    End If
                Else
                    bwall_180 = 0
                    Exit Function
                End If
            End If
        Next j

        bwall_180 = 0

    End Function

    ''' <summary>
    ''' Draws one record's block: title and frame, the inputs in rows 1 to 5, the geometry and
    ''' depths in rows 7 to 9, then the checks in rows 10 to 15. Each check has a heading in the
    ''' fixed-name font followed by values at a column offset. Both fonts are created per call and
    ''' disposed at the end.
    ''' </summary>
    Private Sub bwall_181(ByVal g As Drawing.Graphics, ByVal datf() As Single, _
        ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, _
        ByVal kei_mat As Integer())

        Dim i As Integer
        Dim hosu, le_row As Integer
        Dim tmp_msg(5) As String
        Dim stemp As String
        Dim font_p As System.Drawing.Font
        Dim font_p_b As System.Drawing.Font

        font_p = New System.Drawing.Font(pr_font_name, pr_font_size1)
        font_p_b = New System.Drawing.Font("ＭＳ ゴシック", pr_font_size1)

        ' Scaling is reset on every call.
        pr_scale_x = 1.0#
        pr_scale_y = 1.0#

        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0.0#, line_h, _
           pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        le_row = 2
        tmp_msg(0) = "梁断面 B x D = " + _
           float_to_str(datf(0), 0) + " x " + _
           float_to_str(datf(1), 0)
        ' Bar notation is count[/second-layer count]-size, for example 3, 2 and index 4 give
        ' "3/2-D22". Top and bottom bars share the size dati(4).
        tmp_msg(1) = CStr(dati(0))
        If dati(1) > 0 Then
            tmp_msg(1) = tmp_msg(1) + "/" + _
               CStr(dati(1))
        End If
        tmp_msg(1) = tmp_msg(1) + "-" + bar_d_c(dati(4))
        tmp_msg(0) = tmp_msg(0) + ", 上端筋 " + tmp_msg(1)
        tmp_msg(2) = CStr(dati(2))
        If dati(3) > 0 Then
            tmp_msg(2) = tmp_msg(2) + "/" + _
               CStr(dati(3))
        End If
        tmp_msg(2) = tmp_msg(2) + "-" + bar_d_c(dati(4))
        tmp_msg(0) = tmp_msg(0) + ", 下端筋 " + tmp_msg(2)
        tmp_msg(3) = CStr(dati(5)) + "-"
        ' A stirrup index above 10 prints hi_bar_name, matching the hi_bar_data branch in
        ' bwall_150.
        If dati(6) <= 10 Then
            tmp_msg(3) = tmp_msg(3) + bar_d_c(dati(6))
        Else
            tmp_msg(3) = tmp_msg(3) + hi_bar_name
        End If
        tmp_msg(3) = tmp_msg(3) + "@" + CStr(dati(7))
        tmp_msg(0) = tmp_msg(0) + ", ST. " + tmp_msg(3)
        Call pr_print1(g, font_p, 1, le_row, tmp_msg(0))

        tmp_msg(0) = "上の壁の長さ " + _
           Format(datf(2), "####0")
        tmp_msg(1) = ", 下の壁の長さ " + _
           Format(datf(3), "####0")
        tmp_msg(2) = ", 壁厚 " + _
           Format(datf(4), "####0")
        Call pr_print1(g, font_p, 2, le_row, tmp_msg(0) + tmp_msg(1) + tmp_msg(2))

        ' dati(13) = 0 prints as two layers ("2-") of the trimmed wall-bar label.
        If dati(13) = 0 Then
            tmp_msg(0) = "2-" + Trim(kei(dati(10)))
        Else
            tmp_msg(0) = "1-" + Trim(kei(dati(10)))
        End If
        tmp_msg(0) = tmp_msg(0) + "@" + CStr(dati(11))
        tmp_msg(0) = "壁の配筋 縦筋 " + tmp_msg(0)
        tmp_msg(1) = CStr(dati(14)) + "-" + bar_d_c(dati(16))
        tmp_msg(1) = ", 曲げ補強筋 " + tmp_msg(1)
        tmp_msg(1) = tmp_msg(1) + "(1段目)"
        If dati(15) > 0 Then
            tmp_msg(2) = CStr(dati(15)) + "-" + bar_d_c(dati(16))
            tmp_msg(1) = tmp_msg(1) + " " + tmp_msg(2)
            tmp_msg(1) = tmp_msg(1) + "(2段目)"
        End If
        Call pr_print1(g, font_p, 3, le_row, _
           tmp_msg(0) + tmp_msg(1))

        If dati(18) = 0 Then
            tmp_msg(0) = "Fc"
        Else
            tmp_msg(0) = "Lc"
        End If
        tmp_msg(0) = "コンクリート " + tmp_msg(0) + _
           Format(datf(11), "####")
        tmp_msg(1) = ", 鉄筋 "
        ' Material names go through kei_mat for each size index; the stirrup prints a fixed label
        ' when it is a high-strength bar.
        tmp_msg(1) = tmp_msg(1) + bar_m_c(kei_mat(dati(4))) + _
           "(梁主筋)"
        If dati(6) <= 10 Then
            tmp_msg(2) = bar_m_c(kei_mat(dati(6)))
        Else
            tmp_msg(2) = "高強度"
        End If
        tmp_msg(1) = tmp_msg(1) + " " + tmp_msg(2) + "(ST)"

        ' get_kei_num turns the wall-bar choice into the size index used for its material name.
        hosu = get_kei_num(dati(10))
        tmp_msg(2) = bar_m_c(kei_mat(hosu)) + "(壁筋)"

        tmp_msg(1) = tmp_msg(1) + " " + tmp_msg(2)
        tmp_msg(2) = bar_m_c(kei_mat(dati(16))) + _
           "(曲げ補強筋)"
        tmp_msg(1) = tmp_msg(1) + " " + tmp_msg(2)
        Call pr_print1(g, font_p, 4, le_row, _
           tmp_msg(0) + tmp_msg(1))

        tmp_msg(0) = "設計曲げ(kN･m) " + _
           float_to_str(datf(6), 2) + "(長期)"
        tmp_msg(0) = tmp_msg(0) + " " + _
           float_to_str(datf(8), 2) + "(地震時)"
        tmp_msg(1) = ", 設計せん断力(kN) " + _
           float_to_str(datf(7), 2) + "(長期)"
        tmp_msg(1) = tmp_msg(1) + " " + _
           float_to_str(datf(9), 2) + "(地震時)"
        Call pr_print1(g, font_p, 5, le_row, _
           tmp_msg(0) + tmp_msg(1))
        tmp_msg(0) = "断面の全せい L = " + _
           Format(resf(0), "#####")
        tmp_msg(1) = ", 梁断面の中心から全断面の図心まで e = " + _
           Format(resf(1), "#####")
        Call pr_print1(g, font_p, 7, le_row, tmp_msg(0) + tmp_msg(1))

        tmp_msg(0) = "上端引張時"
        If datf(2) > 0.001 Then
            tmp_msg(0) = tmp_msg(0) + " (壁の曲げ補強筋による) "
        Else
            tmp_msg(0) = tmp_msg(0) + " (梁の上端筋による) "
        End If
        tmp_msg(1) = " de = " + _
           set_str_len(Format(resf(10), "#####"), 4)
        tmp_msg(2) = ", dt = " + _
           set_str_len(Format(resf(11), "#####"), 4)
        tmp_msg(3) = ", xn = " + _
           set_str_len(Format(resf(14), "#####"), 4)
        Call pr_print2(g, font_p, 8, le_row, tmp_msg(0), _
           le_row + 35, _
           tmp_msg(1) + tmp_msg(2) + tmp_msg(3))

        tmp_msg(0) = "下端引張時"
        If datf(3) > 0.001 Then
            tmp_msg(0) = tmp_msg(0) + " (壁の曲げ補強筋による) "
        Else
            tmp_msg(0) = tmp_msg(0) + " (梁の下端筋による) "
        End If
        tmp_msg(1) = " de = " + _
           set_str_len(Format(resf(12), "#####"), 4)
        tmp_msg(2) = ", dt = " + _
           set_str_len(Format(resf(13), "#####"), 4)
        tmp_msg(3) = ", xn = " + _
           set_str_len(Format(resf(15), "#####"), 4)
        Call pr_print2(g, font_p, 9, le_row, tmp_msg(0), _
           le_row + 35, _
           tmp_msg(1) + tmp_msg(2) + tmp_msg(3))

        For i = 0 To 3
            tmp_msg(i) = ""
        Next i

        ' When neither direction has a long-term demand, a fixed note replaces the numbers.
        If resf(19) < 0.001 And resf(24) < 0.001 Then
            tmp_msg(0) = "行わない"
        Else
            If resf(19) > 0.001 Then
                tmp_msg(0) = "σc = " + _
                   set_str_len(Format(resf(16), "#####"), 2)
                tmp_msg(1) = ", σt = " + _
                   set_str_len(Format(resf(17), "#####"), 3)
                tmp_msg(2) = ", Ma = " + Format(resf(18), "#####")
                stemp = set_str_len(Format(resf(19), "#####"), 4) + "kN･m"
                If resf(20) < 1.0# Then
                    tmp_msg(3) = " > " + stemp
                Else
                    tmp_msg(3) = " < " + stemp
                End If
            ElseIf resf(24) > 0.001 Then
                tmp_msg(0) = "σc = " + _
                   set_str_len(Format(resf(21), "#####"), 2)
                tmp_msg(1) = ", σt = " + _
                   set_str_len(Format(resf(22), "#####"), 3)
                tmp_msg(2) = ", Ma = " + Format(resf(23), "#####")
                stemp = set_str_len(Format(resf(24), "#####"), 4) + "kN･m"
                If resf(25) < 1.0# Then
                    tmp_msg(3) = " > " + stemp
                Else
                    tmp_msg(3) = " < " + stemp
                End If
            End If
        End If

        Call pr_print1(g, font_p_b, 10, le_row, "長期曲げの検討")
        Call pr_print1(g, font_p, 10, le_row + 26, _
           tmp_msg(0) + tmp_msg(1) + tmp_msg(2) + tmp_msg(3))

        For i = 0 To 3
            tmp_msg(i) = ""
        Next i
        tmp_msg(0) = "σc = " + _
           set_str_len(Format(resf(26), "#####"), 2)
        tmp_msg(1) = ", σt = " + _
           set_str_len(Format(resf(27), "#####"), 3)
        tmp_msg(2) = ", Ma = " + _
           set_str_len(Format(resf(28), "#####"), 4) + "kN･m"
        If resf(29) > 0.001 Then
            stemp = Format(resf(29), "#####")
            If resf(30) < 1.0# Then
                tmp_msg(3) = " > " + stemp
            Else
                tmp_msg(3) = " < " + stemp
            End If
        End If
        Call pr_print1(g, font_p_b, 11, le_row, "上引張時の短期曲げの検討")
        Call pr_print1(g, font_p, 11, le_row + 26, _
           tmp_msg(0) + tmp_msg(1) + tmp_msg(2) + tmp_msg(3))

        For i = 0 To 3
            tmp_msg(i) = ""
        Next i
        tmp_msg(0) = "σc = " + _
           set_str_len(Format(resf(31), "#####"), 2)
        tmp_msg(1) = ", σt = " + _
           set_str_len(Format(resf(32), "#####"), 3)
        tmp_msg(2) = ", Ma = " + _
           set_str_len(Format(resf(33), "#####"), 4) + "kN･m"
        If resf(34) > 0.001 Then
            stemp = Format(resf(34), "#####")
            If resf(35) < 1.0# Then
                tmp_msg(3) = " > " + stemp
            Else
                tmp_msg(3) = " < " + stemp
            End If
        End If
        Call pr_print1(g, font_p_b, 12, le_row, "下引張時の短期曲げの検討")
        Call pr_print1(g, font_p, 12, le_row + 26, _
           tmp_msg(0) + tmp_msg(1) + tmp_msg(2) + tmp_msg(3))

        ' The "#####0" format keeps at least one digit, so a capacity of 0 still prints "0".
        tmp_msg(0) = "QA = " + set_str_len(Format(resf(36), "#####0"), 4) + "kN"
        tmp_msg(1) = ""
        If resf(37) > 0.001 Then
            stemp = Format(resf(37), "#####0")
            If resf(38) < 1.0# Then
                tmp_msg(1) = " > " + stemp
            Else
                tmp_msg(1) = " < " + stemp
            End If
        End If
        Call pr_print1(g, font_p_b, 13, le_row, "長期せん断力の検討")
        Call pr_print1(g, font_p, 13, le_row + 20, _
           tmp_msg(0) + tmp_msg(1))

        tmp_msg(0) = "QA = " + set_str_len(Format(resf(47), "#####0"), 4) + "kN"
        tmp_msg(1) = ""
        If resf(48) > 0.001 Then
            ' Shows the demand as its terms, QL + factor x QE = total, next to the allowable
            ' value.
            stemp = float_to_str(datf(7), 2) + " + " + _
                Format(datf(10), "#0.00") + " x " + _
                float_to_str(datf(9), 2)
            stemp = stemp + " = " + Format(resf(48), "#####0")
            If resf(49) < 1.0# Then
                tmp_msg(1) = " > " + stemp
            Else
                tmp_msg(1) = " < " + stemp
            End If
        End If
        Call pr_print1(g, font_p_b, 14, le_row, "短期せん断力の検討")
        Call pr_print1(g, font_p, 14, le_row + 20, _
           tmp_msg(0) + tmp_msg(1))

        ' The breakdown line prints ps from the capped resf(40) and pw from the clamped resf(42),
        ' both as percentages.
        tmp_msg(0) = "( Q1 = " + Format(resf(43), "#####0")
        tmp_msg(0) = tmp_msg(0) + ", Q2 = " + Format(resf(44), "#####0")
        tmp_msg(0) = tmp_msg(0) + ", Qw = " + Format(resf(45), "#####0")
        tmp_msg(0) = tmp_msg(0) + ", Qg = " + Format(resf(46), "#####0")
        tmp_msg(0) = tmp_msg(0) + ", ps = " + Format(100.0 * resf(40), "#0.00") + "%"
        tmp_msg(0) = tmp_msg(0) + ", pw = " + Format(100.0 * resf(42), "#0.00") + "% )"
        Call pr_print1(g, font_p, 15, le_row, tmp_msg(0))
        font_p.Dispose()
        font_p_b.Dispose()

    End Sub

    Public Sub bwall_190(ByVal datf() As Single, ByVal dati() As Integer, _
        ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)

        Dim j As Integer
        Dim htm_filename, xsl_filename, tmp_filename As String
        Dim xml_filename, xml_root As String

        xml_filename = XmlFileName
        xml_root = XmlRootName

        ' Writes every record 1..counter as a Record element into one XML file on file number 2,
        ' then builds HTML from it when bMakeHtm is set. Records without results still get their
        ' input elements.
        FileOpen(2, xml_filename, OpenMode.Output)
        '********************************************************************
        Call PutDeclare()
        ' The last argument grows with nesting in these calls: -1 for the root, 0 for Record, and
        ' 1 or 2 inside bwall_191.
        Call PutTagOpen(xml_root, "", -1)
        For j = 1 To counter
            If bwall_ref(datf, dati, resf, _
               title, kei_mat, j) > 0 Then

                Call PutTagOpen("Record", "", 0)
                Call bwall_191(datf, dati, resf, title, kei_mat)
                Call PutTagClose("Record", 0)
            End If
        Next j
        Call PutTagClose(xml_root, -1)
        FileClose(2)

        If bMakeHtm = False Then
            Exit Sub
        End If
        '変換データ出力先
        htm_filename = HtmFileName
        ' The sample stylesheet name comes from job_id, for example job_id 5 gives Sample_R05.Xsl
        ' under xsl_path. If that file is missing, an error is reported and no HTML is made.
        If bSampleXsl = True Then
            xsl_filename = "Sample_R" + Format(job_id, "00") + ".Xsl"
            tmp_filename = xsl_path + "\" + xsl_filename
            If System.IO.File.Exists(tmp_filename) = False Then
                Call err_200("スタイルシート " + xsl_filename + _
                   " が見つかりません", 0)
            Else
                Call ExportHtm(xml_filename, tmp_filename, htm_filename)
            End If
        Else
            Call ExportHtm(xml_filename, XslFileName, htm_filename)
        End If

    End Sub

    ''' <summary>
    ''' Writes one record's elements. The input element names are the ones bwall_201 reads back, so
    ''' renaming one breaks import. bar_used collects the bar sizes in use so that their materials
    ''' can be listed as attributes.
    ''' </summary>
    Public Sub bwall_191(ByVal datf() As Single, ByVal dati() As Integer, _
        ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)

        Dim i, j As Integer
        Dim dstr As String
        Dim syori(3) As String
        Dim bar_used() As Integer
        Dim str_p As String

        ' bar_used has one entry per bar-size index, 0..10.
        ReDim bar_used(10)
        syori(0) = "長期上引張時"
        syori(1) = "長期下引張時"
        syori(2) = "短期上引張時"
        syori(3) = "短期下引張時"

        '鉄筋の使用状況を初期化
        For i = 0 To 10
            bar_used(i) = 0
        Next i
        Call PutElement("Name", "", title, 1, 0)
        Call PutElement("B", "", float_to_int_to_str(datf(0)), 1, 0)
        Call PutElement("D", "", float_to_int_to_str(datf(1)), 1, 0)
        ' A wall length is written only when it is above 0.1, so a missing wall simply has no
        ' element and stays 0 after import.
        If datf(2) > 0.1 Then
            Call PutElement("上の壁長", "", float_to_int_to_str(datf(2)), 1, 0)
        End If
        If datf(3) > 0.1 Then
            Call PutElement("下の壁長", "", float_to_int_to_str(datf(3)), 1, 0)
        End If
        Call PutElement("t", "", float_to_int_to_str(datf(4)), 1, 0)
        Call PutElement("かぶり", "", float_to_int_to_str(datf(12)), 1, 0)
        dstr = Format(dati(0), "##")
        If dati(1) > 0 Then
            dstr = dstr + "/" + Format(dati(1), "##")
        End If
        dstr = dstr + "-" + bar_d_c(dati(4))
        Call PutElement("上端主筋", "", dstr, 1, 0)
        dstr = Format(dati(2), "##")
        If dati(3) > 0 Then
            dstr = dstr + "/" + Format(dati(3), "##")
        End If

        dstr = dstr + "-" + bar_d_c(dati(4))
        Call PutElement("下端主筋", "", dstr, 1, 0)
        dstr = Format(dati(5), "##") + "-"
        If dati(6) <= 10 Then
            dstr = dstr + bar_d_c(dati(6))
        Else
            dstr = dstr + hi_bar_name
        End If
        dstr = dstr + "@" + Format(dati(7), "###")
        Call PutElement("ST", "", dstr, 1, 0)
        ' A high-strength stirrup (index above 10) has no entry here, so it adds no material
        ' attribute.
        bar_used(dati(4)) = 1
        If dati(6) <= 10 Then
            bar_used(dati(6)) = 1
        End If
        ' The ps attribute uses the uncapped ratio resf(39).
        str_p = MakeStrProp("ps", Format(100.0 * resf(39), "#0.00"))

        If dati(13) = 0 Then
            dstr = "2-" & Trim(kei(dati(10)))
        Else
            dstr = "1-" & Trim(kei(dati(10)))
        End If
        dstr = dstr + "@" + Format(dati(11), "###")
        Call PutElement("壁縦筋", str_p, dstr, 1, 0)

        ' Marks wall-bar sizes by searching the label for the first six size names, for example
        ' "2-D10D13@200" marks D10 and D13. kei covers no sizes beyond index 5.
        For j = 0 To 5
            If InStr(dstr, bar_d_c(j)) > 0 Then
                bar_used(j) = 1
            End If
        Next j
        dstr = Format(dati(14), "##") + "-" + bar_d_c(dati(16))
        Call PutElement("一段目の曲げ補強筋", "", dstr, 1, 0)
        If dati(15) > 0 Then
            dstr = Format(dati(15), "##") + "-" + bar_d_c(dati(16))
            Call PutElement("二段目の曲げ補強筋", "", dstr, 1, 0)
        End If
        bar_used(dati(16)) = 1
        Call PutElement("ML", "", float_to_int_to_str(datf(6)), 1, 0)
        Call PutElement("QL", "", float_to_int_to_str(datf(7)), 1, 0)
        Call PutElement("ME", "", float_to_int_to_str(datf(8)), 1, 0)
        Call PutElement("QE", "", float_to_int_to_str(datf(9)), 1, 0)
        Call num_out_32(datf(10), dstr)
        Call PutElement("割増率", "", dstr, 1, 0)
        str_p = MakeStrProp("ID", CStr(dati(18)))
        If dati(18) = 0 Then
            dstr = "Fc"
        Else
            dstr = "Lc"
        End If
        dstr = dstr + Format(datf(11), "####")
        Call PutElement("コンクリート材料", str_p, dstr, 1, 0)
        str_p = ""
        ' Each used size becomes an attribute named after the size, with its material as the
        ' value.
        For j = 0 To 10
            If bar_used(j) > 0 Then
                str_p = str_p + MakeStrProp(bar_d_c(j), bar_m_c(kei_mat(j)))
            End If
        Next j
        Call PutElement("鉄筋材料", str_p, "", 1, 0)
        ' Result elements follow only for records that bwall_150 computed.
        If dati(20) = 0 Then
            Exit Sub
        End If
        Call PutElement("L", "", float_to_int_to_str(resf(0)), 1, 0)
        Call PutElement("e", "", float_to_int_to_str(resf(1)), 1, 0)
        str_p = "上引張時"
        Call PutTagOpen(str_p, "", 1)
        Call PutElement("de", "", float_to_int_to_str(resf(10)), 2, 0)
        Call PutElement("dt", "", float_to_int_to_str(resf(11)), 2, 0)
        Call PutElement("xn", "", float_to_int_to_str(resf(14)), 2, 0)
        Call PutTagClose(str_p, 1)
        str_p = "下引張時"
        Call PutTagOpen(str_p, "", 1)
        Call PutElement("de", "", float_to_int_to_str(resf(12)), 2, 0)
        Call PutElement("dt", "", float_to_int_to_str(resf(13)), 2, 0)
        Call PutElement("xn", "", float_to_int_to_str(resf(15)), 2, 0)
        Call PutTagClose(str_p, 1)

        ' The four cases are 5 slots apart in resf: j = 0 reads 16..18, 1 reads 21..23, 2 reads
        ' 26..28 and 3 reads 31..33, matching the syori order of long top, long bottom, short top,
        ' short bottom.
        For j = 0 To 3
            Call PutTagOpen(syori(j), "", 1)
            Call PutElement("σc", "", float_to_int_to_str(resf(16 + 5 * j)), 2, 0)
            Call PutElement("σt", "", float_to_int_to_str(resf(17 + 5 * j)), 2, 0)
            Call PutElement("MA", "", float_to_int_to_str(resf(18 + 5 * j)), 2, 0)
            Call PutTagClose(syori(j), 1)
        Next j

        Call PutElement("QAL", "", float_to_int_to_str(resf(36)), 1, 0)
        Call PutElement("QAS", "", float_to_int_to_str(resf(47)), 1, 0)
        Call PutElement("Q1", "", float_to_int_to_str(resf(43)), 1, 0)
        Call PutElement("Q2", "", float_to_int_to_str(resf(44)), 1, 0)
        Call PutElement("Qw", "", float_to_int_to_str(resf(45)), 1, 0)
        Call PutElement("Qg", "", float_to_int_to_str(resf(46)), 1, 0)
    End Sub

    ''' <summary>
    ''' Replaces the work file with the Record elements of XmlFileName and returns how many it
    ''' stored. The old file is first moved aside to FilTmp. Each Record is reset with bwall_init,
    ''' parsed by bwall_201 and written to the next slot. On an exception or an empty import the
    ''' count is 0 and the backup is copied back; the backup is always removed at the end.
    ''' </summary>
    Public Function bwall_200(ByVal datf() As Single, ByVal dati() As Integer, _
        ByVal resf() As Single, ByVal title As String, ByVal kei_mat As Integer()) As _
        Integer

        Dim n As Integer

        n = 0
        Dim reader As New System.Xml.XmlTextReader(XmlFileName)

        ' Deleting FilWrk makes slot numbering start fresh from 1.
        If System.IO.File.Exists(FilWrk) = True Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If
        Try
            Do While (reader.Read())
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        Call bwall_init(datf, dati, resf, title, kei_mat)
                        If bwall_201(datf, dati, resf, title, kei_mat, reader) > 0 Then
                            n = n + 1
                            ' Flag 1 stores the parsed inputs without running bwall_150, so
                            ' dati(20) stays 0 and the results stay zero until the record is
                            ' recomputed.
                            Call bwall_170(datf, dati, resf, title, kei_mat, n, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            ' Any exception, including the one bwall_201 rethrows, discards the whole import count
            ' so that the backup gets restored.
            n = 0
        End Try
        reader.Close()

        If n = 0 Then
            Call err_100(80, 0)
            If System.IO.File.Exists(FilTmp) = True Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If
        If System.IO.File.Exists(FilTmp) = True Then
            System.IO.File.Delete(FilTmp)
        End If
        bwall_200 = n
    End Function

    ''' <summary>
    ''' Reads from after &lt;Record&gt; up to &lt;/Record&gt;. Each text node goes to the most
    ''' recent element name, and unknown names are ignored. Returns 1 at &lt;/Record&gt;, or 0 when
    ''' the input ends first. A read error is reported and passed on to the caller.
    ''' </summary>
    Public Function bwall_201(ByRef datf() As Single, ByRef dati() As Integer, _
        ByRef resf() As Single, ByRef title As String, ByRef kei_mat As Integer(), _
        ByRef reader As System.Xml.XmlTextReader) As Integer

        Dim k As Integer
        Dim ss, syori As String

        Try
            Do While (reader.Read())
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    syori = reader.Name
                ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
                    ss = reader.Value
                    Select Case syori
                        Case "Name"
                            title = ss
                        Case "B"
                            datf(0) = str_to_float(ss)
                        Case "D"
                            datf(1) = str_to_float(ss)
                        Case "上の壁長"
                            datf(2) = str_to_float(ss)
                        Case "下の壁長"
                            datf(3) = str_to_float(ss)
                        Case "t"
                            datf(4) = str_to_float(ss)
                        Case "かぶり"
                            datf(12) = str_to_float(ss)
                        Case "ML"
                            datf(6) = str_to_float(ss)
                        Case "QL"
                            datf(7) = str_to_float(ss)
                        Case "ME"
                            datf(8) = str_to_float(ss)
                        Case "QE"
                            datf(9) = str_to_float(ss)
                        Case "割増率"
                            datf(10) = str_to_float(ss)
                        ' Both tag names are accepted for the wall bars; k takes outputs not used
                        ' here, except a wall-bar count of 1 ("1-"), which is a single layer.
                        Case "壁縦筋", "壁筋"
                            Call get_bar_data2(ss, kei, _
                               9, k, _
                               dati(10), dati(11))
                            If k = 1 Then dati(13) = 1
                        Case "一段目の曲げ補強筋"
                            ' k takes the second count and is not used. Both layers write the size
                            ' to dati(16), so the last element read wins.
                            Call get_bar_data1(ss, bar_d_c, 11, _
                                dati(14), k, dati(16))
                        Case "二段目の曲げ補強筋"
                            Call get_bar_data1(ss, bar_d_c, 11, _
                                dati(15), k, dati(16))
                        Case "上端主筋"
                            ' The top and bottom bars both write the size to dati(4); the later
                            ' element decides it.
                            Call get_bar_data1(ss, bar_d_c, 11, _
                                dati(0), dati(1), dati(4))
                        Case "下端主筋"
                            Call get_bar_data1(ss, bar_d_c, 11, _
                                dati(2), dati(3), dati(4))
                        Case "ST"
                            ' The stirrup text fills the count dati(5), the size index dati(6) and
                            ' the spacing dati(7).
                            Call get_bar_data2(ss, bar_d_c, 11, _
                                dati(5), dati(6), dati(7))

                        Case "コンクリート材料"
                            Call get_concrete_data(ss, _
                               dati(18), datf(11))
                    End Select
                ElseIf (reader.NodeType = System.Xml.XmlNodeType.EndElement) Then
                    If reader.Name = "Record" Then
                        bwall_201 = 1
                        Exit Function
                    End If
                End If
            Loop
        Catch
            Call err_100(81, 0)
            Throw
        End Try
        ' Reached only when the input ends before </Record>; bwall_200 then skips that record.
        Return 0
    End Function

    ''' <summary>
    ''' Builds a PDF by calling bwall_180 repeatedly with no Graphics while _pdf is 1. Each call
    ''' returns the next record index, and a new page is added until it returns 0. If pr_xn or pr_yn
    ''' is 0, nothing is drawn or saved and both counters are reset.
    ''' </summary>
    Public Sub bwall_pdf()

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
            pr_data_count = bwall_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop
        _pdf = 0
        _c1pdf.Save(PdfFileName)

        ' Process.Start on the file path opens it with its associated application; any failure is
        ' reported instead of thrown.
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Lets frmMat1 edit the 11 material indexes through svi1 and copies them back into kei_mat
    ''' only when the dialog returns OK, so Cancel leaves kei_mat unchanged.
    ''' </summary>
    Public Sub load_mat1(ByRef kei_mat As Integer())

        Dim i As Integer
        '******************************************************************
        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next i
        ' cur_left and cur_top take the active form's position before each dialog opens; the other
        ' load_* routines repeat this pattern.
        Dim frm As Windows.Forms.Form = _
           Windows.Forms.Form.ActiveForm()
        '******************************************************************
        Dim pd As frmMat1 = New Project.frmMat1
        cur_left = frm.Left
        cur_top = frm.Top
        If pd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next i
        End If
        pd.Dispose()
    End Sub

    Public Sub load_mat2()

        '******************************************************************
        Dim frm As Windows.Forms.Form = _
           Windows.Forms.Form.ActiveForm()
        '******************************************************************
        Dim pd As frmMat2 = New Project.frmMat2
        cur_left = frm.Left
        cur_top = frm.Top
        ' The dialog result is not checked, so these viewers return nothing to their callers.
        pd.ShowDialog()
        pd.Dispose()
    End Sub

    Public Sub load_mat3()

        '******************************************************************
        Dim frm As Windows.Forms.Form = _
           Windows.Forms.Form.ActiveForm()
        '******************************************************************
        Dim pd As frmMat3 = New Project.frmMat3
        cur_left = frm.Left
        cur_top = frm.Top
        pd.ShowDialog()
        pd.Dispose()
    End Sub

    Public Sub load_prn_style()
        '******************************************************************
        Dim frm As Windows.Forms.Form = _
           Windows.Forms.Form.ActiveForm()
        '******************************************************************
        Dim pd As frmPrnStyle = New Project.frmPrnStyle
        cur_left = frm.Left
        cur_top = frm.Top
        pd.ShowDialog()
        pd.Dispose()
    End Sub

    ''' <summary>
    ''' Returns 1 when the dialog closes with OK and 0 otherwise; load_title, load_delete, load_sort
    ''' and load_exp_xml follow the same pattern with their own forms.
    ''' </summary>
    Public Function load_print_data() As Integer
        '******************************************************************
        Dim frm As Windows.Forms.Form = _
           Windows.Forms.Form.ActiveForm()
        '******************************************************************
        Dim pd As frmPrnData = New Project.frmPrnData
        cur_left = frm.Left
        cur_top = frm.Top
        Dim tret As Integer = 0

        If pd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tret = 1
        End If
        pd.Dispose()
        Return tret
    End Function
    Public Function load_title() As Integer
        '******************************************************************
        Dim frm As Windows.Forms.Form = _
           Windows.Forms.Form.ActiveForm()
        '******************************************************************
        Dim pd As frmTitle = New Project.frmTitle
        cur_left = frm.Left
        cur_top = frm.Top
        Dim tret As Integer = 0

        If pd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tret = 1
        End If
        pd.Dispose()
        Return tret
    End Function
    Public Function load_delete() As Integer
        '******************************************************************
        Dim frm As Windows.Forms.Form = _
           Windows.Forms.Form.ActiveForm()
        '******************************************************************
        Dim pd As frmDelete = New Project.frmDelete
        cur_left = frm.Left
        cur_top = frm.Top
        Dim tret As Integer = 0
        If pd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tret = 1
        End If
        pd.Dispose()
        Return tret
    End Function
    Public Function load_sort() As Integer
        '******************************************************************
        Dim frm As Windows.Forms.Form = _
           Windows.Forms.Form.ActiveForm()
        '******************************************************************
        Dim pd As frmSort = New Project.frmSort
        cur_left = frm.Left
        cur_top = frm.Top
        Dim tret As Integer = 0
        If pd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tret = 1
        End If
        pd.Dispose()
        Return tret
    End Function
    Public Function load_exp_xml() As Integer
        '******************************************************************
        Dim frm As Windows.Forms.Form = Windows.Forms.Form.ActiveForm()
        '******************************************************************
        Dim pd As frmExpXml = New Project.frmExpXml
        cur_left = frm.Left
        cur_top = frm.Top
        Dim tret As Integer = 0
        If pd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tret = 1
        End If
        pd.Dispose()
        Return tret
    End Function

End Module
