''' <summary>
''' 小梁の設計(S) (S01): each job through frmBeam_s / frmBeam_s0 / frmBeam_s2 and the rules they rest
''' on. The known beam: simple, span 6 m, no lateral length (fb = ft = F/1.5 = 2.35/1.5 = 1.5667
''' t/cm², 156 N/mm²), own weight counted (77 kN/m³), in pane 1 分布荷重-1 A 2 m × w kN/m²:
''' M = 2w·6²/8 = 9w kN·m, Q = 6w kN. SS400, F10T M20 (one face: 314.16 mm² × 150 N/mm² = 47.12 kN).
''' </summary>
Public Class BeamTests
    ''' <summary>
    ''' xUnit builds a new instance for every test, so SFamily.Start runs on the UI thread before
    ''' each one. Every test therefore begins from whatever state Start sets up, not from cases or
    ''' settings left by an earlier test.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' Files saved, zipped, exported or printed here go into SFamily.Work, so their paths stay
    ''' within the work folder that Start prepares.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>
    ''' Find searches nested containers too, so controls inside panels and tabs are reached.
    ''' Indexing the first match throws when no control has the name, so a renamed control fails at
    ''' the lookup instead of passing unnoticed.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' The result labels are lblResf0, lblResf1 and so on. As the asserts below use them, 0 is M, 1
    ''' is Q, 2 is own weight, 3 is fb, 6 is the bending ratio, 8 is the bolt ratio, 9 is δ and 10
    ''' is span over deflection. Trimming means padding around a figure does not affect the
    ''' comparison.
    ''' </summary>
    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>The known beam with load w; the section is BH-346×174×6×9 unless shape is a table kind.</summary>
    Private Shared Sub Enter(frm As Form, title As String, w As String, Optional shape As Integer = 3)
        ' Span 6 m; with pane 0's 2 m width this gives M = 2w·6²/8 = 9w and Q = 6w before own
        ' weight.
        Box(frm, "txtDatf10").Text = "6"
        ' An empty lateral length is what makes fb equal ft in the known beam; a value left from
        ' an earlier case would change every ratio.
        Box(frm, "txtDatf11").Text = ""
        ' Index 3 is the typed-in built-up H. Any other index picks a table kind, leaves boxes 30
        ' to 33 untouched and lets the member list open at calculation.
        CType(Box(frm, "cboShape"), ComboBox).SelectedIndex = shape
        If shape = 3 Then
            For i As Integer = 0 To 3
                ' Box 30+i takes the i-th of H, B, t1, t2, giving BH-346×174×6×9.
                Box(frm, "txtDatf3" & i).Text = {"346", "174", "6", "9"}(i)
            Next
        End If
        ' Selecting the load kind first lets the pane show its value boxes before they are filled.
        CType(Box(frm, "cboCmqNum0"), ComboBox).SelectedIndex = 5      ' 分布荷重-1
        ' Pane 0's first box is the width A, here 2 m; its second box is w.
        Box(frm, "txtDatf0_0").Text = "2"
        Box(frm, "txtDatf0_1").Text = w
        ' The main form has a title text box and the update form has a title combo, so Enter works
        ' on either through the Form parameter. Any other form type fails in the cast.
        If TypeOf frm Is frmBeam_s Then CType(frm, frmBeam_s).txtTitle.Text = title Else CType(frm, frmBeam_s0).cboTitle.Text = title
    End Sub

    ''' <summary>A shown frmBeam_s with n confirmed cases titled B1..Bn, w = k kN/m².</summary>
    Private Shared Function WithCases(n As Integer) As frmBeam_s
        ' The caller owns the returned form and disposes it with its Using block.
        Dim frm As New frmBeam_s
        frm.Show()
        ' Active(frm) brings the form forward before its menus are pressed.
        Active(frm)
        For k As Integer = 1 To n
            ' Case k carries w = k, so a case can be told apart by its load. For example, B3 shows
            ' "3" in txtDatf0_1 when copied or reopened.
            Enter(frm, "B" & k, CStr(k))
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmBeam_s0
        ' Last throws when no frmBeam_s0 is open, so every caller also checks that some action
        ' really opened the update window. The form taken is the one listed last in
        ' Application.OpenForms.
        Dim u = Application.OpenForms.OfType(Of frmBeam_s0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub SimpleBeamWithSectionPickedFromTheList()
        ' OnUi runs the body on the UI thread, where forms and their modal dialogs can be driven.
        OnUi(Sub()
                 Using frm As New frmBeam_s
                     frm.Show()
                     Active(frm)
                     Enter(frm, "S1", "5", 0)                  ' H-細幅, no member yet: the list opens
                     Dim rows As New List(Of String)
                     ' The answer reads every row of the member list into rows, joining the
                     ' trimmed subitems with "|", and then picks row 10.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmBeam_s2)
                                                           For Each it As ListViewItem In d.lvMembList.Items
                                                               rows.Add(String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text.Trim())))
                                                           Next
                                                           ' Row 10 is H-346×174×6×9, which lblSection confirms
                                                           ' below.
                                                           d.lvMembList.Items(10).Selected = True
                                                           d.btnOK.PerformClick()
                                                       End Sub)
                         frm.btnCalc.PerformClick()
                         ' Single proves that the list dialog was the only modal box raised while
                         ' the calculation ran.
                         Assert.Equal("部材の選定: ", answers.Texts.Single())
                     End Using
                     ' the 23 narrow H rows, each rated with its own weight: H-400×200×8×13 (A 83.37,
                     ' Zx 1170): w0 = 0.8337·7.7·0.1 = 0.642 kN/m, M = 45 + 0.642·4.5 = 47.89 kN·m,
                     ' 478.9 / 1170 / 1.5667 = 0.26
                     Assert.Equal(23, rows.Count)
                     ' The second field of the row is the ratio that the list computes for each
                     ' section with its own weight.
                     Assert.StartsWith("H- 400 x 200 x 8 x 13|0.26|", rows(13))
                     Assert.Equal("H - 346 x 174 x 6 x 9", frm.lblSection.Text)
                     ' H-346×174×6×9: A 52.45, Zx 638, Ix 11000. w0 = 0.005245·77 = 0.404 kN/m:
                     ' M = 45 + 0.404·36/8 = 46.82, Q = 30 + 0.404·3 = 31.21
                     Assert.Equal("46.8", Res(frm, 0))
                     Assert.Equal("31.2", Res(frm, 1))
                     ' Res 2 is w0 = 0.404 kN/m rounded to one place; Res 3 is fb = 1.5667 t/cm²
                     ' shown as 156 N/mm².
                     Assert.Equal("0.4", Res(frm, 2))
                     Assert.Equal("156", Res(frm, 3))
                     ' 468.2 t·cm / 638 / 1.5667 = 0.47
                     Assert.Equal("0.47", Res(frm, 6))
                     ' bolt: 31.21 / 47.12 = 0.66 for one
                     Assert.Equal("0.66", Res(frm, 8))
                     ' δ = 5·10.404·6⁴/384 kN·m³ = 1.7558·10⁷ t·cm³ / (2050·11000) = 0.779 cm, 600/0.779 = 770
                     Assert.Equal("7.8", Res(frm, 9))
                     Assert.Equal("1/770", Res(frm, 10))
                     ' A ratio of 0.47, under 1, leaves the label black. The update-window test
                     ' shows 1.88 turning it red.
                     Assert.Equal(Color.Black, frm.lblResf6.ForeColor)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub AngleUnderCompressionTakesTheBendingRatioAtTheLegTip()
        ' Given stresses replace the load panes here, and own weight is switched off so M and Q
        ' stay exactly 0.5 and 1.
        OnUi(Sub()
                 Using frm As New frmBeam_s
                     frm.Show()
                     Active(frm)
                     Enter(frm, "L", "5", 6)                   ' L (kind 12): the list opens
                     frm.chkStress.Checked = True               ' M 0.5 kN·m, Q 1 kN given, no own weight
                     frm.txtDatf13.Text = "0.5"
                     frm.txtDatf14.Text = "1"
                     frm.chkJiju.Checked = False
                     frm.txtDatf15.Text = "10"                  ' N 10 kN compression
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmBeam_s2)
                                                           ' First throws if the list has no such row, so a
                                                           ' change in the L table fails here.
                                                           d.lvMembList.Items.Cast(Of ListViewItem).First(Function(it) it.Text.Trim() = "L- 65 x 65 x 6").Selected = True
                                                           d.btnOK.PerformClick()
                                                       End Sub)
                         frm.btnCalc.PerformClick()
                     End Using
                     ' L-65×65×6: Iu 46.6, Iv 12.2 cm⁴, e 1.81 cm; M 5 t·cm on the 45° axes (×0.7071):
                     ' qa = 6.5/√2 = 4.596 cm, tip va = 4.596 − 1.81·√2 = 2.037 cm:
                     ' 3.5355/(46.6/4.596) + 3.5355/(12.2/2.037) = 0.3487 + 0.5902 = 0.9389 t/cm²,
                     ' / ft 1.5667 = 0.60, as without N (with the heel 2.560 it would be 0.70)
                     Assert.Equal("L - 65 x 65 x 6", frm.lblSection.Text)
                     ' 0.60 matches the tip-based sum, so the compression N does not move the
                     ' check to the heel.
                     Assert.Equal("0.60", Res(frm, 6))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub LateralBraceCheckOfTheGirder()
        ' This form is not activated, since no menu is pressed; only btnCalc is used.
        OnUi(Sub()
                 Using frm As New frmBeam_s
                     frm.Show()
                     Enter(frm, "hogo", "5")
                     frm.chkHogo1.Checked = True
                     ' Checking chkHogo1 enables the girder pickers, so the combos below can be
                     ' set.
                     Assert.True(frm.cboHogo2.Enabled)
                     frm.cboHogo1.SelectedIndex = 0             ' the girder: H-細幅 row 14, H-400×200×8×13
                     frm.cboHogo2.SelectedIndex = 14
                     frm.cboHogo3.SelectedIndex = 0             ' SS400
                     ' The first calculation, with no spacing, must be refused by exactly one box,
                     ' and Single counts it.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()              ' no spacing yet
                         Assert.Contains("小梁間隔の入力がない", answers.Texts.Single())
                     End Using
                     frm.txtHogo5.Text = "2"
                     ' With spacing 2 m set, the second calculation runs with no answers prepared,
                     ' so no box is expected.
                     frm.btnCalc.PerformClick()
                     ' F = 0.02·A·F/2 = 0.02·83.37 cm²·235 N/mm²/2 = 19.59 kN
                     Assert.Equal("19.6", Res(frm, 11))
                     ' ΔM = F/2·e, e = 400 − 346/2 = 227 mm: 0.5·19.59·0.227 = 2.2 kN·m
                     Assert.Equal("2.2", Res(frm, 12))
                     frm.chkHogo2.Checked = True                ' braced from both sides: half
                     frm.btnCalc.PerformClick()
                     ' Bracing from both sides halves F: 19.59 / 2 = 9.795, shown as 9.8.
                     Assert.Equal("9.8", Res(frm, 11))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row breaks one input: an empty span, material 6 with the built-up H, an empty first
    ''' size, or kind 12 with a first box of 10. The refusal message must contain the given word.
    ''' </summary>
    <Theory>
    <InlineData(3, "", 0, "346", "スパン長")>
    <InlineData(3, "6", 6, "346", "角形鋼管にしか")>
    <InlineData(3, "6", 0, "", "部材サイズ")>
    <InlineData(12, "6", 0, "10", "直径")>
    Public Sub InputErrorsAreRefused(shape As Integer, span As String, mat As Integer, first As String, message As String)
        OnUi(Sub()
                 Using frm As New frmBeam_s
                     frm.Show()
                     ' Enter fills a complete known beam first, so only the one broken input can
                     ' cause the refusal.
                     Enter(frm, "err", "2")
                     frm.cboShape.SelectedIndex = shape
                     frm.txtDatf10.Text = span
                     frm.cboSteelMat.SelectedIndex = mat
                     frm.txtDatf30.Text = first
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains(message, answers.Texts.Single())
                     End Using
                     ' An empty bending ratio shows that a refused calculation leaves no result
                     ' behind.
                     Assert.Equal("", Res(frm, 6))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OverviewPicksALoadAndTheNameDialogNamesIt()
        OnUi(Sub()
                 ' frmOverView is shared across tests. Once closed it is disposed and cannot be
                 ' shown again, so a fresh frmCmqShow replaces it.
                 If Beam_s.frmOverView.IsDisposed Then Beam_s.frmOverView = New frmCmqShow
                 Using frm As New frmBeam_s
                     frm.Show()
                     Active(frm)
                     ClickLink(frm.LinkCmqShow)
                     Assert.True(Beam_s.frmOverView.Visible)
                     Dim pics = Beam_s.frmOverView.Controls.OfType(Of PictureBox)().ToList()
                     ' OnClick is protected, so reflection raises it. Clicking the overview's
                     ' first picture picks a load, and clicking picCmq1 places it in pane 1 as
                     ' 集中荷重-1 with P1.
                     GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pics(0), {EventArgs.Empty})
                     GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.picCmq1, {EventArgs.Empty})
                     Assert.Equal("集中荷重-1", frm.cboCmqNum1.Text)
                     Assert.Equal("P1", frm.lblInp11_0.Text)
                     ' a taken pane refuses; clearing a pane asks and can keep it
                     Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.No)
                         GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.picCmq1, {EventArgs.Empty})
                         frm.cboCmqNum1.SelectedIndex = 0
                         Assert.Contains("削除した後に", answers.Texts(0))
                         Assert.Equal(2, answers.Texts.Count)
                     End Using
                     Assert.Equal(1, frm.cboCmqNum1.SelectedIndex)
                     Beam_s.frmOverView.Close()
                     ' Closing the overview clears the picked load, so cmq_sel is -1 again.
                     Assert.Equal(-1, cmq_sel)
                     ' The name dialog is answered with "purlin" and OK, and the label then
                     ' carries the name.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmName).txtName.Text = "purlin"))
                         ClickLink(frm.LinkName1)
                     End Using
                     Assert.Equal("purlin", frm.lblName1.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OptionsDialogOpens()
        ' The options dialog picks radFb0 and OK; new_fb then reads 0.
        OnUi(Sub()
                 Using frm As New frmBeam_s
                     frm.Show()
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmMatJis).radFb0.Checked = True
                                                           CType(f, frmMatJis).btnOk.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuJIS.PerformClick()
                         Assert.Equal("オプション: ", answers.Texts.Single())
                     End Using
                     Assert.Equal(0, new_fb)
                     ' mnuNew with no cases asks nothing and sets new_fb back to 1.
                     frm.mnuNew.PerformClick()
                     Assert.Equal(1, new_fb)
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        ' Three confirmed cases B1 to B3 carry w of 1, 2 and 3.
        OnUi(Sub()
                 Using frm = WithCases(3)
                     Assert.Equal(3, counter)
                     Assert.Equal("3", frm.lblCount.Text)
                     Assert.Equal("", frm.txtTitle.Text)
                     ' Toolbar button 4 copies the last case into the entry boxes, including its
                     ' title, load and section.
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("B3", frm.txtTitle.Text)
                     Assert.Equal("3", frm.txtDatf0_1.Text)
                     Assert.Equal("346", frm.txtDatf30.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         ' mnuCopy2 copies the case chosen in the title list. Index 0 is B1.
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("B1", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           ' Moving index 2 (B3) up reorders the cases to B1,
                                                           ' B3, B2.
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     ' mnuCopy1 copies the last case, which is now B2. This proves the sort
                     ' changed the stored order.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("B2", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           ' The dialog's OK is posted with BeginInvoke, so it
                                                           ' runs from the dialog's own message loop after this
                                                           ' answer returns. The second answer, Yes, then
                                                           ' confirms the deletion.
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     ' After deleting one case, B4 is entered and confirmed through ToolBar2
                     ' button 0, and counter goes from 2 to 3.
                     Enter(frm, "B4", "4")
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     Assert.True(Update0().Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowBrowsesEditsAndErases()
        ' The update window starts on the last case, B3, and shows its position as "3 / 3".
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("B3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     ' w 3: BH A 51.0 cm², w0 0.393 kN/m, M = 27 + 1.77 = 28.77 kN·m; Zx = (17.4·34.6³ − 16.8·32.8³)/12/17.3
                     ' = 616.1: 287.7 / 616.1 / 1.5667 = 0.30
                     Assert.Equal("0.30", Res(u, 6))
                     ' Paging is checked through both menu and toolbar: mnuBefore goes B3 to B2,
                     ' before goes to B1, next goes back to B2.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("B2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("B1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("B2", u.cboTitle.Text)
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("B1", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored case
                     u.txtDatf0_1.Text = "20"
                     ' Recalculating stores the edit. Leaving with mnuNext and coming back with
                     ' mnuBefore still shows 20.
                     u.btnCalc.PerformClick()
                     Assert.Equal("1.88", Res(u, 6))          ' (180 + 1.77)·10 / 616.1 / 1.5667
                     Assert.Equal(Color.Red, u.lblResf6.ForeColor)
                     u.mnuNext.PerformClick()
                     u.mnuBefore.PerformClick()
                     Assert.Equal("20", u.txtDatf0_1.Text)
                     u.txtDatf0_1.Text = "99"
                     ' mnuReturn rereads the stored case, so the unsaved 99 gives way to the 20
                     ' kept by the calculation.
                     u.mnuReturn.PerformClick()
                     Assert.Equal("20", u.txtDatf0_1.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Erasing B1 leaves two cases, and the window moves to the new first
                         ' case, B2, shown as "1 / 2".
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("B2", u.cboTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' One wheel notch (delta 120) on the title combo raises exactly one box,
                         ' answered Ok.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     PressTool(u.ToolBar2, 0)                ' add: back to the main form
                 End Using
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        ' One case is confirmed and then erased through the update window, leaving counter at 0.
        OnUi(Sub()
                 Using frm = WithCases(1)
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     Enter(frm, "B9", "9")
                     frm.mnuWrite.PerformClick()
                     ' The update window must open on the newly written B9 with its load 9, not on
                     ' the erased case.
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("B9", Update0().cboTitle.Text)
                     Assert.Equal("9", Update0().txtDatf0_1.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>B3 shown, B1 then B3 picked with the keys (no list opened): B3 keeps its title.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        ' Both selections are made without the list opened; after them the combo must still read
        ' B3.
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("B3", u.cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTripThroughTheUpdateWindow()
        ' The two cases B1 and B2 carry w of 2 at the end.
        OnUi(Sub()
                 Dim file = TempFile("round.S01")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     ' The header is 5 bytes: the Int16 count 2, the Int16 layout 2901, and one
                     ' flag byte. 11 means new_jis 1 and unit_si 1. The total length is 5 + 2·534
                     ' = 1073 bytes.
                     Dim b = IO.File.ReadAllBytes(file)
                     ' count, 2900 + job 1 (write_data's layout 2: 024 saves with USER_SHAPE_PRI), flag new_jis + 10·unit_si,
                     ' then the 534-byte records
                     Assert.Equal(5 + 2 * 534, b.Length)
                     Assert.Equal(2S, BitConverter.ToInt16(b, 0))
                     Assert.Equal(2901S, BitConverter.ToInt16(b, 2))
                     Assert.Equal(11, CInt(b(4)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' mnuNew asks before dropping unsaved cases; Yes clears them and counter
                         ' becomes 0.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Opening a file shows the update window on its last case, B2.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Dim u = Update0()
                     Assert.Equal(2, counter)
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("2", u.txtDatf0_1.Text)
                     Assert.Equal("分布荷重-1", u.cboCmqNum0.Text)
                     ' For w = 2: M = 18 + 1.77 = 19.77 kN·m, then 197.7 / 616.1 / 1.5667 =
                     ' 0.2048, shown as 0.20.
                     Assert.Equal("0.20", Res(u, 6))
                     ' the update window edits and saves the file it came from
                     u.txtDatf0_1.Text = "3"
                     u.btnCalc.PerformClick()
                     ' The file is deleted first, so its reappearance with the edited 3 can only
                     ' come from the update window's own overwrite save.
                     IO.File.Delete(file)
                     PressTool(u.ToolBar1, 1)                ' 上書き保存 of the update window
                     ' t_count is 0 after the overwrite save.
                     Assert.Equal(0, t_count)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         u.mnuOpen.PerformClick()
                     End Using
                     Assert.Equal("3", Update0().txtDatf0_1.Text)
                     ' the older layout (048's converter: 2610) over the same file reads back as well
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file), ModalAnswers.Yes)
                         ' The first answer names the file; Yes answers the second box. Offset 2
                         ' then holds 2610.
                         u.mnuNameOld.PerformClick()
                     End Using
                     Assert.Equal(2610S, BitConverter.ToInt16(IO.File.ReadAllBytes(file), 2))
                     ' counter is reset so that read_data alone must bring back both cases from
                     ' the older layout.
                     counter = 0
                     Assert.True(read_data(file, 0) > 0)
                     Assert.Equal(2, counter)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("beams.zip")
                 ' An existing zip is removed so the assertions see only this save.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           ' The name typed into frmWriteZip becomes the entry
                                                           ' beams.S01, found as plain ASCII in the zip bytes.
                                                           CType(f, frmWriteZip).TextBox1.Text = "beams"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     Assert.Contains("beams.S01", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' The file answer comes first, and then frmReadZip's OK. Reading restores
                     ' both cases and opens the update window on B2.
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
                 ' The XML and HTML paths both lie in the work folder.
                 Dim xml = TempFile("beams.xml"), htm = TempFile("beams.htm")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           ' HTML and XSL output are both switched on, so the
                                                           ' HTML file must exist and name B2.
                                                           x.chkHtm.Checked = True
                                                           x.chkXsl.Checked = True
                                                           x.txtHtmPath.Text = htm
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' There is one Record element per case.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Contains("B2", IO.File.ReadAllText(htm))
                     ' Yes answers the question before the file dialog; the file answer then picks
                     ' the exported XML.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("分布荷重-1", u.cboCmqNum0.Text)
                     Assert.Equal("2", u.txtDatf0_1.Text)
                     Assert.Equal("346", u.txtDatf30.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportLeavesNoLoadOfTheRecordBefore()
        OnUi(Sub()
                 Dim xml = TempFile("loads.xml")
                 Using frm As New frmBeam_s
                     frm.Show()
                     Active(frm)
                     ' B1 has loads in panes 1 and 2; B2 has only pane 1.
                     Enter(frm, "B1", "1")
                     frm.cboCmqNum1.SelectedIndex = 5            ' B1 also 分布荷重-1 A 2 m × 3 kN/m² in pane 2
                     frm.txtDatf1_0.Text = "2"
                     frm.txtDatf1_1.Text = "3"
                     frm.mnuWrite.PerformClick()
                     Enter(frm, "B2", "2")
                     frm.cboCmqNum1.SelectedIndex = 0
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     ' B2 has one load: its second row is empty, not B1's 2 m × 3
                     Dim datf1(17), datf2(2, 4), datf3(15), resf(39) As Single
                     Dim dati1(2), dati2(2), dati3(20), opt(4) As Integer
                     Dim names(2) As String, title As String = ""
                     ' Arrays are declared by upper bound, so datf1 holds 18 Singles and datf2 is
                     ' 3×5. beam_s_ref fills them for case 2 and returns 1.
                     Assert.Equal(1, beam_s_ref(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, names, title, 2))
                     Assert.Equal("B2", title.Trim())
                     ' The second pane's kind is 0 and its five values are zero, so nothing of
                     ' B1's 2 m × 3 is carried into B2 on import.
                     Assert.Equal(0, dati1(1))
                     Assert.Equal({0.0F, 0.0F, 0.0F, 0.0F, 0.0F}, Enumerable.Range(0, 5).Select(Function(j) datf2(1, j)).ToArray())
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
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     ' The exported file is damaged inside its second Record before importing.
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         ' The last box says no readable data was found. The two cases already
                         ' held are kept, and B2 stays second.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("B2", get_title(2))
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 Dim pdf = TempFile("beams.pdf")
                 Using frm = WithCases(2)
                     ' The file answer comes first; No declines the question about opening the
                     ' PDF.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 ' The checks run after the form is disposed, on the bytes written: the "%PDF"
                 ' header and the text that PdfText extracts.
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 Dim text = PdfText(pdf)
                 Assert.Contains("B2", text)
                 Assert.Contains("小梁の設計", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintStyleAndPrint()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         ' Toolbar button 3 opens the print preview, answered by Previewed.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Unchecking the first case in frmPrnData leaves
                                                           ' onoff(1) at 0 while onoff(2) stays 1.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Previewed)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         ' Print setup raises one box, answered Ok.
                         Assert.Single(answers.Texts)
                     End Using
                     Dim drawn As Integer = 0
                     ' The handler counts the pages drawn. PreviewPrintController renders to
                     ' memory, so printing sends nothing to a printer.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                     ' pr_data_count is 0 once printing ends.
                     Assert.Equal(0, pr_data_count)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub TwoColumnPagesEndWhenTheSecondColumnIsFull()
        OnUi(Sub()
                 ' Five cases are printed onto a bitmap's Graphics, so no printer is needed.
                 Using frm = WithCases(5), bmp As New Bitmap(400, 400), g = Graphics.FromImage(bmp)
                     Dim style = Registry.CurrentUser.CreateSubKey(KEY_PRINTER)
                     Try
                         ' SectionStyle 1 under KEY_PRINTER asks for two columns; pr_init on a
                         ' 2000×2000 area then gives pr_xn 2.
                         style.SetValue("SectionStyle", 1)       ' two columns where they fit
                         pr_init(g, 2000, 2000)
                         Assert.Equal(2, pr_xn)
                         ' a column takes two records of 16 lines: the third would reach the 4-line foot
                         origin_height = origin_y + 2 * 16 * line_h + 4 * chry + 1
                         ' (a page after the first: no caption above the records)
                         pr_page_count = 2 : pr_data_count = 1 : pr_some_data = 0
                         ' beam_s_180 returns the number of the case that starts the next page,
                         ' and 0 when nothing is left.
                         Assert.Equal(5, beam_s_180(g))          ' 1, 2 left, 3, 4 right; the next page starts with 5
                         Assert.Equal(section_x, cur_x)          ' 4 went under 3, not over 2
                         pr_page_count = 3 : pr_data_count = 5
                         Assert.Equal(0, beam_s_180(g))
                     Finally
                         ' The value is removed even if an assert fails, so later tests print in
                         ' one column. Passing False avoids an error when the value is missing.
                         style.DeleteValue("SectionStyle", False)
                         style.Close()
                     End Try
                 End Using
             End Sub)
    End Sub

    ' ---- start, help and end -------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStaysInForce()
        OnUi(Sub()
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     ' get_user_info refuses the start information as this test sets it up, with
                     ' one box naming the error.
                     Assert.False(get_user_info())
                     Assert.Contains("起動情報に誤りがあります", answers.Texts.Single())
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpWithoutItsFileAndEndAsks()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' With no help file present, both help menus open nothing and raise no box;
                     ' no answers are prepared.
                     frm.mnuContents.PerformClick()          ' no help file here: nothing opens
                     frm.mnuSearch.PerformClick()
                     ' Cancel on the end question keeps the window open.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub EndThatSavesButCancelsTheNameKeepsTheWindow()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' 保存を行わずに終了? No: save first; the name dialog is cancelled: nothing saved, the window stays
                     Using answers As New ModalAnswers(ModalAnswers.No, ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Equal(2, answers.Texts.Count)
                     End Using
                     Assert.True(frm.Visible)
                     ' The cancelled name dialog leaves the single case in memory, so counter is
                     ' still 1.
                     Assert.Equal(1, counter)
                 End Using
             End Sub)
    End Sub
End Class
