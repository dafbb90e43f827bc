''' <summary>
''' Shows a dialog that plots an outline from the ten-row point table Cwall.mnval, drawn on picGraph
''' whenever it paints and, from the copy link, onto a bitmap put on the clipboard. Both paths call
''' cwall_draw, so the screen and clipboard images share the same scaling. Column 1 of each row runs
''' along the horizontal axis and column 0 up the vertical axis.
''' </summary>
Public Class frmCwall1

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmCwall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opens 30 pixels right of and below the position held in cur_left and cur_top.
        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub

    Private Sub cwall_draw(ByRef g As Drawing.Graphics)
        Dim str As String
        Dim h, fw As Integer
        Dim xmax, ymax, xmin, ymin As Single
        Dim g1, g2 As Integer
        Dim sc As Integer
        Dim xs, ys As Single
        Dim sx0, sy0 As Integer
        Dim sxx, syy As Integer
        Dim gg(9, 1) As Integer

        ' Only rows 0 to 5 set the bounds, so the marks in rows 6 to 9 can fall outside the plot
        ' area. The y range is swapped when row 3 lies below row 0, but the x range depends on the
        ' loops to widen it.
        xmin = Cwall.mnval(0, 0) : ymin = Cwall.mnval(0, 1)
        xmax = Cwall.mnval(3, 0) : ymax = Cwall.mnval(3, 1)
        If (ymax < ymin) Then
            ymin = Cwall.mnval(3, 1) : ymax = Cwall.mnval(0, 1)
        End If
        For i = 1 To 2
            If (Cwall.mnval(i, 0) < xmin) Then xmin = Cwall.mnval(i, 0)
            If (Cwall.mnval(i, 1) < ymin) Then ymin = Cwall.mnval(i, 1)
            If (Cwall.mnval(i, 0) > xmax) Then xmax = Cwall.mnval(i, 0)
            If (Cwall.mnval(i, 1) > ymax) Then ymax = Cwall.mnval(i, 1)
        Next
        Dim ix As Integer
        For ix = 4 To 5
            If (Cwall.mnval(ix, 0) < xmin) Then xmin = Cwall.mnval(ix, 0)
            If (Cwall.mnval(ix, 1) < ymin) Then ymin = Cwall.mnval(ix, 1)
            If (Cwall.mnval(ix, 0) > xmax) Then xmax = Cwall.mnval(ix, 0)
            If (Cwall.mnval(ix, 1) > ymax) Then ymax = Cwall.mnval(ix, 1)
        Next
        ' A margin of 15% of the width is kept on every side for the axis overhang and labels; a
        ' width of 200 gives fw 30 and a plot area from 30 to 170.
        fw = System.Math.Floor(0.15 * picGraph.Width)
        sx0 = fw
        sxx = picGraph.Width - fw
        sy0 = fw
        syy = picGraph.Height - fw

        ' xs stretches column 0 over the vertical pixel span and ys stretches column 1 over the
        ' horizontal span, so the plot fills the area without keeping its aspect ratio.
        xs = (syy - sy0) / (xmax - xmin)
        ys = (sxx - sx0) / (ymax - ymin)
        ' g1 is the pixel x where column 1 is zero and g2 the pixel y where column 0 is zero; with
        ' a span of 140 and x from -100 to 100, xs is 0.7 and g2 is 100, so x = 100 lands at 30.
        g1 = sxx - (ys * ymax)
        g2 = syy + (xs * xmin)
        For i = 0 To 9
            gg(i, 0) = g1 + System.Math.Floor(ys * Cwall.mnval(i, 1))
            gg(i, 1) = g2 - System.Math.Floor(xs * Cwall.mnval(i, 0))
        Next

        Dim pen1 As New System.Drawing.Pen(Color.Black, 1)
        ' The axes pass through the zero lines and extend past the plot area by a third of the
        ' margin.
        sc = fw \ 3
        g.DrawLine(pen1, g1, sy0 - sc, g1, syy + sc)
        g.DrawLine(pen1, sx0 - sc, g2, sxx + sc, g2)

        pen1.Color = Color.Blue
        ' Two paths from row 0 to row 3, one through rows 1 and 2 and the other through rows 4 and
        ' 5, form the outline.
        g.DrawLine(pen1, gg(0, 0), gg(0, 1), gg(1, 0), gg(1, 1))
        g.DrawLine(pen1, gg(1, 0), gg(1, 1), gg(2, 0), gg(2, 1))
        g.DrawLine(pen1, gg(2, 0), gg(2, 1), gg(3, 0), gg(3, 1))
        g.DrawLine(pen1, gg(0, 0), gg(0, 1), gg(4, 0), gg(4, 1))
        g.DrawLine(pen1, gg(4, 0), gg(4, 1), gg(5, 0), gg(5, 1))
        g.DrawLine(pen1, gg(5, 0), gg(5, 1), gg(3, 0), gg(3, 1))

        Dim fo As New System.Drawing.Font("MS UI GOTHIC", 9)
        Dim br As New System.Drawing.SolidBrush(System.Drawing.Color.Green)

        ' fw now holds half the font height, used as an estimate of one character's width.
        h = fo.Height : fw = h \ 2
        g.DrawString("M", fo, br, sxx + sc + fw, g2 - fw)
        g.DrawString("N", fo, br, g1 - fw, sy0 - sc - fw - h)
        str = "( " & Format(Cwall.mnval(0, 1), "######0") & ", "
        str = str & Format(Cwall.mnval(0, 0), "######0") & " )"
        br.Color = Color.Gray
        ' A point left of the vertical axis gets its label on its right; otherwise the label is
        ' moved left by its estimated width.
        If (gg(0, 0) < g1) Then
            ix = gg(0, 0) + 2
        Else
            ix = gg(0, 0) - fw * str.Length
        End If
        g.DrawString(str, fo, br, ix, gg(0, 1))
        str = "( " & Format(Cwall.mnval(3, 1), "######0") & ", "
        str = str & Format(Cwall.mnval(3, 0), "######0") & " )"
        If (gg(3, 0) < g1) Then
            ix = gg(3, 0) + 2
        Else
            ix = gg(3, 0) - fw * str.Length
        End If
        g.DrawString(str, fo, br, ix, gg(3, 1))

        pen1.Color = Color.Red
        ' Rows 6 and 7 draw guide lines from the point to both axes and print the column-1 value
        ' under the horizontal axis, but only when that value is more than 0.1 from zero.
        If (System.Math.Abs(Cwall.mnval(6, 1)) > 0.1) Then
            g.DrawLine(pen1, g1, gg(6, 1), gg(6, 0), gg(6, 1))
            g.DrawLine(pen1, gg(6, 0), g2, gg(6, 0), gg(6, 1))
            str = Format(Cwall.mnval(6, 1), "######0")
            g.DrawString(str, fo, br, gg(6, 0) - 3 * fw, g2 + 2)
        End If
        If (System.Math.Abs(Cwall.mnval(7, 1)) > 0.1) Then
            g.DrawLine(pen1, g1, gg(7, 1), gg(7, 0), gg(7, 1))
            g.DrawLine(pen1, gg(7, 0), g2, gg(7, 0), gg(7, 1))
            str = Format(Cwall.mnval(7, 1), "######0")
            g.DrawString(str, fo, br, gg(7, 0) - 3 * fw, g2 + 2)
        End If
        ' Rows 8 and 9 only print their column-0 value next to the vertical axis, and only when it
        ' exceeds 0.1.
        If (Cwall.mnval(8, 0) > 0.1) Then
            str = Format(Cwall.mnval(8, 0), "######0")
            g.DrawString(str, fo, br, g1 + 2, gg(8, 1) - h \ 2)
        End If
        If (Cwall.mnval(9, 0) > 0.1) Then
            str = Format(Cwall.mnval(9, 0), "######0")
            g.DrawString(str, fo, br, g1 + 2, gg(9, 1) - h \ 2)
        End If
        pen1.Dispose()
        fo.Dispose()
        br.Dispose()

    End Sub

    Private Sub picGraph_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picGraph.Paint
        cwall_draw(e.Graphics)
    End Sub

    Private Sub LinkCopy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCopy.LinkClicked
        ' Draws the same picture onto a white bitmap of the control's size; passing True keeps the
        ' image on the clipboard after the application exits.
        Dim bmp As New Bitmap(picGraph.Width, picGraph.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.White)
        cwall_draw(g)
        g.Dispose()

        Dim da As New DataObject
        da.SetData(bmp)
        Clipboard.SetDataObject(da, True)

    End Sub
End Class
