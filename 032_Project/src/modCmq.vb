' Keeps a catalogue of beam load types and turns a type number plus a small parameter array into
' diagrams, end values and XML. ext_def_cmq must run first, because it fills the tables (load_def,
' dis_inp1/dis_inp2, cmq_name, cmq_list) that the drawing, calculation and XML routines index
' into. cmq_calc clears the shared c0 array and then adds into it through the ltyp_ helpers, whose
' formula choices depend on the module-wide m0_flg and q0_flag. delt_100 builds the shared delta
' the same way through the dtyp_ helpers. The c_shape_ routines draw on screen and the pr_shape_
' routines draw for print; both place text with the character sizes chrxg/chryg that each drawing
' call sets first. PutCmqData writes one load as XML elements, and GetCmqData/GetCmqDataName read
' it back, matching parameters by their display names.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Module modCmq
    ''' <summary>
    ''' Tolerance below which a length, a load value or a parameter sum counts as zero. It guards
    ''' the range checks of the ltyp_ and dtyp_ helpers, skips absent optional loads and dimensions,
    ''' and drops point loads that sit at an end in dtyp_50.
    ''' </summary>
    Const EPS As Single = 0.001
    ''' <summary>
    ''' Smaller threshold, used only in ltyp_00 to decide whether the rectangular part (the lesser
    ''' end intensity) or the leftover triangular part of a load is large enough to add.
    ''' </summary>
    Const EPP As Single = 0.0001
    ''' <summary>
    ''' Base drawn length of the member in pr_shape_r and pr_shape_r1, which shrink it when a load
    ''' ordinate is large; the screen routines start from fixed 70 or 50 instead. Because it is
    ''' public, a change made elsewhere rescales every printed diagram.
    ''' </summary>
    Public l_g As Single = 70 '始端、終端の節点間寸法
    ''' <summary>
    ''' Only indices 1 to 5 ever receive values. cmq_calc clears all six before each calculation and
    ''' the ltyp_ helpers add into them, so the pieces of one load type combine by summation.
    ''' </summary>
    Public c0(5) As Single 'CMQ（始端１，終端２，中央３，始端反力４、終端反力５）

    ''' <summary>
    ''' When 1, the ltyp_ helpers add to c0(3) with an alternate set of expressions; any other value
    ''' makes them use the value at al / 2. cmq_calc saves it, forces it to 0 for several types and
    ''' restores it before returning.
    ''' </summary>
    Public m0_flg As Integer
    ''' <summary>
    ''' Zero makes the helpers split each load between c0(4) and c0(5) in proportion to its lever
    ''' arms to the far ends; other values switch to alternate expressions in the load position.
    ''' Point loads and rectangles test for zero, the triangular part in ltyp_00 tests for a
    ''' positive value.
    ''' </summary>
    Public q0_flag As Integer
    Public cmq_load As Integer '荷重の番号
    Public cmq_style As Integer 'CMQテーブル形式 0---3連、 1---4連

    ''' <summary>
    ''' Highest type index. cmq_name and cmq_list run from 0 to this value, and GetCmqData rejects
    ''' larger IDs. load_def has one row more, and ext_def_cmq fills row 21 to match case 21 of
    ''' cmq_calc and delt_100.
    ''' </summary>
    Public Const MAX_CMQ_TYPE As Integer = 20
    ''' <summary>
    ''' Types above this (17 to 20) are drawn by c_shape_r and pr_shape_r with a base length of 50
    ''' and a height limit of the full span instead of half. These types also get an extra bar at
    ''' the left end of the member.
    ''' </summary>
    Public Const MAX_CMQ_NORMAL As Integer = 16
    'Param(5)
    Public load_def(MAX_CMQ_TYPE + 1, 5) As Integer

    ''' <summary>
    ''' Display names by type index, with index 0 as the empty choice. PutCmqData writes the name of
    ''' the given index as the text of the LoadName element.
    ''' </summary>
    Public cmq_name(MAX_CMQ_TYPE) As String

    Public dis_inp1(9) As String '入力項目名
    Public dis_inp2(9) As String '単位
    ''' <summary>
    ''' Two-digit type codes by index, filled in ext_def_cmq. GetCmqData returns these codes, and
    ''' get_cmq_index turns a code back into an index.
    ''' </summary>
    Public cmq_list(MAX_CMQ_TYPE) As Integer
    Public cmq_sel As Integer
    ''' <summary>
    ''' Sum built by delt_100 through the dtyp_ helpers. delt_100 resets it to 0 first, so it holds
    ''' the result of the latest call only.
    ''' </summary>
    Public delta As Single

    ''' <summary>
    ''' Fills every lookup table of the module and reads the table layout setting. It must run
    ''' before any drawing, XML output or input, because those routines index load_def,
    ''' dis_inp1/dis_inp2, cmq_name and cmq_list and would otherwise find zeros and Nothing.
    ''' </summary>
    Public Sub ext_def_cmq()
        Dim i, j, k As Integer

        ' Each load_def row is one type. Column 0 holds how many parameters the type takes, and
        ' columns 1 onward hold, in order, the dis_inp1/dis_inp2 index of each parameter, so
        ' Param(i) of that type is named dis_inp1(load_def(type, i)). Row 4, for example, has four
        ' parameters named A, B, P1 and P2. Rows 0 and 21 set only column 2, so their column 1
        ' keeps its default 0, which names L.
        load_def(0, 0) = 2 : load_def(0, 2) = 8
        load_def(1, 0) = 1 : load_def(1, 1) = 6
        load_def(2, 0) = 1 : load_def(2, 1) = 6
        load_def(3, 0) = 2 : load_def(3, 1) = 6 : load_def(3, 2) = 9
        load_def(4, 0) = 4 : load_def(4, 1) = 1 : load_def(4, 2) = 2 : load_def(4, 3) = 6 : load_def(4, 4) = 7

        load_def(5, 0) = 2 : load_def(5, 1) = 1 : load_def(5, 2) = 5
        load_def(6, 0) = 3 : load_def(6, 1) = 1 : load_def(6, 2) = 2 : load_def(6, 3) = 5
        load_def(7, 0) = 5 : load_def(7, 1) = 1 : load_def(7, 2) = 2 : load_def(7, 3) = 3 : load_def(7, 4) = 4 : load_def(7, 5) = 5
        load_def(8, 0) = 1 : load_def(8, 1) = 5
        load_def(9, 0) = 3 : load_def(9, 1) = 1 : load_def(9, 2) = 2 : load_def(9, 3) = 5
        load_def(10, 0) = 5 : load_def(10, 1) = 1 : load_def(10, 2) = 2 : load_def(10, 3) = 3 : load_def(10, 4) = 4 : load_def(10, 5) = 5
        load_def(11, 0) = 2 : load_def(11, 1) = 1 : load_def(11, 2) = 5
        load_def(12, 0) = 5 : load_def(12, 1) = 1 : load_def(12, 2) = 2 : load_def(12, 3) = 3 : load_def(12, 4) = 4 : load_def(12, 5) = 5
        load_def(13, 0) = 2 : load_def(13, 1) = 1 : load_def(13, 2) = 5
        load_def(14, 0) = 3 : load_def(14, 1) = 1 : load_def(14, 2) = 2 : load_def(14, 3) = 5
        load_def(15, 0) = 2 : load_def(15, 1) = 1 : load_def(15, 2) = 5
        load_def(16, 0) = 4 : load_def(16, 1) = 1 : load_def(16, 2) = 2 : load_def(16, 3) = 3 : load_def(16, 4) = 5
        load_def(17, 0) = 2 : load_def(17, 1) = 1 : load_def(17, 2) = 5 : load_def(18, 0) = 1 : load_def(18, 1) = 6
        load_def(19, 0) = 2 : load_def(19, 1) = 1 : load_def(19, 2) = 6
        load_def(20, 0) = 2 : load_def(20, 1) = 1 : load_def(20, 2) = 5
        load_def(21, 0) = 2 : load_def(21, 2) = 8
        ' These names are also the Name attribute that PutCmqData writes for each parameter, and
        ' GetCmqData finds a parameter's slot by comparing against them. Renaming one makes
        ' previously written files read that parameter as 0.
        dis_inp1(0) = "L" : dis_inp1(1) = "A" : dis_inp1(2) = "B" : dis_inp1(3) = "C" : dis_inp1(4) = "D"
        dis_inp1(5) = "w" : dis_inp1(6) = "P1" : dis_inp1(7) = "P2" : dis_inp1(8) = "w0" : dis_inp1(9) = "n"

        dis_inp2(0) = "m" : dis_inp2(1) = "m" : dis_inp2(2) = "m" : dis_inp2(3) = "m" : dis_inp2(4) = "m"
        ' PutCmqData picks the number format from these units: parameters in m go through
        ' num_out_32 and the others through num_out_41. The parameter named n, the load count of
        ' type 3, is written as an integer.
        dis_inp2(5) = "kN/m2" : dis_inp2(6) = "kN" : dis_inp2(7) = "kN" : dis_inp2(8) = "kN/m" : dis_inp2(9) = " "

        cmq_name(0) = "なし"
        cmq_name(1) = "集中荷重-1" : cmq_name(2) = "集中荷重-2" : cmq_name(3) = "集中荷重-3" : cmq_name(4) = "集中荷重-4"
        cmq_name(5) = "分布荷重-1" : cmq_name(6) = "分布荷重-2" : cmq_name(7) = "分布荷重-3"
        cmq_name(8) = "三角形荷重-1" : cmq_name(9) = "三角形荷重-2" : cmq_name(10) = "三角形荷重-3"
        cmq_name(11) = "台形荷重-1" : cmq_name(12) = "台形荷重-2"
        cmq_name(13) = "床組荷重-1" : cmq_name(14) = "床組荷重-2" : cmq_name(15) = "床組荷重-3" : cmq_name(16) = "床組荷重-4"
        cmq_name(17) = "片持梁-1" : cmq_name(18) = "片持梁-2" : cmq_name(19) = "片持梁-3" : cmq_name(20) = "片持梁-4"

        ' Index k from 1 to 20 receives 10 * i + j for i from 1 to 5 and j from 1 to 4, giving 11
        ' to 14, then 21 to 24, and so on up to 51 to 54. Index 7, for example, holds 23 (i = 2, j
        ' = 3), and index 0 holds 0 for the empty choice.
        cmq_list(0) = 0 : k = 0
        i = 1
        Do While i <= 5
            j = 1
            Do While j <= 4
                k = k + 1 : cmq_list(k) = 10 * i + j : j = j + 1
            Loop
            i = i + 1
        Loop
        Try
            Dim regkey As RegistryKey
            ' The setting falls back to 0 whenever it cannot be read. OpenSubKey returns Nothing
            ' for a missing key, so the GetValue call throws, and a non-numeric value fails the
            ' implicit conversion allowed by Option Strict Off; both land in the Catch. A key
            ' present without the value yields the default 0 passed to GetValue.
            regkey = Registry.CurrentUser.OpenSubKey("Software\Structure\RCS7\Startup3", True)
            cmq_style = regkey.GetValue("CmqStyle", 0)
            regkey.Close()
        Catch
            cmq_style = 0
        End Try
        ' No selection yet; -1 lies outside the index range 0 to 20.
        cmq_sel = -1
    End Sub
    ''' <summary>
    ''' Inverse of the cmq_list table, found by linear search. It returns the index whose code
    ''' equals num, 0 for num 0, and -1 when nothing matches; for example 23 gives 7, and 15 gives
    ''' -1 because no code ends in 5.
    ''' </summary>
    Public Function get_cmq_index(num As Integer) As Integer
        Dim i As Integer
        get_cmq_index = -1
        If num = 0 Then
            get_cmq_index = 0
        Else
            For i = 1 To MAX_CMQ_TYPE
                If cmq_list(i) = num Then
                    get_cmq_index = i
                    Exit For
                End If
            Next
        End If

    End Function
    ''' <summary>
    ''' Width and height of one character in drawing units, shared by the c_ and pr_ helpers for
    ''' placing text. Each c_shape_ and pr_shape_ routine sets them from its own font before calling
    ''' any helper, so a helper used on its own gets whatever the last drawing left.
    ''' </summary>
    Private chrxg, chryg As Single
    ''' <summary>
    ''' Draws the diagram of load type nLoad (1 to 20) on a horizontal member starting at (35, 90);
    ''' y grows downward, so loads are drawn above the line at smaller y. parf(0) is the span and
    ''' parf(1) onward are the parameters in load_def order, and lengths become drawing units
    ''' through wn / parf(0). Types outside 1 to 20 draw no load.
    ''' </summary>
    Public Sub c_shape_r(ByRef g As Graphics, nLoad As Integer, parf() As Single)
        Dim y, w, h, wh As Single
        Dim a As Single
        Dim i As Integer
        Dim idiv As Integer
        Dim wm, wn As Single
        Dim D0 As Single
        Dim str1 As String
        Dim x0 As Single
        Dim pp_font As System.Drawing.Font

        x0 = 35 : y = 90
        ' The font exists only to measure its height, so it is disposed right after. Dividing by
        ' PicScale brings that height into the units of these drawing coordinates, and a character
        ' is taken as half as wide as it is tall.
        pp_font = New Font("MS UI Gothic", 8)
        chryg = pp_font.Height / PicScale : chrxg = chryg / 2
        pp_font.Dispose()
        ' wm is the parameter drawn as a height for the type; for types 6, 7 and 12 it is the
        ' larger of the two end values. Types drawn only with arrows or fixed shapes keep 0, so
        ' their drawn length is never reduced.
        Select Case nLoad
            Case 5, 13, 15, 17, 20
                wm = parf(1)
            Case 6
                If parf(1) > parf(2) Then wm = parf(1) Else wm = parf(2)
            Case 7, 12
                If parf(3) > parf(4) Then wm = parf(3) Else wm = parf(4)
            Case 9, 14
                wm = parf(2)
            Case 10
                wm = parf(4)
            Case 16
                wm = parf(3)
            Case Else
                wm = 0
        End Select
        ' wn is the drawn length of the member. Normal types start at 70 and shrink so the drawn
        ' height wm * wn / parf(0) never exceeds 35. For example, with parf(0) = 6 and wm = 4, wn
        ' becomes 70 * 3 / 4 = 52.5 and the height is 52.5 * 4 / 6 = 35. Types above
        ' MAX_CMQ_NORMAL start at 50 and are limited to a height of 50.
        If nLoad <= MAX_CMQ_NORMAL Then
            wn = 70 : If wm > parf(0) / 2 Then wn = wn * (parf(0) / 2 / wm)
        Else
            wn = 50 : If wm > parf(0) Then wn = wn * (parf(0) / wm)
        End If

        ' Every case maps lengths as wn * value / parf(0) and prints the raw value through
        ' c_printf. A parf(0) of 0 gives non-finite coordinates, because Single division does not
        ' throw.
        Select Case nLoad
            Case 1
                c_printf(str1, parf(1))
                c_arrow(g, x0 + wn / 2, y, str1)
                str1 = "L/2"
                c_scale(g, 1, x0, y, x0 + wn / 2, y, str1)
            Case 2
                a = wn / 3
                c_printf(str1, parf(1))
                c_arrow(g, x0 + a, y, "")
                c_arrow(g, x0 + a + a, y, str1)
                str1 = "L/3"
                c_scale(g, 1, x0, y, x0 + a, y, str1)
                c_scale(g, 1, x0 + a, y, x0 + a + a, y, "")
            Case 3
                ' The Single count becomes an Integer by rounding under Option Strict Off (2.5
                ' becomes 2). Zero or a negative count falls back to 3.
                idiv = parf(2)
                If idiv <= 0 Then idiv = 3
                D0 = parf(0) / (idiv + 1)
                c_printf(str1, parf(1))
                For i = 1 To idiv
                    ' Arrow i sits at wn * i / (idiv + 1). With idiv = 3 the arrows fall at a
                    ' quarter, a half and three quarters of the member, and only the last one
                    ' carries the load value.
                    a = (wn * (i * D0 / parf(0)))
                    If i < idiv Then
                        c_arrow(g, x0 + a, y, "")
                    Else
                        c_arrow(g, x0 + a, y, str1)
                    End If
                Next
                ' Only the first dimension segment is labelled, with the spacing written as a
                ' fraction of L such as L/4; the other segments are drawn without text.
                str1 = "L/" & (idiv + 1)
                For i = 1 To idiv
                    a = (wn * ((i - 1) * D0 / parf(0)))
                    w = (wn * (i * D0 / parf(0)))
                    If i = 1 Then
                        c_scale(g, 1, x0 + a, y, x0 + w, y, str1)
                    Else
                        c_scale(g, 1, x0 + a, y, x0 + w, y, "")
                    End If
                Next
            ' The first load P1 (parf(3)) sits A from the left end and the second, P2 (parf(4)), a
            ' further B along. The second arrow and its dimension appear only when P2 is not zero.
            Case 4
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                c_printf(str1, parf(3))
                c_arrow(g, x0 + a, y, str1)

                c_printf(str1, parf(1))
                c_scale(g, 1, x0, y, x0 + a, y, str1)

                If Math.Abs(parf(4)) > EPS Then
                    c_printf(str1, parf(4))
                    c_arrow(g, x0 + a + w, y, str1)
                    c_printf(str1, parf(2)) : c_scale(g, 1, x0 + a, y, x0 + a + w, y, str1)
                End If
            ' The rectangle's height is parameter A (parf(1)) in span units. The load value w is
            ' printed at its middle, and the height is dimensioned on the left.
            Case 5
                a = (wn * (parf(1) / parf(0)))
                c_printf(str1, parf(2))
                c_dispw(g, x0 + wn / 2, y - a / 2, str1)
                Nline(g, x0, y, x0, y - a, 0, 0, 1)
                Nline(g, x0, y - a, x0 + wn, y - a, 0, 0, 1)
                Nline(g, x0 + wn, y, x0 + wn, y - a, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 2, x0, y, x0, y - a, str1)
            ' The top slopes from height parf(1) at the left to parf(2) at the right. An end gets
            ' a dimension only when its value is above EPS, so a triangular shape shows no zero
            ' label.
            Case 6
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                c_printf(str1, parf(3))
                c_dispw(g, x0 + wn / 2, y - a / 2, str1)
                Nline(g, x0, y, x0, y - a, 0, 0, 1)
                Nline(g, x0 + wn, y - w, x0, y - a, 0, 0, 1)
                Nline(g, x0 + wn, y, x0 + wn, y - w, 0, 0, 1)
                If parf(1) > EPS Then c_printf(str1, parf(1)) : c_scale(g, 2, x0, y, x0, y - a, str1)
                If parf(2) > EPS Then c_printf(str1, parf(2)) : c_scale(g, 3, x0 + wn, y, x0 + wn, y - w, str1)
            ' The shape starts A from the left, runs B long, and has end heights C and D (parf(3),
            ' parf(4)). Its right height dimension is still placed at the member's right end, not
            ' at the shape's right edge.
            Case 7
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                h = (wn * (parf(3) / parf(0)))
                wh = (wn * (parf(4) / parf(0)))
                c_printf(str1, parf(5))
                c_dispw(g, x0 + a + w / 2, y - h / 2, str1)
                Nline(g, x0 + a, y, x0 + a, y - h, 0, 0, 1)
                Nline(g, x0 + a + w, y - wh, x0 + a, y - h, 0, 0, 1)
                Nline(g, x0 + a + w, y, x0 + a + w, y - wh, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 1, x0, y, x0 + a, y, str1)
                c_printf(str1, parf(2))
                c_scale(g, 1, x0 + a, y, x0 + a + w, y, str1)
                If (parf(3) > EPS) Then c_printf(str1, parf(3)) : c_scale(g, 2, x0, y, x0, y - h, str1)
                If parf(4) > EPS Then c_printf(str1, parf(4)) : c_scale(g, 3, x0 + wn, y, x0 + wn, y - wh, str1)
            ' Fixed triangle with its apex at midspan and a height of wn / 2, regardless of the
            ' value. The value is printed slightly below the middle of the triangle's height.
            Case 8
                c_printf(str1, parf(1))
                c_dispw(g, x0 + wn / 2, y - wn / 4 + 4, str1)
                Nline(g, x0 + wn / 2, y - wn / 2, x0, y, 0, 0, 1)
                Nline(g, x0 + wn / 2, y - wn / 2, x0 + wn, y, 0, 0, 1)
                str1 = "L/2"
                c_scale(g, 1, x0, y, x0 + wn / 2, y, str1)
                c_scale(g, 2, x0, y, x0, y - wn / 2, str1)
            ' The apex lies A (parf(1)) from the left at height B (parf(2)). The label is lowered
            ' by half a character so it sits inside the triangle.
            Case 9
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                c_printf(str1, parf(3))
                c_dispw(g, x0 + wn / 2, y - w / 2 + chryg / 2, str1)
                Nline(g, x0 + a, y - w, x0, y, 0, 0, 1)
                Nline(g, x0 + a, y - w, x0 + wn, y, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 1, x0, y, x0 + a, y, str1)
                c_printf(str1, parf(2))
                c_scale(g, 2, x0, y, x0, y - w, str1)
            ' The triangle runs from A to A + B + C, with its apex B into it at height D
            ' (parf(4)). The three horizontal dimensions chain A, B and C.
            Case 10
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                h = (wn * (parf(3) / parf(0)))
                wh = (wn * (parf(4) / parf(0)))
                c_printf(str1, parf(5))
                c_dispw(g, x0 + a + w, y - wh / 2 + chryg / 2, str1)
                Nline(g, x0 + a + w, y - wh, x0 + a, y, 0, 0, 1)
                Nline(g, x0 + a + w, y - wh, x0 + a + w + h, y, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 1, x0, y, x0 + a, y, str1)
                c_printf(str1, parf(2))
                c_scale(g, 1, x0 + a, y, x0 + a + w, y, str1)
                c_printf(str1, parf(3))
                c_scale(g, 1, x0 + a + w, y, x0 + a + w + h, y, str1)
                c_printf(str1, parf(4))
                c_scale(g, 2, x0, y, x0, y - wh, str1)
            ' Both the ramp width and the height come from parf(1), so the sloped ends rise at
            ' equal horizontal and vertical offsets.
            Case 11
                a = (wn * (parf(1) / parf(0)))
                c_printf(str1, parf(2))
                c_dispw(g, x0 + wn / 2, y - a / 2, str1)
                Nline(g, x0 + a, y - a, x0, y, 0, 0, 1)
                Nline(g, x0 + a, y - a, x0 + wn - a, y - a, 0, 0, 1)
                Nline(g, x0 + wn - a, y - a, x0 + wn, y, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 1, x0, y, x0 + a, y, str1)
                c_scale(g, 2, x0, y, x0, y - a, str1)
            ' A ramp of width A rises at the left to height C and a ramp of width B rises at the
            ' right to height D; a straight top joins them.
            Case 12
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                h = (wn * (parf(3) / parf(0)))
                wh = (wn * (parf(4) / parf(0)))
                c_printf(str1, parf(5))
                c_dispw(g, x0 + wn / 2, y - h / 2, str1)
                Nline(g, x0, y, x0 + a, y - h, 0, 0, 1)
                Nline(g, x0 + wn - w, y - wh, x0 + a, y - h, 0, 0, 1)
                Nline(g, x0 + wn - w, y - wh, x0 + wn, y, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 1, x0, y, x0 + a, y, str1)
                c_printf(str1, parf(2))
                c_scale(g, 1, x0 + wn - w, y, x0 + wn, y, str1)
                c_printf(str1, parf(3))
                c_scale(g, 2, x0, y, x0, y - h, str1)
                c_printf(str1, parf(4))
                c_scale(g, 3, x0 + wn, y, x0 + wn, y - wh, str1)
            ' w is reused as a quarter of the drawn length. The outline has height a, its
            ' diagonals meet at the middle, and L/2 is dimensioned.
            Case 13
                a = (wn * (parf(1) / parf(0))) : w = (wn / 4)
                c_printf(str1, parf(2))
                c_dispw(g, x0 + wn / 2, y - a / 2, str1)
                Nline(g, x0 + w, y - w, x0, y, 0, 0, 1)
                Nline(g, x0 + w, y - w, x0 + w, y - a, 0, 0, 1)
                Nline(g, x0 + w, y - a, x0 + wn - w, y - a, 0, 0, 1)
                Nline(g, x0 + wn - w, y - a, x0 + wn - w, y - w, 0, 0, 1)
                Nline(g, x0 + wn - w, y - w, x0 + wn, y, 0, 0, 1)
                Nline(g, x0 + w, y - w, x0 + w * 2, y, 0, 0, 1)
                Nline(g, x0 + wn - w, y - w, x0 + w * 2, y, 0, 0, 1)
                str1 = "L/2"
                c_scale(g, 1, x0, y, x0 + wn / 2, y, str1)
                c_printf(str1, parf(1)) : c_scale(g, 2, x0, y, x0, y - a, str1)
            Case 14
                ' h is reused as the drawn length to the right of A, so the two halves of the
                ' outline are sized A and L - A rather than fixed quarters.
                a = (wn * (parf(1) / parf(0))) : w = (wn * (parf(2) / parf(0))) : h = wn - a
                c_printf(str1, parf(3))
                c_dispw(g, x0 + wn / 2, y - w / 2, str1)
                Nline(g, x0 + a / 2, y - a / 2, x0, y, 0, 0, 1)
                Nline(g, x0 + a / 2, y - a / 2, x0 + a / 2, y - w, 0, 0, 1)
                Nline(g, x0 + a / 2, y - w, x0 + wn - h / 2, y - w, 0, 0, 1)
                Nline(g, x0 + wn - h / 2, y - w, x0 + wn - h / 2, y - h / 2, 0, 0, 1)
                Nline(g, x0 + wn - h / 2, y - h / 2, x0 + wn, y, 0, 0, 1)
                Nline(g, x0 + a / 2, y - a / 2, x0 + a, y, 0, 0, 1)
                Nline(g, x0 + wn - h / 2, y - h / 2, x0 + a, y, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 1, x0, y, x0 + a, y, str1)
                c_printf(str1, parf(2))
                c_scale(g, 2, x0, y, x0, y - w, str1)
            Case 15
                ' w is a sixth of the drawn length, so nodes sit at the sixths and diagonals meet
                ' at the thirds. Only the first L/3 is dimensioned.
                a = (wn * (parf(1) / parf(0))) : w = (wn / 6)
                c_printf(str1, parf(2))
                c_dispw(g, x0 + wn / 2, y - a / 2, str1)
                Nline(g, x0 + w, y - w, x0, y, 0, 0, 1)
                Nline(g, x0 + w, y - w, x0 + w, y - a, 0, 0, 1)
                Nline(g, x0 + w, y - a, x0 + 5 * w, y - a, 0, 0, 1)
                Nline(g, x0 + 5 * w, y - a, x0 + 5 * w, y - w, 0, 0, 1)
                Nline(g, x0 + 5 * w, y - w, x0 + 6 * w, y, 0, 0, 1)
                Nline(g, x0 + w, y - w, x0 + 2 * w, y, 0, 0, 1)
                Nline(g, x0 + 3 * w, y - w, x0 + 4 * w, y, 0, 0, 1)
                Nline(g, x0 + 3 * w, y - w, x0 + 2 * w, y, 0, 0, 1)
                Nline(g, x0 + 5 * w, y - w, x0 + 4 * w, y, 0, 0, 1)
                Nline(g, x0 + 3 * w, y - w, x0 + 3 * w, y - a, 0, 0, 1)
                str1 = "L/3"
                c_scale(g, 1, x0, y, x0 + wn / 3, y, str1)
                c_printf(str1, parf(1))
                c_scale(g, 2, x0, y, x0, y - a, str1)
            Case 16
                Dim w1 As Single
                ' w1 is the drawn remainder L - A - B, so the three panels have widths A, B and
                ' that remainder. Each panel's corner height is half its width.
                a = (wn * (parf(1) / parf(0))) : w = (wn * (parf(2) / parf(0))) : h = (wn * (parf(3) / parf(0))) : w1 = wn - a - w
                c_printf(str1, parf(4))
                c_dispw(g, x0 + wn / 2, y - h / 2, str1)
                Nline(g, x0 + a / 2, y - a / 2, x0, y, 0, 0, 1)
                Nline(g, x0 + a / 2, y - a / 2, x0 + a / 2, y - h, 0, 0, 1)
                Nline(g, x0 + a / 2, y - h, x0 + wn - w1 / 2, y - h, 0, 0, 1)
                Nline(g, x0 + wn - w1 / 2, y - h, x0 + wn - w1 / 2, y - w1 / 2, 0, 0, 1)
                Nline(g, x0 + wn - w1 / 2, y - w1 / 2, x0 + wn, y, 0, 0, 1)
                Nline(g, x0 + a / 2, y - a / 2, x0 + a, y, 0, 0, 1)
                Nline(g, x0 + a + w / 2, y - w / 2, x0 + a, y, 0, 0, 1)
                Nline(g, x0 + a + w / 2, y - w / 2, x0 + a + w, y, 0, 0, 1)
                Nline(g, x0 + wn - w1 / 2, y - w1 / 2, x0 + a + w, y, 0, 0, 1)
                Nline(g, x0 + a + w / 2, y - w / 2, x0 + a + w / 2, y - h, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 1, x0, y, x0 + a, y, str1)
                c_printf(str1, parf(2))
                c_scale(g, 1, x0 + a, y, x0 + a + w, y, str1)
                c_printf(str1, parf(3))
                c_scale(g, 2, x0, y, x0, y - h, str1)
            ' A rectangle of height A covers the whole member and is dimensioned at the right end.
            Case 17
                a = (wn * (parf(1) / parf(0)))
                c_printf(str1, parf(2))
                c_dispw(g, x0 + wn / 2, y - a / 2, str1)
                Nline(g, x0, y - a, x0, y, 0, 0, 1)
                Nline(g, x0 + wn, y - a, x0 + wn, y, 0, 0, 1)
                Nline(g, x0, y - a, x0 + wn, y - a, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 3, x0 + wn, y, x0 + wn, y - a, str1)
            ' A single arrow sits at the right end of the member.
            Case 18
                c_printf(str1, parf(1))
                c_arrow(g, x0 + wn, y, str1)
            ' An arrow stands A from the left end, and A is dimensioned.
            Case 19
                a = (wn * (parf(1) / parf(0)))
                c_printf(str1, parf(2))
                c_arrow(g, x0 + a, y, str1)

                c_printf(str1, parf(1))
                c_scale(g, 1, x0, y, x0 + a, y, str1)
            ' A triangle of fixed height wn / 2 spans the member, and a rectangle of height A
            ' covers its right half.
            Case 20
                a = (wn * (parf(1) / parf(0)))
                c_printf(str1, parf(2))
                c_dispw(g, x0 + wn / 2, y - wn / 4, str1)
                Nline(g, x0 + wn / 2, y - wn / 2, x0, y, 0, 0, 1)
                Nline(g, x0 + wn / 2, y - wn / 2, x0 + wn, y, 0, 0, 1)
                Nline(g, x0 + wn / 2, y - wn / 2, x0 + wn / 2, y - a, 0, 0, 1)
                Nline(g, x0 + wn / 2, y - a, x0 + wn, y - a, 0, 0, 1)
                Nline(g, x0 + wn, y - a, x0 + wn, y, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 3, x0 + wn, y, x0 + wn, y - a, str1)
        End Select
        ' The member is drawn after the loads, with style 2, so it lies over their bottom edges.
        Nline(g, x0, y, x0 + wn, y, 0, 0, 2)
        ' Types above MAX_CMQ_NORMAL get a short vertical bar through the left end, 8 units each
        ' way.
        If nLoad > MAX_CMQ_NORMAL Then
            Nline(g, x0, y - 8, x0, y + 8, 0, 0, 2)
        End If
    End Sub

    ''' <summary>
    ''' Vertical counterpart of c_shape_r. The member runs down from (70, 40), loads extend to its
    ''' left, and positions measured from the span start count up from the bottom end at y + wn.
    ''' Only types 1 to 16 draw a load.
    ''' </summary>
    Public Sub c_shape_r1(ByRef g As Graphics, nLoad As Integer, parf() As Single)
        Dim y, w, h, wh, xofs As Single
        Dim a As Single
        Dim i As Integer
        Dim idiv As Integer
        Dim wm, wn As Single
        Dim D0 As Single
        Dim str1 As String
        Dim x0 As Single
        Dim pp_font As System.Drawing.Font
        Dim nOpt As Integer

        x0 = 70 : y = 40
        pp_font = New Font("MS UI Gothic", 8)
        chryg = pp_font.Height / PicScale : chrxg = chryg / 2
        pp_font.Dispose()
        Select Case nLoad
            Case 5, 13, 15
                wm = parf(1)
            Case 6
                If parf(1) > parf(2) Then wm = parf(1) Else wm = parf(2)
            Case 7, 12
                If parf(3) > parf(4) Then wm = parf(3) Else wm = parf(4)
            Case 9, 14
                wm = parf(2)
            Case 10
                wm = parf(4)
            Case 16
                wm = parf(3)
            Case Else
                wm = 0
        End Select
        ' Unlike c_shape_r, the height limit is the whole span for every type. wn stays 70 unless
        ' wm > parf(0), in which case the drawn width wm * wn / parf(0) becomes exactly 70.
        wn = 70 : If wm > parf(0) Then wn = wn * (parf(0) / wm)
        ' nOpt = 1 makes c_arrow draw horizontal arrows that point at the member from the left.
        nOpt = 1
        ' Labels of distributed loads are centred three character widths to the left of the
        ' member.
        xofs = 3 * chrxg
        Select Case nLoad
            Case 1
                c_printf(str1, parf(1))
                c_arrow(g, x0, y + wn / 2, str1, nOpt)
                str1 = "L/2"
                c_scale(g, 3, x0, y + wn / 2, x0, y + wn, str1)
            Case 2
                a = wn / 3 : c_printf(str1, parf(1))
                c_arrow(g, x0, y + a, str1, nOpt)
                c_arrow(g, x0, y + a + a, "", nOpt)
                str1 = "L/3"
                c_scale(g, 3, x0, y + a, x0, y + a + a, str1)
                c_scale(g, 3, x0, y + a + a, x0, y + wn, "")
            ' Here the first arrow, the one nearest the top, carries the value, the reverse of
            ' c_shape_r.
            Case 3
                idiv = parf(2) : If idiv <= 0 Then idiv = 3
                D0 = parf(0) / (idiv + 1)
                c_printf(str1, parf(1))
                For i = 1 To idiv
                    a = (wn * (i * D0 / parf(0)))
                    If i = 1 Then
                        c_arrow(g, x0, y + a, str1, nOpt)
                    Else
                        c_arrow(g, x0, y + a, "", nOpt)
                    End If
                Next
                str1 = "L/" & (idiv + 1)
                For i = 1 To idiv
                    a = (wn * ((i - 1) * D0 / parf(0)))
                    w = (wn * (i * D0 / parf(0)))
                    If i = 1 Then
                        c_scale(g, 3, x0, y + a, x0, y + w, str1)
                    Else
                        c_scale(g, 3, x0, y + a, x0, y + w, "")
                    End If
                Next
            ' Distances run up from the bottom end: P1 sits at wn - a, and P2 a further B above
            ' it.
            Case 4
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                c_printf(str1, parf(3))
                c_arrow(g, x0, y + wn - a, str1, nOpt)

                c_printf(str1, parf(1))
                c_scale(g, 3, x0, y + wn - a, x0, y + wn, str1)
                If Math.Abs(parf(4)) > EPS Then
                    c_printf(str1, parf(4))
                    c_arrow(g, x0, y + wn - a - w, str1, nOpt)

                    c_printf(str1, parf(2))
                    c_scale(g, 3, x0, y + wn - a - w, x0, y + wn - a, str1)
                End If
            Case 5
                a = (wn * (parf(1) / parf(0)))
                c_printf(str1, parf(2))
                c_dispw(g, x0 - xofs, y + wn / 2, str1)

                Nline(g, x0 - a, y, x0, y, 0, 0, 1)
                Nline(g, x0 - a, y + wn, x0, y + wn, 0, 0, 1)
                Nline(g, x0 - a, y, x0 - a, y + wn, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 1, x0 - a, y + wn, x0, y + wn, str1)
            ' The slanted edge joins width parf(2) at the top to parf(1) at the bottom. The top
            ' width is dimensioned above the member with style 4.
            Case 6
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                c_printf(str1, parf(3))
                c_dispw(g, x0 - xofs, y + wn / 2, str1)

                Nline(g, x0 - a, y + wn, x0, y + wn, 0, 0, 1)
                Nline(g, x0 - w, y, x0, y, 0, 0, 1)
                Nline(g, x0 - w, y, x0 - a, y + wn, 0, 0, 1)

                If parf(1) > EPS Then
                    c_printf(str1, parf(1))
                    c_scale(g, 1, x0 - a, y + wn, x0, y + wn, str1)
                End If
                If parf(2) > EPS Then
                    c_printf(str1, parf(2))
                    c_scale(g, 4, x0 - w, y, x0, y, str1)
                End If
            ' The shape spans from A to A + B measured up from the bottom. Its width is C at the
            ' lower end and D at the upper end.
            Case 7
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                h = (wn * (parf(3) / parf(0)))
                wh = (wn * (parf(4) / parf(0)))
                c_printf(str1, parf(5))
                c_dispw(g, x0 - xofs, y + wn - a - w / 2, str1)

                Nline(g, x0 - wh, y + wn - a - w, x0, y + wn - a - w, 0, 0, 1)
                Nline(g, x0 - h, y + wn - a, x0, y + wn - a, 0, 0, 1)
                Nline(g, x0 - wh, y + wn - a - w, x0 - h, y + wn - a, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 3, x0, y + wn - a, x0, y + wn, str1)
                c_printf(str1, parf(2))
                c_scale(g, 3, x0, y + wn - a - w, x0, y + wn - a, str1)
                If parf(3) > EPS Then
                    c_printf(str1, parf(3))
                    c_scale(g, 1, x0 - h, y + wn, x0, y + wn, str1)
                End If
                If parf(4) > EPS Then
                    c_printf(str1, parf(4))
                    c_scale(g, 4, x0 - wh, y, x0, y, str1)
                End If
            Case 8
                c_printf(str1, parf(1))
                c_dispw(g, x0 - xofs, y + wn * 2 / 3, str1)

                Nline(g, x0, y, x0 - wn / 2, y + wn / 2, 0, 0, 1)
                Nline(g, x0 - wn / 2, y + wn / 2, x0, y + wn, 0, 0, 1)
                str1 = "L/2"
                c_scale(g, 1, x0 - wn / 2, y + wn, x0, y + wn, str1)
                c_scale(g, 3, x0, y + wn / 2, x0, y + wn, str1)
            ' The apex lies A up from the bottom at width B.
            Case 9
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                c_printf(str1, parf(3))
                c_dispw(g, x0 - xofs, y + wn / 2, str1)

                Nline(g, x0, y, x0 - w, y + wn - a, 0, 0, 1)
                Nline(g, x0 - w, y + wn - a, x0, y + wn, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 3, x0, y + wn - a, x0, y + wn, str1)
                c_printf(str1, parf(2))
                c_scale(g, 1, x0 - w, y + wn, x0, y + wn, str1)
            ' The triangle spans from A up to A + B + C, with an apex of width D at A + B.
            Case 10
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                h = (wn * (parf(3) / parf(0)))
                wh = (wn * (parf(4) / parf(0)))
                c_printf(str1, parf(5))
                c_dispw(g, x0 - xofs, y + wn - a - w / 2, str1)

                Nline(g, x0, y + wn - a - w - h, x0 - wh, y + wn - a - w, 0, 0, 1)
                Nline(g, x0 - wh, y + wn - a - w, x0, y + wn - a, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 3, x0, y + wn - a, x0, y + wn, str1)
                c_printf(str1, parf(2))
                c_scale(g, 3, x0, y + wn - a - w, x0, y + wn - a, str1)
                c_printf(str1, parf(3))
                c_scale(g, 3, x0, y + wn - a - w - h, x0, y + wn - a - w, str1)
                c_printf(str1, parf(4))
                c_scale(g, 1, x0 - wh, y + wn, x0, y + wn, str1)
            ' Both ends slope over a in each direction, and the flat side lies a to the left of
            ' the member.
            Case 11
                a = (wn * (parf(1) / parf(0)))
                c_printf(str1, parf(2))
                c_dispw(g, x0 - xofs, y + wn / 2, str1)

                Nline(g, x0, y, x0 - a, y + a, 0, 0, 1)
                Nline(g, x0 - a, y + wn - a, x0, y + wn, 0, 0, 1)
                Nline(g, x0 - a, y + a, x0 - a, y + wn - a, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 1, x0 - a, y + wn, x0, y + wn, str1)
                c_scale(g, 3, x0, y + wn - a, x0, y + wn, str1)
            Case 12
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                h = (wn * (parf(3) / parf(0)))
                wh = (wn * (parf(4) / parf(0)))
                c_printf(str1, parf(5))
                c_dispw(g, x0 - xofs, y + wn / 2, str1)

                Nline(g, x0, y, x0 - wh, y + w, 0, 0, 1)
                Nline(g, x0 - wh, y + w, x0 - h, y + wn - a, 0, 0, 1)
                Nline(g, x0 - h, y + wn - a, x0, y + wn, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 3, x0, y + wn - a, x0, y + wn, str1)
                c_printf(str1, parf(2))
                c_scale(g, 3, x0, y, x0, y + w, str1)
                c_printf(str1, parf(3))
                c_scale(g, 1, x0 - h, y + wn, x0, y + wn, str1)
                c_printf(str1, parf(4))
                c_scale(g, 4, x0 - wh, y, x0, y, str1)
            ' w1 is a quarter of the drawn length. The zigzag along the member turns at the
            ' quarter points, and the outer edge a from the member spans the first to the third
            ' quarter.
            Case 13
                Dim w1 As Single
                a = (wn * (parf(1) / parf(0))) : w1 = wn / 4
                c_printf(str1, parf(2))
                c_dispw(g, x0 - xofs, y + wn / 2, str1)

                Nline(g, x0, y, x0 - w1, y + w1, 0, 0, 1)
                Nline(g, x0 - w1, y + w1, x0, y + 2 * w1, 0, 0, 1)
                Nline(g, x0, y + 2 * w1, x0 - w1, y + 3 * w1, 0, 0, 1)
                Nline(g, x0 - w1, y + 3 * w1, x0, y + 4 * w1, 0, 0, 1)
                Nline(g, x0 - a, y + w1, x0 - w1, y + w1, 0, 0, 1)
                Nline(g, x0 - a, y + 3 * w1, x0 - w1, y + 3 * w1, 0, 0, 1)
                Nline(g, x0 - a, y + w1, x0 - a, y + 3 * w1, 0, 0, 1)
                str1 = "L/2"
                c_scale(g, 3, x0, y + 2 * w1, x0, y + 4 * w1, str1)
                c_printf(str1, parf(1))
                c_scale(g, 1, x0 - a, y + wn, x0, y + wn, str1)
            ' w1 is the drawn length above A, so the zigzag's two teeth are sized w1 and a.
            Case 14
                Dim w1 As Single
                a = (wn * (parf(1) / parf(0))) : w = (wn * (parf(2) / parf(0))) : w1 = wn - a
                c_printf(str1, parf(3))
                c_dispw(g, x0 - xofs, y + wn / 2, str1)

                Nline(g, x0, y, x0 - w1 / 2, y + w1 / 2, 0, 0, 1)
                Nline(g, x0 - w1 / 2, y + w1 / 2, x0, y + w1, 0, 0, 1)
                Nline(g, x0, y + w1, x0 - a / 2, y + w1 + a / 2, 0, 0, 1)
                Nline(g, x0 - a / 2, y + w1 + a / 2, x0, y + w1 + a, 0, 0, 1)
                Nline(g, x0 - w, y + w1 / 2, x0 - w1 / 2, y + w1 / 2, 0, 0, 1)
                Nline(g, x0 - w, y + w1 + a / 2, x0 - a / 2, y + w1 + a / 2, 0, 0, 1)
                Nline(g, x0 - w, y + w1 / 2, x0 - w, y + w1 + a / 2, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 3, x0, y + w1, x0, y + w1 + a, str1)
                c_printf(str1, parf(2))
                c_scale(g, 1, x0 - w, y + wn, x0, y + wn, str1)
            Case 15
                a = (wn * (parf(1) / parf(0))) : w = (wn / 6)
                c_printf(str1, parf(2))
                c_dispw(g, x0 - xofs, y + wn * 2 / 3, str1)

                Nline(g, x0, y, x0 - w, y + w, 0, 0, 1)
                Nline(g, x0 - w, y + w, x0, y + 2 * w, 0, 0, 1)
                Nline(g, x0, y + 2 * w, x0 - w, y + 3 * w, 0, 0, 1)
                Nline(g, x0 - w, y + 3 * w, x0, y + 4 * w, 0, 0, 1)
                Nline(g, x0, y + 4 * w, x0 - w, y + 5 * w, 0, 0, 1)
                Nline(g, x0 - w, y + 5 * w, x0, y + 6 * w, 0, 0, 1)
                Nline(g, x0 - a, y + w, x0 - w, y + w, 0, 0, 1)
                Nline(g, x0 - a, y + 3 * w, x0 - w, y + 3 * w, 0, 0, 1)
                Nline(g, x0 - a, y + 5 * w, x0 - w, y + 5 * w, 0, 0, 1)
                Nline(g, x0 - a, y + w, x0 - a, y + 5 * w, 0, 0, 1)
                str1 = "L/3"
                c_scale(g, 3, x0, y + 4 * w, x0, y + 6 * w, str1)
                c_printf(str1, parf(1))
                c_scale(g, 1, x0 - a, y + wn, x0, y + wn, str1)
            ' w1 is the drawn remainder above A + B, giving three teeth of w1, w and a from top to
            ' bottom, all reaching out to width h.
            Case 16
                Dim w1 As Single
                a = (wn * (parf(1) / parf(0))) : w = (wn * (parf(2) / parf(0))) : h = (wn * (parf(3) / parf(0))) : w1 = wn - a - w
                c_printf(str1, parf(4))
                c_dispw(g, x0 - xofs, y + wn / 2, str1)

                Nline(g, x0, y, x0 - w1 / 2, y + w1 / 2, 0, 0, 1)
                Nline(g, x0 - w1 / 2, y + w1 / 2, x0, y + w1, 0, 0, 1)
                Nline(g, x0, y + w1, x0 - w / 2, y + w1 + w / 2, 0, 0, 1)
                Nline(g, x0 - w / 2, y + w1 + w / 2, x0, y + w1 + w, 0, 0, 1)
                Nline(g, x0, y + w1 + w, x0 - a / 2, y + w1 + w + a / 2, 0, 0, 1)
                Nline(g, x0 - a / 2, y + w1 + w + a / 2, x0, y + w1 + w + a, 0, 0, 1)
                Nline(g, x0 - h, y + w1 / 2, x0 - w1 / 2, y + w1 / 2, 0, 0, 1)
                Nline(g, x0 - h, y + w1 + w / 2, x0 - w / 2, y + w1 + w / 2, 0, 0, 1)
                Nline(g, x0 - h, y + w1 + w + a / 2, x0 - a / 2, y + w1 + w + a / 2, 0, 0, 1)
                Nline(g, x0 - h, y + w1 / 2, x0 - h, y + w1 + w + a / 2, 0, 0, 1)
                c_printf(str1, parf(1))
                c_scale(g, 3, x0, y + w1 + w, x0, y + w1 + w + a, str1)
                c_printf(str1, parf(2))
                c_scale(g, 3, x0, y + w1, x0, y + w1 + w, str1)
                c_printf(str1, parf(3))
                c_scale(g, 1, x0 - h, y + wn, x0, y + wn, str1)
        End Select
        ' The member line is drawn last, with style 2.
        Nline(g, x0, y, x0, y + wn, 0, 0, 2)
    End Sub

    ''' <summary>
    ''' Draws one load arrow with an optional label. With nOpt 0 the arrow is vertical, 14 units
    ''' long, with its head 2 units above (x, y) and the label to the right of its tail. Any other
    ''' nOpt gives a horizontal arrow ending 1 unit left of (x, y), labelled on its left.
    ''' </summary>
    Private Sub c_arrow(ByRef g As Graphics, x As Single, y As Single, st As String, Optional nOpt As Integer = 0)
        If nOpt = 0 Then
            Nprint(g, x + 4, y - 16 - chryg / 2, st, 0)
            Nline(g, x, y - 2, x, y - 16, 4, 0, 1)
            Nline(g, x, y - 2, x - 4, y - 5, 4, 0, 1)
            Nline(g, x + 4, y - 5, x, y - 2, 4, 0, 1)
        Else
            ' The label is right-aligned before the tail by taking its width as one more character
            ' than its length, times chrxg.
            Nprint(g, x - 15 - (Len(st) + 1) * chrxg, y - 0.5 * chryg, st, 0)

            Nline(g, x - 15, y, x - 1, y, 4, 0, 1)
            Nline(g, x - 4, y - 3, x - 1, y, 4, 0, 1)
            Nline(g, x - 4, y + 3, x - 1, y, 4, 0, 1)
        End If
    End Sub

    ''' <summary>
    ''' Centres text on (x, y) using an estimated width of chrxg per character; the string itself is
    ''' not measured.
    ''' </summary>
    Private Sub c_dispw(ByRef g As Graphics, x As Single, y As Single, st As String)
        Nprint(g, x - chrxg * Len(st) / 2, y - chryg / 2, st, 0)
    End Sub

    ''' <summary>
    ''' Formats v into num through ByRef. Every call in this module leaves nCalc at 0, which uses
    ''' float_to_str. Other values pick a formatter by magnitude: num_out_22 for -10 &lt; v &lt;
    ''' 100, num_out_31 for -100 &lt; v &lt; 1000, otherwise an integer string.
    ''' </summary>
    Private Sub c_printf(ByRef num As String, v As Single, Optional nCalc As Integer = 0)
        If nCalc = 0 Then
            num = float_to_str(v, 0)
        Else
            If v < 100 And v > -10 Then
                num_out_22(v, num)
            Else
                If v < 1000 And v > -100 Then
                    num_out_31(v, num)
                Else
                    num = float_to_int_to_str(v)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws a dimension line with end ticks and a label. tp 1 places it 8 units below, tp 2 8
    ''' units to the left, tp 3 8 units to the right and tp 4 8 units above. tp 2 and 3 read only
    ''' x1, so their points share x; tp 1 and 4 expect the points to share y.
    ''' </summary>
    Private Sub c_scale(ByRef g As Graphics, tp As Integer, x1 As Single, y1 As Single, x2 As Single, y2 As Single, st As String)
        Dim kLeng As Integer
        Dim x As Single

        ' Spans of zero length are skipped, so callers can pass an empty segment, such as a zero
        ' A, without drawing a lone tick or label.
        If (Math.Abs(x1 - x2) + Math.Abs(y1 - y2)) < 0.001 Then Exit Sub
        kLeng = Len(st)
        Select Case tp
            Case 1
                Nprint(g, (x1 + x2) / 2 - chrxg * kLeng / 2, y1 + 12, st, 0)
                Nline(g, x1, y1 + 8, x2, y2 + 8, 2, 0, 1)
                Nline(g, x1, y1 + 8, x1, y1 + 4, 2, 0, 1)
                Nline(g, x2, y2 + 8, x2, y2 + 4, 2, 0, 1)
            Case 2
                ' The label goes to the left of the line and is clamped at x = 0, so long text
                ' still starts inside the picture.
                x = x1 - 12 - chrxg * kLeng : If x < 0 Then x = 0
                Nprint(g, x, (y1 + y2) / 2 - chryg / 2, st, 0)
                Nline(g, x1 - 8, y1, x1 - 8, y2, 2, 0, 1)
                Nline(g, x1 - 8, y1, x1 - 4, y1, 2, 0, 1)
                Nline(g, x1 - 8, y2, x1 - 4, y2, 2, 0, 1)
            Case 3
                Nprint(g, x1 + 12, (y1 + y2) / 2 - chryg / 2, st, 0)
                Nline(g, x1 + 8, y1, x1 + 8, y2, 2, 0, 1)
                Nline(g, x1 + 4, y1, x1 + 8, y1, 2, 0, 1)
                Nline(g, x1 + 4, y2, x1 + 8, y2, 2, 0, 1)
            Case 4
                ' tp 4 places its label beyond the right point x2 instead of centring it.
                Nprint(g, x2 + 4, y1 - 8, st, 0)

                Nline(g, x1, y1 - 8, x2, y2 - 8, 2, 0, 1)
                Nline(g, x1, y1 - 8, x1, y1 - 4, 2, 0, 1)
                Nline(g, x2, y2 - 8, x2, y2 - 4, 2, 0, 1)
        End Select
    End Sub
    ''' <summary>
    ''' Print version of c_shape_r. It draws the same shapes at a caller-chosen origin (x, y) with
    ''' pr_line, labels them in a font built from pr_font_name and pr_font_size2, and starts from
    ''' l_g instead of 70.
    ''' </summary>
    Public Sub pr_shape_r(ByRef g As Graphics, nLoad As Integer, parf() As Single, x As Single, Optional y As Single = 70)
        Dim w, h, wh As Single
        Dim a As Single
        Dim i As Integer
        Dim idiv As Integer
        Dim wm, wn As Single
        Dim D0 As Single
        Dim str1 As String
        Dim pp_font As System.Drawing.Font

        pp_font = New Font(pr_font_name, pr_font_size2)
        ' Character size comes from chrx/chry, measured for pr_font_size1, scaled by the ratio of
        ' the sizes. With chrx = 6, pr_font_size1 = 10 and pr_font_size2 = 8, chrxg becomes 4.8.
        chrxg = chrx * pr_font_size2 / pr_font_size1 : chryg = chry * pr_font_size2 / pr_font_size1
        Select Case nLoad
            Case 5, 13, 15, 17, 20
                wm = parf(1)
            Case 6
                If parf(1) > parf(2) Then wm = parf(1) Else wm = parf(2)
            Case 7, 12
                If parf(3) > parf(4) Then wm = parf(3) Else wm = parf(4)
            Case 9, 14
                wm = parf(2)
            Case 10
                wm = parf(4)
            Case 16
                wm = parf(3)
            Case Else
                wm = 0
        End Select

        If nLoad <= MAX_CMQ_NORMAL Then
            wn = l_g : If wm > parf(0) / 2 Then wn = wn * (parf(0) / 2 / wm)
        Else
            wn = 50 : If wm > parf(0) Then wn = wn * (parf(0) / wm)
        End If

        ' Cases mirror c_shape_r one for one, with pr_arrow, pr_dispw, pr_line and pr_scale in
        ' place of the screen helpers. A shape changed in one routine therefore differs from its
        ' counterpart until the other is changed too.
        Select Case nLoad
            Case 1
                c_printf(str1, parf(1))
                pr_arrow(g, pp_font, x + wn / 2, y, str1)
                str1 = "L/2"
                pr_scale(g, pp_font, 1, x, y, x + wn / 2, y, str1)
            Case 2
                a = wn / 3
                c_printf(str1, parf(1))
                pr_arrow(g, pp_font, x + a, y, "")
                pr_arrow(g, pp_font, x + a + a, y, str1)
                str1 = "L/3"
                pr_scale(g, pp_font, 1, x, y, x + a, y, str1)
                pr_scale(g, pp_font, 1, x + a, y, x + a + a, y, "")
            Case 3
                idiv = parf(2)
                If idiv <= 0 Then idiv = 3
                D0 = parf(0) / (idiv + 1)
                c_printf(str1, parf(1))
                For i = 1 To idiv
                    a = (wn * (i * D0 / parf(0)))
                    If i < idiv Then
                        pr_arrow(g, pp_font, x + a, y, "")
                    Else
                        pr_arrow(g, pp_font, x + a, y, str1)
                    End If
                Next
                str1 = "L/" & (idiv + 1)
                For i = 1 To idiv
                    a = (wn * ((i - 1) * D0 / parf(0)))
                    w = (wn * (i * D0 / parf(0)))
                    If i = 1 Then
                        pr_scale(g, pp_font, 1, x + a, y, x + w, y, str1)
                    Else
                        pr_scale(g, pp_font, 1, x + a, y, x + w, y, "")
                    End If
                Next
            Case 4
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                c_printf(str1, parf(3))
                pr_arrow(g, pp_font, x + a, y, str1)


                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 1, x, y, x + a, y, str1)

                If Math.Abs(parf(4)) > EPS Then
                    c_printf(str1, parf(4))
                    pr_arrow(g, pp_font, x + a + w, y, str1)
                    c_printf(str1, parf(2))
                    pr_scale(g, pp_font, 1, x + a, y, x + a + w, y, str1)
                End If
            Case 5
                a = (wn * (parf(1) / parf(0)))
                c_printf(str1, parf(2))
                pr_dispw(g, pp_font, x + wn / 2, y - a / 2, str1)
                pr_line(g, x, y, x, y - a, 0, 1)
                pr_line(g, x, y - a, x + wn, y - a, 0, 1)
                pr_line(g, x + wn, y, x + wn, y - a, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 2, x, y, x, y - a, str1)
            Case 6
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                c_printf(str1, parf(3))
                pr_dispw(g, pp_font, x + wn / 2, y - a / 2, str1)
                pr_line(g, x, y, x, y - a, 0, 1)
                pr_line(g, x + wn, y - w, x, y - a, 0, 1)
                pr_line(g, x + wn, y, x + wn, y - w, 0, 1)
                If parf(1) > EPS Then
                    c_printf(str1, parf(1))
                    pr_scale(g, pp_font, 2, x, y, x, y - a, str1)
                End If
                If parf(2) > EPS Then
                    c_printf(str1, parf(2))
                    pr_scale(g, pp_font, 3, x + wn, y, x + wn, y - w, str1)
                End If
            Case 7
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                h = (wn * (parf(3) / parf(0)))
                wh = (wn * (parf(4) / parf(0)))
                c_printf(str1, parf(5))
                pr_dispw(g, pp_font, x + a + w / 2, y - h / 2, str1)
                pr_line(g, x + a, y, x + a, y - h, 0, 1)
                pr_line(g, x + a + w, y - wh, x + a, y - h, 0, 1)
                pr_line(g, x + a + w, y, x + a + w, y - wh, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 1, x, y, x + a, y, str1)
                c_printf(str1, parf(2))
                pr_scale(g, pp_font, 1, x + a, y, x + a + w, y, str1)
                If parf(3) > EPS Then
                    c_printf(str1, parf(3))
                    pr_scale(g, pp_font, 2, x, y, x, y - h, str1)
                End If
                If parf(4) > EPS Then
                    c_printf(str1, parf(4))
                    pr_scale(g, pp_font, 3, x + wn, y, x + wn, y - wh, str1)
                End If
            Case 8
                c_printf(str1, parf(1))
                pr_dispw(g, pp_font, x + wn / 2, y - wn / 4 + 4, str1)
                pr_line(g, x + wn / 2, y - wn / 2, x, y, 0, 1)
                pr_line(g, x + wn / 2, y - wn / 2, x + wn, y, 0, 1)
                str1 = "L/2"
                pr_scale(g, pp_font, 1, x, y, x + wn / 2, y, str1)
                pr_scale(g, pp_font, 2, x, y, x, y - wn / 2, str1)
            Case 9
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                c_printf(str1, parf(3))
                pr_dispw(g, pp_font, x + wn / 2, y - w / 2 + chryg / 2, str1)
                pr_line(g, x + a, y - w, x, y, 0, 1)
                pr_line(g, x + a, y - w, x + wn, y, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 1, x, y, x + a, y, str1)
                c_printf(str1, parf(2))
                pr_scale(g, pp_font, 2, x, y, x, y - w, str1)
            Case 10
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                h = (wn * (parf(3) / parf(0)))
                wh = (wn * (parf(4) / parf(0)))
                c_printf(str1, parf(5))
                pr_dispw(g, pp_font, x + a + w, y - wh / 2 + chryg / 2, str1)
                pr_line(g, x + a + w, y - wh, x + a, y, 0, 1)
                pr_line(g, x + a + w, y - wh, x + a + w + h, y, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 1, x, y, x + a, y, str1)
                c_printf(str1, parf(2))
                pr_scale(g, pp_font, 1, x + a, y, x + a + w, y, str1)
                c_printf(str1, parf(3))
                pr_scale(g, pp_font, 1, x + a + w, y, x + a + w + h, y, str1)
                c_printf(str1, parf(4))
                pr_scale(g, pp_font, 2, x, y, x, y - wh, str1)
            Case 11
                a = (wn * (parf(1) / parf(0)))
                c_printf(str1, parf(2))
                pr_dispw(g, pp_font, x + wn / 2, y - a / 2, str1)
                pr_line(g, x + a, y - a, x, y, 0, 1)
                pr_line(g, x + a, y - a, x + wn - a, y - a, 0, 1)
                pr_line(g, x + wn - a, y - a, x + wn, y, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 1, x, y, x + a, y, str1)
                pr_scale(g, pp_font, 2, x, y, x, y - a, str1)
            Case 12
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                h = (wn * (parf(3) / parf(0)))
                wh = (wn * (parf(4) / parf(0)))
                c_printf(str1, parf(5))
                pr_dispw(g, pp_font, x + wn / 2, y - h / 2, str1)
                pr_line(g, x, y, x + a, y - h, 0, 1)
                pr_line(g, x + wn - w, y - wh, x + a, y - h, 0, 1)
                pr_line(g, x + wn - w, y - wh, x + wn, y, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 1, x, y, x + a, y, str1)
                c_printf(str1, parf(2))
                pr_scale(g, pp_font, 1, x + wn - w, y, x + wn, y, str1)
                c_printf(str1, parf(3))
                pr_scale(g, pp_font, 2, x, y, x, y - h, str1)
                c_printf(str1, parf(4))
                pr_scale(g, pp_font, 3, x + wn, y, x + wn, y - wh, str1)
            Case 13
                a = (wn * (parf(1) / parf(0))) : w = (wn / 4)
                c_printf(str1, parf(2))
                pr_dispw(g, pp_font, x + wn / 2, y - a / 2, str1)
                pr_line(g, x + w, y - w, x, y, 0, 1)
                pr_line(g, x + w, y - w, x + w, y - a, 0, 1)
                pr_line(g, x + w, y - a, x + wn - w, y - a, 0, 1)
                pr_line(g, x + wn - w, y - a, x + wn - w, y - w, 0, 1)
                pr_line(g, x + wn - w, y - w, x + wn, y, 0, 1)
                pr_line(g, x + w, y - w, x + w * 2, y, 0, 1)
                pr_line(g, x + wn - w, y - w, x + 2 * w, y, 0, 1)
                str1 = "L/2"
                pr_scale(g, pp_font, 1, x, y, x + wn / 2, y, str1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 2, x, y, x, y - a, str1)
            Case 14
                Dim w1 As Single
                a = (wn * (parf(1) / parf(0))) : w = (wn * (parf(2) / parf(0))) : w1 = wn - a
                c_printf(str1, parf(3))
                pr_dispw(g, pp_font, x + wn / 2, y - w / 2, str1)
                pr_line(g, x + a / 2, y - a / 2, x, y, 0, 1)
                pr_line(g, x + a / 2, y - a / 2, x + a / 2, y - w, 0, 1)
                pr_line(g, x + a / 2, y - w, x + wn - w1 / 2, y - w, 0, 1)
                pr_line(g, x + wn - w1 / 2, y - w, x + wn - w1 / 2, y - w1 / 2, 0, 1)
                pr_line(g, x + wn - w1 / 2, y - w1 / 2, x + wn, y, 0, 1)
                pr_line(g, x + a / 2, y - a / 2, x + a, y, 0, 1)
                pr_line(g, x + wn - w1 / 2, y - w1 / 2, x + a, y, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 1, x, y, x + a, y, str1)
                c_printf(str1, parf(2))
                pr_scale(g, pp_font, 2, x, y, x, y - w, str1)
            Case 15
                a = (wn * (parf(1) / parf(0))) : w = (wn / 6)
                c_printf(str1, parf(2))
                pr_dispw(g, pp_font, x + wn / 2, y - a / 2, str1)
                pr_line(g, x + w, y - w, x, y, 0, 1)
                pr_line(g, x + w, y - w, x + w, y - a, 0, 1)
                pr_line(g, x + w, y - a, x + 5 * w, y - a, 0, 1)
                pr_line(g, x + 5 * w, y - a, x + 5 * w, y - w, 0, 1)
                pr_line(g, x + 5 * w, y - w, x + 6 * w, y, 0, 1)
                pr_line(g, x + w, y - w, x + 2 * w, y, 0, 1)
                pr_line(g, x + 3 * w, y - w, x + 4 * w, y, 0, 1)
                pr_line(g, x + 3 * w, y - w, x + 2 * w, y, 0, 1)
                pr_line(g, x + 5 * w, y - w, x + 4 * w, y, 0, 1)
                pr_line(g, x + 3 * w, y - w, x + 3 * w, y - a, 0, 1)
                str1 = "L/3"
                pr_scale(g, pp_font, 1, x, y, x + wn / 3, y, str1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 2, x, y, x, y - a, str1)
            Case 16
                Dim w1 As Single
                a = (wn * (parf(1) / parf(0))) : w = (wn * (parf(2) / parf(0))) : h = (wn * (parf(3) / parf(0))) : w1 = wn - a - w
                c_printf(str1, parf(4))
                pr_dispw(g, pp_font, x + wn / 2, y - h / 2, str1)
                pr_line(g, x + a / 2, y - a / 2, x, y, 0, 1)
                pr_line(g, x + a / 2, y - a / 2, x + a / 2, y - h, 0, 1)
                pr_line(g, x + a / 2, y - h, x + wn - w1 / 2, y - h, 0, 1)
                pr_line(g, x + wn - w1 / 2, y - h, x + wn - w1 / 2, y - w1 / 2, 0, 1)
                pr_line(g, x + wn - w1 / 2, y - w1 / 2, x + wn, y, 0, 1)
                pr_line(g, x + a / 2, y - a / 2, x + a, y, 0, 1)
                pr_line(g, x + a + w / 2, y - w / 2, x + a, y, 0, 1)
                pr_line(g, x + a + w / 2, y - w / 2, x + a + w, y, 0, 1)
                pr_line(g, x + wn - w1 / 2, y - w1 / 2, x + a + w, y, 0, 1)
                pr_line(g, x + a + w / 2, y - w / 2, x + a + w / 2, y - h, 0, 1)

                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 1, x, y, x + a, y, str1)
                c_printf(str1, parf(2))
                pr_scale(g, pp_font, 1, x + a, y, x + a + w, y, str1)
                c_printf(str1, parf(3))
                pr_scale(g, pp_font, 2, x, y, x, y - h, str1)
            Case 17
                a = (wn * (parf(1) / parf(0)))
                c_printf(str1, parf(2))
                pr_dispw(g, pp_font, x + wn / 2, y - a / 2, str1)
                pr_line(g, x, y - a, x, y, 0, 1)
                pr_line(g, x + wn, y - a, x + wn, y, 0, 1)
                pr_line(g, x, y - a, x + wn, y - a, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 3, x + wn, y, x + wn, y - a, str1)
            Case 18
                c_printf(str1, parf(1))
                pr_arrow(g, pp_font, x + wn, y, str1)
            Case 19
                a = (wn * (parf(1) / parf(0)))
                c_printf(str1, parf(2))
                pr_arrow(g, pp_font, x + a, y, str1)

                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 1, x, y, x + a, y, str1)
            Case 20
                a = (wn * (parf(1) / parf(0)))
                c_printf(str1, parf(2))
                pr_dispw(g, pp_font, x + wn / 2, y - wn / 4, str1)
                pr_line(g, x + wn / 2, y - wn / 2, x, y, 0, 1)
                pr_line(g, x + wn / 2, y - wn / 2, x + wn, y, 0, 1)
                pr_line(g, x + wn / 2, y - wn / 2, x + wn / 2, y - a, 0, 1)
                pr_line(g, x + wn / 2, y - a, x + wn, y - a, 0, 1)
                pr_line(g, x + wn, y - a, x + wn, y, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 3, x + wn, y, x + wn, y - a, str1)
        End Select
        ' The member is drawn after the shapes; types above MAX_CMQ_NORMAL also get the bar at the
        ' left end.
        pr_line(g, x, y, x + wn, y, 0, 2)
        If nLoad > MAX_CMQ_NORMAL Then
            pr_line(g, x, y - 8, x, y + 8, 0, 2)
        End If
        ' The font created at entry is released only here, after the last label.
        pp_font.Dispose()
    End Sub

    ''' <summary>
    ''' Print version of c_shape_r1. The member is vertical at horizontal position x and runs down
    ''' from y = 45 (held in x0) for wn, which starts at l_g. Loads extend to the left, and only
    ''' types 1 to 16 draw a load.
    ''' </summary>
    Public Sub pr_shape_r1(ByRef g As Graphics, nLoad As Integer, parf() As Single, x As Single)
        Dim w, h, wh As Single
        Dim a As Single
        Dim i As Integer
        Dim idiv As Integer
        Dim wm, wn As Single
        Dim D0 As Single
        Dim str1 As String
        Dim x0 As Single
        Dim pp_font As System.Drawing.Font
        Dim nOpt As Integer

        x0 = 45
        pp_font = New Font(pr_font_name, pr_font_size2)
        chrxg = chrx * pr_font_size2 / pr_font_size1 : chryg = chry * pr_font_size2 / pr_font_size1
        Select Case nLoad
            Case 5, 13, 15
                wm = parf(1)
            Case 6
                If parf(1) > parf(2) Then wm = parf(1) Else wm = parf(2)
            Case 7, 12
                If parf(3) > parf(4) Then wm = parf(3) Else wm = parf(4)
            Case 9, 14
                wm = parf(2)
            Case 10
                wm = parf(4)
            Case 16
                wm = parf(3)
            Case Else
                wm = 0
        End Select

        ' As in c_shape_r1, the limit is the full span. With l_g = 70, parf(0) = 5 and wm = 7, wn
        ' becomes 50 and the drawn width is 50 * 7 / 5 = 70.
        wn = l_g : If wm > parf(0) Then wn = wn * (parf(0) / wm)

        nOpt = 1
        ' Cases mirror c_shape_r1, with x as the member's position and x0 as its top. nOpt is also
        ' passed to pr_scale, where only tp 1 reacts to it.
        Select Case nLoad
            Case 1
                c_printf(str1, parf(1))
                pr_arrow(g, pp_font, x, x0 + wn / 2, str1, nOpt)
                str1 = "L/2"
                pr_scale(g, pp_font, 3, x, x0 + wn / 2, x, x0 + wn, str1, nOpt)
            Case 2
                a = wn / 3
                c_printf(str1, parf(1))
                pr_arrow(g, pp_font, x, x0 + a, str1, nOpt)
                pr_arrow(g, pp_font, x, x0 + a + a, "", nOpt)
                str1 = "L/3"
                pr_scale(g, pp_font, 3, x, x0 + a, x, x0 + a + a, str1, nOpt)
                pr_scale(g, pp_font, 3, x, x0 + a + a, x, x0 + wn, "", nOpt)
            Case 3
                idiv = parf(2)
                If idiv <= 0 Then idiv = 3
                D0 = parf(0) / (idiv + 1)
                c_printf(str1, parf(1))
                For i = 1 To idiv
                    a = (wn * (i * D0 / parf(0)))
                    If i = 1 Then
                        pr_arrow(g, pp_font, x, x0 + a, str1, nOpt)
                    Else
                        pr_arrow(g, pp_font, x, x0 + a, "", nOpt)
                    End If
                Next
                str1 = "L/" & (idiv + 1)
                For i = 1 To idiv
                    a = (wn * ((i - 1) * D0 / parf(0)))
                    w = (wn * (i * D0 / parf(0)))
                    If i = 1 Then
                        pr_scale(g, pp_font, 3, x, x0 + a, x, x0 + w, str1, nOpt)
                    Else
                        pr_scale(g, pp_font, 3, x, x0 + a, x, x0 + w, "", nOpt)
                    End If
                Next
            Case 4
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                c_printf(str1, parf(3))
                pr_arrow(g, pp_font, x, x0 + wn - a, str1, nOpt)

                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 3, x, x0 + wn - a, x, x0 + wn, str1, nOpt)
                If Math.Abs(parf(4)) > EPS Then
                    c_printf(str1, parf(4))
                    pr_arrow(g, pp_font, x, x0 + wn - a - w, str1, nOpt)
                    c_printf(str1, parf(2))
                    pr_scale(g, pp_font, 3, x, x0 + wn - a - w, x, x0 + wn - a, str1, nOpt)
                End If
            Case 5
                a = (wn * (parf(1) / parf(0)))
                c_printf(str1, parf(2))
                pr_dispw(g, pp_font, x, x0 + wn / 2, str1, nOpt)
                pr_line(g, x - a, x0, x, x0, 0, 1)
                pr_line(g, x - a, x0 + wn, x, x0 + wn, 0, 1)
                pr_line(g, x - a, x0, x - a, x0 + wn, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 1, x - a, x0 + wn, x, x0 + wn, str1, nOpt)
            Case 6
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                c_printf(str1, parf(3))
                pr_dispw(g, pp_font, x, x0 + wn / 2, str1, nOpt)
                pr_line(g, x - a, x0 + wn, x, x0 + wn, 0, 1)
                pr_line(g, x - w, x0, x, x0, 0, 1)
                pr_line(g, x - w, x0, x - a, x0 + wn, 0, 1)
                If parf(1) > EPS Then
                    c_printf(str1, parf(1))
                    pr_scale(g, pp_font, 1, x - a, x0 + wn, x, x0 + wn, str1, nOpt)
                End If
                If parf(2) > EPS Then
                    c_printf(str1, parf(2))
                    pr_scale(g, pp_font, 4, x - w, x0, x, x0, str1, nOpt)
                End If
            Case 7
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                h = (wn * (parf(3) / parf(0)))
                wh = (wn * (parf(4) / parf(0)))
                c_printf(str1, parf(5))
                pr_dispw(g, pp_font, x, x0 + wn - a - w / 2, str1, nOpt)
                pr_line(g, x - wh, x0 + wn - a - w, x, x0 + wn - a - w, 0, 1)
                pr_line(g, x - h, x0 + wn - a, x, x0 + wn - a, 0, 1)
                pr_line(g, x - wh, x0 + wn - a - w, x - h, x0 + wn - a, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 3, x, x0 + wn - a, x, x0 + wn, str1, nOpt)
                c_printf(str1, parf(2))
                pr_scale(g, pp_font, 3, x, x0 + wn - a - w, x, x0 + wn - a, str1, nOpt)
                If parf(3) > EPS Then
                    c_printf(str1, parf(3))
                    pr_scale(g, pp_font, 1, x - h, x0 + wn, x, x0 + wn, str1, nOpt)
                End If
                If parf(4) > EPS Then
                    c_printf(str1, parf(4))
                    pr_scale(g, pp_font, 4, x - wh, x0, x, x0, str1, nOpt)
                End If
            Case 8
                c_printf(str1, parf(1))
                pr_dispw(g, pp_font, x, x0 + wn * 2 / 3, str1, nOpt)

                pr_line(g, x, x0, x - wn / 2, x0 + wn / 2, 0, 1)
                pr_line(g, x - wn / 2, x0 + wn / 2, x, x0 + wn, 0, 1)
                str1 = "L/2"
                pr_scale(g, pp_font, 1, x - wn / 2, x0 + wn, x, x0 + wn, str1, nOpt)
                pr_scale(g, pp_font, 3, x, x0 + wn / 2, x, x0 + wn, str1, nOpt)
            Case 9
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                c_printf(str1, parf(3))
                pr_dispw(g, pp_font, x, x0 + wn / 2, str1, nOpt)
                pr_line(g, x, x0, x - w, x0 + wn - a, 0, 1)
                pr_line(g, x - w, x0 + wn - a, x, x0 + wn, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 3, x, x0 + wn - a, x, x0 + wn, str1, nOpt)
                c_printf(str1, parf(2))
                pr_scale(g, pp_font, 1, x - w, x0 + wn, x, x0 + wn, str1, nOpt)
            Case 10
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                h = (wn * (parf(3) / parf(0)))
                wh = (wn * (parf(4) / parf(0)))
                c_printf(str1, parf(5))
                pr_dispw(g, pp_font, x, x0 + wn - a - w / 2, str1, nOpt)
                pr_line(g, x, x0 + wn - a - w - h, x - wh, x0 + wn - a - w, 0, 1)
                pr_line(g, x - wh, x0 + wn - a - w, x, x0 + wn - a, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 3, x, x0 + wn - a, x, x0 + wn, str1, nOpt)
                c_printf(str1, parf(2))
                pr_scale(g, pp_font, 3, x, x0 + wn - a - w, x, x0 + wn - a, str1, nOpt)
                c_printf(str1, parf(3))
                pr_scale(g, pp_font, 3, x, x0 + wn - a - w - h, x, x0 + wn - a - w, str1, nOpt)
                c_printf(str1, parf(4))
                pr_scale(g, pp_font, 1, x - wh, x0 + wn, x, x0 + wn, str1, nOpt)
            Case 11
                a = (wn * (parf(1) / parf(0)))
                c_printf(str1, parf(2))
                pr_dispw(g, pp_font, x, x0 + wn / 2, str1, nOpt)
                pr_line(g, x, x0, x - a, x0 + a, 0, 1)
                pr_line(g, x - a, x0 + wn - a, x, x0 + wn, 0, 1)
                pr_line(g, x - a, x0 + a, x - a, x0 + wn - a, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 1, x - a, x0 + wn, x, x0 + wn, str1, nOpt)
                pr_scale(g, pp_font, 3, x, x0 + wn - a, x, x0 + wn, str1, nOpt)
            Case 12
                a = (wn * (parf(1) / parf(0)))
                w = (wn * (parf(2) / parf(0)))
                h = (wn * (parf(3) / parf(0)))
                wh = (wn * (parf(4) / parf(0)))
                c_printf(str1, parf(5))
                pr_dispw(g, pp_font, x, x0 + wn / 2, str1, nOpt)
                pr_line(g, x, x0, x - wh, x0 + w, 0, 1)
                pr_line(g, x - wh, x0 + w, x - h, x0 + wn - a, 0, 1)
                pr_line(g, x - h, x0 + wn - a, x, x0 + wn, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 3, x, x0 + wn - a, x, x0 + wn, str1, nOpt)
                c_printf(str1, parf(2))
                pr_scale(g, pp_font, 3, x, x0, x, x0 + w, str1, nOpt)
                c_printf(str1, parf(3))
                pr_scale(g, pp_font, 1, x - h, x0 + wn, x, x0 + wn, str1, nOpt)
                c_printf(str1, parf(4))
                pr_scale(g, pp_font, 4, x - wh, x0, x, x0, str1, nOpt)
            Case 13
                Dim w1 As Single
                a = (wn * (parf(1) / parf(0))) : w1 = wn / 4
                c_printf(str1, parf(2))
                pr_dispw(g, pp_font, x, x0 + wn / 2, str1, nOpt)

                pr_line(g, x, x0, x - w1, x0 + w1, 0, 1)
                pr_line(g, x - w1, x0 + w1, x, x0 + 2 * w1, 0, 1)
                pr_line(g, x, x0 + 2 * w1, x - w1, x0 + 3 * w1, 0, 1)
                pr_line(g, x - w1, x0 + 3 * w1, x, x0 + 4 * w1, 0, 1)
                pr_line(g, x - a, x0 + w1, x - w1, x0 + w1, 0, 1)
                pr_line(g, x - a, x0 + 3 * w1, x - w1, x0 + 3 * w1, 0, 1)
                pr_line(g, x - a, x0 + w1, x - a, x0 + 3 * w1, 0, 1)
                str1 = "L/2"
                pr_scale(g, pp_font, 3, x, x0 + 2 * w1, x, x0 + 4 * w1, str1, nOpt)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 1, x - a, x0 + wn, x, x0 + wn, str1, nOpt)
            Case 14
                Dim w1 As Single
                a = (wn * (parf(1) / parf(0))) : w = (wn * (parf(2) / parf(0))) : w1 = wn - a
                c_printf(str1, parf(3))
                pr_dispw(g, pp_font, x, x0 + wn / 2, str1, nOpt)
                pr_line(g, x, x0, x - w1 / 2, x0 + w1 / 2, 0, 1)
                pr_line(g, x - w1 / 2, x0 + w1 / 2, x, x0 + w1, 0, 1)
                pr_line(g, x, x0 + w1, x - a / 2, x0 + w1 + a / 2, 0, 1)
                pr_line(g, x - a / 2, x0 + w1 + a / 2, x, x0 + w1 + a, 0, 1)
                pr_line(g, x - w, x0 + w1 / 2, x - w1 / 2, x0 + w1 / 2, 0, 1)
                pr_line(g, x - w, x0 + w1 + a / 2, x - a / 2, x0 + w1 + a / 2, 0, 1)
                pr_line(g, x - w, x0 + w1 / 2, x - w, x0 + w1 + a / 2, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 3, x, x0 + w1, x, x0 + w1 + a, str1, nOpt)
                c_printf(str1, parf(2))
                pr_scale(g, pp_font, 1, x - w, x0 + wn, x, x0 + wn, str1, nOpt)
            Case 15
                a = (wn * (parf(1) / parf(0))) : w = (wn / 6)
                c_printf(str1, parf(2))
                pr_dispw(g, pp_font, x, x0 + wn * 2 / 3, str1, nOpt)
                pr_line(g, x, x0, x - w, x0 + w, 0, 1)
                pr_line(g, x - w, x0 + w, x, x0 + 2 * w, 0, 1)
                pr_line(g, x, x0 + 2 * w, x - w, x0 + 3 * w, 0, 1)
                pr_line(g, x - w, x0 + 3 * w, x, x0 + 4 * w, 0, 1)
                pr_line(g, x, x0 + 4 * w, x - w, x0 + 5 * w, 0, 1)
                pr_line(g, x - w, x0 + 5 * w, x, x0 + 6 * w, 0, 1)
                pr_line(g, x - a, x0 + w, x - w, x0 + w, 0, 1)
                pr_line(g, x - a, x0 + 3 * w, x - w, x0 + 3 * w, 0, 1)
                pr_line(g, x - a, x0 + 5 * w, x - w, x0 + 5 * w, 0, 1)
                pr_line(g, x - a, x0 + w, x - a, x0 + 5 * w, 0, 1)
                str1 = "L/3"
                pr_scale(g, pp_font, 3, x, x0 + 4 * w, x, x0 + 6 * w, str1, nOpt)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 1, x - a, x0 + wn, x, x0 + wn, str1, nOpt)
            Case 16
                Dim w1 As Single
                a = (wn * (parf(1) / parf(0))) : w = (wn * (parf(2) / parf(0))) : h = (wn * (parf(3) / parf(0))) : w1 = wn - a - w
                c_printf(str1, parf(4))
                pr_dispw(g, pp_font, x, x0 + wn / 2, str1, nOpt)
                pr_line(g, x, x0, x - w1 / 2, x0 + w1 / 2, 0, 1)
                pr_line(g, x - w1 / 2, x0 + w1 / 2, x, x0 + w1, 0, 1)
                pr_line(g, x, x0 + w1, x - w / 2, x0 + w1 + w / 2, 0, 1)
                pr_line(g, x - w / 2, x0 + w1 + w / 2, x, x0 + w1 + w, 0, 1)
                pr_line(g, x, x0 + w1 + w, x - a / 2, x0 + w1 + w + a / 2, 0, 1)
                pr_line(g, x - a / 2, x0 + w1 + w + a / 2, x, x0 + w1 + w + a, 0, 1)
                pr_line(g, x - h, x0 + w1 / 2, x - w1 / 2, x0 + w1 / 2, 0, 1)
                pr_line(g, x - h, x0 + w1 + w / 2, x - w / 2, x0 + w1 + w / 2, 0, 1)
                pr_line(g, x - h, x0 + w1 + w + a / 2, x - a / 2, x0 + w1 + w + a / 2, 0, 1)
                pr_line(g, x - h, x0 + w1 / 2, x - h, x0 + w1 + w + a / 2, 0, 1)
                c_printf(str1, parf(1))
                pr_scale(g, pp_font, 3, x, x0 + w1 + w, x, x0 + w1 + w + a, str1, nOpt)
                c_printf(str1, parf(2))
                pr_scale(g, pp_font, 3, x, x0 + w1, x, x0 + w1 + w, str1, nOpt)
                c_printf(str1, parf(3))
                pr_scale(g, pp_font, 1, x - h, x0 + wn, x, x0 + wn, str1, nOpt)
        End Select
        ' The vertical member line goes on last, then the font is released.
        pr_line(g, x, x0, x, x0 + wn, 0, 2)
        pp_font.Dispose()
    End Sub

    ''' <summary>
    ''' Same geometry as c_arrow, but drawn with pr_line style 2. For horizontal arrows the label is
    ''' shifted a further 4 units to the left.
    ''' </summary>
    Private Sub pr_arrow(ByRef g As Graphics, fnt As Font, x As Single, y As Single, st As String, Optional nOpt As Integer = 0)
        If nOpt = 0 Then
            pr_print0(g, fnt, x + 4, y - 16 - chryg / 2, st)
            pr_line(g, x, y - 2, x, y - 16, 0, 2)
            pr_line(g, x, y - 2, x - 4, y - 5, 0, 2)
            pr_line(g, x + 4, y - 5, x, y - 2, 0, 2)
        Else
            pr_print0(g, fnt, x - 15 - 4 - (Len(st) + 1) * chrxg, y - 0.5 * chryg, st)
            pr_line(g, x - 15, y, x - 1, y, 0, 2)
            pr_line(g, x - 4, y - 3, x - 1, y, 0, 2)
            pr_line(g, x - 4, y + 3, x - 1, y, 0, 2)
        End If
    End Sub

    ''' <summary>
    ''' nOpt 0 centres the text on x. Other values right-align it so it ends one character width
    ''' before x, keeping labels in the vertical layout clear of the member.
    ''' </summary>
    Private Sub pr_dispw(ByRef g As Graphics, fnt As Font, x As Single, y As Single, st As String, Optional nOpt As Integer = 0)
        If nOpt = 0 Then
            pr_print0(g, fnt, x - chrxg * Len(st) / 2, y - chryg / 2, st)
        Else
            pr_print0(g, fnt, x - chrxg * (Len(st) + 1), y - chryg / 2, st)
        End If
    End Sub

    ''' <summary>
    ''' Print version of c_scale. Its zero-length check uses EPS, and tp 2 leaves 16 units before
    ''' the label instead of 12.
    ''' </summary>
    Private Sub pr_scale(ByRef g As Graphics, fnt As Font, tp As Integer, x1 As Single, y1 As Single, x2 As Single, y2 As Single, st As String, Optional nOpt As Integer = 0)
        Dim kLeng As Integer
        Dim x As Single

        If Math.Abs(x1 - x2) + Math.Abs(y1 - y2) < EPS Then Exit Sub
        kLeng = Len(st)

        Select Case tp
            Case 1
                If nOpt = 0 Then
                    pr_print0(g, fnt, (x1 + x2) / 2 - chrxg * kLeng / 2, y1 + 12, st)
                Else
                    ' With nOpt set, tp 1 places the label to the right of whichever point lies
                    ' further right, 4 units below y1.
                    If x1 > x2 Then x = x1 Else x = x2
                    pr_print0(g, fnt, x + 4, y1 + 4, st)
                End If
                pr_line(g, x1, y1 + 8, x2, y2 + 8, 0, 0)
                pr_line(g, x1, y1 + 8, x1, y1 + 4, 0, 0)
                pr_line(g, x2, y2 + 8, x2, y2 + 4, 0, 0)
            Case 2
                x = x1 - 4 * 4 - chrxg * kLeng : If x < 0 Then x = 0
                pr_print0(g, fnt, x, (y1 + y2) / 2 - chryg / 2, st)
                pr_line(g, x1 - 8, y1, x1 - 8, y2, 0, 0)
                pr_line(g, x1 - 8, y1, x1 - 4, y1, 0, 0)
                pr_line(g, x1 - 8, y2, x1 - 4, y2, 0, 0)
            Case 3
                pr_print0(g, fnt, x1 + 12, (y1 + y2) / 2 - chryg / 2, st)

                pr_line(g, x1 + 8, y1, x1 + 8, y2, 0, 0)
                pr_line(g, x1 + 4, y1, x1 + 8, y1, 0, 0)
                pr_line(g, x1 + 4, y2, x1 + 8, y2, 0, 0)
            Case 4
                pr_print0(g, fnt, x2 + 4, y1 - 8, st)

                pr_line(g, x1, y1 - 8, x2, y2 - 8, 0, 0)
                pr_line(g, x1, y1 - 8, x1, y1 - 4, 0, 0)
                pr_line(g, x2, y2 - 8, x2, y2 - 4, 0, 0)
        End Select
    End Sub

    ''' <summary>
    ''' Computes the values for load type tp (0 to 21) into c0. parf(0) is the span and parf(1) to
    ''' parf(5) follow the load_def order. The load is broken into point, uniform, triangular and
    ''' trapezoidal pieces, and the ltyp_ helpers add each into c0. c0(1) is negated at the end,
    ''' which is why the helpers subtract into it.
    ''' </summary>
    Public Sub cmq_calc(tp As Integer, parf() As Single)
        Dim al, a, w, h, wh, wo As Single
        Dim i As Integer
        Dim m0_f As Integer
        Dim n As Integer
        Dim p As Single
        Dim p1 As Single

        ' Clearing first means the results describe only this call's load.
        For i = 0 To 5
            c0(i) = 0
        Next
        al = parf(0) : a = parf(1) : w = parf(2) : h = parf(3) : wh = parf(4) : wo = parf(5)
        ' Nothing is computed when every parameter after the span is near zero or the type is
        ' negative. c0 is already cleared and m0_flg has not been touched yet, so leaving here
        ' needs no restore.
        If Math.Abs(a) + Math.Abs(w) + Math.Abs(h) + Math.Abs(wh) + Math.Abs(wo) < EPS Then Exit Sub
        If tp < 0 Then Exit Sub

        ' The caller's m0_flg is kept in m0_f, forced to 0 for the types listed next, and put back
        ' at the end.
        m0_f = m0_flg

        Select Case tp
            Case 0, 1, 2, 3, 5, 8, 11, 13, 15
                m0_flg = 0
        End Select
        Select Case tp
            Case 0 '等分全長に荷重
                ' Type 0 is a uniform load of intensity a over the whole span, passed as awl = 1
                ' times w = a. With a = 10 and al = 6, ltyp_20 adds -0.0833 * 10 * 36 = -29.988 to
                ' c0(1) (29.988 after the final negation) and 29.988 to c0(2). c0(3) becomes 45
                ' and c0(4) = c0(5) = 30.
                ltyp_20(0, al, 0, al, 0, 1, 1, a)
            Case 1 '中央に集中荷重
                ltyp_10(al, al / 2, al / 2, 0, a, 0)
            Case 2 '３等分点荷重（３点）
                ltyp_10(al, al / 3, al / 3, al / 3, a, a)
            Case 3 '等間隔（節点を除く）荷重
                ' n comes from the Single w by rounding and defaults to 3. h and wh are reused as
                ' the spacing and the running position, so with al = 8 and n = 3, point loads of a
                ' land at 2, 4 and 6.
                n = w : If n <= 0 Then n = 3
                h = al / (n + 1) : wh = 0
                For i = 1 To n
                    wh += h
                    ltyp_10(al, wh, al - wh, 0, a, 0)
                Next
            Case 4 '任意位置、任意数の集中荷重（２点）
                ' Load h sits a from the start and load wh a further w along; the third distance
                ' is the rest of the span.
                ltyp_10(al, a, w, al - a - w, h, wh)
            Case 5 '等分全長に荷重
                ltyp_20(0, al, 0, al, 0, a, a, w)
            Case 6 '三角形分布荷重
                ltyp_20(1, al, 0, al, 0, a, w, h)
            Case 7 '台形分布荷重
                ltyp_20(1, al, a, w, al - a - w, h, wh, wo)
            Case 8 '山形分布荷重
                ltyp_30(0, al, 0, al, 0, al / 2, al / 2, a)
            Case 9 '三角分布（３点）
                ltyp_30(1, al, 0, al, 0, a, w, h)
            Case 10 '台形分布（４点）
                ' When one side of the triangle has near-zero width, a straight ramp through
                ' ltyp_20 replaces it. w near 0 leaves a fall from wh to 0 over h, and h near 0
                ' leaves a rise from 0 to wh over w. Otherwise ltyp_30 gets the apex at w along a
                ' base of w + h.
                If w < EPS Then
                    ltyp_20(1, al, a, h, al - a - h, wh, 0, wo)
                ElseIf h < EPS Then
                    ltyp_20(1, al, a, w, al - a - w, 0, wh, wo)
                Else
                    ltyp_30(1, al, a, w + h, al - a - w - h, w, wh, wo)
                End If
            Case 11 '端部集中付加、等分全長荷重
                ltyp_40(0, al, 0, al, 0, a, a, a, a, w)
            Case 12 '端部集中付加、台形分布荷重
                ltyp_40(1, al, 0, al, 0, a, w, h, wh, wo)
            Case 13 '端部集中付加、中央集中荷重
                ' A point load p at midspan is added to one triangle on each half of the span.
                ' delt_100 uses the same expression for its point load f.
                p = (a * al / 2 - al * al / 16) * w
                ltyp_30(0, al, 0, al / 2, al / 2, al / 4, al / 4, w)
                ltyp_30(0, al, al / 2, al / 2, 0, al / 4, al / 4, w)
                ltyp_10(al, al / 2, al / 2, 0, p, 0)
            Case 14 '端部集中付加、三角分布荷重
                p = (w * al / 2 - a * a / 8 - (al - a) * (al - a) / 8) * h
                ' This type is not in the forced list, so m0_flg is cleared only around the two
                ' triangles. It is restored before the point load, which then uses the caller's
                ' setting.
                m0_flg = 0
                ltyp_30(0, al, 0, a, al - a, a / 2, a / 2, h)
                ltyp_30(0, al, a, al - a, 0, (al - a) / 2, (al - a) / 2, h)
                m0_flg = m0_f
                ltyp_10(al, a, al - a, 0, p, 0)
            Case 15 '端部集中付加、３点集中荷重
                p = (a * al / 3 - al * al / 36) * w
                ltyp_30(0, al, 0, al / 3, al * 2 / 3, al / 6, al / 6, w)
                ltyp_30(0, al, al / 3, al / 3, al / 3, al / 6, al / 6, w)
                ltyp_30(0, al, al * 2 / 3, al / 3, 0, al / 6, al / 6, w)
                ltyp_10(al, al / 3, al / 3, al / 3, p, p)
            Case 16 '端部集中付加、５点荷重
                p = (h * (a + w) / 2 - a * a / 8 - w * w / 8) * wh
                p1 = (h * (al - a) / 2 - w * w / 8 - (al - a - w) * (al - a - w) / 8) * wh
                m0_flg = 0
                ltyp_30(0, al, 0, a, al - a, a / 2, a / 2, wh)
                ltyp_30(0, al, a, w, al - a - w, w / 2, w / 2, wh)
                ltyp_30(0, al, a + w, al - a - w, 0, (al - a - w) / 2, (al - a - w) / 2, wh)
                m0_flg = m0_f
                ltyp_10(al, a, w, al - a - w, p, p1)
            Case 17 '片持梁（節点荷重）
                ' Cantilever types set c0(1) and c0(4) directly instead of adding pieces; c0(1) is
                ' written negative and flipped at the end. For type 17 with a = 2, w = 3 and al =
                ' 4, c0(1) ends at 48 and c0(4) at 24.
                c0(1) = -a * w * al * al / 2
                c0(4) = a * w * al
            Case 18 '片持梁（中間節点荷重）
                c0(1) = -a * al
                c0(4) = a
            Case 19 '片持梁（先端節点荷重）
                ' Load w acts at distance a. With a = 2 and w = 5 the final c0(1) is 10 and c0(4)
                ' is 5.
                c0(1) = -a * w
                c0(4) = w
            Case 20 '片持梁（山型等分荷重）
                c0(1) = -w * al * al * al / 8 - w * al * al * (a / 2 - al / 8)
                c0(4) = w * al * al / 4 + w * al * (a / 2 - al / 8)
            Case 21 '片持梁（等分荷重）
                c0(1) = -a * al * al / 2
                c0(4) = a * al
        End Select
        ' Flips the accumulated start value to the sign of the results. For type 1 with a = 10 and
        ' al = 6, ltyp_10 leaves -7.5 and the result is 7.5.
        c0(1) = -c0(1)
        ' Restores the caller's flag on every path that reached the Select, including the types
        ' that forced it to 0.
        m0_flg = m0_f
    End Sub


    ''' <summary>
    ''' Adds a linearly varying load over one segment. The segment starts a from the left end, is b
    ''' long and leaves c to the right end; its intensity is awl at the start and bwl at the end,
    ''' both multiplied by w. The load is split into a rectangle of the smaller end intensity and a
    ''' triangle of the difference, each added with its own closed forms.
    ''' </summary>
    Private Sub ltyp_00(al As Single, a As Single, b As Single, c As Single, awl As Single, bwl As Single, w As Single)
        Dim xx, w1, wr As Single
        Dim xg, rg, p1, p2, lx, dl As Single
        Dim w2, px, pa, pr, wx, w5, x1 As Single
        Dim p0, cm As Single
        Dim kare As Integer
        kare = 0
        ' A segment that is empty, starts beyond the span or leaves more than the span on its
        ' right contributes nothing.
        If a + b < EPS Or a > al Or c > al Or b < EPS Then Exit Sub

        xx = a : dl = b : rg = c : w1 = awl : wr = bwl
        ' A start at or before 0 is clipped to the left end: dl changes by a, and w1 becomes the
        ' line's intensity at x = 0. With a = -0.5, b = 2, awl = 1 and bwl = 3 the slope is 1, so
        ' w1 = 1.5 over dl = 1.5. One branch extrapolates from the start value and the other from
        ' the end value, along the same line.
        If a < EPS Then
            xx = 0 : dl = a + b
            If bwl > awl Then
                w1 = awl - (bwl - awl) * a / b
            Else
                w1 = bwl + (awl - bwl) * (a + b) / b
            End If
        End If
        ' The same clipping at the right end: wr becomes the line's intensity at x = al, and the
        ' length shrinks by any negative c.
        If c < EPS Then
            rg = 0 : dl += c
            If bwl > awl Then
                wr = awl + (bwl - awl) * (b + c) / b
            Else
                wr = bwl - (awl - bwl) * c / b
            End If
        End If
        ' After scaling by w, a non-positive w flips both intensities so the split below works on
        ' positive values. kare records the flip, and the sign is restored as each part is added.
        ' A w of exactly 0 gives zero intensities, and the routine ends without adding anything.
        w1 *= w : wr *= w
        If w < EPS Then
            kare += 1 : w1 = -w1 : wr = -wr
        End If
        ' w2 is the part common to both ends. For example, w1 = 2 and wr = 6 give a rectangle of 2
        ' and, after the subtraction below, a triangle rising from 0 to 4.
        If w1 < wr Then w2 = w1 Else w2 = wr
        Dim wf As Single
        If w2 > EPP Then
            wf = w2
            lx = xx + dl : wx = dl + rg : xg = al / 2
            If kare > 0 Then wf = -wf
            c0(1) -= 0.083 * wf * (wx ^ 3 * (al + 3 * xx) - rg ^ 3 * (al + 3 * lx)) / al ^ 2
            c0(2) += 0.083 * wf * (lx ^ 3 * (al + 3 * rg) - xx ^ 3 * (al + 3 * wx)) / al ^ 2
            ' With q0_flag = 0 the rectangle's total wf * dl is shared by lever arm. Its centre
            ' lies rg + dl / 2 from the right end, hence the factor (dl + 2 * rg) on the left
            ' share.
            If q0_flag = 0 Then
                c0(4) += 0.5 * wf * dl * (dl + 2 * rg) / al
                c0(5) += 0.5 * wf * dl * (dl + 2 * xx) / al
            Else
                px = xx / al : pa = dl / al : p1 = rg / al
                p2 = (2 * p1 + pa - (px - p1) * (2 * px * p1 + pa * p1 + px * pa))
                p2 = p2 * 0.5 * wf * dl
                p0 = wf * dl - p2
                c0(4) += p2 : c0(5) += p0
            End If
            ' With m0_flg other than 1, the value is taken at xg = al / 2. If the load lies right
            ' of it, this is the left share times al / 2. If the load straddles it, the load left
            ' of al / 2 times its lever arm is subtracted. If the load lies left of it, this is
            ' the right share times al / 2.
            If m0_flg = 1 Then
                cm = 0.125 * wf * dl * (dl + 2 * rg)
                c0(3) += cm * (4 * xx * al + dl * (dl + 2 * rg)) / al ^ 2
            Else
                If xg <= xx Then
                    c0(3) += 0.5 * wf * dl * (rg + 0.5 * dl)
                ElseIf xg <= xx + dl Then
                    c0(3) += 0.5 * wf * dl * (rg + 0.5 * dl) - 0.5 * wf * dl * (xg - xx) ^ 2 / dl
                Else
                    c0(3) += 0.5 * wf * dl * (xx + 0.5 * dl)
                End If
            End If
            ' Only the difference of the two ends remains, in the larger end, and the other
            ' becomes zero. A difference within 1e-4 counts as no triangle.
            w5 = w1 - wr
            If w5 > EPP Then
                w1 -= wr : wr = 0
            ElseIf w5 < -0.0001 Then
                wr -= w1 : w1 = 0
            Else
                w1 = 0 : wr = 0
            End If
        End If
        ' Nothing is left to add when neither end exceeds EPP, which is also where a pure
        ' rectangle ends.
        If (w1 < EPP And wr < EPP) Then Exit Sub
        Dim qq As Single
        ' wr > w1 is a triangle rising toward the right end; the other branch is a triangle
        ' falling from the left. The two branches mirror each other with xx and rg swapped.
        If wr > w1 Then
            If kare = 0 Then
                wf = wr
            Else
                wf = -wr
            End If
            qq = 0.5 * wf * dl
            c0(1) -= 0.0167 * wf * dl * (10 * rg * rg * (3 * xx + 2 * dl) + dl * dl * (10 * rg + 5 * xx + 2 * dl) + 20 * xx * dl * rg) / al ^ 2
            c0(2) += 0.0167 * wf * dl * (10 * xx * xx * (3 * rg + 2 * dl) + dl * dl * (15 * rg + 10 * xx + 3 * dl) + 40 * xx * dl * rg) / al ^ 2
            ' p1 and p2 are the left and right shares used when q0_flag is not positive; the
            ' q0_flag branch below overwrites them.
            p1 = 0.333 * qq * (3 * rg + dl) / al : p2 = 0.333 * qq * (3 * xx + 2 * dl) / al
            xg = al / 2 : x1 = xg - xx
            If m0_flg = 1 Then
                px = xx / al : pa = dl / al : pr = rg / al
                c0(3) += qq * (pa + 3 * pr) * al * (3 * px + 2 * pa * Math.Sqrt(pr + pa / 3)) / 9
            Else
                If xg < xx Then
                    c0(3) += p1 * xg
                ElseIf xg < xx + dl Then
                    c0(3) += (p1 * xg - 0.333 * qq * x1 ^ 3 / dl ^ 2)
                Else
                    c0(3) += p2 * xg
                End If
            End If
            ' This test is q0_flag > 0, while the rectangle above tests for 0. A negative flag
            ' therefore gives the alternate rectangle shares but the plain triangle shares.
            If q0_flag > 0 Then
                pa = dl / al : pr = rg / al
                p1 = -0.6 * pa ^ 3 + 1.5 * pa ^ 2 * (1 - 2 * pr)
                p1 += (6 * pa * pr * (1 - pr) + 3 * pr ^ 2 * (3 - 2 * pr))
                p1 = p1 * wf * dl / 6 : p2 = wf * dl / 2 - p1
            End If
            c0(4) += p1 : c0(5) += p2
        Else
            ' Mirror of the branch above for a triangle falling from its peak w1 at the left.
            If kare = 0 Then
                wf = w1
            Else
                wf = -w1
            End If
            qq = 0.5 * wf * dl
            c0(1) -= 0.0167 * wf * dl * (10 * rg * rg * (3 * xx + 2 * dl) + dl * dl * (15 * xx + 10 * rg + 3 * dl) + 40 * xx * dl * rg) / al ^ 2
            c0(2) += 0.0167 * wf * dl * (10 * xx * xx * (3 * rg + 2 * dl) + dl * dl * (10 * xx + 5 * rg + 2 * dl) + 20 * xx * dl * rg) / al ^ 2
            p1 = 0.333 * qq * (3 * rg + 2 * dl) / al : p2 = 0.333 * qq * (3 * xx + dl) / al
            xg = al / 2 : x1 = xg - rg
            If m0_flg = 1 Then
                px = xx / al : pa = dl / al : pr = rg / al
                c0(3) += qq * (pa + 3 * px) * al * (3 * pr + 2 * pa * Math.Sqrt(px + pa / 3)) / 9
            Else
                If xg < rg Then
                    c0(3) += p2 * xg
                ElseIf xg < dl + rg Then
                    c0(3) += (p2 * xg - 0.333 * qq * x1 ^ 3 / dl ^ 2)
                Else
                    c0(3) += p1 * xg
                End If
            End If
            If q0_flag > 0 Then
                pa = dl / al : px = xx / al
                p2 = -0.6 * pa ^ 3 + 1.5 * pa ^ 2 * (1 - 2 * px)
                p2 += (6 * pa * px * (1 - px) + 3 * px ^ 2 * (3 - 2 * px))
                p2 = p2 * wf * dl / 6 : p1 = wf * dl / 2 - p2
            End If
            c0(4) += p1 : c0(5) += p2
        End If
    End Sub

    ''' <summary>
    ''' Adds up to two point loads: p1 at a from the left end and p2 at a + b, with c from the
    ''' second load to the right end. A load whose size is below EPS, or whose position lies outside
    ''' 0 to al, is skipped. With q0_flag and m0_flg both 0, p1 = 10 at a = 2 on al = 6 adds -8.889
    ''' to c0(1), 4.444 to c0(2), 6.667 to c0(4), 3.333 to c0(5) and 10 to c0(3).
    ''' </summary>
    Private Sub ltyp_10(al As Single, a As Single, b As Single, c As Single, p1 As Single, p2 As Single)
        Dim awl(1), bwl(1), awr(1) As Single
        Dim i As Integer

        ' awl holds the load values, bwl each load's distance from the left end, and awr its
        ' distance to the right end.
        awl(0) = p1 : awl(1) = p2
        bwl(0) = a : bwl(1) = a + b
        awr(0) = b + c : awr(1) = c
        i = 0
        Do While i <= 1
            If Math.Abs(awl(i)) < EPS Or bwl(i) < 0 Or bwl(i) > al Then
            Else
                ' End values use the load's two distances: P * a * b² / al² at the start,
                ' subtracted here and negated later in cmq_calc, and P * a² * b / al² at the end.
                c0(1) -= (awl(i) * bwl(i) * awr(i) * awr(i)) / al ^ 2
                c0(2) += (awl(i) * bwl(i) * bwl(i) * awr(i)) / al ^ 2
                ' Zero q0_flag shares P by lever arm. Otherwise the start gets P * b² * (3a + b) /
                ' al³ and the end gets P * a² * (3b + a) / al³.
                If q0_flag = 0 Then
                    c0(4) += (awl(i) * awr(i)) / al
                    c0(5) += (awl(i) * bwl(i)) / al
                Else
                    c0(4) += (awl(i) * awr(i) * awr(i) * (3 * bwl(i) + awr(i))) / al ^ 3
                    c0(5) += (awl(i) * bwl(i) * bwl(i) * (3 * awr(i) + bwl(i))) / al ^ 3
                End If
                ' m0_flg = 1 adds the value under the load, P * a * b / al. Otherwise it adds the
                ' value at midspan: P * a / 2 for a load left of it, P * b / 2 for one at or
                ' beyond it.
                If m0_flg = 1 Then
                    c0(3) += awl(i) * (bwl(i) * awr(i)) / al
                Else
                    If bwl(i) < al / 2 Then
                        c0(3) = c0(3) + awl(i) * bwl(i) / 2
                    Else
                        c0(3) += awl(i) * awr(i) / 2
                    End If
                End If
            End If
            i += 1
        Loop

    End Sub

    ''' <summary>
    ''' Linearly varying load from awl to bwl, times w, over a, b and c. A load covering the whole
    ''' span is added with closed forms, and anything shorter goes to ltyp_00. flg 0 treats awl
    ''' alone as a uniform intensity; flg 1 uses both ends.
    ''' </summary>
    Private Sub ltyp_20(flg As Integer, al As Single, a As Single, b As Single, c As Single, awl As Single, bwl As Single, w As Single)
        If a + b < EPS Or a > al Or c > al Then Exit Sub
        ' Whole span means both a and c lie within EPS of zero, on either side.
        If Math.Abs(a) < EPS And Math.Abs(c) < EPS Then
            Select Case flg
                Case 0
                    c0(1) -= 0.0833 * w * awl * al * al
                    c0(2) += 0.0833 * w * awl * al * al
                    c0(3) += 0.125 * w * awl * al * al
                    c0(4) += 0.5 * w * awl * al : c0(5) += 0.5 * w * awl * al
                Case 1
                    Dim pw01, pw02 As Single
                    ' With q0_flag and m0_flg both 0, pw01 = 2, pw02 = 5 and al = 4 give c0(1) -=
                    ' 4.2752, c0(2) += 5.0768, c0(3) += 7.0, c0(4) += 6.012 and c0(5) += 8.016.
                    pw01 = w * awl : pw02 = w * bwl
                    c0(1) = c0(1) - 0.0167 * (3 * pw01 + 2 * pw02) * al * al
                    c0(2) = c0(2) + 0.0167 * (2 * pw01 + 3 * pw02) * al * al
                    If m0_flg = 0 Then
                        c0(3) += 0.0625 * (pw01 + pw02) * al * al
                    Else
                        If pw01 < pw02 Then
                            c0(3) += 0.125 * pw01 * al * al
                            c0(3) = c0(3) + 0.06415 * (pw02 - pw01) * al * al
                        Else
                            c0(3) += 0.125 * pw02 * al * al
                            c0(3) += 0.06415 * (pw01 - pw02) * al * al
                        End If
                    End If
                    If q0_flag = 0 Then
                        c0(4) = c0(4) + 0.167 * (2 * pw01 + pw02) * al
                        c0(5) = c0(5) + 0.167 * (pw01 + 2 * pw02) * al
                    Else
                        ' The alternate shares swap coefficients depending on which end is larger,
                        ' so the bigger portion goes to the end with the higher intensity.
                        Dim p5, p4 As Single
                        If pw01 < pw02 Then
                            p5 = pw01 * al / 2 : p4 = p5
                            p5 += 3 * (pw02 - pw01) * al / 20
                            p4 = p4 + 7 * (pw02 - pw01) * al / 20
                        Else
                            p5 = pw02 * al / 2 : p4 = p5
                            p5 += 7 * (pw01 - pw02) * al / 20
                            p4 += 3 * (pw01 - pw02) * al / 20
                        End If
                        c0(4) += p5 : c0(5) += p4
                    End If
                ' Other flg values add nothing but still end the routine, so a whole-span load
                ' never reaches ltyp_00.
                Case Else
            End Select
            Exit Sub
        End If
        ltyp_00(al, a, b, c, awl, bwl, w)
    End Sub

    ''' <summary>
    ''' Triangular load with a peak intensity of awl * w. It starts a from the left end, is b long,
    ''' leaves c at the right and peaks d from its start, and p is its total b * wl / 2. Whole-span
    ''' loads use closed forms, and the flg 0 form does not read d. Partial loads with flg 1, and
    ''' any negative a or c, are split into a rising and a falling ltyp_00 piece.
    ''' </summary>
    Private Sub ltyp_30(flg As Integer, al As Single, a As Single, b As Single, c As Single, d As Single, awl As Single, w As Single)
        Dim xd, d0, d1, p0, af, be, p As Single
        Dim xg, wl As Single

        If a + b < EPS Or a > al Or c > al Then Exit Sub
        wl = awl * w
        p = b * wl * 0.5 : xg = al / 2

        ' An a or c below -0.001 skips the closed forms and goes to the split at the end.
        If (a > -0.001 And c > -0.001) Then
            If a < EPS And c < EPS Then
                Select Case flg
                    Case 0
                        c0(1) -= 0.052 * wl * al * al
                        c0(2) += 0.052 * wl * al * al
                        c0(3) += 0.083 * wl * al * al
                        c0(4) += 0.5 * p : c0(5) += 0.5 * p
                    Case 1
                        ' d1 and be are the lengths of the rising and falling sides, and d0 is the
                        ' left share of p.
                        d1 = d : be = al - d
                        d0 = p * (d1 * be + 0.333 * d1 * d1 + 0.667 * be * be) / (al * al)
                        c0(1) -= 0.0167 * wl * (2 * al * al * al + be * (2 * d1 + be) * al + 3 * d1 * be * be) / al
                        c0(2) += 0.0167 * wl * (2 * al * al * al + d1 * (2 * be + d1) * al + 3 * d1 * d1 * be) / al
                        If q0_flag = 0 Then
                            c0(4) += d0 : c0(5) += p - d0
                        Else
                            ' Each side is handled as its own triangle. The rising side of length
                            ' d comes first; then xd and af are reset for the falling side of
                            ' length b - d, whose shares go to the opposite ends.
                            xd = d / al : af = 1 - (a + d) / al
                            p0 = -0.6 * xd ^ 3 + 1.5 * xd ^ 2 * (1 - 2 * af)
                            p0 = p0 + 6 * xd * af * (1 - af) + 3 * af ^ 2 * (3 - 2 * af)
                            p0 *= wl * d / 6
                            c0(4) += p0 : c0(5) += wl * d / 2 - p0
                            xd = (b - d) / al : af = 1 - af
                            p0 = -0.6 * xd ^ 3 + 1.5 * xd ^ 2 * (1 - 2 * af)
                            p0 = p0 + 6 * xd * af * (1 - af) + 3 * af ^ 2 * (3 - 2 * af)
                            p0 = p0 * wl * (b - d) / 6
                            c0(5) = c0(5) + p0 : c0(4) = c0(4) + wl * (b - d) / 2 - p0
                        End If
                        ' With m0_flg = 1, a peak at the left end (d1 near 0) uses a closed form.
                        ' Otherwise each side contributes through ltyp_31, called with the two
                        ' lengths swapped.
                        If m0_flg = 1 Then
                            If d1 < EPS Then
                                c0(3) += 0.0642 * wl * al * al
                            Else
                                ltyp_31(al, 0, d1, be, wl)
                                ltyp_31(al, 0, be, d1, wl)
                            End If
                        Else
                            If xg < d1 Then
                                c0(3) += xg * d0 - 0.167 * wl * xg ^ 3 / d1
                            Else
                                c0(3) += xg * (p - d0) - 0.167 * wl * xg ^ 3 / be
                            End If
                        End If
                    Case Else
                End Select
                Exit Sub
            Else
                ' For a partial load with flg 0, the total p is taken to act at a + d, so its left
                ' share is p * (b + c - d) / al. The midspan value then depends on where al / 2
                ' falls: before the load, on its rising side, on its falling side, or after it.
                Select Case flg
                    Case 0
                        d1 = a + d : d0 = c + d
                        c0(1) = c0(1) - 0.167 * ((6 * d1 * d0 * d0 + (a - 2 * c) * d * d) * d * wl) / al ^ 2
                        c0(2) = c0(2) + 0.167 * ((6 * d0 * d1 * d1 + (c - 2 * a) * d * d) * d * wl) / al ^ 2
                        c0(4) += p * (b + c - d) / al : c0(5) += p - p * (b + c - d) / al
                        d1 = xg - a : d0 = xg - c
                        If xg < a Then
                            c0(3) += (xg * p * (b + c - d) / al)
                        ElseIf (xg < a + d) Then
                            c0(3) = (c0(3) + xg * p * (b + c - d) / al - 0.167 * wl * d1 * d1 * d1 / d)
                        ElseIf (xg < a + b) Then
                            c0(3) = (c0(3) + xg * (p - p * (b + c - d) / al) - 0.167 * wl * d0 * d0 * d0 / d)
                        Else
                            c0(3) += xg * (p - p * (b + c - d) / al)
                        End If
                    Case 1
                        ' A rising piece goes from 0 to awl over the first d, then a falling piece
                        ' from awl to 0 over the remaining b - d. With a = 0, b = 6 and d = 2 the
                        ' pieces cover 0 to 2 and 2 to 6.
                        ltyp_00(al, a, d, c + b - d, 0, awl, w)
                        ltyp_00(al, a + d, b - d, c, awl, 0, w)
                    Case Else
                End Select
            End If
        Else
            ltyp_00(al, a, d, c + b - d, 0, awl, w)
            ltyp_00(al, a + d, b - d, c, awl, 0, w)
        End If
    End Sub

    ''' <summary>
    ''' Adds to c0(3) the m0_flg = 1 contribution of a triangle of peak w1 and length b that starts
    ''' a from the left with c to the right. ltyp_30 calls it once for each side of a triangle.
    ''' </summary>
    Private Sub ltyp_31(al As Single, a As Single, b As Single, c As Single, w1 As Single)
        Dim w2, px, pa, pr As Single

        w2 = 0.5 * w1 * b
        px = a / al : pa = b / al : pr = c / al

        c0(3) = c0(3) + w2 * (pa + 3 * pr) * al * (3 * px + 2 * pa * Math.Sqrt(pr + pa / 3)) / 9
    End Sub

    ''' <summary>
    ''' Load with end ramps over a segment starting at a, b long. It rises from 0 to awl over d,
    ''' runs from awl to bwl, then falls from bwl to 0 over the last e. flg 0 on the whole span uses
    ''' closed forms in d and awl only; otherwise up to three ltyp_00 pieces are added, each only if
    ''' its length exceeds EPS.
    ''' </summary>
    Private Sub ltyp_40(flg As Integer, al As Single, a As Single, b As Single, c As Single, d As Single, e As Single, awl As Single, bwl As Single, w As Single)
        If a + b < EPS Or a > al Or c > al Then Exit Sub
        ' The closed form needs flg 0 with both a and c between -0.001 and EPS.
        If flg = 0 And (a > -0.001 And a < EPS And c > -0.001 And c < EPS) Then
            c0(1) = c0(1) - 0.0833 * w * awl * (al ^ 3 - 2 * d * d * al + d * d * d) / al
            c0(2) = c0(2) + 0.0833 * w * awl * (al ^ 3 - 2 * d * d * al + d * d * d) / al
            c0(3) = c0(3) + 0.0417 * w * awl * (3 * al * al - 4 * d * d)
            c0(4) = c0(4) + 0.5 * w * awl * (al - awl)
            c0(5) = c0(5) + 0.5 * w * awl * (al - awl)
        Else
            Dim m0_f As Integer
            ' Both ramps are added with m0_flg forced to 0, and the middle piece with the caller's
            ' setting.
            m0_f = m0_flg : m0_flg = 0
            If d > EPS Then ltyp_00(al, a, d, al - a - d, 0, awl, w)
            If e > EPS Then ltyp_00(al, a + b - e, e, c, bwl, 0, w)
            m0_flg = m0_f
            If (b - d - e) > EPS Then ltyp_00(al, a + d, b - d - e, c + e, awl, bwl, w)
        End If
    End Sub
    ''' <summary>
    ''' Builds delta for load type tp from the same parf layout as cmq_calc. Each type is split into
    ''' the same pieces, but the dtyp_ helpers reduce them to point loads that dtyp_50 sums. Types
    ''' 13, 15 and 17 to 21 add closed-form terms. Unlike cmq_calc, it neither skips all-zero
    ''' parameters nor touches m0_flg.
    ''' </summary>
    Public Sub delt_100(tp As Integer, parf() As Single)
        Dim al, a, b, c, d, e, f As Single
        Dim i, n As Integer
        ' The parameters are named a to e here: b is what cmq_calc calls w, c is h, d is wh and e
        ' is wo. e and f are reused as scratch values in types 16 and 20.
        al = parf(0) : a = parf(1) : b = parf(2) : c = parf(3) : d = parf(4) : e = parf(5)

        ' Reset first, so delta reflects only this call.
        delta = 0
        Select Case tp
            Case 0
                dtyp_20(0, al, 0, al, 0, 1, 1, a)
            Case 1
                dtyp_10(al, al / 2, al / 2, 0, a, 0)
            Case 2
                dtyp_10(al, al / 3, al / 3, al / 3, a, a)
            Case 3
                ' n comes from b by rounding and defaults to 3; c and d are reused as the spacing
                ' and the running position, as in cmq_calc.
                n = b : If n <= 0 Then n = 3
                c = al / (n + 1) : d = 0
                For i = 1 To n
                    d += c
                    dtyp_10(al, d, al - d, 0, a, 0)
                Next
            Case 4
                dtyp_10(al, a, b, al - a - b, c, d)
            Case 5
                dtyp_20(0, al, 0, al, 0, a, a, b)
            Case 6
                dtyp_20(1, al, 0, al, 0, a, b, c)
            Case 7
                dtyp_20(1, al, a, b, al - a - b, c, d, e)
            Case 8
                dtyp_30(0, al, 0, al, 0, al / 2, al / 2, a)
            Case 9
                dtyp_30(1, al, 0, al, 0, a, b, c)
            Case 10
                ' A zero-width side needs no special branch here, because dtyp_00 returns at once
                ' for a length below EPS.
                dtyp_30(1, al, a, b + c, al - a - b - c, b, d, e)
            Case 11
                dtyp_40(0, al, 0, al, 0, a, a, a, a, b)
            Case 12
                dtyp_40(1, al, 0, al, 0, a, b, c, d, e)
            Case 13
                ' The two triangles of cmq_calc's type 13 are added here as one closed-form term;
                ' the point load f at midspan goes through dtyp_10.
                f = (a * al / 2 - al * al / 16) * b
                delta += (7 * (b * al / 4) * al ^ 4) / 1024
                dtyp_10(al, al / 2, al / 2, 0, f, 0)
            Case 14
                f = (b * al / 2 - a * a / 8 - (al - a) * (al - a) / 8) * c
                dtyp_30(0, al, 0, a, al - a, a / 2, a / 2, c)
                dtyp_30(0, al, a, al - a, 0, (al - a) / 2, (al - a) / 2, c)
                dtyp_10(al, a, al - a, 0, f, 0)
            Case 15
                f = (a * al / 3 - al * al / 36) * b
                delta += (259 * (b * al / 6) * al ^ 4) / 38880
                dtyp_10(al, al / 3, al / 3, al / 3, f, f)
            Case 16
                ' f and e are the two point loads that cmq_calc calls p and p1 for type 16.
                f = (c * (a + b) / 2 - a * a / 8 - b * b / 8) * d
                e = (c * (al - a) / 2 - b * b / 8 - (al - a - b) * (al - a - b) / 8) * d
                dtyp_30(0, al, 0, a, al - a, a / 2, a / 2, d)
                dtyp_30(0, al, a, b, al - a - b, b / 2, b / 2, d)
                dtyp_30(0, al, a + b, al - a - b, 0, (al - a - b) / 2, (al - a - b) / 2, d)
                dtyp_10(al, a, b, al - a - b, f, e)
            Case 17
                ' Cantilever types add closed forms directly.
                delta += a * b * al ^ 4 / 8
            Case 18
                delta += a * al ^ 3 / 3
            Case 19
                delta += b * (3 * a ^ 2 * al - a ^ 3) / 6
            Case 20
                f = b * al ^ 2 / 4
                e = b * al * (a / 2 - al / 8)
                delta += f * al ^ 3 * 5 / 48
                delta += e * al * al * al / 3
            Case 21
                delta += a * al ^ 4 / 8
        End Select
    End Sub

    ''' <summary>
    ''' Integrates a linearly varying load numerically. The segment is cut into slices 0.1 long in
    ''' span units, and each slice becomes a point load w * 0.1 * p1, with p1 the intensity at the
    ''' slice's start, placed at the slice's centre. Slices are taken while their start is below a +
    ''' b, so b = 0.25 gives three slices, the last reaching a + 0.3.
    ''' </summary>
    Private Sub dtyp_00(al As Single, a As Single, b As Single, c As Single, awl As Single, bwl As Single, w As Single)
        Dim xx, p1, dl As Single
        dl = 0.1

        If a + b < EPS Or a > al Or c > al Or b < EPS Then Exit Sub

        xx = a
        Do While xx < a + b
            p1 = awl + (bwl - awl) * (xx - a) / b
            dtyp_50(al, xx + dl / 2, al - xx - dl / 2, w * dl * p1)
            xx += dl
        Loop
    End Sub

    ''' <summary>
    ''' Passes up to two point loads to dtyp_50, with the same filter as ltyp_10: a load below EPS
    ''' in size, or positioned outside 0 to al, is skipped.
    ''' </summary>
    Private Sub dtyp_10(al As Single, a As Single, b As Single, c As Single, p1 As Single, p2 As Single)
        Dim awl(1), bwl(1), awr(1) As Single
        Dim i As Integer

        awl(0) = p1 : awl(1) = p2
        bwl(0) = a : bwl(1) = a + b
        awr(0) = b + c : awr(1) = c
        i = 0
        Do While i <= 1
            If Math.Abs(awl(i)) < EPS Or bwl(i) < 0 Or bwl(i) > al Then
            Else
                dtyp_50(al, bwl(i), awr(i), awl(i))
            End If
            i += 1
        Loop

    End Sub

    ''' <summary>
    ''' flg is not used; every load goes through the slicing in dtyp_00.
    ''' </summary>
    Private Sub dtyp_20(flg As Integer, al As Single, a As Single, b As Single, c As Single, awl As Single, bwl As Single, w As Single)
        If a + b < EPS Or a > al Or c > al Then Exit Sub
        dtyp_00(al, a, b, c, awl, bwl, w)
    End Sub

    ''' <summary>
    ''' Splits the triangle into its rising and falling parts, as ltyp_30 does for flg 1, whatever
    ''' flg is.
    ''' </summary>
    Private Sub dtyp_30(flg As Integer, al As Single, a As Single, b As Single, c As Single, d As Single, awl As Single, w As Single)
        If a + b < EPS Or a > al Or c > al Then Exit Sub
        dtyp_00(al, a, d, c + b - d, 0, awl, w)
        dtyp_00(al, a + d, b - d, c, awl, 0, w)
    End Sub

    ''' <summary>
    ''' Adds the same three pieces as ltyp_40's general branch; there is no closed form for flg 0.
    ''' </summary>
    Private Sub dtyp_40(flg As Integer, al As Single, a As Single, b As Single, c As Single, d As Single, e As Single, awl As Single, bwl As Single, w As Single)
        If a + b < EPS Or a > al Or c > al Then Exit Sub
        If d > EPS Then dtyp_00(al, a, d, al - a - d, 0, awl, w)
        If e > EPS Then dtyp_00(al, a + b - e, e, c, bwl, 0, w)

        If b - d - e > EPS Then
            dtyp_00(al, a + d, b - d - e, c + e, awl, bwl, w)
        End If
    End Sub

    ''' <summary>
    ''' Adds the term for one point load p lying a from the left end and b from the right. Loads at
    ''' either end add nothing. The distances are swapped so a is the longer one, and the product
    ''' then equals p * s * (3 * al² - 4 * s²) / 48, with s the shorter distance. For al = 6 and p =
    ''' 10 at 2 from the left, a = 4, b = 2, zx = 106.667, cff = 0.359375 and delta grows by 38.333.
    ''' </summary>
    Private Sub dtyp_50(al As Single, a As Single, b As Single, p As Single)
        Dim zx, cff As Single
        If a < EPS Or b < EPS Then Exit Sub
        If a < al / 2 Then
            zx = a : a = b : b = zx
        End If
        zx = p * a * a * b * b / 6
        cff = 1 / a + 1 / (2 * b) - al * al / (8 * a * a * b)
        delta += zx * cff
    End Sub

    ''' <summary>
    ''' Element and attribute names of the load XML, shared by PutCmqData and both readers. Changing
    ''' one breaks the reading of files written before.
    ''' </summary>
    Private Const TAG_LOAD As String = "Load"
    Private Const TAG_LOAD_NAME As String = "LoadName"
    Private Const TAG_PARAMETER As String = "Parameter"
    Private Const TAG_VAL As String = "Val"
    Private Const TAG_VAL_NAME As String = "Name"
    ''' <summary>
    ''' 荷重データ書き出し
    ''' </summary>
    ''' <param name="CmqNum"></param>
    ''' <param name="Param"></param>
    Public Sub PutCmqData(CmqNum As Integer, Param() As Single, nBoth As Integer, nID As Integer, nIndent As Integer)
        Dim strProp As String
        Dim strVal As String

        ' Writes one load as a Load element numbered nID. It holds a LoadName element (ID = type
        ' index CmqNum, Status = nBoth, text = cmq_name) and one Parameter/Val pair per parameter
        ' of the type. Param(0) is not written, so the span does not travel with the load.
        strProp = XmlMod.MakeStrProp("Num", nID)
        XmlMod.PutTagOpen(TAG_LOAD, strProp, nIndent)

        strProp = XmlMod.MakeStrProp("ID", CmqNum)
        strProp &= XmlMod.MakeStrProp("Status", nBoth)
        XmlMod.PutElement(TAG_LOAD_NAME, strProp, cmq_name(CmqNum), nIndent + 1, 0)

        ' Param(i) pairs with column i of the load_def row; for type 4 the values written are
        ' Param(1) to Param(4), named A, B, P1 and P2. CmqNum is the type index that cmq_name
        ' uses, not a cmq_list code.
        For i As Integer = 1 To load_def(CmqNum, 0)
            XmlMod.PutTagOpen(TAG_PARAMETER, "", nIndent + 1)
            strProp = XmlMod.MakeStrProp(TAG_VAL_NAME, dis_inp1(load_def(CmqNum, i)))
            If dis_inp1(load_def(CmqNum, i)) = "n" Then
                strVal = float_to_int_to_str(Param(i))
            Else
                If dis_inp2(load_def(CmqNum, i)) = "m" Then
                    num_out_32(Param(i), strVal)
                Else
                    num_out_41(Param(i), strVal)
                End If
            End If
            XmlMod.PutElement(TAG_VAL, strProp, strVal, nIndent + 2, 0)
            XmlMod.PutTagClose(TAG_PARAMETER, nIndent + 1)
        Next
        XmlMod.PutTagClose(TAG_LOAD, nIndent)
    End Sub

    ''' <summary>
    ''' 荷重データ読み込み
    ''' </summary>
    ''' <param name="nLoad"></param>
    ''' <param name="Param"></param>
    ''' <param name="reader"></param>
    Public Sub GetCmqData(ByRef nLoad As Integer, ByRef Param() As Single, ByRef nBoth As Integer, ByRef reader As System.Xml.XmlTextReader)
        ' Reads one load written by PutCmqData and stops on the Load end tag. nLoad receives the
        ' cmq_list code of the stored index, not the index itself, so an ID of 7 comes back as 23.
        Dim idx, n, i As Integer
        Dim strVal As String
        Dim strTag As String = Nothing
        Dim strName As String

        ' Outputs are cleared first, so a parameter missing from the file reads as 0. Param must
        ' have at least six elements.
        nLoad = 0
        nBoth = 0
        For i = 0 To 5
            Param(i) = 0
        Next
        idx = 0 'CMQ index
        ' Text nodes are matched to the most recent start tag, held in strTag. n, the slot of the
        ' current Val, stays 0 until a known Name attribute sets it.
        Do While reader.Read
            If (reader.NodeType = System.Xml.XmlNodeType.Element) Then
                strTag = reader.Name
                Select Case strTag
                    Case TAG_LOAD_NAME
                        idx = XmlMod.GetIntAttr(reader, "ID")
                        nBoth = XmlMod.GetIntAttr(reader, "Status")
                        ' An ID of 0 or above MAX_CMQ_TYPE returns at once, with nLoad 0 and all
                        ' parameters 0.
                        If idx = 0 Or idx > MAX_CMQ_TYPE Then Exit Sub
                        nLoad = cmq_list(idx)
                    Case TAG_VAL
                        If idx > 0 Then
                            strName = XmlMod.GetStrAttr(reader, TAG_VAL_NAME)
                            n = 0
                            ' Parameters are found by name among those that load_def lists for the
                            ' type. Their order in the file therefore does not matter, and an
                            ' unknown name leaves n at 0 so its value is ignored.
                            For i = 1 To load_def(idx, 0)
                                If strName = dis_inp1(load_def(idx, i)) Then
                                    n = i
                                    Exit For
                                End If
                            Next
                        End If
                End Select
            ElseIf (reader.NodeType = System.Xml.XmlNodeType.Text) Then
                ' Text inside a Val whose name matched is converted with str_to_float into that
                ' slot.
                strVal = reader.Value
                Select Case strTag
                    Case TAG_VAL
                        '実際の文字列読み込み
                        If idx > 0 And n > 0 Then
                            Param(n) = str_to_float(strVal)
                        End If
                End Select
            ElseIf (reader.NodeType = System.Xml.XmlNodeType.EndElement) Then
                '終了タグ
                If reader.Name = TAG_LOAD Then
                    Exit Sub
                ElseIf reader.Name = TAG_VAL Then
                    ' Clearing n at each Val end tag keeps a stray text node after it from
                    ' overwriting the last parameter.
                    n = 0
                End If
            End If
        Loop
    End Sub

    ''' <summary>
    ''' 荷重データ読み込み（名前付き）
    ''' </summary>
    ''' <param name="nLoad"></param>
    ''' <param name="Param"></param>
    ''' <param name="reader"></param>
    Public Sub GetCmqDataName(ByRef nLoad As Integer, ByRef Param() As Single, ByRef nBoth As Integer, ByRef strName As String, ByRef reader As System.Xml.XmlTextReader)
        ' Reads like GetCmqData and also returns the text of the LoadName element in strName.
        ' strName keeps its incoming value when the element has no text, or when the ID is
        ' rejected, since that check runs before the text is read.
        Dim idx, n, i As Integer
        Dim strVal As String = ""
        Dim strTag As String = Nothing
        Dim strTagName As String

        nLoad = 0
        nBoth = 0
        For i = 0 To 5
            Param(i) = 0
        Next
        idx = 0 'CMQ index
        Do While reader.Read
            If (reader.NodeType = System.Xml.XmlNodeType.Element) Then
                strTag = reader.Name
                Select Case strTag
                    Case TAG_LOAD_NAME
                        idx = XmlMod.GetIntAttr(reader, "ID")
                        nBoth = XmlMod.GetIntAttr(reader, "Status")
                        If idx = 0 Or idx > MAX_CMQ_TYPE Then Exit Sub
                        nLoad = cmq_list(idx)
                    Case TAG_VAL
                        If idx > 0 Then
                            strTagName = XmlMod.GetStrAttr(reader, TAG_VAL_NAME)
                            n = 0
                            For i = 1 To load_def(idx, 0)
                                If strTagName = dis_inp1(load_def(idx, i)) Then
                                    n = i
                                    Exit For
                                End If
                            Next
                        End If
                End Select
            ElseIf (reader.NodeType = System.Xml.XmlNodeType.Text) Then
                strVal = reader.Value
                Select Case strTag
                    ' Text under LoadName is the stored display name, copied as written rather
                    ' than looked up in cmq_name.
                    Case TAG_LOAD_NAME
                        strName = strVal
                    Case TAG_VAL
                        '実際の文字列読み込み
                        If idx > 0 And n > 0 Then
                            Param(n) = str_to_float(strVal)
                        End If
                End Select
            ElseIf (reader.NodeType = System.Xml.XmlNodeType.EndElement) Then
                '終了タグ
                If reader.Name = TAG_LOAD Then
                    Exit Sub
                ElseIf reader.Name = TAG_VAL Then
                    n = 0
                End If
            End If
        Loop
    End Sub
End Module
