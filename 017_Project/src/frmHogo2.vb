' Draws a scaled dimension sketch of a span with intermediate supports and optional end values. On
' load, the form copies its inputs from Hogo into private fields: the support count, total length,
' two end values and the segment lengths. Each paint of picShape redraws the whole sketch from
' those fields. The sketch has a fixed 120-unit line, the overall length above it, support marks
' and segment lengths below it, and end offsets whose heights are in proportion.
Option Strict Off
Option Explicit On
Imports System.Math
Public Class frmHogo2
    Dim l As Single, ml As Single, mr As Single
    Dim lb(11) As Single, n As Integer
    Private Sub frmCol_n1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        n = Hogo.svi1(0)
        l = Hogo.svf1(0)
        ml = Hogo.svf1(1)
        mr = Hogo.svf1(2)
        Dim i As Integer
        ' ReDim resizes lb to match Hogo.svf2 and drops its old contents; the loop then copies
        ' every element.
        ReDim lb(UBound(Hogo.svf2))
        For i = 0 To UBound(lb)
            lb(i) = Hogo.svf2(i)
        Next
        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub
    Private Sub hogo_shape(ByRef g As Graphics)
        Dim xc As Single = 80
        Dim yc As Single = 70
        Dim font As System.Drawing.Font
        Dim h As Single
        Dim KAC As Single, hh As Single
        Dim kk As Single, xx As Single
        Dim str As String
        Dim dd As Single
        Dim x(n + 1) As Single, dx As Single
        Dim xl As Single, xls As Single
        Dim i As Single
        KAC = 120
        font = New System.Drawing.Font("MS UI Gothic", 9)
        ' Converts the font height into drawing units; kk (half of it) sets label offsets.
        hh = font.Height / PicScale
        font.Dispose()
        kk = hh / 2
        Nline(g, xc - 1, yc, xc + KAC + 1, yc, 0, 0, 1)
        Nline(g, xc - 1, yc - 5, xc - 1, yc + 5, 0, 0, 1)
        Nline(g, xc + KAC + 1, yc - 5, xc + KAC + 1, yc + 5, 0, 0, 1)
        '全長
        h = 20
        ' Places the overall-length dimension line above the span: 70 - 20 - 14 = 36.
        xl = yc - h - 14
        Nline(g, xc, xl, xc, xl + 8, 2, 0, 1)
        Nline(g, xc + KAC, xl, xc + KAC, xl + 8, 2, 0, 1)
        Nline(g, xc, xl, xc + KAC, xl, 2, 0, 1)
        num_out_22(l, str)
        Nprint(g, xc + KAC / 2 - 2 * kk, xl - hh, str, 0)
        ' With no supports, only the span and its overall length are drawn.
        If n = 0 Then Exit Sub

        xx = KAC
        dd = 4
        x(0) = xc
        ' The right end is fixed here so the last segment label centres between the last support
        ' and the end; x and lb are sized for n.
        x(n + 1) = xc + KAC
        For i = 1 To n
            ' Positions are proportional to segment length. For example, lb(0)=3 and l=10 give
            ' x(1)=80+120*0.3=116.
            x(i) = x(i - 1) + xx * lb(i - 1) / l
            Nline(g, x(i) - dd, yc - dd, x(i) + dd, yc + dd, 12, 0, 1)
            Nline(g, x(i) + dd, yc - dd, x(i) - dd, yc + dd, 12, 0, 1)
            Nline(g, x(i) - dd, yc - dd, x(i) + dd, yc - dd, 12, 0, 1)
            Nline(g, x(i) - dd, yc + dd, x(i) + dd, yc + dd, 12, 0, 1)
        Next

        '下寸法
        xl = yc + h + 6
        ' Reads lb(0) to lb(n), so lb needs at least n+1 entries.
        For i = 0 To n
            num_out_22(lb(i), str)
            dx = (x(i) + x(i + 1)) / 2 - 2 * kk
            ' Labels alternate between two rows so that labels on short neighbouring segments are
            ' less likely to overlap.
            If i Mod 2 = 0 Then
                Nprint(g, dx, xl + 8, str, 0)
            Else
                Nprint(g, dx, xl + 1.2 * hh, str, 0)
            End If
            If i > 0 Then
                Nline(g, x(i), xl, x(i), xl + 8, 2, 0, 1)
            End If
        Next
        Nline(g, xc, xl, xc, xl + 8, 2, 0, 1)
        Nline(g, xc + KAC, xl, xc + KAC, xl + 8, 2, 0, 1)
        Nline(g, xc, xl + 8, xc + KAC, xl + 8, 2, 0, 1)

        '左右寸法
        If ml < 0.001 And mr < 0.001 Then Exit Sub

        ' The larger value is drawn 20 units tall and the smaller one is scaled to it. For
        ' example, ml=5 and mr=2 give xl=20 and xls=8.
        If ml > mr Then
            xl = h
            xls = xl * (mr / ml)
        Else
            xls = h
            xl = xls * (ml / mr)
        End If
        str = float_to_int_to_str(ml)
        Nprint(g, xc - (Len(str) + 1) * kk, yc + xl / 2 - hh / 2, str, 0)
        str = float_to_int_to_str(mr)
        Nprint(g, xc + KAC + 4, yc - xls / 2 - hh / 2, str, 0)
        '長い斜線
        Nline(g, xc, yc, xc, yc + xl, 9, 0, 1)
        Nline(g, xc + KAC, yc - xls, xc + KAC, yc, 9, 0, 1)
        Nline(g, xc, yc + xl, xc + KAC, yc - xls, 9, 0, 1)
    End Sub

    Private Sub picShape_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picShape.Paint
        hogo_shape(e.Graphics)
    End Sub
End Class
