' Checks reinforced concrete beams at up to three places (left end, center, right end) and stores
' each beam as one fixed-size record in a binary work file. beam_150 takes one record's input
' arrays and converts their units. It then derives design moments and shears through beam_des and
' beam_dtf, sizes missing bars and stirrups through beam_151, and fills resf with capacities and
' check ratios from beam_rma, beam_rag, beam_rat, beam_crm and beam_rqa. beam_170 and beam_ref
' write and read the record in slot n of FilWrk, and the print, PDF, XML and text routines all go
' through them. The helpers read module state (con_use, dt_s, bar_use, bar_use_s, b_act) that
' beam_150 or load_beam2 sets first, and the bar tables and record size come from ext_def.
Imports System.IO
Imports System.Xml

Module Beam

    Public frmMain As frmBeam

    ''' <summary>
    ''' Concrete strength for the current record. ext_def sets 21, and beam_150 overwrites it with
    ''' ten times datf(30), so get_n and the fc values read the record's own strength.
    ''' </summary>
    Public con_use As Single
    Public con_mat As Integer
    ''' <summary>
    ''' Bar stress by material grade and case. The first index is a grade, chosen through kei_mat.
    ''' The second index is the case: beam_150 reads 0 as long-term and 1 as short-term. set_bar_ft1
    ''' fills it before each calculation.
    ''' </summary>
    Public bar_ft(3, 2) As Single
    ''' <summary>
    ''' Area of one bar for the bar_d_c entry at the same index. Counts are multiplied by it to give
    ''' steel areas. ext_def leaves index 11 unset.
    ''' </summary>
    Public bar_at(11) As Single
    Public con_g As Single
    Public at_n(11) As String
    ''' <summary>
    ''' Grade names, indexed by the kei_mat value of a bar size.
    ''' </summary>
    Public bar_m_c(3) As String
    Public bar_d_c(11) As String

    Public load_case As Integer
    Public snow_case As Integer
    ''' <summary>
    ''' Main-bar size index copied from dati(18). bar_use_s is the stirrup index from dati(19),
    ''' where values above 10 select the high-strength bar described by hi_bar_data.
    ''' </summary>
    Public bar_use As Integer
    Public bar_use_s As Integer
    ''' <summary>
    ''' Cover in the section's length unit, one tenth of datf(31); bar_dtf starts its centroid depth
    ''' from it.
    ''' </summary>
    Public dt_s As Single
    Public n_qd As Single

    Public kei(9) As String
    Public kei_ft(9, 2) As Single

    ''' <summary>
    ''' Copied from opt(7). A value of 1 skips every short-term step in beam_150, beam_151, beam_des
    ''' and load_beam2, which leaves only the long-term checks.
    ''' </summary>
    Public b_act As Integer

    Public TxtFileName As String
    ''' <summary>
    ''' Buffers shared with dialogs. load_mat1 and load_beam2 fill svi1: bar materials in 0 to 10,
    ''' then ud and a method flag in 11 to 14. load_beam2 fills svf2 per place before it shows
    ''' frmBeam2.
    ''' </summary>
    Public svi1(14) As Integer
    Public svf1(5) As Single
    Public svf2(2, 8) As Single

    ''' <summary>
    ''' List of datf slots set by ext_def: B and D of each place, the three ML values, the three ME
    ''' values, QL at both ends, QE, L and the two face lengths.
    ''' </summary>
    Public datf_ind(17) As Integer

    ''' <summary>
    ''' Result text filled by beam_dsp. Each group of three slots holds the left end, center and
    ''' right end values of one quantity.
    ''' </summary>
    Public m_dsp(31) As String

    ''' <summary>
    ''' Strides per place. Place j (0 left end, 1 center, 2 right end) starts at j·Dn in datf, j·Sn
    ''' in dati and j·Rn in resf. Several routines use the literals 10 and 6 instead, so Dn and Sn
    ''' cannot be changed on their own.
    ''' </summary>
    Public Const Dn As Integer = 10
    Public Const Sn As Integer = 6
    Public Const Rn As Integer = 21

    ''' <summary>
    ''' Highest index of datf, dati and resf; the arrays hold one element more than these values.
    ''' </summary>
    Public Const Dnmax As Integer = 37
    Public Const Snmax As Integer = 26
    Public Const Rnmax As Integer = 67

    Public Const MAX_RESF As Integer = 31
    Public Const MAX_DATF As Integer = 17
    Public Const MAX_DATI As Integer = 17

    ''' <summary>
    ''' Byte strides between work-file records for the current and the older layout. ext_def copies
    ''' them into datsize and datsize_old, and beam_170 and beam_ref place record n at (n −
    ''' 1)·datsize + 1.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 549
    Private Const DATA_BYTE As Integer = 579

    ''' <summary>
    ''' Leaves before any window appears when get_user_info returns False; otherwise runs frmBeam as
    ''' the main form until it closes.
    ''' </summary>
    Sub Main()

        '初期チェック
        If get_user_info() = False Then
            Application.Exit()
            Exit Sub
        End If

        ' Visual styles take effect only for forms created after this call, so it must come before
        ' New frmBeam.
        Application.EnableVisualStyles()
        Application.Run(New frmBeam)

    End Sub

    ''' <summary>
    ''' Fills the program-wide tables and defaults: grade and bar-size names, one-bar areas, the
    ''' datf_ind list, concrete defaults, record counters, record sizes and print layout. It then
    ''' calls get_file_name.
    ''' </summary>
    Sub ext_def()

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

        ' Areas line up with bar_d_c by index; for example, bar_at(4) = 3.87 goes with D22.
        ' beam_150 multiplies these areas by bar counts, so any change here alters every pt and
        ' pw.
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

        datf_ind(0) = 0
        datf_ind(1) = 1
        datf_ind(2) = 10
        datf_ind(3) = 11
        datf_ind(4) = 20
        datf_ind(5) = 21
        datf_ind(6) = 3
        datf_ind(7) = 13
        datf_ind(8) = 23
        datf_ind(9) = 7
        datf_ind(10) = 17
        datf_ind(11) = 27
        datf_ind(12) = 5
        datf_ind(13) = 25
        datf_ind(14) = 6
        datf_ind(15) = 8
        datf_ind(16) = 9
        datf_ind(17) = 29

        con_use = 21
        con_g = 24
        con_mat = 0

        ' Resets the record state. counter is the number of records that the print, export and
        ' old-file loops walk through.
        counter = 0
        current = 0
        mode = 0
        t_count = 0

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        cur_name = ""
        cur_path = ""
        ' pr_xw and pr_yw set the size of the box beam_181 draws around each record, in character
        ' widths and lines.
        pr_xw = 96
        pr_yw = 18
        MainFormWidth = 668
        MainFormHeight = 510

        get_file_name()
    End Sub

    ''' <summary>
    ''' Runs the full check of one beam record. It returns 1, or 0 after reporting the first input
    ''' error it meets. All work is done on a local copy datf of datf0, and only dt, QE and the two
    ''' end MEd values are written back; dati may gain the bar counts and stirrup spacings chosen
    ''' here. On return, ud marks each place: −1 no moments, 0 or 1 the tension layer, −2 when
    ''' beam_151 found no bar area.
    ''' </summary>
    Function beam_150(ByRef datf0() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByVal kei_mat() As Integer) As Integer
        Dim j As Integer
        Dim k As Integer
        Dim n As Single
        Dim d1 As Single
        Dim d2 As Single
        Dim d3 As Single
        Dim d4 As Single
        Dim dt As Single
        Dim mr As Single
        Dim rm As Single
        Dim dum As Single
        Dim datf(37) As Single
        Dim dpt(2, 1) As Single
        Dim pwt(2) As Single
        Dim at As Single
        Dim v1 As Single
        Dim v2 As Single
        Dim datg(2, 2) As Single
        Dim ft(1) As Single
        Dim fc(1) As Single
        Dim q As Single
        Dim rqa As Single
        Dim nqv As Integer
        Dim ap(2, 1) As Single

        For j = 0 To 37
            datf(j) = datf0(j)
        Next

        ' Slots 3 to 7 of each place (ML, MEd, QL, QE, ME) go through kn_to_t so the whole routine
        ' works in one force unit; the values written back pass through t_to_kn at the end.
        For j = 0 To 2
            For k = 3 To 7
                datf(j * 10 + k) = kn_to_t(datf(j * 10 + k))
            Next
        Next

        datf(30) = 10 * datf(30)

        ' Shears and ME values become magnitudes. ML keeps its sign because beam_des uses it to
        ' pick the tension layer.
        datf(5) = System.Math.Abs(datf(5))
        datf(6) = System.Math.Abs(datf(6))
        datf(7) = System.Math.Abs(datf(7))
        datf(17) = System.Math.Abs(datf(17))
        datf(25) = System.Math.Abs(datf(25))
        datf(27) = System.Math.Abs(datf(27))

        ' B and D are scaled by 0.1. The check below rejects values under 10 and reports them as
        ' 100 mm, so lengths are in cm from here on.
        For j = 0 To 2
            For k = 0 To 1
                datf(j * 10 + k) = 0.1 * datf(j * 10 + k)
            Next
        Next

        datf(31) = 0.1 * datf(31)
        datf(35) = 0.1 * datf(35)

        ' bar_ft must be filled before ft is read from it further down.
        Call set_bar_ft1(bar_ft, 0)

        con_use = datf(30)
        dt_s = datf(31)
        n_qd = datf(32)

        bar_use = dati(18)
        bar_use_s = dati(19)
        con_mat = opt(6)
        b_act = opt(7)

        ' When opt(8) is 0, the center and right sections take the left section's B and D, so only
        ' the left dimensions need to be entered.
        If opt(8) = 0 Then
            For j = 0 To 1
                datf(10 + j) = datf(j)
                datf(20 + j) = datf(j)
            Next
        End If

        ' When opt(5) is 0, every dt is cleared so that beam_dtf recomputes it from the bars;
        ' places that beam_dtf skips (ud < 0) keep 0.
        If opt(5) = 0 Then
            For j = 0 To 2
                datf(j * 10 + 2) = 0
            Next
        End If

        '配筋検定データクリア

        For j = 0 To Rnmax
            ' resf is cleared first because many slots are written only under some options, and
            ' later steps read unset slots as 0.
            resf(j) = 0
        Next

        ' beam_des must run before beam_dtf, because it sets ud and beam_dtf uses ud to pick the
        ' tension layer.
        Call beam_des(datf, dati, resf, opt, ud)

        ' d1 and d2 come back from the last place that bar_dtf handled; the X-bar depth below
        ' reuses them.
        Call beam_dtf(datf, dati, opt, ud, d1, d2)

        For j = 0 To 2
            If ud(j) >= 0 Then
                datg(j, 0) = datf(10 * j)
                datg(j, 1) = datf(10 * j + 1)
                datg(j, 2) = datf(10 * j + 2)
                ' A section is rejected if B or D is under 10, or if D − 2·dt leaves no depth
                ' between the two layers. The first failing place stops the whole check.
                If datg(j, 0) < 10 Or datg(j, 1) < 10 Then
                    Call err_200("梁の断面寸法を100mm以下にすることはできません ", 0)
                    beam_150 = 0
                    Exit Function

                ElseIf datg(j, 1) - 2 * datg(j, 2) < 0.001 Then

                    If j = 0 Then
                        Call err_200("梁の有効せいが確保出来ません（左端）", 0)
                    ElseIf j = 1 Then
                        Call err_200("梁の有効せいが確保出来ません（中央）", 0)
                    Else
                        Call err_200("梁の有効せいが確保出来ません（右端）", 0)

                    End If
                    beam_150 = 0
                    Exit Function
                End If

            End If
        Next

        If con_use < 0.001 Then
            Call err_300("コンクリート強度")
            beam_150 = 0
            Exit Function
        End If

        ' At least one end must carry moments; a beam with data only at the center is refused.
        If ud(0) < 0 And ud(2) < 0 Then
            Call err_200(" 端部のデータを入力して下さい", 0)
            beam_150 = 0
            Exit Function
        End If

        ' opt(0) is the short-term shear method that beam_181 prints: 1 uses n·QE, 2 uses
        ' α·ΣMy/L', 3 takes the smaller of those two, and 4 uses QL + QE. Methods 2 and 3 need L.
        ' n (datf(32)) must be at least 1 unless the method is 2, and α (datf(33)) at least 1
        ' unless the method is 1.
        If opt(0) <> 1 And opt(0) <> 4 Then
            If datf(8) < 0.001 Then
                Call err_200(" 部材長を入力して下さい", 0)
                beam_150 = 0
                Exit Function
            End If
        End If

        If opt(0) <> 2 Then
            If datf(32) < 1 Then
                Call err_300("せん断力の割増率ｎ")
                beam_150 = 0
                Exit Function

            End If
        End If

        If opt(0) <> 1 Then
            If datf(33) < 1 Then
                Call err_300("せん断力の割増率α")
                beam_150 = 0
                Exit Function
            End If
        End If

        ' X-bars need a length: datf(34) when it is given, otherwise L.
        If dati(20) > 0 Then
            If datf(8) < 0.001 And datf(34) < 0.001 Then

                Call err_200(" 梁の内のり長さ（X形配筋計算用）を入力して下さい", 0)
                beam_150 = 0
                Exit Function
            End If
        End If

        ' Index 0 of fc and ft holds the long-term stresses and index 1 the short-term ones.
        ' Concrete uses con_use/3 and 2·con_use/3, and the bars use bar_ft for the main bar's
        ' grade.
        fc(0) = con_use / 3
        ft(0) = bar_ft(kei_mat(bar_use), 0)
        ' With the built-in materials (user_mat = 0), main bars with index 6 or higher (D29 and
        ' larger) get a fixed long-term ft: 2000, or bar_si(6) when SI units are converted.
        If user_mat = 0 Then
            If bar_use >= 6 Then
                If unit_si = 0 Or unit_conv = 0 Then
                    ft(0) = 2000
                Else
                    ft(0) = bar_si(6)
                End If
            End If
        End If

        fc(1) = con_use * 2 / 3
        ft(1) = bar_ft(kei_mat(bar_use), 1)
        ' dati(24) = 1 makes the long-term checks use the short-term stresses.
        If dati(24) = 1 Then
            fc(0) = fc(1)
            ft(0) = ft(1)
        End If

        ' Fills in missing main-bar counts before dpt is formed from dati below.
        Call beam_151(datf, dati, resf, opt, ud, fc, ft)


        'X形配筋検討
        Dim aw As Single
        aw = 0
        ' aw is the total X-bar area. v1 is the horizontal run (the length scaled by 100 plus
        ' twice datf(35)), and v2 is D minus twice the last d1 or d2 from beam_dtf. So resf(63) is
        ' the bar angle in radians, and rm keeps v1 for the required pw at the end.
        If dati(20) > 0 Then
            If datf(34) < 0.001 Then
                v1 = 100 * datf(8) + 2 * datf(35)
            Else
                v1 = 100 * datf(34) + 2 * datf(35)
            End If
            rm = v1
            ' The angle is computed only when short-term checks run (b_act = 0). Otherwise aw
            ' stays 0, and every X-bar term below adds nothing.
            If b_act = 0 Then
                aw = dati(20) * bar_at(bar_use)
                If dati(21) = 0 Then
                    v2 = datf(1) - 2 * d1
                Else
                    v2 = datf(1) - 2 * d2
                End If
                resf(63) = System.Math.Abs(System.Math.Atan(v2 / v1))
            End If
        End If

        ' dpt(j, k) is the steel ratio of layer k (0 top, 1 bottom): both bar rows of that layer
        ' times one bar's area, divided by B·(D − dt). Example: 4 D22 with B = 30, D = 60 and dt =
        ' 6.5 give 15.48/1605 = 0.00964.
        For j = 0 To 2

            If ud(j) >= 0 Then

                For k = 0 To 1
                    at = (dati(j * 6 + 2 * k) + dati(j * 6 + 2 * k + 1)) * bar_at(bar_use)
                    dpt(j, k) = at / (datg(j, 0) * (datg(j, 1) - datg(j, 2)))
                    ' My is not needed, and so not computed, for long-term-only runs or for
                    ' methods 1 and 4, which do not use ΣMy.
                    If b_act = 1 Or (opt(0) = 1 Or opt(0) = 4) Then

                    Else
                        'X形筋を加える
                        If dati(20) > 0 Then

                            at = at + aw * System.Math.Cos(resf(63))

                        End If

                        ' My of layer k is 0.9·at·ft(1)·(D − dt), where at includes aw·cosθ from
                        ' the X-bars. For the top layer, dati(22) slab bars of size dati(23) add
                        ' their own term, and the sum is then scaled by 0.00001 into resf(+16) or
                        ' resf(+17).
                        resf(j * Rn + 16 + k) = 0.9 * at * ft(1) * (datg(j, 1) - datg(j, 2))

                        'スラブ筋
                        If k = 0 Then
                            If dati(22) > 0 Then
                                at = dati(22) * bar_at(dati(23))
                                resf(j * Rn + 16 + k) = resf(j * Rn + 16 + k) + 0.9 * at * bar_ft(kei_mat(dati(23)), 1) * (datg(j, 1) - datg(j, 2))
                            End If
                        End If

                        resf(j * Rn + 16 + k) = resf(j * Rn + 16 + k) * 0.00001

                    End If

                Next k


                ' resf(+2) holds pt of the long-term tension layer selected by ud.
                resf(j * Rn + 2) = dpt(j, ud(j))
            End If
        Next j


        '長期応力による配筋の妥当性の検討

        For j = 0 To 2
            If ud(j) >= 0 Then


                ' n is the tension-layer pt and q the ratio of the compression-layer pt to it, the
                ' pair of inputs beam_rma takes.
                n = dpt(j, ud(j))
                q = dpt(j, ((ud(j) + 1) Mod 2)) / dpt(j, ud(j))
                ' At the center with opt(3) set, the capacity uses the simple form at·ft·(7/8)·(D
                ' − dt) instead of beam_rma.
                If j <> 1 Or opt(3) = 0 Then

                    Call beam_rma(datg(j, 0), datg(j, 1), datg(j, 2), datg(j, 2), n, q, fc(0), ft(0), dum, mr)
                Else
                    mr = n * datg(j, 0) * (datg(j, 1) - datg(j, 2))
                    mr = 0.00001 * mr * ft(0) * (datg(j, 1) - datg(j, 2)) * 7 / 8
                End If

                ' resf(+3) gets the long-term capacity and resf(+6) the ratio |ML|/capacity; both
                ' stay 0 when the capacity is not positive.
                If mr > 0.001 Then
                    resf(Rn * j + 3) = mr
                    resf(Rn * j + 6) = System.Math.Abs(datf(Dn * j + 3) / mr)
                End If

                ' The cracking moment of the place goes to resf(+20), computed by beam_crm from
                ' the uncracked section.
                Call beam_crm(datg(j, 0), datg(j, 1), datg(j, 2), datg(j, 2), n, q, con_use, resf(j * Rn + 20))

            End If
        Next j

        '短期の許容応力度による配筋の妥当性の検討

        For j = 0 To 2
            ' Each layer k is checked as the tension side in turn, with q taken as the other layer
            ' over it. At the ends, X-bars add aw·cosθ/(B·(D − dt)) to both layers, and q is
            ' capped at 1. resf(+7+k) is the short-term moment resf(+k) from beam_des divided by
            ' the capacity.
            If b_act <> 1 Then
                If ud(j) >= 0 Then
                    For k = 0 To 1
                        If dati(20) = 0 Or j = 1 Then
                            n = dpt(j, k)
                            q = dpt(j, ((k + 1) Mod 2)) / dpt(j, k)
                        Else
                            'X形筋を加える
                            at = aw * System.Math.Cos(resf(63)) / (datg(j, 0) * (datg(j, 1) - datg(j, 2)))

                            n = dpt(j, k) + at
                            q = (dpt(j, ((k + 1) Mod 2)) + at) / n

                        End If
                        If q > 1 Then q = 1
                        Call beam_rma(datg(j, 0), datg(j, 1), datg(j, 2), datg(j, 2), n, q, fc(1), ft(1), dum, mr)
                        If mr > 0.001 Then
                            resf(Rn * j + 4 + k) = mr
                            resf(Rn * j + 7 + k) = resf(Rn * j + k) / mr

                        End If
                    Next k
                End If
            End If
        Next j

        ' con_fs receives fc before the shear stage; every fc read from here on is what the array
        ' holds after that call.
        Call con_fs(fc)

        ' From here on, ft holds stirrup stresses instead of main-bar ones. A high-strength
        ' stirrup (index above 10) takes hi_bar_data(2) and (3), times 10 when SI units are
        ' converted. Otherwise, built-in materials use 2000/3000 or the SI table, and user
        ' materials use bar_ft for the stirrup's grade.
        If bar_use_s > 10 Then
            If unit_si = 0 Or unit_conv = 0 Then
                ft(0) = hi_bar_data(2)
                ft(1) = hi_bar_data(3)
            Else
                ft(0) = 10 * hi_bar_data(2)
                ft(1) = 10 * hi_bar_data(3)
            End If
        Else
            If user_mat = 0 Then
                If unit_si = 0 Or unit_conv = 0 Then
                    ft(0) = 2000
                    ft(1) = 3000
                Else
                    ft(0) = bar_si(7)
                    ft(1) = bar_ft(kei_mat(bar_use_s), 1)
                End If
            Else
                ft(0) = bar_ft(kei_mat(bar_use_s), 0)
                ft(1) = bar_ft(kei_mat(bar_use_s), 1)
            End If

        End If
        ' dati(24) = 1 again replaces the long-term values with the short-term ones, this time for
        ' the stirrup stresses.
        If dati(24) = 1 Then
            fc(0) = fc(1)
            ft(0) = ft(1)
        End If


        '短期設計用せん断力の検討
        If b_act = 0 Then
            ' resf(65) is the shear carried by the X-bars (aw·σ·sinθ / 1000), doubled for
            ' methods 1 to 3. resf(64) is a factor from where the end moment ML ∓ ME changes sign:
            ' d4 is that point as a fraction, folded to at least 0.5, and the factor is 0.5 / d4.
            ' Example: d1 = -30 and d2 = 10 give d4 = 0.75 and a factor of 0.667.
            If dati(20) > 0 Then
                resf(65) = aw * bar_ft(kei_mat(bar_use), 1) * Math.Sin(resf(63)) / 1000
                If opt(0) < 4 Then resf(65) = 2 * resf(65)
                d1 = datf(3) - datf(7)
                If ud(2) < 0 Then
                    d2 = datf(3) + datf(7)
                Else
                    d2 = datf(23) + datf(27)
                End If
                If d1 * d2 < 0 And System.Math.Abs(d1 - d2) > 0.001 Then
                    d4 = System.Math.Abs(d1 / (d1 - d2))
                    If d4 < 0.5 Then d4 = 1 - d4
                    resf(64) = 0.5 / d4
                End If
                If ud(2) >= 0 Then
                    d1 = datf(3) + datf(7)
                    d2 = datf(23) - datf(27)
                    d4 = 0
                    If d1 * d2 < 0 And System.Math.Abs(d1 - d2) > 0.001 Then
                        d4 = System.Math.Abs(d1 / (d1 - d2))
                        If d4 < 0.5 Then d4 = 1 - d4
                        d4 = 0.5 / d4
                    End If
                    If d4 < resf(64) Then resf(64) = d4
                End If
            End If

            ' ap(j, 0) is the design shear by the QE route and ap(j, 1) by the ΣMy route. Both
            ' start at 100000, so a route that is not computed never wins the minimum taken for
            ' method 3.
            For j = 0 To 2
                For k = 0 To 1
                    ap(j, k) = 100000
                Next k
            Next j

            ' QE route: QL + n·QE, or plain QL + QE for method 4. With X-bars, γ·dQa
            ' (resf(64)·resf(65)) is first taken off QE, and if that covers QE the shear is QL
            ' alone. Example without X-bars: QL = 10, QE = 8, n = 1.5 give 22.
            If opt(0) <> 2 Then
                For j = 0 To 2
                    If ud(j) <> -1 Then
                        If dati(20) = 0 Then
                            If opt(0) <> 4 Then
                                ap(j, 0) = datf(j * Dn + 5) + datf(32) * datf(6)
                            Else
                                ap(j, 0) = datf(j * Dn + 5) + datf(6)
                            End If
                        Else


                            If datf(6) > resf(64) * resf(65) Then

                                If opt(0) <> 4 Then
                                    ap(j, 0) = datf(j * Dn + 5) + datf(32) * (datf(6) - resf(64) * resf(65))
                                Else
                                    ap(j, 0) = datf(j * Dn + 5) + datf(6) - resf(64) * resf(65)
                                End If

                            Else
                                ap(j, 0) = datf(j * Dn + 5)
                            End If

                        End If
                    End If
                Next j
            End If

            ' ΣMy route, for methods 2 and 3 when the inner length datf(28) is positive. The two
            ' sums are left top + right bottom and left bottom + right top, and each falls back to
            ' the two left values when the right one is 0. QM in resf(18) is the larger sum over
            ' datf(28). Example: 30 + 35 and 20 + 25 with L' = 5 give 13.
            If (opt(0) = 2 Or opt(0) = 3) And datf(28) > 0.001 Then
                If resf(59) > 0.001 Then
                    d1 = resf(16) + resf(59)
                Else
                    d1 = resf(16) + resf(17)
                End If
                If resf(58) > 0.001 Then
                    d2 = resf(17) + resf(58)
                Else
                    d2 = resf(16) + resf(17)
                End If

                If d1 > d2 Then
                    resf(18) = d1 / datf(28)
                Else
                    resf(18) = d2 / datf(28)
                End If

                ' The design shear is QL + α·QM, and with X-bars dQa is first taken off QM.
                For j = 0 To 2
                    If ud(j) <> -1 Then
                        If dati(20) = 0 Then
                            ap(j, 1) = datf(j * Dn + 5) + datf(33) * resf(18)
                        Else

                            If resf(18) > resf(65) Then
                                ap(j, 1) = datf(j * Dn + 5) + datf(33) * (resf(18) - resf(65))
                            Else
                                ap(j, 1) = datf(j * Dn + 5)
                            End If

                        End If
                    End If
                Next j
            End If
            ' With X-bars, both ends take the same route. Method 3 picks it by comparing the left
            ' end only, and method 4 counts as route 1. Route 1 stores γ·dQa in resf(65); route 2
            ' sets γ = 1.
            If dati(20) > 0 Then
                If opt(0) = 3 Then
                    If ap(0, 0) < ap(0, 1) Then
                        d1 = 1
                    Else
                        d1 = 2
                    End If
                ElseIf opt(0) = 4 Then
                    d1 = 1
                Else
                    d1 = opt(0)
                End If

                If d1 = 1 Then
                    resf(19) = ap(0, 0)
                    resf(61) = ap(2, 0)
                    resf(65) = resf(64) * resf(65)
                Else
                    resf(19) = ap(0, 1)
                    resf(61) = ap(2, 1)
                    resf(64) = 1
                End If
            End If
            ' resf(+19) is the short-term design shear QS of each place: route 1 for methods 1 and
            ' 4, route 2 for method 2, and the smaller of the two for method 3. Ends with X-bars
            ' were already set above.
            For j = 0 To 2
                If dati(20) > 0 And j <> 1 Then

                ElseIf opt(0) = 1 Or opt(0) = 4 Then
                    resf(j * Rn + 19) = ap(j, 0)
                ElseIf opt(0) = 2 Then
                    resf(j * Rn + 19) = ap(j, 1)
                Else
                    If ap(j, 0) < ap(j, 1) Then
                        resf(j * Rn + 19) = ap(j, 0)
                    Else
                        resf(j * Rn + 19) = ap(j, 1)
                    End If

                End If
            Next j

        End If

        ' From here, dpt is reused as the α factor per place and case (column 0 long-term, column
        ' 1 short-term), with 1 as the default.
        For j = 0 To 2
            For k = 0 To 1
                dpt(j, k) = 1
            Next k
        Next j
        ' d1 is the smaller effective depth D − dt of the two ends, times 0.01; the right end
        ' counts only when it has a depth. d2 is the largest |ML| over the places with data, and
        ' d3 the larger of the two end QL values.
        d2 = 0.01 * (datg(0, 1) - datg(0, 2))
        d3 = 0.01 * (datg(2, 1) - datg(2, 2))
        If d3 < 0.001 Then
            d1 = d2
        ElseIf d2 < d3 Then
            d1 = d2
        Else
            d1 = d3
        End If
        d2 = System.Math.Abs(datf(3))
        If ud(2) <> -1 Then
            If d2 < System.Math.Abs(datf(23)) Then d2 = System.Math.Abs(datf(23))
        End If

        If ud(1) <> -1 Then
            If d2 < System.Math.Abs(datf(13)) Then d2 = System.Math.Abs(datf(13))
        End If

        d3 = System.Math.Abs(datf(5))
        If ud(2) <> -1 Then
            If d3 < System.Math.Abs(datf(25)) Then d3 = System.Math.Abs(datf(25))
        End If

        ' α = 4/(M/(Q·d) + 1), kept between 1 and 2, is the same for all three places. Example: M
        ' = 30, Q = 20, d = 0.5 give M/(Q·d) = 3 and α = 1; M = 10 gives 1 and α = 2.
        If d3 > 0.001 Then

            d4 = d2 / (d3 * d1)
            d4 = 4 / (d4 + 1)
            If d4 < 1 Then
                d4 = 1
            ElseIf d4 > 2 Then
                d4 = 2
            End If
            For j = 0 To 2
                dpt(j, 0) = d4
            Next j
        End If

        ' Short-term α follows the same steps, with |ML| + |MEd| as M and QL + QE as Q.
        If b_act = 0 Then
            d2 = System.Math.Abs(datf(3)) + System.Math.Abs(datf(4))
            If ud(2) <> -1 Then
                If d2 < System.Math.Abs(datf(23)) + System.Math.Abs(datf(24)) Then d2 = System.Math.Abs(datf(23)) + System.Math.Abs(datf(24))
            End If
            d3 = datf(5) + datf(6)
            If ud(2) <> -1 Then
                If d3 < datf(25) + datf(6) Then d3 = datf(25) + datf(6)
            End If
            If d3 > 0.001 Then
                d4 = d2 / (d3 * d1)
                d4 = 4 / (d4 + 1)
                If d4 < 1 Then
                    d4 = 1
                ElseIf d4 > 2 Then
                    d4 = 2

                End If
                For j = 0 To 2
                    dpt(j, 1) = d4
                Next j
            End If

        End If

        ' α goes to resf(+14) for long-term and resf(+15) for short-term; the short-term slot is
        ' written only when short-term checks run.
        For j = 0 To 2
            If ud(j) <> -1 Then
                For k = 0 To 1
                    If b_act = 1 And k = 1 Then
                    Else
                        resf(j * Rn + 14 + k) = dpt(j, k)
                    End If
                Next k
            End If
        Next j

        ' at is now the area of one stirrup bar: the high-strength table value, or bar_at of the
        ' stirrup size.
        If bar_use_s > 10 Then
            at = hi_bar_data(1)
        Else
            at = bar_at(bar_use_s)
        End If

        ' A spacing is chosen only where dati(+5) is 0 or less. The pw required in each case
        ' inverts beam_rqa's formula: pw = 2·(1000·Q − α·B·j·fs)/(B·j·ft) + pwmin, with j = 7/8·(D
        ' − dt). The larger of the two cases, and at least 0.002, gives the spacing
        ' count·at/(B·pw).
        For j = 0 To 2

            If dati(j * 6 + 5) <= 0 Then

                If ud(j) <> -1 Then

                    For k = 0 To 1

                        pwt(k) = 0
                        If b_act = 1 And k = 1 Then
                        Else
                            d2 = (datg(j, 1) - datg(j, 2)) * 7 / 8

                            If k = 0 Then

                                d3 = 1000 * datf(j * Dn + 5)
                            Else

                                d3 = 1000 * resf(j * Rn + 19)
                            End If

                            If d3 > 0.001 Then
                                If k = 1 And bar_use_s > 10 Then
                                    d1 = hi_bar_data(4)
                                Else
                                    'pwmin
                                    d1 = 0.002
                                End If
                                pwt(k) = 2 * (d3 - resf(j * Rn + 14 + k) * datg(j, 0) * d2 * fc(k))
                                pwt(k) = pwt(k) / (datg(j, 0) * d2 * ft(k)) + d1
                            End If

                        End If
                    Next k

                    If pwt(0) > pwt(1) Then
                        pwt(2) = pwt(0)
                    Else
                        pwt(2) = pwt(1)
                    End If
                    If pwt(2) < 0.002 Then
                        pwt(2) = 0.002
                    End If
                    dt = dati(j * 6 + 4) * at / (datg(j, 0) * pwt(2))
                    ' The spacing times 10 is compared with opt(1) (default 100). If it is not
                    ' smaller, trials start at opt(2) (default 200) and drop by 25 until one fits
                    ' or reaches opt(1). Example: 16.3 → 163, with trials 200, 175, 150 giving
                    ' 150. A need below opt(1) leaves the spacing unset.
                    If Int(dt * 10) >= opt(1) Then

                        k = opt(2)
                        Do
                            If k <= opt(1) Then
                                dati(j * 6 + 5) = k
                                Exit Do
                            ElseIf k <= Int(dt * 10) Then
                                dati(j * 6 + 5) = k
                                Exit Do
                            Else
                                k = k - 25
                            End If
                        Loop

                    End If
                End If

            End If
        Next j


        For j = 0 To 2
            If (dati(6 * j + 4) = 0 Or dati(6 * j + 5) = 0) Then
            ElseIf ud(j) <> -1 Then

                ' pw of the actual stirrups is count·at/(B·0.1·spacing). Example: 2 D10 at 200
                ' with B = 30 give 1.42/600 = 0.00237. Places with no count or no spacing keep 0.
                resf(Rn * j + 9) = dati(6 * j + 4) * at / (0.1 * datg(j, 0) * dati(6 * j + 5))

            End If
        Next j

        ' nqv tells beam_rqa that method 4 applies, which scales its short-term concrete term
        ' down.
        If opt(0) = 4 Then
            nqv = 1
        Else
            nqv = 0
        End If

        For j = 0 To 2
            If (dati(6 * j + 4) = 0 Or dati(6 * j + 5) = 0) Then
            ElseIf ud(j) <> -1 Then

                For k = 0 To 1
                    If b_act = 1 And k = 1 Then
                    Else
                        ' Shear capacities go to resf(+10) for long-term and resf(+11) for
                        ' short-term. The ratios are QL/capacity in resf(+12) and QS
                        ' (resf(+19))/capacity in resf(+13).
                        Call beam_rqa(datg(j, 0), datg(j, 1), datg(j, 2), fc(k), ft(k), resf(Rn * j + 14 + k), resf(Rn * j + 9), k, dati(25), nqv, rqa)
                        If rqa > 0.001 Then
                            resf(Rn * j + 10 + k) = rqa
                            If k = 0 Then
                                resf(Rn * j + 12) = datf(Dn * j + 5) / rqa
                            Else
                                resf(Rn * j + 13) = resf(Rn * j + 19) / rqa
                            End If
                        End If
                    End If
                Next k

            End If
        Next j

        'X形配筋
        If dati(20) > 0 Then
            ' Required pw for the X-bars. d1 is the left end's tension bar area plus the right
            ' end's, or twice the left's when ud(2) is not positive. resf(66) = d1·ft of the main
            ' bar/(B·d2·rm), at least 0.002, where d2 is a stress chosen by the stirrup type.
            d1 = resf(2) * (datg(0, 0) * (datg(0, 1) - datg(0, 2)))
            If ud(2) > 0 Then
                d1 = d1 + resf(44) * (datg(2, 0) * (datg(2, 1) - datg(2, 2)))
            Else
                d1 = 2 * d1
            End If

            If bar_use_s > 10 Then
                If unit_si = 0 Or unit_conv = 0 Then
                    d2 = hi_bar_data(3)
                Else
                    d2 = 10 * hi_bar_data(3)
                End If
            Else
                If unit_si = 0 Or unit_conv = 0 Then
                    d2 = 3000
                Else
                    d2 = bar_si(8)
                End If

            End If
            resf(66) = d1 * bar_ft(kei_mat(bar_use), 1)
            resf(66) = resf(66) / (datg(0, 0) * d2 * rm)
            If resf(66) < 0.002 Then resf(66) = 0.002
        End If


        ' Only dt, QE and the end MEd values go back to the caller, the forces through t_to_kn;
        ' every other converted value stays local.
        For j = 0 To 2
            datf0(j * 10 + 2) = datf(j * 10 + 2)
        Next j
        datf0(6) = t_to_kn(datf(6))
        datf0(4) = t_to_kn(datf(4))
        datf0(24) = t_to_kn(datf(24))

        beam_150 = 1


    End Function

    ''' <summary>
    ''' Fills in main-bar counts for places with data that lack a top or bottom count. Per layer, it
    ''' keeps the largest area needed by the long-term moment and, when short-term checks run, by
    ''' the two short-term moments. The count is then Int(area/one-bar area) + 1, at least 2. A
    ''' place where beam_rag fails gets ud = −2 and 99 bars. Second-row counts of the places it
    ''' handles are reset to 0.
    ''' </summary>
    Private Sub beam_151(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByVal fc() As Single, ByVal ft() As Single)

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim h As Single
        Dim b As Single
        Dim dc As Single
        Dim m(3, 2) As Single
        Dim rt As Single
        Dim pt As Single

        For j = 0 To 2
            If (dati(j * 6) > 0 And dati(j * 6 + 2) > 0) Then
            ElseIf ud(j) < 0 Then
            Else
                ' h takes B and b takes D, the order beam_rag expects for its b and d parameters;
                ' dc serves as dt for both layers.
                h = datf(j * 10)
                b = datf(j * 10 + 1)
                dc = datf(j * 10 + 2)
                For k = 0 To 2
                    For i = 0 To 1
                        m(k, i) = 0
                    Next i
                Next k

                ' At the center with opt(3) set, only a tension area from at·ft·(7/8)·(D − dt) is
                ' used, and it is accepted while pt stays below 0.02.
                If j <> 1 Or opt(3) = 0 Then
                    i = beam_rag(System.Math.Abs(datf(j * 10 + 3)), h, b, dc, dc, fc(0), ft(0), rt, pt)
                Else
                    rt = 0
                    pt = 100000 * System.Math.Abs(datf(j * 10 + 3)) / (ft(0) * (b - dc) * 7 / 8)
                    pt = pt / (h * (b - dc))
                    If pt < 0.02 Then
                        i = 1
                    Else
                        i = 0
                    End If
                End If

                If i = 0 Then
                    ud(j) = -2
                Else
                    ' Long-term areas: the tension layer ud(j) gets pt·B·(D − dt), and the other
                    ' layer gets rt times that.
                    m(0, ud(j)) = pt * h * (b - dc)
                    m(0, (ud(j) + 1) Mod 2) = rt * pt * h * (b - dc)
                End If

                If b_act = 0 Then
                    If ud(j) >= 0 Then
                        ' The short-term top moment makes layer 0 the tension side, and the bottom
                        ' moment makes layer 1 the tension side.
                        i = beam_rag(resf(j * Rn), h, b, dc, dc, fc(1), ft(1), rt, pt)
                        If i = 0 Then
                            ud(j) = -2
                        Else
                            m(1, 0) = pt * h * (b - dc)
                            m(1, 1) = rt * pt * h * (b - dc)
                        End If
                        i = beam_rag(resf(j * Rn + 1), h, b, dc, dc, fc(1), ft(1), rt, pt)
                        If i = 0 Then
                            ud(j) = -2
                        Else
                            m(2, 0) = rt * pt * h * (b - dc)
                            m(2, 1) = pt * h * (b - dc)
                        End If
                    End If
                End If

                ' Each layer keeps the largest area over the three cases; a failed place keeps
                ' zeros here and gets 99 bars below.
                For i = 1 To 2
                    If ud(j) <> -2 Then
                        For k = 0 To 1
                            If m(0, k) < m(i, k) Then m(0, k) = m(i, k)
                        Next k
                    End If
                Next i

                For k = 0 To 1
                    If ud(j) >= 0 Then
                        ' Example: an area of 14.2 with D22 (3.87 each) gives Int(3.67) + 1 = 4
                        ' bars.
                        i = Int(m(0, k) / bar_at(bar_use)) + 1
                        If i < 2 Then

                            i = 2
                        End If

                    Else
                        i = 99

                    End If
                    dati(j * 6 + 2 * k) = i
                    dati(j * 6 + 2 * k + 1) = 0
                Next k

            End If
        Next j

    End Sub

    ''' <summary>
    ''' Gives the depth from the face to the bar centroid. d1, the first row, is dt_s plus 0.1 times
    ''' (stirrup cv + half the main bar's cv). d2, the second row, adds 0.1·(max(1.5·eg, 31.25) +
    ''' cv). dt is their mean weighted by n1 and n2, or d1 when n2 is 0. Example: dt_s = 4, D10
    ''' stirrup, 4 + 2 D25 give d1 = 6.5, d2 = 13.05, dt = 8.68.
    ''' </summary>
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByRef dt As Single, ByRef d1 As Single, ByRef d2 As Single)
        Dim cv() As Integer
        Dim eg() As Integer

        Dim v1 As Single

        ReDim cv(10)
        ReDim eg(10)

        cv(0) = 11
        cv(1) = 14
        cv(2) = 18
        cv(3) = 21
        cv(4) = 25
        cv(5) = 28
        cv(6) = 33
        cv(7) = 36
        cv(8) = 40
        cv(9) = 43
        cv(10) = 47


        eg(0) = 10
        eg(1) = 13
        eg(2) = 16
        eg(3) = 19
        eg(4) = 22
        eg(5) = 25
        eg(6) = 29
        eg(7) = 32
        eg(8) = 35
        eg(9) = 38
        eg(10) = 41

        ' A high-strength stirrup takes hi_bar_data(0) in place of its cv entry.
        If bar_use_s > 10 Then
            v1 = hi_bar_data(0)
        Else
            v1 = cv(bar_use_s)
        End If

        d1 = dt_s + 0.1 * (v1 + 0.5 * cv(bar_use))
        d2 = 1.5 * eg(bar_use)
        If d2 < 31.25 Then
            d2 = 31.25
        End If

        d2 = d1 + 0.1 * (d2 + cv(bar_use))
        If n2 > 0 Then
            dt = (n1 * d1 + n2 * d2) / (n1 + n2)
        Else
            dt = d1
        End If
    End Sub

    ''' <summary>
    ''' Cracking moment of the uncracked section with bars counted n = 10 times. k is the centroid
    ''' depth as a fraction of d, ip the moment of inertia in units of b·d³/12, and y = I/(d·(1 −
    ''' k)). crm is a constant times √fc times y, with its own constant and 0.1·fc when unit_si is
    ''' set. r is capped at 1.
    ''' </summary>
    Private Sub beam_crm(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal dc As Single, ByVal pt As Single, ByVal r As Single, ByVal fc As Single, ByRef crm As Single)

        Dim n As Single
        Dim k As Single
        Dim ip As Single
        Dim f1 As Single
        Dim f2 As Single
        Dim i As Single
        Dim y As Single

        n = 10

        If r > 1 Then r = 1

        ' With pt = 0 these reduce to k = 0.5, ip = 1 and y = b·d²/6, the values for a plain
        ' rectangle.
        k = (0.5 + n * pt * (1.0# - dt / d + r * dc / d)) / (1.0# + n * pt * (1 + r))
        f1 = 1.0# - k - dt / d
        f2 = k - dc / d
        ip = 12 * (1.0# / 3.0# - k + k * k) + 12 * n * pt * (f1 * f1 + f2 * f2 * r)
        i = ip * b * d * d * d / 12
        y = i / (d * (1 - k))

        If unit_si = 0 Then

            crm = 0.000018 * System.Math.Sqrt(fc) * y

        Else

            crm = 0.000056 * System.Math.Sqrt(0.1 * fc) * y

        End If

    End Sub

    ''' <summary>
    ''' Derives the design quantities that beam_150 checks, in place in datf, and sets ud and the
    ''' short-term moments per place. beam_150 and load_beam2 both call it after the unit
    ''' conversion.
    ''' </summary>
    Private Sub beam_des(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef ud() As Integer)
        Dim i As Integer
        Dim j As Integer

        If b_act = 0 Then
            ' Inner length datf(28): L − 2·Lf when neither a right ME nor a right face length is
            ' given, otherwise L minus both face lengths. A negative result becomes 0.
            If datf(27) < 0.001 And datf(29) < 0.001 Then
                datf(28) = datf(8) - 2 * datf(9)
            Else
                datf(28) = datf(8) - datf(9) - datf(29)
            End If
            If datf(28) < 0.001 Then datf(28) = 0

            ' When QE is not entered, it becomes 2·ME/L with only the left ME given, else (ME left
            ' + ME right)/L. Example: ME values of 30 and 20 over L = 5 give QE = 10.
            If datf(6) < 0.001 And datf(8) > 0.001 Then
                If datf(27) < 0.001 Then
                    datf(6) = 2 * datf(7) / datf(8)
                Else
                    datf(6) = (datf(7) + datf(27)) / datf(8)
                End If
            End If

            ' With opt(4) = 0, MEd is ME reduced by QE·Lf; otherwise it is ME itself. Example: ME
            ' = 30, QE = 10, Lf = 0.4 give MEd = 26.
            If opt(4) = 0 Then
                datf(4) = System.Math.Abs(datf(7) - datf(6) * datf(9))
                datf(24) = System.Math.Abs(datf(27) - datf(6) * datf(29))
            Else
                datf(4) = System.Math.Abs(datf(7))
                datf(24) = System.Math.Abs(datf(27))
            End If

            datf(14) = System.Math.Abs(datf(17))
        End If

        For i = 0 To 2

            ' ud is −1 when both ML and MEd are about 0. Otherwise it is 0, or 1 when ML is
            ' positive at the center or below 0.001 at an end. Layer 0 is the top row of dati and
            ' layer 1 the bottom row.
            ud(i) = 0
            If System.Math.Abs(datf(i * Dn + 3)) < 0.001 And System.Math.Abs(datf(i * Dn + 4)) < 0.001 Then
                ud(i) = -1

            ElseIf datf(i * Dn + 3) > 0.001 And i = 1 Then
                ud(i) = 1
            ElseIf datf(i * Dn + 3) < 0.001 And i <> 1 Then
                ud(i) = 1
            End If

            ' At the ends, top = ML + MEd and bottom = MEd − ML; the center swaps the two, and
            ' negatives become 0. Example at an end: ML = −20, MEd = 26 give a top of 6 and a
            ' bottom of 46.
            If b_act <> 1 Then
                If i <> 1 Then
                    resf(Rn * i) = datf(Dn * i + 3) + datf(Dn * i + 4)
                    resf(Rn * i + 1) = datf(Dn * i + 4) - datf(Dn * i + 3)

                Else
                    resf(Rn * i + 1) = datf(Dn * i + 3) + datf(Dn * i + 4)
                    resf(Rn * i) = datf(Dn * i + 4) - datf(Dn * i + 3)
                End If

                For j = 0 To 1
                    If resf(Rn * i + j) < 0.001 Then resf(Rn * i + j) = 0
                Next j
            End If
        Next i

    End Sub

    ''' <summary>
    ''' When opt(5) is 0, recomputes dt for each place with data from the tension layer's first-row
    ''' and second-row counts. X-bars count as second-row bars when dati(21) is 1.
    ''' </summary>
    Private Sub beam_dtf(ByRef datf() As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef ud() As Integer, ByRef d1 As Single, ByRef d2 As Single)
        '全主筋径で計算
        Dim i As Integer
        Dim nl As Integer
        Dim nr As Integer
        Dim dum As Single

        For i = 0 To 2
            If ud(i) >= 0 Then
                If opt(5) = 0 Then
                    'X形筋の本数を加える
                    nl = dati(i * 6 + 2 * ud(i))
                    nr = dati(i * 6 + 2 * ud(i) + 1)
                    If dati(20) > 0 And dati(21) = 1 Then
                        nr = nr + dati(20)
                    End If

                    Call bar_dtf(nl, nr, dum, d1, d2)
                    datf(Dn * i + 2) = dum
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Finds the compression ratio r and the tension pt at which beam_rma's capacity equals md. It
    ''' returns 0 when beam_rat cannot reach md with pt up to 0.02. A closed form gives pt for r = 0
    ''' and for r = 1. If md is below the first capacity, r stays 0 and beam_rat searches pt; if
    ''' above the second, r = 1 likewise. Between the two, r is bisected, with pt following the
    ''' closed form.
    ''' </summary>
    Private Function beam_rag(ByVal md As Single, ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal dc As Single, ByVal fc As Single, ByVal ft As Single, ByRef r As Single, ByRef pt As Single) As Integer
        Dim p1 As Single
        Dim r1 As Single
        Dim r2 As Single

        Dim i As Single
        Dim j As Single
        Dim k As Single
        Dim pm As Single
        Dim pb As Single = 0
        Dim pr As Single
        Dim dum As Single
        Dim dum1 As Single
        Dim dum2 As Single
        Dim dum3 As Single

        ' A moment of about 0 needs no bars.
        If md < 0.001 Then
            r = 0
            pt = 0
            beam_rag = 1
            Exit Function
        End If

        r1 = 0
        r2 = 1
        p1 = 0.0001
        i = get_n(con_use)
        j = ft / fc
        k = dc / (d - dt)

        pm = 1 / (2 * (1 + j / i) * j)
        beam_rma(b, d, dt, dc, pm, r1, fc, ft, dum, dum1)


        pm = 1 / (2 * (1 + j / i) * (j * (1 + k) - i * (1 - k)))
        beam_rma(b, d, dt, dc, pm, r2, fc, ft, dum, dum2)

        If md < dum1 Then
            beam_rag = beam_rat(md, b, d, dt, dc, fc, ft, r1, pb)
            r = 0
        ElseIf md > dum2 Then
            beam_rag = beam_rat(md, b, d, dt, dc, fc, ft, r2, pb)
            r = 1
        Else
            ' Bisecting r in [0, 1] down to 0.0001 takes 14 steps (1/2^14 ≈ 0.00006). r2, the side
            ' whose capacity was above md, is returned.
            Do
                pr = (r1 + r2) / 2
                pb = 1 / (2 * (1 + j / i) * (j * (1 + pr * k) - i * pr * (1 - k)))
                beam_rma(b, d, dt, dc, pb, pr, fc, ft, dum, dum3)
                If dum3 > md Then
                    r2 = pr
                Else
                    r1 = pr
                End If
            Loop While r2 - r1 > p1
            r = r2
            beam_rag = 1
        End If

        ' pt stays 0 when beam_rat failed, since pb is written only on success.
        pt = pb

    End Function


    ''' <summary>
    ''' Bisects pt between 0 and 0.02 with r fixed, until the interval is under 0.0001, which takes
    ''' 8 halvings (0.02/256 ≈ 0.00008). pt is the upper bound, so its capacity is not below md. It
    ''' returns 0 and leaves pt untouched when even pt = 0.02 falls short.
    ''' </summary>
    Function beam_rat(ByVal md As Single, ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal dc As Single, ByVal fc As Single, ByVal ft As Single, ByRef r As Single, ByRef pt As Single) As Integer
        Dim rm As Single
        Dim p1 As Single
        Dim r1 As Single
        Dim r2 As Single
        Dim pr As Single
        Dim dum As Single
        Dim dum2 As Single

        r1 = 0
        r2 = 0.02
        p1 = 0.0001

        If md < 0.001 Then
            pt = 0
            beam_rat = 1
            Exit Function
        End If

        Call beam_rma(b, d, dt, dc, r2, r, fc, ft, dum2, rm)
        If md > rm Then
            beam_rat = 0
        Else
            Do
                pr = (r1 + r2) / 2
                Call beam_rma(b, d, dt, dc, pr, r, fc, ft, dum, rm)
                If rm > md Then
                    r2 = pr
                Else
                    r1 = pr
                End If

            Loop While r2 - r1 > p1

            pt = r2
            beam_rat = 1
        End If

    End Function


    ''' <summary>
    ''' Allowable moment of a section with tension ratio pt and compression ratio r·pt. j is get_n
    ''' for con_use, p2 = d − dt and y2 = dc/p2. m1 ends as the positive root of the quadratic, a
    ''' depth ratio of p2. c is the smaller coefficient, one limited by fc and one by ft, and rm =
    ''' c·b·p2²·0.00001. pt must be positive because it divides.
    ''' </summary>
    Sub beam_rma(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal dc As Single, ByVal pt As Single, ByVal r As Single, ByVal fc As Single, ByVal ft As Single, ByRef c As Single, ByRef rm As Single)

        Dim i As Single
        Dim j As Single
        Dim dum As Single = 0
        Dim p2 As Single
        Dim y2 As Single
        Dim t As Single
        Dim m1 As Single
        Dim m2 As Single

        j = get_n(con_use)
        p2 = d - dt
        y2 = dc / p2

        dum = 1 + r
        t = j * dum - r
        m1 = 2 * (j * (1 + r * y2) - r * y2) / pt

        dum = Math.Sqrt(t * t + m1) - (j * dum - r)

        m1 = pt * dum
        m2 = j * (1 - m1) * (3 - m1) - r * (j - 1) * (m1 - y2) * (3 * y2 - m1)

        i = pt * fc * m2 / (3 * m1)
        t = pt * ft * m2 / (3 * j * (1 - m1))
        If i < t Then
            c = i
        Else
            c = t
        End If
        rm = c * b * p2 * p2 * 0.00001

    End Sub

    ''' <summary>
    ''' Shear capacity with j = 0.875·(d − dt). Long-term with opt1 = 1 counts concrete only:
    ''' b·j·α·fs. Otherwise it adds 0.5·ft·(pw − pwmin), with pw capped at pwmax. For short-term
    ''' with opt2 = 1, the concrete term is scaled by 0.667 and ft is capped at 3900. Example: b =
    ''' 30, d − dt = 55, α = 1, fs = 7, ft = 2000, pw = 0.004 give 0.001·1443.75·9 = 12.99.
    ''' </summary>
    Sub beam_rqa(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal fs As Single, ByVal ft As Single, ByVal alp As Single, ByVal pw As Single, ByVal l_case As Integer, ByVal opt1 As Integer, ByVal opt2 As Integer, ByRef rqa As Single)

        Dim pwmax As Single
        Dim pwmin As Single
        Dim fm As Single
        Dim a As Single

        If l_case = 0 And opt1 = 1 Then
            rqa = 0.001 * b * (d - dt) * 0.875 * alp * fs
        Else
            fm = 1
            If l_case = 1 And bar_use_s > 10 Then
                pwmin = hi_bar_data(4)
                pwmax = 0.01 * hi_bar_data(5)
            Else
                pwmin = 0.002
                If l_case = 0 Then
                    pwmax = 0.006
                Else
                    pwmax = 0.012
                    If opt2 = 1 Then
                        fm = 0.667
                        If ft > 3900 Then ft = 3900
                    End If

                End If
            End If
            If pw > pwmax Then
                a = pwmax
            Else
                a = pw
            End If
            rqa = 0.001 * b * (d - dt) * 0.875 * (fm * alp * fs + 0.5 * ft * (a - pwmin))

        End If

    End Sub

    ''' <summary>
    ''' Writes one record into slot n of FilWrk, after running beam_150 unless flag is non-zero;
    ''' imports pass 1 to store data as read. Returns 0 when the check fails. The order of the
    ''' writes is the file layout and must stay identical to beam_ref's reads.
    ''' </summary>
    Function beam_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal l_name As String, ByVal r_name As String, ByVal kei_mat() As Integer, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer

        Dim i As Integer
        Dim ifl As Integer
        Dim sbf As Short
        ifl = 1

        If flag = 0 Then
            If beam_150(datf, dati, resf, opt, ud, kei_mat) = 0 Then
                beam_170 = 0
                Exit Function
            End If
        End If

        ' File number 1 is what ifl refers to in every FilePut. title_fil receives the record's
        ' byte position (n − 1)·datsize + 1 before the fields follow.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        Call title_fil(title, 0, (n - 1) * datsize + 1)

        For i = 0 To 29
            FilePut(ifl, datf(i))
        Next

        For i = 0 To 62
            FilePut(ifl, resf(i))
        Next

        ' Slots 31, 32 and 30 are written in this order, not ascending, and beam_ref reads them
        ' the same way.
        FilePut(ifl, datf(31))
        FilePut(ifl, datf(32))
        FilePut(ifl, datf(30))

        For i = 0 To 17
            ' Integers are stored as Short, so a value outside the Short range raises an overflow
            ' on this assignment.
            sbf = dati(i)
            FilePut(ifl, sbf)
        Next

        For i = 0 To 5
            sbf = opt(i)
            FilePut(ifl, sbf)
        Next

        For i = 0 To 2
            sbf = ud(i)
            FilePut(ifl, sbf)
        Next

        For i = 0 To 10
            sbf = kei_mat(i)
            FilePut(ifl, sbf)
        Next

        ' opt(7), opt(8) and opt(9) share one Short as decimal digits, so each must be 0 to 9.
        ' Example: 1, 0 and 2 give 201, which beam_ref splits back into opt(9) = 2, opt(8) = 0 and
        ' opt(7) = 1.
        sbf = CType(opt(7) + 10 * opt(8) + 100 * opt(9), Short)
        FilePut(ifl, sbf)

        sbf = dati(18)
        FilePut(ifl, sbf)

        sbf = dati(19)
        FilePut(ifl, sbf)

        ' opt(6) is the units digit and dati(25) the tens digit of this Short.
        sbf = opt(6) + 10 * dati(25)
        FilePut(ifl, sbf)

        '旧コードのための追加データ
        Call name_fil(l_name, 0, 5)
        Call name_fil(r_name, 0, 5)

        ' Each block after the names runs from the high index down: datf 37 to 33, dati 24 to 20,
        ' resf 67 to 63.
        For i = Dnmax To 33 Step -1
            FilePut(ifl, datf(i))
        Next

        For i = 24 To 20 Step -1
            sbf = dati(i)
            FilePut(ifl, sbf)
        Next

        For i = Rnmax To 63 Step -1
            FilePut(ifl, resf(i))
        Next

        FileClose(1)

        beam_170 = 1

    End Function

    ''' <summary>
    ''' Reads record n back into the arrays in exactly beam_170's order and returns 1. The
    ''' digit-packed Shorts are split back into opt(6) to opt(9) and dati(25); dati(26) is not
    ''' stored and keeps what the array held.
    ''' </summary>
    Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef title As String, ByRef l_name As String, ByRef r_name As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim i As Integer
        Dim sbf As Short
        Dim ifl As Integer

        ifl = 1

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        Call title_fil(title, 1, (n - 1) * datsize + 1)

        For i = 0 To 29

            FileGet(ifl, datf(i))

        Next

        For i = 0 To 62

            FileGet(ifl, resf(i))

        Next

        FileGet(ifl, datf(31))
        FileGet(ifl, datf(32))
        FileGet(ifl, datf(30))

        For i = 0 To 17
            FileGet(ifl, sbf)
            dati(i) = sbf
        Next

        For i = 0 To 5
            FileGet(ifl, sbf)
            opt(i) = sbf
        Next

        For i = 0 To 2
            FileGet(ifl, sbf)
            ud(i) = sbf
        Next

        For i = 0 To 10
            FileGet(ifl, sbf)
            kei_mat(i) = sbf
        Next

        FileGet(ifl, sbf)
        opt(9) = sbf \ 100
        opt(8) = (sbf Mod 100) \ 10
        opt(7) = sbf Mod 10
        FileGet(ifl, sbf)
        dati(18) = sbf
        FileGet(ifl, sbf)
        dati(19) = sbf
        FileGet(ifl, sbf)
        dati(25) = sbf \ 10
        opt(6) = sbf Mod 10

        '旧コードのための追加データ
        Call name_fil(l_name, 1, 5)
        Call name_fil(r_name, 1, 5)

        For i = Dnmax To 33 Step -1
            FileGet(ifl, datf(i))
        Next

        For i = 24 To 20 Step -1
            FileGet(ifl, sbf)
            dati(i) = sbf
        Next

        For i = Rnmax To 63 Step -1
            FileGet(ifl, resf(i))
        Next

        FileClose(1)
        beam_ref = 1
    End Function

    ''' <summary>
    ''' Sets up a default record: concrete 21, datf(31) 40, n 1.5, α 1, and two stirrups per place
    ''' in slots 4, 10 and 16. It also sets main bar index 4 (D22), stirrup index 0 (D10), method 1
    ''' and the spacing bounds 100/200 that beam_150's spacing search uses. Everything else becomes
    ''' 0 and the names empty.
    ''' </summary>
    Sub beam_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef title As String, ByRef l_name As String, ByRef r_name As String, ByRef kei_mat() As Integer)
        Dim i As Integer

        For i = 0 To Dnmax
            datf(i) = 0
        Next i

        datf(30) = 21
        datf(31) = 40
        datf(32) = 1.5
        datf(33) = 1

        For i = 0 To 17
            If i Mod 6 = 4 Then
                dati(i) = 2
            Else
                dati(i) = 0
            End If
        Next

        For i = 18 To Snmax
            dati(i) = 0
        Next i

        dati(18) = 4
        dati(19) = 0

        For i = 0 To Rnmax
            resf(i) = 0
        Next i

        For i = 0 To 9
            opt(i) = 0
        Next i

        opt(0) = 1
        opt(1) = 100
        opt(2) = 200


        For i = 0 To 2
            ud(i) = 0
        Next

        title = ""
        l_name = ""
        r_name = ""

    End Sub


    ''' <summary>
    ''' Turns resf into m_dsp text and sets dsp_flag for cells with a ratio above 1 or a pw below
    ''' 0.2%. Nothing is filled when the ML and MS ratios of all places sum to about 0. The slot
    ''' groups are 0 MS, 3 QS, 6 ML ratio, 9 and 12 MS ratios, 15 QL ratio, 18 QS ratio, 21 pw, 24
    ''' Mcr and 27 My, then 30 dQa and 31 required pw.
    ''' </summary>
    Sub beam_dsp(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim j As Integer
        Dim i As Integer
        Dim d1 As Single

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next

        d1 = 0
        For i = 0 To 2
            d1 = d1 + resf(i * Rn + 6) + resf(i * Rn + 7) + resf(i * Rn + 8)
        Next

        If d1 < 0.00001 Then Exit Sub



        For j = 0 To 2

            If ud(j) >= 0 Then
                Call num_out_22(resf(j * Rn + 6), m_dsp(j + 6))
                If resf(j * Rn + 6) > 1 Then
                    dsp_flag(j + 6) = 1
                End If
                ' The center gets no MS, QS, My or QL-ratio cell.
                If j <> 1 Then
                    Call num_out_22(resf(j * Rn + 12), m_dsp(15 + j))
                    If resf(j * Rn + 12) > 1 Then
                        dsp_flag(j + 15) = 1
                    End If
                End If
                Call num_out_22(100 * resf(j * Rn + 9), m_dsp(j + 21))
                If 100 * resf(j * Rn + 9) < 0.2 Then
                    dsp_flag(j + 21) = 1
                End If
                m_dsp(j + 24) = float_to_int_to_str(t_to_kn(resf(j * Rn + 20)))
            End If
        Next
        If opt(7) = 0 Then
            For j = 0 To 2

                If ud(j) >= 0 Then

                    If j <> 1 Then
                        m_dsp(j) = float_to_int_to_str(t_to_kn(resf(j * Rn + ud(j))))
                        m_dsp(j + 3) = float_to_int_to_str(t_to_kn(resf(j * Rn + 19)))
                        m_dsp(j + 27) = float_to_int_to_str(t_to_kn(resf(j * Rn + 16 + ud(j))))
                    End If
                    Call num_out_22(resf(j * Rn + 7), m_dsp(j + 9))
                    Call num_out_22(resf(j * Rn + 8), m_dsp(j + 12))
                    Call num_out_22(resf(j * Rn + 13), m_dsp(j + 18))


                    If resf(j * Rn + 7) > 1 Then
                        dsp_flag(j + 9) = 1
                    End If
                    If resf(j * Rn + 8) > 1 Then
                        dsp_flag(j + 12) = 1
                    End If
                    If resf(j * Rn + 13) > 1 Then
                        dsp_flag(j + 18) = 1
                    End If


                End If

            Next
        End If
        If dati(20) > 0 Then
            m_dsp(30) = " " + float_to_int_to_str(t_to_kn(resf(65)))
            Call num_out_22(100 * resf(66), m_dsp(31))

        End If


    End Sub



    ''' <summary>
    ''' Draws one page with g (Nothing when producing the PDF). It returns the record to start the
    ''' next page from, or 0 when all records are done or one cannot be read. It starts at
    ''' pr_data_count and prints every record, or with pr_some_data = 1 only those marked in onoff.
    ''' A page holds pr_yn records, or two columns of pr_yn when pr_xn is not 1.
    ''' </summary>
    Function beam_180(ByVal g As Graphics) As Integer
        Dim j As Integer
        Dim i As Integer
        Dim pr_flg As Integer
        Dim pr_on As Integer
        Dim dat1(Dnmax) As Single
        Dim dati(Snmax) As Integer
        Dim resf(Rnmax) As Single
        Dim opt(9) As Integer
        Dim j2 As Integer
        Dim kei_mat(10) As Integer
        Dim title As String
        Dim label_1 As String
        Dim label_2 As String
        Dim ud(2) As Integer

        Dim page_1st As Integer
        Dim xn As Integer

        page_1st = pr_page_count
        j = pr_data_count

        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, page_1st)

        'header
        If page_1st = 1 Then
            pr_caption_print(g)
        End If
        'header end

        pr_flg = 0
        xn = 0

        ' j2 is the last record to print: all records, or the highest one marked in onoff.
        If pr_some_data = 0 Then
            j2 = counter
        Else

            j2 = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    j2 = i
                End If
            Next
        End If

        For i = j To j2

            pr_on = 1
            If pr_some_data = 1 Then
                pr_on = onoff(i)

            End If

            If pr_on <> 0 Then


                If beam_ref(dat1, dati, resf, opt, ud, title, label_1, label_2, kei_mat, i) > 0 Then

                    Call beam_181(g, dat1, dati, resf, opt, ud, title, label_1, label_2, kei_mat)


                    xn += 1

                    ' Example: pr_yn = 3, pr_xn = 2 and 10 records from 1: records 1–3 fill the
                    ' first column, 4–6 the second, and 7 is returned.
                    If i < j2 And xn = pr_yn Then
                        xn = 0
                        If pr_xn = 1 Or pr_flg = 1 Then
                            beam_180 = i + 1
                            Exit Function
                        Else
                            pr_flg = 1
                        End If

                    End If

                    Call pr_set_info(pr_flg, xn)

                Else

                    beam_180 = 0
                    Exit Function

                End If

            End If

        Next

        beam_180 = 0

    End Function
    ''' <summary>
    ''' Draws one record as a table: labels first, then left end, center and right end values at
    ''' fixed character columns, then notes from column yn. Each row comes from pp(seis), which
    ''' advances seis, so a row that is not printed must still call pp(seis) to keep the values
    ''' level with their labels.
    ''' </summary>
    Sub beam_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal l_name As String, ByVal r_name As String, ByVal kei_mat() As Integer)
        Dim i As Integer, j As Integer
        Dim str As String
        Dim m(2) As String
        Dim m_cg As String
        Dim seis As Single
        Dim font_a As Font

        font_a = New Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1
        pr_scale_y = 1

        Call pr_title_print(g, title, 0)

        Call pr_box(g, 0.0#, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        ' Labels start from seis = 0, giving the names row 1; values restart at seis = 1, so their
        ' first row is 2, the 断面 row.
        seis = 0

        For i = 0 To 2
            m(i) = ""
        Next

        If Trim(l_name) <> "" Then
            m(0) = Trim(l_name) & "端"
        End If
        If (ud(1) <> -1) Then
            m(1) = "中央"
        End If

        If ud(2) <> -1 Then
            m(2) = Trim(r_name) & "端"
        End If

        Call pr_print3(g, font_a, pp(seis), 16, m(0), 29, m(1), 42, m(2))

        Call pr_print1(g, font_a, pp(seis), 1, "断面")
        Call pr_print2(g, font_a, pp(seis), 1, "主筋", 6, "上")
        Call pr_print1(g, font_a, pp(seis), 6, "下")
        Call pr_print2(g, font_a, pp(seis), 1, "dt,", 6, "pt(%)")
        Call pr_print1(g, font_a, pp(seis), 1, "ST.")
        Call pr_print1(g, font_a, pp(seis), 6, "pw(%)")
        Call pr_print2(g, font_a, pp(seis), 1, "ML", 5, "(検定)")
        Call pr_print2(g, font_a, pp(seis), 1, "ME,", 6, "ME'")
        Call pr_print2(g, font_a, pp(seis), 1, "MS上", 5, "(検定)")
        Call pr_print2(g, font_a, pp(seis), 1, "MS下", 5, "(検定)")
        Call pr_print2(g, font_a, pp(seis), 1, "QL", 5, "(検定)")
        Call pr_print1(g, font_a, pp(seis), 1, "QE")

        Call pr_print2(g, font_a, pp(seis), 1, "QS", 5, "(検定)")
        Call pr_print1(g, font_a, pp(seis), 1, "αL, αS")
        Call pr_print1(g, font_a, pp(seis), 1, "Mcr")

        '寸法その他

        seis = 1

        For i = 0 To 2
            If ud(i) >= 0 Then
                m(i) = float_to_str(datf(i * Dn), 0)
                If m(i) <> "" Then
                    m(i) = m(i) & " x " & float_to_str(datf(i * Dn + 1), 0)
                End If
            Else
                m(i) = ""
            End If
        Next

        Call pr_print3(g, font_a, pp(seis), 13, m(0), 26, m(1), 39, m(2))

        '主筋

        For i = 0 To 1

            For j = 0 To 2
                If ud(j) >= 0 Then
                    ' Bar text is the count, an optional second-row count after '/', and the main
                    ' bar name, for example '4/2-D22'.
                    m(j) = dati(j * Sn + 2 * i)
                    If dati(j * Sn + 2 * i + 1) > 0 Then
                        m(j) = m(j) & "/" & dati(j * Sn + 2 * i + 1)
                    End If
                    m(j) = m(j) & "-" & bar_d_c(dati(18))
                    ' str only sets a width of ten characters, to which beam_183 pads the text on
                    ' the left.
                    str = "9999999999"
                    Call beam_183(str, m(j))
                Else
                    m(j) = ""
                End If

            Next

            Call pr_print3(g, font_a, pp(seis), 13, m(0), 26, m(1), 39, m(2))

        Next

        For i = 0 To 2
            If ud(i) >= 0 Then
                ' dt is multiplied back by 10 into the input length unit, and pt is shown in
                ' percent.
                Call num_out_60(10 * datf(i * Dn + 2), m(i))
                Call num_out_22(100 * resf(i * Rn + 2), m_cg)
                m(i) = m(i) & "," & m_cg
            Else
                m(i) = ""
            End If
        Next

        Call pr_print3(g, font_a, pp(seis), 11, m(0), 24, m(1), 37, m(2))


        For i = 0 To 2
            If ud(i) >= 0 Then

                ' Stirrups are written as count-size@spacing, for example '2-D10@200'.
                m(i) = Format(dati(i * Sn + 4), "0") & "-"
                If dati(19) <= 10 Then
                    m(i) = m(i) & bar_d_c(dati(19))
                Else
                    m(i) = m(i) & hi_bar_name
                End If
                m(i) = m(i) & "@" & dati(i * Sn + 5)

                str = "9999999999"
                Call beam_183(str, m(i))

            Else
                m(i) = ""

            End If

        Next

        Call pr_print3(g, font_a, pp(seis), 13, m(0), 26, m(1), 39, m(2))

        For i = 0 To 2
            If ud(i) >= 0 Then
                Call num_out_22(100 * resf(i * Rn + 9), m(i))
                str = "9999999999"
                Call beam_183(str, m(i))

            Else
                m(i) = ""
            End If
        Next

        Call pr_print3(g, font_a, pp(seis), 13, m(0), 26, m(1), 39, m(2))

        For i = 0 To 2
            m(i) = beam_182(datf(i * Dn + 3), resf(i * Rn + 6), ud(i))
        Next

        Call pr_print3(g, font_a, pp(seis), 11, m(0), 24, m(1), 37, m(2))

        ' With short-term checks off (opt(7) ≠ 0), the ME and MS rows are skipped with a bare
        ' pp(seis).
        If opt(7) = 0 Then
            For i = 0 To 2
                Call num_out_60(datf(i * Dn + 7), m(i))
                If m(i) <> "" Then
                    Call num_out_50(datf(i * Dn + 4), m_cg)
                    m(i) = m(i) & "," & m_cg
                End If
            Next
            Call pr_print3(g, font_a, pp(seis), 11, m(0), 24, m(1), 37, m(2))
        Else
            pp(seis)
        End If

        If opt(7) = 0 Then

            For i = 0 To 2
                m(i) = beam_182(t_to_kn(resf(i * Rn)), resf(i * Rn + 7), ud(i))
            Next

            Call pr_print3(g, font_a, pp(seis), 11, m(0), 24, m(1), 37, m(2))

        Else
            pp(seis)
        End If
        If opt(7) = 0 Then
            For i = 0 To 2
                m(i) = beam_182(t_to_kn(resf(i * Rn + 1)), resf(i * Rn + 8), ud(i))
            Next
            Call pr_print3(g, font_a, pp(seis), 11, m(0), 24, m(1), 37, m(2))
        Else
            pp(seis)
        End If

        ' QL and its ratio are printed for the ends only; resf(12) and resf(54) are the left and
        ' right ratio slots (0·Rn + 12 and 2·Rn + 12).
        m(0) = beam_182(datf(5), resf(12), ud(0))
        m(1) = ""
        m(2) = beam_182(datf(25), resf(54), ud(2))
        Call pr_print3(g, font_a, pp(seis), 11, m(0), 24, m(1), 37, m(2))

        If opt(7) = 0 Then
            Call num_out_60(datf(6), m(0))
            Call pr_print1(g, font_a, pp(seis), 11, m(0))

            For i = 0 To 2
                m(i) = beam_182(t_to_kn(resf(i * Rn + 19)), resf(i * Rn + 13), ud(i))
            Next
            Call pr_print3(g, font_a, pp(seis), 11, m(0), 24, m(1), 37, m(2))
        End If

        For i = 0 To 2
            m(i) = ""
            If i <> 1 And ud(i) <> -1 Then
                Call num_out_22(resf(i * Rn + 14), m(i))

                If opt(7) = 0 Then
                    Call num_out_22(resf(i * Rn + 15), m_cg)
                    m(i) = m(i) & "," & m_cg
                End If
            End If

        Next
        Call pr_print3(g, font_a, pp(seis), 12, m(0), 25, m(1), 38, m(2))

        For i = 0 To 2
            Call num_out_60(t_to_kn(resf(i * Rn + 20)), m(i))

        Next
        Call pr_print3(g, font_a, pp(seis), 11, m(0), 24, m(1), 37, m(2))


        '梁長下部の説明

        Dim yn As Single

        ' The notes go at character column 52, with rows counting from 2 again.
        yn = 52.0#
        seis = 1

        If datf(8) > 0.001 Then
            m(0) = "フェイス長 左 " & Format(datf(9), "#0.00")
            m(0) = m(0) & ", 右 " & Format(datf(29), "#0.00")
            Call pr_print1(g, font_a, pp(seis), yn, m(0))
            m(0) = "内のり長 " & Format(datf(8) - datf(9) - datf(29), "#0.00")
            Call pr_print1(g, font_a, pp(seis), yn, m(0))
        End If

        m(0) = "長期荷重時のせん断ひび割れ："

        If dati(25) = 0 Then
            m(1) = "許容する"
        Else
            m(1) = "許容しない"
        End If
        Call pr_print1(g, font_a, pp(seis), yn, m(0) & m(1))

        m(0) = "短期荷重時のせん断力の検討："
        If opt(0) = 4 Then
            m(1) = "損傷制御"

        Else
            m(1) = "安全性の確保"
        End If

        Call pr_print1(g, font_a, pp(seis), yn, m(0) & m(1))
        If opt(0) = 1 Then
            m(0) = "QS = QL + " & Format(datf(32), "#0.00") & "QE"
        ElseIf opt(0) = 2 Then
            m(0) = "QS = QL + " & Format(datf(33), "#0.00") & "ΣMy/L'"
        ElseIf opt(0) = 3 Then
            m(0) = "QS = QL + min(" & Format(datf(32), "#0.00") & "QE"
            m(0) = m(0) & ", " & Format(datf(33), "#0.00") & "ΣMy/L')"
        Else
            m(0) = "QS = QL + QE"
        End If
        Call pr_print1(g, font_a, pp(seis), yn + 2, m(0))
        If opt(0) <> 1 And opt(0) <> 4 Then
            Call num_out_50(t_to_kn(resf(16)), m(0))
            Call num_out_50(t_to_kn(resf(17)), m(1))
            m(2) = "左端 My" & m(0) & "(上)," & m(1) & "(下)"

            Call pr_print1(g, font_a, pp(seis), yn + 2, m(2))
            Call num_out_50(t_to_kn(resf(58)), m(0))
            Call num_out_50(t_to_kn(resf(59)), m(1))
            m(2) = "右端 My" & m(0) & "(上)," & m(1) & "(下)"
            Call pr_print1(g, font_a, pp(seis), yn + 2, m(2))

            If dati(22) > 0 Then
                m(0) = "考慮するスラブ筋 " & dati(22) & "-" & bar_d_c(dati(23))

                Call pr_print1(g, font_a, pp(seis), yn + 2, m(0))
            End If
        End If

        If dati(20) > 0 Then


            m(0) = "X形筋 " & dati(20) & "-" & bar_d_c(dati(18))
            ' θ is converted to degrees from the radians stored in resf(63).
            m(1) = " (θ = " & Format(resf(63) * 180 / 3.14159, "#0.0") & "゜)"
            Call pr_print1(g, font_a, pp(seis), yn, m(0) & m(1))
            Call num_out_60(t_to_kn(resf(65)), m(0))


            m(0) = "dQa = " & float_to_str(t_to_kn(resf(65)), 1)
            m(1) = " (γ = " & Format(resf(64), "0.00") & " )"
            Call pr_print1(g, font_a, pp(seis), yn + 2, m(0) & m(1))
            m(0) = "必要pw " & Format(100 * resf(66), "#0.00")
            Call pr_print1(g, font_a, pp(seis), yn + 2, m(0))

        End If

        If opt(6) = 0 Then
            m(0) = "Fc"
        Else
            m(0) = "Lc"
        End If
        ' Adding 0.001 before Int keeps a stored 20.9999 from printing as 20.
        m(0) = m(0) & Format(Int(datf(30) + 0.001), "####")
        m(1) = bar_m_c(kei_mat(dati(18))) & "(主筋)"
        If dati(19) > 10 Then
            m(2) = "高強度筋"
        Else
            m(2) = bar_m_c(kei_mat(dati(19)))
        End If
        m(2) = m(2) & "(ST.)"
        Call pr_print1(g, font_a, pp(seis), yn, "使用コンクリート " & m(0))
        Call pr_print2(g, font_a, pp(seis), yn, "使用鉄筋", yn + 9, m(1) & ", " & m(2))

        If dati(24) = 1 Then
            Call pr_print1(g, font_a, pp(seis), yn, "(短期の許容応力度を使用)")
        End If

        Call pr_line(g, 0.0#, 2 * line_h, 51 * chrx, 2 * line_h, 0, 1)
        Call pr_line(g, 0.0#, 8 * line_h, 51 * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 0.0#, 12 * line_h, 51 * chrx, 12 * line_h, 0, 1)
        Call pr_line(g, 0.0#, 16 * line_h, 51 * chrx, 16 * line_h, 0, 1)

        Call pr_line(g, 12 * chrx, line_h, 12 * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, 25 * chrx, line_h, 25 * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, 38 * chrx, line_h, 38 * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, 51 * chrx, line_h, 51 * chrx, (pr_yw - 1) * line_h, 0, 1)
        ' The font is created for each record and released here.
        font_a.Dispose()
    End Sub

    ''' <summary>
    ''' Formats 'value(ratio)' for a place with data. It returns an empty string when id &lt; 0 or
    ''' when num_out_60 leaves the value empty.
    ''' </summary>
    Private Function beam_182(ByVal v1 As Single, ByVal v2 As Single, ByVal id As Integer) As String

        Dim m As String
        Dim m2 As String

        m = ""
        If id >= 0 Then

            Call num_out_60(v1, m)
            If m <> "" Then
                Call num_out_22(v2, m2)
                m = m & "(" & m2 & ")"
            End If
        End If

        beam_182 = m

    End Function

    ''' <summary>
    ''' Pads str2 on the left with spaces to the length of str1; a longer str2 stays as it is.
    ''' Example: '4-D22' against a ten-character str1 gets five leading spaces.
    ''' </summary>
    Private Sub beam_183(ByRef str1 As String, ByRef str2 As String)
        Dim i As Integer
        Dim k As Integer
        Dim l As Integer
        k = Len(str1)
        l = Len(str2)

        If (k > l) Then
            For i = 1 To k - l
                str2 = " " & str2
            Next
        End If
    End Sub


    ''' <summary>
    ''' Adds 1 to k and returns the new value, so consecutive pp(seis) calls give consecutive rows.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single

        k = k + 1
        pp = k

    End Function
    ''' <summary>
    ''' Exports every readable record to XmlFileName as Record elements under XmlRootName. If
    ''' bMakeHtm is set, it then turns the XML into HTML with the sample stylesheet for job_id from
    ''' xsl_path, or with XslFileName. A missing sample stylesheet is reported and only the HTML
    ''' step is skipped.
    ''' </summary>
    Sub beam_190(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal l_name As String, ByVal r_name As String, ByVal kei_mat() As Integer)
        Dim i As Integer
        Dim n As Integer

        Dim str As String
        Dim XmlFile As String
        Dim XmlRoot As String
        Dim XslFile As String

        XmlFile = XmlFileName
        XmlRoot = XmlRootName

        FileOpen(2, XmlFile, OpenMode.Output)
        PutDeclare()
        PutTagOpen(XmlRoot, "", -1)

        For i = 1 To counter
            n = beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, i)
            If n > 0 Then
                PutTagOpen("Record", "", 0)
                Call beam_191(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat)
                PutTagClose("Record", 0)
            End If
        Next

        PutTagClose(XmlRoot, -1)
        FileClose(2)

        If bMakeHtm = True Then
            Dim HtmFile As String = HtmFileName

            If bSampleXsl = True Then
                ' Example: job_id 3 gives Sample_R03.Xsl.
                XslFile = "Sample_R" + Format(job_id, "00") + ".Xsl"
                str = xsl_path + "\" + XslFile
                If File.Exists(str) = False Then
                    err_200("スタイルシート " + XslFile + " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                str = XslFileName
            End If

            ExportHtm(XmlFile, str, HtmFile)
        End If
    End Sub

    ''' <summary>
    ''' Writes one record's elements from stored values only; nothing is recalculated. beam_201
    ''' reads these element and attribute names back, so the two routines must change together.
    ''' </summary>
    Private Sub beam_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal l_name As String, ByVal r_name As String, ByVal kei_mat() As Integer)

        Dim i As Integer
        Dim j As Integer
        Dim str As String
        Dim str1 As String
        Dim bf As Integer

        Call PutElement("Name", "", title, 1, 0)

        Call num_out_32(datf(8), str)
        Call PutElement("L", "", str, 1, 0)
        Call num_out_32(datf(9), str)
        Call PutElement("Lf左", "", str, 1, 0)
        Call num_out_32(datf(29), str)
        Call PutElement("Lf右", "", str, 1, 0)
        Call num_out_32(datf(8) - datf(9) - datf(29), str)
        Call PutElement("Ld", "", str, 1, 0)

        ' bf is 1 when short-term checks are on. It is written as the ID of 短期応力, which beam_201
        ' turns back into opt(7), ID 0 giving 1.
        If opt(7) = 0 Then
            bf = 1
        Else
            bf = 0
        End If
        str = MakeStrProp("ID", bf)
        Call PutElement("短期応力", str, "", 1, 0)

        If dati(20) > 0 Then
            Call PutTagOpen("X形配筋", "", 1)
            str = dati(20) & "-" & bar_d_c(dati(18))
            Call PutElement("主筋", "", str, 2, 0)
            Call PutElement("θ", "", Format(resf(63) * 180 / 3.14159, "#0.0"), 2, 0)
            Call PutElement("dQA", "", float_to_int_to_str(t_to_kn(resf(65))), 2, 0)
            Call PutElement("γ", "", Format(resf(64), "#0.00"), 2, 0)
            Call PutElement("必要pw", "", Format(100 * resf(66), "#0.00"), 2, 0)
            Call PutTagClose("X形配筋", 1)
        End If

        ' Method is written zero-based, and beam_201 adds 1 back.
        str = MakeStrProp("Method", opt(0) - 1)
        Call PutTagOpen("短期設計せん断力", str, 1)

        If bf = 1 And opt(0) < 4 Then
            Call PutElement("n1", "", Format(datf(32), "#0.00"), 2, 0)
            Call PutElement("n2", "", Format(datf(33), "#0.00"), 2, 0)
            Call PutElement("QM", "", float_to_int_to_str(t_to_kn(resf(18))), 2, 0)
            If (resf(16) > 0.1 Or resf(58) > 0.1) And dati(22) > 0 Then
                str = dati(22) & "-" & bar_d_c(dati(23))
                Call PutElement("スラブ筋", "", str, 2, 0)
            End If
        End If
        Call PutTagClose("短期設計せん断力", 1)

        str = MakeStrProp("ID", dati(24))
        Call PutElement("短期扱い", str, "", 1, 0)

        str = MakeStrProp("ID", opt(6))
        If opt(6) = 0 Then
            str1 = "Fc"
        Else
            str1 = "Lc"
        End If
        str1 = str1 & Format(Int(datf(30) + 0.1), "####")
        Call PutElement("コンクリート材料", str, str1, 1, 0)

        str = MakeStrProp("ID", kei_mat(dati(18)))
        Call PutElement("主筋材料", str, bar_m_c(kei_mat(dati(18))), 1, 0)


        If dati(19) > 10 Then
            j = 3
            str1 = hi_bar_name
        Else
            j = kei_mat(dati(19))
            str1 = bar_m_c(kei_mat(dati(19)))
        End If
        str = MakeStrProp("ID", j)
        str = str & MakeStrProp("かぶり厚", float_to_int_to_str(datf(31)))
        Call PutElement("スタラップ筋材料", str, str1, 1, 0)


        ' Status follows ud(0) for all three places. It is 0 when the left end has no data,
        ' otherwise 1 for the ends with short-term checks on and 2 for the rest. Only a non-zero
        ' Status carries a Name.
        For i = 0 To 2

            If ud(0) >= 0 Then

                If opt(7) = 0 And i <> 1 Then
                    j = 1

                Else
                    j = 2
                End If

            Else
                j = 0
            End If


            str = MakeStrProp("Status", j)
            If j > 0 Then
                If i = 0 Then
                    str = str & MakeStrProp("Name", Trim(l_name) & "端")
                ElseIf i = 1 Then
                    str = str & MakeStrProp("Name", "中央")

                Else
                    str = str & MakeStrProp("Name", Trim(r_name) & "端")
                End If
            End If

            Call PutTagOpen("Place", str, 1)

            If ud(i) >= 0 Then

                ' A zero B or D at the center or right end is replaced by the left value before
                ' output. Arrays are references, so this also changes beam_190's array until its
                ' next beam_ref.
                If i > 0 And datf(i * Dn) < 0.1 Then
                    datf(i * Dn) = datf(0)
                End If

                Call PutElement("B", "", float_to_int_to_str(datf(i * Dn)), 2, 0)
                If i > 0 And datf(i * Dn + 1) < 0.1 Then
                    datf(i * Dn + 1) = datf(1)
                End If
                Call PutElement("D", "", float_to_int_to_str(datf(i * Dn + 1)), 2, 0)
                ' dt is written times 10, back in the input length unit.
                Call PutElement("dt", "", float_to_int_to_str(10 * datf(i * Dn + 2)), 2, 0)


                Call PutElement("ML", "", float_to_int_to_str(datf(i * Dn + 3)), 2, 0)
                Call PutElement("ME", "", float_to_int_to_str(datf(i * Dn + 7)), 2, 0)
                Call PutElement("MEd", "", float_to_int_to_str(datf(i * Dn + 4)), 2, 0)
                Call PutElement("MS上", "", float_to_int_to_str(t_to_kn(resf(i * Rn))), 2, 0)
                Call PutElement("MS下", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 1))), 2, 0)

                str = dati(i * 6)
                If dati(i * 6 + 1) > 0 Then str = str & "/" & dati(i * 6 + 1)
                str = str & "-" & bar_d_c(dati(18))
                Call PutElement("上端主筋", "", str, 2, 0)
                str = dati(i * 6 + 2)
                If dati(i * 6 + 3) > 0 Then str = str & "/" & dati(i * 6 + 3)
                str = str & "-" & bar_d_c(dati(18))
                Call PutElement("下端主筋", "", str, 2, 0)
                Call num_out_22(100 * resf(i * Rn + 2), str)
                Call PutElement("pt", "", str, 2, 0)

                Call PutElement("耐力ML", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 3))), 2, 0)


                Call num_out_22(resf(i * Rn + 6), str)
                Call PutElement("検定比ML", "", str, 2, 0)


                If bf = 1 Then
                    Call PutElement("耐力MS上", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 4))), 2, 0)
                    Call PutElement("耐力MS下", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 5))), 2, 0)
                    Call PutElement("検定比MS上", "", Format(resf(i * Rn + 7), "#0.00"), 2, 0)
                    Call PutElement("検定比MS下", "", Format(resf(i * Rn + 8), "#0.00"), 2, 0)

                    If i <> 1 Then
                        Call PutElement("My上", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 16))), 2, 0)
                        Call PutElement("My下", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 17))), 2, 0)
                    End If
                End If
                Call PutElement("Mcr", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 20))), 2, 0)

                Call PutElement("QL", "", float_to_int_to_str(datf(i * Dn + 5)), 2, 0)
                If bf = 1 Then
                    Call PutElement("QE", "", float_to_int_to_str(datf(6)), 2, 0)
                    Call PutElement("QS", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 19))), 2, 0)
                End If
                str = dati(i * 6 + 4) & "-"
                If dati(19) <= 10 Then
                    str = str & bar_d_c(dati(19))

                End If
                str = str & "@" & Format(dati(i * 6 + 5), "####")
                Call PutElement("ST", "", str, 2, 0)

                Call num_out_22(100 * resf(i * Rn + 9), str)
                Call PutElement("pw", "", str, 2, 0)
                Call PutElement("耐力QL", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 10))), 2, 0)

                Call num_out_22(resf(i * Rn + 14), str)
                Call PutElement("α長期", "", str, 2, 0)

                Call PutElement("検定比QL", "", Format(resf(i * Rn + 12), "#0.00"), 2, 0)

                If bf = 1 Then
                    Call PutElement("耐力QS", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 11))), 2, 0)
                    Call num_out_22(resf(i * Rn + 15), str)
                    Call PutElement("α短期", "", str, 2, 0)


                    Call PutElement("検定比QS", "", Format(resf(i * Rn + 13), "#0.00"), 2, 0)
                End If

            End If

            Call PutTagClose("Place", 1)

        Next

    End Sub


    ''' <summary>
    ''' Imports the Record elements of XmlFileName in place of the work file. FilWrk is copied to
    ''' FilTmp and deleted. Each Record is reset by beam_init, read by beam_201 and written by
    ''' beam_170 at the next slot without recalculation. When nothing is read, error 80 is reported
    ''' and FilTmp is copied back; an exception ends the import the same way. Returns the number of
    ''' records written.
    ''' </summary>
    Function beam_200(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal l_name As String, ByVal r_name As String, ByVal kei_mat() As Integer) As Integer
        Dim i As Integer
        Dim count As Integer = 0
        Dim reader As XmlTextReader
        Dim XmlFile As String

        XmlFile = XmlFileName

        reader = New XmlTextReader(XmlFile)
        ' With no resolver, the reader does not load external resources named in the file.
        reader.XmlResolver = Nothing

        If File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If
        Try
            Do While (reader.Read())
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        Call beam_init(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat)
                        i = beam_201(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, reader)
                        If i > 0 Then
                            count += 1
                            i = beam_170(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, count, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            ' Any exception, including the one beam_201 rethrows, counts the import as empty, so
            ' the backup is restored.
            count = 0
        End Try
        reader.Close()

        If count = 0 Then
            Call err_100(80, 0)
            If File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If
        If File.Exists(FilTmp) Then
            File.Delete(FilTmp)
        End If
        beam_200 = count
    End Function

    ''' <summary>
    ''' Reads one Record up to its end tag and returns 1. It returns 0 if the file ends first. A
    ''' read error is reported and passed on to beam_200.
    ''' </summary>
    Function beam_201(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef title As String, ByRef l_name As String, ByRef r_name As String, ByRef kei_mat() As Integer, ByRef reader As XmlTextReader) As Integer
        Dim pos As Integer
        Dim j As Integer
        Dim PropID As String
        Dim PropVal As String
        Dim XmlNest As Integer = 0

        ' pos is the Place being read: −1 before the first Place, then 0, 1 and 2 for left end,
        ' center and right end. Text is assigned by PropID, the name of the last element opened.
        pos = -1

        Try
            Do While reader.Read()
                If reader.NodeType = XmlNodeType.Element Then
                    PropID = reader.Name
                    ' XmlNest marks that 主筋 lies in the X-bar block, whose text sets dati(20) and
                    ' the bar size dati(18).
                    If PropID = "X形配筋" Then
                        XmlNest = 1
                    End If
                    Select Case PropID
                        Case "短期応力"
                            j = GetIntAttr(reader, "ID")
                            If j = 0 Then
                                opt(7) = 1
                            Else
                                opt(7) = 0
                            End If
                        Case "短期設計せん断力"
                            opt(0) = GetIntAttr(reader, "Method") + 1
                        Case "短期扱い"
                            dati(24) = GetIntAttr(reader, "ID")
                        Case "スタラップ筋材料"
                            datf(31) = GetFloatAttr(reader, "かぶり厚")
                        Case "Place"
                            pos += 1
                            PropVal = GetStrAttr(reader, "Name")
                            ' The trailing 端 that beam_191 appends to names is removed, so 'A端'
                            ' becomes 'A'. A name starting with 端 is kept whole, because the index
                            ' is 0.
                            j = PropVal.LastIndexOf("端")
                            If j > 0 Then
                                PropVal = PropVal.Substring(0, j)
                            End If
                            If pos = 0 Then
                                l_name = PropVal
                            ElseIf pos = 2 Then
                                r_name = PropVal
                            End If
                    End Select
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    PropVal = reader.Value
                    Select Case PropID
                        Case "Name"
                            title = PropVal
                        Case "L"
                            datf(8) = str_to_float(PropVal)
                        Case "Lf左"
                            datf(9) = str_to_float(PropVal)
                        Case "Lf右"
                            datf(29) = str_to_float(PropVal)
                        Case "主筋"
                            If XmlNest > 0 Then
                                get_bar_data1(PropVal, bar_d_c, 11, dati(20), j, dati(18))
                            End If
                        Case "n1"
                            datf(32) = str_to_float(PropVal)
                        Case "n2"
                            datf(33) = str_to_float(PropVal)
                        Case "スラブ筋"
                            get_bar_data1(PropVal, bar_d_c, 11, dati(22), j, dati(23))
                        Case "コンクリート材料"
                            get_concrete_data(PropVal, opt(6), datf(30))
                        Case "B"
                            If pos <> -1 Then
                                datf(pos * Dn) = str_to_float(PropVal)
                            End If
                        Case "D"
                            If pos <> -1 Then
                                datf(pos * Dn + 1) = str_to_float(PropVal)
                            End If
                        Case "ML"
                            If pos <> -1 Then
                                datf(pos * Dn + 3) = str_to_float(PropVal)
                            End If
                        Case "ME"
                            If pos <> -1 Then
                                datf(pos * Dn + 7) = str_to_float(PropVal)
                            End If
                        Case "MEd"
                            If pos <> -1 Then
                                datf(pos * Dn + 4) = str_to_float(PropVal)
                            End If
                        Case "上端主筋"
                            If pos <> -1 Then
                                get_bar_data1(PropVal, bar_d_c, 11, dati(pos * 6), dati(pos * 6 + 1), dati(18))
                            End If
                        Case "下端主筋"
                            If pos <> -1 Then
                                get_bar_data1(PropVal, bar_d_c, 11, dati(pos * 6 + 2), dati(pos * 6 + 3), dati(18))
                            End If
                        Case "QL"
                            If pos <> -1 Then
                                datf(pos * Dn + 5) = str_to_float(PropVal)
                            End If
                        Case "QE"
                            If pos <> -1 Then
                                datf(pos * Dn + 6) = str_to_float(PropVal)
                            End If
                        Case "ST"
                            If pos <> -1 Then
                                get_bar_data2(PropVal, bar_d_c, 11, dati(pos * 6 + 4), dati(19), dati(pos * 6 + 5))
                            End If
                    End Select
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    If PropID = "X形配筋" Then
                        XmlNest = 0
                    ElseIf reader.Name = "Place" Then
                        ' pos returns to −1 after the third Place closes, so later B, D or moment
                        ' elements are not assigned to a place.
                        If pos = 2 Then
                            pos = -1
                        End If
                    ElseIf reader.Name = "Record" Then
                        beam_201 = 1
                        Exit Function
                    End If
                End If
            Loop
        Catch
            Call err_100(81, 0)
            Throw
        End Try

        Return 0
    End Function


    ''' <summary>
    ''' Imports records from TxtFileName, three lines each: a title, then two lines of numbers
    ''' spread into datf through index1 and index2, where −1 entries are skipped. Each record goes
    ''' through beam_170 at the next slot without recalculation. beam_init runs only once, so values
    ''' not on the lines carry over between records. On an error, or when no record is read, the
    ''' FilWrk.Tmp backup is copied back.
    ''' </summary>
    Function beam_300(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal l_name As String, ByVal r_name As String, ByVal kei_mat() As Integer) As Integer
        Dim i As Integer
        Dim j As Integer
        Dim str1 As String
        Dim str2 As String
        Dim datf1(5) As Single
        Dim datf2(5) As Single
        Dim count As Integer
        Dim fname As String
        Dim bakname As String

        Dim index1(5) As Integer
        Dim index2(5) As Integer

        count = 0
        j = 2

        fname = TxtFileName
        bakname = FilWrk & ".Tmp"

        'データのバックアップ
        If File.Exists(FilWrk) Then
            FileCopy(FilWrk, bakname)
            File.Delete(FilWrk)
        End If

        ' The first line holds ML left, center and right, QL left and right, and L. The second
        ' holds ME left, center and right, and QE at slot 6 and at slot 26.
        index1(0) = 3
        index1(1) = 13
        index1(2) = 23
        index1(3) = 5
        index1(4) = 25
        index1(5) = 8

        index2(0) = 7
        index2(1) = 17
        index2(2) = 27
        index2(3) = 6
        index2(4) = 26
        index2(5) = -1

        beam_init(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat)
        Try
            ' File number 2 is closed in Finally whether the read ends normally or not.
            FileOpen(j, fname, OpenMode.Input)
            Do Until EOF(j)
                title = LineInput(j)  'Titleの読み込み

                str1 = LineInput(j)
                str2 = LineInput(j)
                line_to_val(str1, 5, datf1)
                line_to_val(str2, 5, datf2)

                For i = 0 To 5
                    If index1(i) <> -1 Then datf(index1(i)) = datf1(i)
                    If index2(i) <> -1 Then datf(index2(i)) = datf2(i)
                Next
                count += 1
                Call beam_170(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, count, 1)
            Loop

            If count = 0 Then
                Call err_100(80, 0)
            End If

        Catch
            Call err_200("ファイル読込み中にエラーが発生しました", 0)
            count = 0
        Finally
            FileClose(j)
        End Try

        If count = 0 And File.Exists(bakname) Then
            FileCopy(bakname, FilWrk)
        End If
        If File.Exists(bakname) Then
            File.Delete(bakname)
        End If

        beam_300 = count
    End Function

    ''' <summary>
    ''' Prints every page into the PDF document. It starts at page and record 1 and calls beam_180
    ''' without Graphics while _pdf is 1, adding a page whenever beam_180 returns a next record.
    ''' When pr_xn or pr_yn is 0, it resets both counters and returns before saving. After saving,
    ''' the user may open the file, and a failure to open it is reported.
    ''' </summary>
    Sub beam_pdf()

        pr_page_count = 1
        pr_data_count = 1
        pdf_init()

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
            Else
                pr_page_count += 1
                _c1pdf.NewPage()
            End If
        Loop

        _pdf = 0
        _c1pdf.Save(PdfFileName)
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Edits the bar-to-material map through frmMat1 using svi1(0..10). kei_mat changes only when
    ''' the dialog returns OK. The dialog is placed from the active form's position, so an active
    ''' form must exist.
    ''' </summary>
    Sub load_mat1(ByRef kei_mat() As Integer)

        Dim i As Integer
        Dim myform As System.Windows.Forms.Form
        Dim frm As frmMat1

        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next

        myform = System.Windows.Forms.Form.ActiveForm
        frm = New frmMat1

        cur_left = myform.Left
        cur_top = myform.Top

        If frm.ShowDialog() = DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next
        End If
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Shows frmMat2 at the active form's position and disposes of it afterwards.
    ''' </summary>
    Sub load_mat2()

        Dim myform As System.Windows.Forms.Form
        Dim frm As frmMat2

        myform = System.Windows.Forms.Form.ActiveForm
        frm = New frmMat2

        cur_left = myform.Left
        cur_top = myform.Top

        frm.ShowDialog()
        frm.Dispose()

    End Sub
    ''' <summary>
    ''' Shows frmMat3 at the active form's position and disposes of it afterwards.
    ''' </summary>
    Sub load_mat3()

        Dim myform As System.Windows.Forms.Form
        Dim frm As frmMat3

        myform = System.Windows.Forms.Form.ActiveForm
        frm = New frmMat3

        cur_left = myform.Left
        cur_top = myform.Top

        frm.ShowDialog()
        frm.Dispose()

    End Sub
    ''' <summary>
    ''' Shows the print style dialog at the active form's position.
    ''' </summary>
    Sub load_prn_style()
        Dim myform As System.Windows.Forms.Form
        Dim frm As frmPrnStyle

        myform = System.Windows.Forms.Form.ActiveForm
        frm = New frmPrnStyle

        cur_left = myform.Left
        cur_top = myform.Top

        frm.ShowDialog()
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Returns 1 when frmPrnData closes with OK, otherwise 0.
    ''' </summary>
    Function load_print_data() As Integer

        Dim myform As System.Windows.Forms.Form
        Dim frm As frmPrnData

        myform = System.Windows.Forms.Form.ActiveForm
        frm = New frmPrnData

        cur_left = myform.Left
        cur_top = myform.Top

        load_print_data = 0

        If frm.ShowDialog() = DialogResult.OK Then
            '印刷設定変更
            load_print_data = 1
        End If
        frm.Dispose()

    End Function

    ''' <summary>
    ''' Returns 1 when frmTitle closes with OK, otherwise 0.
    ''' </summary>
    Function load_title() As Integer

        Dim myform As System.Windows.Forms.Form
        Dim frm As frmTitle

        myform = System.Windows.Forms.Form.ActiveForm
        frm = New frmTitle

        cur_left = myform.Left
        cur_top = myform.Top

        load_title = 0

        If frm.ShowDialog() = DialogResult.OK Then
            load_title = 1
        End If
        frm.Dispose()

    End Function

    ''' <summary>
    ''' Returns 1 when frmDelete closes with OK, otherwise 0.
    ''' </summary>
    Function load_delete() As Integer

        Dim myform As System.Windows.Forms.Form
        Dim frm As frmDelete

        myform = System.Windows.Forms.Form.ActiveForm
        frm = New frmDelete

        cur_left = myform.Left
        cur_top = myform.Top

        load_delete = 0

        If frm.ShowDialog() = DialogResult.OK Then
            load_delete = 1
        End If
        frm.Dispose()

    End Function
    ''' <summary>
    ''' Returns 1 when frmSort closes with OK, otherwise 0.
    ''' </summary>
    Function load_sort() As Integer

        Dim myform As System.Windows.Forms.Form
        Dim frm As frmSort

        myform = System.Windows.Forms.Form.ActiveForm
        frm = New frmSort

        cur_left = myform.Left
        cur_top = myform.Top

        load_sort = 0

        If frm.ShowDialog() = DialogResult.OK Then
            load_sort = 1
        End If
        frm.Dispose()

    End Function
    ''' <summary>
    ''' Returns 1 when frmExpXml closes with OK, otherwise 0.
    ''' </summary>
    Function load_exp_xml() As Integer

        Dim myform As System.Windows.Forms.Form
        Dim frm As frmExpXml

        myform = System.Windows.Forms.Form.ActiveForm
        frm = New frmExpXml

        cur_left = myform.Left
        cur_top = myform.Top

        load_exp_xml = 0

        If frm.ShowDialog() = DialogResult.OK Then
            load_exp_xml = 1
        End If
        frm.Dispose()

    End Function

    ''' <summary>
    ''' Prepares what frmBeam2 shows, then opens it. It applies beam_150's conversions to the copy
    ''' datg and runs beam_des and beam_dtf. svf2 gets B, D, dt, |ML|, the tension-side MS, QL, QS
    ''' and the α factors per place; svi1 gets kei_mat, ud and a method flag; snow_case gets
    ''' dati(24). beam_des writes into resf, the caller's array, since arrays are references.
    ''' </summary>
    Sub load_beam2(ByVal datf() As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal ud() As Integer, ByVal kei_mat() As Integer)
        Dim myform As System.Windows.Forms.Form
        Dim frm As frmBeam2
        Dim j As Integer
        Dim i As Integer
        Dim d1 As Single
        Dim d2 As Single
        Dim d3 As Single
        Dim d4 As Single
        Dim datg(37) As Single
        Dim ptm(1) As Single

        For j = 0 To 2
            For i = 0 To 8
                svf2(j, i) = 0
            Next
        Next

        For j = 0 To 37
            datg(j) = datf(j)
        Next

        For j = 0 To 2
            For i = 3 To 7
                datg(j * Dn + i) = kn_to_t(datg(j * Dn + i))
            Next
        Next

        ' Concrete is scaled by 10 here only when unit_si is 1, whereas beam_150 always scales it.
        If unit_si = 1 Then
            datg(30) = 10 * datg(30)
        End If

        For j = 0 To 2
            For i = 0 To 1
                datg(j * Dn + i) = 0.1 * datg(j * Dn + i)
            Next
        Next

        datg(31) = 0.1 * datg(31)

        datg(5) = System.Math.Abs(datg(5))
        datg(6) = System.Math.Abs(datg(6))
        datg(7) = System.Math.Abs(datg(7))
        datg(17) = System.Math.Abs(datg(17))
        datg(25) = System.Math.Abs(datg(25))
        datg(27) = System.Math.Abs(datg(27))

        con_use = datg(30)
        dt_s = datg(31)
        n_qd = datg(32)

        bar_use = dati(18)
        bar_use_s = dati(19)
        con_mat = opt(6)
        b_act = opt(7)

        Call set_bar_ft1(bar_ft, 0)

        If opt(8) = 0 Then
            For j = 0 To 1
                datg(10 + j) = datg(j)
                datg(20 + j) = datg(j)
            Next
        End If

        Call beam_des(datg, dati, resf, opt, ud)

        If ud(0) < 0 Then
            Call err_200("必要なデータが入力されていません", 0)
            Exit Sub
        End If

        Call beam_dtf(datg, dati, opt, ud, ptm(0), ptm(1))

        For j = 0 To 2
            For i = 0 To 2
                svf2(j, i) = datg(j * Dn + i)
            Next i
            If ud(j) >= 0 Then
                svf2(j, 3) = System.Math.Abs(datg(j * Dn + 3))

                svf2(j, 5) = datg(j * Dn + 5)

                If b_act = 0 Then
                    svf2(j, 4) = resf(j * Rn + ud(j))
                    svf2(j, 6) = resf(j * Rn + 19)
                    ' When no QS was stored, QL + n·QE is used instead.
                    If svf2(j, 6) < 0.001 Then
                        svf2(j, 6) = svf2(j, 5) + datg(32) * datg(6)
                    End If

                End If
            End If


        Next j

        ptm(0) = 1
        ptm(1) = 1
        ' d1 is the smaller effective depth of the left end and the center, times 0.01. The α from
        ' beam_150's formula goes to both ends in svf2(0, 7) and svf2(2, 7).
        d1 = 0.01 * (svf2(0, 1) - svf2(0, 2))
        If d1 > 0.01 * (svf2(1, 1) - svf2(1, 2)) Then
            d1 = 0.01 * (svf2(1, 1) - svf2(1, 2))
        End If

        d2 = Math.Abs(datg(3))
        If d2 < Math.Abs(datg(23)) Then d2 = Math.Abs(datg(23))

        d3 = datg(5)
        If d3 < datg(25) Then d3 = datg(25)
        If d3 > 0.001 Then

            d4 = d2 / (d3 * d1)
            d4 = 4 / (d4 + 1)

            If d4 < 1 Then
                d4 = 1
            ElseIf d4 > 2 Then
                d4 = 2
            End If
            For j = 0 To 1
                ptm(j) = d4
            Next j

        End If
        svf2(0, 7) = ptm(0)
        svf2(2, 7) = ptm(1)


        ' The short-term α uses |ML| + |MEd| and QL + QE and goes into svf2(0, 8) and svf2(2, 8).
        If b_act = 0 Then
            ptm(0) = 1
            ptm(1) = 1

            d2 = Math.Abs(datg(3)) + System.Math.Abs(datg(4))
            If d2 < Math.Abs(datg(23)) + Math.Abs(datg(24)) Then d2 = Math.Abs(datg(23)) + Math.Abs(datg(24))

            d3 = datg(5) + datg(6)
            If d3 < datg(25) + datg(6) Then d3 = datg(25) + datg(6)
            If d3 > 0.001 Then
                d4 = d2 / (d3 * d1)
                d4 = 4 / (d4 + 1)

                If d4 < 1 Then
                    d4 = 1
                ElseIf d4 > 2 Then
                    d4 = 2

                End If
                For j = 0 To 1
                    ptm(j) = d4
                Next j

            End If

            svf2(0, 8) = ptm(0)
            svf2(2, 8) = ptm(1)

        End If

        For j = 0 To 10
            svi1(j) = kei_mat(j)
        Next


        For j = 0 To 2
            svi1(11 + j) = ud(j)

        Next

        ' svi1(14) is 1 for method 4, the case that beam_rqa handles through nqv.
        If opt(0) = 4 Then
            svi1(14) = 1
        Else
            svi1(14) = 0
        End If

        snow_case = dati(24)

        myform = System.Windows.Forms.Form.ActiveForm

        frm = New frmBeam2

        cur_left = myform.Left
        cur_top = myform.Top

        frm.ShowDialog()
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' With flag 1, backs up FilWrk to FilTmp and rewrites every record without recalculation. Each
    ''' record gets conv_sd490 applied to kei_mat, dati(25) = 0, and any method above 3 set to 3.
    ''' Any other flag restores FilWrk from FilTmp and deletes the backup, so the backup made with
    ''' flag 1 remains until such a call.
    ''' </summary>
    Sub beam_old_file(ByVal flag As Integer)
        Dim datf(37) As Single
        Dim dati(26) As Integer
        Dim resf(67) As Single
        Dim opt(9) As Integer
        Dim kei_mat(10) As Integer
        Dim title As String
        Dim label_1 As String
        Dim label_2 As String
        Dim ud(2) As Integer
        Dim i As Integer


        If flag = 1 Then
            FileCopy(FilWrk, FilTmp)

            For i = 1 To counter
                Call beam_ref(datf, dati, resf, opt, ud, title, label_1, label_2, kei_mat, i)
                Call conv_sd490(kei_mat)
                dati(25) = 0
                If opt(0) > 3 Then opt(0) = 3
                Call beam_170(datf, dati, resf, opt, ud, title, label_1, label_2, kei_mat, i, 1)

            Next
        Else
            File.Delete(FilWrk)
            FileCopy(FilTmp, FilWrk)
            File.Delete(FilTmp)

        End If

    End Sub

End Module
