''' <summary>
''' 梁の構造区分 (S17): each job through frmBeam_n / frmBeam_n0 and the rules they rest on. The known
''' beam is the rolled H-400×200×8×13 (r 13 in the table; Iy 1740 cm⁴) of SN400 (F 235), L 6 m, lb 6 m, klb/lb 1,
''' M 100 / 50 / 100 kN·m.
''' Widths: b/tf = 100/13 = 7.7, d/tw = 374/8 = 46.8; P-Ⅰ-1: 7.69²/(220²/235) + 46.75²/(1430²/235)
''' = 0.287 + 0.251 = 0.54 < 1.
''' Lateral buckling (lb = L: pλb 0.3, C 1): Zp = 20·1.3·38.7 + 37.4²·0.8/4 + 0.4292·1.3²·(37.4 − 0.4467·1.3)
''' = 1312.7 cm³, Mp = 235·Zp = 308.5 kN·m; Me = √(π⁴·EIy·EIw/lb⁴ + π²·EIy·GJ/lb²) = 251.7 kN·m
''' (EIy 3.567·10¹² N·mm², EIw 1.3356·10¹⁷, GJ 79000·356763); λb = √(Mp/Me) = 1.107 between 0.3 and 1.291:
''' Mu = (1 − 0.4·0.8070/0.991)·Mp = 208 kN·m. L-Ⅰ asks λb below 0.75·0.3: it fails, shown red.
''' s = 1/(0.4896/λf + 0.046/λw + 0.7606) with λf = 205000/235/7.69² = 14.74, λw = 872.3·(8/187)² = 1.597:
''' s = 1.22, (1 − 1/s)·(50·(s − 1) + 24) = 6.17.
''' </summary>
Public Class BeamTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so SFamily.Start runs on the UI
    ''' thread before every test, not once for the whole class.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' Every file the save, zip, export and PDF tests write is placed under SFamily.Work. Some of
    ''' those tests delete their file before writing, so a stale file cannot pass their checks.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>
    ''' Find with True also searches nested containers. Indexing (0) throws when no control has the
    ''' name, so a renamed control fails at the lookup instead of being skipped.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' Fills the whole input panel with the known beam. The shape index is set before the member
    ''' index because the member list depends on the shape: the user-shape test gets a different
    ''' member at index 1 once shape 4 is chosen.
    ''' </summary>
    Private Shared Sub Enter(frm As Form, title As String, Optional ml As String = "100")
        ' The values are in the order of txtDatf10 to txtDatf15: L, lb, klb/lb, left end moment,
        ' middle moment, right end moment. Only the left end moment varies, through ml.
        Dim v() As String = {"6", "6", "1", ml, "50", "100"}
        CType(Box(frm, "cboShape"), ComboBox).SelectedIndex = 0
        ' The first test asserts that index 14 under shape 0 is H-400×200×8×13, and every
        ' hand-worked number in these tests rests on that section.
        CType(Box(frm, "cboMem"), ComboBox).SelectedIndex = 14
        CType(Box(frm, "cboKubun1"), ComboBox).SelectedIndex = 0
        CType(Box(frm, "cboKubun2"), ComboBox).SelectedIndex = 0
        CType(Box(frm, "cboSteelMat"), ComboBox).SelectedIndex = 0
        ' i runs from 0 to 5, giving the names txtDatf10 to txtDatf15. That is why txtDatf13 later
        ' reads back as the left end moment.
        For i As Integer = 0 To 5
            Box(frm, "txtDatf1" & i).Text = v(i)
        Next
        ' The two forms hold the title differently: frmBeam_n in a text box, the update window
        ' frmBeam_n0 in a combo box. Any other form type throws on the cast in the Else branch.
        If TypeOf frm Is frmBeam_n Then CType(frm, frmBeam_n).txtTitle.Text = title Else CType(frm, frmBeam_n0).cboTitle.Text = title
    End Sub

    ''' <summary>
    ''' The label text is trimmed, so padding the form adds around a value does not matter when it
    ''' is compared with plain strings.
    ''' </summary>
    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>
    ''' Reads lblResf0 to lblResf13 in order: the two widths, the width ratio, the P verdict, λb,
    ''' pλb, the λb condition, the L verdict, Mu, Me, Mp, the λb range and the two s values.
    ''' </summary>
    Private Shared Function Shown(frm As Form) As String()
        Return Enumerable.Range(0, 14).Select(Function(i) Res(frm, i)).ToArray()
    End Function

    ''' <summary>A shown frmBeam_n with n confirmed cases titled B1..Bn (M left 90 + 10·k).</summary>
    Private Shared Function WithCases(n As Integer) As frmBeam_n
        ' Each call builds its own form, and callers dispose it through Using when the test ends.
        Dim frm As New frmBeam_n
        frm.Show()
        ' the work file is named by job and second: one left by a test of the same second is not this start's
        IO.File.Delete(FilWrk)
        ' The form is made active before the loop because the write menu acts on the form the user
        ' would be in.
        Active(frm)
        For i As Integer = 1 To n
            ' Case k gets a left moment of 90 + 10·k, so B1, B2 and B3 carry 100, 110 and 120.
            ' Later tests use these numbers to tell the cases apart.
            Enter(frm, "B" & i, CStr(90 + 10 * i))
            ' Each write confirms one case and raises counter by one. It also clears the title
            ' box, which the copy test checks right after three writes.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmBeam_n0
        ' Last throws when no update window is open. When several are open, the one latest in
        ' OpenForms order is returned and activated.
        Dim u = Application.OpenForms.OfType(Of frmBeam_n0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub RankOfKnownRolledBeamIsShown()
        ' Checks the full result panel against the hand calculation in the class summary.
        OnUi(Sub()
                 Using frm As New frmBeam_n
                     frm.Show()
                     Enter(frm, "known")
                     Assert.Equal("H- 400 x 200 x 8 x 13", frm.cboMem.Text)
                     ' Nothing is compared before the calculation, so an unchanged label means
                     ' btnCalc did not write it.
                     frm.btnCalc.PerformClick()
                     ' The order follows Shown. For example, 208 is Mu at index 8, 252 is Me at
                     ' index 9 and 308 is Mp at index 10.
                     Assert.Equal({"7.7", "46.8", "0.54 < 1.0", "→ 区分 P-Ⅰ-1 に適合する", "1.107", "0.300", "λb > 0.75・pλb",
                                   "→ 区分 L-Ⅰ に適合しない", "208", "252", "308", "( pλb < λb < eλb )", "6.17", "1.22"}, Shown(frm))
                     ' The P verdict label stays black because P-Ⅰ-1 is met. The L verdict label
                     ' turns red because L-Ⅰ fails with λb 1.107 against 0.225.
                     Assert.Equal(Color.Black, frm.lblResf3.ForeColor)
                     Assert.Equal(Color.Red, frm.lblResf7.ForeColor)
                 End Using
             End Sub)
    End Sub

    ''' <summary>BH-400×250×9×9: b/tf = 125/9 = 13.9, d/tw = 382/9 = 42.4; P-Ⅰ-1: 192.9/205.96 + 1801.5/8701.7
    ''' = 0.937 + 0.207 = 1.14 > 1, red.</summary>
    <Fact>
    Public Sub BuiltUpBeamFailingItsWidthRankIsRed()
        OnUi(Sub()
                 Using frm As New frmBeam_n
                     frm.Show()
                     Enter(frm, "BH")
                     ' Moving to shape 3 after Enter turns on the size boxes txtDatf20 to
                     ' txtDatf23, which the assert on the next line checks.
                     frm.cboShape.SelectedIndex = 3
                     Assert.True(frm.txtDatf20.Enabled)
                     For i As Integer = 0 To 3
                         ' The values go in as depth 400 and width 250, then the two thicknesses
                         ' of 9.
                         Box(frm, "txtDatf2" & i).Text = {"400", "250", "9", "9"}(i)
                     Next
                     frm.btnCalc.PerformClick()
                     Assert.Equal("13.9", Res(frm, 0))
                     Assert.Equal("42.4", Res(frm, 1))
                     Assert.Equal("1.14 > 1.0", Res(frm, 2))
                     Assert.Equal("→ 区分 P-Ⅰ-1 に適合しない", Res(frm, 3))
                     ' With the ratio at 1.14, both the ratio label and the verdict label are
                     ' coloured red, not just the verdict.
                     Assert.Equal(Color.Red, frm.lblResf2.ForeColor)
                     Assert.Equal(Color.Red, frm.lblResf3.ForeColor)
                 End Using
             End Sub)
    End Sub

    ''' <summary>The known beam in each class. P-Ⅰ-2: 59.17/310.2 + 2185.6/12736 = 0.36; P-Ⅱ:
    ''' 59.17/435.7 + 2185.6/18234 = 0.26; P-Ⅲ asks 170/√235 = 11.1 &lt; b/tf: 7.7 is below, it fails.
    ''' L-Ⅱ asks λb &lt; pλb = 0.3 (fails), L-Ⅲ λb above it (met).</summary>
    <Theory>
    <InlineData(1, 1, "0.36 < 1.0", "P-Ⅰ-2 に適合する", "λb > pλb", "L-Ⅱ に適合しない")>
    <InlineData(2, 2, "0.26 < 1.0", "P-Ⅱ に適合する", "λb > pλb", "L-Ⅲ に適合する")>
    <InlineData(3, 2, "", "P-Ⅲ に適合しない", "λb > pλb", "L-Ⅲ に適合する")>
    Public Sub RanksByClass(k1 As Integer, k2 As Integer, ratio As String, rank1 As String, lambda As String, rank2 As String)
        ' k1 picks the P class and k2 the L class. Each row keeps the known beam and changes only
        ' these two combos.
        OnUi(Sub()
                 Using frm As New frmBeam_n
                     frm.Show()
                     Enter(frm, "class")
                     frm.cboKubun1.SelectedIndex = k1
                     frm.cboKubun2.SelectedIndex = k2
                     frm.btnCalc.PerformClick()
                     ' For P-Ⅲ the ratio label is empty, because that class is judged on b/tf
                     ' alone rather than on the combined ratio.
                     Assert.Equal(ratio, Res(frm, 2))
                     Assert.Equal("→ 区分 " & rank1, Res(frm, 3))
                     ' For L-Ⅱ and L-Ⅲ the condition label compares λb with pλb itself, not with
                     ' 0.75·pλb as in L-Ⅰ. With λb 1.107 above 0.3 the text is the same in all
                     ' three rows.
                     Assert.Equal(lambda, Res(frm, 6))
                     Assert.Equal("→ 区分 " & rank2, Res(frm, 7))
                 End Using
             End Sub)
    End Sub

    ''' <summary>lb 2 m of L 6 m: the moments 100 / 50 / 100 fit M(x) = 5.556x² − 33.33x + 100, 55.6 at 2 m;
    ''' c = −0.556: pλb = 0.6 + 0.3c = 0.433, C = 1.75 + 1.05c + 0.3c² = 1.259;
    ''' Me = C·√(π⁴·EIy·EIw/2000⁴ + π²·EIy·GJ/2000²) = 1.259·1774.4 = 2234 kN·m, λb = √(308.5/2234) = 0.372
    ''' below pλb: Mu = Mp.</summary>
    <Fact>
    Public Sub MomentGradientAlongTheLength()
        OnUi(Sub()
                 Using frm As New frmBeam_n
                     frm.Show()
                     Enter(frm, "gradient")
                     ' Only lb changes, to 2 m. L stays at 6 m, so the moments are read at 2 m
                     ' along a 6 m span, which brings in the gradient factor C.
                     frm.txtDatf11.Text = "2"
                     frm.btnCalc.PerformClick()
                     Assert.Equal("0.372", Res(frm, 4))
                     Assert.Equal("0.433", Res(frm, 5))
                     Assert.Equal("2234", Res(frm, 9))
                     ' Mu at index 8 equals Mp here because the range label shows λb below pλb.
                     Assert.Equal("308", Res(frm, 8))
                     Assert.Equal("( λb < pλb )", Res(frm, 11))
                 End Using
             End Sub)
    End Sub

    ''' <summary>Ends 0 / 0 with 50 at midspan, lb 2 m: M(2) = 44.4 against an end of 0, a ratio of 0 (not
    ''' −44.4/0): pλb = 0.6, C = 1.75, Me = 1.75·1774.4 = 3105 kN·m, λb = √(308.5/3105) = 0.315.</summary>
    <Fact>
    Public Sub NoEndMomentsGiveTheRatioZero()
        OnUi(Sub()
                 Using frm As New frmBeam_n
                     frm.Show()
                     ' ml "0" and txtDatf15 "0" give end moments of 0 and 0 with 50 at midspan,
                     ' which is the zero-denominator case the summary describes.
                     Enter(frm, "simple", "0")
                     frm.txtDatf15.Text = "0"
                     frm.txtDatf11.Text = "2"
                     frm.btnCalc.PerformClick()
                     ' The three values are compared as one array, so a failure shows all of them
                     ' together.
                     Assert.Equal({"0.315", "0.600", "3105"}, {Res(frm, 4), Res(frm, 5), Res(frm, 9)})
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row starts from valid input, breaks one field and expects exactly one message box
    ''' containing the given text, with no result written.
    ''' </summary>
    <Theory>
    <InlineData(0, "部材を指定して下さい")>
    <InlineData(1, "部材サイズ")>
    <InlineData(2, "[ L ]")>
    <InlineData(3, "[ lb ]")>
    <InlineData(4, "klb/lb")>
    <InlineData(5, "曲げモーメント")>
    Public Sub WrongInputIsRefused(wrong As Integer, message As String)
        OnUi(Sub()
                 Using frm As New frmBeam_n
                     frm.Show()
                     Enter(frm, "wrong")
                     Select Case wrong
                         ' Member index 0 is the placeholder entry, so the message asks for a
                         ' member to be chosen.
                         Case 0 : frm.cboMem.SelectedIndex = 0
                         Case 1 : frm.cboShape.SelectedIndex = 3          ' BH with no sizes
                         Case 2 : frm.txtDatf10.Text = ""
                         Case 3 : frm.txtDatf11.Text = ""
                         Case 4 : frm.txtDatf12.Text = ""
                         ' All three moments are blanked together. The message for moments is
                         ' expected only when none of them is given.
                         Case 5 : frm.txtDatf13.Text = "" : frm.txtDatf14.Text = "" : frm.txtDatf15.Text = ""
                     End Select
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' The menu path mnuCalc is used rather than btnCalc, so the check covers
                         ' the validation reached from the menu.
                         frm.mnuCalc.PerformClick()
                         ' Single fails if the refusal raises more than one box, or none.
                         Assert.Contains(message, answers.Texts.Single())
                     End Using
                     ' An empty lblResf0 shows the calculation stopped before writing any result.
                     Assert.Equal("", Res(frm, 0))
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        ' Runs copy, sort, delete and confirm in sequence on one job. Each step depends on the
        ' order of cases left by the step before it.
        OnUi(Sub()
                 Using frm = WithCases(3)
                     ' counter is shared module state, so it reflects the cases written by
                     ' WithCases in this job.
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("B3", frm.txtTitle.Text)
                     ' The copy brings in the inputs too: B3 was written with a left moment of 90
                     ' + 30 = 120.
                     Assert.Equal("120", frm.txtDatf13.Text)
                     ' The title picker chooses its first entry, so mnuCopy2 copies B1 into the
                     ' inputs.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("B1", frm.txtTitle.Text)
                     ' Selecting index 2 (B3) and moving it up gives the order B1, B3, B2.
                     ' mnuCopy1 then copies the new last case, which is why the next assert
                     ' expects B2 and not B3.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("B2", frm.txtTitle.Text)
                     ' The first case (B1) is ticked. The OK click is posted with BeginInvoke, so
                     ' it runs from the dialog's message queue after this handler returns. The Yes
                     ' answer then goes to the confirmation that follows.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     ' The count label follows counter after the delete.
                     Assert.Equal("2", frm.lblCount.Text)
                     ' B4 is entered on the form as it is and confirmed with toolbar button 0,
                     ' which brings counter back to 3.
                     Enter(frm, "B4")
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
                     ' The update window opens on the last case B3.
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("B3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     ' λb is 1.107 for B3 just as for the known beam, even though B3 has a left
                     ' moment of 120. With lb equal to L the code uses C 1 and pλb 0.3, so the
                     ' moments do not change λb.
                     Assert.Equal("1.107", Res(u, 4))
                     u.mnuBefore.PerformClick()
                     Assert.Equal("B2", u.cboTitle.Text)
                     ' Toolbar button 1 steps back to B1 and button 2 steps forward again, doing
                     ' the same as mnuBefore and mnuNext.
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("B1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("B2", u.cboTitle.Text)
                     u.mnuNext.PerformClick()
                     ' Choosing index 0 in the combo jumps straight from B3 to the first case
                     ' without stepping.
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("B1", u.cboTitle.Text)
                     ' an edit is recalculated and kept: klb/lb 0.5 makes the warping term 16 times,
                     ' Me = √(16·3.5807·10¹⁶ + 2.7562·10¹⁶)·10⁻⁶ = 774.9 kN·m, λb = √(308.5/774.9) = 0.631
                     u.txtDatf12.Text = "0.5"
                     ' The edited klb/lb is recalculated in the update window itself, without
                     ' going back to the main form.
                     u.btnCalc.PerformClick()
                     Assert.Equal("0.631", Res(u, 4))
                     Assert.Equal("775", Res(u, 9))
                     ' The typed title "edited" does not survive mnuReturn: the box shows B1
                     ' again, while the klb/lb of 0.5 stays.
                     u.cboTitle.Text = "edited"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("B1", u.cboTitle.Text)
                     Assert.Equal("0.5", u.txtDatf12.Text)
                     ' Yes confirms the erase of B1. The former second case B2 then becomes 1 of
                     ' 2.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("B2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 0)                ' add: back to the main form
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Raises a single wheel notch (delta 120) on the title combo through the
                         ' non-public OnMouseWheel. The code is expected to answer with exactly
                         ' one message box.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     ' Closing leaves the window hidden, and only Visible is checked here.
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub TitlePickedByKeyKeepsTheTitleOfTheCaseLeft()
        ' The update window opens on B2, the last of the two cases.
        OnUi(Sub()
                 Using frm = WithCases(2)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     u.cboTitle.SelectedIndex = 0            ' an arrow key: no drop-down
                     Assert.Equal("B1", u.cboTitle.Text)
                     ' Moving to B1 from the keyboard must not write B1's title over the case that
                     ' was left, so case 2 still reads B2.
                     Assert.Equal("B2", get_title(2))
                 End Using
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 ' Erasing the only case from the update window leaves counter at 0 before a new
                 ' case is written.
                 Using frm = WithCases(1)
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     ' B9 uses a left moment of 200, a value no WithCases case carries, so the
                     ' window must show the new data and not the erased case.
                     Enter(frm, "B9", "200")
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("B9", Update0().cboTitle.Text)
                     Assert.Equal("200", Update0().txtDatf13.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        OnUi(Sub()
                 Dim file = TempFile("round.S17")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' The file-name answer goes to the save-as dialog that mnuName raises.
                         frm.mnuName.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     ' count, data_id 2700 + job 17, flag new_jis + 10·unit_si, then the 283-byte records
                     Assert.Equal(5 + 2 * 283, b.Length)
                     ' The count and the id are read as little-endian Int16 values at offsets 0
                     ' and 2, followed by a single flag byte at offset 4.
                     Assert.Equal(2S, BitConverter.ToInt16(b, 0))
                     Assert.Equal(2717S, BitConverter.ToInt16(b, 2))
                     Assert.Equal(11, CInt(b(4)))
                     ' The first record starts right after the 5-byte header with the title B1,
                     ' followed by a backslash byte.
                     Assert.Equal("B1\", Text.Encoding.ASCII.GetString(b, 5, 3))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes confirms the new job, which drops both cases and brings counter to
                         ' 0.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' After opening, the update window shows the last read case B2 with its
                         ' left moment of 110, so the data is back and not just the count.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("110", u.txtDatf13.Text)
                     Assert.Equal("H- 400 x 200 x 8 x 13", u.cboMem.Text)
                     ' The file is deleted so that the overwrite from toolbar button 1 has to
                     ' write it again to the name remembered from the open.
                     IO.File.Delete(file)
                     PressTool(frm.ToolBar1, 1)              ' 上書き保存
                     Assert.True(IO.File.Exists(file))
                 End Using
             End Sub)
    End Sub

    ''' <summary>A user H shape (H-500×200×10×16) ranked under H-特殊; the file opened after the user
    ''' table has lost it: shape_check moves the case to the last 広幅 shape and says so.</summary>
    <Fact>
    Public Sub UserShapeLostFromTheTableIsReplacedOnOpen()
        OnUi(Sub()
                 ' Builds a user table with one H shape. The Int16 count 1 is written at byte 1
                 ' (FilePut positions are 1-based), the depth 500 at POS_H_PAT, and the width,
                 ' web, flange and a trailing 0 as Singles one after another.
                 FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Write)
                 FilePut(1, 1S, 1)
                 FilePut(1, 500.0F, POS_H_PAT)
                 For Each v As Single In {200, 10, 16, 0}
                     FilePut(1, v)
                 Next
                 FileClose(1)
                 ' The table is read again so the shape list shows the new member before the form
                 ' is built.
                 read_user_shape()
                 Dim file = TempFile("own.S17")
                 Using frm As New frmBeam_n
                     frm.Show()
                     ' The work file is cleared as in WithCases, so the job starts with no cases.
                     IO.File.Delete(FilWrk)
                     Enter(frm, "own")
                     frm.cboShape.SelectedIndex = 4              ' H-特殊
                     frm.cboMem.SelectedIndex = 1
                     Assert.Equal("H- 500 x 200 x 10 x 16", frm.cboMem.Text)
                     frm.btnCalc.PerformClick()
                     Assert.Equal("6.3", Res(frm, 0))            ' b/tf = 100/16
                     ' The case is written and saved while the shape still exists in the table.
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     ' Only the count is overwritten with 0, which makes the table empty for
                     ' read_user_shape.
                     FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Write)
                     FilePut(1, 0S, 1)
                     FileClose(1)
                     read_user_shape()
                     ' The first answer is the file dialog and the second is the warning, so
                     ' Texts(1) is the warning text.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file), ModalAnswers.Ok)
                         frm.mnuOpen.PerformClick()
                         Assert.Contains("ユーザー登録部材が検出できません", answers.Texts(1))
                     End Using
                     Dim u = Update0()
                     ' Shape index 2 and shp_list(73) are where shape_check puts the case once its
                     ' user shape is gone.
                     Assert.Equal(2, u.cboShape.SelectedIndex)
                     Assert.Equal(shp_list(73), u.cboMem.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("beams.zip")
                 ' Any earlier zip is removed so the name check reads only what this run writes.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           ' The name typed in the dialog becomes the entry
                                                           ' name beams.S17. Zip headers store entry names
                                                           ' uncompressed, so the name shows up in the raw
                                                           ' bytes.
                                                           CType(f, frmWriteZip).TextBox1.Text = "beams"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     Assert.Contains("beams.S17", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes confirms the new job, so the two cases that come back afterwards
                         ' can only come from the zip.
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
                     ' Export goes to both an XML file and an HTML file, with the XSL option on.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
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
                     ' Each case becomes one Record element, so two cases give two.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Contains("B2", IO.File.ReadAllText(htm))
                     ' Yes answers a question before the file dialog. counter is 2 after importing
                     ' two records into a job that held two, so the imported cases replace the old
                     ' ones instead of adding to them.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("110", u.txtDatf13.Text)
                     Assert.Equal("H- 400 x 200 x 8 x 13", u.cboMem.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- print and options ---------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 Dim pdf = TempFile("beams.pdf")
                 Using frm = WithCases(2)
                     ' No answers the question about opening the PDF, so no viewer is started.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 ' The file is read after the form is disposed, and it must begin with the PDF
                 ' header %PDF.
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 Dim text = PdfText(pdf)
                 Assert.Contains("B2", text)
                 Assert.Contains("梁の構造区分", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintAndStyle()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         ' Toolbar button 1 slot 3 opens the preview, whose dialog text is exactly
                         ' the prefix shown with nothing after it.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Unticking the first case in the data print dialog
                                                           ' shows up afterwards as onoff(1) 0, while case 2
                                                           ' keeps onoff(2) 1.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Previewed)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' The print setup raises exactly one dialog, answered with Ok.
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
                     ' The handler counts the pages the print asks for. PreviewPrintController
                     ' draws them to images instead of a printer.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                     ' After printing, pr_data_count is back at 0.
                     Assert.Equal(0, pr_data_count)
                 End Using
             End Sub)
    End Sub

    ' ---- start, help and end -------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStaysInForce()
        OnUi(Sub()
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     ' The start check returns False and shows a single error box.
                     Assert.False(get_user_info())
                     Assert.Contains("起動情報に誤りがあります", answers.Texts.Single())
                 End Using
                 ' RC_S is left at 1 after the refused start.
                 Assert.Equal(1, RC_S)
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpWithoutItsFileAndEndAsks()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' mnuSearch is then pressed as well and, like the contents menu, must not
                     ' raise a dialog.
                     frm.mnuContents.PerformClick()          ' no help file here: nothing opens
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
    ' (beam_n_180 breaks at the last selected case, not at counter), no blank page after it.
    <Fact>
    Public Sub DataPrintOfAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 ' perPage is taken from a first print of one case, as pr_xn columns times pr_yn
                 ' rows.
                 Dim perPage As Integer
                 Using frm = WithCases(1)
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     perPage = pr_xn * pr_yn
                 End Using
                 ' One case more than fits on a page is written, so the selection decides the page
                 ' count.
                 Using frm = WithCases(perPage + 1)
                     Dim pages As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Index perPage is the last of the perPage + 1
                                                           ' cases, counting from 0. Unticking it leaves
                                                           ' exactly one page's worth selected.
                                                           d.lstTitle.SetItemChecked(perPage, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         Gui.Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     ' A second page here would be the blank page that breaking at counter would
                     ' add.
                     Assert.Equal(1, pages)
                 End Using
             End Sub)
    End Sub
End Class
