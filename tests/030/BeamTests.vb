''' <summary>
''' 大梁の設計(S) (S05): each job through frmBeam_n / frmBeam_n0 and the rules they rest on. The
''' known beam is H-400×200×8×13 (SS400, F 235) over the whole length, L 6 m, lb 6 m everywhere,
''' ML 80 / 50 / 80 kN·m (ends hogging), QL 100 kN at both ends, no joints, no scallop.
''' </summary>
Public Class BeamTests
    ''' <summary>
    ''' xUnit builds a new BeamTests for every test, so SFamily.Start runs on the UI thread before
    ''' each test body and ahead of any check on shared values such as counter, new_fb, new_jis or
    ''' unit_si.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' Every test that writes a file takes its path from here, under SFamily.Work, and each test
    ''' uses its own file names, so no two tests share a file.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>
    ''' The True makes Find search nested containers as well. Find returns an empty array when no
    ''' control has that name, so the (0) throws IndexOutOfRangeException for a misspelt or
    ''' concatenated name that does not exist.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' Fills the input of either form, frmBeam_n or frmBeam_n0, with the known beam, so the same
    ''' call serves the main form and the update window. Only the title and both end moments (ml)
    ''' vary between calls.
    ''' </summary>
    Private Shared Sub Enter(frm As Form, title As String, Optional ml As String = "80")
        ' The 13 values go to txtDatf10..txtDatf112 in order: L 6, two cleared fields, three lb of
        ' 6, ML left, centre and right (ml, 50, ml), the two ME fields cleared, then QL left and
        ' right of 100. The empty strings clear what an earlier case may have left.
        Dim v() As String = {"6", "", "", "6", "6", "6", ml, "50", ml, "", "", "100", "100"}
        CType(Box(frm, "cboInpShape"), ComboBox).SelectedIndex = 2
        CType(Box(frm, "cboInpSize"), ComboBox).SelectedIndex = 2
        ' Index 0 of cboMem0 is the empty entry that MissingMemberIsRefused uses to get the member
        ' refusal, so a real member has index 1 or more. The expectations in the calculation tests
        ' are worked for index 14.
        CType(Box(frm, "cboMem0"), ComboBox).SelectedIndex = 14
        ' Scallop off keeps txtSvf12 open for input (see InputRulesFollowShapesAndSharing) and
        ' matches the "no scallop" of the known beam.
        CType(Box(frm, "chkScallop"), CheckBox).Checked = False
        ' The names are built by appending i, so i = 10, 11 and 12 give txtDatf110, txtDatf111 and
        ' txtDatf112. That is why the stress imports and the joint tests address those long names
        ' directly.
        For i As Integer = 0 To 12
            Box(frm, "txtDatf1" & i).Text = v(i)
        Next
        ' The main form keeps the case title in a TextBox and the update window in the cboTitle
        ' combo. The single-line If casts frm to whichever type it is, so a Form of any other type
        ' fails the cast in the Else branch.
        If TypeOf frm Is frmBeam_n Then CType(frm, frmBeam_n).txtTitle.Text = title Else CType(frm, frmBeam_n0).cboTitle.Text = title
    End Sub

    ''' <summary>
    ''' Result labels are read by number. As the tests use them, 0 and 2 are the end and centre
    ''' bending ratios, 9 and 10 fb, 12 and 14 the shear ratios, 22 the rank, 25 the joint axial
    ''' ratio and 27 the deflection. Trim removes any padding in the label text.
    ''' </summary>
    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>A shown frmBeam_n with n confirmed cases titled B1..Bn (ML 80 + 10·k).</summary>
    Private Shared Function WithCases(n As Integer) As frmBeam_n
        ' The form is shown before input because the tests drive it through PerformClick on menus
        ' and buttons.
        Dim frm As New frmBeam_n
        frm.Show()
        Active(frm)
        For i As Integer = 1 To n
            ' The end moments grow with the case number: 70 + 10·i gives ML 80 for B1, 90 for B2
            ' and 100 for B3. Later tests check those values through txtDatf16 and through B3's
            ' ratio of 1.01.
            Enter(frm, "B" & i, CStr(70 + 10 * i))
            ' mnuWrite confirms the case, which raises counter by one.
            ' WriteCopySortDeleteAndToolbars finds the title box empty right after these writes.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmBeam_n0
        ' Last() takes the most recently opened update window and throws InvalidOperationException
        ' when none is open. Tests therefore call this only after a menu or toolbar action has
        ' opened it.
        Dim u = Application.OpenForms.OfType(Of frmBeam_n0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- the steel design routines against values worked by hand --------------------------
    ' H-400×200×8×13 from the H table (row 14): A 83.37, Ix 23500, Iy 1740, Zx 1170 cm³, i 5.29 cm.
    ' SI units: F 235 N/mm² is 2.35 (t/cm², t = 10 kN), E 2050, Λ = √(π²E / 0.6F) = 119.79.

    Private Shared Function Section(sp() As Single) As Single()
        ' stl_shp fills sp and ai for row 14. stl_mat is assigned after stl_def, so the 0 is what
        ' the material routines see whatever stl_def left in it.
        Dim ai(7) As Single
        stl_shp(14, sp, ai)
        stl_def()
        Beam_n.stl_mat = 0
        Return ai
    End Function

    <Fact>
    Public Sub YoungsModulusFollowsTheUnits()
        OnUi(Sub()
                 Dim e As Single
                 ' The first call runs under the unit setting left by SFamily.Start, which yields
                 ' the SI modulus. The second call shows that set_young reads unit_si on every
                 ' call.
                 set_young(e)
                 Assert.Equal(2050.0F, e)                  ' 2.05×10⁵ N/mm²
                 ' unit_si is shared and is not restored here, so the rest of this test runs under
                 ' the older units.
                 unit_si = 0
                 set_young(e)
                 Assert.Equal(2100.0F, e)                  ' 2100 t/cm² of the older units
             End Sub)
    End Sub

    <Fact>
    Public Sub CompressionAboveAndBelowTheLimitSlenderness()
        OnUi(Sub()
                 Dim sp(4) As Single, lam(2) As Single, fc As Single
                 Dim ai = Section(sp)
                 ' λy = 600 / √(1740/83.37) = 131.3 > Λ: fc = 0.277F / (λ/Λ)² = 0.5416
                 stl_fc1(0, ai, sp(3), 600, 600, fc, lam)
                 ' A Double third argument to Assert.Equal is a tolerance, while an Integer third
                 ' argument (as at the 1.2159 check) is a count of decimal places for rounding
                 ' both sides.
                 Assert.Equal(35.74, lam(0), 0.01)
                 Assert.Equal(131.34, lam(1), 0.01)
                 Assert.Equal(0.5416, fc, 0.0005)
                 ' λy = 300 / 4.5685 = 65.67: ν = 1.5 + 2/3·0.3005 = 1.7004, fc = (1 − 0.4·0.3005)·2.35/ν = 1.2159
                 stl_fc1(0, ai, sp(3), 600, 300, fc, lam)
                 Assert.Equal(1.2159, fc, 3)
                 ' a flange over 40 mm takes stl_40: F 215
                 stl_fc1(0, ai, 41, 600, 300, fc, lam)
                 Assert.True(fc < 1.2)
             End Sub)
    End Sub

    <Fact>
    Public Sub BuiltUpCompressionUsesTheEffectiveSlenderness()
        OnUi(Sub()
                 Dim sp(4) As Single, ai(7) As Single, lam(2) As Single, fc As Single
                 stl_shp(74, sp, ai)                       ' [-75×40×5×7: A 8.818, Ix 75.3, Iy 12.2, Cy 1.28
                 stl_def()
                 Beam_n.stl_mat = 0
                 ' back to back 1 cm apart, joined every 50 cm, lk 300 cm both ways:
                 ' λx = 300/2.922 = 102.7; iy = √((12.2 + 8.818·1.78²)/8.818) = 2.1335, λy = 140.6;
                 ' λ1 = 50/1.1762 = 42.5 > 20, λye = √(140.6² + 42.5²) = 146.9; fc = 0.277·2.35/(146.9/119.79)² = 0.4329
                 stl_fc2(8, ai, 300, 300, 50, 1, fc, lam)
                 ' Integer precision 1: both sides are rounded to one decimal, 102.7 against
                 ' 102.7.
                 Assert.Equal(102.66, lam(0), 1)
                 Assert.Equal(42.51, lam(2), 1)
                 Assert.Equal(146.9, lam(1), 1)
                 Assert.Equal(0.4329, fc, 3)
                 ' λ1 at most 20 leaves λy as it is
                 stl_fc2(8, ai, 300, 300, 20, 1, fc, lam)
                 Assert.Equal(140.61, lam(1), 1)
             End Sub)
    End Sub

    <Fact>
    Public Sub TorsionAndWarpingRigidities()
        OnUi(Sub()
                 Dim sp(4) As Single, ei, eiw, gj As Single
                 Dim ai = Section(sp)
                 ' The rigidities come out in N and mm: E 205000 N/mm² and Iy 1740 cm⁴ = 1740·10⁴
                 ' mm⁴ give 3.567·10¹². The tolerances are about a thousandth of each value.
                 stl_nejiri(0, sp, ai, ei, eiw, gj)
                 ' E·Iy = 205000·1740·10⁴; Iw = Iy·(H − tf)²/4 = 1740·10⁴·387²/4; J = (2·200·13³ + 374·8³)/3 = 356763
                 Assert.Equal(3.567E+12, ei, 3.567E+9)
                 Assert.Equal(1.33557E+17, eiw, 1.34E+14)
                 ' G is taken as 79000 N/mm². The tolerance 2.8·10⁷ is about one millionth of G·J
                 ' ≈ 2.82·10¹⁰.
                 Assert.Equal(79000.0 * 356762.67, gj, 2.8E+7)
             End Sub)
    End Sub

    <Fact>
    Public Sub BendingByThe2005Standard()
        OnUi(Sub()
                 Dim sp(4) As Single, fb As Single
                 Dim ai = Section(sp)
                 ' My = 235·1170·10³ = 274.95 kN·m; Me = √(π⁴·EIy·EIw/l⁴ + π²·EIy·GJ/l²) = 251.73 kN·m at lb 6 m
                 ' λb = √(274.95/251.73) = 1.0451, eλb = 1.2910, ν = 1.5 + 2/3·(1.0451/1.2910)² = 1.9369
                 ' uniform moment (r 1, C 1): pλb = 0.3, fb = (1 − 0.4·0.7451/0.9910)·2.35/ν = 0.8484
                 stl_fb(0, sp, ai, 600, 0, 1, fb, 1)
                 Assert.Equal(0.8484, fb, 3)
                 ' r 0, C 1.75: λb = 0.7900, pλb = 0.6, ν = 1.7497, fb = (1 − 0.4·0.19/0.691)·2.35/ν = 1.1954
                 stl_fb(0, sp, ai, 600, 0, 1.75, fb, 0)
                 Assert.Equal(1.1954, fb, 3)
                 ' beyond eλb: λb = 1.5 at lb 12 m (Me 113.5): fb = F / (2.17·λb²)
                 stl_fb(0, sp, ai, 1200, 0, 1, fb, 1)
                 ' As λb exceeds eλb = 1.291, F/(2.17·λb²) must fall below its value at eλb, which
                 ' is the bound computed here.
                 Assert.True(fb < 2.35 / (2.17 * 1.291 * 1.291))
                 ' box and no lateral length: ft = F/1.5
                 stl_fb(13, sp, ai, 600, 0, 1, fb, 1)
                 Assert.Equal(1.5667, fb, 3)
                 stl_fb(0, sp, ai, 0, 0, 1, fb, 1)
                 Assert.Equal(1.5667, fb, 3)
             End Sub)
    End Sub

    <Fact>
    Public Sub BendingByTheEarlierFormula()
        OnUi(Sub()
                 Dim sp(4) As Single, fb As Single
                 Dim ai = Section(sp)
                 ' new_fb is a shared flag. 0 selects the earlier formula, and
                 ' OptionsDialogChoosesTheFbFormula shows mnuNew putting it back to 1.
                 new_fb = 0
                 ' fb1 = {1 − 0.4(600/5.29)² / (1·119.79²)}·1.5667 = 1.0049, fb2 = 890·26/(600·40) = 0.9642
                 stl_fb(0, sp, ai, 600, 0, 1, fb, 1)
                 Assert.Equal(1.0049, fb, 3)
                 ' a channel has fb2 only: [-75×40×5×7, Af 4·0.7, h 7.5: 890·2.8/(300·7.5) = 1.1076
                 Dim ai2(7) As Single
                 ' A fresh ai2 keeps the channel's section values apart from the H values in ai.
                 ' Shape code 4 on the next call routes to the channel branch.
                 stl_shp(74, sp, ai2)
                 stl_fb(4, sp, ai2, 300, 0, 1, fb, 1)
                 Assert.Equal(1.1076, fb, 3)
             End Sub)
    End Sub

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub CheckOfKnownBeamShowsItsResults()
        OnUi(Sub()
                 Using frm As New frmBeam_n
                     frm.Show()
                     Enter(frm, "known")
                     ' The routines work in t and cm, and the labels show N/mm². 1 t/cm² = 10
                     ' kN/cm² = 100 N/mm², so 0.8484 appears as 84.8.
                     frm.btnCalc.PerformClick()
                     ' fb ends 84.8 (C 1, r 1) and centre 90.1 (r 0) N/mm²: the 2005 fb above
                     Assert.Equal("84.8", Res(frm, 9))
                     Assert.Equal("90.1", Res(frm, 10))
                     ' ML/(Z·fb): 800 / (1170·0.8484) = 0.81 at the ends, 500 / (1170·0.9007) = 0.47 at the centre
                     Assert.Equal("0.81", Res(frm, 0))
                     Assert.Equal("0.47", Res(frm, 2))
                     ' QL/(fs·Aw) = 10 / (2.35/1.5/√3 · 0.8·37.4) = 0.37
                     Assert.Equal("0.37", Res(frm, 12))
                     ' rank: B/2tf = 7.7 ≤ 9 and d/tw = 46.8 ≤ 60
                     Assert.Equal("FA/FA", Res(frm, 22))
                     ' 5·20·600³/(384·E·I) − 100·16·600²/(16·E·I) = 0.420 cm
                     Assert.Equal("4.2 (1/1427)", Res(frm, 27))
                     ' The ratio 0.81 is drawn black, whereas UpdateWindowBrowsesEditsAndErases
                     ' sees red for B3's 1.01.
                     Assert.Equal(Color.Black, frm.lblResf0.ForeColor)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' QL 120 / 80 kN with a right joint 1 m from the right end: the shear there is 80 − 1·200/6 =
    ''' 46.7 kN, 4.667 / (0.9045·29.92) = 0.17 (taken 5 m from the right end it would be 86.7: 0.32).
    ''' </summary>
    <Fact>
    Public Sub RightJointShearIsTakenFromTheRightEnd()
        OnUi(Sub()
                 Using frm As New frmBeam_n
                     frm.Show()
                     Enter(frm, "joint")
                     ' txtDatf12 takes the right joint's distance from the right end, 1 m. The two
                     ' QL fields then replace the equal end shears of Enter.
                     frm.txtDatf12.Text = "1"
                     frm.txtDatf111.Text = "120"
                     frm.txtDatf112.Text = "80"
                     frm.txtSvf13.Text = "1"
                     frm.btnCalc.PerformClick()
                     ' The joint's shear check is label 14, beside the end shear ratio at 12.
                     Assert.Equal("0.17", Res(frm, 14))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' N −500 kN with a right joint and its bolt holes (M20 + 2 mm, two per flange of 200): both
    ''' flanges lose 2·44·13 mm² = 11.44 cm², so the net joint area is 83.37 − 11.44 = 71.93 and
    ''' 50 / 71.93 / 1.5667 = 0.44 (a tenth of the holes, 82.23 cm², would give 0.39).
    ''' </summary>
    <Fact>
    Public Sub JointHolesComeOffTheAxialArea()
        OnUi(Sub()
                 Using frm As New frmBeam_n
                     frm.Show()
                     Enter(frm, "holes")
                     frm.txtDatf12.Text = "1"
                     ' Checking chkJoint brings the bolt holes into the joint check. cboBolt index
                     ' 2 and the 2 in txtSvf10 give the holes the summary works with.
                     frm.chkJoint.Checked = True
                     frm.cboBolt.SelectedIndex = 2
                     frm.txtSvf10.Text = "2"
                     ' txtSvf14 takes the axial force, −500 kN, which is 50 t in the ratio.
                     frm.txtSvf14.Text = "-500"
                     frm.btnCalc.PerformClick()
                     Assert.Equal("0.44", Res(frm, 25))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub MissingMemberIsRefused()
        OnUi(Sub()
                 Using frm As New frmBeam_n
                     frm.Show()
                     Enter(frm, "none")
                     ' Index 0 is the empty member entry, so the calculation must stop with the
                     ' message below.
                     frm.cboMem0.SelectedIndex = 0
                     ' ModalAnswers answers the message box with OK and records its text, which
                     ' Single() requires to be exactly one message.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuCalc.PerformClick()
                         Assert.Contains("部材を指定して下さい", answers.Texts.Single())
                     End Using
                     ' Nothing was computed, so the first result label keeps its empty text.
                     Assert.Equal("", Res(frm, 0))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OptionsDialogChoosesTheFbFormula()
        OnUi(Sub()
                 Using frm As New frmBeam_n
                     frm.Show()
                     Enter(frm, "jis")
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' radFb0 picks the earlier fb formula before OK, so
                                                           ' new_fb becomes 0 while new_jis reads 1.
                                                           CType(f, frmMatJis).radFb0.Checked = True
                                                           CType(f, frmMatJis).btnOk.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuJIS.PerformClick()
                         ' The text recorded for a form is its caption, here the options window's.
                         Assert.Equal("オプション: ", answers.Texts.Single())
                     End Using
                     Assert.Equal(0, new_fb)
                     Assert.Equal(1, new_jis)
                     frm.btnCalc.PerformClick()
                     ' The earlier formula's 1.0049 t/cm² is 100.49 N/mm² and is shown as 100, in
                     ' place of the 84.8 of the 2005 formula.
                     Assert.Equal("100", Res(frm, 9))           ' 1.0049 t/cm²: the earlier formula
                     ' Cancel leaves the flags as the previous OK set them.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         Active(frm) : frm.mnuJIS.PerformClick()
                     End Using
                     Assert.Equal(0, new_fb)
                     frm.mnuNew.PerformClick()                 ' a new list starts from the 2005 formula
                     Assert.Equal(1, new_fb)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub InputRulesFollowShapesAndSharing()
        OnUi(Sub()
                 Using frm As New frmBeam_n
                     frm.Show()
                     ' cboShape2 is the right end's shape, which is open while each position has
                     ' its own input.
                     Assert.True(frm.cboShape2.Enabled)
                     frm.cboInpShape.SelectedIndex = 1          ' 中央のみ異なる: the right end follows the left
                     Assert.False(frm.cboShape2.Enabled)
                     frm.cboInpShape.SelectedIndex = 0
                     frm.cboInpSize.SelectedIndex = 1           ' sizes likewise
                     ' cboMem2 is the right end's member, closed while sizes are shared.
                     Assert.False(frm.cboMem2.Enabled)
                     frm.cboInpSize.SelectedIndex = 0
                     frm.cboShape1.SelectedIndex = 3            ' BH: its four dimensions open
                     ' For BH, txtDatf24 opens and txtDatf20 stays closed.
                     Assert.True(frm.txtDatf24.Enabled)
                     Assert.False(frm.txtDatf20.Enabled)
                     frm.chkScallop.Checked = False
                     Assert.True(frm.txtSvf12.Enabled)
                     frm.chkScallop.Checked = True              ' the scallop sets the web share itself
                     Assert.False(frm.txtSvf12.Enabled)
                     frm.cboShape0.SelectedIndex = 4            ' 2C: all three, shared, no joints
                     Assert.Equal(4, frm.cboShape2.SelectedIndex)
                     Assert.False(frm.cboInpShape.Enabled)
                     Assert.False(frm.txtDatf11.Enabled)
                     ' the 2C list holds the lipped channels of the table
                     Assert.Equal(1 + C_LIST_END - C_LIST_START + 1, frm.cboMem0.Items.Count)
                     Assert.Equal("C- 60 x 30 x 10 x 1.6", frm.cboMem0.Items(1))
                     frm.cboMem0.SelectedIndex = 19             ' C-250×75×25×4.5
                     For i As Integer = 0 To 12
                         ' These are smaller forces than the known beam's, written through the
                         ' same field names that Enter builds.
                         Box(frm, "txtDatf1" & i).Text = {"6", "", "", "6", "6", "6", "8", "5", "8", "", "", "10", "10"}(i)
                     Next
                     frm.btnCalc.PerformClick()
                     Assert.Equal("156", Res(frm, 9))           ' a closed section: fb = ft
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     ' counter holds the number of stored cases, shared with the forms.
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("B3", frm.txtTitle.Text)
                     ' The copy brings B3's left ML of 100 back into the input.
                     Assert.Equal("100", frm.txtDatf16.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' Index 0 of the title list is B1, so mnuCopy2
                                                           ' copies that case.
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("B1", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           ' B3 at index 2 moves up one place, giving the order
                                                           ' B1, B3, B2, so B2 becomes the last case.
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     ' mnuCopy1 now returns B2, the case that the sort left last.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("B2", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' Only B1 is checked, so one case goes and counter
                                                           ' drops from 3 to 2.
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           ' its confirmation box comes after this step has returned
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     ' lblCount shows the same count as counter.
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "B4")
                     ' The 確定 button stores the case like mnuWrite does: counter goes from 2 to 3.
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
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
                     ' The update window opens on the last case, B3, with position 3 of 3.
                     Assert.Equal("B3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     ' B3's ends carry ML 100 kN·m = 1000 t·cm, which puts the ratio just over 1.
                     Assert.Equal("1.01", Res(u, 0))         ' 1000 / (1170·0.8484)
                     Assert.Equal(Color.Red, u.lblResf0.ForeColor)
                     ' mnuBefore and ToolBar2 button 1 both step back one case, ToolBar2 button 2
                     ' and mnuNext step forward, and SelectedIndex on cboTitle jumps straight to a
                     ' case.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("B2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("B1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("B2", u.cboTitle.Text)
                     u.mnuNext.PerformClick()
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("B1", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored case
                     u.txtDatf16.Text = "40"
                     u.btnCalc.PerformClick()
                     ' r = 40/80 gives C 1.3 and pλb 0.45: λb 0.917, fb 0.996, 400 / (1170·0.996) = 0.34
                     Assert.Equal("0.34", Res(u, 0))
                     ' The title is typed after the recalculation. mnuReturn rereads the stored
                     ' case, so the title returns to B1 while the recalculated 40 stays, since
                     ' btnCalc had stored it.
                     u.cboTitle.Text = "edited"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("B1", u.cboTitle.Text)
                     Assert.Equal("40", u.txtDatf16.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes confirms erasing B1. The window moves to B2, which is now the first
                         ' of two.
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("B2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 0)                ' add: back to the main form
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected, so reflection calls it on cboTitle with one
                         ' wheel notch (delta 120). Exactly one message box results and is
                         ' answered OK.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     u.mnuClose.PerformClick()
                     ' mnuClose hides the update window.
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
                         ' Yes confirms erasing the only case, after which counter is 0.
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     Enter(frm, "N1")
                     ' The new case is written while the update window from before is still open.
                     ' The check below shows it opens on N1, not on the erased B1.
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("N1", Update0().cboTitle.Text)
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
                     ' Both indices are set from code, without opening the list. Moving from B1 to
                     ' B3 must show B3's own title and keep B1's in place.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("B3", u.cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        OnUi(Sub()
                 Dim file = TempFile("round.S05")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     ' The layout is a 16-bit count, a 16-bit id, one flag byte, then one 535-byte
                     ' record per case. BitConverter reads the 16-bit values little-endian here,
                     ' as on the usual Windows platform.
                     Dim b = IO.File.ReadAllBytes(file)
                     ' count, data_id 2700 + job 5, flag new_jis + 10·unit_si, then the 535-byte records
                     Assert.Equal(5 + 2 * 535, b.Length)
                     Assert.Equal(2S, BitConverter.ToInt16(b, 0))
                     Assert.Equal(2705S, BitConverter.ToInt16(b, 2))
                     ' 11 = new_jis 1 + 10·unit_si 1, which are the values these tests run under.
                     Assert.Equal(11, CInt(b(4)))
                     ' Each record begins with its title's bytes followed by a backslash.
                     Assert.Equal("B1\", Text.Encoding.ASCII.GetString(b, 5, 3))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes confirms discarding the two stored cases before the reread.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     ' Opening the file ends with the update window on the last case, B2, with its
                     ' ML of 70 + 10·2 = 90.
                     Assert.Equal("B2", Update0().cboTitle.Text)
                     Assert.Equal("90", Update0().txtDatf16.Text)
                     ' 上書き保存 writes the same file again
                     IO.File.Delete(file)
                     PressTool(frm.ToolBar1, 1)
                     Assert.True(IO.File.Exists(file))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatIsTheConvertersLayoutAndOpens()
        OnUi(Sub()
                 Dim file = TempFile("old.S05")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuNameOld.PerformClick()
                     End Using
                     ' 048 write_data_s: count, 2610, new_jis + 10·unit_si, the records as they are
                     Dim b = IO.File.ReadAllBytes(file)
                     Assert.Equal(5 + 2 * 535, b.Length)
                     ' The older layout carries the id 2610 where the new one carries 2700 + job.
                     Assert.Equal(2610S, BitConverter.ToInt16(b, 2))
                     Assert.Equal(11, CInt(b(4)))
                     ' counter is cleared directly, so the 2 that follows comes from reading the
                     ' file.
                     counter = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuOpen.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("B2", Update0().cboTitle.Text)
                     ' an older file (2520, 21-byte titles) goes through 048 first
                     b(2) = CByte(2520 Mod 256) : b(3) = CByte(2520 \ 256)
                     IO.File.WriteAllBytes(file, b)
                     ' The file name answers the open dialog, and OK answers the message about
                     ' files before Ver.6.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file), ModalAnswers.Ok)
                         frm.mnuOpen.PerformClick()
                         Assert.Contains("Ver.6より以前", answers.Texts.Last())
                     End Using
                     ' After the older layout has been handled, two cases are stored again.
                     Assert.Equal(2, counter)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub LayoutIdsOfTheSteelFile()
        OnUi(Sub()
                 Dim file = TempFile("ids.S05")
                 Using frm = WithCases(2)
                     ' new_id 1 and 2 head the file with 2800/2900 + job and read back as 2 and 3
                     write_data(file, 0, 1)
                     Assert.Equal(2805S, BitConverter.ToInt16(IO.File.ReadAllBytes(file), 2))
                     Assert.Equal(2, read_data(file, 1))
                     write_data(file, 0, 2)
                     Assert.Equal(3, read_data(file, 1))
                     write_data(file, 1, 2)
                     ' Flag 1 with new_id 2 reads back as 1, against 3 for flag 0.
                     Assert.Equal(1, read_data(file, 1))
                     ' flag 2 cuts each record to datsize_old bytes
                     write_data(file, 2, 0)
                     ' Flag 2 writes 505 bytes per record, 30 fewer than the 535 of the full
                     ' layout.
                     Assert.Equal(5 + 2 * 505, IO.File.ReadAllBytes(file).Length)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveWithShapeListCarriesTheUserShapes()
        OnUi(Sub()
                 ' one user H shape (H-500×200×10×16, r 0) in the user table
                 FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Write)
                 FilePut(1, 1S, 1)
                 ' The height goes at POS_H_PAT. The FilePut calls after it have no position, so
                 ' they continue right behind it with the other four values.
                 FilePut(1, 500.0F, POS_H_PAT)
                 For Each v As Single In {200, 10, 16, 0}
                     FilePut(1, v)
                 Next
                 ' File number 1 is closed before the form rereads sc_usr on mnuNew.
                 FileClose(1)
                 Dim file = TempFile("list.S05")
                 Using frm As New frmBeam_n
                     frm.Show()
                     frm.mnuNew.PerformClick()               ' rereads the user shapes
                     Assert.Equal(1, h_pat)
                     Enter(frm, "own")
                     frm.cboShape0.SelectedIndex = 5         ' H-特殊
                     ' Index 1 is the first, and only, user shape, whose name is checked on the
                     ' next line.
                     frm.cboMem0.SelectedIndex = 1
                     Assert.Equal("H- 500 x 200 x 10 x 16", frm.cboMem0.Text)
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuSaveMat.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     ' The flag byte is 100 above the 11 of a plain save, which marks the file
                     ' with the shape list.
                     Assert.Equal(111, CInt(b(4)))
                     ' Between the 5-byte head and the single 535-byte record lies a 1700-byte
                     ' block that carries the shape list.
                     Assert.Equal(5 + 1700 + 535, b.Length)
                     ' the user table loses its shape; the file still brings it
                     FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Write)
                     ' A count of 0 leaves the user table without shapes, so the shape checked
                     ' below can only come from the file.
                     FilePut(1, 0S, 1)
                     FileClose(1)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuOpen.PerformClick()
                     End Using
                     ' No modal window is left open once the file with its shape list has been
                     ' read.
                     Assert.Empty(Application.OpenForms.OfType(Of Form).Where(Function(f) f.Modal))
                     Assert.Equal(1, h_pat)
                     Assert.Equal("H- 500 x 200 x 10 x 16", shp_list(shp_num(6)))
                     ' hp_shape(1, 0) holds the height of the first user H shape, the 500 written
                     ' above.
                     Assert.Equal(500.0F, hp_shape(1, 0))
                     frm.mnuNew.PerformClick()               ' back to the user's own table
                     Assert.Equal(0, h_pat)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("beams.zip")
                 ' The old archive is removed so that the content checks see only this save.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           ' TextBox1 names the entry, stored in the archive as
                                                           ' beams.S05.
                                                           CType(f, frmWriteZip).TextBox1.Text = "beams"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' A zip stores each entry's name uncompressed in its headers, so an ASCII
                     ' read of the whole archive finds it.
                     Assert.Contains("beams.S05", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("B2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("beams.xml"), htm = TempFile("beams.htm")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           ' The handler fills both paths, asks for the HTML
                                                           ' copy with its XSL, and confirms.
                                                           x.txtXmlPath.Text = xml
                                                           x.chkHtm.Checked = True
                                                           x.chkXsl.Checked = True
                                                           x.txtHtmPath.Text = htm
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' The XML holds one Record element per stored case.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Contains("B2", IO.File.ReadAllText(htm))
                     ' The Yes answers the import's confirmation, and the file name answers its
                     ' open dialog.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("90", u.txtDatf16.Text)
                     ' The member name comes back with the case, besides its title and ML.
                     Assert.Equal("H- 400 x 200 x 8 x 13", u.cboMem0.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>The axial forces NL −100 and NS −150 (NL + extra −50) come back from the XML.</summary>
    <Fact>
    Public Sub XmlKeepsTheAxialForces()
        OnUi(Sub()
                 Dim xml = TempFile("axial.xml")
                 Using frm As New frmBeam_n
                     frm.Show()
                     Active(frm)
                     Enter(frm, "N")
                     frm.txtSvf14.Text = "-100"
                     frm.txtSvf15.Text = "-50"
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.chkHtm.Checked = False
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Dim u = Update0()
                     Assert.Equal("N", u.cboTitle.Text)
                     Assert.Equal("-100", Box(u, "txtSvf14").Text)
                     Assert.Equal("-50", Box(u, "txtSvf15").Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub StressTextImportFillsCases()
        OnUi(Sub()
                 Dim txt = TempFile("stress.txt")
                 ' per member: title; ML left, centre, right, QL left, right, L; ME left, -, ME right
                 IO.File.WriteAllLines(txt, {"G1", "120 60 -110 95 90 7.2", "200 0 -180",
                                             "G2", "80,40,70,50,45,6", "150,0,140"})
                 Using frm As New frmBeam_n
                     frm.Show()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(txt))
                         frm.mnuByText.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("G1", frm.txtTitle.Text)
                     ' L goes to txtDatf10, the end moments to txtDatf16 and txtDatf18, the ME
                     ' values to txtDatf19 and txtDatf110, and the right shear to txtDatf112.
                     Assert.Equal("7.2", frm.txtDatf10.Text)
                     Assert.Equal("120", frm.txtDatf16.Text)
                     Assert.Equal("-110", frm.txtDatf18.Text)
                     Assert.Equal("200", frm.txtDatf19.Text)
                     Assert.Equal("-180", frm.txtDatf110.Text)
                     Assert.Equal("90", frm.txtDatf112.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub StressXmlImportFillsCases()
        OnUi(Sub()
                 Dim xml = TempFile("members.xml")
                 ' One Member makes one case, titled iNode-jNode. The first Result gives ML and
                 ' QL, and the second Result's end moments fill the ME fields.
                 IO.File.WriteAllText(xml, "<Model><Member><iNode>3</iNode><jNode>4</jNode><Length>8</Length>" &
                     "<Result><iMy>150</iMy><cMy>70</cMy><jMy>-140</jMy><iQz>110</iQz><jQz>105</jQz></Result>" &
                     "<Result><iMy>260</iMy><jMy>-250</jMy></Result></Member></Model>")
                 Using frm As New frmBeam_n
                     frm.Show()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuByXml.PerformClick()
                     End Using
                     Assert.Equal(1, counter)
                     ' mnuCopy1 brings back the last case, here the only one.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("3-4", frm.txtTitle.Text)
                     Assert.Equal("8", frm.txtDatf10.Text)
                     Assert.Equal("150", frm.txtDatf16.Text)
                     Assert.Equal("105", frm.txtDatf112.Text)
                     ' 260 is the second Result's iMy, placed in the field that the text import
                     ' fills with ME left.
                     Assert.Equal("260", frm.txtDatf19.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>The cases of frm exported to XML (no HTML).</summary>
    Private Shared Sub ExportXml(frm As frmBeam_n, xml As String)
        ' chkHtm is off, so only the XML file is written.
        Using answers As New ModalAnswers(Sub(f)
                                              CType(f, frmExpXml).txtXmlPath.Text = xml
                                              CType(f, frmExpXml).chkHtm.Checked = False
                                              CType(f, frmExpXml).BtnOK.PerformClick()
                                          End Sub)
            Active(frm) : frm.mnuExpXml.PerformClick()
        End Using
    End Sub

    ''' <summary>A file broken inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml")
                 Using frm = WithCases(2)
                     ExportXml(frm, xml)
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         ' The import reports that nothing readable was found and changes no case.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     ' get_title(2) still returns the second case's title after the failed import.
                     Assert.Equal("B2", get_title(2))
                 End Using
             End Sub)
    End Sub

    ''' <summary>A case read from a stress file is stored uncomputed, its ranks -1 (beam_n_init):
    ''' the XML and the printout give it no rank instead of FD.</summary>
    <Fact>
    Public Sub UncomputedImportedCaseHasNoRank()
        OnUi(Sub()
                 Dim txt = TempFile("plain.txt"), xml = TempFile("plain.xml"), pdf = TempFile("plain.pdf")
                 ' The member is imported and never calculated before the export.
                 IO.File.WriteAllLines(txt, {"G1", "120 60 -110 95 90 7.2", "200 0 -180"})
                 Using frm As New frmBeam_n
                     frm.Show()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(txt))
                         frm.mnuByText.PerformClick()
                     End Using
                     ExportXml(frm, xml)
                     ' The width-thickness element is present with Status 1 but carries no FD
                     ' rank.
                     Assert.Contains("<幅厚比 Status='1'>", IO.File.ReadAllText(xml))
                     Assert.DoesNotContain("Rank='FD'", IO.File.ReadAllText(xml))
                     ' The file name answers the save dialog, and No declines opening the PDF
                     ' afterwards.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         Active(frm) : frm.mnuPdf.PerformClick()
                     End Using
                 End Using
                 ' The PDF text is read after the form is disposed at the end of the Using block.
                 Dim text = PdfText(pdf)
                 Assert.Contains("幅厚比", text)
                 Assert.DoesNotContain("(FD)", text)
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 Dim pdf = TempFile("beams.pdf")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 ' Every PDF file begins with the %PDF header, so the first four characters show a
                 ' real PDF was written.
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 Dim text = PdfText(pdf)
                 Assert.Contains("B2", text)
                 Assert.Contains("大梁の設計", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintAndStyle()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' DoEvents lets the preview window process its
                                                           ' pending messages before Cancel closes it.
                                                           Application.DoEvents()
                                                           f.DialogResult = DialogResult.Cancel
                                                       End Sub)
                         ' ToolBar1 button 3 opens the print preview, whose caption is recorded.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Item 0 of the data list is unchecked before its
                                                           ' preview is opened.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' Unchecking list item 0 shows up as onoff(1) = 0, while item 1 stays on as
                     ' onoff(2) = 1, so onoff counts from 1.
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryCase()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' PreviewPrintController renders the pages into images instead of sending
                     ' them to a printer, yet PrintPage still fires for each page.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     ' OK answers the print dialog.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                     ' pr_data_count is back to 0 once printing has finished.
                     Assert.Equal(0, pr_data_count)
                 End Using
             End Sub)
    End Sub

    ' ---- start, help and end -------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStaysInForce()
        OnUi(Sub()
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     ' The start check returns False and shows one message.
                     Assert.False(get_user_info())
                     Assert.Contains("起動情報に誤りがあります", answers.Texts.Single())
                 End Using
                 ' After the failed check, RC_S reads 1.
                 Assert.Equal(1, RC_S)
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpWithoutItsFileAndEndAsks()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     frm.mnuContents.PerformClick()          ' no help file here: nothing opens
                     frm.mnuSearch.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Cancel on the end question keeps the main form open and visible.
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub
End Class
