''' <summary>
''' 柱梁接合部の設計 (S19): each job through frmPanel_s / frmPanel_s0 and the rules they rest on.
''' The known joint: H-400×200×8×13 (r 0, SS400, F 235) on both sides (右側は左側と同じ), □-300×300×12
''' (r 0, SS400, F 235) below and above (下側の柱と同じ), 柱のMyを考慮する with NL/NE 500/300 kN below and
''' 400/200 kN above.
''' Beam (elastic): Ix = (20·40³ − 19.2·37.4³)/12 = 22964.9 cm⁴, Z = 1148.2 cm³, My = 23.5·Z = 269.8 kN·m.
''' Column: Ix = (30⁴ − 27.6⁴)/12 = 19143.5 cm⁴, Z = 1276.2 cm³, My = 299.9 kN·m; A 138.24 cm², Ny 3248.6 kN;
''' n = 800/3248.6 = 0.246 is below 2t(H − r)/A = 0.521: no reduction.
''' Panel (□): V = 16/9·hb·(D − t)·t = 1.7778·387·288·12 = 2.378·10⁶ mm³, pMy = 4/(3√3)·V·F = 430.1 kN·m,
''' against min(ΣMy beams 539.7, columns 599.8) = 539.7: "< 540", drawn red.
''' </summary>
Public Class PanelTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so SFamily.Start runs on the UI
    ''' thread through OnUi before every test.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' The file names a test file in the SFamily.Work folder, so the save, zip, XML and PDF tests
    ''' write to that folder.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>
    ''' Controls.Find with searchAllChildren True also finds controls inside containers. Indexing
    ''' (0) throws when no control has that name, so a renamed control fails the test at once.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' Fills either window with the joint from the class summary. f1 holds NL and NE below, then NL
    ''' and NE above. f2 holds the twenty size slots. The nl argument lets WithCases give each case
    ''' its own lower NL.
    ''' </summary>
    Private Shared Sub Enter(frm As Form, title As String, Optional nl As String = "500")
        Dim f1() As String = {nl, "300", "400", "200"}
        ' Slots 0–3 hold the left beam H-400×200×8×13 and slots 10–13 the lower □ column 300, 300,
        ' 12. The slots for the r values (4 and 13) are left blank, where the summary has r 0. The
        ' right beam and upper column slots stay blank because the "same" boxes are checked.
        Dim f2() As String = {"400", "200", "8", "13", "", "", "", "", "", "", "300", "300", "12", "", "", "", "", "", "", ""}
        For Each c In {"chkLeft", "chkRight", "chkSameBeam", "chkUp", "chkSameCol", "chkColMy"}
            CType(Box(frm, c), CheckBox).Checked = True
        Next
        ' Index 2 is the □ column, the same code used as shape 2 in the calculation theory below.
        CType(Box(frm, "cboShape"), ComboBox).SelectedIndex = 2
        For i As Integer = 0 To 3
            Box(frm, "txtDatf1" & i).Text = f1(i)
        Next
        For i As Integer = 0 To 19
            Box(frm, "txtDatf2" & i).Text = f2(i)
        Next
        ' The main window takes the title in txtTitle and the update window in the combo cboTitle.
        ' Any other form type fails the cast.
        If TypeOf frm Is frmPanel_s Then CType(frm, frmPanel_s).txtTitle.Text = title Else CType(frm, frmPanel_s0).cboTitle.Text = title
    End Sub

    ''' <summary>
    ''' Result labels are trimmed before they are compared. In the known-joint test, 0–2 are the
    ''' left beam, the right beam and their sum; 3–5 are the lower column, the upper column and
    ''' their sum; 6 is the panel and 7 is the comparison.
    ''' </summary>
    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>A shown frmPanel_s with n confirmed cases titled J1..Jn (NL below 400 + 100·k).</summary>
    Private Shared Function WithCases(n As Integer) As frmPanel_s
        Dim frm As New frmPanel_s
        ' The form is shown before the work file is deleted and the cases are entered.
        frm.Show()
        ' the work file is named by job and second: one left by a test of the same second is not this start's
        IO.File.Delete(FilWrk)
        Active(frm)
        ' Case Ji gets lower NL 400 + 100·i: J1 500 (the known joint), J2 600, J3 700. Later tests
        ' rely on these, for example "700" after copying J3 and "600" after reopening J2.
        For i As Integer = 1 To n
            Enter(frm, "J" & i, CStr(400 + 100 * i))
            ' Each write confirms one case. Tests then check counter against the number written.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmPanel_s0
        ' OpenForms lists forms in the order they were opened, so Last takes the newest update
        ' window. It throws if none is open.
        Dim u = Application.OpenForms.OfType(Of frmPanel_s0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub CheckOfKnownJointShowsItsResults()
        OnUi(Sub()
                 Using frm As New frmPanel_s
                     frm.Show()
                     Enter(frm, "known")
                     frm.btnCalc.PerformClick()
                     ' The expected texts are the summary's values rounded: 269.8→270, 539.7→540,
                     ' 299.9→300, 599.8→600 and 430.1→430. The last reads "< 540" because 430.1 is
                     ' below min(539.7, 599.8) = 539.7.
                     Assert.Equal({"270", "270", "540", "300", "300", "600", "430", "< 540"}, Enumerable.Range(0, 8).Select(Function(i) Res(frm, i)).ToArray())
                     ' Red marks a panel weaker than the compared sum.
                     Assert.Equal(Color.Red, frm.lblResf7.ForeColor)
                 End Using
             End Sub)
    End Sub

    ''' <summary>The lower column's strength and the panel's by the column shape, under N = NL + NE
    ''' (left beam 269.8 alone; the compared sum is the smaller of beams and columns):
    ''' □ 800 kN: 299.9 as above; 2300 kN: n 0.708 > 0.521, 1.14·(1 − n)·299.9 = 99.84; 4000 kN: n > 1,
    ''' none; BCP325 (F 325, added by stl_def_add), tension 800 kN taken as its size: 32.5·1276.2 = 414.8
    ''' with the panel 430.1·325/235 = 594.9.
    ''' ○-300×12: Z = π(30⁴ − 27.6⁴)/(64·15) = 751.8, A 108.57, n = 0.3135 > 0.2: 1.25·(1 − n)·176.66 = 151.6;
    ''' panel π/2·387·288·12·F·0.7698 = 380.1.
    ''' H strong (H-400×200×8×13): A 81.92, n 0.4156 > tw·hw/2A = 0.1826: 1.14·(1 − n)·269.8 = 179.8;
    ''' panel hb·(H − tf)·tw = 387·387·8 → 216.75.
    ''' H weak: Zy = 173.5 (40.77 kN·m), n above tw·hw/A = 0.3652: t = (800 − 703.1)/(1925.1 − 703.1) = 0.0793,
    ''' (1 − t²)·40.77 = 40.51; panel 2·hb·B·tf = 2·387·200·13 → 364.0.</summary>
    <Theory>
    <InlineData(2, 800, 0, 299.91, 430.14)>
    <InlineData(2, 2300, 0, 99.84, 430.14)>
    <InlineData(2, 4000, 0, 0, 430.14)>
    <InlineData(2, -800, 7, 414.78, 594.87)>
    <InlineData(3, 800, 0, 151.59, 380.06)>
    <InlineData(0, 800, 0, 179.78, 216.74)>
    <InlineData(1, 800, 0, 40.51, 364.05)>
    Public Sub StrengthsFollowTheColumnShapeAndAxialForce(shape As Integer, n As Single, mat As Integer, mu As Double, panel As Double)
        ' Calls the calculation panel_s_150 directly with raw arrays, so no window is involved.
        OnUi(Sub()
                 ' ext_def runs before the arrays are filled. The mat 7 row relies on material 7
                 ' being BCP325 (F 325), as the summary describes.
                 ext_def()
                 ' datf2 has the same twenty slots as the txtDatf2 boxes on the form.
                 Dim datf1(Dn) As Single, datf2(19) As Single, dati(Dn) As Integer, resf(Dn) As Single, resi(5) As Integer
                 ' Only the first and third options are set. With these, resf(0) is the left
                 ' beam's strength and resf(2) the lower column's.
                 Dim opt() As Integer = {1, 0, 1, 0, 0, 0}
                 ' The whole axial force goes into NL below, with NE below left at 0, so N = n. A
                 ' negative n is tension, which the BCP325 row takes at the column's full
                 ' strength.
                 datf1(0) = n
                 Array.Copy(New Single() {400, 200, 8, 13, 0}, datf2, 5)
                 ' Rows follow the shape code: 0 is H strong axis, 1 is H weak axis (same H
                 ' dimensions), 2 is □ 300×300×12 and 3 is ○ D 300, t 12. ○ has only two numbers,
                 ' as the form shows when slot 12 closes for ○.
                 Dim col()() As Single = {New Single() {400, 200, 8, 13}, New Single() {400, 200, 8, 13}, New Single() {300, 300, 12, 0}, New Single() {300, 12, 0, 0}}
                 ' The chosen row goes into slots 10–13, the lower column.
                 Array.Copy(col(shape), 0, datf2, 10, 4)
                 ' dati(1) selects the lower column's steel, where 0 gives F 235 and 7 gives
                 ' BCP325. dati(2) selects the shape code above.
                 dati(1) = mat : dati(2) = shape : dati(3) = 1
                 Assert.Equal(1, panel_s_150(datf1, datf2, dati, opt, resf, resi))
                 ' Precision 1 rounds both values to one decimal. The left beam is 23.5·1148.2/100
                 ' = 269.8 kN·m in every row, since the column does not affect it.
                 Assert.Equal(269.84, resf(0), 1)
                 ' Worked example for the 2300 row: n = 2300/3248.6 = 0.708, which is above 0.521,
                 ' so 1.14·(1 − 0.708)·299.9 = 99.84. At 4000 kN, n is above 1 and the strength is
                 ' 0.
                 Assert.Equal(mu, resf(2), 1)
                 ' The panel depends on shape and F, not on N. For BCP325 it is 430.14·325/235 =
                 ' 594.87.
                 Assert.Equal(panel, resf(5), 1)
                 ' With no right beam and no upper column, the compared sum is min(269.84, mu).
                 ' For the 4000 kN row that gives 0.
                 Assert.Equal(Math.Min(269.84, mu), resf(4), 1)
             End Sub)
    End Sub

    <Theory>
    <InlineData(0, "少なくとも一つの梁が必要です")>
    <InlineData(1, "梁の部材サイズ")>
    <InlineData(2, "柱の部材サイズ")>
    <InlineData(3, "柱の使用鋼材")>
    Public Sub WrongInputIsRefused(wrong As Integer, message As String)
        OnUi(Sub()
                 Using frm As New frmPanel_s
                     frm.Show()
                     Enter(frm, "wrong")
                     ' Each case breaks one rule. Case 0 removes both beams. Case 1 blanks the
                     ' beam web thickness in slot 2. Case 2 blanks the column thickness in slot
                     ' 12. Case 3 pairs an H column with steel index 6.
                     Select Case wrong
                         Case 0 : frm.chkLeft.Checked = False : frm.chkRight.Checked = False
                         Case 1 : frm.txtDatf22.Text = ""
                         Case 2 : frm.txtDatf212.Text = ""
                         Case 3 : frm.cboShape.SelectedIndex = 0 : frm.cboSteelMat1.SelectedIndex = 6   ' BCP235 is no H
                     End Select
                     ' Texts collects the messages shown while the answers are active. Single also
                     ' proves that exactly one message appeared.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuCalc.PerformClick()
                         Assert.Contains(message, answers.Texts.Single())
                     End Using
                     ' The first result label stays empty, so no result is shown for refused
                     ' input.
                     Assert.Equal("", Res(frm, 0))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub InputRulesFollowTheShapeAndOptions()
        OnUi(Sub()
                 Using frm As New frmPanel_s
                     frm.Show()
                     Enter(frm, "rules")
                     ' Enter leaves "same beam" and "same column" checked, so the right-beam and
                     ' upper-column slots are closed.
                     Assert.False(frm.txtDatf25.Enabled)                 ' same beam: the right one follows
                     Assert.False(frm.txtDatf215.Enabled)                ' same column
                     frm.chkSameCol.Checked = False
                     Assert.True(frm.txtDatf215.Enabled)
                     Assert.False(frm.txtDatf214.Enabled)                ' □ has four dimensions
                     Assert.False(frm.txtDatf219.Enabled)
                     frm.cboShape.SelectedIndex = 3                      ' ○: D and t
                     Assert.Equal("D", frm.LabelS11.Text)
                     Assert.False(frm.txtDatf212.Enabled)
                     Assert.Equal("", frm.txtDatf212.Text)                ' a closed box is blanked
                     frm.cboShape.SelectedIndex = 2
                     ' Switching to ○ blanked slot 12, so the thickness is typed again after
                     ' returning to □.
                     frm.txtDatf212.Text = "12"
                     frm.chkSameCol.Checked = True
                     ' Without an upper column, slot 15 stays closed.
                     frm.chkUp.Checked = False
                     Assert.False(frm.txtDatf215.Enabled)
                     frm.chkColMy.Checked = False                        ' no axial forces, no column strengths
                     Assert.False(frm.txtDatf10.Enabled)
                     frm.btnCalc.PerformClick()
                     ' the panel against the beams alone: 430 < 540
                     Assert.Equal("540", Res(frm, 2))
                     Assert.Equal("", Res(frm, 3))
                     Assert.Equal("< 540", Res(frm, 7))
                 End Using
             End Sub)
    End Sub

    ''' <summary>Without an upper column its axial forces (NL/NE) close in both windows, even with 柱のMyを考慮する on.</summary>
    <Fact>
    Public Sub UpperColumnsForcesCloseWithoutAnUpperColumn()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' J2 is entered but not written, so the update window opened below can only
                     ' show J1.
                     Enter(frm, "J2")
                     ' f1 slots 2 and 3 are NL and NE above. They close with the upper column,
                     ' while slot 1 (NE below) stays open.
                     frm.chkUp.Checked = False
                     Assert.True(frm.txtDatf11.Enabled)
                     Assert.False(frm.txtDatf12.Enabled)
                     Assert.False(frm.txtDatf13.Enabled)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' J1 was written with chkUp on, so the update window opens with the upper
                     ' forces open.
                     Assert.True(u.txtDatf12.Enabled)                   ' J1 has its upper column
                     u.chkUp.Checked = False
                     Assert.True(u.txtDatf11.Enabled)
                     Assert.False(u.txtDatf12.Enabled)
                     Assert.False(u.txtDatf13.Enabled)
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     ' WithCases leaves the title empty after the last write.
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                                          ' Toolbar button 4 copies the last case. J3's NL 700 is
                                          ' 400 + 100·3.
                                          PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("J3", frm.txtTitle.Text)
                     Assert.Equal("700", frm.txtDatf10.Text)
                     ' The title chooser picks index 0, so mnuCopy2 copies J1.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("J1", frm.txtTitle.Text)
                     ' Moving the third entry (J3) up gives the order J1, J3, J2. Copying the last
                     ' case afterwards brings J2, which shows the new order was stored.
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
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           ' The OK click is posted with BeginInvoke, so it
                                                           ' runs from the dialog's own message loop after this
                                                           ' handler returns. The Yes answer then confirms
                                                           ' deleting J1.
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     ' One of three cases is deleted, and the counter label matches.
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "J4")
                     ' Writing J4 through toolbar 2 brings the count back to 3.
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
                     ' The update window opens on the last case and shows its position as "3 / 3".
                     Assert.Equal("J3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     Assert.False(u.txtDatf25.Enabled)
                     ' Browsing goes menu back to J2, toolbar back to J1, toolbar next to J2, then
                     ' menu next to J3. Picking index 0 in the combo then jumps straight to J1.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("J2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("J1", u.cboTitle.Text)
                     ' J1's NL 500 makes it the class summary's joint, whose panel is 430.
                     Assert.Equal("430", Res(u, 6))          ' J1 is the known joint
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("J2", u.cboTitle.Text)
                     u.mnuNext.PerformClick()
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("J1", u.cboTitle.Text)
                     ' an edit is recalculated and kept: 2000 + 300 kN below gives 99.8 (see the theory)
                     u.txtDatf10.Text = "2000"
                     u.btnCalc.PerformClick()
                     ' 2000 + 300 kN gives n = 0.708, and 99.84 is shown rounded as "100".
                     Assert.Equal("100", Res(u, 3))
                     ' After the return, the title reads J1 again while NL keeps 2000, so the
                     ' calculated edit survives the title change.
                     u.cboTitle.Text = "edited"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("J1", u.cboTitle.Text)
                     Assert.Equal("2000", u.txtDatf10.Text)
                     ' Erasing J1 leaves J2 as case 1 of 2.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("J2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 0)                ' add: back to the main form
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected, so it is invoked through reflection. A delta
                         ' of 120 is one notch up. Exactly one message must follow, answered Ok.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     ' Closing hides the update window rather than leaving it visible.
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
                     ' The main window is made active again before the new case is entered.
                     Active(frm)
                     Enter(frm, "J9", "900")
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     ' The window opens on J9 with its NL 900, not on an empty or erased case.
                     Assert.Equal("J9", Update0().cboTitle.Text)
                     Assert.Equal("900", Update0().txtDatf10.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Picking another case while the one on screen cannot be written (lower column size emptied)
    ''' keeps that case and its edit on screen.
    ''' </summary>
    <Fact>
    Public Sub UpdateWindowKeepsACaseThatCannotBeWritten()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     ' With two cases, the window opens on J2.
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' OnDropDown is protected and raised through reflection, the way a user
                     ' opening the list would raise it before the pick below.
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     ' Blanking slot 10 (the lower column's first size) makes J2 impossible to
                     ' write.
                     u.txtDatf210.Text = ""
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Picking J1 shows one message about the column size. J2 and its blank
                         ' slot stay on screen.
                         u.cboTitle.SelectedIndex = 0
                         Assert.Contains("柱の部材サイズ", answers.Texts.Single())
                     End Using
                     Assert.Equal("J2", u.cboTitle.Text)
                     Assert.Equal("", u.txtDatf210.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>With no upper column, an H lower column keeps its fifth size (r, slot 14) when saved.</summary>
    <Fact>
    Public Sub UpdateWindowKeepsTheLowerColumnsRWithNoUpperColumn()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' With no upper column, an H lower column gets a fifth size (r 13) in slot
                     ' 14.
                     u.chkUp.Checked = False
                     u.cboShape.SelectedIndex = 0
                     For i As Integer = 0 To 4
                         Box(u, "txtDatf21" & i).Text = {"400", "200", "8", "13", "13"}(i)
                     Next
                     ' Going back writes J2. Going next reloads it from the stored case, so the
                     ' slot-14 value shows it was saved.
                     PressTool(u.ToolBar2, 1)                ' before: J2 is saved
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("13", u.txtDatf214.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        OnUi(Sub()
                 Dim file = TempFile("round.S19")
                 Using frm = WithCases(2)
                     ' The answered file name is used by the save dialog behind mnuName.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     ' count, data_id 2700 + job 19, flag new_jis + 10·unit_si, then the 255-byte records
                     ' (title 51, datf1 10·4, datf2 20·4, resf 10·4, dati 10·2, opt and resi 6·2 each)
                     Assert.Equal(5 + 2 * 255, b.Length)
                     Assert.Equal(2S, BitConverter.ToInt16(b, 0))
                     ' data_id 2700 + job 19 = 2719.
                     Assert.Equal(2719S, BitConverter.ToInt16(b, 2))
                     ' 11 is new_jis 1 plus 10·unit_si 1.
                     Assert.Equal(11, CInt(b(4)))
                     Assert.Equal("J1\", Text.Encoding.ASCII.GetString(b, 5, 3))
                     ' The first float after J1's 51-byte title is its NL below, 500.
                     Assert.Equal(500.0F, BitConverter.ToSingle(b, 5 + 51))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' New, answered Yes, empties the cases before the file is reopened.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Toolbar button 0 opens the file. The update window then shows the last
                         ' case, J2, with NL 600.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("J2", Update0().cboTitle.Text)
                     Assert.Equal("600", Update0().txtDatf10.Text)
                     ' The file is deleted so that toolbar button 1 (上書き保存) must write it again to
                     ' the remembered name.
                     IO.File.Delete(file)
                     PressTool(frm.ToolBar1, 1)              ' 上書き保存
                     Assert.True(IO.File.Exists(file))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("joints.zip")
                 ' An old zip is removed so the content check reads only this run's file.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     ' The answers are used in turn: the file name for the dialog, then the name
                     ' typed into frmWriteZip.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           CType(f, frmWriteZip).TextBox1.Text = "joints"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' Zip entry names are stored uncompressed in the archive headers, so the .S19
                     ' entry name is found in the raw bytes.
                     Assert.Contains("joints.S19", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("J2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("joints.xml"), htm = TempFile("joints.htm")
                 Using frm = WithCases(2)
                     ' The export dialog writes the XML and, with chkHtm and chkXsl on, an HTML
                     ' file as well.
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
                     ' There is one Record element per case. The first pMy is J1's panel, 430.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Equal("430", doc.GetElementsByTagName("pMy")(0).InnerText)
                     Assert.Contains("J2", IO.File.ReadAllText(htm))
                     ' Yes comes first, then the file name for the open dialog.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("J2", u.cboTitle.Text)
                     Assert.Equal("600", u.txtDatf10.Text)
                     ' J2 comes back with its NL 600 and the □ thickness 12 in slot 12.
                     Assert.Equal("12", u.txtDatf212.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' A record whose 下の柱 carries Status 0 but still holds its member and loads comes in without the
    ''' lower column: its size and NL/NE stay empty, as for the other three members.
    ''' </summary>
    <Fact>
    Public Sub XmlImportSkipsALowerColumnWithStatus0()
        OnUi(Sub()
                 Dim xml = TempFile("off.xml")
                 Using frm = WithCases(1)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' Only the first record's lower column gets Status 0. Its member and loads
                     ' stay in the XML.
                     CType(doc.GetElementsByTagName("下の柱")(0), Xml.XmlElement).SetAttribute("Status", "0")
                     doc.Save(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(1, counter)
                     Dim u = Update0()
                     ' Slot 10 and NL below come in empty even though the XML still holds them.
                     Assert.Equal("", u.txtDatf210.Text)
                     Assert.Equal("", u.txtDatf10.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 Dim pdf = TempFile("joints.pdf")
                 Using frm = WithCases(2)
                     ' The file name answers the save dialog and No answers the question about
                     ' opening the PDF. That question is the last message shown.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 ' "%PDF" is the signature every PDF file starts with.
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 Dim text = PdfText(pdf)
                 Assert.Contains("J2", text)
                 Assert.Contains("柱梁接合部の設計", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintAndStyle()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         ' Toolbar button 3 previews. The single message text is the preview title
                         ' with nothing after the colon.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Unchecking the first case in frmPrnData leaves
                                                           ' onoff(1) 0 and onoff(2) 1. onoff is indexed by
                                                           ' case number starting at 1.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Previewed)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Print settings show exactly one message, answered Ok.
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintingASelectionDrawsOnlyTheSelectedCases()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     Dim drawn As Integer = 0
                     ' Each PrintPage event counts one drawn page.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' PreviewPrintController renders pages to images, so no printer is used.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                     ' A full print leaves pr_data_count at 0.
                     Assert.Equal(0, pr_data_count)
                     ' a selection (frmPrnData's shared onoff) reaches panel_s_180: the PDF holds J2 alone
                     ReDim onoff(3)
                     onoff(2) = 1
                     pr_some_data = 1
                     PdfFileName = TempFile("some.pdf")
                     Using answers As New ModalAnswers(ModalAnswers.No)
                         panel_s_pdf()
                     End Using
                     ' The shared flag is reset so later prints in the same process do not print a
                     ' selection.
                     pr_some_data = 0
                     Dim text = PdfText(PdfFileName)
                     Assert.Contains("J2", text)
                     Assert.DoesNotContain("J1", text)
                     Assert.DoesNotContain("J3", text)
                 End Using
             End Sub)
    End Sub

    ' ---- start, help and end -------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStaysInForce()
        OnUi(Sub()
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     ' The start check fails with one message and leaves RC_S at 1.
                     Assert.False(get_user_info())
                     Assert.Contains("起動情報に誤りがあります", answers.Texts.Single())
                 End Using
                 Assert.Equal(1, RC_S)
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpWithoutItsFileAndEndAsks()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' Both help items are clicked with no help file present. Only the end
                     ' question below must raise a message.
                     frm.mnuContents.PerformClick()          ' no help file here: nothing opens
                     frm.mnuSearch.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         ' Cancel on the question about ending without saving keeps the window
                         ' open.
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub

    ' A data print whose selection fills its page exactly, with the case after it left out: one page
    ' (panel_s_180 breaks at the last selected case, not at counter), no blank page after it.
    <Fact>
    Public Sub DataPrintOfAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 Dim perPage As Integer
                 ' A single case is printed first only to learn the page layout. pr_xn·pr_yn is
                 ' the number of cases per page.
                 Using frm = WithCases(1)
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     perPage = pr_xn * pr_yn
                 End Using
                 ' One more case than fits on a page is written. The last one, at index perPage,
                 ' is unchecked, so the selection fills exactly one page.
                 Using frm = WithCases(perPage + 1)
                     Dim pages As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(perPage, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         Gui.Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     ' Exactly one PrintPage event means no blank page was printed after the full
                     ' one.
                     Assert.Equal(1, pages)
                 End Using
             End Sub)
    End Sub
End Class
