''' <summary>
''' 露出柱脚の設計 (S08): each job through frmBase_s / frmBase_s0. SI units (t = 10 kN): F 235 is
''' 2.35 t/cm², Fc 21 is 210 (×10), fc = 2/3 of it = 140 (σc is kept ×1000). M24 bolts: one side
''' of two bolts 2·π·2.4²/4 = 9.048 cm². Plate D = B = 500, bolt edge a 60 mm.
''' </summary>
Public Class BaseTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so SFamily.Start runs through OnUi
    ''' before every test. Each test then starts from whatever shared state Start sets up.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' Puts every file a test writes (.S08, .pdf, .xml, .zip) under SFamily.Work. A test that needs
    ''' the file to be new deletes it itself, as ZipSaveAndOpen does.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>Column H-300×300×10×15 r 13 (shape 0) or □-300×12 (shape 3); N, M, Q of case 1.</summary>
    Private Shared Sub Enter(frm As Form, shape As Integer, n As String, m As String, Optional title As String = "C1")
        ' Maps control names to their text. Bolt 24, plate thickness 28 (the 2.8 cm in the σb
        ' trace), D and B 500, edge 60, Fc 21 and Q 50 kN are common to every case. txtDatf5 is
        ' emptied so the second axial load set by PlasticMomentOfTheHColumnFallsWithItsAxialForce
        ' cannot carry into a later entry on the same form.
        Dim v As New Dictionary(Of String, String) From {
            {"txtDati2", "24"}, {"txtDati3", "28"}, {"txtDati4", "500"}, {"txtDati5", "500"}, {"txtDati6", "60"},
            {"txtFc", "21"}, {"txtDatf2", n}, {"txtDatf5", ""}, {"txtDatf3", m}, {"txtDatf4", "50"}}
        ' Shapes 0 to 2 get the five H values: depth, width, web, flange and radius. Shape 3 and
        ' above get the box's 300 and 12, with the last three boxes blank. So shape 1 in
        ' PlanIsDrawnOnceCalculated is entered as an H and shape 5 as a box.
        Dim sec() As String = If(shape < 3, {"300", "300", "10", "15", "13"}, {"300", "12", "", "", ""})
        ' Box returns a plain Control, so SelectedIndex is set through reflection on the runtime
        ' type. It is set before any text, so whatever the shape change does to the boxes happens
        ' first and the values below are the last ones written.
        Box(frm, "cboShape").GetType().GetProperty("SelectedIndex").SetValue(Box(frm, "cboShape"), shape)
        For Each kv In v
            Box(frm, kv.Key).Text = kv.Value
        Next
        ' txtAddi0 to txtAddi4 take sec(0) to sec(4) in order.
        For i As Integer = 0 To 4
            Box(frm, "txtAddi" & i).Text = sec(i)
        Next
        ' The main form has a txtTitle text box and the update form frmBase_s0 has a cboTitle
        ' combo, so one helper can fill either form.
        Box(frm, If(TypeOf frm Is frmBase_s, "txtTitle", "cboTitle")).Text = title
    End Sub

    ''' <summary>
    ''' Find with True searches nested containers too. If no control has the name, indexing the
    ''' empty array with (0) throws IndexOutOfRangeException, so a misspelt name fails the test at
    ''' once.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' Trimmed so padded label text compares with the plain expected strings. An empty result label
    ''' gives "", which several asserts use to mean that nothing was computed.
    ''' </summary>
    Private Shared Function Res(frm As Form, name As String) As String
        Return Box(frm, name).Text.Trim()
    End Function

    ''' <summary>A shown frmBase_s with n confirmed H-column cases titled J1..Jn (N 200 + 100·k kN).</summary>
    Private Shared Function WithCases(n As Integer) As frmBase_s
        ' Shows the form and deletes FilWrk so no earlier work file feeds into it. It then enters
        ' and writes n cases. Case i has N = 200 + 100·i kN, so J1 is 300, J2 is 400 and J3 is
        ' 500, the values later tests read back.
        Dim frm As New frmBase_s
        frm.Show()
        IO.File.Delete(FilWrk)
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, 0, CStr(200 + 100 * i), "20", "J" & i)
            ' After each write the form clears the title and loads (WriteCopySortDeleteAndToolbars
            ' asserts this), which is why Enter refills every box for the next case.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmBase_s0
        ' Takes the most recently opened update window. Last throws InvalidOperationException if
        ' none is open, so a step that should have opened it fails here.
        Dim u = Application.OpenForms.OfType(Of frmBase_s0)().Last()
        Active(u)
        Return u
    End Function

    <Fact>
    Public Sub HColumnWithTheUltimateCheck()
        ' The plate and bolts are in the class summary. Only N and M vary here, with Q left at 50
        ' kN (5 t) from Enter.
        OnUi(Sub()
                 Using frm As New frmBase_s
                     frm.Show()
                     ' N 300 kN (30 t), M 20 kN·m: e = 100·2/30 = 6.67 cm ≤ D/6 = 8.33, full compression
                     Enter(frm, 0, "300", "20")
                     frm.btnCalc.PerformClick()
                     ' σc = 30·(1 + 6·6.67/50)/(50·50) = 0.0216 t/cm²: 21.6 / 140 = 0.15; no bolt tension
                     Assert.Equal("0.15", Res(frm, "lblResf0"))
                     Assert.Equal("", Res(frm, "lblResf1"))
                     ' cantilever (500 − 300)/2 = 10 cm: M = 0.0216·10²/2 = 1.08 t·cm/cm = 108 N·m;
                     ' σb = 1.08/(2.8²/6) = 0.8265 over fb = 1.5·2.35/1.3 = 2.7115: 0.30
                     Assert.Equal("108", Res(frm, "lblResf5"))
                     Assert.Equal(Color.Blue, frm.lblResf5.ForeColor)
                     Assert.Equal("0.30", Res(frm, "lblResf2"))
                     ' friction R = 0.4·30 = 12 t against Q 5 t: 0.42
                     Assert.Equal("0.42", Res(frm, "lblResf4"))
                     ' ultimate, γ 2: w = 0.85·50·50·210/1000 = 446.25, x = 9.048·2.35 = 21.26, y = (50 − 12)/2 = 19;
                     ' w − x ≥ N: Mu = x·y + (N + x)·25·(1 − (N + x)/w) = 404.0 + 1134.3 = 1538 t·cm = 154 kN·m
                     Assert.Equal("154", Res(frm, "lblResf9"))
                     ' γ 2 times M 20 kN·m gives 40, below Mu 154, hence the "< Mu" on the next
                     ' line.
                     Assert.Equal("40", Res(frm, "lblResf11"))             ' γ·M
                     Assert.Equal("< Mu", Res(frm, "lblResf19"))
                     ' Mp: Zp = 30·1.5·28.5 + 27²·1/4 + 0.4292·1.3²·(27 − 0.4467·1.3) = 1483.9 cm³, 2.35·Zp = 34.87 t·m;
                     ' α 1.3 (SS400): 453 kN·m > Mu
                     Assert.Equal("453", Res(frm, "lblResf10"))
                     Assert.Equal("> Mu", Res(frm, "lblResf18"))
                     ' α·Mp 453 is above Mu 154 in this row, and the label is drawn red.
                     Assert.Equal(Color.Red, frm.lblResf18.ForeColor)
                     ' Qu = max(0.5·(N + x), x/√3) = 25.63 t = 256 kN ≥ γ·Q = 100
                     Assert.Equal("256", Res(frm, "lblResf12"))
                     ' γ·Q is 2·50 kN, so it is 100 against Qu 256.
                     Assert.Equal("100", Res(frm, "lblResf13"))
                     Assert.Equal("< Qu", Res(frm, "lblResf20"))
                     Assert.Equal("", Res(frm, "lblResf2_0"))           ' no second load set
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PlasticMomentOfTheHColumnFallsWithItsAxialForce()
        OnUi(Sub()
                 Using frm As New frmBase_s
                     frm.Show()
                     Enter(frm, 0, "300", "20")
                     ' The 500 kN from txtDatf5 is 50 t, and the trace below counts it twice into
                     ' N for the ultimate check. The allowable-stress results are not asserted in
                     ' this test.
                     frm.txtDatf5.Text = "500"
                     frm.btnCalc.PerformClick()
                     ' N = 30 + 2·50 = 130 t against Ny = A·F = (2·30·1.5 + 1·27)·2.35 = 274.95 t: 0.473 beyond
                     ' tw·hw/2A = 0.115, so Mp = 1.14·(1 − 0.473)·3487.2 = 2095.8 t·cm; α·Mp = 1.3·209.6 = 272 kN·m
                     Assert.Equal("272", Res(frm, "lblResf10"))
                     ' Mu = 21.26·19 + 151.26·25·(1 − 151.26/446.25) = 2903.7 t·cm: 290 kN·m, above α·Mp
                     Assert.Equal("290", Res(frm, "lblResf9"))
                     ' Now Mu 290 is above α·Mp 272, so the comparison flips to "< Mu", the
                     ' opposite of HColumnWithTheUltimateCheck.
                     Assert.Equal("< Mu", Res(frm, "lblResf18"))
                 End Using
             End Sub)
    End Sub

    ''' <summary>□ column, N 100 kN, M 80 kN·m: e = 80 cm beyond D/6 + a/3, so xn is found by
    ''' halving [0, 50] on xn³ + 165·xn² − 1612.3·(44 − xn) = 0 down to the bracket
    ''' [15.820, 15.918] (xn 15.918). T = 10·(80 − 25 + 5.306)/(44 − 5.306) = 15.585 t:
    ''' σt = 1.7226 over ft = 0.75·2.35 = 1.7625 gives 0.98; σc = 2·10·99/(50·15.918·38.694) =
    ''' 0.0643: 0.46. Q 5 t against R of each method.</summary>
    <Theory>
    <InlineData(0, "", "", "0.49")>        ' friction 0.4·(N + T) = 0.4·25.585 = 10.23 t
    <InlineData(1, "", "", "0.21")>        ' bolts 0.75·2·9.048·fs, fs = 175/10/10 = 1.75: 23.75 t
    <InlineData(2, "700", "500", "0.15")>  ' 根巻き 0.004·(70 − 50)·(50 − 6)·7/8·1.5·min(210/30, 4.9 + 2.1) = 32.34 t
    Public Sub BoxColumnByEachShearMethod(method As Integer, conB As String, conD As String, ratio As String)
        OnUi(Sub()
                 Using frm As New frmBase_s
                     frm.Show()
                     ' Shape 3 enters the box section with N 100 and M 80 from the summary, and Q
                     ' stays at 50 kN (5 t) from Enter.
                     Enter(frm, 3, "100", "80")
                     frm.chkHoyu.Checked = False
                     ' The radio button name is built from the method number: radSvi10 for
                     ' friction, radSvi11 for bolts and radSvi12 for the 根巻き case of the
                     ' InlineData.
                     CType(Box(frm, "radSvi1" & method), RadioButton).Checked = True
                     ' Only method 2 enables txtSvf11 and only method 1 enables txtSvf10, so the
                     ' choice must switch the input boxes before anything is calculated.
                     Assert.Equal(method = 2, frm.txtSvf11.Enabled)
                     Assert.Equal(method = 1, frm.txtSvf10.Enabled)
                     ' Methods 0 and 1 leave both boxes blank. Method 2 gives 700 and 500, which
                     ' enter its formula as (70 − 50).
                     frm.txtSvf11.Text = conB
                     frm.txtSvf12.Text = conD
                     frm.btnCalc.PerformClick()
                     ' Compression and bolt tension do not depend on the shear method, so 0.46 and
                     ' 0.98 hold in all three rows.
                     Assert.Equal("0.46", Res(frm, "lblResf0"))
                     Assert.Equal("0.98", Res(frm, "lblResf1"))
                     ' The shear ratio is Q 5 t over each R: 5/10.23 = 0.49, 5/23.75 = 0.21 and
                     ' 5/32.34 = 0.155, shown as 0.15.
                     Assert.Equal(ratio, Res(frm, "lblResf4"))
                     ' In this setup no ultimate moment is shown.
                     Assert.Equal("", Res(frm, "lblResf9"))
                 End Using
             End Sub)
    End Sub

    ''' <summary>□ column with four bolts a side (layout 5): 12 bolts, 2·4·4.524·12/8 = 54.29 cm² in all.
    ''' Q 250 kN against R = 0.75·54.29·1.75 = 71.25 t: 0.35; non-ductile ultimate check with the thread
    ''' area 3.53: R = 12·3.53·1.75 = 74.13 t against γ·Q = 50 t: 0.67.</summary>
    <Fact>
    Public Sub TwelveBoltBoxShearsOnAllItsBolts()
        OnUi(Sub()
                 Using frm As New frmBase_s
                     frm.Show()
                     ' Shape 5 is 3 or above, so Enter gives it the box section, and N and M are
                     ' those of the theory above.
                     Enter(frm, 5, "100", "80")
                     ' Q 250 kN is 25 t, and 25/71.25 = 0.351, which shows as the 0.35 asserted
                     ' below.
                     frm.txtDatf4.Text = "250"
                     frm.radSvi11.Checked = True
                     frm.chkBolt.Checked = False
                     ' This thread area is per bolt. It feeds only the non-ductile ultimate shear,
                     ' which is the 0.67 from the summary.
                     frm.txtSvf15.Text = "3.53"
                     frm.btnCalc.PerformClick()
                     Assert.Equal("0.35", Res(frm, "lblResf4"))
                     Assert.Equal("0.67", Res(frm, "lblResf16"))
                 End Using
             End Sub)
    End Sub

    ''' <summary>Ribs on an H plate 400 × 400 (a 40): the two-side panel is v = (40 − 30)/2 = 5 by B/2 = 20,
    ''' a side ratio of exactly 4.0, taken as a cantilever: σc = 30·1.5/1600 = 0.028125, M = 0.028125·5²/2
    ''' = 0.352 t·cm/cm = 35 N·m.</summary>
    <Fact>
    Public Sub RibPanelWithASideRatioOfFour()
        OnUi(Sub()
                 Using frm As New frmBase_s
                     frm.Show()
                     ' M 10 kN·m on N 30 t gives e = 100·1/30 = 3.33 cm. With D 40, 6·3.33/40 =
                     ' 0.5, which is the 1.5 factor in the summary's σc.
                     Enter(frm, 0, "300", "10")
                     frm.txtDati4.Text = "400"
                     frm.txtDati5.Text = "400"
                     ' A 400 plate with a 40 edge makes the panel 5 by 20. That is a side ratio of
                     ' exactly 4.0, the boundary value this test pins.
                     frm.txtDati6.Text = "40"
                     frm.chkRib.Checked = True
                     frm.txtDati8.Text = "12"
                     frm.txtDati9.Text = "150"
                     frm.btnCalc.PerformClick()
                     ' The 0.352 t·cm/cm is shown rounded as 35, in the same way the 1.08 of the H
                     ' test shows as 108.
                     Assert.Equal("35", Res(frm, "lblResf6"))
                 End Using
             End Sub)
    End Sub

    ''' <summary>A case with ribs, exported and imported, keeps its ribs.</summary>
    <Fact>
    Public Sub XmlImportKeepsTheRibs()
        OnUi(Sub()
                 Dim xml = TempFile("ribs.xml")
                 Using frm As New frmBase_s
                     frm.Show()
                     Active(frm)
                     Enter(frm, 0, "300", "20", "R1")
                     frm.chkRib.Checked = True
                     frm.txtDati8.Text = "12"
                     frm.txtDati9.Text = "150"
                     ' Writing first puts R1 with its ribs into the case list, so the export below
                     ' has a case to carry.
                     frm.mnuWrite.PerformClick()
                     ' The delegate answers the export dialog itself: it sets the path, then
                     ' presses OK.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmExpXml).txtXmlPath.Text = xml
                                                           CType(f, frmExpXml).BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     ' Answers are used in the order the dialogs appear: Yes to the question, then
                     ' the file name for the open dialog.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     ' The import leaves the update window open, and its rib check box and rib
                     ' value come from the file.
                     Assert.True(Update0().chkRib.Checked)
                     Assert.Equal("150", Update0().txtDati9.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>M −100 and Q −150 kN: the check takes their size, γ·M 200 above Mu 154 and γ·Q 300
    ''' above Qu 256, on screen and in print.</summary>
    <Fact>
    Public Sub NegativeLoadsFailTheUltimateCheck()
        OnUi(Sub()
                 Dim pdf = TempFile("negative.pdf")
                 Using frm As New frmBase_s
                     frm.Show()
                     Active(frm)
                     ' Signed loads: M −100 kN·m and, on the next line, Q −150 kN.
                     Enter(frm, 0, "300", "-100", "N1")
                     frm.txtDatf4.Text = "-150"
                     frm.btnCalc.PerformClick()
                     Assert.Equal("154", Res(frm, "lblResf9"))
                     Assert.Equal("> Mu", Res(frm, "lblResf19"))
                     Assert.Equal("> Qu", Res(frm, "lblResf20"))
                     ' Written before printing so the case is part of the set that goes into the
                     ' PDF.
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                     End Using
                     Dim text = PdfText(pdf)
                     Assert.Contains("> Qu", text)
                     ' A signed −200 or −300 would compare below Mu and Qu. The absence of "< Mu"
                     ' and "< Qu" shows the printout also takes the sizes.
                     Assert.DoesNotContain("< Mu", text)
                     Assert.DoesNotContain("< Qu", text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub MissingInputIsNamed()
        OnUi(Sub()
                 Using frm As New frmBase_s
                     frm.Show()
                     Enter(frm, 0, "300", "20")
                     frm.txtFc.Text = ""
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' The calculation stops with one message naming the concrete strength
                         ' (コンクリート強度), and the result labels stay empty.
                         frm.mnuCalc.PerformClick()
                         Assert.Contains("コンクリート強度", answers.Texts.Single())
                     End Using
                     Assert.Equal("", Res(frm, "lblResf0"))
                     ' the □ column has no width and no flange: those boxes are off
                     frm.cboShape.SelectedIndex = 4
                     Assert.False(frm.txtDati5.Enabled)
                     Assert.False(frm.txtAddi3.Enabled)
                     Assert.Equal("t", frm.lblSection1.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PlanIsDrawnOnceCalculated()
        ' Shape 1 gets the H section values.
        OnUi(Sub()
                 Using frm As New frmBase_s
                     frm.Show()
                     Enter(frm, 1, "300", "20")
                     ' txtDati7 is set to 40 before calculating.
                     frm.txtDati7.Text = "40"
                     frm.btnCalc.PerformClick()
                     ' radPic1 picks the plan view that is painted below.
                     frm.radPic1.Checked = True
                     Using bmp As New Bitmap(200, 160), g = Graphics.FromImage(bmp)
                         g.Clear(Color.White)
                         ' OnPaint is protected, so reflection calls it on picShape with a
                         ' graphics object drawing into the bitmap instead of the screen.
                         GetType(Control).GetMethod("OnPaint", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.picShape, {New PaintEventArgs(g, New Rectangle(0, 0, 200, 160))})
                         Dim inked = 0
                         For x As Integer = 0 To 199
                             For y As Integer = 0 To 159
                                 If bmp.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then inked += 1
                             Next
                         Next
                         ' More than 500 of the 32,000 pixels must be inked, so a blank or nearly
                         ' blank plan fails.
                         Assert.True(inked > 500, "plan pixels: " & inked)
                     End Using
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveOpenAndTheUpdateWindow()
        OnUi(Sub()
                 Dim file = TempFile("bases.S08")
                 Using frm As New frmBase_s
                     frm.Show()
                     Active(frm)
                     Enter(frm, 0, "300", "20", "C1")
                     ' C1 is written by the menu and C2 below by the toolbar, so both ways of
                     ' confirming a case are counted.
                     frm.mnuWrite.PerformClick()
                     Enter(frm, 3, "100", "80", "C2")
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(2, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Save As, with the file name given to the dialog.
                         frm.mnuName.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     ' The first two bytes of the saved file hold the case count as an Int16, here
                     ' 2.
                     Assert.Equal(2S, BitConverter.ToInt16(b, 0))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes to the question before New clears the list, so counter falls to 0.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     ' Opening the saved file brings back both cases, and the update window shows
                     ' the last one, C2, with its results worked out again: 0.98 is the box's
                     ' bolt-tension ratio.
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal(3, u.cboShape.SelectedIndex)
                     Assert.Equal("80", u.txtDatf3.Text)
                     Assert.Equal("0.98", Res(u, "lblResf1"))
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("C1", u.cboTitle.Text)
                     Assert.Equal("300", u.txtDatf2.Text)
                     ' C1 gives back the same Mu 154 as HColumnWithTheUltimateCheck.
                     Assert.Equal("154", Res(u, "lblResf9"))
                     u.txtDatf4.Text = "100"
                     u.btnCalc.PerformClick()
                     ' γ·Q = 2·100 = 200, Qu 256 still holds
                     Assert.Equal("200", Res(u, "lblResf13"))
                     u.mnuNext.PerformClick()
                     Assert.Equal("C2", u.cboTitle.Text)
                     ' Closing hides the update window rather than removing it, so Visible reads
                     ' False.
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfXmlAndPrint()
        OnUi(Sub()
                 Dim pdf = TempFile("bases.pdf"), xml = TempFile("bases.xml")
                 Using frm As New frmBase_s
                     frm.Show()
                     Active(frm)
                     Enter(frm, 0, "300", "20", "P1")
                     frm.mnuWrite.PerformClick()
                     ' The file name for the PDF, then No to the question that follows.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                     End Using
                     ' A PDF file begins with the ASCII bytes "%PDF".
                     Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                     Assert.Contains("露出柱脚の設計", PdfText(pdf))
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Assert.Contains("P1", IO.File.ReadAllText(xml))
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     ' counter is still 1 after importing the one exported case on top of the one
                     ' written, so the import does not add to the list here.
                     Assert.Equal(1, counter)
                     Assert.Equal("500", Update0().txtDati4.Text)
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' PreviewPrintController renders the pages in memory with no printer, and the
                     ' PrintPage handler above counts them.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                 End Using
             End Sub)
    End Sub
    ' ---- cases, files, print, help and end --------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     Assert.Equal("", frm.txtDatf2.Text)                 ' the loads and plate are cleared
                     ' Toolbar button 4 copies the last case, J3, back into the boxes: title J3
                     ' and N 500.
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("J3", frm.txtTitle.Text)
                     Assert.Equal("500", frm.txtDatf2.Text)
                     ' The delegate picks the first title in the list, J1, and confirms with OK.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("J1", frm.txtTitle.Text)
                     ' Moving index 2 (J3) up makes the order J1, J3, J2. mnuCopy1 then copies the
                     ' new last case, J2.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("J2", frm.txtTitle.Text)
                     ' The OK click is posted with BeginInvoke so it runs inside the dialog's
                     ' modal loop. The Yes answer then confirms deleting J1.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, 0, "300", "20", "J4")
                     ' J4 is confirmed by the toolbar, so the count goes from 2 back to 3.
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     ' ToolBar2 button 1 opens the update window.
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     Assert.True(Update0().Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowBrowsesEditsAndErases()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' The update window opens on the last case, shown as "3 / 3".
                     Assert.Equal("J3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     ' mnuBefore and ToolBar2 button 1 both step back one case, and button 2 steps
                     ' forward.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("J2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("J1", u.cboTitle.Text)
                     Assert.Equal("300", u.txtDatf2.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("J2", u.cboTitle.Text)
                     u.mnuNext.PerformClick()
                     ' Setting SelectedIndex jumps straight to J1 without stepping.
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("J1", u.cboTitle.Text)
                     ' an edit is kept: Q 100 kN, γ·Q = 200
                     u.txtDatf4.Text = "100"
                     u.btnCalc.PerformClick()
                     Assert.Equal("200", Res(u, "lblResf13"))
                     ' After the title is changed by hand, mnuReturn brings back the stored title
                     ' J1 but keeps the recalculated Q of 100.
                     u.cboTitle.Text = "edited"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("J1", u.cboTitle.Text)
                     Assert.Equal("100", u.txtDatf4.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Erasing J1 leaves two cases, and the window moves to J2 as "1 / 2".
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("J2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 0)                ' add: back to the main form
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected and is called by reflection with a delta of
                         ' 120, one notch. Exactly one message is expected and answered Ok.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Erasing the only case takes counter to 0 while the update window is
                         ' still open.
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     Enter(frm, 0, "700", "20", "J9")
                     frm.mnuWrite.PerformClick()
                     ' The new case J9 with N 700 must be the one shown, not a leftover of the
                     ' erased J1.
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("J9", Update0().cboTitle.Text)
                     Assert.Equal("700", Update0().txtDatf2.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' SelectedIndex is set in code with the list never dropped down, the same
                     ' move arrow keys make. After 0 then 2 the title is J3.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("J3", u.cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmExpXml).txtXmlPath.Text = xml
                                                           CType(f, frmExpXml).BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     ' BreakAfterRecords damages the exported file inside its second record.
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         ' The last message says no readable data was found. counter stays at 2,
                         ' so none of the first record was taken either.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("J2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatIsTheConvertersLayoutAndOpens()
        OnUi(Sub()
                 Dim file = TempFile("old.S08")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Save in the old format with the file name given.
                         frm.mnuNameOld.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     ' A 5-byte header plus 269 bytes for each of the 2 cases gives 543 bytes.
                     Assert.Equal(5 + 2 * 269, b.Length)                 ' records cut to the old 269 bytes
                     Assert.Equal(2610S, BitConverter.ToInt16(b, 2))         ' the steel converter's id
                     ' counter is reset here so the 2 after opening can only come from the old
                     ' file.
                     counter = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuOpen.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("J2", Update0().cboTitle.Text)
                     ' The file is deleted, then ToolBar1 button 1 saves over the name just
                     ' opened, so the file must appear again.
                     IO.File.Delete(file)
                     PressTool(frm.ToolBar1, 1)              ' 上書き保存
                     Assert.True(IO.File.Exists(file))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("bases.zip")
                 ' Removed first so the assert reads only what this test wrote.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           ' The name "bases" becomes the entry bases.S08. Zip
                                                           ' headers store entry names as plain bytes, so an
                                                           ' ASCII read of the archive finds it.
                                                           CType(f, frmWriteZip).TextBox1.Text = "bases"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     Assert.Contains("bases.S08", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' The file name for the open dialog, then OK on the zip reader form.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("J2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintAndStyle()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         ' ToolBar1 button 3 previews. The single message is that text with
                         ' nothing after the colon.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Unchecking the first of the two cases leaves only
                                                           ' the second selected, which onoff shows as 0 at 1
                                                           ' and 1 at 2.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Previewed)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Print setup answers one message.
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub TrialRefusesPrintAndPdf()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     Try
                         ' Finally puts bTrial back even if an assert fails, so later tests do not
                         ' run in trial mode.
                         bTrial = True
                         ' Two Ok answers, one for each refusal. Both messages contain 体験版.
                         Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.Ok)
                             frm.mnuPrint.PerformClick()
                             frm.mnuPdf.PerformClick()
                             Assert.Equal(2, answers.Texts.Count)
                             Assert.All(answers.Texts, Sub(t) Assert.Contains("体験版", t))
                         End Using
                     Finally
                         bTrial = False
                     End Try
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpWithoutItsFileAndEndAsks()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     frm.mnuContents.PerformClick()          ' no help file here: nothing opens
                     ' No ModalAnswers is set up, since neither help menu is expected to show a
                     ' dialog here.
                     frm.mnuSearch.PerformClick()
                     ' Cancel on the question about ending without saving keeps the form open.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub

    ' A data print whose selection fills its page exactly, with the case after it left out: one page
    ' (base_s_180 breaks at the last selected case, not at counter), no blank page after it.
    <Fact>
    Public Sub DataPrintOfAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 Dim perPage As Integer
                 Using frm = WithCases(1)
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' A one-case print sets pr_xn and pr_yn, whose product is the number of
                         ' cases that fit on a page.
                         frm.mnuPrint.PerformClick()
                     End Using
                     perPage = pr_xn * pr_yn
                 End Using
                 Using frm = WithCases(perPage + 1)
                     Dim pages As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Index perPage is the last of perPage + 1 cases,
                                                           ' counting from zero. Unchecking it leaves exactly
                                                           ' one full page selected.
                                                           d.lstTitle.SetItemChecked(perPage, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         Gui.Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     ' Exactly one PrintPage call, so the full page is not followed by a blank
                     ' one.
                     Assert.Equal(1, pages)
                 End Using
             End Sub)
    End Sub
End Class
