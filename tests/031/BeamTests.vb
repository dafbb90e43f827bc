''' <summary>
''' 合成梁の設計 (S06): each job through frmBeam_g / frmBeam_g0 and the rules they rest on. The known
''' beam is H-400×200×8×13 (SS400, F 235; table A 83.37 cm², Ix 23500 cm⁴) over the whole length,
''' L 6 m, no joints, slab B 1000 × t 120 mm, no haunch, Fc 21, 10-D13 (SD295), studs φ16, no scallop,
''' web efficiency 1; ML 80 (ends, hogging) / 50 (centre) kN·m, QL 100 kN at both ends.
''' Ends (concrete ignored, 12.7 cm² of bars 46 cm above the steel's bottom): y = (83.37·20 + 12.7·46)/96.07
''' = 23.437 cm, I = 23500 + 83.37·3.437² + 12.7·22.563² = 30950 cm⁴, Zs = I/y = 1320.6 cm³, Zr = 1371.7 cm³;
''' allowed 1320.6·1.5667 = 2068.9 (< 1371.7·1.95), ratio 800 / 2068.9 = 0.39.
''' Centre (sagging, n 15): the neutral axis is below the slab: y = 19.268 cm from its top,
''' I = 1200·(12 + 13.268²)/15 + 23500 + 83.37·12.732² = 52058 cm⁴; steel bottom 52058/32.732 = 1590.4 cm³:
''' 1590.4·1.5667 = 2491.7 (< concrete 15·I/y·21/3 /1000 = 2836.8), ratio 500 / 2491.7 = 0.20.
''' Shear: 10 / (2.35/1.5/√3 · 0.8·37.4) = 0.37.
''' Studs: qs = 0.5·2.0106·√(210·215186)/1000 = 6.758; (min(0.85·21·100·12, 83.37·2.35) + min(12.7·2.95,
''' 195.9)) / qs = (195.9 + 37.47) / 6.758 = 34.5: 35 studs.
''' </summary>
Public Class BeamTests
    ''' <summary>
    ''' Runs SFamily.Start on the UI thread; xUnit builds a new instance of the class for each test,
    ''' so every test begins from this start.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' Files the tests write are placed under SFamily.Work rather than the current directory.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>
    ''' Controls.Find searches nested containers too, and the first match is taken; a name with no
    ''' match yields an empty array, so indexing it throws instead of returning Nothing.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' Fills every input of the known beam so that each test changes only what it checks; ml goes
    ''' to both end moments, so a single value keeps the beam symmetric.
    ''' </summary>
    Private Shared Sub Enter(frm As Form, title As String, Optional ml As String = "80")
        ' These are the texts for txtDatf10 to txtDatf112 in order: span 6, left and right joint
        ' lengths left blank, slab 1000 and 120, haunch 0, ML left, centre 50, ML right, two blank
        ' end moments, then QL left and right at 100.
        Dim v() As String = {"6", "", "", "1000", "120", "0", ml, "50", ml, "", "", "100", "100"}
        CType(Box(frm, "cboInpShape"), ComboBox).SelectedIndex = 2
        CType(Box(frm, "cboInpSize"), ComboBox).SelectedIndex = 2
        ' Row 14 of the member list is the H-400×200×8×13 that the calculation test asserts.
        CType(Box(frm, "cboMem0"), ComboBox).SelectedIndex = 14
        CType(Box(frm, "chkScallop"), CheckBox).Checked = False
        Box(frm, "txtSvf12").Text = "1"
        Box(frm, "txtFc").Text = "21"
        CType(Box(frm, "txtDati"), NumericUpDown).Value = 10
        CType(Box(frm, "cboBar"), ComboBox).SelectedIndex = 1
        CType(Box(frm, "cboStad"), ComboBox).SelectedIndex = 1
        ' The index is simply appended to the prefix, so 6 gives txtDatf16 and 12 gives
        ' txtDatf112; there is no separator between the two.
        For i As Integer = 0 To 12
            Box(frm, "txtDatf1" & i).Text = v(i)
        Next
        ' The main form keeps its title in a text box and the update form in a combo box; any
        ' other form type fails on the cast.
        If TypeOf frm Is frmBeam_g Then CType(frm, frmBeam_g).txtTitle.Text = title Else CType(frm, frmBeam_g0).cboTitle.Text = title
    End Sub

    ''' <summary>
    ''' An empty result means nothing was calculated, which is how the refusal test recognises a
    ''' rejected input.
    ''' </summary>
    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>A shown frmBeam_g with n confirmed cases titled B1..Bn (ML 80 + 10·k).</summary>
    Private Shared Function WithCases(n As Integer) As frmBeam_g
        Dim frm As New frmBeam_g
        frm.Show()
        ' the work file is named by job and second: one left by a test of the same second is not this start's
        IO.File.Delete(FilWrk)
        ' Only after the stale work file has been deleted is the form activated and given its
        ' first case.
        Active(frm)
        ' Case i gets ML 70 + 10·i, so B1 has 80, B2 90 and B3 100; the later tests rely on these
        ' values when they read back txtDatf16.
        For i As Integer = 1 To n
            Enter(frm, "B" & i, CStr(70 + 10 * i))
            ' Each write confirms the case and adds one to counter; after n writes counter equals
            ' n, as the case tests assert.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    ''' <summary>
    ''' When several update windows are open, the last entry of OpenForms is the newest, so each
    ''' test reads the one it has just opened.
    ''' </summary>
    Private Shared Function Update0() As frmBeam_g0
        Dim u = Application.OpenForms.OfType(Of frmBeam_g0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub CheckOfKnownBeamShowsItsResults()
        ' All form work runs through OnUi so that controls are created and clicked on the UI
        ' thread.
        OnUi(Sub()
                 Using frm As New frmBeam_g
                     frm.Show()
                     Enter(frm, "known")
                     Assert.Equal("H- 400 x 200 x 8 x 13", frm.cboMem0.Text)
                     ' The results are indexed: 0 is the left end, 2 the centre, 4 the right end,
                     ' 9 the shear and 17 the stud count; 0.39 is 800 / 2068.9 = 0.3867 rounded to
                     ' two places.
                     frm.btnCalc.PerformClick()
                     Assert.Equal("0.39", Res(frm, 0))
                     Assert.Equal("0.20", Res(frm, 2))
                     Assert.Equal("0.39", Res(frm, 4))
                     Assert.Equal("0.37", Res(frm, 9))
                     Assert.Equal("35", Res(frm, 17))
                     Assert.Equal("30950", Res(frm, 18))       ' I of the ends, concrete ignored
                     Assert.Equal("52058", Res(frm, 19))       ' I of the centre, composite
                     Assert.Equal("1321", Res(frm, 21))        ' Zs of the left end
                     ' With a ratio of 0.39, the first result label is expected to keep black
                     ' text.
                     Assert.Equal(Color.Black, frm.lblResf0.ForeColor)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row breaks one input of an otherwise valid beam, and the calculation must stop with a
    ''' message that names that input.
    ''' </summary>
    <Theory>
    <InlineData(0, "部材を指定して下さい")>
    <InlineData(1, "スパン長")>
    <InlineData(2, "継手長")>
    <InlineData(3, "コンクリート強度")>
    <InlineData(4, "鉄筋本数")>
    Public Sub WrongInputIsRefused(wrong As Integer, message As String)
        OnUi(Sub()
                 Using frm As New frmBeam_g
                     frm.Show()
                     Enter(frm, "wrong")
                     Select Case wrong
                         ' Row 0 of the member list means no member, which the first message asks
                         ' for.
                         Case 0 : frm.cboMem0.SelectedIndex = 0
                         Case 1 : frm.txtDatf10.Text = ""
                         Case 2 : frm.txtDatf11.Text = "4" : frm.txtDatf12.Text = "3"   ' joints longer than the span
                         Case 3 : frm.txtFc.Text = ""
                         ' A bar count of zero is refused even though the control accepts it as a
                         ' value.
                         Case 4 : frm.txtDati.Value = 0
                     End Select
                     ' Ok answers the refusal box, and Single checks that exactly one message was
                     ' shown for the broken input.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuCalc.PerformClick()
                         Assert.Contains(message, answers.Texts.Single())
                     End Using
                     ' The first result label stays empty, so a refused calculation writes
                     ' nothing.
                     Assert.Equal("", Res(frm, 0))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ScallopSnowAndWebRules()
        OnUi(Sub()
                 Using frm As New frmBeam_g
                     frm.Show()
                     Enter(frm, "rules")
                     ' Without a scallop, the web efficiency can be typed in.
                     Assert.True(frm.txtSvf12.Enabled)
                     frm.chkScallop.Checked = True              ' the scallop sets the web share itself
                     Assert.False(frm.txtSvf12.Enabled)
                     ' With a scallop, the web height for shear is 400 − 2·13 − 70 = 304 mm in
                     ' place of 374 mm.
                     frm.btnCalc.PerformClick()
                     ' the web less 70 mm: 0.3695 / (304/374) = 0.45
                     Assert.Equal("0.45", Res(frm, 9))
                     frm.chkScallop.Checked = False
                     frm.chkSnow.Checked = True                 ' snow: the long-term ratios over 1.5
                     frm.btnCalc.PerformClick()
                     ' The snow ratios are the plain ones over 1.5: 0.3867 / 1.5 = 0.258 gives
                     ' 0.26, and 0.3695 / 1.5 = 0.246 gives 0.25.
                     Assert.Equal("0.26", Res(frm, 0))
                     Assert.Equal("0.25", Res(frm, 9))
                     frm.chkSnow.Checked = False
                     ' flanges alone: A 52 cm², I = 2·20·1.3·19.35² = 19470 cm⁴; with the bars y = 25.104 cm,
                     ' I = 19470 + 52·5.104² + 12.7·20.896² = 26370 cm⁴, 800 / (26370/25.104·1.5667) = 0.49
                     frm.chkWeb.Checked = False
                     frm.btnCalc.PerformClick()
                     Assert.Equal("0.49", Res(frm, 0))
                     ' Shape row 0 of the input mode allows a member to be given by its dimensions
                     ' rather than picked from the list.
                     frm.cboInpShape.SelectedIndex = 0
                     frm.cboShape0.SelectedIndex = 3            ' BH: its four dimensions open
                     Assert.True(frm.txtDatf20.Enabled)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' QL 120 / 80 kN with a right joint 1 m from the right end: 80 − 1·200/6 = 46.7 kN there,
    ''' 4.667 / (0.9045·29.92) = 0.17 (taken 5 m from the right end it would be 86.7 kN: 0.32).
    ''' </summary>
    <Fact>
    Public Sub RightJointShearIsTakenFromTheRightEnd()
        OnUi(Sub()
                 Using frm As New frmBeam_g
                     frm.Show()
                     Enter(frm, "joint")
                     ' Right joint 1 m from the right end; the loads are 120 kN on the left and 80
                     ' kN on the right, so the shear slope over 6 m is (120 + 80)/6 = 33.3 kN/m.
                     frm.txtDatf12.Text = "1"
                     frm.txtDatf111.Text = "120"
                     frm.txtDatf112.Text = "80"
                     ' A joint web efficiency of 1 keeps the joint web whole, so only the position
                     ' of the joint changes the result.
                     frm.txtSvf13.Text = "1"
                     frm.btnCalc.PerformClick()
                     ' Index 11 holds the right joint shear ratio; the 0.32 that a left-measured
                     ' position would give is what this guards against.
                     Assert.Equal("0.17", Res(frm, 11))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' ML 200 kN·m at the ends, a left joint 0.5 m in (M 123.6 kN·m, hogging), no holes, joint web
    ''' efficiency 0.8: the web loses 0.16 × 37.4 cm: A 83.37 − 5.98 = 77.39 cm², I 23500 − 697.5 =
    ''' 22802 cm⁴; with the bars y = 23.665 cm, I = 30177 cm⁴, Zs 1275.2 cm³:
    ''' 1236.1 / (1275.2·1.5667) = 0.62 (cut a hundredth as much it would be 0.60).
    ''' </summary>
    <Fact>
    Public Sub JointWebEfficiencyReducesTheJointSection()
        OnUi(Sub()
                 Using frm As New frmBeam_g
                     frm.Show()
                     Enter(frm, "web", "200")
                     ' Left joint 0.5 m in from the left end, with the joint check box cleared for
                     ' the no-holes case.
                     frm.txtDatf11.Text = "0.5"
                     frm.chkJoint.Checked = False
                     ' With efficiency 0.8 and an 8 mm web, the web loses 0.8·(1 − 0.8) = 0.16 cm
                     ' of thickness over 37.4 cm, which is 5.98 cm².
                     frm.txtSvf13.Text = "0.8"
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         ' No message may appear, so the reduced section is reached without any
                         ' input being refused.
                         Assert.Empty(answers.Texts)
                     End Using
                     ' Index 1 is the left joint ratio, built from the reduced section worked out
                     ' in the summary.
                     Assert.Equal("0.62", Res(frm, 1))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Scallops with a smaller centre member (H-200×100×5.5×8): the end shear still uses the end web,
    ''' 0.3695 / (304/374) = 0.45 (with the centre's 184 mm web: 0.3695 / (114/184) = 0.60).
    ''' </summary>
    <Fact>
    Public Sub ScallopUsesTheEndWebHeight()
        OnUi(Sub()
                 Using frm As New frmBeam_g
                     frm.Show()
                     Enter(frm, "scallop")
                     frm.cboInpSize.SelectedIndex = 1           ' 中央のみ異なる
                     ' Row 6 of the centre list is the smaller member; only the centre changes,
                     ' because the size mode selects a different centre only.
                     frm.cboMem1.SelectedIndex = 6
                     Assert.Equal("H- 200 x 100 x 5.5 x 8", frm.cboMem1.Text)
                     frm.chkScallop.Checked = True
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Empty(answers.Texts)
                     End Using
                     ' Both end shear results, indexes 9 and 12, must show 0.45, so each is worked
                     ' from the 304 mm end web and never from the centre member.
                     Assert.Equal("0.45", Res(frm, 9))
                     Assert.Equal("0.45", Res(frm, 12))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' A stored case whose left end is a user shape past the table (shape 4, index h_pat + 1): only
    ''' that end is reset; the centre and right end keep their H-400×200×8×13 (row 14).
    ''' </summary>
    <Fact>
    Public Sub ShapeCheckResetsOnlyTheMemberAtFault()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' The work file holds the confirmed case; two 16-bit values are overwritten
                     ' in place to plant the faulty left end described in the summary.
                     Dim b = IO.File.ReadAllBytes(FilWrk)
                     ' BitConverter writes in the machine's byte order, which must match the order
                     ' in which the file is read back.
                     BitConverter.GetBytes(4S).CopyTo(b, 439)
                     BitConverter.GetBytes(CShort(h_pat + 1)).CopyTo(b, 445)
                     IO.File.WriteAllBytes(FilWrk, b)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' shape_check runs on the stored cases, and its message is answered Ok.
                         shape_check()
                     End Using
                     ' The arrays are sized to take one whole record, with resf reaching Rn.
                     Dim datf1(17) As Single, datf2(2, 7) As Single, dati(17) As Integer, opt(6) As Integer, resf(Rn) As Single, title As String = ""
                     ' The case is read back from storage, so the assertion sees what shape_check
                     ' left there rather than what the form shows.
                     beam_g_ref(datf1, datf2, dati, opt, resf, title, 1)
                     ' The first two member entries are reset to 0, while the other two keep row
                     ' 14.
                     Assert.Equal({0, 0, 14, 14}, {dati(1), dati(2), dati(4), dati(5)})
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     ' After three writes the form is blank again, ready for the next case.
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     ' Tool 4 copies the last case, B3, whose ML is 100.
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("B3", frm.txtTitle.Text)
                     Assert.Equal("100", frm.txtDatf16.Text)
                     ' The title picker selects row 0, so copy by title brings back B1.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("B1", frm.txtTitle.Text)
                     ' Moving row 2 (B3) up gives the order B1, B3, B2, so copying the last case
                     ' next yields B2, which proves the sort was stored.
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
                     ' Row 0 (B1) is checked; the OK click is queued with BeginInvoke so that it
                     ' runs from the dialog's own message loop, and the Yes that follows answers
                     ' the next box.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     ' One case has been deleted, and both counter and the count label show 2.
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "B4")
                     ' Tool 0 of the second toolbar confirms the form as a new case, so counter
                     ' rises from 2 to 3.
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     ' Tool 1 of the second toolbar opens the update window.
                     Assert.True(Update0().Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowBrowsesEditsAndErases()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     ' The update window opens on the last case, B3 at position 3 of 3.
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("B3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     Assert.Equal("0.48", Res(u, 0))         ' 1000 / 2068.9
                     ' The menu and toolbar versions of before and next are each checked to move
                     ' one case: B3, then B2, B1, B2 and B3 again.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("B2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("B1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("B2", u.cboTitle.Text)
                     u.mnuNext.PerformClick()
                     ' Setting the index directly jumps to row 0, which is B1.
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("B1", u.cboTitle.Text)
                     ' an edit is recalculated and kept: 400 / 2068.9 = 0.19
                     u.txtDatf16.Text = "40"
                     u.btnCalc.PerformClick()
                     Assert.Equal("0.19", Res(u, 0))
                     ' After return, the stored title B1 is shown again with the recalculated ML
                     ' of 40, so typing in the title box alone does not rename the case.
                     u.cboTitle.Text = "edited"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("B1", u.cboTitle.Text)
                     Assert.Equal("40", u.txtDatf16.Text)
                     ' Yes confirms the erase of B1, so B2 moves to position 1 of 2.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("B2", u.cboTitle.Text)
                     ' Tool 0 is the add button, which goes back to the main form.
                     PressTool(u.ToolBar2, 0)                ' add: back to the main form
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected, so reflection calls it on the title box with
                         ' one wheel notch (delta 120); exactly one message, answered Ok, must
                         ' follow.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     ' Closing hides the window, so Visible becomes False.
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
                         ' Erasing the only case leaves counter at 0.
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     Enter(frm, "N1")
                     ' The new case is written as case 1, and the update window must open on it
                     ' rather than on the erased one.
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
                     ' Setting SelectedIndex without dropping the list down is what the arrow keys
                     ' do; the jump from row 0 to row 2 must end on B3.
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
                 Dim file = TempFile("round.S06")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' The save-as menu takes its file name from the answered dialog.
                         frm.mnuName.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     ' count, data_id 2700 + job 6, flag new_jis + 10·unit_si, then the 481-byte records
                     Assert.Equal(5 + 2 * 481, b.Length)
                     Assert.Equal(2S, BitConverter.ToInt16(b, 0))
                     Assert.Equal(2706S, BitConverter.ToInt16(b, 2))
                     ' The flag 11 is 1 + 10·1, so both new_jis and unit_si are 1.
                     Assert.Equal(11, CInt(b(4)))
                     ' The first record starts right after the header with the title text, B1,
                     ' followed by a backslash.
                     Assert.Equal("B1\", Text.Encoding.ASCII.GetString(b, 5, 3))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes confirms the new command, which empties the cases to 0.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Opening loads both cases, and the update window shows the last one, B2,
                         ' with its ML of 90.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("90", u.txtDatf16.Text)
                     Assert.Equal("H- 400 x 200 x 8 x 13", u.cboMem0.Text)
                     ' Deleting the file first shows that the overwrite save recreates it under
                     ' the remembered name without opening any dialog.
                     IO.File.Delete(file)
                     PressTool(frm.ToolBar1, 1)              ' 上書き保存
                     Assert.True(IO.File.Exists(file))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatIsTheConvertersLayoutAndOpens()
        OnUi(Sub()
                 Dim file = TempFile("old.S06")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' The old-format save keeps the same record length but writes data id
                         ' 2610 in place of 2706.
                         frm.mnuNameOld.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     Assert.Equal(5 + 2 * 481, b.Length)
                     Assert.Equal(2610S, BitConverter.ToInt16(b, 2))
                     ' counter is cleared by hand, so the 2 seen after opening can only come from
                     ' the file.
                     counter = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuOpen.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("B2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("beams.zip")
                 ' An earlier zip is removed so the check reads only this save.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     ' The first answer names the zip, and the second fills the entry name in the
                     ' zip dialog.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           CType(f, frmWriteZip).TextBox1.Text = "beams"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' Zip headers keep entry names as plain bytes, so the entry beams.S06 can be
                     ' found by an ASCII search.
                     Assert.Contains("beams.S06", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' The read dialog is accepted with its default choice, which loads the two
                     ' cases back.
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
                     ' Both the XML file and the HTML file with its style sheet are written
                     ' through the export dialog.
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
                     ' There is one Record element for each stored case.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Contains("B2", IO.File.ReadAllText(htm))
                     ' Yes answers the box that comes first, and the file name answers the dialog
                     ' that follows.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("B2", u.cboTitle.Text)
                     ' The imported B2 brings back its ML of 90 and its member, just as opening a
                     ' binary file does.
                     Assert.Equal("90", u.txtDatf16.Text)
                     Assert.Equal("H- 400 x 200 x 8 x 13", u.cboMem0.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A file broken inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmExpXml).txtXmlPath.Text = xml
                                                           CType(f, frmExpXml).chkHtm.Checked = False
                                                           CType(f, frmExpXml).BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     ' The exported file is broken inside its second Record before the import is
                     ' attempted.
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         ' The last message reports that nothing could be read.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     ' Nothing was half-imported: both cases stay, and the second is still titled
                     ' B2.
                     Assert.Equal("B2", get_title(2))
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
                 Using frm As New frmBeam_g
                     frm.Show()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(txt))
                         frm.mnuByText.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         ' Copying case 1 shows where each read value was placed.
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("G1", frm.txtTitle.Text)
                     ' Going by the field order in the comment above, the length goes to
                     ' txtDatf10, ML left and right to txtDatf16 and txtDatf18, ME left and right
                     ' to txtDatf19 and txtDatf110, and QL right to txtDatf112.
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
                 ' A single member with two Result elements; the second one carries only the end
                 ' moments.
                 IO.File.WriteAllText(xml, "<Model><Member><iNode>3</iNode><jNode>4</jNode><Length>8</Length>" &
                     "<Result><iMy>150</iMy><cMy>70</cMy><jMy>-140</jMy><iQz>110</iQz><jQz>105</jQz></Result>" &
                     "<Result><iMy>260</iMy><jMy>-250</jMy></Result></Member></Model>")
                 Using frm As New frmBeam_g
                     frm.Show()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuByXml.PerformClick()
                     End Using
                     ' The two Result elements still make only one case for the member.
                     Assert.Equal(1, counter)
                     frm.mnuCopy1.PerformClick()
                     ' The title is formed from the two node numbers, joined by a hyphen.
                     Assert.Equal("3-4", frm.txtTitle.Text)
                     Assert.Equal("8", frm.txtDatf10.Text)
                     ' ML left comes from iMy of the first Result and QL right from jQz, while iMy
                     ' of the second Result becomes ME left.
                     Assert.Equal("150", frm.txtDatf16.Text)
                     Assert.Equal("105", frm.txtDatf112.Text)
                     Assert.Equal("260", frm.txtDatf19.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- print and options ---------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 Dim pdf = TempFile("beams.pdf")
                 Using frm = WithCases(2)
                     ' The first answer names the PDF file, and No declines the offer to open it.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 ' A real PDF file begins with the %PDF header.
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 ' The extracted text must contain the case title and the heading of the design.
                 Dim text = PdfText(pdf)
                 Assert.Contains("B2", text)
                 Assert.Contains("合成梁の設計", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintStyleAndOptions()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         ' Tool 3 of the first toolbar opens a print preview.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     ' Row 0 of the data print list is unchecked before the preview is shown.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Previewed)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' The assertions here expect that unchecking list row 0 clears onoff(1) while
                     ' onoff(2) stays 1.
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' The print setup shows one message, which is answered Ok.
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Cancel closes the options dialog without changing anything.
                         Active(frm) : frm.mnuJIS.PerformClick()
                         Assert.Equal("オプション: ", answers.Texts.Single())
                     End Using
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryCase()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Dim drawn As Integer = 0
                     ' This handler counts the pages as they are drawn.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' PreviewPrintController renders the pages in memory, so no printer is
                     ' needed.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                     ' pr_data_count is back at 0 once printing has finished.
                     Assert.Equal(0, pr_data_count)
                 End Using
             End Sub)
    End Sub

    ' ---- start, help and end -------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStaysInForce()
        OnUi(Sub()
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     ' get_user_info returns False and shows one message.
                     Assert.False(get_user_info())
                     Assert.Contains("起動情報に誤りがあります", answers.Texts.Single())
                 End Using
                 ' RC_S ends at 1 after the failed start check.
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
                         ' Cancel answers the question about quitting without saving, so the form
                         ' stays open.
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub
End Class
