''' <summary>
''' 梁の変形能力 (R20): each job through frmBeamGen / frmBeamGen0 and the rules they rest on. The known
''' beam is 400×600, clear span 3.0 m, Q 300 kN, Fc 21, stirrup cover 40, main bars D22 (SD345),
''' 4 top and 4 bottom in the first layer, stirrups 2-D10@200 (SD295), hinges at both ends, slab on
''' both sides, Rp 1/50.
''' </summary>
Public Class BeamGenTests
    ''' <summary>
    ''' xUnit builds a new instance for every test, so RcFamily.Start runs through OnUi before each
    ''' test creates its forms.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Every saved, exported or printed file goes into RcFamily.Work under a fixed name, so a name
    ''' can already exist from an earlier run; ZipSaveAndOpen deletes its file first for that
    ''' reason.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(RcFamily.Work, name)
    End Function

    ''' <summary>
    ''' Fills every input of the known beam from the class summary, and only the title changes
    ''' between cases. Slab, Rp, the reliability check and the bar materials are not touched, so
    ''' they keep whatever the form already holds.
    ''' </summary>
    Private Shared Sub Enter(frm As frmBeamGen, title As String)
        frm.txtTitle.Text = title
        ' In the order of the summary: width 400, depth 600, clear span 3.0 m and Q 300 kN;
        ' txtDatf5 is the stirrup cover, and it survives a write while the other inputs are
        ' cleared.
        frm.txtDatf0.Text = "400" : frm.txtDatf1.Text = "600" : frm.txtDatf2.Text = "3.0" : frm.txtDatf3.Text = "300"
        frm.txtDatf5.Text = "40" : frm.cboFc.Text = "21"
        ' Top and bottom bar counts in the first layer are 4 (txtDati0, txtDati2); the
        ' second-layer counts are 0, which is why lblResf4 stays blank in the calculation test.
        frm.txtDati0.Value = 4 : frm.txtDati1.Value = 0 : frm.txtDati2.Value = 4 : frm.txtDati3.Value = 0
        ' Index 4 is the main bar that the XML export writes as D22, and an import restores it to
        ' index 4.
        frm.cboBar1.SelectedIndex = 4
        ' Two stirrup legs at 200 with cboBar2 index 0, which exports as "2-D10@200".
        frm.txtDati4.Value = 2 : frm.txtDati5.Value = 200 : frm.cboBar2.SelectedIndex = 0
    End Sub

    ''' <summary>A shown, active frmBeamGen with n confirmed cases titled C1..Cn.</summary>
    Private Shared Function WithCases(n As Integer) As frmBeamGen
        ' Each call makes a new main form, so a test never shares inputs with another.
        Dim frm As New frmBeamGen
        frm.Show()
        ' a fresh work file, as each start of the program has (its name is the time in seconds)
        IO.File.Delete(FilWrk)
        ' Activation has to follow Show and come before the writes, because the menu clicks act on
        ' the form that is shown and active.
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, "C" & i)
            ' Writing clears the inputs except the cover, so each loop pass calls Enter again
            ' before it writes.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmBeamGen0
        ' A menu or toolbar click opens the update window, and DoEvents lets it appear before the
        ' search below runs.
        Application.DoEvents()
        ' Shut only hides update windows and never closes them, so OpenForms can still hold hidden
        ' ones; only the last visible one is taken. If none is visible, Last throws and the test
        ' fails.
        Dim u = Application.OpenForms.OfType(Of frmBeamGen0)().Last(Function(f) f.Visible)
        Active(u)
        Return u
    End Function

    ''' <summary>Closes as 終了 does, without the unsaved-cases question (see tests/047).</summary>
    Private Shared Sub Shut(frm As frmBeamGen)
        ' With the count of unsaved writes at zero, the Close below has nothing to ask about.
        t_count = 0
        ' The list is taken as a copy before the update windows are hidden one by one.
        For Each f In Application.OpenForms.OfType(Of frmBeamGen0)().ToList()
            f.Visible = False
        Next
        ' The update windows are hidden first and the main form after them; then the form is
        ' closed and disposed.
        frm.Visible = False
        Application.DoEvents()
        frm.Close()
        frm.Dispose()
        ' The final DoEvents settles the messages the close leaves behind before the next test
        ' opens its forms.
        Application.DoEvents()
    End Sub

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub CalculationShowsTheFourLayersAndTheShear()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "known")
                     ' btnCalc and mnuCalc both recalculate; this case is calculated without being
                     ' written.
                     frm.btnCalc.PerformClick()
                     ' d1 = 40 + 11 + 25/2 = 63.5, d = 536.5; ⊿σ = 2·1.25·345 = 862.5 (hinges at both ends);
                     ' τf = 22·862.5 / (4·(3000 - 536.5)) = 1.926
                     Assert.Equal("1.926" & vbLf & "863", frm.lblResf0.Text)
                     ' bi = bsi = (400 - 88)/88 = 3.545; kst = (56 + 47·2/4)·4.545·(2·71/(400·200)) = 0.6414;
                     ' τbu = ((0.086·3.545 + 0.11)√21 + 0.6414)·αt: top αt 0.8025 → 2.041, /τf = 1.06;
                     ' bottom αt 1 → 2.543, /τf = 1.32
                     Assert.StartsWith("2.041" & vbLf, frm.lblResf1.Text)
                     ' lblResf3 holds the top-bar ratio τbu/τf and lblResf11 the bottom one, so
                     ' 2.041/1.926 → 1.06 and 2.543/1.926 → 1.32.
                     Assert.Equal("1.06", frm.lblResf3.Text)
                     Assert.Equal("1.32", frm.lblResf11.Text)
                     Assert.Equal("", frm.lblResf4.Text)        ' no second layer
                     ' μ = 2 - 20/50 = 1.6, ν = 0.6·(0.7 - 21/200) = 0.357; tanθ = 0.9·600/(2·3000) = 0.09
                     Assert.Equal("1.600" & vbLf & "0.357", frm.lblResf16.Text)
                     ' lblResf17 has λ on its first line and tanθ on its second.
                     Assert.EndsWith(vbLf & "0.090", frm.lblResf17.Text)
                     ' Vc = 0.33√21·400·600/1.5 = 242 kN; Vu 201 kN (see SlabAndBarStrength...), Vu/Q = 0.67 in red
                     Assert.Equal("242", frm.lblResf19.Text)
                     Assert.Equal("0.67", frm.lblResf20.Text)
                     ' The ratio 0.67 of this case is drawn in red.
                     Assert.Equal(Color.Red, frm.lblResf20.ForeColor)
                     ' The Rp value box is editable only while the typed-in option RadRp2 is
                     ' chosen; with the fixed 1/50 it is disabled.
                     Assert.False(frm.txtDatf4.Enabled)
                     ' The shown numbers follow μ = 2 − 20·Rp and ν = (1 − 20·Rp)·(0.7 − Fc/200);
                     ' at Rp 0 this gives μ 2 and ν 0.595.
                     frm.RadRp0.Checked = True                  ' Rp 0: μ 2, ν = 0.595
                     frm.mnuCalc.PerformClick()
                     Assert.Equal("2.000" & vbLf & "0.595", frm.lblResf16.Text)
                     frm.RadRp2.Checked = True                  ' Rp = 1/100 typed in
                     Assert.True(frm.txtDatf4.Enabled)
                     ' The box takes the denominator of Rp: 100 means 1/100.
                     frm.txtDatf4.Text = "100"
                     frm.btnCalc.PerformClick()
                     ' With Rp = 1/100: μ = 2 − 20/100 = 1.8, ν = (1 − 0.2)·0.595 = 0.476.
                     Assert.Equal("1.800" & vbLf & "0.476", frm.lblResf16.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>D22 main bars of SD490 (frmMat1): ⊿σ = 2·1.25·490 = 1225, τf = 22·1225 / (4·2463.5) = 2.735.</summary>
    <Fact>
    Public Sub SD490MainBarsGiveTheirStrength()
        ' The outer Try wraps the whole UI run, so the registry value is removed even when an
        ' assertion inside fails.
        Try
            OnUi(Sub()
                     Dim frm = WithCases(0)
                     Try
                         ' In the material dialog, the fifth combo box is set to index 3 (SD490
                         ' for the main bars) and the dialog is confirmed with OK before the case
                         ' is entered.
                         Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) ModalAnswers.AllControls(f).OfType(Of ComboBox)().ElementAt(4).SelectedIndex = 3))
                             ClickLink(frm.LinkBarMat)
                         End Using
                         Enter(frm, "SD490")
                         frm.btnCalc.PerformClick()
                         ' A lower τf (1.926 at SD345) rises to 2.735 because ⊿σ grows from 862.5
                         ' to 1225.
                         Assert.Equal("2.735" & vbLf & "1225", frm.lblResf0.Text)
                     Finally
                         Shut(frm)
                     End Try
                 End Sub)
        Finally
            ' The bar-material choice is stored under KEY_START; deleting VAL_BAR_MAT keeps SD490
            ' from leaking into later tests. With False, DeleteValue does not throw when the value
            ' is missing.
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_START, True).DeleteValue(VAL_BAR_MAT, False)
        End Try
    End Sub

    ''' <summary>
    ''' Vu = min(baa, bac, bad) with the stirrup's j = 600 - 2·(40 + 11) = 498, kst = pw·b/b',
    ''' L0 = b' (2 legs), λ = 1 - 200/(2j) - L0/(4j), tanθ 0.09, ν·Fc = 7.497:
    ''' slab both sides, b' 400, σy 295: λ 0.598, baa = 166,890 + 33,715 = 200,605 N → 201;
    ''' no slab, b' = 400 - 2·51 = 298: λ 0.650, baa = 166,893 + 22,540 = 189,433 N → 189;
    ''' σy 1.1·295 = 324.5: baa = 183,579 + 28,990 = 212,569 N → 213.
    ''' </summary>
    <Theory>
    <InlineData(0, False, "0.598", "201")>
    <InlineData(2, False, "0.650", "189")>
    <InlineData(0, True, "0.598", "213")>
    Public Sub SlabAndBarStrengthSetTheShearStrength(slab As Integer, reliable As Boolean, lamda As String, vu As String)
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "shear")
                     ' Index 0 puts slab on both sides and index 2 gives no slab; with no slab, b′
                     ' loses 2·51 and falls to 298.
                     frm.CboSlab.SelectedIndex = slab
                     ' The reliability check raises the stirrup σy to 1.1·295 = 324.5; λ is
                     ' unchanged, since it depends on j, spacing and b′ only.
                     frm.ChkShinrai.Checked = reliable
                     frm.btnCalc.PerformClick()
                     ' For b′ 400: λ = 1 − 200/996 − 400/1992 = 1 − 0.2008 − 0.2008 = 0.598; for
                     ' b′ 298 the last term is 0.1496, giving 0.650.
                     Assert.StartsWith(lamda & vbLf, frm.lblResf17.Text)
                     ' lblResf18 shows Vu in kN, rounded from newtons: 200,605 N → 201.
                     Assert.Equal(vu, frm.lblResf18.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row sets one invalid value (no bottom bars, a single stirrup leg, or spacing 0) after a
    ''' valid run, and name is the field label the error message must quote.
    ''' </summary>
    <Theory>
    <InlineData(0, 2, 200, "主筋本数")>
    <InlineData(4, 1, 200, "スタラップ本数")>
    <InlineData(4, 2, 0, "スタラップ間隔")>
    Public Sub BarsAndStirrupsAreChecked(bottom As Integer, legs As Integer, spacing As Integer, name As String)
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bad bars")
                     ' A first valid calculation fills the results, so the blank lblResf0 checked
                     ' later proves the failed run cleared them.
                     frm.btnCalc.PerformClick()
                     frm.txtDati2.Value = bottom
                     frm.txtDati4.Value = legs
                     frm.txtDati5.Value = spacing
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         ' Exactly one message appears, and it names only the faulty field.
                         Assert.Equal("エラー:  [ " & name & " ] の値が誤っています ", answers.Texts.Single())
                     End Using
                     Assert.Equal("", frm.lblResf0.Text)     ' the earlier results are blanked
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Writing the invalid case gives a single message and stores nothing, so
                         ' the case count stays 0.
                         frm.mnuWrite.PerformClick()           ' 確定 stores nothing
                         Assert.Single(answers.Texts)
                     End Using
                     Assert.Equal(0, counter)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub CustomRpNeedsItsValue()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "no Rp")
                     ' With the typed-in Rp chosen and its box empty, the calculation stops with a
                     ' message naming Rp.
                     frm.RadRp2.Checked = True
                     frm.txtDatf4.Text = ""
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains("[ Rp ]", answers.Texts.Single())
                     End Using
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 Dim frm = WithCases(3)
                 Try
                     ' counter and lblCount both give the number of stored cases.
                     Assert.Equal(3, counter)
                     Assert.Equal("3", frm.lblCount.Text)
                     Assert.Equal("", frm.txtDatf0.Text)
                     ' Only the cover survives a write; the width is blank again after the third
                     ' write.
                     Assert.Equal("40", frm.txtDatf5.Text)  ' the cover stays for the next case
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("C3", frm.txtTitle.Text)
                     Assert.Equal("400", frm.txtDatf0.Text)
                     ' The copy brings back every input of C3, including the bottom bar count.
                     Assert.Equal(4D, frm.txtDati2.Value)
                     ' Copy by title opens frmTitle; picking list entry 0 copies C1 to the screen.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                         frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                ' Moving the third title (C3) up gives the order C1,
                                                                                ' C3, C2.
                                                                                s.lstTitle.SelectedIndex = 2
                                                                                s.btnUp.PerformClick()
                                                                            End Sub))
                         frm.mnuSort.PerformClick()
                     End Using
                     ' mnuCopy1 copies the last case in stored order, so after the sort it brings
                     ' C2 rather than C3.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C2", frm.txtTitle.Text)
                     ' The first list entry (C1) is checked for deletion and the confirmation is
                     ' answered Yes, leaving 2 cases.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                         frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Enter(frm, "C4")
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     ' The update window opens on the case just written.
                     Assert.Equal("C4", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Picking another case while the one on screen cannot be written (stirrup spacing 0) keeps that case
    ''' and its edit on screen.
    ''' </summary>
    <Fact>
    Public Sub UpdateWindowKeepsACaseThatCannotBeWritten()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' The protected OnDropDown is called through reflection, so the pick below
                     ' counts as a pick from an opened list;
                     ' TitlePickedWithoutTheListKeepsTheLeftCaseTitle shows a pick without it
                     ' behaves differently.
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     u.txtDati5.Value = 0
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Leaving C2 first tries to write its edit; spacing 0 fails with the
                         ' stirrup-spacing error, so the pick of C1 does not happen.
                         u.cboTitle.SelectedIndex = 0
                         Assert.Contains("スタラップ間隔", answers.Texts.Single())
                     End Using
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal(0D, u.txtDati5.Value)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowSortsBrowsesEditsAndErases()
        OnUi(Sub()
                 Dim frm = WithCases(3)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' The update window opens on the last case, and its results are shown already
                     ' calculated, with the same values as the known beam.
                     Assert.Equal("C3", u.cboTitle.Text)
                     Assert.Equal("1.06", u.lblResf3.Text)
                     Assert.Equal("242", u.lblResf19.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                s.lstTitle.SelectedIndex = 0
                                                                                ' Moving the first title (C1) down gives the order
                                                                                ' C2, C1, C3, as the assertion below checks.
                                                                                s.btnDown.PerformClick()
                                                                            End Sub))
                         u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal({"C2", "C1", "C3"}, u.cboTitle.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
                     ' Stepping back from C3 in the new order gives C1, and stepping back again
                     ' gives C2; the next two steps walk forward to C1 and then C3.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("C1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("C2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("C1", u.cboTitle.Text)
                     u.mnuNext.PerformClick()
                     Assert.Equal("C3", u.cboTitle.Text)
                     u.cboTitle.SelectedIndex = 1
                     Assert.Equal("C1", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored case
                     u.RadRp0.Checked = True
                     Assert.False(u.txtDatf4.Enabled)
                     ' Q changes here, but μ and ν depend only on Rp and Fc, so they match the Rp
                     ' 0 values of the calculation test.
                     u.txtDatf3.Text = "150"
                     u.btnCalc.PerformClick()
                     Assert.Equal("2.000" & vbLf & "0.595", u.lblResf16.Text)
                     ' The 1 is typed but never calculated; 元に戻す rereads the stored case, which
                     ' kept 150 from the calculation above.
                     u.txtDatf3.Text = "1"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("150", u.txtDatf3.Text)
                     ' Erasing asks first, and Yes removes the shown case, leaving 2.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                         Assert.Contains("表示中のデータを抹消します", answers.Texts.Single())
                     End Using
                     Assert.Equal(2, counter)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is called through reflection with a delta of 120; instead
                         ' of moving to another case, one message about the wheel appears.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Contains("ホイール", answers.Texts.Single())
                     End Using
                     u.mnuAdd.PerformClick()
                     ' Closing hides the update window; it stays in OpenForms, which is why
                     ' Update0 looks only at visible windows.
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 Dim frm = WithCases(3)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' Two picks without an opened list: the title shown must be that of the case
                     ' at index 2, with the list text unchanged by the case left at index 0.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("C3", u.cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Erasing the only case leaves no stored case, and the update window
                         ' remains behind the main form.
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' The main form must be active again before the new case is entered and
                     ' written.
                     Active(frm)
                     Enter(frm, "C9")
                     ' Q 150 tells the new case apart from the erased one, whose Q was 300.
                     frm.txtDatf3.Text = "150"
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("C9", Update0().cboTitle.Text)
                     Assert.Equal("150", Update0().txtDatf3.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        OnUi(Sub()
                 Dim file = TempFile("round.R20")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Save-as receives its file name from the answered file dialog.
                         frm.mnuName.PerformClick()
                     End Using
                     ' header 2 + 2 + 1, two records of 453 bytes
                     Assert.Equal(2 + 2 + 1 + 2 * 453, New FileInfo(file).Length)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' 新規 asks before dropping the cases; Yes empties the list, so the open
                         ' below has to restore both cases.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     ' Opening a file shows the update window on the last case read.
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("300", u.txtDatf3.Text)
                     Assert.Equal(200D, u.txtDati5.Value)
                     ' 上書き保存 writes the same file again, from either window
                     IO.File.Delete(file)
                     ' ToolBar1 button 1 is 上書き保存, and it writes to the path set by the save-as
                     ' above without asking for a name.
                     PressTool(frm.ToolBar1, 1)
                     Assert.True(IO.File.Exists(file))
                     IO.File.Delete(file)
                     u.mnuSave.PerformClick()
                     Assert.True(IO.File.Exists(file))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("beams.zip")
                 ' A leftover zip from an earlier run is deleted first.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Dim frm = WithCases(2)
                 Try
                     ' Two dialogs are answered in turn: the zip file name, then the entry name
                     ' "beams" in frmWriteZip.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           Dim w = CType(f, frmWriteZip)
                                                           w.TextBox1.Text = "beams"
                                                           w.btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' Zip headers hold entry names as plain bytes, so an ASCII read of the
                     ' archive finds beams.R20.
                     Assert.Contains("beams.R20", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' frmReadZip is confirmed as it opens, taking the entry it offers.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     ' cur_name becomes the entry name without its extension.
                     Assert.Equal("beams", cur_name)
                     Assert.Equal("C2", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlExportAndImportKeepTheBars()
        OnUi(Sub()
                 Dim xml = TempFile("beams.xml"), htm = TempFile("beams.htm")
                 Dim frm = WithCases(2)
                 Try
                     ' ExportTo answers the dialogs for both the XML and the HTML file.
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' The XML holds one Record per case; index 1 of each tag list is the second
                     ' case, C2.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Equal("4-D22", doc.GetElementsByTagName("下端主筋")(1).InnerText)
                     Assert.Equal("2-D10@200", doc.GetElementsByTagName("ST")(1).InnerText)
                     Assert.Contains("C2", IO.File.ReadAllText(htm))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("300", u.txtDatf3.Text)
                     Assert.Equal(4D, u.txtDati2.Value)
                     Assert.Equal(200D, u.txtDati5.Value)
                     ' The bar text D22 read from the XML is mapped back to combo index 4.
                     Assert.Equal(4, u.cboBar1.SelectedIndex)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' The cover is written as an attribute of スタラップ筋材料 and read back from it: a case with
    ''' cover 50 comes back with 50, not the default 40.
    ''' </summary>
    <Fact>
    Public Sub XmlImportKeepsTheCover()
        OnUi(Sub()
                 Dim xml = TempFile("cover.xml"), htm = TempFile("cover.htm")
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "cover")
                     ' The cover is changed after Enter, so the one case written carries 50
                     ' instead of 40.
                     frm.txtDatf5.Text = "50"
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal("50", Update0().txtDatf5.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfBrokenFileKeepsCases()
        OnUi(Sub()
                 Dim bad = TempFile("bad.xml")
                 ' The file stops inside an unclosed Record, so it does not parse as XML.
                 IO.File.WriteAllText(bad, "<梁の変形能力><Record><Name>x</Name>")
                 Dim frm = WithCases(1)
                 Try
                     ' With no unsaved writes counted, the import asks no question first; the next
                     ' test leaves the count as it is and must answer Yes before the file dialog.
                     t_count = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(bad), ModalAnswers.Ok)
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(1, counter)
                     ' The surviving case can still be copied, so the failed import left the
                     ' stored data unchanged.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C1", frm.txtTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml"), htm = TempFile("broken.htm")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     ' get_title(2) reads the title of the second stored case.
                     Assert.Equal("C2", get_title(2))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 Dim pdf = TempFile("beams.pdf")
                 Dim frm = WithCases(2)
                 Try
                     ' The PDF file name is given, and No answers the question whether to open the
                     ' document.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 Finally
                     Shut(frm)
                 End Try
                 ' The PDF is read only after the form has been closed.
                 Dim text = PdfText(pdf)
                 Assert.Contains("C2", text)
                 Assert.Contains("梁の変形能力", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryCase()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' PreviewPrintController renders pages to images, so PrintPage runs without a
                     ' printer.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' ToolBar1 button 2 prints all cases, and one dialog is answered OK.
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     Assert.True(drawn >= 1)
                     ' pr_data_count is back to 0 after the print.
                     Assert.Equal(0, pr_data_count)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' 選択印刷 of all but the last case, where the selected cases fill exactly one page: one page,
    ''' not a second one with only the header.
    ''' </summary>
    <Fact>
    Public Sub SelectedPrintEndsWithTheLastSelectedCase()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     Dim pages As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         PressTool(frm.ToolBar1, 2)                    ' sets pr_xn and pr_yn for the page
                     End Using
                     ' full is the number of cases that fit on one page (pr_xn across by pr_yn
                     ' down), as set by the print above.
                     Dim full As Integer = pr_xn * pr_yn
                     ' Cases 2 through full + 1 are added to the single case already written,
                     ' making full + 1 cases in all.
                     For i As Integer = 2 To full + 1
                         Enter(frm, "C" & i)
                         frm.mnuWrite.PerformClick()
                     Next
                     pages = 0
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Unchecking list index full (the last case) leaves
                                                           ' exactly one page of selected cases.
                                                           d.lstTitle.SetItemChecked(full, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         frm.mnuDataPrint.PerformClick()
                     End Using
                     Assert.Equal(1, pages)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintAndStyle()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' ToolBar1 button 3 opens the preview, whose message is cancelled.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' The first case is unchecked and the rest are
                                                           ' previewed.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' onoff is indexed from 1 per case: the first case is off and the second is
                     ' on.
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Print settings show one dialog, answered OK.
                         frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub TrialRefusesPrintAndPdf()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     ' In trial mode, print and PDF each refuse with one trial message; the flag
                     ' is reset in Finally so later tests can still print.
                     bTrial = True
                     Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                         frm.mnuPdf.PerformClick()
                         Assert.Equal(2, answers.Texts.Count)
                         Assert.All(answers.Texts, Sub(t) Assert.Contains("体験版", t))
                     End Using
                 Finally
                     bTrial = False
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- tools, help, end --------------------------------------------------------------

    <Fact>
    Public Sub MaterialDialogsOpen()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "hi")
                     ' Stirrup index 11 needs a high-strength bar; while hi_bar is 0, the
                     ' calculation stops with a message.
                     frm.cboBar2.SelectedIndex = 11
                     hi_bar = 0
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains("高強度せん断補強筋が使用可能になっていません", answers.Texts.Single())
                     End Using
                     ' the high-strength stirrup, once defined, is offered as 高強度 and used by the check
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                ' The frmMat3 fields define the high-strength
                                                                                ' stirrup; chkHiBar enables it, which sets hi_bar to
                                                                                ' 1.
                                                                                Dim m = CType(f, frmMat3)
                                                                                m.txtBarName.Text = "KH785"
                                                                                m.txtBar0.Text = "13" : m.txtBar1.Text = "1.27" : m.txtBar2.Text = "295"
                                                                                m.txtBar3.Text = "785" : m.txtBar4.Text = "0.002" : m.txtBar5.Text = "1.2"
                                                                                m.chkHiBar.Checked = True
                                                                            End Sub))
                         frm.mnuHiBar.PerformClick()
                     End Using
                     Assert.Equal(1, hi_bar)
                     frm.btnCalc.PerformClick()
                     ' With the bar enabled, the same stirrup choice now gives a shear strength.
                     Assert.NotEqual("", frm.lblResf18.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' The material link opens a dialog whose message starts with 鉄筋材料; it is
                         ' cancelled.
                         ClickLink(frm.LinkBarMat)
                         Assert.StartsWith("鉄筋材料", answers.Texts.Single())
                     End Using
                     ' no help file here: the help items do nothing
                     frm.mnuContents.PerformClick()
                     frm.mnuSearch.PerformClick()
                 Finally
                     ' hi_bar is reset so later tests see the high-strength bar disabled again.
                     hi_bar = 0
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub EndAsksBeforeDroppingUnsavedCases()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' The unsaved case makes 終了 ask first; Cancel keeps the form shown.
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' 終了 with unsaved cases and no file yet: saving first, then cancelling 名前を付けて保存, keeps it open.
    <Fact>
    Public Sub EndWhoseSaveAsIsCancelledStaysOpen()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     ' With no current file name or path, saving has to go through save-as.
                     cur_name = "" : cur_path = ""
                     ' No to the question about ending without saving leads to save-as, which is
                     ' then cancelled, so exactly two dialogs appear.
                     Using answers As New ModalAnswers(ModalAnswers.No, ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Equal(2, answers.Texts.Count)
                     End Using
                     Assert.True(frm.Visible)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub
End Class
