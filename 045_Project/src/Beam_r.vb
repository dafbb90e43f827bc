' Reinforced-concrete continuous-beam calculation for up to 10 spans per case. beam_r_200 builds
' each span's fixed-end moments, simple-span values and base deflection from self-weight and
' loads. beam_r_300 then derives design moments, by moment distribution in beam_r_310 or by
' coefficients in beam_r_320, together with deflection ratios, and beam_r_500 sizes bars and
' stirrups and checks three places per span. Cases are kept in numbered temporary files
' (beam_r_170, beam_r_ref) that file_split and file_chain bundle into one work file. Printing
' follows the rows built by set_pr_index, and XML export and import mirror the same arrays, whose
' column meanings every routine shares.
Imports C1.C1Pdf

Partial Public Module Beam_r

	''' <summary>
	''' EPS is the general "treat as zero" tolerance for moments, lengths, stiffness and moduli; EPP
	''' is the interval width at which the bisections in beam_rag and beam_rat stop.
	''' </summary>
	Private Const EPS As Single = 0.001
	Private Const EPP As Single = 0.0001

	Public frmMain As frmBeam_r

    ''' <summary>
    ''' Sn is the last column index of dat_i1 (loops run 0 To Sn, so 27 Int16 per span in the case
    ''' file) and also the first pt column of dat_f1 (Sn + place), so changing it moves both.
    ''' </summary>
    Public Const Sn As Integer = 26
    ''' <summary>
    ''' Snmax is both the last index cleared in dat_i0 and the dat_i1 column of the left-end stirrup
    ''' pitch (Snmax + 2 * place), two unrelated uses of one value.
    ''' </summary>
    Public Const Snmax As Integer = 19

    ''' <summary>
    ''' MAX_SPAN and MAX_PIC are top indexes, not counts: 10 spans (0..9) per case and 5 load slots
    ''' (0..4) per span.
    ''' </summary>
    Public Const MAX_SPAN As Integer = 9
    Public Const MAX_PIC As Integer = 4
    ''' <summary>
    ''' MAX_RESF has three roles. dat_i0(MAX_RESF) holds the cantilever-end code (0 none, 1 first
    ''' span, 2 last span, 3 both, as beam_r_2110 sets it). dat_f1 columns MAX_RESF..MAX_RESF+2 hold
    ''' dt at the left end, midspan and right end. ext_def also uses it as the print box height.
    ''' </summary>
    Public Const MAX_RESF As Integer = 15
	Public Const PIC_TOP As Integer = 10
	Public Const PIC_LEFT As Integer = 10

	''' <summary>
	''' con_use, con_mat, bar_use, bar_use_s and dt_s are loaded by beam_r_510 from the span being
	''' designed and are read by its helpers (get_n, bar_dtf, beam_r_cal, beam_rma), so those
	''' helpers rely on beam_r_510 having set them first.
	''' </summary>
	Public con_use As Single
	Public con_mat As Integer

	Public con_g As Single

	Public bar_use As Integer
	Public bar_use_s As Integer

	Public dt_s As Single

	''' <summary>
	''' pr_index rows start at 1. Column 0 is the case number, column 1 the kind (1 span group, 2
	''' totals, 3 section pair), and columns 2 and 3 the first and last span, or the two paired
	''' spans. pr_index_count is the last row in use.
	''' </summary>
	Public pr_index(,) As Integer
	Public pr_index_count As Integer

	''' <summary>
	''' bar_ft(grade, term) is the allowable bar stress for long term (0) and short term (1),
	''' indexed by the same grade index as bar_m_c; beam_r_510 picks the term with dat_i0(14).
	''' </summary>
	Public bar_ft(3, 2) As Single
	''' <summary>
	''' bar_at(i) is the area of one bar of size bar_d_c(i). beam_r_cal divides a required area by
	''' it to count bars and beam_r_510 multiplies counts by it, so both arrays must stay
	''' index-aligned over 0..10.
	''' </summary>
	Public bar_at(11) As Single
	Public bar_m_c(3) As String
	Public bar_d_c(11) As String

	Public sv_i0(17) As Integer
	Public sv_i1(9, 26) As Integer
	Public sv_i2(9, 4) As Integer

	Public m_dsp(15) As String
	Public frmOverView As New frmCmqShow

#Region "main routine"

	''' <summary>
	''' Starts the main form only when RC6Mod.get_user_info returns True; otherwise the application
	''' exits without showing a window.
	''' </summary>
	Sub Main()

		If Not RC6Mod.get_user_info() Then
			Application.Exit()
		Else
			Application.Run(New frmBeam_r)
		End If

	End Sub

	''' <summary>
	''' Loads the fixed tables used by design and printing (grade names, bar stresses, bar names and
	''' areas), resets the RC6Mod file state and form size values, then calls ext_def_cmq and
	''' RC6Mod.get_file_name. In this module these tables are filled only here.
	''' </summary>
	Sub ext_def()

		RC6Mod.counter = 0
		RC6Mod.current = 0
		RC6Mod.mode = 0
		RC6Mod.t_count = 0
		RC6Mod.cur_name = ""
		RC6Mod.cur_path = ""

		' The grade index is shared by bar_ft rows and by the material codes dat_i0(6) and
		' dat_i0(8); the XML reader matches grade text only against entries 0 to 2.
		bar_m_c(0) = "SD295"
		bar_m_c(1) = "SD345"
		bar_m_c(2) = "SD390"
		bar_m_c(3) = "SD490"

		' Only rows 0 to 2 are filled here; each row is (long term, short term) for the grade with
		' the same index.
		bar_ft(0, 0) = 2000
		bar_ft(0, 1) = 3000
		bar_ft(1, 0) = 2200
		bar_ft(1, 1) = 3500
		bar_ft(2, 0) = 2200
		bar_ft(2, 1) = 4000

		' dat_i1 columns 4 and 17 store indexes into this table, not diameters, so the order must
		' not change without converting stored cases.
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

		' The print box is pr_xw characters wide and pr_yw lines high; every print block draws its
		' frame with these values.
		RC6Mod.pr_xw = 80
		RC6Mod.pr_yw = MAX_RESF

		q0_flag = 1

        RC6Mod.PicScale = 0.686
		RC6Mod.MainFormWidth = 708
		RC6Mod.MainFormHeight = 468

		ext_def_cmq()
		RC6Mod.get_file_name()

	End Sub

	''' <summary>
	''' Builds span k's basic values: dat_f1 columns 4..8 (left and right fixed-end moments C,
	''' simple-span moment M0, left and right shears) and the base deflection term dat_f3(k,0). It
	''' starts from self-weight w = dat_f1(k,3) over L = dat_f1(k,0) and adds each load slot. Spans
	''' must be processed in order, because a span flagged as continuing the previous one copies
	''' span k-1's results.
	''' </summary>
	Sub beam_r_200(ByRef dat_i0() As Integer, ByRef dat_i1(,) As Integer, ByRef dat_i2(,) As Integer, ByRef dat_f1(,) As Single, ByRef dat_f2(,,) As Single, ByRef dat_f3(,) As Single, ByVal k As Integer)

		Dim l As Single
		Dim lc As Single
		Dim t, t0, d, j As Integer
		Dim cmq(5) As Single

		' A continuation span (dat_i1(k,0)=1) copies only columns 4..8 and the deflection term;
		' its own load slots are ignored and its columns 0..3 keep their own values.
		If k > 0 And dat_i1(k, 0) = 1 Then
			For t = 4 To 8
				dat_f1(k, t) = dat_f1(k - 1, t)
			Next t
			dat_f3(k, 0) = dat_f3(k - 1, 0)
		Else
			' t picks the formula set: 0 for a span supported at both ends, and 1 when the whole
			' beam is one cantilever (dat_i0(13)) or when this is a cantilevered first or last
			' span according to dat_i0(MAX_RESF).
			t = dat_i0(13)
			If k = 0 And (dat_i0(MAX_RESF) = 1 Or dat_i0(MAX_RESF) = 3) Then
				t = 1
			ElseIf k = dat_i0(0) - 1 And (dat_i0(MAX_RESF) = 2 Or dat_i0(MAX_RESF) = 3) Then
				t = 1
			End If

			If t = 0 Then
				' Uniform load with both ends fixed: C = wL²/12 at each end, M0 = wL²/8, Q = wL/2.
				' For example, w=10 and L=6 give C=30, M0=45 and Q=30. The deflection term uses lc
				' = 100L, and 0.05/384 equals 5/384 times the 0.01 used in the cantilever branch.
				dat_f1(k, 4) = dat_f1(k, 3) * dat_f1(k, 0) * dat_f1(k, 0) / 12
				dat_f1(k, 5) = dat_f1(k, 4)
				dat_f1(k, 6) = dat_f1(k, 3) * dat_f1(k, 0) * dat_f1(k, 0) / 8
				dat_f1(k, 7) = dat_f1(k, 3) * dat_f1(k, 0) / 2
				dat_f1(k, 8) = dat_f1(k, 7)
				lc = 100 * dat_f1(k, 0)
				dat_f3(k, 0) = 0.05 * dat_f1(k, 3) * lc * lc * lc * lc / 384
			Else
				' Cantilever formulas: C = wL²/2 at the fixed end, Q = wL, and no midspan or
				' far-end values. For example, w=10 and L=6 give C=180 and Q=60. The deflection
				' term is wL⁴/8 with the same 0.01 and lc scaling.
				dat_f1(k, 4) = dat_f1(k, 3) * dat_f1(k, 0) * dat_f1(k, 0) / 2
				dat_f1(k, 5) = 0
				dat_f1(k, 6) = 0
				dat_f1(k, 7) = dat_f1(k, 3) * dat_f1(k, 0)
				dat_f1(k, 8) = 0

				lc = 100 * dat_f1(k, 0)
				dat_f3(k, 0) = 0.01 * dat_f1(k, 3) * lc * lc * lc * lc / 8
			End If

			' cmq(0) carries the span length for every slot; cmq(1..5) are reloaded per slot with
			' that slot's five parameters from dat_f2.
			cmq(0) = dat_f1(k, 0)

			' m0_flg is set from dat_i0(16) before the first cmq_calc call of this span.
			m0_flg = dat_i0(16)

			' Slots 0..2 take their type codes from dat_i1 columns 1..3, and slots 3 and 4 from
			' columns 25 and 26. beam_r_1810, beam_r_192 and beam_r_2120 use the same mapping, so
			' all four must change together.
			For t0 = 0 To 4

				If t0 < 3 Then
					t = t0 + 1
				Else
					t = t0 + 22
				End If

				' A non-positive index from get_cmq_index marks an empty slot, which is skipped.
				j = get_cmq_index(dat_i1(k, t))

				If j <= 0 Then
					GoTo 330
				Else
					For d = 0 To 4
						cmq(d + 1) = dat_f2(k, t0, d)
					Next d

					cmq_calc(j, cmq)

					For d = 1 To 5
						' dat_i2(k,slot)=1 doubles the slot's contribution. The doubling is
						' written into c0 itself before being added to columns 4..8.
						If dat_i2(k, t0) = 1 Then
							c0(d) = 2 * c0(d)
						End If
						dat_f1(k, d + 3) = dat_f1(k, d + 3) + c0(d)
					Next d

					' delt_100 runs with the same parameters after cmq_calc. Its delta is doubled
					' for a two-sided slot and scaled by 1,000,000 before being added to the
					' self-weight term.
					delt_100(j, cmq)

					If dat_i2(k, t0) = 1 Then
						delta = 2 * delta
					End If

					dat_f3(k, 0) = dat_f3(k, 0) + 1000000 * delta

				End If

330:
			Next t0

		End If

	End Sub

	''' <summary>
	''' Turns the base terms into design moments and deflections. For a beam that is not a single
	''' cantilever (dat_i0(13)=0), it first fills dat_f1 columns 10..14 (ML, MC, MR, QL, QR) and
	''' then, per span, corrects the base deflection for end moments, divides by EI and applies the
	''' factor dat_i0(17). dat_f3 and dat_phi are passed ByVal, but as arrays their element writes
	''' still reach the caller.
	''' </summary>
	Sub beam_r_300(ByRef dat_i0() As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single, ByVal dat_f3(,) As Single, ByRef dat_add() As Single, ByVal dat_phi() As Single)

		Dim mu, b, dep, alp, ei As Single
		Dim np As Integer
		Dim t, d As Integer
		Dim lc As Single
		Dim ee As Single

		' Both defaults guard later divisions: a factor below EPS becomes 1, and a zero modulus
		' becomes 2100, the same as 1000 times the 2.1 that get_default falls back to.
		ee = dat_i0(17)
		b = 1000 * dat_add(1)

		If ee < EPS Then
			ee = 1
		End If

		If b < EPS Then
			b = 2100 'fixed rigidity is 2.1TN/mm2
		End If

        If dat_i0(13) = 0 Then

			'get elastic deflection
			If dat_i0(1) = 0 Then
				beam_r_310(dat_i0, dat_f0, dat_f1, dat_phi)
			Else
				beam_r_320(dat_i0, dat_f0, dat_f1)
			End If

			' EI per span is E × (0.1B)(0.1D)³/12, scaled by dat_phi only when it exceeds 0.01, so
			' the initial 0 from beam_r_init means no scaling.
			For d = 0 To dat_i0(0) - 1
				mu = 0.1 * dat_f1(d, 1)
				dep = 0.1 * dat_f1(d, 2)
				ei = mu * dep * dep * dep / 12
				ei = b * ei
				If dat_phi(d) > 0.01 Then
					ei = dat_phi(d) * ei
				End If

				' np=1 marks a cantilevered end span, whose base deflection is used without
				' end-moment correction.
				np = 0
				If dat_i0(MAX_RESF) > 0 Then
					If dat_i0(MAX_RESF) Mod 2 = 1 And d = 0 Then
						np = 1
					End If
					If dat_i0(MAX_RESF) >= 2 And d = dat_i0(0) - 1 Then
						np = 1
					End If
				End If

				lc = 100 * dat_f1(d, 0)
				If np = 0 Then
					' For a supported span, the end moments reduce midspan deflection by
					' (ML+MR)L²/16. The factor 100 brings the moments into the lc scale.
					dat_f3(d, 1) = dat_f3(d, 0) - 100 * (dat_f1(d, 10) + dat_f1(d, 12)) * lc * lc / 16
				Else
                    dat_f3(d, 1) = dat_f3(d, 0)
                End If

                ' dat_f3(d,2) is the factor × term / EI, and dat_f3(d,3) is lc / |δ|. For example,
                ' lc=600 and δ=0.25 give 2400, printed as 1/2400. When |δ| is 0.001 or less, the
                ' ratio is pinned at 99999 instead of dividing.
                dat_f3(d, 2) = ee * dat_f3(d, 1) / ei
				If Math.Abs(dat_f3(d, 2)) > 0.001 Then
					dat_f3(d, 3) = lc / Math.Abs(dat_f3(d, 2))
				Else
					dat_f3(d, 3) = 99999.0#
				End If
			Next d
		Else

			' Single cantilever: clears ML..QR, then sets ML = C and QL = Q; MC, MR and QR stay 0.
			For t = 10 To 14
				dat_f1(0, t) = 0
			Next t
			mu = 0.1 * dat_f1(0, 1)
			dep = 0.1 * dat_f1(0, 2)
			dat_f1(0, 10) = dat_f1(0, 4)
			dat_f1(0, 13) = dat_f1(0, 7)
			ei = mu * dep * dep * dep / 12
			ei = b * ei

			If dat_phi(0) > 0.01 Then
				ei = dat_phi(0) * ei
			End If

			lc = 100 * dat_f1(0, 0)
			dat_f3(0, 1) = dat_f3(0, 0)
			dat_f3(0, 2) = ee * dat_f3(0, 1) / ei
			If Math.Abs(dat_f3(0, 2)) > 0.001 Then
				dat_f3(0, 3) = lc / Math.Abs(dat_f3(0, 2))
			Else
				dat_f3(0, 3) = 99999
			End If

		End If

	End Sub

	''' <summary>
	''' Moment distribution over all spans, writing ML, MC, MR, QL and QR into dat_f1 columns 10..14
	''' and the stiffness ratio into column 9. Local arrays use 1-based span numbers t (span t is
	''' dat_f1 row t-1), with extra rows 0 and nspan+1 for the outer sides of the end joints. wkr
	''' holds distribution factors per span end, wkm the moments released in the current cycle, and
	''' wkc the running totals.
	''' </summary>
	Private Sub beam_r_310(ByRef dat_i0() As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single, ByRef dat_phi() As Single)

		Dim b, dep, mao, mbo, s, ri As Single
		Dim k, t, d As Integer
		Dim lm As Single
		Dim ng As Boolean
		Dim nspan As Integer
		Dim wk1(11) As Single
		Dim wkr(11, 1) As Single
		Dim wkm(11, 1) As Single
		Dim wkc(11, 4) As Single

		nspan = dat_i0(0)

		'clear local memory
		For t = 0 To 11
			wk1(t) = 0
			For d = 0 To 1
				wkr(t, d) = 0
				wkm(t, d) = 0
			Next d
			For d = 0 To 4
				wkc(t, d) = 0
			Next d
		Next t

		' Stiffness ratio per span is I/L divided by that of the reference span: the first span,
		' or the second when the first is a cantilever. For example, 200 for the reference and 300
		' for another span gives 1.5. Cantilevered end spans get 0, so they take no distributed
		' moment.
		For t = 0 To nspan - 1

			ng = False
			b = 0.1 * dat_f1(t, 1)
			dep = 0.1 * dat_f1(t, 2)

			If dat_i0(MAX_RESF) > 0 Then
				If dat_i0(MAX_RESF) Mod 2 = 1 And t = 0 Then
					ng = True
				End If

				If dat_i0(MAX_RESF) >= 2 And t = dat_i0(0) - 1 Then
					ng = True
				End If

			End If

			If Not ng Then
                ri = b * dep * dep * dep / 12
				If dat_phi(t) > 0.01 Then
					ri = dat_phi(t) * ri
				End If
				dat_f1(t, 9) = ri / dat_f1(t, 0)
			Else
				dat_f1(t, 9) = 0
			End If

			If (dat_i0(MAX_RESF) Mod 2 = 0 And t = 0) Or (dat_i0(MAX_RESF) Mod 2 = 1 And t = 1) Then
				mao = dat_f1(t, 9)
				dat_f1(t, 9) = 1
			ElseIf ng = False Then
				dat_f1(t, 9) = dat_f1(t, 9) / mao
			End If
			wk1(t + 1) = dat_f1(t, 9)
		Next t

		' At interior joint t, the left span's end gets k(t-1)/(k(t-1)+k(t)) and the right span's
		' end the rest; k = 1 and 1.5 give 0.4 and 0.6. At an outer joint, the factor is 1 when an
		' end moment is given or the end is cantilevered, otherwise 1 minus the fixity dat_f0(0)
		' or dat_f0(1). Fixity 1 keeps the whole fixed-end moment, and 0.6 releases 40 percent of
		' it.
		For t = 1 To nspan + 1

			If t = 1 Then
				If Math.Abs(dat_f0(2)) > EPS Or dat_i0(MAX_RESF) = 1 Or dat_i0(MAX_RESF) = 3 Then
					wkr(1, 0) = 1
				Else
					wkr(1, 0) = 1 - dat_f0(0)
				End If

			ElseIf t = nspan + 1 Then
				If Math.Abs(dat_f0(3)) > EPS Or dat_i0(MAX_RESF) = 2 Then
					wkr(nspan, 1) = 1
				Else
					wkr(nspan, 1) = 1 - dat_f0(1)
				End If
			Else
				wkr(t - 1, 1) = wk1(t - 1) / (wk1(t - 1) + wk1(t))
				wkr(t, 0) = 1 - wkr(t - 1, 1)
			End If

		Next t

		' Start values are the fixed-end moments with left ends negated. A cantilevered first span
		' has no moment at its free left end, and a cantilevered last span none at its free right
		' end.
		For t = 1 To nspan

			If t = 1 And (dat_i0(MAX_RESF) = 1 Or dat_i0(MAX_RESF) = 3) Then
				wkm(t, 0) = 0
				wkm(t, 1) = dat_f1(t - 1, 4)
			ElseIf t = nspan And dat_i0(MAX_RESF) >= 2 Then
				wkm(t, 0) = -dat_f1(t - 1, 4)
				wkm(t, 1) = 0
			Else
				wkm(t, 0) = -dat_f1(t - 1, 4)
				wkm(t, 1) = dat_f1(t - 1, 5)
			End If

			wkc(t, 0) = wkm(t, 0)
			wkc(t, 1) = wkm(t, 1)
		Next t

		' Given end moments dat_f0(2) and dat_f0(3) enter through the outer rows 0 and nspan+1.
		' Their own factors wkr(0,1) and wkr(nspan+1,0) are never set and stay 0, so the first
		' release zeroes these entries and each end moment is applied once.
		If (dat_i0(MAX_RESF) = 0 Or dat_i0(MAX_RESF) = 2) Then
			wkm(0, 1) = dat_f0(2)
		End If

		If (dat_i0(MAX_RESF) = 0 Or dat_i0(MAX_RESF) = 1) Then
			wkm(nspan + 1, 0) = -dat_f0(3)
		End If

		'release

		For lm = 0 To 2

			For t = 1 To nspan + 1

				mao = wkm(t - 1, 1)
				mbo = wkm(t, 0)

				If Math.Abs(mao) < EPS Then
					mao = 0
				End If

				If Math.Abs(mbo) < EPS Then
					mbo = 0
				End If

				wkm(t - 1, 1) = -(mao + mbo) * wkr(t - 1, 1)
				wkm(t, 0) = -(mao + mbo) * wkr(t, 0)

				wkc(t - 1, 1) = wkc(t - 1, 1) + wkm(t - 1, 1)
				wkc(t, 0) = wkc(t, 0) + wkm(t, 0)

			Next t

			If lm <> 2 Then

				For t = 1 To nspan
					mao = wkm(t, 0)
					mbo = wkm(t, 1)
					wkm(t, 0) = mbo / 2
					wkm(t, 1) = mao / 2
					wkc(t, 0) = wkc(t, 0) + wkm(t, 0)
					wkc(t, 1) = wkc(t, 1) + wkm(t, 1)
				Next t

			End If

		Next lm

		' From the totals: MC = M0 + (left total − right total)/2, and each shear is the simple
		' shear corrected by (left total + C)/L and (right total − CR)/L, then made positive. A
		' cantilever span keeps only the shear at its supported end and gets no midspan moment. ML
		' is stored as −wkc(t,0), undoing the negation applied at the start.
		For t = 1 To nspan
			If t = 1 And (dat_i0(MAX_RESF) = 1 Or dat_i0(MAX_RESF) = 3) Then
				wkc(t, 4) = dat_f1(t - 1, 7)
			ElseIf t = nspan And dat_i0(MAX_RESF) >= 2 Then
				wkc(t, 3) = dat_f1(t - 1, 7)
			Else
				wkc(t, 2) = dat_f1(t - 1, 6) + (wkc(t, 0) - wkc(t, 1)) / 2
				wkc(t, 3) = -dat_f1(t - 1, 7)
				wkc(t, 4) = dat_f1(t - 1, 8)

				mao = (wkc(t, 0) + dat_f1(t - 1, 4)) / dat_f1(t - 1, 0)
				mbo = (wkc(t, 1) - dat_f1(t - 1, 5)) / dat_f1(t - 1, 0)

				wkc(t, 3) = Math.Abs(wkc(t, 3) + mao + mbo)
				wkc(t, 4) = Math.Abs(wkc(t, 4) + mao + mbo)

			End If

			dat_f1(t - 1, 10) = -wkc(t, 0)
			dat_f1(t - 1, 11) = wkc(t, 2)
			dat_f1(t - 1, 12) = wkc(t, 1)
			dat_f1(t - 1, 13) = wkc(t, 3)
			dat_f1(t - 1, 14) = wkc(t, 4)

		Next t

	End Sub

	''' <summary>
	''' Coefficient method, used when dat_i0(1) is not 0. End moments are multiples of C, and
	''' midspan is M0 minus a multiple of the mean of the two C values. Single span: ends 0.6C and
	''' midspan 0.35; for example, C=30 and M0=45 give ML=MR=18 and MC=34.5. Two spans: outer ends
	''' 0.6, inner ends 1.3, midspan 0.65. Three or more: outer ends 0.6, the inner ends of the end
	''' spans 1.2 with 0.65, and interior spans 1.0 with 0.75.
	''' </summary>
	Private Sub beam_r_320(ByRef dat_i0() As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single)

		Dim nspan, t As Integer
		Dim wk As Single
		Dim s As Integer

		nspan = dat_i0(0)

		If nspan = 1 Then
			dat_f1(0, 10) = 0.6 * dat_f1(0, 4)
			dat_f1(0, 12) = 0.6 * dat_f1(0, 5)
			wk = (dat_f1(0, 4) + dat_f1(0, 5)) / 2
			dat_f1(0, 11) = dat_f1(0, 6) - 0.35 * wk
		ElseIf nspan = 2 Then
			dat_f1(0, 10) = 0.6 * dat_f1(0, 4)
			dat_f1(0, 12) = 1.3 * dat_f1(0, 5)
			wk = (dat_f1(0, 4) + dat_f1(0, 5)) / 2
			dat_f1(0, 11) = dat_f1(0, 6) - 0.65 * wk
			dat_f1(1, 10) = 1.3 * dat_f1(1, 4)
			dat_f1(1, 12) = 0.6 * dat_f1(1, 5)
			wk = (dat_f1(1, 4) + dat_f1(1, 5)) / 2
			dat_f1(1, 11) = dat_f1(1, 6) - 0.65 * wk
		Else
			dat_f1(0, 10) = 0.6 * dat_f1(0, 4) 'left
			dat_f1(0, 12) = 1.2 * dat_f1(0, 5) 'right
			wk = (dat_f1(0, 4) + dat_f1(0, 5)) / 2
			dat_f1(0, 11) = dat_f1(0, 6) - 0.65 * wk

			t = nspan - 1
			dat_f1(t, 10) = 1.2 * dat_f1(t, 4)
			dat_f1(t, 12) = 0.6 * dat_f1(t, 5)
			wk = (dat_f1(t, 4) + dat_f1(t, 5)) / 2
			dat_f1(t, 11) = dat_f1(t, 6) - 0.65 * wk

			For s = 1 To t - 1
				dat_f1(s, 10) = dat_f1(s, 4)
				dat_f1(s, 12) = dat_f1(s, 5)
				wk = (dat_f1(s, 4) + dat_f1(s, 5)) / 2
				dat_f1(s, 11) = dat_f1(s, 6) - 0.75 * wk
			Next s

		End If

		' The given end moments are added after the coefficients. Shears here are the simple
		' shears made positive, with no end-moment correction.
		dat_f1(0, 10) = dat_f1(0, 10) + dat_f0(2)
		dat_f1(nspan - 1, 12) = dat_f1(nspan - 1, 12) + dat_f0(3)

		For s = 0 To nspan - 1
			dat_f1(s, 13) = Math.Abs(dat_f1(s, 7))
			dat_f1(s, 14) = Math.Abs(dat_f1(s, 8))
		Next s

	End Sub

	''' <summary>
	''' Section design of span k at three places (0 left end, 1 midspan, 2 right end). Returns 1 at
	''' once when design is off (dat_i0(2)=1). Otherwise it copies bar data into wi and values into
	''' wd, converting moments and shears with kn_to_t, and runs beam_r_510. Only when that returns
	''' a positive value are the results written back, converted with t_to_kn.
	''' </summary>
	Function beam_r_500(ByRef dat_i0() As Integer, ByRef dat_i1(,) As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single, ByVal k As Integer) As Integer

		Dim ans As Integer
		Dim ws, t, d, tc As Integer
		Dim wd(2, 8) As Single
		Dim wi(2, 5) As Integer

		Dim sv_point As Single

		If dat_i0(2) = 1 Then
			Return 1
		End If

		ans = 0

		' A size of -1, as set by beam_r_init, takes the case default dat_i0(7) for main bars or
		' dat_i0(9) for stirrups. This fill-in stays even when the design fails.
		If dat_i1(k, 4) < 0 Then
			dat_i1(k, 4) = dat_i0(7)
		End If

		If dat_i1(k, 17) < 0 Then
			dat_i1(k, 17) = dat_i0(9)
		End If

		' wi per place: columns 0..3 are top first row, top second row, bottom first row and
		' bottom second row (dat_i1 columns 5+4t..8+4t); columns 4 and 5 are stirrup count and
		' pitch (18+2t, 19+2t). wd: 0 dt, 1 moment, 2 shear, 3 moment ratio, 4 shear ratio, 5 Mcr,
		' 6 pt, 7 α, 8 pw.
		For t = 0 To 2

			For d = 0 To 3

				wi(t, d) = dat_i1(k, 5 + 4 * t + d)

			Next d

			For d = 0 To 1

				wi(t, 4 + d) = dat_i1(k, 18 + 2 * t + d)

			Next d

			wd(t, 0) = dat_f1(k, MAX_RESF + t)
			wd(t, 1) = kn_to_t(dat_f1(k, 10 + t))
			wd(t, 3) = dat_f1(k, 18 + t)
			wd(t, 5) = kn_to_t(dat_f1(k, 23 + t))
			wd(t, 6) = dat_f1(k, Sn + t)
			wd(t, 7) = dat_f1(k, 29 + t)
			wd(t, 8) = dat_f1(k, 32 + t)

		Next t

        ' Shear exists only at the ends: QL goes to place 0 and QR to place 2, while midspan shear
        ' and its ratio are fixed at 0.
        wd(0, 2) = kn_to_t(dat_f1(k, 13))
		wd(1, 2) = 0
        wd(2, 2) = kn_to_t(dat_f1(k, 14))
		wd(0, 4) = dat_f1(k, 21)
		wd(1, 4) = 0
		wd(2, 4) = dat_f1(k, 22)

		tc = beam_r_510(dat_i0, dat_i1, dat_f0, dat_f1, wd, wi, k)

		If tc > 0 Then
			For t = 0 To 2
				For d = 0 To 3
					dat_i1(k, 5 + 4 * t + d) = wi(t, d)
				Next d
				dat_i1(k, 18 + 2 * t) = wi(t, 4)
				' Snmax + 2*t is the same column 19+2t that was read into wi(t,5).
				dat_i1(k, Snmax + 2 * t) = wi(t, 5)

				dat_f1(k, MAX_RESF + t) = wd(t, 0)
				dat_f1(k, 10 + t) = t_to_kn(wd(t, 1))

				dat_f1(k, 18 + t) = wd(t, 3)
				dat_f1(k, 23 + t) = t_to_kn(wd(t, 5))

				dat_f1(k, Sn + t) = wd(t, 6)

				dat_f1(k, 29 + t) = wd(t, 7)
				dat_f1(k, 32 + t) = wd(t, 8)

			Next t

			dat_f1(k, 13) = t_to_kn(wd(0, 2))
            dat_f1(k, 14) = t_to_kn(wd(2, 2))
            dat_f1(k, 21) = wd(0, 4)
			dat_f1(k, 22) = wd(2, 4)

		End If

		ans = tc
		Return ans

	End Function

	''' <summary>
	''' Design core for span n. It loads the module globals, finds dt from the current tension bars,
	''' and sizes any unspecified main bars (beam_r_cal). It then computes pt, the moment ratio and
	''' Mcr per place, then α, a stirrup pitch where none is given, pw and the end shear ratios.
	''' Returns 1 on completion, or 0 when dt leaves no effective depth, in which case later places
	''' are not processed.
	''' </summary>
	Private Function beam_r_510(ByRef dat_i0() As Integer, ByRef dat_i1(,) As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single, ByRef wd(,) As Single, ByRef wi(,) As Integer, ByVal n As Integer) As Integer

		Dim b, Hs, D, dtc, dt, lti, lta, p1, pc, lm, lq, c0, mdc, nc, ws1, ws2 As Single
		Dim ans As Integer
		Dim q, t, k, utk, l As Integer
		Dim r, rm, rqa, k0, pt, wk1, wk2 As Single
		Dim lt(2), wkr(2, 1) As Single
		Dim cfs(1) As Single
		Dim utmp(2) As Integer

		ans = 0
		set_bar_ft1(bar_ft, 0)

		' B, D and cover are used as 0.1 × the stored value, and con_use is 10 × the strength in
		' dat_f0(4).
		b = 0.1 * dat_f1(n, 1)
		D = 0.1 * dat_f1(n, 2)
		bar_use = dat_i1(n, 4)
		bar_use_s = dat_i1(n, 17)
		dt_s = 0.1 * dat_f0(5)
		con_use = dat_f0(4)
		con_use = 10 * con_use

		con_mat = dat_i0(5)

		For t = 0 To 2
			For q = 3 To 8
				wd(t, q) = 0
			Next q
			For q = 0 To 1
				wkr(t, q) = 0
			Next q

			' utmp(t) is the tension side: 0 for the top pair, 1 for the bottom pair. An end place
			' is top-tension unless its moment is below -0.001, and midspan is the reverse.
			' beam_r_cal sets it to -2 when no section works, and every later step skips such a
			' place.
			If t <> 1 Then
				If wd(t, 1) > -0.001 Then
					utmp(t) = 0
				Else
					utmp(t) = 1
				End If
			Else
				If wd(t, 1) > -0.001 Then
					utmp(t) = 1
				Else
					utmp(t) = 0
				End If
			End If

			' dt comes from the tension-side counts already in wi, before beam_r_cal sizes missing
			' counts, so newly sized bars are checked with that dt.
			bar_dtf(wi(t, 2 * utmp(t)), wi(t, 2 * utmp(t) + 1), dtc)

			wd(t, 0) = dtc

			' D − dt is the effective depth. A value below EPS reports an error through err_200
			' and returns 0 from label 100.
			lt(t) = D - dtc
			If lt(t) < EPS Then
				err_200("梁の有効せいが確保出来ません", 0)
				GoTo 100
			End If

			wd(t, 2) = Math.Abs(wd(t, 2))

		Next t

		' Bending concrete stress is a third of con_use long term, doubled short term. For
		' example, 24 entered gives con_use 240, so 80 long term and 160 short term.
		c0 = con_use / 3
		If dat_i0(14) = 1 Then 'short term
			c0 = 2 * c0
		End If

		' Long-term bar stress comes from bar_ft for grade dat_i0(6). With standard materials and
		' bar index 6 or more, it is replaced by 2000 or bar_si(6), depending on the unit
		' settings. Short term uses the grade's short-term value.
		If dat_i0(14) = 0 Then 'long term
			ws2 = bar_ft(dat_i0(6), 0)
			If user_mat = 0 And bar_use >= 6 Then
				If unit_si = 0 Or unit_conv = 0 Then
					ws2 = 2000
				Else
					ws2 = bar_si(6)
				End If
			End If
		Else
			ws2 = bar_ft(dat_i0(6), 1)
		End If

		' beam_r_cal writes bar counts into wi and may set utmp entries to -2. utmp is passed
		' ByVal, but as an array its element changes are seen here.
		beam_r_cal(dat_i0, wd, wi, utmp, b, D, c0, ws2)

		' wkr(t,0) and wkr(t,1) become the top and bottom steel ratios, bars × bar area / (b × d);
		' wd(t,6) keeps the tension-side ratio.
		For t = 0 To 2
			If utmp(t) >= 0 Then
				For k = 0 To 1
					dt = wi(t, 2 * k) + wi(t, 2 * k + 1)
					ws1 = dt * bar_at(bar_use)
					wkr(t, k) = ws1 / (b * lt(t))
					wd(t, 6) = wkr(t, utmp(t))
				Next k
			End If
		Next t

		For t = 0 To 2

			If utmp(t) >= 0 Then

				' pc is the compression-to-tension steel ratio. The allowable moment comes from
				' beam_rma, except at midspan when dat_i0(3) is not 1, which uses tension steel
				' only with a 7/8 d lever arm. The moment ratio is |M| / allowable, and Mcr is
				' computed only when dat_i0(4)=0.
				pt = wkr(t, utmp(t))
				pc = wkr(t, ((utmp(t) + 1) Mod 2)) / wkr(t, utmp(t))
				If t <> 1 Or dat_i0(3) = 1 Then
					beam_rma(b, D, wd(t, 0), wd(t, 0), pt, pc, c0, ws2, r, rm)
				Else
					rm = pt * b * lt(t)
					rm = 0.00001 * rm * ws2 * lt(t) * 7 / 8
				End If

				If rm > EPS Then
					wd(t, 3) = Math.Abs(wd(t, 1) / rm)
				End If

				If dat_i0(4) = 0 Then
					beam_crm(b, D, wd(t, 0), wd(t, 0), pt, pc, con_use, rm)
					wd(t, 5) = rm
				End If
			End If

		Next t

		' From here on, c0 and ws2 hold shear values: c0 is the concrete value from con_fs for the
		' load term, and ws2 the stirrup stress chosen by material settings and term.
		con_fs(cfs)

		c0 = cfs(dat_i0(14))

		If user_mat = 0 Then 'standard
			If unit_si = 0 Or unit_conv = 0 Then
				If dat_i0(14) = 0 Then
					ws2 = 2000
				Else
					ws2 = 3000
				End If
			Else
				If dat_i0(14) = 0 Then
					ws2 = bar_si(7)
				Else
					ws2 = bar_ft(dat_i0(8), 1)
				End If
			End If
		Else
			ws2 = bar_ft(dat_i0(8), dat_i0(14))
		End If

        ' α = 4 / (M/(Qd) + 1), kept between 1 and 2. It uses the largest |M| and |Q| of the three
        ' places and the smallest d (lm = 0.01 d). For example, M/(Qd) = 1 gives 2, and 3 or more
        ' gives 1. Both ends share this α, and dat_i0(12) not 0 fixes it at 1.
        If dat_i0(12) = 0 Then

			mdc = D - wd(0, 0)
			For t = 1 To 2
				If mdc > D - wd(t, 0) Then
					mdc = D - wd(t, 0)
				End If
			Next t

			lm = 0.01 * mdc

			wk1 = Math.Abs(wd(0, 1))
			wk2 = Math.Abs(wd(0, 2))

			For t = 1 To 2
				If wk1 < Math.Abs(wd(t, 1)) Then
					wk1 = Math.Abs(wd(t, 1))
				End If

				If wk2 < Math.Abs(wd(t, 2)) Then
					wk2 = Math.Abs(wd(t, 2))
				End If
			Next t

			wk1 = wk1 / (wk2 * lm)

			wk1 = 4 / (wk1 + 1)

			If (wk1 < 1) Then
				wk1 = 1
			ElseIf (wk1 > 2) Then
				wk1 = 2
			End If

			wkr(0, 0) = wk1
			wkr(2, 0) = wk1
		Else
			wkr(0, 0) = 1
			wkr(2, 0) = 1
		End If

		wd(0, 7) = wkr(0, 0)
		wd(2, 7) = wkr(2, 0)

		' A pitch is searched only where none is given (wi(t,5) <= 0). The required pw solves Q =
		' b j (α c0 + 0.5 ws2 (pw − 0.002)) with j = 7d/8, and is at least 0.002. ws1 is the
		' stirrup spacing that gives that pw.
		For t = 0 To 2

			If wi(t, 5) <= 0 Then

				lq = 0
				lta = 7 * (D - wd(t, 0)) / 8
				lm = 1000 * wd(t, 2)

				If lm > EPS Then

					lq = lm - wd(t, 7) * b * lta * c0
					lq = 2 * lq / (b * lta * ws2) + 0.002

				End If

				If lq < 0.002 Then
					lq = 0.002
				End If

				ws1 = wi(t, 4) * bar_at(bar_use_s) / (b * lq)

				' The pitch starts at dat_i0(11) and drops by 25 until it is no more than 10 × ws1
				' or no more than dat_i0(10). With the defaults 200 and 100, for example, 2 legs
				' of D10 (1.42) with b=30 and pw=0.003 give 10 × 15.8 → 157, so 200 → 175 → 150.
				' Below dat_i0(10), the pitch stays unset.
				If Int(10 * ws1) >= dat_i0(10) Then
					k = dat_i0(11)
					While True
						If k <= Int(10 * ws1) Or k <= dat_i0(10) Then
							Exit While
						End If

						k = k - 25

					End While

					wi(t, 5) = k

				End If

			End If

		Next t

		' pw = legs × bar area / (b × 0.1 × pitch), and stays 0 when either legs or pitch is 0.
		For t = 0 To 2

			If wi(t, 4) = 0 Or wi(t, 5) = 0 Then

			Else
				wd(t, 8) = wi(t, 4) * bar_at(bar_use_s) / (0.1 * b * wi(t, 5))
			End If

		Next t

		' The shear ratio is computed only at the two ends and only with stirrups set. dat_i0(14)
		' chooses long or short term, and dat_i0(18) is passed to beam_rqa as its second option.
		For t = 0 To 2

			If t = 1 Or wi(t, 4) = 0 Or wi(t, 5) = 0 Then

			Else
				beam_rqa(b, D, wd(t, 0), c0, ws2, wd(t, 7), wd(t, 8), dat_i0(14), dat_i0(18), rqa)

				If rqa > EPS Then
					wd(t, 4) = wd(t, 2) / rqa
				End If

			End If
		Next t

		ans = 1
100:
		Return ans

	End Function

	''' <summary>
	''' Sizes main bars at each place whose top or bottom first-row count is 0 or 99; places with
	''' both counts given are left alone. Areas come from beam_rag, or from the 7/8 d approximation
	''' at midspan when dat_i0(3) is not 1. Each count is Int(area / bar area) + 1, at least 2; for
	''' example, 10.14 with D25 (5.07) gives 3. When no section fits, both counts become 99 and
	''' ud(k) becomes -2. Second rows are always cleared.
	''' </summary>
	Private Sub beam_r_cal(ByRef dat_i0() As Integer, ByRef wd(,) As Single, ByRef wi(,) As Integer, ByVal ud() As Integer, ByVal b As Single, ByVal D As Single, ByVal fc As Single, ByVal ft As Single)

		Dim pt, lt, c, rmc As Single
		Dim k, t, nstep, nb As Integer
        Dim ar(1) As Single

        For k = 0 To 2

			If wi(k, 0) > 0 And wi(k, 2) > 0 And wi(k, 0) <> 99 And wi(k, 2) <> 99 Then

				'no calc

			Else

				If ud(k) >= 0 Then

					lt = wd(k, 0)

					For t = 0 To 1
						ar(t) = 0
					Next t

					If k <> 1 Or dat_i0(3) = 1 Then

						nstep = beam_rag(Math.Abs(wd(k, 1)), b, D, lt, lt, fc, ft, rmc, pt)

					Else
						rmc = 0
						' The approximation sizes tension steel only (rmc = 0) and fails when the
						' ratio reaches 0.02, the same upper limit beam_rat searches.
						pt = 100000 * Math.Abs(wd(k, 1)) / (ft * (D - lt) * 7 / 8)
						pt = pt / (b * (D - lt))
						If pt < 0.02 Then
							nstep = 1
						Else
							nstep = 0
						End If

					End If

					If nstep = 0 Then
						ud(k) = -2
					Else
						ar(ud(k)) = pt * b * (D - lt)
						ar(((ud(k) + 1) Mod 2)) = rmc * pt * b * (D - lt)
					End If

					For t = 0 To 1
						If ud(k) >= 0 Then

                            nb = Int(ar(t) / bar_at(bar_use)) + 1
							If nb < 2 Then
								nb = 2
							End If
						Else
							nb = 99
						End If

						wi(k, 2 * t) = nb
						wi(k, 2 * t + 1) = 0
					Next t

				End If

			End If

		Next k

	End Sub

	''' <summary>
	''' Finds the tension ratio pt and compression ratio r for moment md. It compares md with the
	''' capacity at the balanced ratio for r=0 (mb) and for r=1 (wn1). Below mb it bisects pt with
	''' r=0, and above wn1 it bisects pt with r=1. Between them it bisects r in [0,1] along the
	''' balanced-ratio curve until the width is at most EPP, about 14 halvings. md below EPS gives
	''' r=0, pt=0 and 1.
	''' </summary>
	Private Function beam_rag(ByVal md As Single, ByVal b As Single, ByVal D As Single, ByVal dt As Single, ByVal dc As Single, ByVal fc As Single, ByVal ft As Single, ByRef r As Single, ByRef pt As Single) As Integer

		Dim ans As Integer
		Dim n As Single
		Dim lm, s1, ma, mb, rat, s, wn, wn0, wn1, pt0 As Single
		Dim n0, n1, lmin, rata, ratb, ng As Single

		If md < EPS Then
			r = 0
			pt = 0
			ans = 1
		Else
			s = 0
			n0 = 1
			lmin = EPP
			n = get_n(con_use)
			lm = ft / fc
			rat = dc / (D - dt)

			ma = 1 / (2 * (1 + lm / n) * lm)
			beam_rma(b, D, dt, dc, ma, 0, fc, ft, pt0, mb)

			wn0 = 1 / (2 * (1 + lm / n) * (lm * (1 + rat) - n * (1 - rat)))
			beam_rma(b, D, dt, dc, wn0, 1, fc, ft, pt0, wn1)

			' In the two outer cases the return value is beam_rat's, so 0 means even pt = 0.02
			' cannot carry md.
			If md < mb Then
				ans = beam_rat(md, b, D, dt, dc, fc, ft, 0, wn)
				r = 0
			ElseIf md > wn1 Then
				ans = beam_rat(md, b, D, dt, dc, fc, ft, 1, wn)
				r = 1
			Else
				While True
					s1 = (s + n0) / 2
					wn = 1 / (2 * (1 + lm / n) * (lm * (1 + s1 * rat) - n * s1 * (1 - rat)))
					beam_rma(b, D, dt, dc, wn, s1, fc, ft, pt0, wn1)
					If wn1 > md Then
						n0 = s1
					Else
						s = s1
					End If

					If n0 - s <= lmin Then
						Exit While
					End If

				End While

				r = n0
				ans = 1

			End If

			pt = wn
		End If

		Return ans

	End Function

	''' <summary>
	''' Bisects pt in [0, 0.02] for fixed r until the width is at most EPP, which takes 8 halvings
	''' (0.02/2⁸ ≈ 0.000078). It returns the upper bound, so the capacity at the returned pt is at
	''' least md. Returns 0 when md exceeds the capacity at 0.02.
	''' </summary>
	Private Function beam_rat(ByVal md As Single, ByVal b As Single, ByVal D As Single, ByVal dt As Single, ByVal dc As Single, ByVal fc As Single, ByVal ft As Single, ByVal r As Single, ByRef pt As Single) As Integer

		Dim ans As Integer
		Dim lm, n0, nn1, mn0, mn1 As Single
		Dim lmin, mdt As Single
		Dim n As Single

        lmin = EPP

        n0 = 0
		nn1 = 0.02

		If md < EPS Then
			pt = 0
			ans = 1

		Else
			beam_rma(b, D, dt, dc, nn1, r, fc, ft, mn0, mn1)
			If md > mn1 Then
				ans = 0
			Else
				While True
					lm = (n0 + nn1) / 2
					beam_rma(b, D, dt, dc, lm, r, fc, ft, mn0, mdt)
                    If mdt > md Then
                        nn1 = lm
                    Else
                        n0 = lm
                    End If
                    If nn1 - n0 <= lmin Then
                        Exit While
                    End If
                End While

                pt = nn1
                ans = 1
            End If

        End If

        Return ans

	End Function

    ''' <summary>
    ''' Allowable moment of a doubly reinforced rectangle by elastic analysis, with n from
    ''' get_n(con_use) and d = D − dt. j is the neutral-axis depth ratio from the section's
    ''' quadratic, and dj the bracket term shared by both limits. The coefficient when concrete
    ''' reaches fc is compared with the one when tension steel reaches ft, and the smaller is
    ''' returned in c, with rm = c × b × d² × 0.00001.
    ''' </summary>
    Private Sub beam_rma(ByVal b As Single, ByVal D As Single, ByVal dt As Single, ByVal dc As Single, ByVal pt As Single, ByVal r As Single, ByVal fc As Single, ByVal ft As Single, ByRef c As Single, ByRef rm As Single)

		Dim k, j, dsc, n, nd As Single
		Dim u, lc, ec As Single

		n = get_n(con_use)
        u = D - dt

        nd = dc / u
		ec = 1 + r
        lc = n * ec - r

        dsc = 2 * (n * (1 + r * nd) - r * nd) / pt
        k = (Math.Sqrt(lc * lc + dsc) - (n * ec - r))

        j = pt * k

        ' The local c0 declared below hides the module-level c0 inside this routine only.
        Dim dj As Single = n * (1 - j) * (3 - j) - r * (n - 1) * (j - nd) * (3 * nd - j)

        Dim c0 As Single = pt * fc * dj / (3 * j) 'concrete strength
        Dim ss As Single = pt * ft * dj / (3 * n * (1 - j)) 'bar strength
        If c0 < ss Then
            c = c0
        Else
            c = ss
        End If

        rm = c * b * u * u * 0.00001

    End Sub

	''' <summary>
	''' Allowable shear: 0.001 × b × 0.875 d × bracket. Long term with opt2=1 uses α fs alone. Long
	''' term otherwise uses α fs + 0.5 ft (pw − 0.002), with pw capped at 0.006. Short term uses
	''' 0.667 α fs + 0.5 ft (pw − 0.002), with pw capped at 0.012. fs here receives the concrete
	''' shear value c0 from beam_r_510.
	''' </summary>
	Private Sub beam_rqa(ByVal b As Single, ByVal D As Single, ByVal dt As Single, ByVal fs As Single, ByVal ft As Single, ByVal alp As Single, ByVal pw As Single, ByVal opt1 As Integer, ByVal opt2 As Integer, ByRef rqa As Single)

		Dim wpw As Single

		If opt1 = 0 And opt2 = 1 Then
			rqa = 0.001 * b * (D - dt) * 0.875 * alp * fs
		Else
			If opt1 = 0 Then
				If pw > 0.006 Then
					wpw = 0.006
				Else
					wpw = pw
				End If
				rqa = 0.001 * b * (D - dt) * 0.875 * (alp * fs + 0.5 * ft * (wpw - 0.002))
			Else
				If pw > 0.012 Then
					wpw = 0.012
				Else
					wpw = pw
				End If
				rqa = 0.001 * b * (D - dt) * 0.875 * (0.667 * alp * fs + 0.5 * ft * (wpw - 0.002))
			End If
		End If

	End Sub

	''' <summary>
	''' Centroid depth of the tension bars, scaled by 0.1 like B and D. The first row is at dt_s +
	''' 0.1 × (ua of the stirrup size + half the ua of the main size). A second row adds 0.1 ×
	''' (max(1.5 × ub, 31.25) + ua), and the result is the count-weighted mean; ub(i) equals the
	''' number in bar_d_c(i).
	''' </summary>
	Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByRef dt As Single)

		Dim dt1, dt2, rb, rb1, rb2 As Single
		Dim ua(10) As Integer
		Dim ub(10) As Integer

		ua(0) = 11
		ua(1) = 14
        ua(2) = 18    'fix 2008.12.04
        ua(3) = 21    'fix 2008.12.04
        ua(4) = 25
		ua(5) = 28
		ua(6) = 33
		ua(7) = 36
		ua(8) = 40
		ua(9) = 43
		ua(10) = 47

		ub(0) = 10
		ub(1) = 13
		ub(2) = 16
		ub(3) = 19
		ub(4) = 22
		ub(5) = 25
		ub(6) = 29
		ub(7) = 32
		ub(8) = 35
		ub(9) = 38
		ub(10) = 41

		' Example: dt_s = 4 with stirrup index 0 and main index 5 gives 4 + 0.1 × (11 + 14) = 6.5.
		' With 4 + 2 bars, the second row is 6.5 + 0.1 × (37.5 + 28) = 13.05, and dt = (4 × 6.5 +
		' 2 × 13.05)/6 ≈ 8.68.
		rb1 = dt_s + 0.1 * (ua(bar_use_s) + 0.5 * ua(bar_use))
		If n2 > 0 Then             'rb2 re-calc   2007.06.06
            rb2 = 1.5 * ub(bar_use) 'fix 2008.12.04
            If rb2 < 31.25 Then
				rb2 = 31.25
			End If
			rb2 = rb1 + 0.1 * (rb2 + ua(bar_use))
			rb = (n1 * rb1 + n2 * rb2) / (n1 + n2)
		Else
			rb = rb1
        End If

        dt = rb
    End Sub

	''' <summary>
	''' Cracking moment using a fixed 10 in place of get_n. k locates the neutral axis of the
	''' uncracked section with both bar layers (r capped at 1), and lin × b D³/12 is that section's
	''' second moment. crm = 0.000056 × √(0.1 fc) × I / ((1 − k) D).
	''' </summary>
	Private Sub beam_crm(ByVal b As Single, ByVal D As Single, ByVal dt As Single, ByVal dc As Single, ByVal pt As Single, ByVal r As Single, ByVal fc As Single, ByRef crm As Single)

		Dim k, j, lt, lic, lin As Single
		Dim nn As Single = 10

		If r > 1 Then
			r = 1
		End If

        k = (0.5 + nn * pt * (1 - dt / D + r * dc / D)) / (1 + nn * pt * (1 + r))

		lt = 1 - k - dt / D
        lic = k - dc / D
        lin = 12 * (1 / 3 - k + k * k) + 12 * nn * pt * (lt * lt + lic * lic * r)
		j = lin * b * D * D * D / 12
		crm = 0.000056 * Math.Sqrt(0.1 * fc) * (j / ((1 - k) * D))

	End Sub

#Region "Init/Initial Buffer"

	''' <summary>
	''' Resets one case to its defaults. Everything is zeroed, then dat_i0(4)=1 (Mcr not computed),
	''' main bar default index 4 (D22) and pitch range 100..200 are set. Each span gets -1 bar sizes
	''' so beam_r_500 fills in the case defaults, and two first-row bars top and bottom plus two
	''' stirrups at 200 at each place. The deflection factor and modulus come from get_default.
	''' </summary>
	Sub beam_r_init(ByRef dat_i0() As Integer, ByRef dat_i1(,) As Integer, ByRef dat_i2(,) As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single, ByRef dat_f2(,,) As Single, ByRef dat_f3(,) As Single, ByRef dat_add() As Single, ByRef dat_phi() As Single, ByRef dat_c0 As String, ByRef dat_c1() As String, ByRef axis() As String, ByRef dat_name(,) As String)

		Dim tmp1, tmp2 As String
		Dim t, s, tmp As Integer

		For t = 0 To Snmax
			dat_i0(t) = 0
		Next t

        dat_i0(4) = 1
        dat_i0(7) = 4       'main bar
        dat_i0(10) = 100
        dat_i0(11) = 200

		For t = 0 To MAX_SPAN

			For s = 0 To Sn
				dat_i1(t, s) = 0
			Next s

            dat_i1(t, 4) = -1
            dat_i1(t, 17) = -1

            For s = 0 To 2
				dat_i1(t, 5 + 4 * s) = 2
                dat_i1(t, 7 + 4 * s) = 2
                dat_i1(t, 18 + 2 * s) = 2
                dat_i1(t, 19 + 2 * s) = 200
            Next s

			For s = 0 To MAX_PIC
				dat_i2(t, s) = 0
				dat_name(t, s) = ""
			Next s
		Next t

        For t = 0 To 5
			dat_f0(t) = 0
		Next t

        For t = 0 To MAX_SPAN
			For s = 0 To 34
				dat_f1(t, s) = 0
			Next s
			For s = 0 To MAX_PIC
				For tmp = 0 To MAX_PIC
					dat_f2(t, s, tmp) = 0
				Next tmp
			Next s

			For s = 0 To 3
				dat_f3(t, s) = 0
			Next s

			dat_phi(t) = 0

		Next t

		dat_c0 = ""
		For t = 0 To MAX_SPAN
			dat_c1(t) = ""
		Next t

        For t = 0 To MAX_SPAN + 1
            axis(t) = ""
        Next t

        dat_add(0) = 0
		get_default(tmp1, tmp2)
		dat_i0(17) = str_to_int(tmp1, 0)
		dat_add(1) = str_to_float(tmp2)

	End Sub

#End Region

	''' <summary>
	''' Fills m_dsp with span k's display strings and sets dsp_flag where a check ratio exceeds 1.
	''' Entries are: 0 B × D, 1..3 moments, 4 and 6 end shears, 7..9 moment ratios, 10 and 12 shear
	''' ratios, 13..15 Mcr. Entries 5 and 11 stay empty because midspan has no shear. With
	''' not_show=1, everything is only cleared.
	''' </summary>
	Sub beam_r_dsp(ByVal dat_f1(,) As Single, ByVal not_show As Integer, ByVal k As Integer, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)

		Dim t As Integer

        For t = 0 To max_dsp
            m_dsp(t) = ""
            dsp_flag(t) = 0
        Next t

		If not_show = 1 Then
			Exit Sub
		End If

		m_dsp(0) = float_to_int_to_str(dat_f1(k, 1))
		m_dsp(0) = m_dsp(0) + " x " + float_to_int_to_str(dat_f1(k, 2))

		For t = 0 To 2
			m_dsp(1 + t) = float_to_int_to_str(dat_f1(k, 10 + t))
		Next t

		m_dsp(4) = float_to_int_to_str(dat_f1(k, 13))
		m_dsp(6) = float_to_int_to_str(dat_f1(k, 14))

		For t = 0 To 2
			num_out_32(dat_f1(k, 18 + t), m_dsp(7 + t))
			If dat_f1(k, 18 + t) > 1# Then
				dsp_flag(7 + t) = 1
			End If
		Next t

		num_out_32(dat_f1(k, 21), m_dsp(10))
		If dat_f1(k, 21) > 1# Then
			dsp_flag(10) = 1
		End If

		num_out_32(dat_f1(k, 22), m_dsp(12))
		If dat_f1(k, 22) > 1# Then
			dsp_flag(12) = 1
		End If

		For t = 0 To 2
			m_dsp(13 + t) = float_to_int_to_str(dat_f1(k, 23 + t))
		Next t

	End Sub

	''' <summary>
	''' Unpacks the work file FilWrk into temporary files 1..counter. Each record is a 4-byte
	''' Integer length followed by that many bytes, copied byte by byte, and each target is deleted
	''' first so no earlier content remains.
	''' </summary>
	Sub file_split()

		Dim tmp As String
		Dim tlen As Integer
		Dim r_byte As Byte
		Dim shori, cou, t As Integer

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

		For shori = 1 To counter

			tmp = get_temp_name(shori)

            If System.IO.File.Exists(tmp) Then
                System.IO.File.Delete(tmp)
            End If

			FileOpen(2, tmp, OpenMode.Binary, OpenAccess.Write)

			'data length of field readout 
			FileGet(1, tlen)

			For t = 1 To tlen
				FileGet(1, r_byte)
				FilePut(2, r_byte)
			Next t

			FileClose(2)

		Next shori

		FileClose(1)

	End Sub

	''' <summary>
	''' Inverse of file_split: for each temporary file it writes its length (FileLen stored as a
	''' 4-byte Integer) and then its bytes, so file_split can cut the work file back in the same
	''' order.
	''' </summary>
	Sub file_chain()

		Dim tmp As String
		Dim tlen As Integer
		Dim r_byte As Byte
		Dim shori, cou, t As Integer

		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

		For shori = 1 To counter

			tmp = get_temp_name(shori)

			FileOpen(2, tmp, OpenMode.Binary, OpenAccess.Read)

			'length of temporary file
			tlen = FileLen(tmp)
			FilePut(1, tlen)

			For t = 1 To tlen
				FileGet(2, r_byte)
				FilePut(1, r_byte)
			Next t

            FileClose(2)
        Next shori

        FileClose(1)

    End Sub

    ''' <summary>
    ''' Builds the print plan pr_index from every case in order, stopping at the first case that
    ''' cannot be read. Per case there is one kind-1 row per group of spans joined by the
    ''' continuation flag, one kind-2 totals row, and, when design is on, kind-3 rows pairing
    ''' eligible spans two at a time. With at most 10 spans, a case yields at most 10 + 1 + 5 = 16
    ''' rows, within the 19 reserved per case.
    ''' </summary>
    Sub set_pr_index()

		Dim dat_i0(19) As Integer
		Dim dat_i1(9, 26) As Integer
		Dim dat_i2(9, 4) As Integer

		Dim dat_f0(5) As Single
		Dim dat_f1(9, 34) As Single
		Dim dat_f2(9, 4, 4) As Single
		Dim dat_f3(9, 3) As Single

		Dim dat_c0 As String
		Dim dat_c1(9) As String
		Dim axis(10) As String

		Dim dat_add(1) As Single
		Dim dat_phi(9) As Single
		Dim dat_name(9, 4) As String

		Dim ans, k, j, geta As Integer
		Dim tmp0, tmp1, tmp As Integer
		Dim t As Integer
		Dim tg(10) As Integer

		' ReDim discards the previous plan; row 0 is never used.
		ReDim pr_index(19 * counter + 1, 4)
		pr_index_count = 0

		For k = 1 To counter

			ans = beam_r_ref(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, dat_name, k)
			If ans <= 0 Then Exit For

            ' tg(t) numbers span groups: a span whose continuation flag is set joins the previous
            ' span's group. For example, 4 spans where span 3 continues span 2 give tg = 1, 2, 2,
            ' 3 and rows (1,1), (2,3), (4,4).
            geta = dat_i0(0)
            tg(1) = 1

            j = 1
            For t = 2 To geta
                If dat_i1(t - 1, 0) = 1 Then
                    tg(t) = tg(t - 1)
                Else
                    j = j + 1
                    tg(t) = j
                End If
            Next t

            For t = 1 To j
                tmp0 = 0
                tmp1 = 0
                For tmp = 1 To geta
                    If tg(tmp) = t Then
                        tmp0 = tmp
                        Exit For
                    End If
                Next tmp

                If tmp0 > 0 Then

                    tmp1 = tmp0
                    If tmp0 < geta Then
                        For tmp = tmp0 + 1 To geta
                            If tg(tmp) <> t Then
                                Exit For
                            Else
                                tmp1 = tmp
                            End If
                        Next tmp
                    End If

                    pr_index_count = pr_index_count + 1
                    pr_index(pr_index_count, 0) = k
                    pr_index(pr_index_count, 1) = 1
                    pr_index(pr_index_count, 2) = tmp0
                    pr_index(pr_index_count, 3) = tmp1

                End If

            Next t

            'Total Value
			pr_index_count = pr_index_count + 1
			pr_index(pr_index_count, 0) = k
			pr_index(pr_index_count, 1) = 2
			pr_index(pr_index_count, 2) = 0
			pr_index(pr_index_count, 3) = 0

			If dat_i0(2) = 0 Then

				geta = dat_i0(0)

                ' Spans with dat_i1(t-1,24)=1 or no top first-row bars are left out of section
                ' design. Each other span pairs with the next eligible one, which is then cleared
                ' so it is not used twice. For example, eligible spans 1, 2 and 4 give (1,2) and
                ' (4,0), where 0 means no second span.
                For t = 1 To geta
                    If dat_i1(t - 1, 24) = 1 Or dat_i1(t - 1, 5) = 0 Then
                        tg(t) = 0
                    Else
                        tg(t) = 1
                    End If
                Next t

                For t = 1 To geta
                    If tg(t) = 1 Then
                        tmp0 = t
                        tmp1 = 0
                        For j = t + 1 To geta
                            If tg(j) = 1 Then
                                tmp1 = j
                                tg(j) = 0
                                Exit For
                            End If
                        Next j

                        pr_index_count = pr_index_count + 1
                        pr_index(pr_index_count, 0) = k
                        pr_index(pr_index_count, 1) = 3
                        pr_index(pr_index_count, 2) = tmp0
                        pr_index(pr_index_count, 3) = tmp1
                    End If
                Next t
            End If

		Next k

	End Sub

	''' <summary>
	''' Prints one page starting at row pr_data_count and returns the row the next page starts at,
	''' or 0 when the last row is done or a case cannot be read. Blocks go pr_yn per column, and f1
	''' marks the second column. A page ends when a column fills with pr_xn = 1, or when the second
	''' column fills. A case file is reread only when the row's case number changes (ii).
	''' </summary>
	Function beam_r_1800(ByVal g As Graphics) As Integer

		Dim ii As Integer
		Dim nt As Integer
		Dim k As Integer
		Dim f1 As Integer
		Dim f2, f3 As Integer
		Dim sel As Integer

		Dim dat_i0(19) As Integer
		Dim dat_i1(9, 26) As Integer
		Dim dat_i2(9, 4) As Integer

		Dim dat_f0(5) As Single
		Dim dat_f1(9, 34) As Single
		Dim dat_f2(9, 4, 4) As Single
		Dim dat_f3(9, 3) As Single

		Dim dat_c0 As String
		Dim dat_c1(9) As String
		Dim axis(10) As String
		Dim dat_add(1) As Single
		Dim dat_phi(9) As Single
		Dim dat_name(9, 4) As String

		nt = pr_page_count
		k = pr_data_count

		'initialize for printing
		cur_x = origin_x
		cur_y = origin_y

		'sets new page and coordinate
		pr_page(g, nt)

		'Print page head(form) 
		If nt = 1 Then
			pr_caption_print(g)
			cur_y = cur_y - chry
		End If

		f1 = 0
		nt = 0

		' With pr_some_data = 1, only rows of cases whose onoff flag is 1 are printed, and f2
		' becomes the last such row so the page-break test knows where the data ends.
		If pr_some_data = 0 Then
			'print the all data
			f2 = pr_index_count
		Else
			'print all active data
			f2 = 0
			For f3 = 1 To pr_index_count
				If onoff(pr_index(f3, 0)) = 1 Then
					f2 = f3
				End If
			Next f3
		End If

		ii = 0

		'read the data
		For f3 = k To f2

            sel = 1
            If (pr_some_data = 1) Then  'active data
                sel = onoff(pr_index(f3, 0))
			End If

			If sel <> 0 Then

                If ii <> pr_index(f3, 0) Then

					If beam_r_ref(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, dat_name, pr_index(f3, 0)) = 0 Then
						Return 0
					End If

					ii = pr_index(f3, 0)

                End If

				' The row kind from set_pr_index selects the block: 1 span data for spans column
				' 2..3, 2 totals, otherwise section design for the pair in columns 2 and 3.
				If pr_index(f3, 1) = 1 Then

					'span data
					beam_r_1810(g, dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, dat_name, pr_index(f3, 2), pr_index(f3, 3))

				ElseIf pr_index(f3, 1) = 2 Then

					'total
					beam_r_1820(g, dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis)

				Else

					'section design
					beam_r_1830(g, dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, pr_index(f3, 2), pr_index(f3, 3))

				End If

				nt = nt + 1

				' No break is taken after the last row, so a page filled exactly does not lead to
				' an empty extra page.
				If f3 < f2 And nt = pr_yn Then
					nt = 0
					If pr_xn = 1 Or f1 = 1 Then
						Return f3 + 1
					End If
					f1 = 1
				End If

				pr_set_info(f1, nt)

			End If

		Next f3

		Return 0

	End Function

    ''' <summary>
    ''' Prints the span-data block for the span group nStart..nEnd: axis line, self-weight values,
    ''' per-load C, M0 and Q table, and load sketches. All values come from span nStart (row
    ''' nStart-1), since continuation spans share its values. The case title is printed before the
    ''' group that starts at span 1.
    ''' </summary>
    Sub beam_r_1810(ByVal g As Graphics, ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String, ByVal dat_name(,) As String, ByVal nStart As Integer, ByVal nEnd As Integer)

        Dim buf As String
        Dim MainFont3 As System.Drawing.Font
        Dim loads1(4) As Integer
        Dim loads2(4) As Integer
        Dim ws1(1) As Single
        Dim ws2(5) As Single
        Dim ws3(4) As Single
        Dim ws4(4, 4) As Single
        Dim ws5(5, 4) As Single
        Dim ws6(4) As Integer
        Dim wcmq(5) As Single
        Dim data_str(4) As String

        Dim someflg As Integer
        Dim t As Integer
        Dim ts As Integer
        Dim tex As Integer
        Dim j, k As Integer

        MainFont3 = New System.Drawing.Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1
        pr_scale_y = 1

        If nStart = 1 Then
            cur_y = cur_y + chry
            pr_title_print(g, dat_c0, 0)
        End If

        pr_box(g, 0, line_h, pr_xw * chrx, pr_yw * line_h, 1)

        ts = nStart - 1

        buf = "軸名称  " + axis(ts) + "- " + axis(nStart)
        For t = nStart + 1 To nEnd
            buf = buf + "- " + axis(t)
        Next t

        pr_print1(g, MainFont3, 1, 3, buf)

        k = nStart - 1
        ws1(0) = dat_f1(k, 0)
        ws1(1) = dat_f1(k, 3)

        For t = 0 To 4
            ws2(t) = 0
            ws3(t) = dat_f1(k, 4 + t)
        Next t

        ws2(4) = 10 * dat_f3(k, 2)
        ws2(5) = dat_f3(k, 3)

        ' ts chooses the cantilever layout by the same rule as beam_r_200: a single cantilever, or
        ' a cantilevered first or last span.
        ts = dat_i0(13)
        If dat_i0(13) = 0 And dat_i0(MAX_RESF) > 0 Then
            If nStart = 1 And dat_i0(MAX_RESF) Mod 2 = 1 Then
                ts = 1
            End If
            If nStart = dat_i0(0) And dat_i0(MAX_RESF) >= 2 Then
                ts = 1
            End If
        End If

        ' Self-weight values are recomputed here from w and L: C = wL²/12, M0 = 1.5C (= wL²/8), Q
        ' = wL/2, or for a cantilever C = wL²/2 and Q = wL. For example, w = 10 and L = 6 give 30,
        ' 45 and 30. ws2(4) and ws2(5) carry 10 × deflection and the L/δ ratio for the cantilever
        ' totals line.
        If ws1(1) > EPS Then
            If ts = 0 Then
                ws2(0) = ws1(1) * ws1(0) * ws1(0) / 12
                ws2(1) = ws2(0)
                ws2(2) = 1.5 * ws2(0)
                ws2(3) = ws1(1) * ws1(0) / 2
            Else
                ws2(0) = ws1(1) * ws1(0) * ws1(0) / 2
                ws2(1) = ws2(0)

                ws2(3) = ws1(1) * ws1(0)

            End If
        End If

        beam_r_1811(g, MainFont3, dat_i0, ws1, ws2, ws3, ts)

        For t = 0 To 4
            If t <= 2 Then
                loads1(t) = dat_i1(k, t + 1)
            Else
                loads1(t) = dat_i1(k, t + 22)
            End If
            loads2(t) = dat_i2(k, t)
            For tex = 0 To 4
                ws4(t, tex) = dat_f2(k, t, tex)
            Next tex
        Next t

        ' someflg counts non-empty load slots; it sets the spacing of both the value table and the
        ' sketches.
        someflg = 0
        For t = 0 To 4
            ws6(t) = get_cmq_index(loads1(t))
            If ws6(t) > 0 Then
                someflg = someflg + 1
            End If
        Next t

        wcmq(0) = dat_f1(k, 0)
        m0_flg = dat_i0(16)

        For t = 0 To 5
            For tex = 0 To 4
                ws5(t, tex) = 0
            Next tex
        Next t

        ' Each load's C, M0 and Q are recomputed with cmq_calc and doubled for two-sided loads, as
        ' in beam_r_200. Row t+1 of ws5 holds slot t, matching beam_r_1813's reads.
        For t = 0 To 4

            If ws6(t) > 0 Then

                For tex = 0 To 4
                    wcmq(tex + 1) = ws4(t, tex)
                Next tex

                cmq_calc(ws6(t), wcmq)

                For tex = 0 To 4

                    ws5(t + 1, tex) = c0(tex + 1)

                    If loads2(t) = 1 Then
                        ws5(t + 1, tex) = 2 * ws5(t + 1, tex)
                    End If

                Next tex

            End If 'not.zero data set

        Next t 'cmq select loop

        beam_r_1813(g, MainFont3, ws5, someflg, ws6, ts)

        pr_line(g, 0, 2 * line_h, pr_xw * chrx, 2 * line_h, 0, 1)
        pr_line(g, 0, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)

        For t = 0 To 4
            data_str(t) = dat_name(k, t)
        Next t

        beam_r_1812(g, ws1, ws4, loads1, loads2, data_str, someflg, ws6)
        MainFont3.Dispose()

    End Sub

    ''' <summary>
    ''' Prints the header lines of a span block. The first line has the length, the load term (only
    ''' when design is on) and the deflection factor for a single cantilever. When w &gt; EPS, a
    ''' self-weight line follows with its C, M0 and Q, leaving out M0 in the cantilever layout. The
    ''' totals line shows C, M0 and Q, or for a cantilever C, Q, the deflection and 1/ratio.
    ''' </summary>
    Private Sub beam_r_1811(ByVal g As Graphics, ByVal fn1 As Font, ByVal dat_i0() As Integer, ByVal wk0() As Single, ByVal wk1() As Single, ByVal wk2() As Single, ByVal flg As Integer)

        Dim buf(4) As String
        Dim t As Integer
        Dim tmp1 As String

        num_out_32(wk0(0), tmp1)
        buf(0) = "L =" + tmp1
        If dat_i0(2) = 0 Then
            If dat_i0(14) = 0 Then
                buf(1) = ",  荷重の種別: 長期"
            Else
                buf(1) = ",  荷重の種別: 短期"
            End If
        Else
            buf(1) = ""
        End If
        If dat_i0(13) = 1 Then
            buf(2) = ",  変位の割増率：" & dat_i0(17)
        Else
            buf(2) = ""
        End If

        pr_print1(g, fn1, 2, 3, buf(0) + buf(1) + buf(2))

        buf(0) = ""
        buf(1) = ""

        If wk0(1) > EPS Then

            buf(0) = "梁自重  " + float_to_str(wk0(1), 0)
            buf(0) = buf(0) + "kN/m ( C = "
            num_out_60(wk1(1), tmp1)
            buf(0) = buf(0) + LTrim(tmp1)
            If flg = 0 Then
                num_out_60(wk1(2), tmp1)
                buf(1) = ", M0 = " + Trim(tmp1) + ", Q = "
            Else
                buf(1) = ", Q = "
            End If
            num_out_60(wk1(3), tmp1)
            buf(1) = buf(1) + Trim(tmp1) + " )"

        End If

        pr_print1(g, fn1, 13, 3, buf(0) + buf(1))
        If flg = 0 Then
            For t = 0 To 4
                buf(t) = float_to_str(wk2(t), 1)
            Next t
            buf(0) = "C(L) = " + buf(0)
            buf(1) = ", C(R) = " + buf(1)
            buf(2) = ", M0 = " + buf(2)
            buf(3) = ", Q(L) = " + buf(3)
            buf(4) = ", Q(R) = " + buf(4)
        Else
            buf(0) = "C = " + float_to_str(wk2(0), 1)
            buf(1) = ", Q = " + float_to_str(wk2(3), 1)
            buf(2) = "  変位量 " + Format(wk1(4), "####0")
            buf(2) = buf(2) + " (1/" + float_to_str(wk1(5), 1) + ")"
            buf(3) = ""
            buf(4) = ""
        End If

        pr_print1(g, fn1, 14, 3, "合計値  " + buf(0) + buf(1) + buf(2) + buf(3) + buf(4))
    End Sub

    ''' <summary>
    ''' Draws up to five load sketches side by side, each s scaled units to the right of the
    ''' previous one, with sizes stepped by the load count (160, 130, 100). Names are shortened to
    ''' ks characters, a two-sided load gets its marker, and a name of "-" means none. cur_y is
    ''' restored at the end; l_g is set here for the drawing routines.
    ''' </summary>
    Private Sub beam_r_1812(ByVal g As Graphics, ByVal wk0() As Single, ByVal wkf(,) As Single, ByVal wki0() As Integer, ByVal wki1() As Integer, ByVal name_buf() As String, ByVal nt As Integer, ByVal load_num() As Integer)

        Dim ks, ht, dps As Integer
        Dim t, s, n As Integer
        Dim dpt As Integer = 23
        Dim wk(5) As Single
        Dim fn As New System.Drawing.Font(pr_font_name, pr_font_size2)

        Dim tmp1 As Single
        tmp1 = cur_y

        If nt <= 3 Then
            s = 160
            dps = 35
            ht = 50

            l_g = 70

        ElseIf nt = 4 Then
            s = 130
            dps = 25
            ht = 30
            l_g = 50

        Else
            s = 100
            dps = 20
            ht = 25
            l_g = 40
        End If

        pr_scale_x = dpt * chrx / 160
        pr_scale_y = pr_scale_x

        cur_x = cur_x + 3 * chrx
        cur_y = cur_y + 3 * (line_h)

        ks = Int(pr_scale_x * s / (chrx * pr_font_size2 / pr_font_size1))
        ks = ks - 3

        wk(0) = wk0(0)
        ' ht is reused as a counter of drawn loads, so the first sketch is not shifted.
        ht = 0

        For t = 0 To 4

            If load_num(t) > 0 Then

                If ht > 0 Then
                    cur_x = cur_x + pr_scale_x * s
                End If

                ht = ht + 1

                For n = 0 To 4
                    wk(n + 1) = wkf(t, n)
                Next n

                pr_shape_r(g, load_num(t), wk, dps, 80)

                If name_buf(t) <> "-" Then
                    pr_print0(g, fn, dps, 10, get_short_str(name_buf(t), ks))
                    If wki1(t) = 1 Then
                        pr_print0(g, fn, dps, (10 + chry), "（両側）")
                    End If
                Else

                    If wki1(t) = 1 Then
                        pr_print0(g, fn, dps, 10, "（両側）")
                    End If
                End If

            End If

        Next t

        cur_y = tmp1
        fn.Dispose()

    End Sub

    ''' <summary>
    ''' Prints each non-empty load's values in rows 10..12 (C pair, M0, Q pair), or in rows 10..11
    ''' for a cantilever. Each load gets its own column, spaced 23, 18 or 14 characters apart by
    ''' load count, and the row labels are printed last.
    ''' </summary>
    Private Sub beam_r_1813(ByVal g As Graphics, ByVal fn1 As Font, ByVal wkr(,) As Single, ByVal nt As Integer, ByVal load_num() As Integer, ByVal canti As Integer)

        Dim t, s, ts As Integer
        Dim wk As Single
        Dim tmp, wp As String
        Dim pit As Single

        If nt <= 3 Then
            pit = 23
        ElseIf nt = 4 Then
            pit = 18
        Else
            pit = 14
        End If

        ts = 0

        For t = 0 To 4

            If load_num(t) > 0 Then

                wk = 10
                num_out_50(wkr(t + 1, 0), tmp)
                If canti = 0 Then
                    num_out_50(wkr(t + 1, 1), wp)
                    tmp = tmp + ", " + Trim(wp)
                End If

                pr_print1(g, fn1, wk, 8 + ts * pit, tmp)

                wk = wk + 1
                If canti = 0 Then
                    num_out_50(wkr(t + 1, 2), wp)
                    pr_print1(g, fn1, wk, 8 + ts * pit, wp)

                    wk = wk + 1
                End If

                num_out_50(wkr(t + 1, 3), tmp)
                If canti = 0 Then
                    num_out_50(wkr(t + 1, 4), wp)
                    tmp = tmp + ", " + Trim(wp)
                End If
                pr_print1(g, fn1, wk, 8 + ts * pit, tmp)

                ts = ts + 1

            End If

        Next t

        pr_print1(g, fn1, 10, 6, "C")
        If canti = 0 Then
            pr_print1(g, fn1, 11, 6, "M0")
            pr_print1(g, fn1, 12, 6, "Q")
        Else
            pr_print1(g, fn1, 11, 6, "Q")
        End If

    End Sub

    ''' <summary>
    ''' Prints a case's totals block. For moment distribution (dat_i0(1) = 0), it draws a span
    ''' diagram with one column per span, pit characters wide (10 for up to 7 spans, otherwise 7).
    ''' The diagram shows end moments along the top; MC, QL, QR, D/L, deflection, 1/ratio, φ and L;
    ''' support triangles; and, if selected, the moment curve. For the coefficient method it prints
    ''' one table line per span instead.
    ''' </summary>
    Sub beam_r_1820(ByVal g As Graphics, ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String)

        Dim buf As String
        Dim tmp1 As String
        Dim MainFont3 As New System.Drawing.Font(pr_font_name, pr_font_size1)

        Dim wsx, wsy As Single
        Dim lx1, ly1 As Single
        Dim hed As Single
        Dim tmp As Integer
        Dim pit As Integer
        Dim t, t1 As Integer
        Dim max_span_data As Integer

        pr_scale_x = 1
        pr_scale_y = 1

        pr_box(g, 0, line_h, pr_xw * chrx, pr_yw * line_h, 1)

        max_span_data = dat_i0(0)

        If dat_i0(1) = 0 Then

            If max_span_data <= 7 Then
                pit = 10
            Else
                pit = 7
            End If

            pr_print1(g, MainFont3, 5, 2, "MC")
            pr_print1(g, MainFont3, 6, 2, "QL")
            pr_print1(g, MainFont3, 7, 2, "QR")
            pr_print1(g, MainFont3, 8, 2, "D/L")
            pr_print1(g, MainFont3, 9, 2, "δ")
            pr_print1(g, MainFont3, 10, 2, "δ/L")
            pr_print1(g, MainFont3, 11, 2, "φ")


            If prn_moment_curve = 0 Then
                beam_r_1821(g, dat_i0, dat_f1, pit)
            End If

            num_out_60(dat_f1(0, 10), buf)
            pr_print1(g, MainFont3, 2.5, 1, buf)

            For t = 1 To max_span_data

                num_out_60(dat_f1(t - 1, 12), buf)
                pr_print1(g, MainFont3, 2.5, 1 + t * pit, buf)

                num_out_60(dat_f1(t - 1, 11), buf)
                ' hed places values inside each column: pit 10 gives 6, 16, 26 and so on, and pit
                ' 7 gives 5, 12, 19 and so on.
                hed = 5 + pit \ 10 + pit * (t - 1)
                pr_print1(g, MainFont3, 5, hed, buf)
                num_out_60(dat_f1(t - 1, 13), buf)
                pr_print1(g, MainFont3, 6, hed, buf)
                num_out_60(dat_f1(t - 1, 14), buf)
                pr_print1(g, MainFont3, 7, hed, buf)

                ' D/L is printed as 1/Int(0.01 + 1000 L / D); for example, L = 6 and D = 600 give
                ' 1/10. The 0.01 keeps a value such as 9.9999 from truncating to 9.
                buf = "1/" & Int(0.01 + 1000 * dat_f1(t - 1, 0) / dat_f1(t - 1, 2))
                pr_print1(g, MainFont3, 8, hed + 2, buf)

                ' Deflection and its ratio are printed only when the ratio exceeds 0.1.
                If dat_f3(t - 1, 3) > 0.1 Then
                    num_out_60(10 * dat_f3(t - 1, 2), buf)
                    pr_print1(g, MainFont3, 9, hed, buf)
                    buf = "1/" + float_to_str(dat_f3(t - 1, 3), 1)
                    pr_print1(g, MainFont3, 10, hed + 2, buf)
                End If

                num_out_32(dat_phi(t - 1), buf)
                pr_print1(g, MainFont3, 11, hed + 1, buf)
                num_out_32(dat_f1(t - 1, 0), buf)
                pr_print1(g, MainFont3, 13, hed + 1, buf)

            Next t

            wsx = chrx / 2
            wsy = line_h / 4

            pr_line(g, 6 * chrx, 4 * line_h, (6 + pit * max_span_data) * chrx, 4 * line_h, 0, 1)
            pr_line(g, 6 * chrx, 13 * line_h, (6 + pit * max_span_data) * chrx, 13 * line_h, 0, 0)

            For t = 0 To max_span_data

                lx1 = (6 + t * pit) * chrx
                ly1 = 4 * line_h

                ' No support triangle is drawn for a single cantilever or at the free end of a
                ' cantilevered first or last span. The midspan tick and the axis names are drawn
                ' for every column.
                If dat_i0(13) <> 1 Then
                    If t = 0 And (dat_i0(MAX_RESF) = 1 Or dat_i0(MAX_RESF) = 3) Then
                        GoTo 100
                    ElseIf t = max_span_data And dat_i0(MAX_RESF) >= 2 Then
                        GoTo 100
                    End If

                    pr_line(g, lx1, ly1, (lx1 - wsx), (ly1 + wsy), 0, 0)
                    pr_line(g, lx1, ly1, (lx1 + wsx), (ly1 + wsy), 0, 0)
                    pr_line(g, (lx1 - wsx), (ly1 + wsy), (lx1 + wsx), (ly1 + wsy), 0, 0)

                End If
100:
                If t < max_span_data Then
                    pr_line(g, lx1 + pit / 2 * chrx, ly1 - wsy, lx1 + pit / 2 * chrx, ly1 + wsy, 0, 0)
                End If

                pr_line(g, lx1, 12 * line_h, lx1, 13 * line_h, 0, 0)
                pr_print1(g, MainFont3, 14, 5 + t * pit, axis(t))

            Next t

            If dat_i0(13) = 0 Then
                buf = "固定度: 左 " + Format(dat_f0(0), "0.00")
                buf = buf + ", 右 " + Format(dat_f0(1), "0.00")
                buf = buf & "  変位の割増率: " & dat_i0(17)
            Else
                buf = "変位の割増率: " & dat_i0(17)
            End If
            buf = buf + "  E = " + Format(dat_add(1), "###0.00") + "×10000N/mm2"
            pr_print1(g, MainFont3, 1, 3, buf)

        Else 'design bending moments
            buf = buf & "変位の割増率: " & dat_i0(17)
            buf = buf + "  E = " + Format(dat_add(1), "###0.00") + "×10000N/mm2"
            buf = "RC規準による設計曲げ応力 (" + buf + ")"
            pr_print1(g, MainFont3, 1, 3, buf)
            pr_print4(g, MainFont3, 3, 3, "軸名", 16, "左端", 22, "中央", 28, "右端")
            pr_print4(g, MainFont3, 3, 36, "L", 42, "D/L", 50, "δ(δ/L)", 64, "φ")

            For tmp = 0 To max_span_data - 1

                buf = axis(tmp) + " - " + axis(tmp + 1)
                pr_print1(g, MainFont3, 4 + tmp, 3, buf)

                buf = ""
                For t = 0 To 2
                    num_out_50(dat_f1(tmp, 10 + t), tmp1)
                    buf = buf + tmp1 + " "
                Next t

                pr_print1(g, MainFont3, 4 + tmp, 15, buf)

                num_out_32(dat_f1(tmp, 0), tmp1)
                pr_print1(g, MainFont3, 4 + tmp, 33, tmp1)
                buf = "1/" & Int(0.01 + 1000 * dat_f1(tmp, 0) / dat_f1(tmp, 2))
                pr_print1(g, MainFont3, 4 + tmp, 42, buf)
                If dat_f3(tmp, 3) > 0.1 Then
                    num_out_60(10 * dat_f3(tmp, 2), tmp1)
                    buf = tmp1 + " (1/" + float_to_str(dat_f3(tmp, 3), 1) + ")"
                    pr_print1(g, MainFont3, 4 + tmp, 45, buf)
                End If

                num_out_32(dat_phi(tmp), tmp1)
                pr_print1(g, MainFont3, 4 + tmp, 61, tmp1)
            Next tmp
        End If
        MainFont3.Dispose()

    End Sub

	''' <summary>
	''' Draws the moment curve in gray, scaled so the largest |moment| is 1.5 line heights. Each
	''' supported span is a parabola of 8 straight segments through (0, left), (h/2, −MC) and (h,
	''' right), so end moments appear above the axis and a positive MC below it. Each span's right
	''' value is reused as the next span's left value.
	''' </summary>
	Private Sub beam_r_1821(ByVal g As Graphics, ByVal dat_i0() As Integer, ByVal dat_f1(,) As Single, ByVal p As Integer)

		Dim ma, mb, mc As Single
		Dim s, sbf, spit As Single
		Dim hed As Single
		Dim t, added, ts As Integer
		Dim max_data As Integer

		Dim max_mom As Single

		Dim moment_scale, cxp, cyp As Single
		Dim mo_cl, mo_cr, mo_left, mo_right As Single
		Dim mo_st, et, mu, mu_c, sb_c, xp As Single

		max_mom = Math.Abs(dat_f1(0, 10))

		For t = 1 To dat_i0(0)

			If Math.Abs(dat_f1(t - 1, 11)) > max_mom Then
				max_mom = Math.Abs(dat_f1(t - 1, 11))
			End If

			If Math.Abs(dat_f1(t - 1, 12)) > max_mom Then
				max_mom = Math.Abs(dat_f1(t - 1, 12))
			End If

		Next t

		moment_scale = 1.5 * line_h / max_mom

		cxp = 6 * chrx
		cyp = 4 * line_h

		mo_cl = moment_scale * dat_f1(0, 10)

		For t = 1 To dat_i0(0)

			hed = p * chrx
			mu_c = moment_scale * dat_f1(t - 1, 11)
            mu = moment_scale * dat_f1(t - 1, 12)

            added = 0
            If dat_i0(13) = 1 Then
                added = 2
            Else
                If t = 1 And (dat_i0(MAX_RESF) = 1 Or dat_i0(MAX_RESF) = 3) Then
                    added = 1
                ElseIf t = dat_i0(0) And dat_i0(MAX_RESF) >= 2 Then
                    added = 2
                End If
            End If

            pr_gray_line(g, cxp, cyp, cxp, cyp - mo_cl)
            pr_gray_line(g, cxp + hed, cyp, cxp + hed, cyp - mu)

            sbf = hed / 8

            If added = 0 Then

                ' These coefficients give M(0) = mo_cl, M(h/2) = −mu_c and M(h) = mu. For example,
                ' with h = 2, mo_cl = 1, mu_c = 2 and mu = 1, ma = 3, mb = −6 and mc = 1, so M(1)
                ' = −2.
                ma = (2 * (mu - mo_cl) + 4 * (mu_c + mo_cl)) / hed / hed
                mb = (-4 * mu_c - 3 * mo_cl - mu) / hed
                mc = mo_cl
                xp = 0
                mo_left = ma * xp * xp + mb * xp + mc

                For ts = 1 To 8

                    s = xp + sbf
                    mo_right = ma * s * s + mb * s + mc
                    pr_gray_line(g, cxp + xp, cyp - mo_left, cxp + s, cyp - mo_right)
                    xp = s
                    mo_left = mo_right

                Next ts

            ElseIf added = 1 Then

                ' Cantilevered first span: M = mu (x/h)², zero at the free left end and mu at the
                ' support.
                ma = mu / hed / hed
                xp = 0
                mo_left = 0

                For ts = 1 To 8

                    s = xp + sbf
                    mo_right = ma * s * s
                    pr_gray_line(g, cxp + xp, cyp - mo_left, cxp + s, cyp - mo_right)
                    xp = s
                    mo_left = mo_right

                Next ts

            Else

                ' Cantilevered last span, or any span of a single cantilever: M = mo_cl ((x −
                ' h)/h)², falling from the support moment to zero at the free right end.
                ma = mo_cl / hed / hed
                xp = 0
                mo_left = mo_cl

                For ts = 1 To 8

					s = xp + sbf
					mo_right = ma * (s - hed) * (s - hed)
					pr_gray_line(g, cxp + xp, cyp - mo_left, cxp + s, cyp - mo_right)
					xp = s
					mo_left = mo_right

				Next ts

			End If

			cxp = cxp + hed
			mo_cl = mu

		Next t

	End Sub

    ''' <summary>
    ''' Draws one silver line in page coordinates (cur_x, cur_y plus scaled offsets), on g when _pdf
    ''' is 0 and into the PDF document otherwise. Drawing exceptions are ignored.
    ''' </summary>
    Private Sub pr_gray_line(ByRef g As Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)

        Dim dpen As New Pen(Color.Silver)
        dpen.Width = pr_line_width

        Try
            If _pdf = 0 Then
                g.DrawLine(dpen, cur_x + pr_scale_x * x1, cur_y + pr_scale_y * y1, cur_x + pr_scale_x * x2, cur_y + pr_scale_y * y2)
            Else
                _c1pdf.DrawLine(dpen, cur_x + pr_scale_x * x1, cur_y + pr_scale_y * y1, cur_x + pr_scale_x * x2, cur_y + pr_scale_y * y2)
            End If

        Catch ex As Exception

        End Try

        dpen.Dispose()


    End Sub

    ''' <summary>
    ''' Prints the section-design block for up to two spans: row labels and grid, then beam_r_1831
    ''' for span nStart in the left column and, when nEnd &gt; nStart, span nEnd in the right one.
    ''' set_pr_index stores 0 as nEnd for an unpaired span, which prints one column.
    ''' </summary>
    Sub beam_r_1830(ByVal g As Graphics, ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String, ByVal nStart As Integer, ByVal nEnd As Integer)

		Dim MainFont3 As New System.Drawing.Font(pr_font_name, pr_font_size1)

		pr_scale_x = 1
		pr_scale_y = 1

		pr_box(g, 0, line_h, pr_xw * chrx, pr_yw * line_h, 1)

        pr_print1(g, MainFont3, 1, 2, "符号")
        pr_print1(g, MainFont3, 2, 2, "位置")
        pr_print1(g, MainFont3, 3, 2, "断面")
        pr_print1(g, MainFont3, 4, 2, "dt")
        pr_print2(g, MainFont3, 5, 2, "主筋", 8, "上")
        pr_print1(g, MainFont3, 6, 8, "下")
        pr_print1(g, MainFont3, 7, 6, "( pt )")

        If dat_i0(14) = 0 Then
            pr_print2(g, MainFont3, 8, 2, "ML", 6, "(検定)")
        Else
            pr_print2(g, MainFont3, 8, 2, "MS", 6, "(検定)")
        End If

        pr_print1(g, MainFont3, 9, 2, "Mcr")
        pr_print1(g, MainFont3, 10, 2, "ST.")
        pr_print1(g, MainFont3, 11, 6, "( pw )")

        If dat_i0(14) = 0 Then
            pr_print2(g, MainFont3, 12, 2, "QL", 6, "(検定)")
        Else
            pr_print2(g, MainFont3, 12, 2, "QS", 6, "(検定)")
        End If

        pr_print1(g, MainFont3, 13, 2, "α")

        Dim tmp_strength As String
        If dat_i0(5) = 0 Then
            tmp_strength = "Fc"  'strength.of concrete
        Else
            tmp_strength = "Lc"
        End If
        tmp_strength = tmp_strength + Format(dat_f0(4), "###")
        pr_print1(g, MainFont3, 14, 2, "コンクリート " + tmp_strength + ", 主筋 " + bar_m_c(dat_i0(6)) + ", ST. " + bar_m_c(dat_i0(8)))

        pr_line(g, 0, 2 * line_h, pr_xw * chrx, 2 * line_h, 0, 1)
        pr_line(g, 0, 3 * line_h, pr_xw * chrx, 3 * line_h, 0, 1)
        pr_line(g, 0, 5 * line_h, pr_xw * chrx, 5 * line_h, 0, 1)
        pr_line(g, 0, 10 * line_h, pr_xw * chrx, 10 * line_h, 0, 1)
        pr_line(g, 0, 14 * line_h, pr_xw * chrx, 14 * line_h, 0, 1)
        pr_line(g, 0, 8 * line_h, pr_xw * chrx, 8 * line_h, 0, 1)
        pr_line(g, 0, 9 * line_h, pr_xw * chrx, 9 * line_h, 0, 1)
        pr_line(g, 0, 12 * line_h, pr_xw * chrx, 12 * line_h, 0, 1)

        pr_line(g, 14 * chrx, line_h, 14 * chrx, 14 * line_h, 0, 1)
        pr_line(g, 47 * chrx, line_h, 47 * chrx, 14 * line_h, 0, 1)
        pr_line(g, 25 * chrx, 2 * line_h, 25 * chrx, 14 * line_h, 0, 1)
        pr_line(g, 36 * chrx, 2 * line_h, 36 * chrx, 14 * line_h, 0, 1)
        pr_line(g, 58 * chrx, 2 * line_h, 58 * chrx, 14 * line_h, 0, 1)
        pr_line(g, 69 * chrx, 2 * line_h, 69 * chrx, 14 * line_h, 0, 1)

        beam_r_1831(g, MainFont3, dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, nStart - 1, 1)

		If nEnd > nStart Then
			beam_r_1831(g, MainFont3, dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, nEnd - 1, 2)
		End If
		MainFont3.Dispose()

	End Sub

	''' <summary>
	''' Fills one column (flg 1 starts at 13, flg 2 at 46) with span m's results for its three
	''' places, 11 characters apart. Each place shows dt, top and bottom bars as
	''' first-row/second-row count with size, pt in percent, |M| with its ratio, Mcr (only when
	''' computed), stirrups, pw in percent and, at the ends, |Q| with its ratio and α. Ratios of 10
	''' or more print as 9.99.
	''' </summary>
	Sub beam_r_1831(ByVal g As Graphics, ByVal fn1 As Font, ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String, ByVal m As Integer, ByVal flg As Integer)

		Dim buf As String
		Dim wp1 As String
		Dim t, ts As Integer
		Dim hed As Integer

		hed = 13 + (flg - 1) * 33

		pr_print1(g, fn1, 1, hed + 2, dat_c1(m))

        pr_print3(g, fn1, 2, hed + 2, axis(m) + "端", hed + 14, "中 央", hed + 24, axis(m + 1) + "端")

        buf = float_to_str(dat_f1(m, 1), 1) + " x " + float_to_str(dat_f1(m, 2), 1)
		pr_print1(g, fn1, 3, hed + 4, "B x D = " + buf)

		For t = 0 To 2

            'dt
            num_out_50(10 * dat_f1(m, MAX_RESF + t), buf)
            pr_print1(g, fn1, 4, hed + 5 + 11 * t, buf)

			For ts = 0 To 1
                buf = Format(dat_i1(m, 5 + 4 * t + 2 * ts), "##")
                If Len(buf) = 1 Then 'when single figure bar
                    buf = " " + buf
                End If
                If dat_i1(m, 5 + 2 * ts + 4 * t + 1) > 0 Then 'second row of main bars

                    buf = buf + "/"
                    wp1 = Format(dat_i1(m, 5 + 2 * ts + 4 * t + 1), "##")
                    If Len(wp1) = 1 Then 'when single figure bar
                        wp1 = " " + wp1
                    End If

                    buf = buf + wp1
                Else
                    buf = buf + "   "
                End If

                buf = buf + " -" + bar_d_c(dat_i1(m, 4))

                pr_print1(g, fn1, 5 + ts, hed + 11 * t + 1, buf)
            Next ts

            buf = "(" + Format(100 * dat_f1(m, Sn + t), "0.00") + ")"
			pr_print1(g, fn1, 7, hed + 5 + 11 * (t), buf)
			num_out_50(Math.Abs(dat_f1(m, 10 + t)), buf)
			If dat_f1(m, 18 + t) < 10 Then
				wp1 = Format(dat_f1(m, 18 + t), "0.00")
			Else
				wp1 = "9.99"
			End If
			If buf <> "" Then
				buf = buf + "(" + wp1 + ")"
			End If
			pr_print1(g, fn1, 8, hed + 11 * (t), buf)
            wp1 = ""
            If dat_i0(4) = 0 Then
                num_out_60(dat_f1(m, 23 + t), wp1)
            End If
            pr_print1(g, fn1, 9, hed + 11 * (t) - 1, wp1)

			buf = Format(dat_i1(m, 18 + 2 * t), "##")
			If Len(buf) = 1 Then
				buf = " " + buf
			End If

            wp1 = Format(dat_i1(m, Snmax + 2 * t), "###")
            If Len(wp1) = 2 Then
                wp1 = " " + wp1
            End If
            buf = buf + "-" + bar_d_c(dat_i1(m, 17)) + "@" + wp1
            pr_print1(g, fn1, 10, hed + 11 * (t) + 1, buf)

            wp1 = Format(100 * dat_f1(m, 32 + t), "0.00")
            buf = "(" + wp1 + ")"
            pr_print1(g, fn1, 11, hed + 5 + 11 * (t), buf)

            If t <> 1 Then
                ' t/2 is 0 for the left end and 1 for the right end, selecting QL/QR (columns 13,
                ' 14) and their ratios (21, 22).
                num_out_50(Math.Abs(dat_f1(m, 13 + t / 2)), buf)
                If dat_f1(m, 21 + t / 2) < 10 Then
                    wp1 = Format(dat_f1(m, 21 + t / 2), "0.00")
                Else
                    wp1 = "9.99"
                End If
                If buf <> "" Then
                    buf = buf + "(" + wp1 + ")"
                End If
                pr_print1(g, fn1, 12, hed + 11 * (t), buf)
                num_out_22(dat_f1(m, 29 + t), wp1)
                pr_print1(g, fn1, 13, hed + 5 + 11 * (t), wp1)
            End If

        Next t


	End Sub

#Region "Procedure in XmlMod"

	''' <summary>
	''' Section tags written by beam_r_191..194 and matched by beam_r_2100. A Record needs the first
	''' three, and the fourth when design is on.
	''' </summary>
	Private Const TAG_SPAN As String = "Span"
	Private Const TAG_CONTENTS1 As String = "基本条件"
	Private Const TAG_CONTENTS2 As String = "準備計算"
	Private Const TAG_CONTENTS3 As String = "応力計算"
	Private Const TAG_CONTENTS4 As String = "断面計算"

	Private Const MAX_SPAN1 As Integer = 10

	''' <summary>
	''' Exports every readable case to XmlFileName as one Record with its name and four sections;
	''' unreadable cases are skipped. When requested, it then converts the XML to HTML with either
	''' the sample stylesheet for job_id or the chosen one. A missing sample stylesheet reports an
	''' error and skips the HTML step.
	''' </summary>
	Sub beam_r_190()

		Dim dat_i0(19) As Integer
		Dim dat_i1(9, 26) As Integer
		Dim dat_i2(9, 4) As Integer
		Dim dat_f0(5) As Single
		Dim dat_f1(9, 34) As Single
		Dim dat_f2(9, 4, 4) As Single
		Dim dat_f3(9, 3) As Single
		Dim dat_c0 As String
		Dim dat_c1(9) As String
		Dim axis(10) As String
		Dim dat_add(1) As Single
		Dim dat_phi(9) As Single
		Dim dat_name(9, 4) As String

		Dim k As Integer
		Dim file_name, root_name As String
		Dim tmp1 As String

        file_name = XmlFileName
        root_name = XmlRootName

        FileOpen(2, file_name, OpenMode.Output)
        PutDeclare()
        PutTagOpen(root_name, "", -1)
        For k = 1 To counter

            If beam_r_ref(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, dat_name, k) > 0 Then
                PutTagOpen("Record", "", 0)
                PutElement("Name", "", dat_c0, 1, 0)

                beam_r_191(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis)
                beam_r_192(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis)
                beam_r_193(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis)
                beam_r_194(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis)

                PutTagClose("Record", 0)
            End If

        Next k

        PutTagClose(root_name, -1)
        FileClose(2)

        If bMakeHtm Then
			Dim htm_name As String = HtmFileName
			Dim xsl_file As String
			If bSampleXsl Then
				' The sample name is Sample_R plus job_id as two digits; for example, job 3 gives
				' Sample_R03.Xsl.
				Dim tmp2 As String = "Sample_R" & Format(job_id, "00") & ".Xsl"
				xsl_file = xsl_path + "\" + tmp2
				If Not System.IO.File.Exists(xsl_file) Then
					err_200("スタイルシート " + tmp2 + " が見つかりません", 0)
					Exit Sub
				End If
			Else
				xsl_file = XslFileName
			End If
			ExportHtm(file_name, xsl_file, htm_name)
		End If

	End Sub

	''' <summary>
	''' Writes basic data per span (axes, L, B, D, φ) with Status 1 for a cantilevered span.
	''' beam_r_2110 turns these statuses back into dat_i0(13) or the cantilever-end code.
	''' </summary>
	Private Sub beam_r_191(ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String)

		Dim t, st As Integer
		Dim buf As String

		PutTagOpen(TAG_CONTENTS1, "", 1)

		For t = 1 To dat_i0(0)
			st = dat_i0(13)
			If dat_i0(13) = 0 And dat_i0(MAX_RESF) > 0 Then
				If t = 1 And dat_i0(MAX_RESF) Mod 2 = 1 Then
					st = 1
				End If
				If t = dat_i0(0) And dat_i0(MAX_RESF) >= 2 Then
					st = 1
				End If
			End If

			buf = MakeStrProp("ID", t)
			buf = buf + MakeStrProp("Status", st)
			PutTagOpen(TAG_SPAN, buf, 2)
			PutElement("左軸", "", axis(t - 1), 3, 0)
			PutElement("右軸", "", axis(t), 3, 0)
			PutElement("L", "", Format(dat_f1(t - 1, 0), "#0.00"), 3, 0)
			PutElement("B", "", float_to_int_to_str(dat_f1(t - 1, 1)), 3, 0)
			PutElement("D", "", float_to_int_to_str(dat_f1(t - 1, 2)), 3, 0)
			PutElement("φ", "", Format(dat_phi(t - 1), "#0.00"), 3, 0)

			PutTagClose(TAG_SPAN, 2)

		Next t

		PutTagClose(TAG_CONTENTS1, 1)

	End Sub

	''' <summary>
	''' Writes the preparation section: the load term and, per span, Status 0, 1 (cantilever) or 2
	''' (continuation, only for supported spans). A Status 2 span carries only its axes, since
	''' beam_r_200 copies its values. Other spans carry L, w, either CL/CR/M0/QL/QR or
	''' M/Q/deflection/ratio, and one entry per non-empty load numbered from 1.
	''' </summary>
	Private Sub beam_r_192(ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String)

		Dim t, k, ns, st, e1, n As Integer
		Dim buf As String
		Dim tmp_lt As String

		Dim wf(5) As Single
		Dim wr(5) As Single
		Dim ws(4) As Single
		Dim wi0(4), wi1(4) As Integer

		PutTagOpen(TAG_CONTENTS2, "", 1)

        buf = MakeStrProp("ID", dat_i0(14))
        If dat_i0(14) = 0 Then
            tmp_lt = "長期"
        Else
            tmp_lt = " 短期"
        End If
        PutElement("荷重の種別", buf, tmp_lt, 2, 0)

        For t = 1 To dat_i0(0)

            st = dat_i0(13)
            If dat_i0(13) = 0 And dat_i0(MAX_RESF) > 0 Then
                If t = 1 And dat_i0(MAX_RESF) Mod 2 = 1 Then
                    st = 1
                End If
                If t = dat_i0(0) And dat_i0(MAX_RESF) >= 2 Then
                    st = 1
                End If
            End If
            If st = 0 And dat_i1(t - 1, 0) = 1 Then
                st = 2
            End If

            buf = MakeStrProp("ID", t)
            buf = buf + MakeStrProp("Status", st)
            PutTagOpen(TAG_SPAN, buf, 2)

            PutElement("左軸", "", axis(t - 1), 3, 0)
            PutElement("右軸", "", axis(t), 3, 0)
            If st <> 2 Then
                e1 = t - 1
                wf(0) = dat_f1(e1, 0)
                wf(1) = dat_f1(e1, 3)

                For k = 0 To 4
                    wr(k) = 0
                    ws(k) = dat_f1(e1, 4 + k)
                Next k
                wr(4) = 10 * dat_f3(e1, 2)
                wr(5) = dat_f3(e1, 3)

                PutElement("L", "", Format(wf(0), "#0.00"), 3, 0)
                num_out_41(wf(1), tmp_lt)
                PutElement("w", "", tmp_lt, 3, 0)

                If st = 0 Then
                    For k = 0 To 4
                        tmp_lt = float_to_int_to_str(ws(k))
                        If k = 0 Then
                            buf = "CL"
                        ElseIf k = 1 Then
                            buf = "CR"
                        ElseIf k = 2 Then
                            buf = "M0"
                        ElseIf k = 3 Then
                            buf = "QL"
                        Else
                            buf = "QR"
                        End If

                        PutElement(buf, "", tmp_lt, 3, 0)
                    Next k
                Else
                    PutElement("M", "", float_to_int_to_str(ws(0)), 3, 0)
                    PutElement("Q", "", float_to_int_to_str(ws(3)), 3, 0)
                    PutElement("δ", "", Format(10 * wr(4), "####0"), 3, 0)
                    PutElement("δ_L", "", float_to_int_to_str(wr(5)), 3, 0)
                End If

                For k = 0 To 4
                    If k <= 2 Then
                        wi0(k) = dat_i1(e1, k + 1)
                    Else
                        wi0(k) = dat_i1(e1, k + 22)
                    End If
                    wi1(k) = dat_i2(e1, k)
                Next k

                Dim ng As Integer
                Dim s As Integer
                ng = 0
                For k = 0 To 4
                    s = get_cmq_index(wi0(k))
                    If s > 0 Then
                        ng = ng + 1
                        For n = 0 To 4
                            wf(n + 1) = dat_f2(e1, k, n)
                        Next n
                        PutCmqData(s, wf, wi1(k), ng, 3)
                    End If
                Next k
            End If

            PutTagClose(TAG_SPAN, 2)

        Next t

		PutTagClose(TAG_CONTENTS2, 1)

	End Sub

	''' <summary>
	''' Writes the stress section: method, deflection factor, E, the two fixities (only for moment
	''' distribution), and per span the stiffness ratio, ML, MC, MR, QL, QR, deflection × 10, L/δ
	''' and D/L as in beam_r_1820. beam_r_2130 reads back only the method, factor, E and fixities.
	''' </summary>
	Private Sub beam_r_193(ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String)

        Dim s As Integer
        Dim t, st As Integer
        Dim wi, ws As String

        PutTagOpen(TAG_CONTENTS3, "", 1)

        If dat_i0(1) = 0 Then
            ws = "固定モーメント法"
        Else
            ws = "RC規準に基づく略算"
        End If
        wi = MakeStrProp("ID", dat_i0(1))
        PutElement("方法", wi, ws, 2, 0)
        PutElement("変位の割増率", "", dat_i0(17), 2, 0)
        PutElement("E", "", Format(dat_add(1), "###0.00"), 2, 0)

        If dat_i0(1) = 0 Then
            num_out_22(dat_f0(0), ws) 'fixed degree(left)
            PutElement("左固定度", "", ws, 2, 0)
            num_out_22(dat_f0(1), ws)
            PutElement("右固定度", "", ws, 2, 0)
        End If

        For t = 1 To dat_i0(0)

			s = t - 1
			st = dat_i0(13)
            If dat_i0(13) = 0 And dat_i0(MAX_RESF) > 0 Then
                If t = 1 And dat_i0(MAX_RESF) Mod 2 = 1 Then
                    st = 1
                End If
                If t = dat_i0(0) And dat_i0(MAX_RESF) >= 2 Then
                    st = 1
                End If
            End If

            wi = MakeStrProp("ID", t)
			wi = wi + MakeStrProp("Status", st)
			PutTagOpen(TAG_SPAN, wi, 2)
			PutElement("左軸", "", axis(t - 1), 3, 0)
			PutElement("右軸", "", axis(t), 3, 0)
			PutElement("L", "", Format(dat_f1(t - 1, 0), "#0.00"), 3, 0)
			PutElement("剛比", "", Format(dat_f1(t - 1, 9), "####0.00"), 3, 0)
			PutElement("ML", "", float_to_int_to_str(dat_f1(s, 10)), 3, 0)
			PutElement("MC", "", float_to_int_to_str(dat_f1(s, 11)), 3, 0)
			PutElement("MR", "", float_to_int_to_str(dat_f1(s, 12)), 3, 0)
			PutElement("QL", "", float_to_int_to_str(dat_f1(s, 13)), 3, 0)
			PutElement("QR", "", float_to_int_to_str(dat_f1(s, 14)), 3, 0)
			PutElement("δ", "", float_to_int_to_str(10 * dat_f3(s, 2)), 3, 0)
			PutElement("δ_L", "", float_to_int_to_str(dat_f3(s, 3)), 3, 0)
			ws = Int(0.01 + 1000 * dat_f1(s, 0) / dat_f1(s, 2))
			PutElement("D_L", "", ws, 3, 0)
			PutTagClose(TAG_SPAN, 2)

		Next t

		PutTagClose(TAG_CONTENTS3, 1)

	End Sub

	''' <summary>
	''' Writes the design section only when design is on; beam_r_2100 restores dat_i0(2) = 1 from
	''' its absence. Spans use the same eligibility as set_pr_index's section rows. Each span gets
	''' three Place entries in the order left end, midspan, right end, which beam_r_2140 relies on
	''' to number places 0..2.
	''' </summary>
	Private Sub beam_r_194(ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String)

		Dim s As Integer
		Dim t, d, k As Integer
		Dim buf As String
		Dim tmp_lt As String

		If dat_i0(2) = 1 Then
			Exit Sub
		End If

		PutTagOpen(TAG_CONTENTS4, "", 1)

        buf = MakeStrProp("ID", dat_i0(3))
		PutElement("中央部の計算", buf, "", 2, 0)

		buf = MakeStrProp("ID", dat_i0(5))
		If dat_i0(5) = 0 Then
			tmp_lt = "Fc"  'strength.of concrete
		Else
			tmp_lt = "Lc"
		End If

        tmp_lt = tmp_lt + Format(dat_f0(4), "###")
        PutElement("コンクリート材料", buf, tmp_lt, 2, 0)

        PutElement("主筋材料", "", bar_m_c(dat_i0(6)), 2, 0)
        buf = MakeStrProp("かぶり厚", (float_to_int_to_str(dat_f0(5))))
        PutElement("スタラップ筋材料", buf, bar_m_c(dat_i0(8)), 2, 0)

        For t = 1 To dat_i0(0)

			k = t - 1
			If dat_i1(k, 24) = 0 And dat_i1(k, 5) > 0 Then

				buf = dat_c1(k)
				If buf = "" Then
					buf = "-"
				End If
				PutTagOpen(TAG_SPAN, MakeStrProp("Name", buf) + MakeStrProp("ID", t), 2)

				For s = 0 To 2
					If s = 0 Then
						buf = axis(t - 1) + "端"
					ElseIf s = 1 Then
						buf = "中央"
					Else
						buf = axis(t) + "端"
					End If
					PutTagOpen("Place", MakeStrProp("Name", buf), 3)
					PutElement("B", "", float_to_int_to_str(dat_f1(k, 1)), 4, 0)
					PutElement("D", "", float_to_int_to_str(dat_f1(k, 2)), 4, 0)

                    PutElement("dt", "", float_to_int_to_str(10 * dat_f1(k, MAX_RESF + s)), 4, 0)

                    For d = 0 To 1
                        buf = Format(dat_i1(k, 5 + 4 * s + 2 * d), "##")
                        'when double bar of main bar
                        If dat_i1(k, 5 + 2 * d + 4 * s + 1) > 0 Then
                            buf = buf + "/" + Format(dat_i1(k, 5 + 2 * d + 4 * s + 1), "##")
                        End If
                        buf = buf + "-" + bar_d_c(dat_i1(k, 4))

                        If d = 0 Then
                            PutElement("上端配筋", "", buf, 4, 0)
                        Else
                            PutElement("下端配筋", "", buf, 4, 0)
                        End If
					Next d
					PutElement("pt", "", Format(100 * dat_f1(k, Sn + s), "0.00"), 4, 0)
                    PutElement("M", "", float_to_int_to_str(Math.Abs(dat_f1(k, 10 + s))), 4, 0)
                    num_out_32(dat_f1(k, 18 + s), tmp_lt)
                    PutElement("検定比M", "", tmp_lt, 4, 0)

                    PutElement("Mcr", "", float_to_int_to_str(Math.Abs(dat_f1(k, 23 + s))), 4, 0)

                    buf = Format(dat_i1(k, 18 + 2 * s), "##")
                    buf = buf + "-" + bar_d_c(dat_i1(k, 17)) + "@" + Format(dat_i1(k, Snmax + 2 * s), "###")
                    PutElement("ST", "", buf, 4, 0)

                    PutElement("pw", "", Format(100 * dat_f1(k, 32 + s), "0.00"), 4, 0)
                    If s <> 1 Then
                        ' Int(13 + s/2) maps s = 0 to 13 and s = 2 to 14 (QL, QR); midspan shear
                        ' is written as a literal 0.
                        PutElement("Q", "", float_to_int_to_str(Math.Abs(dat_f1(k, Int(13 + s / 2)))), 4, 0)
                        num_out_32(dat_f1(k, Int(21 + s / 2)), tmp_lt)
                        PutElement("検定比Q", "", tmp_lt, 4, 0)

                        num_out_22(dat_f1(k, 29 + s), tmp_lt)
                        PutElement("α", "", tmp_lt, 4, 0)
                    Else
                        PutElement("Q", "", "0", 4, 0)
                    End If

                    PutTagClose("Place", 3)
                Next s

				PutTagClose(TAG_SPAN, 2)
			End If
		Next t

		PutTagClose(TAG_CONTENTS4, 1)

	End Sub

	''' <summary>
	''' Imports cases from XmlFileName. Each Record resets the arrays with beam_r_init and is parsed
	''' by beam_r_2100; on success it is saved as temporary case tcn through beam_r_170, numbered
	''' from 1. Any exception sets the count to 0, and a count of 0 reports error 80. Returns the
	''' count.
	''' </summary>
	Function beam_r_2000(ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String, ByVal dat_name(,) As String) As Integer

		Dim tcn As Integer = 0
		Dim reader As New System.Xml.XmlTextReader(XmlFileName)
		' Without a resolver, the reader does not fetch external DTDs or entities named in the
		' file.
		reader.XmlResolver = Nothing

		Try
			' 内容がなくなるまでループ
			Do While reader.Read()

				' 要素の開始タグを見つけた場合
				If reader.NodeType = Xml.XmlNodeType.Element And reader.Name = "Record" Then
					beam_r_init(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, dat_name)
					If beam_r_2100(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, dat_name, reader) > 0 Then
						tcn = tcn + 1
						beam_r_170(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, dat_name, tcn)
					End If

				End If
			Loop

		Catch

			tcn = 0

		End Try

		' クローズ
		reader.Close()

		If tcn = 0 Then
			err_100(80, 0)
		End If

		Return tcn

	End Function

	''' <summary>
	''' Parses one Record with the reader just past its start tag. Each section goes to its parser,
	''' which reads through the section's end tag and returns 1, and text under Name becomes the
	''' case title. At &lt;/Record&gt; the result is 1 only when all four sections returned 1; a
	''' missing design section counts as design off.
	''' </summary>
	Private Function beam_r_2100(ByRef dat_i0() As Integer, ByRef dat_i1(,) As Integer, ByRef dat_i2(,) As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single, ByRef dat_f2(,,) As Single, ByRef dat_f3(,) As Single, ByRef dat_add() As Single, ByRef dat_phi() As Single, ByRef dat_c0 As String, ByRef dat_c1() As String, ByRef axis() As String, ByVal dat_name(,) As String, ByRef reader As System.Xml.XmlTextReader) As Integer

		Dim t1, t2, t3, t4 As Integer
        Dim tmp_lt As String
        Dim i As Integer

        Try

            ' 内容がなくなるまでループ
            Do While reader.Read()
                ' 要素の開始タグを見つけた場合
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    tmp_lt = reader.Name ' タグ名を表示
                    Select Case tmp_lt
                        Case TAG_CONTENTS1
                            t1 = beam_r_2110(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, reader)
                        Case TAG_CONTENTS2
                            t2 = beam_r_2120(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, dat_name, reader)
                        Case TAG_CONTENTS3
                            t3 = beam_r_2130(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, reader)
                        Case TAG_CONTENTS4
                            t4 = beam_r_2140(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, reader)
                    End Select
                ElseIf reader.NodeType = Xml.XmlNodeType.Text Then

                    ' tmp_lt keeps the name of the last start tag handled here, so a text node
                    ' belongs to the element opened most recently.
                    If tmp_lt = "Name" Then
                        dat_c0 = reader.Value
                    End If
				ElseIf reader.NodeType = Xml.XmlNodeType.EndElement Then
					'</～>の文字列
					If reader.Name = "Record" Then
						' The writer leaves out the section part when design is off.
						If t4 = 0 Then
							dat_i0(2) = 1
							t4 = 1
						End If
						If t1 + t2 + t3 + t4 = 4 Then
							Return 1
						Else
							Return 0
						End If
					End If
				End If
            Loop
        Catch

            Return 0

        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Reads the basic section. Each Span's ID selects the row for the axis, L, B, D and φ texts
    ''' that follow; only IDs 1..10 are stored, and dat_i0(0) becomes the largest ID seen. At the
    ''' end tag, the statuses become dat_i0(13) for a single span, or the cantilever code 1 (first
    ''' span), 2 (last) or 3 (both). For example, 3 spans with Status 1 on span 3 give 2.
    ''' </summary>
    Private Function beam_r_2110(ByRef dat_i0() As Integer, ByRef dat_i1(,) As Integer, ByRef dat_i2(,) As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single, ByRef dat_f2(,,) As Single, ByRef dat_f3(,) As Single, ByRef dat_add() As Single, ByRef dat_phi() As Single, ByRef dat_c0 As String, ByRef dat_c1() As String, ByRef axis() As String, ByRef reader As System.Xml.XmlTextReader) As Integer

        Dim tmp_lt As String
        Dim tmp As Integer = 0
        Dim t As Integer
        Dim sts(10) As Integer

        For t = 0 To 10
            sts(t) = 0
        Next t

        Try

            ' 内容がなくなるまでループ
            Do While reader.Read()

                ' 要素の開始タグを見つけた場合
                If reader.NodeType = Xml.XmlNodeType.Element Then
                    tmp_lt = reader.Name ' タグ名を表示
                    If tmp_lt = TAG_SPAN Then

                        tmp = GetIntAttr(reader, "ID")

                        If 0 < tmp And tmp <= 10 Then
                            sts(tmp) = GetIntAttr(reader, "Status")
                        End If

                        If tmp > dat_i0(0) Then
                            dat_i0(0) = tmp
                        End If

                    End If
                ElseIf reader.NodeType = Xml.XmlNodeType.Text Then
                    Dim tmp_st As String = reader.Value
                    Select Case tmp_lt
                        Case "左軸"
                            If 0 < tmp And tmp <= 10 Then
                                axis(tmp - 1) = tmp_st
                            End If
                        Case "右軸"
                            If 0 < tmp And tmp <= 10 Then
                                axis(tmp) = tmp_st
                            End If
                        Case "L"
                            If 0 < tmp And tmp <= 10 Then
                                dat_f1(tmp - 1, 0) = str_to_float(tmp_st)
                            End If
                        Case "B"
                            If 0 < tmp And tmp <= 10 Then
                                dat_f1(tmp - 1, 1) = str_to_float(tmp_st)
                            End If
                        Case "D"
                            If 0 < tmp And tmp <= 10 Then
                                dat_f1(tmp - 1, 2) = str_to_float(tmp_st)
                            End If
                        Case "φ"
                            If 0 < tmp And tmp <= 10 Then
                                dat_phi(tmp - 1) = str_to_float(tmp_st)
                            End If
                    End Select
                ElseIf reader.NodeType = Xml.XmlNodeType.EndElement Then
                    '</～>の文字列
                    If reader.Name = TAG_CONTENTS1 Then
                        If dat_i0(0) = 1 Then
                            dat_i0(13) = sts(1)
                        Else
                            If sts(1) = 1 And sts(dat_i0(0)) = 1 Then
                                dat_i0(MAX_RESF) = 3
                            ElseIf sts(1) = 1 Then
                                dat_i0(MAX_RESF) = 1
                            ElseIf sts(dat_i0(0)) = 1 Then
                                dat_i0(MAX_RESF) = 2
                            End If
                        End If


                        Return 1
                    End If
                End If
            Loop
        Catch

            Return 0

        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Reads the preparation section. Status 2 sets the continuation flag, the load term goes to
    ''' dat_i0(14) and w to column 3. Each Load fills the next of five slots for the current span
    ''' (type code, parameters, two-sided flag, name) through GetCmqDataName. The slot counter
    ''' restarts at each Span, and loads past the fifth are ignored.
    ''' </summary>
    Private Function beam_r_2120(ByRef dat_i0() As Integer, ByRef dat_i1(,) As Integer, ByRef dat_i2(,) As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single, ByRef dat_f2(,,) As Single, ByRef dat_f3(,) As Single, ByRef dat_add() As Single, ByRef dat_phi() As Single, ByRef dat_c0 As String, ByRef dat_c1() As String, ByRef axis() As String, ByVal dat_name(,) As String, ByRef reader As System.Xml.XmlTextReader) As Integer

        Dim tmp_tag, tmp_if As String
        Dim tbf As Single
        Dim s, t_shori, tmp_geta As Integer
        Dim tmp_i As Integer
        Dim tmp As Integer

        Dim f2(5) As Single
        Dim wi0, wi1 As Integer
        Dim wc0 As String

        Try
            ' 内容がなくなるまでループ
            Do While reader.Read()

                ' 要素の開始タグを見つけた場合
                If reader.NodeType = Xml.XmlNodeType.Element Then

                    tmp_tag = reader.Name

                    Select Case tmp_tag

                        Case TAG_SPAN

                            t_shori = GetIntAttr(reader, "ID")

                            If 0 < t_shori And t_shori <= 10 Then
                                If GetIntAttr(reader, "Status") = 2 Then
                                    dat_i1(t_shori - 1, 0) = 1
                                End If
							End If

							tmp_geta = 0

                        Case "荷重の種別"
                            dat_i0(14) = GetIntAttr(reader, "ID")

                        Case "Load"

                            If 0 < t_shori And t_shori <= 10 Then
                                If tmp_geta <= 4 Then
                                    GetCmqDataName(tmp_i, f2, dat_i2(t_shori - 1, tmp_geta), wc0, reader)

                                    For s = 0 To 4
                                        dat_f2(t_shori - 1, tmp_geta, s) = f2(s + 1)
                                    Next s

                                    ' Slot-to-column mapping is the same as in beam_r_200: slots
                                    ' 0..2 go to columns 1..3, and slots 3 and 4 to columns 25 and
                                    ' 26.
                                    If tmp_geta <= 2 Then
                                        dat_i1(t_shori - 1, tmp_geta + 1) = tmp_i
                                    Else
                                        dat_i1(t_shori - 1, tmp_geta + 22) = tmp_i
                                    End If

                                    dat_name(t_shori - 1, tmp_geta) = wc0

                                    tmp_geta = tmp_geta + 1

                                End If
                            End If


                    End Select

                ElseIf reader.NodeType = Xml.XmlNodeType.Text Then
                    tmp_if = reader.Value
                    Select Case tmp_tag
                        Case "w"
                            If 0 < t_shori And t_shori <= 10 Then
                                dat_f1(t_shori - 1, 3) = str_to_float(tmp_if)
                            End If
                    End Select
                ElseIf reader.NodeType = Xml.XmlNodeType.EndElement Then
                    '</～>の文字列
                    If reader.Name = TAG_CONTENTS2 Then
                        Return 1
                    End If
                End If
            Loop
        Catch

            Return 0

        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Reads the stress section: the method ID attribute, the deflection factor, E and the two
    ''' fixities. Computed results in this section are not read back.
    ''' </summary>
    Private Function beam_r_2130(ByRef dat_i0() As Integer, ByRef dat_i1(,) As Integer, ByRef dat_i2(,) As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single, ByRef dat_f2(,,) As Single, ByRef dat_f3(,) As Single, ByRef dat_add() As Single, ByRef dat_phi() As Single, ByRef dat_c0 As String, ByRef dat_c1() As String, ByRef axis() As String, ByRef reader As System.Xml.XmlTextReader) As Integer

        Dim tmp_if As String
        Dim tmp_tag As String

        Try
            ' 内容がなくなるまでループ
            Do While reader.Read()

                ' 要素の開始タグを見つけた場合
                If reader.NodeType = Xml.XmlNodeType.Element Then

                    tmp_tag = reader.Name ' タグ名を表示

                    If tmp_tag = "方法" Then
                        dat_i0(1) = GetIntAttr(reader, "ID")
                    End If

                ElseIf reader.NodeType = Xml.XmlNodeType.Text Then

                    tmp_if = reader.Value

                    Select Case tmp_tag
                        Case "変位の割増率"
                            dat_i0(17) = str_to_int(tmp_if, 0)
                        Case "E"
                            dat_add(1) = str_to_float(tmp_if)
                        Case "左固定度"
                            dat_f0(0) = str_to_float(tmp_if)
                        Case "右固定度"
                            dat_f0(1) = str_to_float(tmp_if)
                    End Select

                ElseIf reader.NodeType = Xml.XmlNodeType.EndElement Then

                    '</～>の文字列

                    If reader.Name = TAG_CONTENTS3 Then
                        Return 1
                    End If

                End If
            Loop
        Catch

            Return 0

        End Try

        Return 0

    End Function

	''' <summary>
	''' Reads the design section: options, concrete through get_concrete_data, main and stirrup
	''' grades matched against bar_m_c entries 0..2, cover as an attribute, and per Span its name
	''' and per Place the bar and stirrup strings. tmp1 restarts at -1 with each Span, so the first
	''' Place is 0, and bar text outside a Place is ignored. Column 4 is written by every bar
	''' string, so the last one read decides the main size.
	''' </summary>
	Private Function beam_r_2140(ByRef dat_i0() As Integer, ByRef dat_i1(,) As Integer, ByRef dat_i2(,) As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single, ByRef dat_f2(,,) As Single, ByRef dat_f3(,) As Single, ByRef dat_add() As Single, ByRef dat_phi() As Single, ByRef dat_c0 As String, ByRef dat_c1() As String, ByRef axis() As String, ByRef reader As System.Xml.XmlTextReader) As Integer

		Dim tmp_tag As String
		Dim tmp_if As String
		Dim t_shori, d1, d2, d3 As Integer
		Dim tmp, tmp1 As Integer

		Try
			Do While reader.Read()
				If reader.NodeType = Xml.XmlNodeType.Element Then

					tmp_tag = reader.Name
					Select Case tmp_tag

						Case "Span"
							t_shori = GetIntAttr(reader, "ID")
							If 0 < t_shori And t_shori <= 10 Then
								dat_c1(t_shori - 1) = GetStrAttr(reader, "Name")
								tmp1 = -1
							End If

						Case "Place"
							tmp1 = tmp1 + 1

						Case "中央部の計算"
							dat_i0(3) = GetIntAttr(reader, "ID")

						Case "スタラップ筋材料"
							dat_f0(5) = GetFloatAttr(reader, "かぶり厚")

					End Select

				ElseIf reader.NodeType = Xml.XmlNodeType.Text Then
					tmp_if = reader.Value

					Select Case tmp_tag

						Case "コンクリート材料"
							get_concrete_data(tmp_if, dat_i0(5), dat_f0(4))

						Case "主筋材料"
							For tmp = 0 To 2
								If tmp_if = bar_m_c(tmp) Then
									dat_i0(6) = tmp
								End If
							Next tmp

						Case "スタラップ筋材料"
							For tmp = 0 To 2
								If tmp_if = bar_m_c(tmp) Then
									dat_i0(8) = tmp
								End If
							Next tmp

						Case "上端配筋"
							If tmp1 <> -1 Then
								get_bar_data1(tmp_if, bar_d_c, 11, d1, d2, d3)
								dat_i1(t_shori - 1, 5 + 4 * tmp1) = d1
								dat_i1(t_shori - 1, 6 + 4 * tmp1) = d2
								dat_i1(t_shori - 1, 4) = d3
							End If

						Case "下端配筋"
							If tmp1 <> -1 Then
								get_bar_data1(tmp_if, bar_d_c, 11, d1, d2, d3)
								dat_i1(t_shori - 1, 7 + 4 * tmp1) = d1
								dat_i1(t_shori - 1, 8 + 4 * tmp1) = d2
								dat_i1(t_shori - 1, 4) = d3
							End If

						Case "ST"
							If tmp1 <> -1 Then
								get_bar_data2(tmp_if, bar_d_c, 11, d1, d2, d3)
								dat_i1(t_shori - 1, 18 + 2 * tmp1) = d1
								dat_i1(t_shori - 1, 17) = d2
								dat_i1(t_shori - 1, Snmax + 2 * tmp1) = d3
							End If

					End Select
				ElseIf reader.NodeType = Xml.XmlNodeType.EndElement Then

					If reader.Name = TAG_CONTENTS4 Then
						Return 1
					ElseIf reader.Name = TAG_SPAN Then
						tmp1 = -1
					End If

				End If

			Loop
		Catch

			Return 0

		End Try

		Return 0

	End Function

#End Region

	''' <summary>
	''' Reads the default deflection factor and modulus strings from the current user's registry.
	''' Missing values give "8" and "2.1", and any exception, including a missing key, gives the
	''' same pair.
	''' </summary>
	Sub get_default(ByRef buf1 As String, ByRef buf2 As String)

		Try
			Dim rKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Structure\RCS7\Startup3", True)
			buf1 = rKey.GetValue("DefBeam1", "8")
			buf2 = rKey.GetValue("DefBeam2", "2.1")
			rKey.Close()
		Catch
			buf1 = "8"
			buf2 = "2.1"
		End Try
	End Sub

	''' <summary>
	''' Builds the print index, then renders pages by calling beam_r_1800 without a Graphics while
	''' _pdf = 1 sends drawing to the PDF object, as pr_gray_line shows. A new page is added only
	''' while rows remain. Afterwards it saves PdfFileName and offers to open it. When pdf_init
	''' leaves pr_xn or pr_yn at 0, nothing is rendered or saved.
	''' </summary>
	Sub beam_r_pdf()

		Dim k As Integer
		Dim nt As Integer

		set_pr_index()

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
			pr_data_count = beam_r_1800(Nothing)
			If pr_data_count = 0 Then
				pr_page_count = 0
                Exit While
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        End While

        ' _pdf goes back to 0 so later screen printing draws on the Graphics again.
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
	''' Each load_* routine stores the active form's position in cur_left and cur_top before showing
	''' its modal dialog; the functions return 1 only when the dialog closes with OK.
	''' </summary>
	Sub load_prn_style()
		Dim frm As Form = Form.ActiveForm
		Dim dlg As New frmPrnStyle
		cur_left = frm.Left
		cur_top = frm.Top
		dlg.ShowDialog()
		dlg.Dispose()
	End Sub

	Function load_print_data() As Integer
		Dim frm As Form = Form.ActiveForm
		Dim dlg As New frmPrnData
		cur_left = frm.Left
		cur_top = frm.Top
		load_print_data = 0
        If dlg.ShowDialog() = DialogResult.OK Then load_print_data = 1
        dlg.Dispose()
    End Function

	Function load_title() As Integer
		Dim frm As Form = Form.ActiveForm
		Dim dlg As New frmTitle
		cur_left = frm.Left
		cur_top = frm.Top
		load_title = 0
        If dlg.ShowDialog() = DialogResult.OK Then load_title = 1
        dlg.Dispose()
    End Function

	Function load_delete() As Integer
		Dim frm As Form = Form.ActiveForm
		Dim dlg As New frmDelete
		cur_left = frm.Left
		cur_top = frm.Top
		load_delete = 0
        If dlg.ShowDialog() = DialogResult.OK Then load_delete = 1
        dlg.Dispose()
    End Function

	Function load_sort() As Integer
		Dim frm As Form = Form.ActiveForm
		Dim dlg As New frmSort
		cur_left = frm.Left
		cur_top = frm.Top
		load_sort = 0
		If dlg.ShowDialog() = DialogResult.OK Then load_sort = 1
		dlg.Dispose()
	End Function

	Sub load_mat2()
		Dim frm As Form = Form.ActiveForm
		Dim dlg As New frmMat2
		cur_left = frm.Left
		cur_top = frm.Top
		dlg.ShowDialog()
		dlg.Dispose()
	End Sub

    Sub load_default()
        Dim frm As Form = Form.ActiveForm
        Dim dlg As New frmDefault
        cur_left = frm.Left
        cur_top = frm.Top
        dlg.ShowDialog()
        dlg.Dispose()

    End Sub

	Function load_exp_xml() As Integer
		Dim frm As Form = Form.ActiveForm
		Dim dlg As New frmExpXml
		cur_left = frm.Left
		cur_top = frm.Top
		load_exp_xml = 0
		If dlg.ShowDialog() = DialogResult.OK Then load_exp_xml = 1
		dlg.Dispose()
	End Function

	''' <summary>
	''' "-" is the stored form of an empty name: it is shown empty in the dialog, and an empty
	''' result is stored back as "-", the marker beam_r_1812 and beam_r_194 test for.
	''' </summary>
	Function load_name(ByRef strBuf As String) As Integer
		Dim frm As Form = Form.ActiveForm
		cur_left = frm.Left
		cur_top = frm.Top
		Dim dlg As New frmName
		If strBuf = "-" Then
			strBuf = ""
		End If
		dlg.strName = strBuf
		dlg.SetName()
        load_name = 0
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            strBuf = dlg.strName
            If strBuf = "" Then
                strBuf = "-"
            End If
            load_name = 1
        End If
        dlg.Dispose()

    End Function


#End Region

    ''' <summary>
    ''' Writes case n to its own file get_temp_name(n), in the layout of the R17 record (12 Int16
    ''' with dat_i0(12..17) packed into slots 1, 2, 4 and 5; 6 Single; the title as a 51-byte
    ''' field at byte 49; the axis names; per span its name, 27 Int16, 35 Single, 5 Int16 and 25
    ''' Single; 4 Single a span when dat_i0(17) > 0), then what the forms hold beyond it:
    ''' dat_i0(18), E (dat_add(1)), φ a span and the load names (21-byte fields).
    ''' </summary>
    Public Function beam_r_170(ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String, ByVal dat_name(,) As String, ByVal n As Integer) As Integer
        Dim i, j, k As Integer
        Dim dat_s As Short
        Dim fname As String = get_temp_name(n)

        ' Binary mode does not truncate, so a shorter case must not leave old bytes behind.
        If System.IO.File.Exists(fname) Then System.IO.File.Delete(fname)
        FileOpen(1, fname, OpenMode.Binary, OpenAccess.Write)
        ' Example: dat_i0(16) = 1, dat_i0(15) = 2, dat_i0(13) = 0 and dat_i0(1) = 1 pack to 1201
        ' in slot 1. The unpacking in beam_r_ref returns the same values only when each lower
        ' field is a single digit, and 10 × dat_i0(17) + dat_i0(5) must fit a Short; the default
        ' factor 8 gives 80 + dat_i0(5).
        For i = 0 To 11
            If i = 1 Then
                dat_s = 1000 * dat_i0(16) + 100 * dat_i0(15) + 10 * dat_i0(13) + dat_i0(i)
            ElseIf i = 2 Then
                dat_s = 10 * dat_i0(14) + dat_i0(i)
            ElseIf i = 4 Then
                dat_s = 10 * dat_i0(12) + dat_i0(i)
            ElseIf i = 5 Then
                dat_s = 10 * dat_i0(17) + dat_i0(i)
            Else
                dat_s = dat_i0(i)
            End If
            FilePut(1, dat_s)
        Next
        For i = 0 To 5
            FilePut(1, dat_f0(i))
        Next
        Call title_fil(dat_c0, 0, 49)
        For i = 0 To 10
            Call name_fil(axis(i), 0)
        Next
        For i = 0 To dat_i0(0) - 1
            Call name_fil(dat_c1(i), 0)
            For j = 0 To Sn
                dat_s = dat_i1(i, j)
                FilePut(1, dat_s)
            Next
            For j = 0 To 34
                FilePut(1, dat_f1(i, j))
            Next
            For j = 0 To MAX_PIC
                dat_s = dat_i2(i, j)
                FilePut(1, dat_s)
            Next
            For j = 0 To MAX_PIC
                For k = 0 To MAX_PIC
                    FilePut(1, dat_f2(i, j, k))
                Next
            Next
        Next
        ' dat_f3 is written only when the deflection factor is positive. beam_r_ref applies the
        ' same test, so the two must change together or every later field shifts.
        If dat_i0(17) > 0 Then
            For i = 0 To dat_i0(0) - 1
                For j = 0 To 3
                    FilePut(1, dat_f3(i, j))
                Next
            Next
        End If
        dat_s = dat_i0(18)
        FilePut(1, dat_s)
        FilePut(1, dat_add(1))
        For i = 0 To dat_i0(0) - 1
            FilePut(1, dat_phi(i))
            For j = 0 To MAX_PIC
                Call name_fil(dat_name(i, j), 0, 21)
            Next
        Next
        FileClose(1)
        Return 1
    End Function

    ''' <summary>
    ''' Reads case n back from get_temp_name(n), the mirror of beam_r_170; the tail after the R17
    ''' record is read only when the file holds it. Returns 0 when the file cannot be read.
    ''' </summary>
    Public Function beam_r_ref(ByRef dat_i0() As Integer, ByRef dat_i1(,) As Integer, ByRef dat_i2(,) As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single, ByRef dat_f2(,,) As Single, ByRef dat_f3(,) As Single, ByRef dat_add() As Single, ByRef dat_phi() As Single, ByRef dat_c0 As String, ByRef dat_c1() As String, ByRef axis() As String, ByRef dat_name(,) As String, ByVal n As Integer) As Integer
        Dim i, j, k As Integer
        Dim dat_s As Short
        Dim fname As String = get_temp_name(n)

        If Not System.IO.File.Exists(fname) Then Return 0
        FileOpen(1, fname, OpenMode.Binary, OpenAccess.Read)
        Try
            ' Unpacking 1201: 1201 Mod 10 = 1, (1201 Mod 100) \ 10 = 0, (1201 \ 100) Mod 10 = 2
            ' and 1201 \ 1000 = 1.
            For i = 0 To 11
                FileGet(1, dat_s)
                If i = 1 Then
                    dat_i0(i) = dat_s Mod 10
                    dat_i0(13) = (dat_s Mod 100) \ 10
                    dat_i0(15) = (dat_s \ 100) Mod 10
                    dat_i0(16) = dat_s \ 1000
                ElseIf i = 2 Then
                    dat_i0(i) = dat_s Mod 10
                    dat_i0(14) = dat_s \ 10
                ElseIf i = 4 Then
                    dat_i0(i) = dat_s Mod 10
                    dat_i0(12) = dat_s \ 10
                ElseIf i = 5 Then
                    dat_i0(i) = dat_s Mod 10
                    dat_i0(17) = dat_s \ 10
                Else
                    dat_i0(i) = dat_s
                End If
            Next
            For i = 0 To 5
                FileGet(1, dat_f0(i))
            Next
            Call title_fil(dat_c0, 1, 49)
            For i = 0 To 10
                Call name_fil(axis(i), 1)
            Next
            For i = 0 To dat_i0(0) - 1
                Call name_fil(dat_c1(i), 1)
                For j = 0 To Sn
                    FileGet(1, dat_s)
                    dat_i1(i, j) = dat_s
                Next
                For j = 0 To 34
                    FileGet(1, dat_f1(i, j))
                Next
                For j = 0 To MAX_PIC
                    FileGet(1, dat_s)
                    dat_i2(i, j) = dat_s
                Next
                For j = 0 To MAX_PIC
                    For k = 0 To MAX_PIC
                        FileGet(1, dat_f2(i, j, k))
                    Next
                Next
            Next
            If dat_i0(17) > 0 Then
                For i = 0 To dat_i0(0) - 1
                    For j = 0 To 3
                        FileGet(1, dat_f3(i, j))
                    Next
                Next
            End If
            ' Seek gives the 1-based position of the next byte, so Seek(1) <= LOF(1) means bytes
            ' remain after the base record. A file ending there keeps whatever dat_i0(18),
            ' dat_add(1), dat_phi and dat_name already held.
            If Seek(1) <= LOF(1) Then
                FileGet(1, dat_s)
                dat_i0(18) = dat_s
                FileGet(1, dat_add(1))
                For i = 0 To dat_i0(0) - 1
                    FileGet(1, dat_phi(i))
                    For j = 0 To MAX_PIC
                        Call name_fil(dat_name(i, j), 1, 21)
                    Next
                Next
            End If
        Catch ex As Exception
            ' On a read error the file is closed and 0 is returned; arrays may already be partly
            ' overwritten.
            FileClose(1)
            Return 0
        End Try
        FileClose(1)
        Return 1
    End Function

End Module
