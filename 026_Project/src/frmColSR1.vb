Public Class frmColSR1
	Inherits System.Windows.Forms.Form
	'----------------------------------------------------
	'   列部材のNM図の表示
	'----------------------------------------------------
	
	Dim resf(1, 35) As Single
	Dim opt(15) As Integer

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

		' The X direction is shown by default, and when opt(1) is 0, X is disabled and Y is shown.
		' opt(2)=0 only disables Y, so if both are 0, Y stays checked while disabled.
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

		' StartPosition is Manual, so these lines decide where the dialog opens.
		Me.Left = cur_left + 30
		Me.Top = cur_top + 30
	End Sub

	''' <summary>
	''' The short-term N-M capacity line of the base plate in the chosen direction, as col_152 works
	''' it through col_base_rm: the section and plate sizes and the reduced concrete stress that
	''' col_152 leaves in svf0, the capacities resf 17 to 24, stepped over the axial force from full
	''' tension (-(asx + dan)) to full compression (rna + dcn + asx); then the design points NS+ and
	''' NS- at MS. Names are crossed as in conv_x and conv_y: y0 is the pixel column of the N axis and
	''' x0 the pixel row of the M axis.
	''' </summary>
	Private Sub col_n_draw(ByRef g As System.Drawing.Graphics)
		Dim i, px, py, px1, py1 As Integer
		Dim k As Integer = disp_dir
		Dim rt(1, 35) As Single
		Dim n0, n1, nd, rm, mmax, unt_x, unt_y As Single
		Dim m(100) As Single
		Dim s1 As String
		Dim fnt As New System.Drawing.Font("MS UI Gothic", 9)
		Dim x_scale As Single = fnt.Height / PicScale
		Dim scale As Single = x_scale / 2
		fnt.Dispose()
		Dim y0 As Integer = 80
		Dim x0 As Integer

		' col_base_rm works in tons, as col_150 does before it turns resf into kN.
		For i = 0 To 35
			rt(k, i) = kn_to_t(resf(k, i))
		Next i
		n0 = -rt(k, 19) - rt(k, 17)
		n1 = rt(k, 20) + rt(k, 18) + rt(k, 19)
		If n1 - n0 < 0.001F Then Exit Sub

		mmax = rt(k, 4)
		For i = 0 To 100
			nd = n0 + (n1 - n0) * i / 100
			Col.col_base_rm(k, 1, svf0(k, 0), svf0(k, 1), svf0(k, 2), svf0(k, 3), nd, svf0(k, 5), rt, m(i))
			If m(i) > mmax Then mmax = m(i)
		Next i
		If mmax < 0.001F Then mmax = 1

		' The whole axial range fills 272 pixels, the moment 250.
		unt_y = (n1 - n0) / 272.0F
		unt_x = mmax / 250.0F
		x0 = CInt(Int(306.0 + n0 / unt_y))

		Nline(g, 0, x0, 340, x0, 0, 0, 1)
		Nline(g, y0, 0, y0, 340, 0, 0, 1)
		Nprint(g, y0 + 130, x0 - x_scale, "M(kN.m)", 9)
		Nprint(g, y0 - 6 * scale, x_scale / 4, "N(kN)", 9)

		px = y0 : py = conv_y(x0, unt_y, n0)
		For i = 0 To 100
			nd = n0 + (n1 - n0) * i / 100
			px1 = conv_x(y0, unt_x, m(i)) : py1 = conv_y(x0, unt_y, nd)
			Nline(g, px, py, px1, py1, 2, 0, 1)
			px = px1 : py = py1
		Next i
		Nline(g, px, py, y0, conv_y(x0, unt_y, n1), 2, 0, 1)
		s1 = float_to_int_to_str(t_to_kn(n0))
		Nprint(g, y0 - (Len(s1) + 1) * scale, conv_y(x0, unt_y, n0) - x_scale / 2, s1, 0)
		s1 = float_to_int_to_str(t_to_kn(n1))
		Nprint(g, y0 - (Len(s1) + 1) * scale, conv_y(x0, unt_y, n1) - x_scale / 2, s1, 0)

		' Lines from both axes to the moment resf(4) at the axial forces resf(1) and resf(2).
		px = conv_x(y0, unt_x, rt(k, 4))
		py = conv_y(x0, unt_y, rt(k, 1))
		py1 = conv_y(x0, unt_y, rt(k, 2))
		Nline(g, px, x0, px, py, 12, 0, 1)
		Nline(g, px, x0, px, py1, 12, 0, 1)
		Nline(g, y0, py, px, py, 12, 0, 1)
		Nline(g, y0, py1, px, py1, 12, 0, 1)
	End Sub


	Private Function conv_x(ByVal n0 As Integer, ByVal unt As Single, ByVal d As Single) As Integer
		Dim x0 As Integer

		' Example: n0=80, unt=2, d=5 gives 82.
		x0 = CInt(n0 + Int(d / unt))

		Return x0
	End Function


	Private Function conv_y(ByVal n0 As Integer, ByVal unt As Single, ByVal d As Single) As Integer
		Dim y0 As Integer

		' Int rounds toward negative infinity, and positive values go up. Example: n0=256, unt=2,
		' d=-5 gives 259.
		y0 = CInt(n0 - Int(d / unt))

		Return y0
	End Function

	''' <summary>
	''' Only Load and LinkDraw set this, and every paint reads it, so changing a radio button has no
	''' effect until the redraw link is clicked.
	''' </summary>
	Dim disp_dir As Integer

	Private Sub picGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picGraph.Paint
		Me.col_n_draw(e.Graphics)
	End Sub

	Private Sub LinkDraw_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkDraw.LinkClicked
		If radDir0.Checked = True Then
			disp_dir = 0
		Else
			disp_dir = 1
		End If

		picGraph.Refresh()
	End Sub

	Private Sub LinkCopy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCopy.LinkClicked
		Dim bmp As New Bitmap(picGraph.Width, picGraph.Height)
		Dim g As Graphics = Graphics.FromImage(bmp)

		' This matches picGraph's white background, because a new bitmap starts transparent.
		g.Clear(Color.White)

		Me.col_n_draw(g)
		g.Dispose()

		Dim dao As New DataObject
		dao.SetData(bmp)
		' True keeps the image on the clipboard after the application exits.
		Clipboard.SetDataObject(dao, True)
	End Sub
End Class
