' Computes reinforced-concrete pile caps for a set of pile layouts, stores each case as a
' fixed-length binary record, and presents the results on screen, in printed or PDF reports and as
' XML. Each case travels in parallel arrays: datf holds real inputs, dati1 the design bar counts,
' dati2 option codes, resf and resi the results, and ls the two load-case flags. base_c_150 fills
' the results, base_c_170 and base_c_ref write and read records in FilWrk, and the display,
' drawing, print and XML routines read the same arrays. Module fields such as pile, con_use and
' the bar tables are shared by these routines, so ext_def must run before any calculation, and
' pile must be set by base_c_150 or base_c_draw_exp before the plan-shape helpers draw.
Imports C1.C1Zip
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports C1.C1Pdf
Imports System.Xml
Imports System.IO.File

Public Module Base

    Public frmMain As frmBase
    ''' <summary>
    ''' Allowable main-bar stress by steel grade. The first index follows bar_m_c; the second is 0
    ''' for long-term and 1 for short-term. base_c_152 multiplies it by 0.001.
    ''' </summary>
    Public bar_ft(3, 2) As Single
    ''' <summary>
    ''' Nominal area of each bar size, indexed like bar_d_c. base_c_152 divides the required area by
    ''' it to count bars.
    ''' </summary>
    Public bar_at(11) As Single
    Public kei_ft(9, 2) As Single
    Public bar_m_c(3) As String
    Public bar_d_c(11) As String
    ''' <summary>
    ''' Concrete strength in use. base_c_150 loads it from datf(20), while the display, print and
    ''' XML routines overwrite it with ten times datf(20) before calling con_fs and con_fa, so its
    ''' scale depends on which routine ran last.
    ''' </summary>
    Public con_use As Single
    Public con_mat As Integer
    Public con_g As Single
    Public bar_use As Integer
    Public bar_use_s As Integer
    ''' <summary>
    ''' Copy of dati2(3). When it is 0, base_c_150 leaves moments and eccentricities out of the pile
    ''' reactions.
    ''' </summary>
    Public r_mode As Integer
    ''' <summary>
    ''' Highest index of the datf arrays, which have 22 entries. It also bounds the loops that copy
    ''' datf before scaling.
    ''' </summary>
    Public Const Dn As Integer = 21
    Public Const Rn As Integer = 21
    ''' <summary>
    ''' Beyond sizing dati2, the value 12 serves as a plain index (datf(12) = dt, resf(, 12) = X
    ''' shear stress), so changing it moves these too.
    ''' </summary>
    Public Const Snmax As Integer = 12
    ''' <summary>
    ''' Pile layout index shared by the calculation and the diagram code. b_shape_17 and b_shape_18
    ''' read this field instead of taking a parameter.
    ''' </summary>
    Private pile As Integer
    ''' <summary>
    ''' Exchange buffer for the bar-material dialog. load_mat1 copies kei_mat in and copies it back
    ''' only when the dialog returns OK.
    ''' </summary>
    Public svi1(13) As Integer
    Public svf1(5) As Single
    ''' <summary>
    ''' Display strings filled by base_c_dsp. Slots 0, 1 and 16 hold totals, each load case uses a
    ''' block offset by 15, and slots 32 to 35 hold the allowable bond stresses.
    ''' </summary>
    Public m_dsp(35) As String
    Public Const MAX_RESF As Integer = 35
    Private Const DATA_BYTE_OLD As Integer = 329
    ''' <summary>
    ''' Length of one record in FilWrk; ext_def copies it into datsize. Record n starts at byte (n -
    ''' 1) * datsize + 1.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 369
    ''' <summary>
    ''' Colour codes passed to the Nline, Nbox and Ncircle helpers. COL1 is used for outlines, COL2
    ''' for dimension lines, COL3 for piles and COL4 for the column centre lines.
    ''' </summary>
    Private COL1 As Integer = 0
    Private COL2 As Integer = 3
    Private COL3 As Integer = 5
    Private COL4 As Integer = 5

    <STAThread()>
    Public Sub Main()
        ' The application starts only when get_user_info succeeds; otherwise it exits before any
        ' form is created.
        If Not get_user_info() Then
            Application.Exit()
            Exit Sub
        End If
        ' Visual styles are switched on before frmBase is constructed, so its controls are created
        ' with them.
        Application.EnableVisualStyles()
        Application.Run(New frmBase)
    End Sub

    '　固有の設定
    Public Sub ext_def()
        ' The tables are index-aligned. bar_m_c(i) names the grade whose long- and short-term
        ' allowances are bar_ft(i, 0) and bar_ft(i, 1), and bar_d_c(i) names the size whose area
        ' is bar_at(i).
        bar_m_c(0) = "SD295" : bar_m_c(1) = "SD345" : bar_m_c(2) = "SD390"
        bar_ft(0, 0) = 2000 : bar_ft(0, 1) = 3000 : bar_ft(1, 0) = 2200 : bar_ft(1, 1) = 3500 : bar_ft(2, 0) = 2200 : bar_ft(2, 1) = 4000
        bar_d_c(0) = "D10" : bar_d_c(1) = "D13" : bar_d_c(2) = "D16" : bar_d_c(3) = "D19"
        bar_d_c(4) = "D22" : bar_d_c(5) = "D25" : bar_d_c(6) = "D29" : bar_d_c(7) = "D32" : bar_d_c(8) = "D35" : bar_d_c(9) = "D38" : bar_d_c(10) = "D41"
        bar_at(0) = 0.71 : bar_at(1) = 1.27 : bar_at(2) = 1.99 : bar_at(3) = 2.87 : bar_at(4) = 3.87 : bar_at(5) = 5.07
        bar_at(6) = 6.42 : bar_at(7) = 7.94 : bar_at(8) = 9.57 : bar_at(9) = 11.4 : bar_at(10) = 13.4
        con_use = 21 : con_g = 24 : con_mat = 0
        ' Sets the record size for new records and keeps the older size in datsize_old. Every
        ' later record offset depends on datsize.
        counter = 0 : current = 0 : mode = 0 : t_count = 0 : datsize = DATA_BYTE : datsize_old = DATA_BYTE_OLD
        cur_name = "" : cur_path = ""
        pr_xw = 77 : pr_yw = 26 : PicScale = 0.63 : MainFormWidth = 716 : MainFormHeight = 500
        get_file_name()
    End Sub

    ''' <summary>
    ''' Maps a list index to a layout index. Values 0 to 8 pass through unchanged, 9 becomes 10, and
    ''' 10 or anything above becomes 9; for example, 10 gives 9.
    ''' </summary>
    Public Function get_base_style(ByVal nIndex As Integer) As Integer
        If (nIndex <= 8) Then
            get_base_style = nIndex
        ElseIf (nIndex = 9) Then
            get_base_style = 10
        Else
            get_base_style = 9
        End If
    End Function

    '  RC 基礎の計算
    Public Function base_c_150(ByRef datf0() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, _
                                    ByRef resf(,) As Single, ByRef resi(,) As Integer, ByRef ls() As Integer, ByVal kei_mat() As Integer) As Integer
        ' Checks one pile cap for both load cases and returns 1, or 0 after reporting bad
        ' dimensions. datf0 is copied so unit conversions stay local. In the copy, 0 is the pile
        ' diameter; 2 and 3 are the long-term and extra short-term axial loads; 4 to 7 are Px, Ex,
        ' Py and Ey; 8 and 9 the column size; 10 to 13 are D1, D2, dt and Df; 14 to 17 the
        ' moments; 18 and 19 the eccentricities; 20 and 21 the strength and unit weight.
        Dim datf(Dn) As Single, emax(2) As Single, qmax(2) As Single, kgv(9, 2) As Single, agc(2) As Single
        Dim ji As Integer, ie As Integer
        Dim l1 As Single, l2 As Single, m As Integer, bs(10) As Integer, ts As Single, sr As Single, tmp As Single
        Dim ntmp(2) As Single, al As Single, qx As Single, hx As Single, hy As Single, ll(2) As Single
        Dim npx As Integer, nqx As Integer, nny As Integer, cdv As Single, de As Single, wt As Single

        For ji = 0 To Dn
            datf(ji) = datf0(ji)
        Next ji


        '  SI単位の補正
        For ji = 2 To 3
            datf(ji) = kn_to_t(datf(ji))
        Next
        For ji = 14 To 17
            datf(ji) = kn_to_t(datf(ji))
        Next ji
        ' When unit_si is 1, strength is multiplied by 10 and unit weight passes through kn_to_t.
        ' The loads and moments above are converted in every case.
        If unit_si = 1 Then
            datf(20) = 10 * datf(20)
            datf(21) = kn_to_t(datf(21))
        End If

        '  長さ単位の変換
        datf(0) = 0.1 * datf(0)
        ' Pile diameter, spacings, edge distances, column sizes, D1, D2, dt and Df (indices 4 to
        ' 13) and the eccentricities are scaled by 0.1. The drawing and print
        ' code multiplies by 10 to show the entered values.
        For ji = 4 To 13
            datf(ji) = 0.1 * datf(ji)
        Next ji
        For ji = 18 To 19
            datf(ji) = 0.1 * datf(ji)
        Next ji

        '  杭本数
        dati2(11) = 0
        ' Number of piles for each layout index: 0 has one, 1 has two, 2 and 3 have three, 4 to 9
        ' have four to nine, and 10 has eight. Every per-pile loop below runs to bs(pile) - 1.
        bs(0) = 1 : bs(1) = 2 : bs(2) = 3 : bs(3) = 3 : bs(4) = 4 : bs(5) = 5
        bs(6) = 6 : bs(7) = 7 : bs(8) = 8 : bs(9) = 9 : bs(10) = 8

        '  結果の初期化
        npx = 0 : nqx = 0 : nny = 0
        ' Result columns 0 to 21 and both resi entries are zeroed for both load cases. A case
        ' whose ls flag stays 0 keeps these zeros.
        For ji = 0 To 1
            For ie = 0 To 21
                resf(ji, ie) = 0
            Next ie
            For ie = 0 To 1
                resi(ji, ie) = 0
            Next ie
        Next ji
        con_use = datf(20)
        con_g = datf(21)
        bar_use = dati2(1)
        bar_use_s = dati2(2)
        r_mode = dati2(3)
        pile = dati2(4)
        ' ls(0) turns on the long-term case when NL is positive. ls(1) turns on the short-term
        ' case only when NE, MEx or MEy is nonzero and NL + NE is positive. Example: NL 500 with
        ' NE, MEx and MEy all 0 gives ls = (1, 0).
        ls(0) = 0 : ls(1) = 0
        If datf(2) > 0.001 Then ls(0) = 1
        If datf(2) + datf(3) > 0.001 _
                        AndAlso (Abs(datf(3)) > 0.001 _
                        Or Abs(datf(15)) > 0.001 _
                        Or Abs(datf(17)) > 0.001) Then ls(1) = 1

        '  基礎の平面寸法
        Select Case pile
            ' Plan size is built from spacings and edge distances. One pile gives 2Ex by 2Ey; n
            ' pile columns give (n - 1)Px + 2Ex, and rows work the same way with Py and Ey.
            ' Example: layout 4 with Px 150 and Ex 50 after scaling gives l1 = 150 + 100 = 250.
            Case 0
                l1 = 2 * datf(5)
                l2 = 2 * datf(7)
            Case 1
                l1 = datf(4) + 2 * datf(5)
                l2 = 2 * datf(7)
            Case 2, 4
                l1 = datf(4) + 2 * datf(5)
                l2 = datf(6) + 2 * datf(7)
            Case 3
                l1 = 2 * datf(4) + 2 * datf(5)
                l2 = 2 * datf(7)
            Case 6
                l1 = 2 * datf(4) + 2 * datf(5)
                l2 = datf(6) + 2 * datf(7)
            Case 10
                l1 = 3 * datf(4) + 2 * datf(5)
                l2 = datf(6) + 2 * datf(7)
            Case Else
                l1 = 2 * datf(4) + 2 * datf(5)
                l2 = 2 * datf(6) + 2 * datf(7)
        End Select
        ' sr first holds the effective depth D1 - dt, which is kept in de for the shear stresses.
        ' Inside the load loop, sr is reused for self-weight per pile.
        sr = datf(10) - datf(Snmax)
        de = sr
        ' Plan sides, effective depth, concrete strength and whichever spacings the layout uses
        ' must all be positive. The first failing item chooses the message, and the two spacing
        ' checks share the Px/Py message.
        If l1 < 0.001 _
                        Or l2 < 0.001 _
                        Or sr < 0.001 _
                        Or con_use < 0.001 _
                        Or (pile <> 0 And datf(4) < 0.001) _
                        Or (pile <> 0 And pile <> 1 And pile <> 3 And datf(6) < 0.001) Then
            If l1 < 0.001 Then
                err_400("Px", "Ex")
            ElseIf l2 < 0.001 Then
                err_400("Py", "Ey")
            ElseIf sr < 0.001 Then
                err_400("D1", "dt")
            ElseIf con_use < 0.001 Then
                err_300("コンクリート強度")
            Else
                err_400("Px", "Py")
            End If
            base_c_150 = 0
            Exit Function
        ElseIf datf(8) < 0.001 Or datf(9) < 0.001 Then
            err_400("Ax", "Ay")
            base_c_150 = 0
            Exit Function
        End If

        ' 係数の設定
        set_bar_ft1(bar_ft, 0)

        ' When moments are given in both directions, dati2(9) decides which pair is kept. 1 clears
        ' the Y moments, 2 clears the X moments, and any other value keeps both.
        If (Abs(datf(14)) + Abs(datf(15)) > 0.001 And Abs(datf(16)) + Abs(datf(17)) > 0.001) Then
            If dati2(9) = 1 Then
                datf(16) = 0
                datf(17) = 0
            ElseIf dati2(9) = 2 Then
                datf(14) = 0
                datf(15) = 0
            End If
        End If

        '  基礎の自重計算
        If dati2(7) = 1 Then
            wt = 0
        ElseIf datf(13) < 0.001 Then
            wt = 0.000001 * con_g * l1 * l2 * (datf(10) + datf(11)) / 2
        Else
            wt = 0.0000005 * (1.6 + con_g) * l1 * l2 * datf(13)
        End If

        ' ji = 0 is the long-term case and ji = 1 the short-term case. The short-term values add
        ' the long-term ones read from resf(0, …), so the long-term case must be filled first.
        For ji = 0 To 1
            If ls(ji) <> 0 Then
                resf(ji, 0) = datf(ji + 2)
                resf(ji, 16) = datf(ji + 14)
                resf(ji, 17) = datf(ji + 16)
                If Not (ji = 0) Then resf(ji, 0) = resf(ji, 0) + resf(0, 0)
                If Not (ji = 0) Then resf(ji, 16) = resf(ji, 16) + resf(0, 16)
                If Not (ji = 0) Then resf(ji, 17) = resf(ji, 17) + resf(0, 17)
                ' Moments are dropped when r_mode is 0 or there is one pile. The Y moment is
                ' dropped for the single-row layouts 1 and 3.
                If r_mode = 0 Or pile = 0 Then
                    resf(ji, 16) = 0
                    resf(ji, 17) = 0
                ElseIf pile = 1 Or pile = 3 Then
                    resf(ji, 17) = 0
                End If
                ' Slots 18 to 21 start as the even share of N plus self-weight and are then
                ' shifted by the moment effect. 18 and 19 become the largest and smallest
                ' reactions from X bending, and 20 and 21 the same from Y bending.
                resf(ji, 1) = wt
                resf(ji, 2) = resf(ji, 0) + wt
                For ie = 18 To 21
                    resf(ji, ie) = resf(ji, 2) / bs(pile)
                Next ie
                ' qx is the axial share per pile without self-weight. ll(0) adds the per-pile
                ' self-weight now in sr to every pile load in the bending check, but only when
                ' dati2(8) is nonzero.
                qx = resf(ji, 0) / bs(pile)
                sr = wt / bs(pile)
                If dati2(8) = 0 Then
                    ll(0) = 0
                Else
                    ll(0) = sr
                End If
                ' ll(1) is the overturning effect for X bending: 100 times the X moment plus the
                ' axial load times ex. With r_mode 0 it is zero, and every pile keeps qx.
                If r_mode > 0 Then
                    ll(1) = 100 * resf(ji, 16) + resf(ji, 0) * datf(18)
                Else
                    ll(1) = 0
                End If
                ' kgv(m, 0) is the load on pile m and kgv(m, 1) its coordinate measured from the
                ' first pile line. Both are reset before each direction.
                For m = 0 To bs(pile) - 1
                    kgv(m, 0) = qx
                    kgv(m, 1) = 0
                Next m
                ' ntmp keeps each direction's overturning effect for the combined check after the
                ' Y pass.
                ntmp(0) = ll(1)
                hx = datf(4)
                hy = datf(18)
                ' agc holds half the column width, so al ± agc gives the column faces.
                agc(0) = 0.5 * datf(8)
                tmp = 0
                ' Each layout splits ll(1) into opposite increments whose moments about the column
                ' centre add up to ll(1). al is the column-centre coordinate plus the
                ' eccentricity. Example, layout 1: qx 50, ll(1) 1000 and Px 100 give tmp 10, so
                ' the piles carry 40 and 60 and al = 50 + ex.
                Select Case pile
                    Case 0
                        al = hy
                    Case 1
                        tmp = ll(1) / hx
                        kgv(0, 0) = kgv(0, 0) - tmp
                        kgv(1, 0) = kgv(1, 0) + tmp
                        kgv(1, 1) = hx
                        al = 0.5 * hx + hy
                    Case 2
                        tmp = ll(1) / hx
                        kgv(0, 0) = kgv(0, 0) - tmp
                        kgv(1, 0) = kgv(1, 0) + tmp
                        kgv(1, 1) = hx
                        kgv(2, 1) = 0.5 * hx
                        al = 0.5 * hx + hy
                    Case 3
                        tmp = ll(1) / (2 * hx)
                        kgv(0, 0) = kgv(0, 0) - tmp
                        kgv(2, 0) = kgv(2, 0) + tmp
                        kgv(1, 1) = hx
                        kgv(2, 1) = 2 * hx
                        al = hx + hy
                    Case 4
                        tmp = ll(1) / hx / 2
                        kgv(0, 0) = qx - tmp
                        kgv(2, 0) = qx - tmp
                        kgv(1, 0) = qx + tmp
                        kgv(3, 0) = qx + tmp
                        kgv(1, 1) = hx
                        kgv(3, 1) = hx
                        al = 0.5 * hx + hy
                    Case 5
                        tmp = ll(1) / (2 * hx) / 2
                        kgv(0, 0) = qx - tmp
                        kgv(3, 0) = qx - tmp
                        kgv(1, 0) = qx + tmp
                        kgv(4, 0) = qx + tmp
                        kgv(1, 1) = 2 * hx
                        kgv(4, 1) = 2 * hx
                        kgv(2, 1) = hx
                        al = hx + hy
                    Case 6
                        tmp = ll(1) / (2 * hx) / 2
                        kgv(0, 0) = qx - tmp
                        kgv(3, 0) = qx - tmp
                        kgv(2, 0) = qx + tmp
                        kgv(5, 0) = qx + tmp
                        kgv(1, 1) = hx
                        kgv(4, 1) = hx
                        kgv(2, 1) = 2 * hx
                        kgv(5, 1) = 2 * hx
                        al = hx + hy
                    ' Seven piles: pile 2 at 0 and pile 4 at 2Px take ∓tmp, the staggered piles at
                    ' Px/2 and 3Px/2 take ∓tmp/2, and the column is at Px. The moments sum to
                    ' 2·tmp·Px + tmp·Px = 3·tmp·Px, which equals ll(1).
                    Case 7
                        tmp = ll(1) / (3 * hx)
                        kgv(2, 0) = kgv(2, 0) - tmp
                        kgv(4, 0) = kgv(4, 0) + tmp
                        kgv(0, 0) = qx - tmp / 2
                        kgv(5, 0) = qx - tmp / 2
                        kgv(1, 0) = qx + tmp / 2
                        kgv(6, 0) = qx + tmp / 2
                        kgv(0, 1) = hx / 2
                        kgv(5, 1) = hx / 2
                        kgv(3, 1) = hx
                        kgv(4, 1) = 2 * hx
                        kgv(1, 1) = hx * 3 / 2
                        kgv(6, 1) = hx * 3 / 2
                        al = hx + hy
                    Case 8
                        tmp = ll(1) / (4.5 * hx)
                        kgv(0, 0) = qx - tmp
                        kgv(5, 0) = qx - tmp
                        kgv(2, 0) = qx + tmp
                        kgv(7, 0) = qx + tmp
                        kgv(3, 0) = qx - tmp / 2
                        kgv(4, 0) = qx + tmp / 2
                        kgv(1, 1) = hx
                        kgv(6, 1) = hx
                        kgv(2, 1) = 2 * hx
                        kgv(7, 1) = 2 * hx
                        kgv(3, 1) = hx / 2
                        kgv(4, 1) = hx * 3 / 2
                        al = hx + hy
                    Case 9
                        tmp = ll(1) / (2 * hx) / 3
                        kgv(0, 0) = qx - tmp
                        kgv(3, 0) = kgv(0, 0)
                        kgv(6, 0) = kgv(0, 0)
                        kgv(2, 0) = qx + tmp
                        kgv(5, 0) = kgv(2, 0)
                        kgv(8, 0) = kgv(2, 0)
                        kgv(1, 1) = hx
                        kgv(4, 1) = kgv(1, 1)
                        kgv(7, 1) = kgv(1, 1)
                        kgv(2, 1) = 2 * hx
                        kgv(5, 1) = kgv(2, 1)
                        kgv(8, 1) = kgv(2, 1)
                        al = hx + hy
                    ' Four pile columns at 0, Px, 2Px and 3Px, two piles each. The outer columns
                    ' take ±tmp and the inner ones ±tmp/3. About 1.5Px this gives (6 +
                    ' 2/3)·tmp·Px, which is why tmp = 3·ll(1)/(20·Px).
                    Case 10
                        tmp = 3 * ll(1) / (10 * hx) / 2
                        kgv(0, 0) = qx - tmp
                        kgv(4, 0) = qx - tmp
                        kgv(3, 0) = qx + tmp
                        kgv(7, 0) = qx + tmp
                        kgv(1, 0) = qx - tmp / 3
                        kgv(5, 0) = qx - tmp / 3
                        kgv(2, 0) = qx + tmp / 3
                        kgv(6, 0) = qx + tmp / 3
                        kgv(1, 1) = hx
                        kgv(5, 1) = hx
                        kgv(2, 1) = 2 * hx
                        kgv(6, 1) = 2 * hx
                        kgv(3, 1) = 3 * hx
                        kgv(7, 1) = 3 * hx
                        al = (hx * 3 / 2) + hy
                End Select
                ' tmp is the largest increment in every layout, so adding and subtracting its
                ' magnitude turns the even share into the extreme reactions whatever the sign of
                ' the moment.
                resf(ji, 18) = resf(ji, 18) + Abs(tmp)
                resf(ji, 19) = (resf(ji, 19) - Abs(tmp))

                ' X方向の曲げモーメントとせん断力
                emax(0) = 0 : emax(1) = 0 : qmax(0) = 0 : qmax(1) = 0
                ' Bending and shear at the two column faces. The first pass uses al - x - Ax/2,
                ' the signed distance from a pile to the low-side face, which is positive when the
                ' pile lies outside it. The second pass uses x - al - Ax/2 for the other face.
                ' Each face sums its piles, and the larger face governs.
                For m = 0 To bs(pile) - 1
                    Call base_c_153(kgv(m, 0) + ll(0), datf(0), al - kgv(m, 1) - agc(0), cdv, ts)
                    emax(0) = (emax(0) + ts)
                    qmax(0) = (qmax(0) + cdv)
                Next m
                For m = 0 To bs(pile) - 1
                    Call base_c_153(kgv(m, 0) + ll(0), datf(0), kgv(m, 1) - al - agc(0), cdv, ts)
                    emax(1) = (emax(1) + ts)
                    qmax(1) = (qmax(1) + cdv)
                Next m
                If emax(0) > emax(1) Then
                    resf(ji, 4) = emax(0)
                Else
                    resf(ji, 4) = emax(1)
                End If
                If qmax(0) > qmax(1) Then
                    resf(ji, 8) = qmax(0)
                Else
                    resf(ji, 8) = qmax(1)
                End If
                ' Shear stress in X is 1000·Q over width l2 times the lever arm 7/8·de. Example: Q
                ' 60, l2 200, de 72 gives 60000 / 12600 ≈ 4.76.
                resf(ji, Snmax) = 1000 * resf(ji, 8) / (l2 * de * 7 / 8)

                ' Y方向の曲げモーメントとせん断力
                If r_mode > 0 Then
                    ll(1) = 100 * resf(ji, 17) + resf(ji, 0) * datf(19)
                Else
                    ll(1) = 0
                End If
                For m = 0 To bs(pile) - 1
                    kgv(m, 0) = qx
                    kgv(m, 1) = 0
                Next m
                ntmp(1) = ll(1)
                hx = datf(6)
                hy = datf(19)
                agc(1) = 0.5 * datf(9)
                tmp = 0
                Select Case pile
                    Case 0, 1
                        al = hy
                    ' Triangle of three piles: two at y = 0 and one at Py, with the centroid at
                    ' Py/3. A positive effect adds tmp to the far pile and takes tmp/2 from each
                    ' near pile. Otherwise tmp = ll/(2Py) is zero or negative and the far pile
                    ' gets 2·tmp. Both ways the moments about the centroid equal ll(1), and the Y
                    ' extremes are updated here rather than below.
                    Case 2
                        If ll(1) > 0.001 Then
                            tmp = ll(1) / datf(6)
                            resf(ji, 20) = resf(ji, 20) + tmp
                            resf(ji, 21) = resf(ji, 21) - tmp / 2
                            kgv(0, 0) = qx - tmp / 2
                            kgv(1, 0) = qx - tmp / 2
                            kgv(2, 0) = qx + tmp
                        Else
                            tmp = ll(1) / datf(6) / 2
                            resf(ji, 20) = resf(ji, 20) - tmp
                            resf(ji, 21) = resf(ji, 21) + 2 * tmp
                            kgv(0, 0) = qx - tmp
                            kgv(1, 0) = qx - tmp
                            kgv(2, 0) = qx + 2 * tmp
                        End If
                        kgv(2, 1) = hx
                        al = hx / 3 + hy
                    Case 3
                        al = hy
                    Case 4
                        tmp = ll(1) / hx / 2
                        kgv(0, 0) = qx - tmp
                        kgv(1, 0) = qx - tmp
                        kgv(2, 0) = qx + tmp
                        kgv(3, 0) = qx + tmp
                        kgv(2, 1) = hx
                        kgv(3, 1) = hx
                        al = 0.5 * hx + hy
                    Case 5
                        tmp = ll(1) / (2 * hx) / 2
                        kgv(0, 0) = qx - tmp
                        kgv(1, 0) = qx - tmp
                        kgv(3, 0) = qx + tmp
                        kgv(4, 0) = qx + tmp
                        kgv(3, 1) = 2 * hx
                        kgv(4, 1) = 2 * hx
                        kgv(2, 1) = hx
                        al = hx + hy
                    ' Six piles in two rows of three. Each row shifts by ±tmp with tmp =
                    ' ll/(3·Py), so 6·tmp·Py/2 = ll(1).
                    Case 6
                        tmp = ll(1) / hx / 3
                        kgv(0, 0) = qx - tmp
                        kgv(1, 0) = kgv(0, 0)
                        kgv(2, 0) = kgv(0, 0)
                        kgv(3, 0) = qx + tmp
                        kgv(4, 0) = kgv(3, 0)
                        kgv(5, 0) = kgv(3, 0)
                        kgv(3, 1) = hx
                        kgv(4, 1) = kgv(3, 1)
                        kgv(5, 1) = kgv(3, 1)
                        al = 0.5 * hx + hy
                    Case 7
                        tmp = ll(1) / (2 * hx) / 2
                        kgv(0, 0) = qx - tmp
                        kgv(1, 0) = qx - tmp
                        kgv(5, 0) = qx + tmp
                        kgv(6, 0) = qx + tmp
                        kgv(2, 1) = hx
                        kgv(3, 1) = hx
                        kgv(4, 1) = hx
                        kgv(5, 1) = 2 * hx
                        kgv(6, 1) = 2 * hx
                        al = hx + hy
                    Case 8
                        tmp = ll(1) / (2 * hx) / 3
                        kgv(0, 0) = qx - tmp
                        kgv(1, 0) = kgv(0, 0)
                        kgv(2, 0) = kgv(0, 0)
                        kgv(5, 0) = qx + tmp
                        kgv(6, 0) = kgv(5, 0)
                        kgv(7, 0) = kgv(5, 0)
                        kgv(3, 1) = hx
                        kgv(4, 1) = hx
                        kgv(5, 1) = 2 * hx
                        kgv(6, 1) = kgv(5, 1)
                        kgv(7, 1) = kgv(5, 1)
                        al = hx + hy
                    Case 9
                        tmp = ll(1) / (2 * hx) / 3
                        kgv(0, 0) = qx - tmp
                        kgv(1, 0) = kgv(0, 0)
                        kgv(2, 0) = kgv(0, 0)
                        kgv(6, 0) = qx + tmp
                        kgv(7, 0) = kgv(6, 0)
                        kgv(8, 0) = kgv(6, 0)
                        kgv(3, 1) = hx
                        kgv(4, 1) = kgv(3, 1)
                        kgv(5, 1) = kgv(3, 1)
                        kgv(6, 1) = 2 * hx
                        kgv(7, 1) = kgv(6, 1)
                        kgv(8, 1) = kgv(6, 1)
                        al = hx + hy
                    Case 10
                        tmp = ll(1) / hx / 4
                        kgv(0, 0) = qx - tmp
                        kgv(1, 0) = qx - tmp
                        kgv(2, 0) = qx - tmp
                        kgv(3, 0) = qx - tmp
                        kgv(4, 0) = qx + tmp
                        kgv(5, 0) = qx + tmp
                        kgv(6, 0) = qx + tmp
                        kgv(7, 0) = qx + tmp
                        kgv(4, 1) = hx
                        kgv(5, 1) = hx
                        kgv(6, 1) = hx
                        kgv(7, 1) = hx
                        al = 0.5 * hx + hy
                End Select
                ' Layout 2 already set its Y extremes above; every other layout applies the
                ' largest increment here.
                If pile <> 2 Then
                    resf(ji, 20) = resf(ji, 20) + Abs(tmp)
                    resf(ji, 21) = (resf(ji, 21) - Abs(tmp))
                End If
                emax(0) = 0 : emax(1) = 0 : qmax(0) = 0 : qmax(1) = 0
                For m = 0 To bs(pile) - 1
                    Call base_c_153(kgv(m, 0) + ll(0), datf(0), al - kgv(m, 1) - agc(1), cdv, ts)
                    emax(0) = (emax(0) + ts)
                    qmax(0) = (qmax(0) + cdv)
                Next m
                For m = 0 To bs(pile) - 1
                    Call base_c_153(kgv(m, 0) + ll(0), datf(0), kgv(m, 1) - al - agc(1), cdv, ts)
                    emax(1) = (emax(1) + ts)
                    qmax(1) = (qmax(1) + cdv)
                Next m
                If emax(0) > emax(1) Then
                    resf(ji, 6) = emax(0)
                Else
                    resf(ji, 6) = emax(1)
                End If
                If qmax(0) > qmax(1) Then
                    resf(ji, 10) = qmax(0)
                Else
                    resf(ji, 10) = qmax(1)
                End If
                ' Shear stress in Y uses the plan width l1 in the same formula.
                resf(ji, 13) = 1000 * resf(ji, 10) / (l1 * de * 7 / 8)
                ' When both directions carry an overturning effect, the extremes are combined.
                ' Each extreme becomes a ratio above qx, the two ratios are added, and per-pile
                ' self-weight is subtracted. Example: qx 50, X reactions 60/40, Y reactions 55/45
                ' and sr 5 give ratios ±0.2 and ±0.1, so 18 and 20 become 1.3·50 - 5 = 60, and 19
                ' and 21 become 0.7·50 - 5 = 30.
                If (pile > 1 And pile <> 3) _
                                And Abs(ntmp(0)) > 0.001 _
                                And Abs(ntmp(1)) > 0.001 _
                                And qx > 0.001 Then
                    emax(0) = resf(ji, 18) / qx - 1
                    emax(1) = resf(ji, 19) / qx - 1
                    qmax(0) = resf(ji, 20) / qx - 1
                    qmax(1) = resf(ji, 21) / qx - 1
                    resf(ji, 18) = (1 + emax(0) + qmax(0)) * qx
                    resf(ji, 20) = resf(ji, 18)
                    resf(ji, 19) = (1 + emax(1) + qmax(1)) * qx
                    resf(ji, 21) = resf(ji, 19)
                    resf(ji, 18) = resf(ji, 18) - sr
                    resf(ji, 19) = resf(ji, 19) - sr
                    resf(ji, 20) = resf(ji, 20) - sr
                    resf(ji, 21) = resf(ji, 21) - sr
                    ' nny counts cases where a summed ratio, less twice sr/qx, exceeds 1.
                    If emax(0) + qmax(0) - 2 * sr / qx > 1 Or emax(1) + qmax(1) - 2 * sr / qx > 1 Then
                        nny = nny + 1
                    End If
                End If
                ' npx counts cases with a negative face moment. nqx counts cases where a smallest
                ' reaction is not positive.
                If resf(ji, 4) < -0.001 Or resf(ji, 6) < -0.001 Then
                    npx = npx + 1
                End If
                If resf(ji, 19) < 0.001 Or resf(ji, 21) < 0.001 Then
                    nqx = nqx + 1
                End If
            End If
        Next ji

        ' Reinforcement and bond use this local scaled datf and the plan sides l1 and l2.
        Call base_c_152(datf, dati1, dati2, l1, l2, resf, resi, ls, kei_mat)
        ' Status code, by priority: 1 when a smallest reaction is not positive, else 2 for a
        ' negative moment, else 3 from the combined-ratio count, else 0.
        dati2(10) = 0
        If nqx > 0 Then
            dati2(10) = 1
        ElseIf npx > 0 Then
            dati2(10) = 2
        ElseIf nny > 0 Then
            dati2(10) = 3
        End If
        dati2(11) = 1
        base_c_150 = 1
    End Function

    ' 必要配筋量の計算
    Private Sub base_c_152(ByRef datf() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, _
                           ByVal lx As Single, ByVal ly As Single, _
                           ByRef resf(,) As Single, ByRef resi(,) As Integer, ByRef ls() As Integer, ByVal kei_mat() As Integer)
        ' Sizes main bars from the face moments and works out bond stress for each active case.
        ' Required areas go to resf slots 5 and 7, bond stresses to 9 and 11, ratios to 14 and 15,
        ' and bar counts to resi. datf must already be scaled by base_c_150.
        Dim ji As Integer, nn As Integer, bt(1) As Integer, si(1, 1) As Single, dmax As Integer, dms(10) As Integer, sgl As Single
        Dim ti As Single, tc As Single, al As Single

        ' Bar diameters as plain numbers, indexed like bar_d_c; the anchorage formula below uses
        ' them as the diameter.
        dms(0) = 10 : dms(1) = 13 : dms(2) = 16 : dms(3) = 19 : dms(4) = 22 : dms(5) = 25
        dms(6) = 29 : dms(7) = 32 : dms(8) = 35 : dms(9) = 38 : dms(10) = 41
        bt(0) = dati2(1) : bt(1) = dati2(2)
        ' 主筋の許容応力度
        For ji = 0 To 1
            For nn = 0 To 1
                si(ji, nn) = 0.001 * bar_ft(kei_mat(bt(nn)), ji)
                If ji = 0 And bt(nn) >= 6 Then si(ji, nn) = 0.001 * bar_si(6)
            Next nn
        Next ji

        ' Lever arm: 7/8 of the effective depth D1 - dt.
        tc = (datf(10) - datf(Snmax)) * 7 / 8

        For ji = 0 To 1
            If ls(ji) <> 0 Then
                For nn = 0 To 1
                    ' Required area is 100·M / (si·j). The count is Int(area / bar area) + 1, with
                    ' at least 2 bars. Example: area 10 with D16 (1.99) gives Int(5.03) + 1 = 6.
                    resf(ji, 5 + 2 * nn) = 100 * resf(ji, 4 + 2 * nn) / (si(ji, nn) * tc)
                    resi(ji, nn) = (Int(resf(ji, 5 + 2 * nn) / bar_at(bt(nn)))) + 1
                    If resi(ji, nn) < 2 Then resi(ji, nn) = 2
                Next nn

                For nn = 0 To 1
                    ' ti is the required area over the area provided. sgl divides the value
                    ' currently in slot 9 + 2nn by the bar count times bt + 3, which is 3 for D10
                    ' and rises by one per size. The larger of the two is stored in slot 14 + nn.
                    ti = resf(ji, 5 + 2 * nn) / (resi(ji, nn) * bar_at(bt(nn)))
                    sgl = (resf(ji, 9 + 2 * nn) / (resi(ji, nn) * (bt(nn) + 3)))
                    If ti > sgl Then
                        resf(ji, 14 + nn) = ti
                    Else
                        resf(ji, 14 + nn) = sgl
                    End If
                Next nn

                For nn = 0 To 1
                    ' Bond stress uses the design bar count from dati1 when one is entered,
                    ' otherwise the computed count.
                    If dati1(nn) = 0 Then
                        dmax = resi(ji, nn)
                    Else
                        dmax = dati1(nn)
                    End If
                    ' When dati2(12) = 0, bond stress is 1000·Q / (bars·(bt + 3)·j). Otherwise an
                    ' anchorage check is used: the shorter positive distance from the column face
                    ' to the cap edge, including ex, is scaled back by 10, and then 70, 3.5
                    ' diameters when dati2(6) = 1, and ten times the effective depth are
                    ' subtracted from it.
                    If dati2(Snmax) = 0 Then
                        resf(ji, 9 + 2 * nn) = 1000 * resf(ji, 8 + 2 * nn) / (dmax * (bt(nn) + 3) * tc)
                    Else
                        If nn = 0 Then
                            ti = (lx - datf(8)) / (2) + datf(18)
                            sgl = (lx - datf(8)) / (2) - datf(18)
                        Else
                            ti = (ly - datf(9)) / (2) + datf(19)
                            sgl = (ly - datf(9)) / (2) - datf(19)
                        End If

                        ' Picks the edge distance. Example: lx 300, Ax 50 and ex 20 give 145 and
                        ' 105; both exceed 0.1 and 105 is smaller, so 105 is used. If the first is
                        ' 0.1 or less, the second is used whatever its value.
                        al = dms(bt(nn))
                        If ti < 0.1 Then
                            ti = sgl
                        ElseIf sgl > 0.1 And sgl < ti Then
                            ti = sgl
                        End If
                        ' Continuing the example with dati2(6) = 0: 10·105 - 70 = 980, then 980 -
                        ' 720 = 260 for D1 - dt = 72. With si 2.0 the stress term is 200, so D16
                        ' gives 10·200·16 / (4·260) ≈ 30.8. A length of 0.1 or less leaves the
                        ' slot unchanged.
                        ti = 10 * ti - 70
                        sgl = 100 * si(ji, nn)
                        If dati2(6) = 1 Then
                            ti = ti - 3.5 * al
                            sgl = sgl * 2 / 3
                        End If
                        ti = ti - 10 * ((datf(10) - datf(Snmax)))

                        If ti > 0.1 Then
                            resf(ji, 9 + 2 * nn) = 10 * sgl * al / (4 * ti)
                        End If
                    End If
                Next nn
            End If
        Next ji
    End Sub

    '******* 杭１本当たりのせん断力とモーメントの計算 *******
    Private Sub base_c_153(ByVal nr As Single, ByVal dp As Single, ByVal al As Single, _
                                        ByRef q As Single, ByRef m As Single)
        ' Shear and moment that a pile with load nr and diameter dp sends to a face at signed
        ' distance al, positive when the pile centre is outside the face. A pile wholly outside
        ' counts in full and one wholly inside counts nothing. A straddling pile counts the
        ' fraction of its diameter outside: dp 40 and al 10 give nr·30/40 = 0.75·nr.
        Dim qx As Single, qy As Single

        '　せん断力
        If al - dp / 2 > 0 Then
            qy = nr
        ElseIf al + dp / 2 < 0 Then
            qy = 0
        Else
            qy = nr * (al + dp / 2) / dp
        End If

        '　モーメント
        qx = 0
        ' A negative load is clipped to zero shear and gives no moment. Otherwise the moment is
        ' 0.01·nr·al, and only piles whose centre lies outside the face add to it.
        If qy < 0 Then
            qy = 0
        ElseIf al > 0 Then
            qx = 0.01 * nr * al
        End If
        q = qy
        m = qx
    End Sub


    ' RC基礎の計算実行（呼び出し元は基礎リスト）
    Public Function base_c_170(ByVal datf() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, _
                               ByVal resf(,) As Single, ByVal resi(,) As Integer, ByVal ls() As Integer, ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer, _
                               Optional ByVal flag As Integer = 0) As Integer
        ' データファイルへの書き込み
        If flag = 0 AndAlso base_c_150(datf, dati1, dati2, resf, resi, ls, kei_mat) = 0 Then Return 0
        ' With flag 0 the case is recalculated first, and nothing is written if that fails. Flag 1
        ' stores the arrays exactly as given. After title_fil places the title, the fields follow
        ' in the fixed order that base_c_ref reads: 22 datf and 44 resf Singles (264 bytes), then
        ' 27 Shorts (54 bytes).
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        Call title_fil(title, 0, (n - 1) * datsize + 1)
        Dim ji As Integer, ie As Integer, i2 As Short
        For ji = 0 To 21
            FilePut(1, datf(ji))
        Next ji
        For ji = 0 To 1
            For ie = 0 To 21
                FilePut(1, resf(ji, ie))
            Next ie
        Next ji
        For ji = 0 To 1
            For ie = 0 To 1
                i2 = resi(ji, ie)
                FilePut(1, i2)
            Next ie
        Next ji
        i2 = dati1(0)
        FilePut(1, i2)
        i2 = dati1(1)
        FilePut(1, i2)
        i2 = ls(0)
        FilePut(1, i2)
        i2 = ls(1)
        FilePut(1, i2)
        For ji = 0 To 10
            i2 = kei_mat(ji)
            FilePut(1, i2)
        Next ji
        ' Both bar-size indices are packed into one Short as X + 100·Y. For example, D16 (2) in X
        ' and D19 (3) in Y give 302.
        i2 = dati2(1) + 100 * dati2(2)
        FilePut(1, i2)
        ' r_mode, dati2(5) and dati2(6) are packed as decimal digits, so the first two must stay
        ' within 0 to 9. Example: 1, 0 and 1 give 101.
        i2 = dati2(3) + 10 * dati2(5) + 100 * dati2(6)
        FilePut(1, i2)
        i2 = dati2(4)
        FilePut(1, i2)
        For ji = 7 To 10
            i2 = dati2(ji)
            FilePut(1, i2)
        Next ji
        ' The computed flag and the bond method share one Short as flag + 10·method.
        i2 = dati2(11) + 10 * dati2(Snmax)
        FilePut(1, i2)
        FileClose(1)
        Return 1
    End Function

    ' データの読込（呼び出し元は基礎リスト）
    Public Function base_c_ref(ByRef datf() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, _
                               ByRef resf(,) As Single, ByRef resi(,) As Integer, ByRef ls() As Integer,
                               ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        ' Reads record n field by field in exactly the order base_c_170 writes it, converting the
        ' Shorts back to Integers, and returns 1.
        Dim ji As Integer, ie As Integer, i2 As Short
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        For ji = 0 To 21
            FileGet(1, datf(ji))
        Next ji
        For ji = 0 To 1
            For ie = 0 To 21
                FileGet(1, resf(ji, ie))
            Next ie
        Next ji
        For ji = 0 To 1
            For ie = 0 To 1
                FileGet(1, i2)
                resi(ji, ie) = i2
            Next ie
        Next ji
        FileGet(1, i2)
        dati1(0) = i2
        FileGet(1, i2)
        dati1(1) = i2
        FileGet(1, i2)
        ls(0) = i2
        FileGet(1, i2)
        ls(1) = i2
        For ji = 0 To 10
            FileGet(1, i2)
            kei_mat(ji) = i2
        Next ji
        FileGet(1, i2)
        ' Unpacks the bar sizes. A remainder above 10 cannot be a size index, so the value is then
        ' split with factor 10. Example: 302 gives 2 and 3, while 32 gives remainder 32, so it is
        ' read as 2 and 3 by mod 10 and \10.
        dati2(1) = i2 Mod 100
        dati2(2) = i2 \ 100
        If dati2(1) > 10 Then
            dati2(1) = i2 Mod 10
            dati2(2) = i2 \ 10
        End If
        FileGet(1, i2)
        ' Reverses the digit packing: ones digit to dati2(3), tens to dati2(5), hundreds to
        ' dati2(6).
        dati2(3) = i2 Mod 10
        dati2(5) = (i2 Mod 100) \ 10
        dati2(6) = i2 \ 100
        FileGet(1, i2)
        dati2(4) = i2
        For ji = 7 To 10
            FileGet(1, i2)
            dati2(ji) = i2
        Next ji
        FileGet(1, i2)
        dati2(11) = i2 Mod 10
        dati2(Snmax) = i2 \ 10
        FileClose(1)
        Return 1
    End Function

    '初期設定
    Public Sub base_c_init(ByRef datf() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, _
                           ByRef resf(,) As Single, ByRef resi(,) As Integer, ByRef ls() As Integer, ByRef title As String, ByRef kei_mat() As Integer)
        'データの初期化
        Dim ji As Integer, nn As Integer
        ' Resets one case to defaults: dt 80, strength 21, unit weight 24, index 1 (D13) for both
        ' bar directions, r_mode 1 and layout 1. dati2 is cleared only up to Snmax, and kei_mat is
        ' left as it was.
        For ji = 0 To 21
            datf(ji) = 0
        Next ji
        datf(Snmax) = 80
        datf(20) = 21
        datf(21) = 24
        dati1(0) = 0
        dati1(1) = 0
        For ji = 0 To Snmax
            dati2(ji) = 0
        Next ji
        dati2(1) = 1 : dati2(2) = 1 : dati2(3) = 1 : dati2(4) = 1 : dati2(5) = 0
        For ji = 0 To 1
            For nn = 0 To 21
                resf(ji, nn) = 0
            Next nn
            For nn = 0 To 1
                resi(ji, nn) = 0
            Next nn
            ls(ji) = 0
        Next ji
        title = ""
    End Sub

    ' 結果の表示用データ作成（呼び出し元は表示と作表）
    Public Sub base_c_dsp(ByVal datf() As Single, ByVal dati2() As Integer, _
        ByVal resf(,) As Single, ByVal resi(,) As Integer, ByVal ls() As Integer, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        ' Formats one case's results into m_dsp and sets dsp_flag where a stress exceeds its
        ' allowable value. All slots up to max_dsp are cleared first, and nothing more is filled
        ' when the long-term N, self-weight and short-term total are all zero.
        Dim ji As Integer, nn As Integer, dsp(1) As Single, fa(1) As Single, mr As Single, ltmp As String, scn(7) As Integer

        ' scn maps resf 4 to 11 to display slots; 0 skips the bond stresses 9 and 11, which are
        ' handled below.
        scn(0) = 4 : scn(1) = 5 : scn(2) = 10 : scn(3) = 11 : scn(4) = 6 : scn(5) = 0 : scn(6) = 12 : scn(7) = 0
        For ji = 0 To max_dsp
            m_dsp(ji) = "" : dsp_flag(ji) = 0
        Next ji
        If Abs(resf(0, 1)) + Abs(resf(0, 2)) + Abs(resf(1, 2)) < 0.001 Then Exit Sub
        ' con_use is set to ten times the strength before con_fs and con_fa read it. Afterwards
        ' dsp(ji) is compared with the shear stresses and fa(ji) with the bond stresses.
        con_use = datf(20)
        con_use = 10 * con_use
        Call con_fs(dsp)
        Call con_fa(fa, 0)
        ' With the anchorage method (dati2(12) = 1), the bond limit is cut to 0.8 of its value.
        If dati2(Snmax) = 1 Then
            fa(0) = 0.8 * fa(0)
            fa(1) = 0.8 * fa(1)
        End If
        Call num_out_50(t_to_kn(resf(0, 2)), ltmp)
        m_dsp(0) = Trim(ltmp)
        Call num_out_50(t_to_kn(resf(0, 1)), ltmp)
        m_dsp(1) = Trim(ltmp)
        If ls(1) > 0 Then
            Call num_out_50(t_to_kn(resf(1, 2)), ltmp)
            m_dsp(16) = Trim(ltmp)
        End If
        For ji = 0 To 1
            If ls(ji) > 0 Then
                ' Even positions are forces converted with t_to_kn; odd positions are areas shown
                ' times 100.
                For nn = 0 To 7
                    If scn(nn) > 0 Then
                        If nn Mod 2 = 0 Then
                            Call num_out_60(t_to_kn(resf(ji, 4 + nn)), ltmp)
                        Else
                            Call num_out_60(100 * resf(ji, 4 + nn), ltmp)
                        End If
                        m_dsp(scn(nn) + 15 * ji) = Trim(ltmp)
                    End If
                Next nn
                For nn = 0 To 1
                    ' Shear stresses from resf slots 12 and 13 go to display slots 7 and 13, plus
                    ' 15 per case. Bond stresses are shown only when dati2(11) marks the case as
                    ' computed.
                    Call num_out_32(kgcm2_to_nmm2(resf(ji, nn + Snmax)), ltmp)
                    m_dsp(7 + 6 * nn + 15 * ji) = ltmp
                    If resf(ji, nn + Snmax) > dsp(ji) Then
                        dsp_flag(7 + 6 * nn + 15 * ji) = 1
                    End If
                    If dati2(11) > 0 Then
                        Call num_out_32(kgcm2_to_nmm2(resf(ji, 2 * nn + 9)), ltmp)
                        m_dsp(8 + 6 * nn + 15 * ji) = Trim(ltmp)
                        Call num_out_32(kgcm2_to_nmm2(fa(ji)), ltmp)
                        ' The allowable bond stress goes to slot 32 + nn + 2·ji, which reaches 35,
                        ' the last slot of m_dsp, for the short-term Y entry.
                        m_dsp(32 + nn + 2 * ji) = Trim(ltmp)
                        If resf(ji, 2 * nn + 9) > fa(ji) Then
                            dsp_flag(8 + 6 * nn + 15 * ji) = 1
                        End If
                    End If
                Next nn
                ' The smallest reaction starts from the sentinel 100000. The largest starts from
                ' 0, so it never shows a value below 0.
                mr = 100000
                For nn = 18 To 21
                    If resf(ji, nn) < mr Then mr = resf(ji, nn)
                Next nn
                mr = t_to_kn(mr)
                Call num_out_60(mr, ltmp)
                m_dsp(2 + 15 * ji) = Trim(ltmp)
                mr = 0
                For nn = 18 To 21
                    If resf(ji, nn) > mr Then mr = resf(ji, nn)
                Next nn
                mr = t_to_kn(mr)
                Call num_out_60(mr, ltmp)
                m_dsp(3 + 15 * ji) = Trim(ltmp)
            End If
        Next ji
        For ji = 0 To 1
            If ls(ji) > 0 Then
                For nn = 0 To 1
                    If nn = 0 Then
                        ltmp = bar_d_c(dati2(1))
                    Else
                        ltmp = bar_d_c(dati2(2))
                    End If
                    ' Each bar entry is the required count, a dash, then the size name, for
                    ' example 6-D16.
                    m_dsp(9 + 6 * nn + 15 * ji) = resi(ji, nn) & "-" & ltmp
                Next nn
            End If
        Next ji
    End Sub

    ' 基礎の説明図
    Public Sub base_c_draw_exp(ByRef g As Graphics, ByVal p As Integer)
        ' Draws the explanatory diagram for layout p: an elevation with pile stubs and span
        ' labels, side dimensions for D1, D2 and Df, then the layout's plan through a b_shape
        ' routine. It stores p in the module field pile, which b_shape_17 and b_shape_18 read.
        Dim ji As Integer, x0 As Single, y0 As Single, kei As Single, sn(2, 3) As Single
        Dim nn As Integer, ie As Integer
        pile = p
        x0 = 40 : y0 = 50
        ' sn gives the x positions of the pile columns across a cap 100 units wide: row 0 for two
        ' columns, row 1 for three and row 2 for four.
        sn(0, 0) = 25 : sn(0, 1) = 75 : sn(0, 2) = 0 : sn(0, 3) = 0
        sn(1, 0) = 15 : sn(1, 1) = 50 : sn(1, 2) = 85 : sn(1, 3) = 0
        sn(2, 0) = 11 : sn(2, 1) = 37 : sn(2, 2) = 63 : sn(2, 3) = 89
        If pile = 0 Then
            kei = 25
            Call Nline(g, x0 + 15, y0 + 40, x0 + 85, y0 + 40, COL1, 0, 1)
            Call Nline(g, x0 + 15, y0 + 25, x0 + 35, y0 + 15, COL1, 0, 1) '　左端の斜め線
            Call Nline(g, x0 + 65, y0 + 15, x0 + 85, y0 + 25, COL1, 0, 1) '　右端の斜め線
            Call Nline(g, x0 + 35, y0 + 0, x0 + 35, y0 + 15, COL1, 0, 1)
            Call Nline(g, x0 + 65, y0 + 0, x0 + 65, y0 + 15, COL1, 0, 1)
            Call Nline(g, x0 + 15, y0 + 25, x0 + 15, y0 + 40, COL1, 0, 1) '　左端の縦線
            Call Nline(g, x0 + 85, y0 + 25, x0 + 85, y0 + 40, COL1, 0, 1) '　右端の縦線
            Call Nline(g, x0 + 50 - kei, y0 + 41, x0 + 50 - kei, y0 + 60, COL3, 0, 1)
            Call Nline(g, x0 + 50 + kei, y0 + 41, x0 + 50 + kei, y0 + 60, COL3, 0, 1)
            Call Nline(g, x0 + 50 - kei, y0 + 60, x0 + 50 + kei, y0 + 60, COL3, 2, 1)
            Call Nline(g, x0 + 50, y0 + 10, x0 + 50, y0 + 180, 12, 2, 1)
            ' スパン
            Call Nline(g, x0 + 15, y0 + 208, x0 + 85, y0 + 208, COL2, 0, 1)
            For ji = 0 To 2
                Call Nline(g, x0 + 15 + 35 * ji, y0 + 200, x0 + 15 + 35 * ji, y0 + 208, COL2, 0, 1)
            Next ji
            Call Nprint(g, x0 + 24, y0 + 210, "Ex", 0)
            Call Nprint(g, x0 + 60, y0 + 210, "Ex", 0)
        Else
            Call Nline(g, x0, y0 + 40, x0 + 100, y0 + 40, COL1, 0, 1)
            Call Nline(g, x0, y0 + 25, x0 + 35, y0 + 15, COL1, 0, 1) '　左端の斜め線
            Call Nline(g, x0 + 65, y0 + 15, x0 + 100, y0 + 25, COL1, 0, 1) '　右端の斜め線
            Call Nline(g, x0 + 35, y0 + 0, x0 + 35, y0 + 15, COL1, 0, 1)
            Call Nline(g, x0 + 65, y0 + 0, x0 + 65, y0 + 15, COL1, 0, 1)
            Call Nline(g, x0 + 0, y0 + 25, x0 + 0, y0 + 40, COL1, 0, 1) '　左端の縦線
            Call Nline(g, x0 + 100, y0 + 25, x0 + 100, y0 + 40, COL1, 0, 1) '　右端の縦線
            ' ji is the number of pile columns and kei the drawn pile radius. Layouts 1, 2 and 4
            ' have two columns, 10 has four, and the other layouts below 10 have three.
            If pile = 1 Or pile = 2 Or pile = 4 Then
                ji = 2
                kei = 10
                nn = 0
            ElseIf pile < 10 Then
                ji = 3
                kei = 7
                nn = 1
            Else
                ji = 4
                kei = 5
                nn = 2
            End If
            For ie = 0 To ji - 1
                Call Nline(g, x0 + sn(nn, ie) - kei, y0 + 41, x0 + sn(nn, ie) - kei, y0 + 60, COL3, 0, 1)
                Call Nline(g, x0 + sn(nn, ie) + kei, y0 + 41, x0 + sn(nn, ie) + kei, y0 + 60, COL3, 0, 1)
            Next ie
            For ie = 0 To ji - 1
                Call Nline(g, x0 + sn(nn, ie) - kei, y0 + 60, x0 + sn(nn, ie) + kei, y0 + 60, COL3, 2, 1)
            Next ie
            Call Nline(g, x0, y0 + 208, x0 + 100, y0 + 208, COL2, 0, 1)
            Call Nline(g, x0, y0 + 200, x0, y0 + 208, COL2, 0, 1)
            Call Nline(g, x0 + 100, y0 + 200, x0 + 100, y0 + 208, COL2, 0, 1)
            For ie = 0 To ji - 1
                Call Nline(g, x0 + sn(nn, ie), y0 + 200, x0 + sn(nn, ie), y0 + 208, COL2, 0, 1)
            Next ie
            For ie = 0 To ji - 1
                Call Nline(g, x0 + sn(nn, ie), y0 + 10, x0 + sn(nn, ie), y0 + 180, 12, 2, 1)
            Next ie
            ' Ex labels sit between each edge and its outer column; Px labels sit between
            ' neighbouring columns.
            Call Nprint(g, x0 + sn(nn, 0) / 2 - 8, y0 + 210, "Ex", 0)
            Call Nprint(g, x0 + (100 + sn(nn, ji - 1)) / 2 - 8, y0 + 210, "Ex", 0)
            For ie = 0 To ji - 2
                Call Nprint(g, x0 + (sn(nn, ie) + sn(nn, ie + 1)) / 2 - 8, y0 + 210, "Px", 0)
            Next ie
        End If
        Call Nline(g, x0 + 108, y0 + 25, x0 + 116, y0 + 25, COL2, 0, 1)
        Call Nline(g, x0 + 108, y0 + 40, x0 + 116, y0 + 40, COL2, 0, 1)
        Call Nline(g, x0 + 116, y0 + 25, x0 + 116, y0 + 40, COL2, 0, 1)
        Call Nprint(g, x0 + 120, y0 + 20, "D2", 0)
        Call Nline(g, x0 + 136, y0 + 15, x0 + 144, y0 + 15, COL2, 0, 1)
        Call Nline(g, x0 + 136, y0 + 40, x0 + 144, y0 + 40, COL2, 0, 1)
        Call Nline(g, x0 + 144, y0 + 15, x0 + 144, y0 + 40, COL2, 0, 1)
        Call Nprint(g, x0 + 148, y0 + 20, "D1", 0)
        Call Nline(g, x0 + 50, y0 - 10, x0 + 50, y0 + 10, COL1, 0, 1) ' 矢印
        Call Nline(g, x0 + 50, y0 + 10, x0 + 46, y0 + 6, COL1, 0, 1) ' 矢印
        Call Nline(g, x0 + 50, y0 + 10, x0 + 54, y0 + 6, COL1, 0, 1) ' 矢印
        Call Nprint(g, x0 + 58, y0 - 18, "NL(NE)", 0)
        Call Nline(g, x0 + 126, y0 - 15, x0 + 172, y0 - 15, COL2, 0, 1)
        Call Nline(g, x0 + 164, y0 + 40, x0 + 172, y0 + 40, COL2, 0, 1)
        Call Nline(g, x0 + 172, y0 - 15, x0 + 172, y0 + 40, COL2, 0, 1)
        Call Nprint(g, x0 + 176, y0 + 10, "Df", 0)
        Call Nprint(g, x0 + 148, y0 - 35, "GL", 5)

        ' Layouts 5, 7, 8 and 9 share b_shape_17, which tells them apart through the module field
        ' pile.
        Select Case pile
            Case 0
                Call b_shape_11(g, x0, y0, kei)
            Case 1
                Call b_shape_12(g, x0, y0, kei)
            Case 2
                Call b_shape_13(g, x0, y0, kei)
            Case 3
                Call b_shape_14(g, x0, y0, kei)
            Case 4
                Call b_shape_15(g, x0, y0, kei)
            Case 6
                Call b_shape_16(g, x0, y0, kei)
            Case 10
                Call b_shape_20(g, x0, y0, kei)
            Case Else
                Call b_shape_17(g, x0, y0, kei)
        End Select
    End Sub

    ' 杭の平面形状 --------------
    Private Sub b_shape_11(ByRef g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal kei As Single)
        ' Every plan helper follows the same pattern: an outline box, pile circles of radius kei,
        ' the column and load marks from b_shape_18, then the Y dimension chain from b_shape_19
        ' using the edge and pile-row positions.
        Dim y(2) As Single
        Call Nbox(g, x0 + 15, y0 + 100, x0 + 85, y0 + 170, COL1)
        Call Ncircle(g, x0 + 50, y0 + 135, kei, COL3)
        Call b_shape_18(g, x0, y0, x0 + 35, y0 + 120, x0 + 65, y0 + 150)
        y(0) = y0 + 100
        y(1) = y0 + 135
        y(2) = y0 + 170
        Call b_shape_19(g, x0, y0, 2, y)
    End Sub
    Private Sub b_shape_12(ByRef g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal kei As Single)
        Dim y(2) As Single
        Call Nbox(g, x0, y0 + 120, x0 + 100, y0 + 170, COL1)
        Call Ncircle(g, x0 + 25, y0 + 145, kei, COL3)
        Call Ncircle(g, x0 + 75, y0 + 145, kei, COL3)
        Call b_shape_18(g, x0, y0, x0 + 37, y0 + 135, x0 + 63, y0 + 155)
        y(0) = y0 + 120
        y(1) = y0 + 145
        y(2) = y0 + 170
        Call b_shape_19(g, x0, y0, 2, y)
    End Sub
    Private Sub b_shape_13(ByRef g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal kei As Single)
        Dim y(3) As Single
        Call Nbox(g, x0, y0 + 70, x0 + 100, y0 + 165, COL1)
        Call Ncircle(g, x0 + 25, y0 + 140, kei, COL3)
        Call Ncircle(g, x0 + 75, y0 + 140, kei, COL3)
        Call Ncircle(g, x0 + 50, y0 + 95, kei, COL3)
        Call b_shape_18(g, x0, y0, x0 + 37, y0 + 115, x0 + 63, y0 + 135)
        y(0) = y0 + 70
        y(1) = y0 + 95
        y(2) = y0 + 140
        y(3) = y0 + 165
        Call b_shape_19(g, x0, y0, 3, y)
    End Sub
    Private Sub b_shape_14(ByRef g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal kei As Single)
        Dim y(2) As Single
        Call Nbox(g, x0, y0 + 140, x0 + 100, y0 + 170, COL1)
        Call Ncircle(g, x0 + 15, y0 + 155, kei, COL3)
        Call Ncircle(g, x0 + 50, y0 + 155, kei, COL3)
        Call Ncircle(g, x0 + 85, y0 + 155, kei, COL3)
        Call b_shape_18(g, x0, y0, x0 + 37, y0 + 145, x0 + 63, y0 + 165)
        y(0) = y0 + 140
        y(1) = y0 + 155
        y(2) = y0 + 170
        Call b_shape_19(g, x0, y0, 2, y)
    End Sub
    Private Sub b_shape_15(ByRef g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal kei As Single)
        Dim y(3) As Single
        Call Nbox(g, x0, y0 + 70, x0 + 100, y0 + 170, COL1)
        Call Ncircle(g, x0 + 25, y0 + 145, kei, COL3)
        Call Ncircle(g, x0 + 75, y0 + 145, kei, COL3)
        Call Ncircle(g, x0 + 25, y0 + 95, kei, COL3)
        Call Ncircle(g, x0 + 75, y0 + 95, kei, COL3)
        Call b_shape_18(g, x0, y0, x0 + 37, y0 + 110, x0 + 63, y0 + 130)
        y(0) = y0 + 70
        y(1) = y0 + 95
        y(2) = y0 + 145
        y(3) = y0 + 170
        Call b_shape_19(g, x0, y0, 3, y)
    End Sub
    Public Sub b_shape_16(ByRef g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal kei As Single)
        ' Six piles in two rows of three, 35 units apart.
        Dim ix As Integer, iy As Integer, y(3) As Single
        Call Nbox(g, x0, y0 + 105, x0 + 100, y0 + 170, COL1)
        For ix = 0 To 1
            For iy = 0 To 2
                Call Ncircle(g, x0 + 15 + 35 * iy, y0 + 120 + 35 * ix, kei, COL3)
            Next iy
        Next ix
        Call b_shape_18(g, x0, y0, x0 + 37, y0 + 127, x0 + 63, y0 + 147)
        y(0) = y0 + 105
        y(1) = y0 + 120
        y(2) = y0 + 155
        y(3) = y0 + 170
        Call b_shape_19(g, x0, y0, 3, y)
    End Sub
    Private Sub b_shape_17(ByRef g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal kei As Single)
        ' Covers layout 5 (four corners and a centre pile), 7, 8, and any other index as a 3 by 3
        ' grid. y(1) to y(3) are the three pile rows.
        Dim ix As Integer, iy As Integer, y(4) As Single
        Call Nbox(g, x0, y0 + 70, x0 + 100, y0 + 170, COL1)
        y(0) = y0 + 70
        y(1) = y0 + 85
        y(2) = y0 + 120
        y(3) = y0 + 155
        y(4) = y0 + 170
        If pile = 5 Then
            For ix = 0 To 1
                For iy = 0 To 1
                    Call Ncircle(g, x0 + 15 + 70 * iy, y(1 + ix * 2), kei, COL3)
                Next iy
            Next ix
            Call Ncircle(g, x0 + 50, y(2), kei, COL3)
        ElseIf pile = 7 Then
            For ix = 0 To 1
                For iy = 0 To 1
                    Call Ncircle(g, x0 + 32 + 35 * iy, y(1 + ix * 2), kei, COL3)
                Next iy
            Next ix
            For iy = 0 To 2
                Call Ncircle(g, x0 + 15 + 35 * iy, y(2), kei, COL3)
            Next iy
        ElseIf pile = 8 Then
            For ix = 0 To 1
                For iy = 0 To 2
                    Call Ncircle(g, x0 + 15 + 35 * iy, y(1 + ix * 2), kei, COL3)
                Next iy
            Next ix
            For iy = 0 To 1
                Call Ncircle(g, x0 + 32 + 35 * iy, y(2), kei, COL3)
            Next iy
        Else
            For ix = 0 To 2
                For iy = 0 To 2
                    Call Ncircle(g, x0 + 15 + 35 * iy, y(1 + ix), kei, COL3)
                Next iy
            Next ix
        End If
        Call b_shape_18(g, x0, y0, x0 + 37, y0 + 110, x0 + 63, y0 + 130)
        Call b_shape_19(g, x0, y0, 4, y)
    End Sub
    Private Sub b_shape_18(ByRef g As Graphics, ByVal x0 As Single, ByVal y0 As Single, _
                            ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        ' Draws the column between (x1, y1) and (x2, y2) with its Ax and Ay dimensions and centre
        ' lines. The MLx arc appears for any layout with more than one pile. The MLy arc appears
        ' only when pile > 1 and pile is not 3, the same layouts for which base_c_150 keeps a Y
        ' moment.
        Dim xm As Single, ym As Single
        xm = (x1 + x2) / 2
        ym = (y1 + y2) / 2
        Call NboxFill(g, x1, y1, x2, y2, 7)
        Call Nbox(g, x1, y1, x2, y2, COL1)
        Call Nline(g, x1, y0 + 180, x1, y0 + 180 + 8, COL2, 0, 1)
        Call Nline(g, x2, y0 + 180, x2, y0 + 180 + 8, COL2, 0, 1)
        Call Nline(g, x1, y0 + 180 + 8, x2, y0 + 180 + 8, COL2, 0, 1)
        Call Nprint(g, xm - 8, y0 + 188, "Ax", 0)
        Call Nline(g, x0 - 8, y1, x0 - 16, y1, COL2, 0, 1)
        Call Nline(g, x0 - 8, y2, x0 - 16, y2, COL2, 0, 1)
        Call Nline(g, x0 - 16, y1, x0 - 16, y2, COL2, 0, 1)
        Call Nprint(g, x0 - 36, ym - 8, "Ay", 0)
        Call Nline(g, x0 + 50, y0 + 10, x0 + 50, y0 + 270, COL4, 2, 1) ' 1点鎖線 縦
        Call Nline(g, x0 - 5, ym, x0 + 180, ym, COL4, 2, 1) ' 1点鎖線 横
        If pile > 0 Then
            Call Narc(g, x0 + 50, y0 + 250, 10, 180, 180, 0)
            Call Nline(g, x0 + 60, y0 + 250, x0 + 60, y0 + 240, COL1, 0, 1)
            Call Nprint(g, x0 + 60, y0 + 234, " MLx(MEx)", 0)
        End If
        If pile > 1 And pile <> 3 Then
            Call Narc(g, x0 + 160, ym, 10, 90, 180, 0)
            Call Nline(g, x0 + 160, ym - 10, x0 + 150, ym - 10, COL1, 0, 1)
            Call Nprint(g, x0 + 152, ym + 16, " MLy", 0)
            Call Nprint(g, x0 + 152, ym + 32, "(MEy)", 0)
        End If
        Call Nline(g, x0 + 50, y0 + 260, x0 + 64, y0 + 260, COL1, 0, 1) ' 矢印
        Call Nline(g, x0 + 60, y0 + 256, x0 + 64, y0 + 260, COL1, 0, 1)
        Call Nline(g, x0 + 64 - 4, y0 + 264, x0 + 64, y0 + 260, COL1, 0, 1)
        Call Nprint(g, x0 + 68, y0 + 250, " ex", 0)
        Call Nline(g, x0 + 170, ym, x0 + 170, ym - 14, COL1, 0, 1) ' 矢印
        Call Nline(g, x0 + 170 - 4, ym - 10, x0 + 170, ym - 14, COL1, 0, 1)
        Call Nline(g, x0 + 170 + 4, ym - 10, x0 + 170, ym - 14, COL1, 0, 1)
        Call Nprint(g, x0 + 170 + 4, ym - 22, " ey", 0)
    End Sub
    Private Sub b_shape_19(ByRef g As Graphics, ByVal x0 As Single, ByVal y0 As Single, _
                           ByVal n As Integer, ByVal y() As Single)
        ' Draws a Y dimension chain of n intervals from y(0) to y(n): a tick at each position, Ey
        ' in the first and last interval, Py in the intervals between, and dashed pile lines at
        ' y(1) to y(n - 1). n must be at least 2.
        Dim ji As Integer
        For ji = 0 To n
            Call Nline(g, x0 + 108, y(ji), x0 + 116, y(ji), COL2, 0, 1)
        Next ji
        Call Nline(g, x0 + 116, y(0), x0 + 116, y(n), COL2, 0, 1)
        Call Nprint(g, x0 + 120, (y(0) + y(1)) / 2 - 8, "Ey", 0)
        Call Nprint(g, x0 + 120, (y(n - 1) + y(n)) / 2 - 8, "Ey", 0)
        For ji = 1 To n - 1
            Call Nline(g, x0 - 5, y(ji), x0 + 105, y(ji), COL3, 2, 1)
        Next ji
        If n > 2 Then
            For ji = 1 To n - 2
                Call Nprint(g, x0 + 120, (y(ji) + y(ji + 1)) / 2 - 8, "Py", 0)
            Next ji
        End If
    End Sub


    Private Sub b_shape_20(ByRef g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal kei As Single)
        ' Eight piles as two rows of four, used for layout 10.
        Dim ix As Integer, iy As Integer, y(3) As Single

        Call Nbox(g, x0, y0 + 100, x0 + 100, y0 + 148, COL1)
        For ix = 0 To 1
            For iy = 0 To 3
                Call Ncircle(g, x0 + 11 + 26 * iy, y0 + 112 + 24 * ix, kei, COL3)
            Next iy
        Next ix
        Call b_shape_18(g, x0, y0, x0 + 41, y0 + 115, x0 + 59, y0 + 133)
        y(0) = y0 + 100
        y(1) = y0 + 112
        y(2) = y0 + 136
        y(3) = y0 + 148
        Call b_shape_19(g, x0, y0, 3, y)
    End Sub
    '平面
    Public Sub base_c_draw_shape(ByRef g As Graphics, ByVal datf0() As Single, ByVal pile_t As Integer)
        ' Draws an elevation and a plan of the cap to scale from the case's own dimensions. datf0
        ' is copied and scaled as in base_c_150, the plan is fitted into about 100 units, and pile
        ' grid lines x(0..xn) and y(0..yn) are built. Printed dimensions are ten times the scaled
        ' values, so they show the entered numbers.
        Dim a As Single, b As Single, c As Single, d As Single, e As Single, f As Single, datf() As Single
        Dim ax As Single, ay As Single, ra As Single, sa As Single, ey As Single, ox As Single, oy As Single
        Dim ix As Integer, iy As Integer, r As Single, p As String, x0 As Single, y0 As Single, fh As Single
        Dim x(5) As Single
        Dim xn As Integer, y(4) As Single, yn As Integer

        Dim fn As New Font("MS UI Gothic", 9)

        '  印刷用フォントの設定
        Dim ch As Single = fn.Height / PicScale
        Dim cy As Single = ch / 2
        fn.Dispose()

        ReDim datf(Dn)
        '  長さ単位の変換
        For ix = 0 To Dn
            datf(ix) = datf0(ix)
        Next
        datf(0) = 0.1 * datf(0)
        For ix = 4 To 13
            datf(ix) = 0.1 * datf(ix)
        Next ix
        For ix = 18 To 19
            datf(ix) = 0.1 * datf(ix)
        Next ix
        ' Unlike the calculation, drawing also needs D2 to be positive.
        If datf(5) < 0.001 _
                        Or datf(7) < 0.001 _
                        Or datf(8) < 0.001 _
                        Or datf(9) < 0.001 _
                        Or datf(10) < 0.001 _
                        Or datf(11) < 0.001 _
                        Then
            Call Nprint(g, 10, 10, "データの内容に誤りが", 0)
            Call Nprint(g, 10, 12 + ch, "あるため描画できません", 0)
            Exit Sub
        End If

        ' 平面図
        x0 = 35
        y0 = 0
        Select Case pile_t
            Case 0
                a = 2 * datf(5)
                b = 2 * datf(7)
            Case 1
                a = datf(4) + 2 * datf(5)
                b = 2 * datf(7)
            Case 2, 4
                a = datf(4) + 2 * datf(5)
                b = datf(6) + 2 * datf(7)
            Case 3
                a = 2 * datf(4) + 2 * datf(5)
                b = 2 * datf(7)
            Case 6
                a = 2 * datf(4) + 2 * datf(5)
                b = datf(6) + 2 * datf(7)
            Case 10
                a = 3 * datf(4) + 2 * datf(5)
                b = datf(6) + 2 * datf(7)
            Case Else
                a = 2 * datf(4) + 2 * datf(5)
                b = 2 * datf(6) + 2 * datf(7)
        End Select
        If a < 0.001 Or b < 0.001 Then
            Call err_100(60, 0)
            Exit Sub
        End If
        ' The scale r makes the longer plan side 100 units; if D1 would then be deeper than 50
        ' units, r grows so D1 maps to 50. Example: a 300, b 200 and D1 120 give r 3 and depth 40.
        ' a = b = 150 with D1 100 would give 66.7, so r becomes 2.
        If a > b Then
            r = a / 100
        Else
            r = b / 100
        End If
        If datf(10) / r > 50 Then r = datf(10) / 50
        fh = a / r
        f = b / r
        d = datf(10) / r
        e = datf(11) / r
        ax = datf(8) / r
        ay = datf(9) / r
        ra = datf(4) / r
        sa = datf(6) / r
        c = datf(5) / r
        ey = datf(7) / r
        ' The column is centred in the plan and shifted by ex and ey. For the three-pile triangle
        ' it sits on the centroid instead, Ey + Py/3 from the edge at y(0).
        ox = (fh - ax) / 2
        If pile_t <> 2 Then
            oy = (f - ay) / 2
        Else
            oy = ey + sa / 3 - ay / 2
        End If
        ox = ox + datf(18) / r
        oy = oy + datf(19) / r

        ' 断面図
        Call Nline(g, x0, y0 + 100, x0 + fh, y0 + 100, COL1, 0, 1)
        Call Nline(g, x0 + ox, y0 + 100 - d, x0, y0 + 100 - e, COL1, 0, 1)
        Call Nline(g, x0 + ox + ax, y0 + 100 - d, x0 + fh, y0 + 100 - e, COL1, 0, 1)
        Call Nline(g, x0 + ox, y0 + 100 - d, x0 + ox, y0 + 100 - d - 20, COL1, 0, 1)
        Call Nline(g, x0 + ox + ax, y0 + 100 - d, x0 + ox + ax, y0 + 100 - d - 20, COL1, 0, 1)
        Call Nline(g, x0, y0 + 100 - e, x0, y0 + 100, COL1, 0, 1)
        Call Nline(g, x0 + fh, y0 + 100 - e, x0 + fh, y0 + 100, COL1, 0, 1)

        ' 矢印
        Call Nline(g, x0 + ox + ax / 2, y0 + 70 - d, x0 + ox + ax / 2, y0 + 90 - d, COL1, 0, 1)
        Call Nline(g, x0 + ox + ax / 2, y0 + 90 - d, x0 + ox + ax / 2 - 4, y0 + 86 - d, COL1, 0, 1)
        Call Nline(g, x0 + ox + ax / 2 + 4, y0 + 86 - d, x0 + ox + ax / 2, y0 + 90 - d, COL1, 0, 1)
        Call Nprint(g, x0 + ox + ax / 2 + 8, y0 + 62 - d, "N", 0)

        ' 平面図の外形線
        Call Nbox(g, x0, y0 + 230 - f, x0 + fh, y0 + 230, COL1)
        Call Nbox(g, x0 + ox, y0 + 230 - oy - ay, x0 + ox + ax, y0 + 230 - oy, COL1)

        ' 縦位置
        x(0) = x0
        x(1) = x0 + c
        Select Case pile_t
            Case 0
                xn = 2
            Case 1, 2, 4
                xn = 3
            Case 10
                xn = 5
                x(2) = x(1) + ra
                x(3) = x(2) + ra
            Case Else
                xn = 4
                x(2) = x0 + fh / 2
        End Select
        x(xn) = x0 + fh
        x(xn - 1) = x(xn) - c

        ' 横位置
        y(0) = y0 + 230
        y(1) = y(0) - ey
        Select Case pile_t
            Case 0, 1, 3
                yn = 2
            Case 2, 4, 6, 10
                yn = 3
            Case Else
                yn = 4
                y(2) = y(0) - f / 2
        End Select
        y(yn) = y(0) - f
        y(yn - 1) = y(yn) + ey


        ' 寸法
        p = float_to_str(10 * datf(5), 0)
        Call Nprint(g, (x(0) + x(1)) / 2 - cy, y0 + 246, p, 0)
        Call Nprint(g, (x(xn - 1) + x(xn)) / 2 - cy, y0 + 246, p, 0)

        p = float_to_str(10 * datf(4), 0)
        If xn > 2 Then
            For ix = 1 To xn - 2
                ' For layout 10, the middle Px label stays on the first text line while the other
                ' two drop 1.5 lines, staggering neighbouring labels.
                If Not (pile_t = 10 And ix = 2) Then
                    Call Nprint(g, (x(ix) + x(ix + 1)) / 2 - cy, y0 + 246 + 1.5 * ch, p, 0)
                Else
                    Call Nprint(g, (x(ix) + x(ix + 1)) / 2 - cy, y0 + 246, p, 0)
                End If
            Next ix
        End If

        ' Column-face-to-edge distances are printed only when positive.
        If (a - datf(8)) / 2 + datf(18) > 0.001 Then
            p = float_to_str(10 * ((a - datf(8)) / 2 + datf(18)), 0)
            Call Nprint(g, x0 + ox / 2 - cy, y0 + 254 + 3 * ch, p, 0)
        End If
        If (a - datf(8)) / 2 - datf(18) > 0.001 Then
            p = float_to_str(10 * ((a - datf(8)) / 2 - datf(18)), 0)
            Call Nprint(g, x0 + (ox + ax + fh) / 2 - cy, y0 + 254 + 3 * ch, p, 0)
        End If
        p = float_to_str(10 * datf(8), 0)
        Call Nprint(g, x0 + ox + ax / 2 - cy, y0 + 254 + 4.5 * ch, p, 0)
        For ix = 0 To xn
            Call Nline(g, x(ix), y0 + 238, x(ix), y0 + 246, COL2, 0, 1)
        Next ix
        Call Nline(g, x0, y0 + 246, x0 + fh, y0 + 246, COL2, 0, 1)
        Call Nline(g, x0, y0 + 246 + 3 * ch, x0, y0 + 254 + 3 * ch, COL2, 0, 1)
        Call Nline(g, x0 + fh, y0 + 246 + 3 * ch, x0 + fh, y0 + 254 + 3 * ch, COL2, 0, 1)
        Call Nline(g, x0 + ox, y0 + 246 + 3 * ch, x0 + ox, y0 + 254 + 3 * ch, COL2, 0, 1)
        Call Nline(g, x0 + ox + ax, y0 + 246 + 3 * ch, x0 + ox + ax, y0 + 254 + 3 * ch, COL2, 0, 1)
        Call Nline(g, x0, y0 + 254 + 3 * ch, x0 + fh, y0 + 254 + 3 * ch, COL2, 0, 1)


        p = float_to_str(10 * datf(7), 0)
        Call Nprint(g, x0 + fh + 18, (y(0) + y(1)) / 2 - ch / 2, p, 0)
        Call Nprint(g, x0 + fh + 18, (y(yn) + y(yn - 1)) / 2 - ch / 2, p, 0)

        p = float_to_str(10 * datf(6), 0)
        If yn > 2 Then
            For ix = 1 To yn - 2
                Call Nprint(g, x0 + fh + 16, (y(ix) + y(ix + 1)) / 2 - ch / 2, p, 0)
            Next ix
        End If
        ' In Y, the triangle layout measures from its centroid line; the other layouts measure
        ' from the centred column.
        If pile_t = 2 Then
            ra = datf(7) + datf(6) / 3 - datf(9) / 2 + datf(19)
        Else
            ra = (b - datf(9)) / 2 + datf(19)
        End If

        If ra > 0.001 Then
            p = float_to_str(10 * ra, 0)
            Call Nprint(g, x0 + fh + 58, y0 + 226 - oy / 2, p, 0)
        End If
        If pile_t = 2 Then
            ra = datf(7) + datf(6) * 2 / 3 - datf(9) / 2 - datf(19)
        Else
            ra = (b - datf(9)) / 2 - datf(19)
        End If
        If ra > 0.001 Then
            p = float_to_str(10 * ra, 0)
            Call Nprint(g, x0 + fh + 58, y0 + 230 - oy - ay - (f - oy - ay) / 2 - ch / 2, p, 0)
        End If
        p = float_to_str(10 * datf(9), 0)
        Call Nprint(g, x0 + fh + 58, y0 + 230 - oy - ay / 2 - ch / 2, p, 0)
        For ix = 0 To yn
            Call Nline(g, x0 + fh + 8, y(ix), x0 + fh + 16, y(ix), COL2, 0, 1)
        Next ix
        Call Nline(g, x0 + fh + 16, y0 + 230, x0 + fh + 16, y0 + 230 - f, COL2, 0, 1)
        Call Nline(g, x0 + fh + 56, y0 + 230, x0 + fh + 56, y0 + 230 - f, COL2, 0, 1)
        Call Nline(g, x0 + fh + 48, y0 + 230, x0 + fh + 56, y0 + 230, COL2, 0, 1)
        Call Nline(g, x0 + fh + 48, y0 + 230 - f, x0 + fh + 56, y0 + 230 - f, COL2, 0, 1)
        Call Nline(g, x0 + fh + 48, y0 + 230 - oy, x0 + fh + 56, y0 + 230 - oy, COL2, 0, 1)
        Call Nline(g, x0 + fh + 48, y0 + 230 - oy - ay, x0 + fh + 56, y0 + 230 - oy - ay, COL2, 0, 1)

        ' 断面の寸法
        If d - e > 0.001 Then
            p = float_to_str(10 * datf(11), 0)
            Call Nprint(g, x0 + fh + 18, y0 + 100 - e / 2 - ch / 2, p, 0)
            Call Nline(g, x0 + fh + 8, y0 + 100, x0 + fh + 16, y0 + 100, COL2, 0, 1)
            Call Nline(g, x0 + fh + 8, y0 + 100 - e, x0 + fh + 16, y0 + 100 - e, COL2, 0, 1)
            Call Nline(g, x0 + fh + 16, y0 + 100, x0 + fh + 16, y0 + 100 - e, COL2, 0, 1)
        End If
        p = float_to_str(10 * datf(10), 0)
        Call Nprint(g, x0 + fh + 58, y0 + 100 - d / 2 - ch / 2, p, 0)
        Call Nline(g, x0 + fh + 56, y0 + 100, x0 + fh + 56, y0 + 100 - d, COL2, 0, 1)
        Call Nline(g, x0 + fh + 48, y0 + 100, x0 + fh + 56, y0 + 100, COL2, 0, 1)
        Call Nline(g, x0 + fh + 48, y0 + 100 - d, x0 + fh + 56, y0 + 100 - d, COL2, 0, 1)

        ' 杭（断面）
        c = datf(0) / r / 2
        For ix = 1 To xn - 1
            Call Nline(g, x(ix) - c, y0 + 100, x(ix) - c, y0 + 120, COL3, 0, 1)
            Call Nline(g, x(ix) + c, y0 + 100, x(ix) + c, y0 + 120, COL3, 0, 1)
        Next ix
        For ix = 1 To xn - 1
            Call Nline(g, x(ix) - c, y0 + 120, x(ix) + c, y0 + 120, COL3, 2, 1)
        Next ix

        ' 杭（平面）
        Select Case pile_t
            Case 2
                For ix = 0 To 1
                    Call Ncircle(g, x(ix + 1), y(1), c, 5)
                Next ix
                Call Ncircle(g, (x(1) + x(2)) / 2, y(2), c, COL3)
            Case 5
                For ix = 0 To 1
                    For iy = 0 To 1
                        Call Ncircle(g, x(ix * 2 + 1), y(iy * 2 + 1), c, COL3)
                    Next iy
                Next ix
                Call Ncircle(g, x(2), y(2), c, COL3)
            Case 7
                For ix = 0 To 2
                    Call Ncircle(g, x(ix + 1), y(2), c, COL3)
                Next ix
                For ix = 0 To 1
                    For iy = 1 To 2
                        Call Ncircle(g, (x(iy) + x(iy + 1)) / 2, y(ix * 2 + 1), c, COL3)
                    Next iy
                Next ix
            Case 8
                For ix = 1 To 2
                    Call Ncircle(g, (x(ix) + x(ix + 1)) / 2, y(2), c, COL3)
                Next ix
                For ix = 0 To 1
                    For iy = 0 To 2
                        Call Ncircle(g, x(iy + 1), y(ix * 2 + 1), c, COL3)
                    Next iy
                Next ix
            Case Else
                For ix = 1 To xn - 1
                    For iy = 1 To yn - 1
                        Call Ncircle(g, x(ix), y(iy), c, COL3)
                    Next iy
                Next ix
        End Select

        ' 杭芯線（縦）
        For ix = 1 To xn - 1
            Call Nline(g, x(ix), y0 + 90 - d, x(ix), y0 + 235, 12, 2, 1)
        Next ix

        ' 杭芯線（横）
        For iy = 1 To yn - 1
            Call Nline(g, x0 - 10, y(iy), x0 + fh + 10, y(iy), 12, 2, 1)
        Next iy

    End Sub


    ' 配筋計算書の作成
    Public Function base_c_180(ByVal g As Graphics) As Integer
        ' Prints report pages starting at record pr_data_count on page pr_page_count. It returns
        ' the record number to resume from on the next page, or 0 once the last record to print
        ' has been reached.
        Dim pgc As Integer, dac As Integer, onn As Integer, nnn As Integer, col As Integer
        Dim datf(Dn) As Single, dati1(1) As Integer, dati2(Snmax) As Integer, onff As Integer, cou As Integer
        Dim resf(1, Dn) As Single, resi(1, 1) As Integer, title As String, kei_mat(10) As Integer, ls(1) As Integer

        pgc = pr_page_count : dac = pr_data_count

        ' 印刷の初期化
        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, pgc)
        If pgc = 1 Then Call pr_caption_print(g)

        col = 0
        onn = 0
        ' nnn is the last record to print: counter when printing everything, or the
        ' highest-numbered record marked in onoff when only selected records are printed.
        If pr_some_data = 0 Then
            nnn = counter
        Else
            nnn = 0
            For onff = 1 To counter
                If onoff(onff) = 1 Then nnn = onff
            Next onff
        End If

        ' 基礎１本の計算書作成
        For cou = dac To nnn
            onff = 1
            If pr_some_data = 1 Then onff = onoff(cou)
            If onff = 0 Then Continue For
            If base_c_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, cou) > 0 Then
                Call base_c_181(g, datf, dati1, dati2, resf, resi, ls, title, kei_mat)
                onn = onn + 1
                ' onn counts records in the current column. When it reaches pr_yn with records
                ' left, a one-column page or a filled second column ends the page and returns the
                ' next record; otherwise printing moves on to the second column. Example: pr_xn 2
                ' and pr_yn 3 put records 1–3 in column 0 and 4–6 in column 1, then return 7.
                If cou < nnn Then
                    If onn = pr_yn Then
                        onn = 0
                        If pr_xn = 1 Or col = 1 Then
                            Return cou + 1
                        Else
                            col = 1
                        End If
                    End If
                End If
                Call pr_set_info(col, onn)
            Else
                Return 0
            End If
        Next cou
        Return 0
    End Function


    ' 基礎1本の計算書の作成
    Private Sub base_c_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, _
                           ByVal resf(,) As Single, ByVal resi(,) As Integer, ByVal ls() As Integer, ByVal title As String, ByVal kei_mat() As Integer)
        ' Prints one record: a results table for both load cases, with short-term rows ie = 10
        ' lines below the long-term ones, and the cap drawing from base_c_182.
        Dim ie As Integer, il As Integer, ix As Integer, smx As Single, smn As Single
        Dim m10 As Font, m9 As Font, mf As Font
        Dim dsp(22) As String, lty As String, dps(1) As Single, dpa(1) As Single, bo As Integer, baa As Single, bbb As Single

        '  印刷用の設定
        Dim clm(8) As Integer, scn(10) As Integer

        m10 = New Font(pr_font_name, pr_font_size1)
        m9 = New Font(pr_font_name, 0.7 * pr_font_size1)
        mf = New Font("ＭＳ ゴシック", pr_font_size1)

        clm(0) = 3 : clm(1) = 6 : clm(2) = 10 : clm(3) = 11 : clm(4) = 13
        clm(5) = 16 : clm(6) = 20 : clm(7) = 21 : clm(8) = 23
        scn(0) = 1 : scn(1) = 2 : scn(2) = 3 : scn(3) = 3 : scn(4) = 4 : scn(5) = 5
        scn(6) = 6 : scn(7) = 7 : scn(8) = 8 : scn(9) = 9 : scn(10) = 8
        ie = 10
        pr_scale_x = 1 : pr_scale_y = 1

        ' 位置とタイトル
        Call pr_title_print(g, title, 0)
        Call pr_box(g, chrx, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        ' The heading shows pile count and diameter, for example 4-600φ, using the same count
        ' table as base_c_150.
        dsp(0) = Trim(scn(dati2(4))) & "-"
        dsp(0) = dsp(0) & Format((datf(0)), "####") & "φ"
        Call pr_print1(g, m10, 1.5, 2, dsp(0))
        lty = "dt = " & float_to_int_to_str(datf(Snmax))
        If datf(13) > 0.001 And dati2(7) = 0 Then lty = lty & ", Df = " & float_to_int_to_str(datf(13))
        Call pr_print1(g, m10, 23, 2, lty)
        lty = "使用材料: Fc" & Format(datf(20), "####")
        ' The material line names the grade for the smaller of the two bar-size indices.
        If dati2(1) < dati2(2) Then
            bo = dati2(1)
        Else
            bo = dati2(2)
        End If
        lty = lty & " " & bar_m_c(kei_mat(bo))
        Call pr_print1(g, m10, 24, 2, lty)
        ' The table is printed with cur_x advanced by bbb character widths. cur_x goes back to baa
        ' for the drawing, which is scaled so that 240 drawing units span those bbb characters.
        bbb = 36 : baa = cur_x : cur_x = cur_x + bbb * chrx
        Call pr_print1(g, m10, 1.5, 1, "長期荷重")
        Call pr_print1(g, m10, 11.5, 1, "短期荷重")
        For ix = 0 To 1
            Call pr_print1(g, mf, 1.5 + ie * ix, 17, "→")
            Call pr_print1(g, mf, 1.5 + ie * ix, 16.25, "←")
            Call pr_print1(g, mf, 1.75 + ie * ix, 32, "↓")
            Call pr_print1(g, mf, 1.25 + ie * ix, 32, "↑")
            Call pr_print1(g, m10, 3 + ie * ix, 3, "N   N'")
            Call pr_print1(g, m10, 4 + ie * ix, 3, "Mt")
            Call pr_print1(g, m10, 5 + ie * ix, 2, "R   R")
            Call pr_print1(g, m10, 6 + ie * ix, 3, "M  (at)")
            Call pr_print1(g, m10, 7 + ie * ix, 3, "Q")
            Call pr_print1(g, m10, 8 + ie * ix, 2.5, "τ  fs")
            If dati2(Snmax) = 0 Then
                Call pr_print1(g, m10, 9 + ie * ix, 1.5, "τ   fa")
            Else
                Call pr_print1(g, m10, 9 + ie * ix, 1.5, "τ  .8fa")
            End If
            Call pr_print1(g, m10, 10 + ie * ix, 1, "必要配筋")
        Next ix
        Call pr_print1(g, m10, 22, 1, "設計配筋")

        ' 添字の表示
        If dati2(Snmax) = 0 Then
            lty = "a1"
        Else
            lty = "a2"
        End If
        ' Subscripts are placed slightly differently for PDF output.
        If _pdf = 0 Then
            For ix = 0 To 1
                Call pr_print1(g, m9, 5.25 + ie * ix, 3.3, "min")
                Call pr_print1(g, m9, 5.25 + ie * ix, 7.3, "max")
                Call pr_print1(g, m9, 9.25 + ie * ix, 3.5, lty)
            Next ix
        Else
            For ix = 0 To 1
                Call pr_print1(g, m9, 5.25 + ie * ix, 3, "min")
                Call pr_print1(g, m9, 5.25 + ie * ix, 7, "max")
                Call pr_print1(g, m9, 9.25 + ie * ix, 3.25, lty)
            Next ix
        End If

        ' 応力値
        For il = 0 To 22
            dsp(il) = ""
        Next il
        ' Allowable stresses are found as in base_c_dsp: con_use set to ten times the strength,
        ' and the bond limit cut to 0.8 for the anchorage method.
        con_use = datf(20)
        con_use = 10 * con_use
        Call con_fs(dps)
        Call con_fa(dpa, 0)
        If dati2(Snmax) = 1 Then
            dpa(0) = 0.8 * dpa(0)
            dpa(1) = 0.8 * dpa(1)
        End If
        For il = 0 To 1
            For ix = 0 To 22
                dsp(ix) = ""
            Next ix
            If ls(il) > 0 Then
                For ix = 0 To 2
                    Call num_out_60(t_to_kn(resf(il, ix)), lty)
                    dsp(ix) = " " & lty
                Next ix
                dsp(2) = "ΣN" & " = " & Trim(dsp(2))
                Call pr_print3(g, m10, 3 + ie * il, 10, dsp(0), 17, dsp(1), 28, dsp(2))
                For ix = 0 To 1
                    Call num_out_60(t_to_kn(resf(il, 16 + ix)), lty)
                    dsp(3 + ix) = " " & lty
                Next ix
                Call pr_print2(g, m10, 4 + ie * il, 10, dsp(3), 25, dsp(4))
                smn = 100000 : smx = 0
                For ix = 18 To 21
                    If resf(il, ix) < smn Then smn = resf(il, ix)
                    If resf(il, ix) > smx Then smx = resf(il, ix)
                Next ix
                Call num_out_60(t_to_kn(smn), dsp(5))
                Call num_out_60(t_to_kn(smx), dsp(6))
                Call pr_print2(g, m10, 5 + ie * il, 11, dsp(5), 18, dsp(6))
                ' Even positions are forces in kN and odd positions areas times 100. Empty strings
                ' are padded to six spaces so the parenthesised entries keep their columns.
                For ix = 0 To 7
                    If ix Mod 2 = 0 Then
                        Call num_out_60(t_to_kn(resf(il, 4 + ix)), dsp(7 + ix))
                    Else
                        Call num_out_60(100 * resf(il, 4 + ix), dsp(7 + ix))
                    End If
                    If dsp(7 + ix) = "" Then
                        dsp(7 + ix) = "      "
                    End If
                Next ix
                Call pr_print1(g, m10, 6 + ie * il, 11, dsp(7) & "(" & dsp(8) & ")")
                Call pr_print1(g, m10, 6 + ie * il, 26, dsp(9) & "(" & dsp(10) & ")")
                Call pr_print1(g, m10, 7 + ie * il, 11, dsp(11))
                Call pr_print1(g, m10, 7 + ie * il, 26, dsp(13))
                For ix = 0 To 1
                    ' Shear stress is printed with its limit and a < or > sign. The limit is
                    ' printed from dps directly when unit_si is 0, and as 0.1·dps otherwise.
                    If resf(il, Snmax + ix) > 0.001 Then
                        Call num_out_32(kgcm2_to_nmm2(resf(il, Snmax + ix)), dsp(15 + 2 * ix))
                        If unit_si = 0 Then
                            Call num_out_31(dps(il), dsp(16 + 2 * ix))
                        Else
                            Call num_out_32(0.1 * dps(il), dsp(16 + 2 * ix))
                        End If
                        If resf(il, Snmax + ix) < dps(il) Then
                            dsp(16 + 2 * ix) = " < " & Trim(dsp(16 + 2 * ix))
                        Else
                            dsp(16 + 2 * ix) = " > " & Trim(dsp(16 + 2 * ix))
                        End If
                    End If
                Next ix
                Call pr_print2(g, m10, 8 + ie * il, 11, dsp(15) & dsp(16), 26, dsp(17) & dsp(18))
                ' Bond stress rows appear only for records whose computed flag is set.
                If dati2(11) > 0 Then
                    For ix = 0 To 1
                        Call num_out_32(kgcm2_to_nmm2(resf(il, 9 + 2 * ix)), dsp(15 + 2 * ix))
                        If dsp(15 + 2 * ix) = "" Then
                            dsp(15 + 2 * ix) = "  0.00"
                        End If
                        If unit_si = 0 Then
                            Call num_out_32(dpa(il), dsp(16 + 2 * ix))
                        Else
                            Call num_out_32(0.1 * dpa(il), dsp(16 + 2 * ix))
                        End If
                        If resf(il, 9 + 2 * ix) < dpa(il) Then
                            dsp(16 + 2 * ix) = " < " & Trim(dsp(16 + 2 * ix))
                        Else
                            dsp(16 + 2 * ix) = " > " & Trim(dsp(16 + 2 * ix))
                        End If
                    Next ix
                    Call pr_print2(g, m10, 9 + ie * il, 11, dsp(15) & dsp(16), 26, dsp(17) & dsp(18))
                End If
                For ix = 0 To 1
                    If resi(il, ix) > 0 Then
                        Call num_out_30(resi(il, ix), dsp(19 + ix))
                        dsp(19 + ix) = dsp(19 + ix) & "-" & bar_d_c(dati2(1 + ix))
                    End If
                Next ix
                Call pr_print2(g, m10, 10 + ie * il, 17, dsp(19), 32, dsp(20))
            End If
        Next il
        ' The design bars come from dati1, paired with the same size indices as the required bars.
        For il = 0 To 1
            If dati1(il) > 0 Then
                Call num_out_30(dati1(il), dsp(21 + il))
                dsp(21 + il) = dsp(21 + il) & "-" & bar_d_c(dati2(1 + il))
            End If
        Next il
        Call pr_print2(g, m10, 22, 17, dsp(21), 32, dsp(22))
        m10.Dispose() : m9.Dispose() : mf.Dispose()

        ' フレーム
        Call pr_line(g, 0, line_h, 0, (pr_yw - 1) * line_h, 0, 1)
        For ix = 0 To 8
            Call pr_line(g, 0, clm(ix) * line_h, (pr_xw - bbb) * chrx, clm(ix) * line_h, 0, 1)
        Next ix
        Call pr_line(g, 11 * chrx, 3 * line_h, 11 * chrx, 11 * line_h, 0, 1)
        Call pr_line(g, 26 * chrx, 3 * line_h, 26 * chrx, 11 * line_h, 0, 1)
        Call pr_line(g, 11 * chrx, 13 * line_h, 11 * chrx, 21 * line_h, 0, 1)
        Call pr_line(g, 26 * chrx, 13 * line_h, 26 * chrx, 21 * line_h, 0, 1)

        ' 右側配筋図
        cur_x = baa
        pr_scale_x = bbb * chrx / 240
        pr_scale_y = pr_scale_x
        Call base_c_182(g, datf, dati2(4))
    End Sub


    ' 計算書の基礎図
    Private Sub base_c_182(ByVal g As Graphics, ByVal datf0() As Single, ByVal pile_t As Integer)
        ' Report version of base_c_draw_shape, with the same scaling and grid. It draws with
        ' pr_line, pr_box and pr_circle from y0 = 10 and centres labels by character count using
        ' the print-font ratio.
        Dim a As Single, b As Single, c As Single, d As Single, e As Single, f As Single, datf() As Single
        Dim ax As Single, ay As Single, ra As Single, sa As Single, ey As Single, ox As Single, oy As Single
        Dim ix As Integer, iy As Integer, r As Single, p As String, x0 As Single, y0 As Single, fh As Single
        Dim x(5) As Single, xn As Integer, mf As Font
        Dim y(4) As Single, yn As Integer

        mf = New Font(pr_font_name, pr_font_size2)
        ReDim datf(Dn)
        ' 長さ単位の変換
        For ix = 0 To Dn
            datf(ix) = datf0(ix)
        Next
        datf(0) = 0.1 * datf(0)
        For ix = 4 To 13
            datf(ix) = 0.1 * datf(ix)
        Next ix
        For ix = 18 To 19
            datf(ix) = 0.1 * datf(ix)
        Next ix

        '  印刷用フォントの設定
        Dim ch As Single = chrx * pr_font_size2 / pr_font_size1
        Dim cy As Single = chry * pr_font_size2 / pr_font_size1
        ' 平面図
        x0 = 35 : y0 = 10
        Select Case pile_t
            Case 0
                a = 2 * datf(5)
                b = 2 * datf(7)
            Case 1
                a = datf(4) + 2 * datf(5)
                b = 2 * datf(7)
            Case 2, 4
                a = datf(4) + 2 * datf(5)
                b = datf(6) + 2 * datf(7)
            Case 3
                a = 2 * datf(4) + 2 * datf(5)
                b = 2 * datf(7)
            Case 6
                a = 2 * datf(4) + 2 * datf(5)
                b = datf(6) + 2 * datf(7)
            Case 10
                a = 3 * datf(4) + 2 * datf(5)
                b = datf(6) + 2 * datf(7)
            Case Else
                a = 2 * datf(4) + 2 * datf(5)
                b = 2 * datf(6) + 2 * datf(7)
        End Select
        ' The print font is disposed on this early return too.
        If a < 0.001 Or b < 0.001 Then
            Call err_100(1, 0)
            mf.Dispose()
            Exit Sub
        End If
        If a > b Then
            r = a / 100
        Else
            r = b / 100
        End If
        If datf(10) / r > 50 Then r = datf(10) / 50
        fh = a / r
        f = b / r
        d = datf(10) / r
        e = datf(11) / r
        ax = datf(8) / r
        ay = datf(9) / r
        ra = datf(4) / r
        sa = datf(6) / r
        c = datf(5) / r
        ey = datf(7) / r
        ox = (fh - ax) / 2
        If pile_t <> 2 Then
            oy = (f - ay) / 2
        Else
            oy = ey + sa / 3 - ay / 2
        End If
        ox = ox + datf(18) / r
        oy = oy + datf(19) / r

        ' 断面図
        Call pr_line(g, x0, y0 + 100, x0 + fh, y0 + 100, 0, 1)
        Call pr_line(g, x0 + ox, y0 + 100 - d, x0, y0 + 100 - e, 0, 1)
        Call pr_line(g, x0 + ox + ax, y0 + 100 - d, x0 + fh, y0 + 100 - e, 0, 1)
        Call pr_line(g, x0 + ox, y0 + 100 - d, x0 + ox, y0 + 100 - d - 20, 0, 1)
        Call pr_line(g, x0 + ox + ax, y0 + 100 - d, x0 + ox + ax, y0 + 100 - d - 20, 0, 1)
        Call pr_line(g, x0, y0 + 100 - e, x0, y0 + 100, 0, 1)
        Call pr_line(g, x0 + fh, y0 + 100 - e, x0 + fh, y0 + 100, 0, 1)

        ' 矢印
        Call pr_line(g, x0 + ox + ax / 2, y0 + 70 - d, x0 + ox + ax / 2, y0 + 90 - d, 0, 1)
        Call pr_line(g, x0 + ox + ax / 2, y0 + 90 - d, x0 + ox + ax / 2 - 4, y0 + 86 - d, 0, 1)
        Call pr_line(g, x0 + ox + ax / 2 + 4, y0 + 86 - d, x0 + ox + ax / 2, y0 + 90 - d, 0, 1)
        Call pr_print0(g, mf, x0 + ox + ax / 2 + 8, y0 + 62 - d, "N")

        ' 平面図の外形線
        Call pr_box(g, x0, y0 + 230 - f, x0 + fh, y0 + 230, 1)
        Call pr_box(g, x0 + ox, y0 + 230 - oy - ay, x0 + ox + ax, y0 + 230 - oy, 1)

        ' 縦位置
        x(0) = x0
        x(1) = x0 + c
        Select Case pile_t
            Case 0
                xn = 2
            Case 1, 2, 4
                xn = 3
            Case 10
                xn = 5
                x(2) = x(1) + ra
                x(3) = x(2) + ra
            Case Else
                xn = 4
                x(2) = x0 + fh / 2
        End Select
        x(xn) = x0 + fh
        x(xn - 1) = x(xn) - c

        ' 横位置
        y(0) = y0 + 230
        y(1) = y(0) - ey
        Select Case pile_t
            Case 0, 1, 3
                yn = 2
            Case 2, 4, 6, 10
                yn = 3
            Case Else
                yn = 4
                y(2) = y(0) - f / 2
        End Select
        y(yn) = y(0) - f
        y(yn - 1) = y(yn) + ey


        ' 寸法
        p = float_to_int_to_str(10 * datf(5))
        Call pr_print0(g, mf, (x(0) + x(1)) / 2 - Len(p) * ch / 2, y0 + 246, p)
        Call pr_print0(g, mf, (x(xn - 1) + x(xn)) / 2 - Len(p) * ch / 2, y0 + 246, p)
        p = float_to_int_to_str(10 * datf(4))
        If xn > 2 Then
            For ix = 1 To xn - 2
                If Not (pile_t = 10 And ix = 2) Then
                    Call pr_print0(g, mf, (x(ix) + x(ix + 1)) / 2 - Len(p) * ch / 2, y0 + 246 + 1.5 * cy, p)
                Else
                    Call pr_print0(g, mf, (x(ix) + x(ix + 1)) / 2 - Len(p) * ch / 2, y0 + 246, p)
                End If
            Next ix
        End If
        If (a - datf(8)) / 2 + datf(18) > 0.001 Then
            p = float_to_int_to_str(10 * ((a - datf(8)) / 2 + datf(18)))
            Call pr_print0(g, mf, x0 + ox / 2 - Len(p) * ch / 2, y0 + 254 + 3 * cy, p)
        End If
        If (a - datf(8)) / 2 - datf(18) > 0.001 Then
            p = float_to_int_to_str(10 * ((a - datf(8)) / 2 - datf(18)))
            Call pr_print0(g, mf, x0 + (ox + ax + fh) / 2 - Len(p) * ch / 2, y0 + 254 + 3 * cy, p)
        End If
        p = float_to_int_to_str(10 * datf(8))
        Call pr_print0(g, mf, x0 + ox + ax / 2 - Len(p) * ch / 2, y0 + 254 + 4.5 * cy, p)
        For ix = 0 To xn
            Call pr_line(g, x(ix), y0 + 238, x(ix), y0 + 246, 0, 0)
        Next ix
        Call pr_line(g, x0, y0 + 246, x0 + fh, y0 + 246, 0, 0)
        Call pr_line(g, x0, y0 + 246 + 3 * cy, x0, y0 + 254 + 3 * cy, 0, 0)
        Call pr_line(g, x0 + fh, y0 + 246 + 3 * cy, x0 + fh, y0 + 254 + 3 * cy, 0, 0)
        Call pr_line(g, x0 + ox, y0 + 246 + 3 * cy, x0 + ox, y0 + 254 + 3 * cy, 0, 0)
        Call pr_line(g, x0 + ox + ax, y0 + 246 + 3 * cy, x0 + ox + ax, y0 + 254 + 3 * cy, 0, 0)
        Call pr_line(g, x0, y0 + 254 + 3 * cy, x0 + fh, y0 + 254 + 3 * cy, 0, 0)


        p = float_to_int_to_str(10 * datf(7))
        Call pr_print0(g, mf, x0 + fh + 18, (y(0) + y(1)) / 2 - cy / 2, p)
        Call pr_print0(g, mf, x0 + fh + 18, (y(yn) + y(yn - 1)) / 2 - cy / 2, p)
        p = float_to_int_to_str(10 * datf(6))
        If yn > 2 Then
            For ix = 1 To yn - 2
                Call pr_print0(g, mf, x0 + fh + 18, (y(ix) + y(ix + 1)) / 2 - cy / 2, p)
            Next ix
        End If
        If pile_t = 2 Then
            ra = datf(7) + datf(6) / 3 - datf(9) / 2 + datf(19)
        Else
            ra = (b - datf(9)) / 2 + datf(19)
        End If
        If ra > 0.001 Then
            p = float_to_int_to_str(10 * ra)
            Call pr_print0(g, mf, x0 + fh + 58, y0 + 226 - oy / 2, p)
        End If
        If pile_t = 2 Then
            ra = datf(7) + datf(6) * 2 / 3 - datf(9) / 2 - datf(19)
        Else
            ra = (b - datf(9)) / 2 - datf(19)
        End If
        If ra > 0.001 Then
            p = float_to_int_to_str(10 * ra)
            Call pr_print0(g, mf, x0 + fh + 58, y0 + 230 - oy - ay - (f - oy - ay) / 2 - cy / 2, p)
        End If
        p = float_to_int_to_str(10 * datf(9))
        Call pr_print0(g, mf, x0 + fh + 58, y0 + 230 - oy - ay / 2 - cy / 2, p)
        For ix = 0 To yn
            Call pr_line(g, x0 + fh + 8, y(ix), x0 + fh + 16, y(ix), 0, 0)
        Next ix
        Call pr_line(g, x0 + fh + 16, y0 + 230, x0 + fh + 16, y0 + 230 - f, 0, 0)
        Call pr_line(g, x0 + fh + 56, y0 + 230, x0 + fh + 56, y0 + 230 - f, 0, 0)
        Call pr_line(g, x0 + fh + 48, y0 + 230, x0 + fh + 56, y0 + 230, 0, 0)
        Call pr_line(g, x0 + fh + 48, y0 + 230 - f, x0 + fh + 56, y0 + 230 - f, 0, 0)
        Call pr_line(g, x0 + fh + 48, y0 + 230 - oy, x0 + fh + 56, y0 + 230 - oy, 0, 0)
        Call pr_line(g, x0 + fh + 48, y0 + 230 - oy - ay, x0 + fh + 56, y0 + 230 - oy - ay, 0, 0)

        ' 断面の寸法
        If d - e > 0.001 Then
            p = float_to_int_to_str(10 * datf(11))
            Call pr_print0(g, mf, x0 + fh + 18, y0 + 100 - e / 2 - cy / 2, p)
            Call pr_line(g, x0 + fh + 8, y0 + 100, x0 + fh + 16, y0 + 100, 0, 0)
            Call pr_line(g, x0 + fh + 8, y0 + 100 - e, x0 + fh + 16, y0 + 100 - e, 0, 0)
            Call pr_line(g, x0 + fh + 16, y0 + 100, x0 + fh + 16, y0 + 100 - e, 0, 0)
        End If
        p = float_to_int_to_str(10 * datf(10))
        Call pr_print0(g, mf, x0 + fh + 58, y0 + 100 - d / 2 - cy / 2, p)
        Call pr_line(g, x0 + fh + 56, y0 + 100, x0 + fh + 56, y0 + 100 - d, 0, 0)
        Call pr_line(g, x0 + fh + 48, y0 + 100, x0 + fh + 56, y0 + 100, 0, 0)
        Call pr_line(g, x0 + fh + 48, y0 + 100 - d, x0 + fh + 56, y0 + 100 - d, 0, 0)

        ' 杭（断面）
        c = datf(0) / r / 2
        For ix = 1 To xn - 1
            Call pr_line(g, x(ix) - c, y0 + 100, x(ix) - c, y0 + 120, 0, 0)
            Call pr_line(g, x(ix) + c, y0 + 100, x(ix) + c, y0 + 120, 0, 0)
        Next ix
        For ix = 1 To xn - 1
            Call pr_line(g, x(ix) - c, y0 + 120, x(ix) + c, y0 + 120, 1, 0)
        Next ix

        ' 杭（平面）
        Select Case pile_t
            Case 2
                For ix = 0 To 1
                    Call pr_circle(g, x(ix + 1), y(1), c, 1)
                Next ix
                Call pr_circle(g, (x(1) + x(2)) / 2, y(2), c, 1)
            Case 5
                For ix = 0 To 1
                    For iy = 0 To 1
                        Call pr_circle(g, x(ix * 2 + 1), y(iy * 2 + 1), c, 1)
                    Next iy
                Next ix
                Call pr_circle(g, x(2), y(2), c, 1)
            Case 7
                For ix = 0 To 2
                    Call pr_circle(g, x(ix + 1), y(2), c, 1)
                Next ix
                For ix = 0 To 1
                    For iy = 1 To 2
                        Call pr_circle(g, (x(iy) + x(iy + 1)) / 2, y(ix * 2 + 1), c, 1)
                    Next iy
                Next ix
            Case 8
                For ix = 1 To 2
                    Call pr_circle(g, (x(ix) + x(ix + 1)) / 2, y(2), c, 1)
                Next ix
                For ix = 0 To 1
                    For iy = 0 To 2
                        Call pr_circle(g, x(iy + 1), y(ix * 2 + 1), c, 1)
                    Next iy
                Next ix
            Case Else
                For ix = 1 To xn - 1
                    For iy = 1 To yn - 1
                        Call pr_circle(g, x(ix), y(iy), c, 1)
                    Next iy
                Next ix
        End Select

        ' 杭芯線（縦）
        For ix = 1 To xn - 1
            Call pr_line(g, x(ix), y0 + 90 - d, x(ix), y0 + 235, 2, 0)
        Next ix

        ' 杭芯線（横）
        For iy = 1 To yn - 1
            Call pr_line(g, x0 - 10, y(iy), x0 + fh + 10, y(iy), 2, 0)
        Next iy
        mf.Dispose()
    End Sub


    '  XML出力（呼び出し元は基礎リスト）
    Public Sub base_c_190(ByVal datf() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, _
                           ByVal resf(,) As Single, ByVal resi(,) As Integer, ByVal ls() As Integer, ByVal title As String, ByVal kei_mat() As Integer)
        ' Writes every record in FilWrk to XmlFileName as Record elements under the root named
        ' XmlRootName. Records that base_c_ref fails to read are skipped. The XML can then be
        ' turned into HTML.
        Dim n As Integer, b As String, key As String, c As String, d As String

        '   ファイルを開く
        key = XmlFileName
        d = XmlRootName
        FileOpen(2, key, OpenMode.Output)
        Call PutDeclare()
        Call PutTagOpen(d, "", -1)
        For n = 1 To counter
            If base_c_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n) <= 0 Then Continue For
            Call PutTagOpen("Record", "", 0)
            Call base_c_191(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
            Call PutTagClose("Record", 0)
        Next n
        Call PutTagClose(d, -1)
        FileClose(2)
        ' HTML uses either the stylesheet in xsl_path named after job_id, for example
        ' Sample_R03.Xsl for job 3, or the user's XslFileName. If the named stylesheet is missing,
        ' the routine stops after the XML has been written.
        If bMakeHtm = False Then Exit Sub
        b = HtmFileName
        If bSampleXsl = True Then
            c = "Sample_R" & Format(job_id, "00") & ".Xsl"
            d = xsl_path & "\" & c
            If Not Exists(d) Then
                Call err_200("スタイルシート " & c & " が見つかりません", 0)
                Exit Sub
            End If
        Else
            d = XslFileName
        End If
        Call ExportHtm(key, d, b)
    End Sub

    ' 現在の断面を１つのXMLファイルにする(内部処理)
    Private Sub base_c_191(ByVal datf() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, _
                                ByVal resf(,) As Single, ByVal resi(,) As Integer, ByVal ls() As Integer, ByVal title As String,
                               ByVal kei_mat() As Integer)
        ' Writes one record: inputs in their entered units, the plan size, results per load case
        ' in kN or N/mm², design bars, and material attributes.
        Dim key As String, d1 As Single, d2 As Single, dsp(1) As Single, ix As Integer, reg(1) As String
        Dim nn As Integer

        Dim bn(10) As Integer
        reg(0) = "長期"
        reg(1) = "短期"
        '  杭本数
        bn(0) = 1 : bn(1) = 2 : bn(2) = 3 : bn(3) = 3 : bn(4) = 4 : bn(5) = 5
        bn(6) = 6 : bn(7) = 7 : bn(8) = 8 : bn(9) = 9 : bn(10) = 8
        '	名称
        Call PutElement("Name", "", title, 1, 0)
        ' Spacings the layout doesn't use are zeroed so Lx and Ly match the calculation. Arrays
        ' are passed by reference even when declared ByVal, so this changes the caller's datf;
        ' base_c_190 reloads it for each record.
        If dati2(4) = 0 Then
            datf(4) = 0
            datf(6) = 0
        ElseIf dati2(4) = 1 Or dati2(4) = 3 Then
            datf(6) = 0
        End If
        '	杭径
        Call PutElement("杭径", "", Format((datf(0)), "#####0"), 1, 0)
        '	杭本数
        key = MakeStrProp("ID", dati2(4))
        ' The layout index goes into the ID attribute and the pile count into the text, using the
        ' same count table as base_c_150.
        Call PutElement("杭本数", key, bn(dati2(4)), 1, 0)
        'スパン
        Call PutElement("NL", "", Format(datf(2), "#####0"), 1, 0)
        Call PutElement("NE", "", Format(datf(3), "#####0"), 1, 0)
        Call PutElement("Px", "", Format(datf(4), "#####0"), 1, 0)
        Call PutElement("Ex", "", Format(datf(5), "#####0"), 1, 0)
        Call PutElement("Py", "", Format(datf(6), "#####0"), 1, 0)
        Call PutElement("Ey", "", Format(datf(7), "#####0"), 1, 0)
        Call PutElement("Ax", "", Format(datf(8), "#####0"), 1, 0)
        Call PutElement("Ay", "", Format(datf(9), "#####0"), 1, 0)
        Call PutElement("D1", "", Format(datf(10), "#####0"), 1, 0)
        Call PutElement("D2", "", Format(datf(11), "#####0"), 1, 0)
        Call PutElement("dt", "", Format(datf(Snmax), "#####0"), 1, 0)
        Call PutElement("Df", "", Format(datf(13), "#####0"), 1, 0)
        Call PutElement("MLx", "", Format(datf(14), "#####0"), 1, 0)
        Call PutElement("MEx", "", Format(datf(15), "#####0"), 1, 0)
        Call PutElement("MLy", "", Format(datf(16), "#####0"), 1, 0)
        Call PutElement("MEy", "", Format(datf(17), "#####0"), 1, 0)
        Call PutElement("ex", "", Format(datf(18), "#####0"), 1, 0)
        Call PutElement("ey", "", Format(datf(19), "#####0"), 1, 0)

        ' サイズ
        Select Case dati2(4)
            Case 0
                d1 = 2 * datf(5)
                d2 = 2 * datf(7)
            Case 1
                d1 = datf(4) + 2 * datf(5)
                d2 = 2 * datf(7)
            Case 2, 4
                d1 = datf(4) + 2 * datf(5)
                d2 = datf(6) + 2 * datf(7)
            Case 3
                d1 = 2 * datf(4) + 2 * datf(5)
                d2 = 2 * datf(7)
            Case 6
                d1 = 2 * datf(4) + 2 * datf(5)
                d2 = datf(6) + 2 * datf(7)
            Case 10
                d1 = 3 * datf(4) + 2 * datf(5)
                d2 = datf(6) + 2 * datf(7)
            Case Else
                d1 = 2 * datf(4) + 2 * datf(5)
                d2 = 2 * datf(6) + 2 * datf(7)
        End Select
        Call PutElement("Lx", "", Format(d1, "#####0"), 1, 0)
        Call PutElement("Ly", "", Format(d2, "#####0"), 1, 0)

        '	計算結果
        For nn = 0 To 1
            key = MakeStrProp("Status", ls(nn))
            Call PutTagOpen(reg(nn), key, 1)
            If ls(nn) > 0 Then
                Call PutElement("N", "", Format(t_to_kn(resf(nn, 0)), "#####0"), 2, 0)
                Call PutElement("ΣN", "", Format(t_to_kn(resf(nn, 2)), "#####0"), 2, 0)
                Call PutElement("Mt-X", "", Format(t_to_kn(resf(nn, 16)), "#####0"), 2, 0)
                Call PutElement("Mt-Y", "", Format(t_to_kn(resf(nn, 17)), "#####0"), 2, 0)

                ' Reaction extremes use the same sentinels as base_c_dsp, so Rmax is never below
                ' 0.
                d1 = 100000
                d2 = 0
                For ix = 18 To 21
                    If resf(nn, ix) < d1 Then d1 = resf(nn, ix)
                    If resf(nn, ix) > d2 Then d2 = resf(nn, ix)
                Next ix
                Call PutElement("Rmin", "", Format(t_to_kn(d1), "#####0"), 2, 0)
                Call PutElement("Rmax", "", Format(t_to_kn(d2), "#####0"), 2, 0)
                Call PutElement("M-X", "", Format(t_to_kn(resf(nn, 4)), "#####0"), 2, 0)
                Call PutElement("M-Y", "", Format(t_to_kn(resf(nn, 6)), "#####0"), 2, 0)
                Call PutElement("Q-X", "", Format(t_to_kn(resf(nn, 8)), "#####0"), 2, 0)
                Call PutElement("Q-Y", "", Format(t_to_kn(resf(nn, 10)), "#####0"), 2, 0)
                Call PutElement("at-X", "", float_to_int_to_str(100 * resf(nn, 5)), 2, 0)
                Call PutElement("at-Y", "", float_to_int_to_str(100 * resf(nn, 7)), 2, 0)
                Call num_out_32(kgcm2_to_nmm2(resf(nn, 9)), key)
                Call PutElement("τa-X", "", key, 2, 0)
                Call num_out_32(kgcm2_to_nmm2(resf(nn, 11)), key)
                Call PutElement("τa-Y", "", key, 2, 0)
                Call num_out_32(kgcm2_to_nmm2(resf(nn, Snmax)), key)
                Call PutElement("τ-X", "", key, 2, 0)
                Call num_out_32(kgcm2_to_nmm2(resf(nn, 13)), key)
                Call PutElement("τ-Y", "", key, 2, 0)
                If resi(nn, 0) > 0 Then
                    key = Format(resi(nn, 0), "####0") & "-" & bar_d_c(dati2(1))
                Else
                    key = "-"
                End If
                Call PutElement("必要配筋-X", "", key, 2, 0)
                If resi(nn, 1) > 0 Then
                    key = Format(resi(nn, 1), "####0") & "-" & bar_d_c(dati2(2))
                Else
                    key = "-"
                End If
                Call PutElement("必要配筋-Y", "", key, 2, 0)
            End If
            Call PutTagClose(reg(nn), 1)
        Next nn
        '	設計配筋
        If dati1(0) > 0 Then
            key = Format(dati1(0), "####0") & "-" & bar_d_c(dati2(1))
        Else
            key = "-"
        End If
        Call PutElement("設計配筋-X", "", key, 1, 0)
        If dati1(1) > 0 Then
            key = Format(dati1(1), "####0") & "-" & bar_d_c(dati2(2))
        Else
            key = "-"
        End If
        Call PutElement("設計配筋-Y", "", key, 1, 0)

        ' コンクリート材料
        con_use = datf(20)
        con_use = 10 * con_use
        Call con_fs(dsp)
        key = MakeStrProp("γ", Format(datf(21), "##0.0"))
        key = key & MakeStrProp("fs-長期", Format(0.1 * dsp(0), "#0.00"))
        key = key & MakeStrProp("fs-短期", Format(0.1 * dsp(1), "#0.00"))
        reg(0) = "Fc" & Format(datf(20), "####")
        Call PutElement("コンクリート材料", key, reg(0), 1, 0)

        '  主筋材料
        key = MakeStrProp(bar_d_c(dati2(1)), bar_m_c(kei_mat(dati2(1))))
        If dati2(1) <> dati2(2) Then
            key = key & MakeStrProp(bar_d_c(dati2(2)), bar_m_c(kei_mat(dati2(2))))
        End If

        Call PutElement("鉄筋材料", key, "", 1, 0)
    End Sub


    ' XML読込（呼び出し元は基礎リスト）
    Public Function base_c_200(ByVal datf() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, _
                               ByVal resf(,) As Single, ByVal resi(,) As Integer, ByVal ls() As Integer,
                               ByVal title As String, ByVal kei_mat() As Integer) As Integer
        ' Replaces the records in FilWrk with those from XmlFileName and returns how many were
        ' imported. FilWrk is moved to FilTmp first. Each Record is read into freshly initialised
        ' arrays and stored at position cnt with base_c_170 flag 1, so results and the computed
        ' flag stay zero until recalculated.
        Dim cnt As Integer = 0 '　件数
        Dim reader As New System.Xml.XmlTextReader(XmlFileName)
        ' With XmlResolver cleared, the reader does not fetch external resources such as DTDs.
        reader.XmlResolver = Nothing

        ' FilWrkのコピー
        If Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If

        '  データ読込
        Try
            Do While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        Call base_c_init(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
                        If base_c_201(datf, dati1, dati2, resf, resi, ls, title, kei_mat, reader) > 0 Then
                            cnt = cnt + 1
                            Call base_c_170(datf, dati1, dati2, resf, resi, ls, title, kei_mat, cnt, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            ' Any failure, including the exception base_c_201 rethrows, counts as no import.
            cnt = 0
        End Try
        reader.Close()
        ' データなしならFilWrkを復元
        If cnt = 0 Then
            err_100(80, 0)
            If Exists(FilTmp) Then FileCopy(FilTmp, FilWrk)
        End If
        If Exists(FilTmp) Then System.IO.File.Delete(FilTmp)
        base_c_200 = cnt
    End Function

    ' １つの断面を読み込む
    Private Function base_c_201(ByRef datf() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, _
                                ByRef resf(,) As Single, ByRef resi(,) As Integer, ByRef ls() As Integer, _
                                ByRef title As String, ByRef kei_mat() As Integer, ByRef reader As System.Xml.XmlTextReader) As Integer
        ' Reads one Record up to its end tag and returns 1, or 0 if the document ends first. key
        ' remembers the last element name so the text node that follows can be assigned. Result
        ' elements inside the load-case groups match no case and are ignored.
        Dim key As String = "", vle As String, n As Integer, ich As Integer, dmy As Integer

        Try
            Do While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    key = reader.Name
                    Select Case key
                        ' 属性
                        Case "杭本数"
                            ' The layout comes from the ID attribute; the pile-count text of this
                            ' element is not read.
                            dati2(4) = GetIntAttr(reader, "ID")
                        Case "コンクリート材料"
                            datf(21) = GetFloatAttr(reader, "γ")
                        Case "鉄筋材料"
                            ' For each bar size, an attribute naming one of the three grades sets
                            ' kei_mat. Any other value leaves the entry unchanged, and base_c_init
                            ' does not reset kei_mat, so it can carry over from the previous
                            ' record.
                            For ich = 0 To 10
                                vle = GetStrAttr(reader, bar_d_c(ich))
                                For n = 0 To 2
                                    If vle = bar_m_c(n) Then
                                        kei_mat(ich) = n
                                        Exit For
                                    End If
                                Next n
                            Next ich
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
                    vle = reader.Value
                    Select Case key
                        ' 値
                        Case "Name" : title = vle
                        Case "杭径" : datf(0) = str_to_float(vle)
                        Case "NL" : datf(2) = str_to_float(vle)
                        Case "NE" : datf(3) = str_to_float(vle)
                        Case "Px" : datf(4) = str_to_float(vle)
                        Case "Ex" : datf(5) = str_to_float(vle)
                        Case "Py" : datf(6) = str_to_float(vle)
                        Case "Ey" : datf(7) = str_to_float(vle)
                        Case "Ax" : datf(8) = str_to_float(vle)
                        Case "Ay" : datf(9) = str_to_float(vle)
                        Case "D1" : datf(10) = str_to_float(vle)
                        Case "D2" : datf(11) = str_to_float(vle)
                        Case "dt" : datf(Snmax) = str_to_float(vle)
                        Case "Df" : datf(13) = str_to_float(vle)
                        Case "MLx" : datf(14) = str_to_float(vle)
                        Case "MEx" : datf(15) = str_to_float(vle)
                        Case "MLy" : datf(16) = str_to_float(vle)
                        Case "MEy" : datf(17) = str_to_float(vle)
                        Case "ex" : datf(18) = str_to_float(vle)
                        Case "ey" : datf(19) = str_to_float(vle)
                        ' Design bars are written by base_c_191 as count-dash-size text.
                        ' get_bar_data1 reads that text into the count in dati1 and the size index
                        ' in dati2(1) or dati2(2).
                        Case "設計配筋-X" : Call get_bar_data1(vle, bar_d_c, 11, dati1(0), dmy, dati2(1))
                        Case "設計配筋-Y" : Call get_bar_data1(vle, bar_d_c, 11, dati1(1), dmy, dati2(2))
                        Case "コンクリート材料" : Call get_concrete_data(vle, dmy, datf(20))
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.EndElement Then
                    If reader.Name = "Record" Then
                        base_c_201 = 1
                        Exit Function
                    End If
                End If
            Loop
        Catch
            ' Reports the error, then rethrows so base_c_200 abandons the whole import.
            err_100(81, 0)
            Throw
        End Try
        base_c_201 = 0
    End Function


    '基礎計算書の作成
    Public Sub base_c_pdf()
        ' Builds the report as a PDF. With _pdf set, base_c_180 is called without a Graphics; each
        ' nonzero return starts a new page that resumes from that record, and 0 ends the loop.
        Dim nn As Integer
        pr_page_count = 1 : pr_data_count = 1
        Call pdf_init()
        ' If pr_xn or pr_yn is 0 after pdf_init, the page counters are reset and no PDF is
        ' produced.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0 : pr_data_count = 0
            Exit Sub
        End If
        _pdf = 1 '  PDF出力を有効にする
        Do
            pr_data_count = base_c_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            Else
                pr_page_count = pr_page_count + 1
                _c1pdf.NewPage()
            End If
        Loop While True
        _pdf = 0 ' PDF出力を無効にする

        ' The PDF is saved first, and the user is then offered to open it; a failure to open only
        ' shows a message.
        _c1pdf.Save(PdfFileName)
        nn = inf_200("このPDF文書を開きますか？")
        If nn = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    '鉄筋材料の設定
    Public Sub load_mat1(ByRef kei_mat() As Integer)
        ' Edits bar materials through frmMat1, using svi1 as the shared buffer, so the dialog
        ' never touches kei_mat directly.
        Dim ix As Integer, fmm As Form, f1 As frmMat1

        For ix = 0 To 10
            svi1(ix) = kei_mat(ix)
        Next ix

        ' cur_left and cur_top take the active form's position before the dialog opens; the other
        ' load_ dialogs do the same.
        fmm = Form.ActiveForm : f1 = New frmMat1
        cur_left = fmm.Left : cur_top = fmm.Top

        If f1.ShowDialog = DialogResult.OK Then
            For ix = 0 To 10
                kei_mat(ix) = svi1(ix)
            Next ix
        End If

        f1.Dispose()
    End Sub
    Public Sub load_mat2()
        Dim fmm As Form, f1 As frmMat2

        fmm = Form.ActiveForm : f1 = New frmMat2
        cur_left = fmm.Left : cur_top = fmm.Top

        f1.ShowDialog()

        f1.Dispose()
    End Sub


    '印刷書式の読込
    Public Sub load_prn_style()
        Dim fmm As Form, f1 As frmPrnStyle

        fmm = Form.ActiveForm : f1 = New frmPrnStyle
        cur_left = fmm.Left : cur_top = fmm.Top

        f1.ShowDialog()

        f1.Dispose()
    End Sub

    '  印刷データの選択
    Public Function load_print_data() As Integer
        ' Returns 1 when the dialog closes with OK and 0 otherwise. load_title, load_delete,
        ' load_sort and load_exp_xml follow the same pattern with their own forms.
        Dim fmm As Form, fp As frmPrnData, flg As Integer

        fmm = Form.ActiveForm : fp = New frmPrnData
        cur_left = fmm.Left : cur_top = fmm.Top

        flg = 0
        If fp.ShowDialog = DialogResult.OK Then flg = 1

        fp.Dispose()
        Return flg
    End Function

    '  表題の入力
    Public Function load_title() As Integer
        Dim fmm As Form, ft As frmTitle, flg As Integer

        fmm = Form.ActiveForm : ft = New frmTitle
        cur_left = fmm.Left : cur_top = fmm.Top

        flg = 0
        If ft.ShowDialog = DialogResult.OK Then flg = 1

        ft.Dispose()
        Return flg
    End Function


    '  削除データの選択
    Public Function load_delete() As Integer
        Dim fmm As Form, fd As frmDelete, flg As Integer


        fmm = Form.ActiveForm : fd = New frmDelete
        cur_left = fmm.Left : cur_top = fmm.Top

        flg = 0
        If fd.ShowDialog = DialogResult.OK Then flg = 1

        fd.Dispose()
        Return flg

    End Function


    Public Function load_sort() As Integer
        Dim fmm As Form, fpage As frmSort, flg As Integer

        fmm = Form.ActiveForm : fpage = New frmSort
        cur_left = fmm.Left : cur_top = fmm.Top

        flg = 0
        If fpage.ShowDialog() = DialogResult.OK Then flg = 1

        fpage.Dispose()
        Return flg
    End Function


    Public Function load_exp_xml() As Integer
        Dim fmm As Form, fpage As frmExpXml, flg As Integer

        fmm = Form.ActiveForm : fpage = New frmExpXml
        cur_left = fmm.Left : cur_top = fmm.Top

        flg = 0
        If fpage.ShowDialog() = DialogResult.OK Then flg = 1

        fpage.Dispose()
        Return flg
    End Function
    '  古いファイルの読込
    Public Sub base_c_old_file(ByVal flag As Integer)
        ' With flag 1, backs up FilWrk to FilTmp and rewrites every record with its results,
        ' computed flag and bond method cleared, through base_c_170 without recalculation. Any
        ' other flag deletes FilWrk and restores it from the backup.
        Dim datf(Dn) As Single, dati1(1) As Integer, dati2(Snmax) As Integer
        Dim resf(1, Dn) As Single, resi(1, 1) As Integer, title As String, kei_mat(10) As Integer, ls(1) As Integer
        Dim cou As Integer, ix As Integer, ie As Integer

        If flag = 1 Then
            FileCopy(FilWrk, FilTmp)
            For cou = 1 To counter
                Call base_c_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, cou)
                dati2(11) = 0
                ' Clearing dati2(12) means rewritten records use the first bond-stress method.
                dati2(Snmax) = 0
                For ix = 0 To 1
                    For ie = 0 To Dn
                        resf(ix, ie) = 0
                    Next ie
                Next ix
                Call base_c_170(datf, dati1, dati2, resf, resi, ls, title, kei_mat, cou, 1)
            Next cou
        Else
            System.IO.File.Delete(FilWrk)
            FileCopy(FilTmp, FilWrk)
            System.IO.File.Delete(FilTmp)
        End If
    End Sub
End Module
