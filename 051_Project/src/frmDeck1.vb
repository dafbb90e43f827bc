Option Strict Off
Option Explicit On
Partial Public Class frmDeck1
    Inherits System.Windows.Forms.Form

    Private datf(17) As Single, id As Integer

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub frmDeck1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' Values are copied once at load. Paint uses this snapshot, so later changes to svf1 show
        ' only after reopening.
        For i = 0 To 17 : datf(i) = svf1(i) : Next
        id = svi1(0)

        ' This takes effect because StartPosition is Manual.
        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub

    Private Sub deck_shape(ByRef g As Graphics)
        Dim i As Integer
        Dim s As String, dim_font As Font
        Dim lh As Single, s_height As Single, s_wid As Single
        Dim x As Single, y As Single
        Dim wTotal As Single, hwB As Single, hwD As Single, hwB2 As Single, hht As Single
        Dim t2 As Single
        Dim Distb As Single, A1 As Single
        Dim Deck(9) As Single, Lvl(2) As Single
        'all dimensions are in 1 mm

        Distb = 60       'distance between the vertical line of b3 dim to the left end
        A1 = 70             'location of the start of d dimension from the stringer
        dim_font = New Font("MS UI Gothic", 9)
        ' Converts the font height to drawing units so that text offsets match line coordinates.
        s_height = dim_font.Height / PicScale   'height of the string
        dim_font.Dispose()
        s_wid = s_height / 2
        ' Scales so that datf(1) always draws as 50 units and the full width as 100. For example,
        ' datf(1) = 600 gives wTotal = 12 and hwB = 50. With datf(1) = 0 every scaled value
        ' becomes Infinity or NaN, and no exception is thrown.
        wTotal = 2.0 * datf(1) / 100

        hwD = datf(0) / wTotal
        hwB = datf(1) / wTotal
        hwB2 = datf(2) / wTotal
        hht = datf(3) / wTotal

        ' The offsets sum to Deck(5) = Distb + 2 * hwB, so the profile always spans 60 to 160
        ' whatever the input.
        Deck(0) = Distb        'starting pt for b11 dimension  '' v/line to b3
        Deck(1) = Distb + (hwB - hht) / 2    '___  v/line to left side of flange
        Deck(2) = Deck(1) + hht  ' top right corner of the left flange
        Deck(3) = Deck(2) + hwB - hht  ' top left corner of the right flange
        Deck(4) = Deck(3) + hht  ' v/line to the right of the right flange
        Deck(5) = Deck(4) + (hwB - hht) / 2      'v/line to b1 dimension
        Deck(6) = Deck(1) + (hht - hwB2) / 2    'start of the stiffener
        Deck(7) = Deck(6) + hwB2 '  t2
        Deck(8) = Deck(3) + (hht - hwB2) / 2    't3, end of web stiffener
        Deck(9) = Deck(8) + hwB2              'stringer shape end

        ' Lvl(0) lies datf(10)/wTotal from A1 on the side opposite Lvl(1). When datf(10) is 0 it
        ' coincides with A1.
        Lvl(0) = A1 - 1.0 * datf(10) / wTotal
        Lvl(1) = A1 + hwD

        Nline(g, Deck(0), A1, Deck(1), A1, 0, 0, 1)    '  to left of the 1st vert. line
        Nline(g, Deck(2), A1, Deck(3), A1, 0, 0, 1)
        Nline(g, Deck(4), A1, Deck(5), A1, 0, 0, 1)
        Nline(g, Deck(6), Lvl(1), Deck(7), Lvl(1), 0, 0, 1) ' to left of flange stiffener
        Nline(g, Deck(8), Lvl(1), Deck(9), Lvl(1), 0, 0, 1) 'top of Web stiffener

        Nline(g, Deck(1), A1, Deck(6), Lvl(1), 0, 0, 1)  '' to the left of the inner left stiffener  
        Nline(g, Deck(2), A1, Deck(7), Lvl(1), 0, 0, 1)  ' to the right of the inner left fstiffener
        Nline(g, Deck(3), A1, Deck(8), Lvl(1), 0, 0, 1)
        Nline(g, Deck(4), A1, Deck(9), Lvl(1), 0, 0, 1)

        ' Values at or below 0.001 are treated as absent, so the b3 line and its label are
        ' skipped.
        If datf(10) > 0.001 Then Nline(g, Deck(0), Lvl(0), Deck(5), Lvl(0), 2, 0, 1)  'line b3
        lh = 0
        x = (Deck(0) + Deck(1)) / 2
        t2 = 1.0 * datf(10) / wTotal      ' '__ line for c1
        Nline(g, x + t2, Lvl(0) + lh, x, A1 - lh, 2, 0, 1)
        Nline(g, x + t2 + 2, Lvl(0) + lh, x + 2, A1 - lh, 2, 0, 1)

        x = (Deck(2) + Deck(3)) / 2
        Nline(g, x + t2, Lvl(0) + lh, x, A1 - lh, 2, 0, 1)
        Nline(g, x + t2 + 2, Lvl(0) + lh, x + 2, A1 - lh, 2, 0, 1)

        s = float_to_str(datf(3), 0)    '       '' flange thickness
        Nprint(g, (Deck(3) + Deck(4)) / 2, Lvl(0) - 12 - s_height, s, 0)
        Nline(g, Deck(3), Lvl(0) - 12, Deck(4), Lvl(0) - 12, 9, 0, 1)
        Nline(g, Deck(3), Lvl(0) - 12, Deck(3), Lvl(0) - 4, 9, 0, 1)
        Nline(g, Deck(4), Lvl(0) - 12, Deck(4), Lvl(0) - 4, 9, 0, 1)

        s = float_to_str(datf(1), 0)    '       '' dim b left flange
        Nprint(g, (Deck(1) + Deck(2) + Deck(3) + Deck(4)) / 4 - 2 * s_wid, Lvl(0) - 20 - s_height, s, 0)
        Nline(g, (Deck(1) + Deck(2)) / 2, Lvl(0) - 20, (Deck(3) + Deck(4)) / 2, Lvl(0) - 20, 9, 0, 1)
        Nline(g, (Deck(1) + Deck(2)) / 2, Lvl(0) - 20, (Deck(1) + Deck(2)) / 2, Lvl(0) - 4, 9, 0, 1)
        Nline(g, (Deck(3) + Deck(4)) / 2, Lvl(0) - 20, (Deck(3) + Deck(4)) / 2, Lvl(0) - 4, 9, 0, 1)

        s = float_to_str(datf(2), 0)    '       '' dim b' stiffener
        Nprint(g, (Deck(8) + Deck(9)) / 2 - 2 * s_wid, Lvl(1) + 12, s, 0)
        Nline(g, Deck(8), Lvl(1) + 12, Deck(9), Lvl(1) + 12, 9, 0, 1)
        Nline(g, Deck(8), Lvl(1) + 4, Deck(8), Lvl(1) + 12, 9, 0, 1)
        Nline(g, Deck(9), Lvl(1) + 4, Deck(9), Lvl(1) + 12, 9, 0, 1)

        If datf(10) > 0.001 Then
            s = float_to_str(datf(10), 0)
            Nprint(g, Deck(5) + 12, (Lvl(0) + A1) / 2 - s_height / 2.0, s, 0)
        End If

        s = float_to_str(datf(0), 0)    '       '' dim c stem
        Nprint(g, Deck(5) + 12, (A1 + Lvl(1)) / 2 - s_height / 2.0, s, 0)

        s = float_to_str(datf(4), 0)    '       '' dim d1 t
        s = "(t = " & s & ")"
        Nprint(g, Deck(5), Lvl(1) + 12, s, 0)

        Nline(g, Deck(5) + 4, Lvl(0), Deck(5) + 12, Lvl(0), 9, 0, 1)  'end of dim lines
        Nline(g, Deck(5) + 4, A1, Deck(5) + 12, A1, 9, 0, 1)
        Nline(g, Deck(5) + 4, Lvl(1), Deck(5) + 12, Lvl(1), 9, 0, 1)

        Nline(g, Deck(5) + 12, Lvl(0), Deck(5) + 12, Lvl(1), 9, 0, 1)

        ' The flat width is drawn only when id is 1 and a positive datf(17) is given.
        If id = 1 And datf(17) > 0.001 Then
            y = Lvl(0) + datf(17) / wTotal
            'print the dimension with some line
            For i = 0 To 1
                ' i = 0 and i = 1 give the centres of the left and right flanges.
                x = (Deck(2 * i + 1) + Deck(2 * i + 2)) / 2
                Ncircle(g, x, y, 2, 12)      'v line for flat width of left flange
            Next
            s = float_to_str(datf(17), 0)    '       '' flat with of flangevdim v
            ' s_wid stands in for a character width. Shifting by Len(s)+1 of them puts the text
            ' just left of the dimension line at Distb - 12.
            Nprint(g, Distb - 12 - (Len(s) + 1) * s_wid, (Lvl(0) + y) / 2 - s_height / 2.0, s, 0)
            Nline(g, Distb - 12, Lvl(0), Distb - 4, Lvl(0), 9, 0, 1)
            Nline(g, Distb - 12, y, Distb - 4, y, 9, 0, 1)
            Nline(g, Distb - 12, Lvl(0), Distb - 12, y, 9, 0, 1)
        End If
    End Sub

    Private Sub picShape_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picShape.Paint
        deck_shape(e.Graphics)
    End Sub

End Class
