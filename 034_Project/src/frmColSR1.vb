' Draws a column member's N–M interaction diagram (axial force N against moment M) on picGraph for
' one of two directions, and can also copy that drawing to the clipboard as a bitmap. Load copies
' the shared svf2 and svi2 values into resf and opt, then picks the first direction that opt
' allows. Each paint, and each clipboard copy, runs col_n_draw. col_n_draw reads disp_dir, scales
' the N and M ranges to pixel units, and branches on opt(4) and Col.col_method. It then traces the
' curve by stepping N and calling Col's col_rma routines, and conv_x and conv_y turn those values
' into pixel positions.
Option Strict Off
Option Explicit On
Public Class frmColSR1
	Inherits System.Windows.Forms.Form
	'----------------------------------------------------
	'   列部材のNM図の表示
	'----------------------------------------------------
	
	Dim resf(1, 35) As Single
	''' <summary>
	''' Of opt, only these indices are read: 0 chooses the col_rna/col_rma pair or the _en pair and
	''' the unt_x formula, 1 and 2 disable a direction button when zero, and 4 selects the drawing
	''' branch.
	''' </summary>
	Dim opt(15) As Integer

	''' <summary>
	''' Copies both direction rows of svf2 into resf, so later draws use this copy. If opt(1) is 0,
	''' direction 0 is disabled and direction 1 is shown. If opt(1) and opt(2) are both 0, both
	''' buttons are disabled and direction 1 stays checked.
	''' </summary>
	Private Sub frmColSR1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim i, j As Integer

		For i = 0 To 1
			For j = 0 To 35
				resf(i, j) = svf2(i, j)
			Next j
		Next i

		For i = 0 To 15
			opt(i) = svi2(i)
		Next i

		disp_dir = 0
		If opt(1) = 0 Then
			Me.radDir0.Enabled = False
			disp_dir = 1
		End If
		If opt(2) = 0 Then
			Me.radDir1.Enabled = False
		End If

		If disp_dir = 0 Then
			radDir0.Checked = True
		Else
			radDir1.Checked = True
		End If

		' Opens the form 30 pixels right of and below cur_left/cur_top.
		Me.Left = cur_left + 30
		Me.Top = cur_top + 30
	End Sub

	''' <summary>
	''' Draws onto whatever Graphics it is given, so the paint handler and the bitmap copy share it.
	''' Plotted values go through kn_to_t, while the printed labels use the raw resf values.
	''' </summary>
	Private Sub col_n_draw(ByRef g As System.Drawing.Graphics)
		Dim j As Integer
		Dim x0 As Integer
		Dim y0 As Integer
		Dim unt_x, unt_y As Single
		Dim D0, D1, D2, D3 As Single

		Dim cM, cV, cy_m, ky_m As Single
		Dim sM, sV As Single

		Dim fnt As New System.Drawing.Font("MS UI Gothic", 9)

		Dim SRmax_t As Single

		Dim D As Single
		Dim ND1 As Single
		Dim ND2 As Single

		Dim pD1 As Single
		Dim pD2 As Single
		Dim pT As Single

		Dim pT0 As Single
		Dim s1 As String
		Dim n_m As Integer

		Dim CM_t, CM_c As Single
		Dim cf0, cf1 As Single
		Dim en_k As Single

		' opt(4) of 5 or 6 gives j = 1, and 7 or 8 gives j = 2; 5 and 7 also set n_m = 0. Any
		' other value leaves j = 0 and n_m = 1, so the n_m branches are reached only for 5 to 8.
		j = 0
		n_m = 1
		If opt(4) = 5 Or opt(4) = 6 Then
			j = 1
			If opt(4) = 5 Then
				n_m = 0
			End If
		ElseIf opt(4) = 7 Or opt(4) = 8 Then
			j = 2
			If opt(4) = 7 Then
				n_m = 0
			End If
		End If


		Dim untm, NP0 As Single
		Dim px, py, px1, py1 As Integer

		' Text offsets come from the font height divided by PicScale; the font is needed only for
		' this measurement.
		Dim x_scale As Single = fnt.Height / PicScale
		Dim scale As Single = x_scale / 2
		fnt.Dispose()

		' The local copy shadows the field, so one draw uses a single direction throughout.
		Dim disp_dir As Integer = Me.disp_dir

		NP0 = Col.svf1(disp_dir, 0)

		D0 = Col.svf1(disp_dir, 1)
		D1 = Col.svf1(disp_dir, 2)
		D2 = Col.svf1(disp_dir, 3)
		D3 = Col.svf1(disp_dir, 4)

		untm = Col.svf1(disp_dir, 5)

		' The names are swapped in use: y0 is the horizontal pixel position of the N axis (passed
		' to conv_x), and x0 is the vertical pixel position of the M axis (passed to conv_y).
		y0 = 80
		pD1 = kn_to_t(resf(disp_dir, 9))
		ND2 = kn_to_t(resf(disp_dir, 18))
		ND1 = kn_to_t(resf(disp_dir, 19))
		pD2 = kn_to_t(resf(disp_dir, 11))

		pT = kn_to_t(resf(disp_dir, 35))

		' Fits N from -(pD1 + ND2) to pD1 + ND1 into 272 pixels. Example: pD1 = 100, ND1 = 500,
		' ND2 = 200 gives unt_y = 900/272 ≈ 3.309 and x0 = Int(306 - 30.2) = 275, so N = 600 maps
		' to pixel 94.
		unt_y = CSng((2.0 * pD1 + ND1 + ND2) / 272.0#)

		x0 = CInt(Int(306.0 - (pD1 / unt_y)))

		' Fits pD2 plus a term built from D0 and D3 (and NP0 when opt(0) is 0) into 270 pixels.
		If opt(0) = 0 Then
			unt_x = CSng((pD2 + 0.000003 * NP0 * D0 * D0 * D3) / 270.0#)
		Else
			unt_x = CSng((pD2 + 0.00000175 * D0 * D0 * D0 * D3) / 270.0#)
		End If

		Nline(g, 0, x0, 340, x0, 0, 0, 1)
		Nline(g, y0, 0, y0, 340, 0, 0, 1)

		Nprint(g, y0 + 130, x0 - x_scale, "M(kN.m)", 9)
		Nprint(g, y0 - 6 * scale, x_scale / 4, "N(kN)", 9)

		' Straight lines join the ends of the N axis to (pD2, -ND2) and (pD2, ND1), and the curve
		' between those two points is offset by pD2.
		If j = 0 And Col.col_method(disp_dir, opt(4)) = 0 Then
			px = y0 : py = Me.conv_y(x0, unt_y, -pD1 - ND2)
			px1 = conv_x(y0, unt_x, pD2) : py1 = Me.conv_y(x0, unt_y, -ND2)
			Nline(g, px, py, px1, py1, 2, 0, 1)
			' Each label is shifted left by (length + 1) half-height units, so its right edge sits
			' near the N axis.
			s1 = float_to_int_to_str(-resf(disp_dir, 9) - resf(disp_dir, 18))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py - x_scale / 2, s1, 0)
			s1 = float_to_int_to_str(-resf(disp_dir, 18))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py1 - x_scale / 2, s1, 0)
			py1 = Me.conv_y(x0, unt_y, ND1)

			px = y0 : py = Me.conv_y(x0, unt_y, pD1 + ND1)
			Nline(g, px, py, px1, py1, 2, 0, 1)
			s1 = float_to_int_to_str(resf(disp_dir, 19))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py1 - x_scale / 2, s1, 0)
			s1 = float_to_int_to_str(resf(disp_dir, 9) + resf(disp_dir, 19))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py - x_scale / 2, s1, 0)


			px = conv_x(y0, unt_x, pD2) : py = Me.conv_y(x0, unt_y, -ND2)

			' col_rna runs once, and the variables it receives are then passed to every col_rma
			' call. D steps by 5 pixels' worth of N, and points at or below 0.001 are skipped, so
			' the line jumps straight to the next point that is drawn.
			D = -ND2 + 5.0 * unt_y
			If opt(0) = 0 Then
				Col.col_rna(NP0, D0, D1, D3, untm, D2, cM, cV, cy_m, ky_m, sV)
			Else
				Col.col_rna_en(D0, D1, D3, untm, D2, cM, cV, cy_m, ky_m, sV, en_k)
			End If
			Do While (D <= ND1)
				If opt(0) = 0 Then
					Col.col_rma(NP0, D0, D1, D3, untm, D2, D, cM, cV, cy_m, SRmax_t)
				Else
					Col.col_rma_en(D0, D1, D3, untm, D2, D, cM, cV, cy_m, en_k, SRmax_t)
				End If
				If SRmax_t > 0.001F Then
					px1 = conv_x(y0, unt_x, pD2 + SRmax_t) : py1 = Me.conv_y(x0, unt_y, D)
					Nline(g, px, py, px1, py1, 2, 0, 1)
					px = px1 : py = py1
				End If
				D = D + 5.0 * unt_y
			Loop
			px1 = conv_x(y0, unt_x, pD2) : py1 = Me.conv_y(x0, unt_y, ND1)
			Nline(g, px, py, px1, py1, 2, 0, 1)

			' Style-7 lines mark the two N limits, running from the N axis out to pD2.
			px = conv_x(y0, unt_x, pD2) : py = Me.conv_y(x0, unt_y, -ND2)
			py1 = Me.conv_y(x0, unt_y, ND1)
			Nline(g, y0, py, px, py, 7, 0, 1)
			Nline(g, y0, py1, px, py1, 7, 0, 1)

		ElseIf j = 0 Then
			If opt(0) = 0 Then
				Col.col_rna(NP0, D0, D1, D3, untm, D2, cM, cV, cy_m, ky_m, sV)
				Col.col_rma(NP0, D0, D1, D3, untm, D2, cV, cM, cV, cy_m, sM)
			Else
				Col.col_rna_en(D0, D1, D3, untm, D2, cM, cV, cy_m, ky_m, sV, en_k)
				Col.col_rma_en(D0, D1, D3, untm, D2, cV, cM, cV, cy_m, en_k, sM)
			End If

			px = conv_x(y0, unt_x, sM) : py = conv_y(x0, unt_y, -pD1)
			py1 = Me.conv_y(x0, unt_y, -pD1 - ND2)
			Nline(g, y0, py1, px, py, 2, 0, 1)
			s1 = float_to_int_to_str(-resf(disp_dir, 9) - resf(disp_dir, 18))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py1 - x_scale / 2, s1, 0)
			s1 = float_to_int_to_str(-resf(disp_dir, 9))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py - x_scale / 2, s1, 0)
			py1 = Me.conv_y(x0, unt_y, pD1)
			Nline(g, px, py, px, py1, 2, 0, 1)
			s1 = float_to_int_to_str(resf(disp_dir, 9))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py1 - x_scale / 2, s1, 0)
			py1 = Me.conv_y(x0, unt_y, pD1 + ND1)
			s1 = float_to_int_to_str(resf(disp_dir, 9) + resf(disp_dir, 19))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py1 - x_scale / 2, s1, 0)

			py = Me.conv_y(x0, unt_y, pD1)

			D = cV + 5.0 * unt_y
			Do While (D <= ND1)
				If opt(0) = 0 Then
					Col.col_rma(NP0, D0, D1, D3, untm, D2, D, cM, cV, cy_m, SRmax_t)
				Else
					Col.col_rma_en(D0, D1, D3, untm, D2, D, cM, cV, cy_m, en_k, SRmax_t)
				End If
				If SRmax_t > 0.001F Then
					px1 = conv_x(y0, unt_x, SRmax_t) : py1 = Me.conv_y(x0, unt_y, D + pD1)
					Nline(g, px, py, px1, py1, 2, 0, 1)
					px = px1 : py = py1
				End If
				D = D + 5.0 * unt_y
			Loop
			px1 = y0 : py1 = Me.conv_y(x0, unt_y, ND1 + pD1)
			Nline(g, px, py, px1, py1, 2, 0, 1)

			px = conv_x(y0, unt_x, sM) : py = Me.conv_y(x0, unt_y, -pD1)
			py1 = Me.conv_y(x0, unt_y, pD1)
			Nline(g, y0, py, px, py, 7, 0, 1)
			Nline(g, y0, py1, px, py1, 7, 0, 1)

			' Labels pT just below the M axis at its own moment.
			px = conv_x(y0, unt_x, pT)
			s1 = float_to_int_to_str(resf(disp_dir, 35))
			Nprint(g, px - 2 * scale, x0 + 0.5 * x_scale, s1, 0)
		ElseIf n_m = 0 Then
			cf0 = Col.svf3(disp_dir, 0)
			cf1 = Col.svf3(disp_dir, 1)

			px = y0 : py = Me.conv_y(x0, unt_y, -pD1 - ND2)
			px1 = conv_x(y0, unt_x, pD2) : py1 = Me.conv_y(x0, unt_y, -ND2)
			Nline(g, px, py, px1, py1, 2, 0, 1)
			s1 = float_to_int_to_str(-resf(disp_dir, 9) - resf(disp_dir, 18))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py - x_scale / 2, s1, 0)
			s1 = float_to_int_to_str(-resf(disp_dir, 18))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py1 - x_scale / 2, s1, 0)
			py1 = Me.conv_y(x0, unt_y, ND1)

			px = y0 : py = Me.conv_y(x0, unt_y, pD1 + ND1)
			Nline(g, px, py, px1, py1, 2, 0, 1)
			s1 = float_to_int_to_str(resf(disp_dir, 19))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py1 - x_scale / 2, s1, 0)
			s1 = float_to_int_to_str(resf(disp_dir, 9) + resf(disp_dir, 19))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py - x_scale / 2, s1, 0)

			px = conv_x(y0, unt_x, pD2) : py = Me.conv_y(x0, unt_y, -ND2)

			D = -ND2 + 5.0 * unt_y
			Col.col_rna_t(j, NP0, D0, D1, D3, untm, D2, cf0, cf1, cM, cV, cy_m, CM_c, CM_t, ky_m, sV)
			Do While (D <= ND1)
				Col.col_rma_t(j, NP0, D0, D1, D3, untm, D2, D, cf0, cf1, cM, cV, cy_m, CM_c, CM_t, SRmax_t)
				If SRmax_t > 0.001F Then
					px1 = conv_x(y0, unt_x, pD2 + SRmax_t) : py1 = Me.conv_y(x0, unt_y, D)
					Nline(g, px, py, px1, py1, 2, 0, 1)
					px = px1 : py = py1
				End If
				D = D + 5.0 * unt_y
			Loop
			px1 = conv_x(y0, unt_x, pD2) : py1 = Me.conv_y(x0, unt_y, ND1)
			Nline(g, px, py, px1, py1, 2, 0, 1)

			px = conv_x(y0, unt_x, pD2) : py = Me.conv_y(x0, unt_y, -ND2)
			py1 = Me.conv_y(x0, unt_y, ND1)
			Nline(g, y0, py, px, py, 7, 0, 1)
			Nline(g, y0, py1, px, py1, 7, 0, 1)
		ElseIf n_m = 1 Then
			cf0 = Col.svf3(disp_dir, 0)
			cf1 = Col.svf3(disp_dir, 1)
			pT0 = kn_to_t(resf(disp_dir, 31))

			px = y0 : py = Me.conv_y(x0, unt_y, -pD1 - ND2)
			px1 = conv_x(y0, unt_x, pD2) : py1 = Me.conv_y(x0, unt_y, -ND2)
			Nline(g, px, py, px1, py1, 2, 0, 1)
			s1 = float_to_int_to_str(-resf(disp_dir, 9) - resf(disp_dir, 18))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py - x_scale / 2, s1, 0)
			s1 = float_to_int_to_str(-resf(disp_dir, 18))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py1 - x_scale / 2, s1, 0)
			py1 = Me.conv_y(x0, unt_y, ND1)

			px = y0 : py = Me.conv_y(x0, unt_y, pD1 + ND1)
			Nline(g, px, py, px1, py1, 2, 0, 1)
			s1 = float_to_int_to_str(resf(disp_dir, 19))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py1 - x_scale / 2, s1, 0)
			s1 = float_to_int_to_str(resf(disp_dir, 9) + resf(disp_dir, 19))
			Nprint(g, y0 - (Len(s1) + 1) * scale, py - x_scale / 2, s1, 0)

			px = conv_x(y0, unt_x, pD2) : py = Me.conv_y(x0, unt_y, -ND2)

			D = -ND2 + 5.0 * unt_y
			Col.col_rna_t(j, NP0, D0, D1, D3, untm, D2, cf0, cf1, cM, cV, cy_m, CM_c, CM_t, ky_m, sV)
			Do While (D <= CM_t)
				Col.col_rma_t(j, NP0, D0, D1, D3, untm, D2, D, cf0, cf1, cM, cV, cy_m, CM_c, CM_t, SRmax_t)
				If SRmax_t > 0.001F Then
					px1 = conv_x(y0, unt_x, pD2 + SRmax_t) : py1 = Me.conv_y(x0, unt_y, D)
					Nline(g, px, py, px1, py1, 2, 0, 1)
					px = px1 : py = py1
				End If
				D = D + 5.0 * unt_y
			Loop
			px1 = conv_x(y0, unt_x, pD2 + pT) : py1 = Me.conv_y(x0, unt_y, CM_t)
			Nline(g, px, py, px1, py1, 2, 0, 1)

			' py is overwritten at once, so the line runs from CM_t + pT0 down to py1, which is
			' still at CM_t.
			px = conv_x(y0, unt_x, pD2 + pT)
			py = Me.conv_y(x0, unt_y, CM_t)
			px1 = px
			py = Me.conv_y(x0, unt_y, CM_t + pT0)
			Nline(g, px, py, px1, py1, 2, 0, 1)
			D = CM_t + pT0 + 5.0 * unt_y
			Do While (D <= ND1)
				Col.col_rma_t(j, NP0, D0, D1, D3, untm, D2, D - pT0, cf0, cf1, cM, cV, cy_m, CM_c, CM_t, SRmax_t)
				If SRmax_t > 0.001F Then
					px1 = conv_x(y0, unt_x, pD2 + SRmax_t) : py1 = Me.conv_y(x0, unt_y, D)
					Nline(g, px, py, px1, py1, 2, 0, 1)
					px = px1 : py = py1
				End If
				D = D + 5.0 * unt_y
			Loop
			px1 = conv_x(y0, unt_x, pD2) : py1 = Me.conv_y(x0, unt_y, ND1)
			Nline(g, px, py, px1, py1, 2, 0, 1)

			px = conv_x(y0, unt_x, pD2) : py = Me.conv_y(x0, unt_y, -ND2)
			py1 = Me.conv_y(x0, unt_y, ND1)
			Nline(g, y0, py, px, py, 7, 0, 1)
			Nline(g, y0, py1, px, py1, 7, 0, 1)

			px = conv_x(y0, unt_x, pD2 + pT)
			' Sums resf entries 11 and 35, matching the pD2 + pT position.
			s1 = float_to_int_to_str(resf(disp_dir, 11) + resf(disp_dir, 35))
			Nprint(g, px - 2 * scale, x0 + 0.5 * x_scale, s1, 0)
		End If

		' Marks the moment resf(4) against N values resf(1) and resf(2) with style-12 lines drawn
		' from both axes.
		px = conv_x(y0, unt_x, kn_to_t(resf(disp_dir, 4)))
		py = Me.conv_y(x0, unt_y, kn_to_t(resf(disp_dir, 1)))
		py1 = Me.conv_y(x0, unt_y, kn_to_t(resf(disp_dir, 2)))
		Nline(g, px, x0, px, py, 12, 0, 1)
		Nline(g, px, x0, px, py1, 12, 0, 1)
		Nline(g, y0, py, px, py, 12, 0, 1)
		Nline(g, y0, py1, px, py1, 12, 0, 1)
	End Sub


	''' <summary>
	''' Example: conv_x(80, 2.0, 15) = 80 + Int(7.5) = 87. Int floors toward negative infinity, so d
	''' = -15 gives 72.
	''' </summary>
	Private Function conv_x(ByVal n0 As Integer, ByVal unt As Single, ByVal d As Single) As Integer
		Dim x0 As Integer

		x0 = CInt(n0 + Int(d / unt))

		Return x0
	End Function


	''' <summary>
	''' Screen y grows downward, so a larger d moves the point up. Example: conv_y(275, 3.309, -300)
	''' = 275 - Int(-90.66) = 366.
	''' </summary>
	Private Function conv_y(ByVal n0 As Integer, ByVal unt As Single, ByVal d As Single) As Integer
		Dim y0 As Integer

		y0 = CInt(n0 - Int(d / unt))

		Return y0
	End Function

	''' <summary>
	''' Row index (0 or 1) into resf, Col.svf1 and Col.svf3. It is set by Load and LinkDraw, and
	''' each draw reads it once at the start.
	''' </summary>
	Dim disp_dir As Integer

	Private Sub picGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picGraph.Paint
		Me.col_n_draw(e.Graphics)
	End Sub

	''' <summary>
	''' The radio selection takes effect only here; Refresh then forces the Paint handler to redraw.
	''' </summary>
	Private Sub LinkDraw_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkDraw.LinkClicked
		If radDir0.Checked = True Then
			disp_dir = 0
		Else
			disp_dir = 1
		End If

		picGraph.Refresh()
	End Sub

	''' <summary>
	''' Renders into a white bitmap the size of picGraph. Passing True to SetDataObject keeps the
	''' data on the clipboard after the application exits.
	''' </summary>
	Private Sub LinkCopy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCopy.LinkClicked
		Dim bmp As New Bitmap(picGraph.Width, picGraph.Height)
		Dim g As Graphics = Graphics.FromImage(bmp)

		g.Clear(Color.White)

		Me.col_n_draw(g)
		g.Dispose()

		Dim dao As New DataObject
		dao.SetData(bmp)
		Clipboard.SetDataObject(dao, True)
	End Sub
End Class
