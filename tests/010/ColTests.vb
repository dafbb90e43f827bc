''' <summary>
''' 間柱の設計(S) (S02): each job through frmCol_s / frmCol_s0 / frmCol_s2 and the rules they rest on.
''' The known stud column: 4 m, buckling lengths 4 m both ways, N 100 kN, SS400, wind in pane 1
''' 分布荷重-1 A 3 m × w kN/m²: M = 3w·4²/8 = 6w kN·m, Q = 3w·4/2 = 6w kN (moments by the
''' loads, 応力の値 自動計算). F = 235 N/mm² (2.35 t/cm²), E 2050 t/cm², Λ = √(π²E/0.6F) = 119.79.
''' </summary>
Public Class ColTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so SFamily.Start runs on the UI thread before
    ''' every test, and every test body also runs through OnUi.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' Every test writes under the one SFamily.Work folder, so each test uses its own file name to
    ''' keep the others' files apart.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>
    ''' Controls.Find with True also searches nested containers; indexing (0) throws when no control
    ''' has that name, so a renamed box fails the test at that step.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' Results are read from the labels lblResf0, lblResf1 and so on, trimmed; below, 0 and 1 carry
    ''' M and Q, 6 the combined ratio, 7 the end-bolt ratio, 9 the deflection and 10 and 11 the
    ''' slenderness λx and λy.
    ''' </summary>
    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>The known column with load w; the section is BH-346×174×6×9 unless shape is a table kind.</summary>
    Private Shared Sub Enter(frm As Form, title As String, w As String, Optional shape As Integer = 3)
        ' These three boxes get the 4 m of the known column.
        For Each n In {"txtDatf10", "txtDatf11", "txtDatf12"}
            Box(frm, n).Text = "4"
        Next
        ' Sets N to 100 kN.
        Box(frm, "txtDatf15").Text = "100"
        ' With a shape other than 3, the four size boxes keep whatever they held before.
        CType(Box(frm, "cboShape"), ComboBox).SelectedIndex = shape
        If shape = 3 Then
            For i As Integer = 0 To 3
                Box(frm, "txtDatf3" & i).Text = {"346", "174", "6", "9"}(i)
            Next
        End If
        CType(Box(frm, "cboCmqNum0"), ComboBox).SelectedIndex = 5      ' 分布荷重-1
        ' Pane 1 gets width 3 and load w, so w = 1 gives M = 3·1·4²/8 = 6.0 and Q = 6.0, and w = 3
        ' gives 18.0.
        Box(frm, "txtDatf0_0").Text = "3"
        Box(frm, "txtDatf0_1").Text = w
        ' The title is a TextBox on the main form and a ComboBox on the update form; any other
        ' form type fails the cast.
        If TypeOf frm Is frmCol_s Then CType(frm, frmCol_s).txtTitle.Text = title Else CType(frm, frmCol_s0).cboTitle.Text = title
    End Sub

    ''' <summary>A shown frmCol_s with n confirmed cases titled B1..Bn, w = k kN/m².</summary>
    Private Shared Function WithCases(n As Integer) As frmCol_s
        ' Every mnuWrite confirms the current inputs as one more case, so case k has title Bk and
        ' w = k, and counter ends at n; n = 0 returns an empty, shown form.
        Dim frm As New frmCol_s
        frm.Show()
        Active(frm)
        For k As Integer = 1 To n
            Enter(frm, "B" & k, CStr(k))
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    ''' <summary>
    ''' Application.OpenForms keeps its forms in opening order, so Last gives the most recently
    ''' opened update window; it throws if none is open.
    ''' </summary>
    Private Shared Function Update0() As frmCol_s0
        Dim u = Application.OpenForms.OfType(Of frmCol_s0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub StudColumnWithSectionPickedFromTheList()
        OnUi(Sub()
                 Using frm As New frmCol_s
                     frm.Show()
                     Active(frm)
                     ' Shape 0 is a table kind with no member chosen yet, so pressing Calc must
                     ' open frmCol_s2 to pick one.
                     Enter(frm, "C1", "1", 0)                  ' H-細幅, no member yet: the list opens
                     Dim rows As New List(Of String)
                     ' The handler gets the modal dialog, records every row before choosing one,
                     ' and then confirms with OK.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmCol_s2)
                                                           For Each it As ListViewItem In d.lvMembList.Items
                                                               ' The sub-items of a row are joined by "|", so one
                                                               ' string holds the section, its ratio and its
                                                               ' deflection ratio for the comparison below.
                                                               rows.Add(String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text.Trim())))
                                                           Next
                                                           ' Index 10 is the H-346×174×6×9 row that is checked
                                                           ' below.
                                                           d.lvMembList.Items(10).Selected = True
                                                           d.btnOK.PerformClick()
                                                       End Sub)
                         frm.btnCalc.PerformClick()
                         ' Single proves that exactly one modal window appeared, and it carries
                         ' that caption.
                         Assert.Equal("部材の選定: ", answers.Texts.Single())
                     End Using
                     ' the 23 narrow H rows, each rated; the chosen H-346×174×6×9 (A 52.45, Ix 11000,
                     ' Iy 791, Zx 638) reads the same in the list and on the form
                     Assert.Equal(23, rows.Count)
                     ' The list already shows 0.32 and 1/9017, the same ratio and deflection the
                     ' form computes below, so list and form agree.
                     Assert.StartsWith("H- 346 x 174 x 6 x 9|0.32|1/9017", rows(10))
                     Assert.Equal("H - 346 x 174 x 6 x 9", frm.lblSection.Text)
                     ' M = 6, Q = 6 from the load
                     Assert.Equal("6.0", Res(frm, 0))
                     ' Q = 3·1·4/2 = 6 kN.
                     Assert.Equal("6.0", Res(frm, 1))
                     ' ft = F/1.5 = 156; λy = 400/√(791/52.45) = 103.0: ν = 1.5 + 2/3·(103.0/119.79)² = 1.9929,
                     ' fc = (1 − 0.4·0.7393)·235/ν = 83.0
                     Assert.Equal("156", Res(frm, 2))
                     Assert.Equal("83.0", Res(frm, 4))
                     ' λx = 400/√(11000/52.45) = 27.6
                     Assert.Equal("27.6", Res(frm, 10))
                     ' λy uses Iy 791 of the rolled section, against 101.6 for the welded section
                     ' without fillets in the next test.
                     Assert.Equal("103.0", Res(frm, 11))
                     ' N/(A·fc) = 10 t / 52.45 / 0.8304 = 0.2296, plus σb/fb = 0.0867: 0.32
                     Assert.Equal("0.32", Res(frm, 6))
                     ' δ = 5·3·4⁴/384 = 10 kN·m³ = 10⁶ t·cm³ / (2050·11000) = 0.0443 cm, 400/0.0443 = 9017
                     Assert.Equal("0.4", Res(frm, 8))
                     ' 400 cm over δ 0.0443 cm gives 9017, rounded down.
                     Assert.Equal("1/9017", Res(frm, 9))
                     ' no end-bolt check asked for
                     Assert.Equal("", Res(frm, 7))
                     ' Only after the box is ticked and Calc is pressed again does result 7 get a
                     ' value.
                     frm.chkZakutsu.Checked = True
                     frm.btnCalc.PerformClick()
                     ' the end bolts take N and Q: √(100² + 6²) = 100.2 kN on Int(100.2/47.12) + 1 = 3 F10T M20
                     ' (314.16 mm² × 150 N/mm² = 47.12 kN each): 100.2 / 141.4 = 0.71
                     Assert.Equal("0.71", Res(frm, 7))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub StressesGivenDirectlyAndBuiltUpMembers()
        OnUi(Sub()
                 Using frm As New frmCol_s
                     frm.Show()
                     Enter(frm, "direct", "1")
                     ' The direct-stress boxes stay disabled until chkStress is ticked.
                     Assert.False(frm.txtDatf13.Enabled)
                     frm.chkStress.Checked = True
                     Assert.True(frm.txtDatf13.Enabled)
                     ' The load in pane 1 is still set and would give 6.0, so 25 and 15 coming
                     ' back prove that the typed values replace the loads.
                     frm.txtDatf13.Text = "25"
                     frm.txtDatf14.Text = "15"
                     frm.btnCalc.PerformClick()
                     Assert.Equal("25", Res(frm, 0))
                     Assert.Equal("15", Res(frm, 1))
                     ' BH-346×174×6×9 without fillets: Iy = (2·0.9·17.4³ + 32.8·0.6³)/12 = 790.8, A 51.0:
                     ' λy = 400/√(790.8/51.0) = 101.6
                     Assert.Equal("101.6", Res(frm, 11))
                     ' l1 and t belong to the built-up members only
                     Assert.False(frm.txtSvf13.Enabled)
                     ' Index 8 enables both l1/t and the member list link, because this kind is
                     ' built up and taken from the table.
                     frm.cboShape.SelectedIndex = 8                ' 2[
                     Assert.True(frm.txtSvf13.Enabled)
                     Assert.True(frm.LinkMembShow.Enabled)
                     ' Index 12 has its sizes typed in, so the list link is off and the section
                     ' label shows the pattern of the sizes.
                     frm.cboShape.SelectedIndex = 12               ' □: sizes typed in
                     Assert.False(frm.LinkMembShow.Enabled)
                     Assert.Equal("せい x 幅 x 板厚 x ｒ", frm.lblSection.Text)
                 End Using
             End Sub)
    End Sub

    ' N −100 kN (tension) with the load about the weak axis: BH-346×174×6×9 without fillets,
    ' Zy = 790.8/8.7 = 90.90, A 51.0; M = 6 kN·m = 60 t·cm: 60/90.90/1.5667 = 0.42 (Zx 616.1
    ' would give 0.06); N 10 t/51.0/1.5667 = 0.13, sum 0.55.
    <Fact>
    Public Sub TensionWithWeakAxisBendingUsesZy()
        OnUi(Sub()
                 Using frm As New frmCol_s
                     frm.Show()
                     Enter(frm, "tension", "1")
                     ' A negative N is tension, so the tension allowable ft is used, 2.35/1.5 =
                     ' 1.5667 t/cm², instead of the buckling fc.
                     frm.txtDatf15.Text = "-100"
                     ' Index 1 puts the load about the weak axis, so result 5 uses Zy.
                     frm.cboSupport.SelectedIndex = 1             ' 弱軸
                     frm.btnCalc.PerformClick()
                     Assert.Equal("6.0", Res(frm, 0))
                     Assert.Equal("0.42", Res(frm, 5))
                     ' Result 6 is the sum of the N and M ratios: 0.13 + 0.42 = 0.55.
                     Assert.Equal("0.55", Res(frm, 6))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row gives shape, length, material index, first size and a fragment of the refusal: an
    ''' empty length, material 6 on shape 3 (allowed only for square tubes, as its message says), an
    ''' empty first size, and shape 13 with size 10 (rejected for its diameter).
    ''' </summary>
    <Theory>
    <InlineData(3, "", 0, "346", "部材長")>
    <InlineData(3, "4", 6, "346", "角形鋼管にしか")>
    <InlineData(3, "4", 0, "", "部材サイズ")>
    <InlineData(13, "4", 0, "10", "直径")>
    Public Sub InputErrorsAreRefused(shape As Integer, length As String, mat As Integer, first As String, message As String)
        OnUi(Sub()
                 Using frm As New frmCol_s
                     frm.Show()
                     Enter(frm, "err", "2")
                     frm.cboShape.SelectedIndex = shape
                     frm.txtDatf10.Text = length
                     frm.cboSteelMat.SelectedIndex = mat
                     frm.txtDatf30.Text = first
                     ' Ok dismisses the refusal, and Single proves that only one message appeared.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains(message, answers.Texts.Single())
                     End Using
                     ' A refused input leaves result 0 empty, so nothing was calculated.
                     Assert.Equal("", Res(frm, 0))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OverviewPicksALoadIntoAnEmptyPane()
        OnUi(Sub()
                 ' The overview window is shared through Beam_s; Close at the end of this test
                 ' disposes it, so it is created again if an earlier run closed it.
                 If Beam_s.frmOverView.IsDisposed Then Beam_s.frmOverView = New frmCmqShow
                 Using frm As New frmCol_s
                     frm.Show()
                     Active(frm)
                     ClickLink(frm.LinkCmqShow)
                     Assert.True(Beam_s.frmOverView.Visible)
                     Dim pics = Beam_s.frmOverView.Controls.OfType(Of PictureBox)().ToList()
                     ' OnClick is protected, so reflection raises Click just as a user would: the
                     ' first picture picks a load kind, and the click on picCmq1 drops it into
                     ' empty pane 1 as 集中荷重-1 with input P1.
                     GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pics(0), {EventArgs.Empty})
                     GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.picCmq1, {EventArgs.Empty})
                     Assert.Equal("集中荷重-1", frm.cboCmqNum1.Text)
                     Assert.Equal("P1", frm.lblInp11_0.Text)
                     ' A second drop into the now-filled pane is refused with the delete-first
                     ' message (Ok); choosing index 0 then asks, and No keeps the load, so the
                     ' index stays 1.
                     Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.No)
                         GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.picCmq1, {EventArgs.Empty})
                         frm.cboCmqNum1.SelectedIndex = 0
                         Assert.Contains("削除した後に", answers.Texts(0))
                         Assert.Equal(2, answers.Texts.Count)
                     End Using
                     Assert.Equal(1, frm.cboCmqNum1.SelectedIndex)
                     Beam_s.frmOverView.Close()
                     ' Closing the overview clears the picked load to -1.
                     Assert.Equal(-1, cmq_sel)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OptionsDialogOpens()
        OnUi(Sub()
                 Using frm As New frmCol_s
                     frm.Show()
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' radFb0 with OK sets new_fb to 0; mnuNew, with no
                                                           ' case written, asks nothing and brings new_fb back
                                                           ' to 1.
                                                           CType(f, frmMatJis).radFb0.Checked = True
                                                           CType(f, frmMatJis).btnOk.PerformClick()
                                                       End Sub)
                         ' The form is activated before the menu, as in the other tests that open
                         ' a modal dialog from a menu.
                         Active(frm) : frm.mnuJIS.PerformClick()
                         Assert.Equal("オプション: ", answers.Texts.Single())
                     End Using
                     Assert.Equal(0, new_fb)
                     frm.mnuNew.PerformClick()
                     Assert.Equal(1, new_fb)
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     Assert.Equal(3, counter)
                     Assert.Equal("3", frm.lblCount.Text)
                     ' Writing a case clears the form, so the title is empty after three writes.
                     Assert.Equal("", frm.txtTitle.Text)
                     ' Tool 4 copies the last case B3 back into the form: title, w 3 and its first
                     ' size.
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("B3", frm.txtTitle.Text)
                     Assert.Equal("3", frm.txtDatf0_1.Text)
                     Assert.Equal("346", frm.txtDatf30.Text)
                     ' mnuCopy2 copies a chosen case, here index 0, so B1.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("B1", frm.txtTitle.Text)
                     ' Moving index 2 (B3) up reorders the cases to B1, B3, B2, so mnuCopy1, which
                     ' copies the last case, now gives B2 and proves the sort was stored.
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
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           ' BeginInvoke defers OK until the handler returns
                                                           ' and the dialog's loop runs; the Yes that follows
                                                           ' confirms the delete of B1, so counter goes from 3
                                                           ' to 2.
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "B4", "4")
                     ' The toolbar's 確定 writes B4 just like mnuWrite, so counter is back at 3.
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     ' The 更新 button opens the update window, which Update0 then finds.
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
                     ' The update window opens on the last case, and the label shows position /
                     ' count.
                     Assert.Equal("B3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     ' w 3: 3 m × 3 kN/m² = 9 kN/m over 4 m: M = 9·4²/8 = 18 kN·m
                     Assert.Equal("18.0", Res(u, 0))
                     u.mnuBefore.PerformClick()
                     Assert.Equal("B2", u.cboTitle.Text)
                     ' Toolbar button 1 and mnuBefore both step back one case; button 2 steps
                     ' forward.
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("B1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("B2", u.cboTitle.Text)
                     ' Raising OnDropDown makes the next pick count as made through the opened
                     ' list, unlike the arrow-key pick tested further down.
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("B1", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored case
                     u.txtDatf0_1.Text = "20"
                     u.btnCalc.PerformClick()
                     Assert.Equal("120.0", Res(u, 0))         ' 60 kN/m: 60·16/8
                     ' Going away and back shows that the stored case B1 now holds 20.
                     u.mnuNext.PerformClick()
                     u.mnuBefore.PerformClick()
                     Assert.Equal("20", u.txtDatf0_1.Text)
                     ' 99 is typed but not calculated, and mnuReturn rereads the stored 20.
                     u.txtDatf0_1.Text = "99"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("20", u.txtDatf0_1.Text)
                     ' After Yes erases B1, B2 becomes case 1 of 2 and is shown.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("B2", u.cboTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' A wheel step of 120 on the title box brings up exactly one message,
                         ' answered Ok.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     ' Tool 0 of the update window adds a case by going back to the main form.
                     PressTool(u.ToolBar2, 0)                ' add: back to the main form
                 End Using
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' The only case is erased, leaving counter at 0; the next write must then be
                     ' the case the update window shows, not a stale or empty one.
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     Enter(frm, "B9", "7")
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("B9", Update0().cboTitle.Text)
                     Assert.Equal("7", Update0().txtDatf0_1.Text)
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
                     ' Setting SelectedIndex without OnDropDown acts like arrow keys; going from
                     ' B3 to B1 and back must not write the box text over the stored title of any
                     ' case it leaves.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("B3", u.cboTitle.Text)
                     Assert.Equal("B3", get_title(3))
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTripThroughTheUpdateWindow()
        OnUi(Sub()
                 Dim file = TempFile("round.S02")
                 Using frm = WithCases(2)
                     ' FileName answers the save dialog with this path.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     ' A 5-byte header holds Int16 count 2, Int16 layout code 2902 and one flag
                     ' byte, 11 = 1 + 10·1, so both new_jis and unit_si are 1; 2·287-byte records
                     ' follow.
                     Dim b = IO.File.ReadAllBytes(file)
                     ' count, 2900 + job 2 (write_data's layout 2, saved with USER_SHAPE_PRI as 024 does), flag
                     ' new_jis + 10·unit_si, then the 287-byte records (002 PCol_s)
                     Assert.Equal(5 + 2 * 287, b.Length)
                     Assert.Equal(2S, BitConverter.ToInt16(b, 0))
                     Assert.Equal(2902S, BitConverter.ToInt16(b, 2))
                     Assert.Equal(11, CInt(b(4)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' mnuNew with cases asks first, and Yes drops them all.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Opening through the toolbar lands in the update window on the last
                         ' case, B2, with w 2 and M = 6·2 = 12.0.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Dim u = Update0()
                     Assert.Equal(2, counter)
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("2", u.txtDatf0_1.Text)
                     Assert.Equal("分布荷重-1", u.cboCmqNum0.Text)
                     Assert.Equal("12.0", Res(u, 0))
                     ' the update window edits and saves the file it came from
                     u.txtDatf0_1.Text = "3"
                     u.btnCalc.PerformClick()
                     ' The file is deleted, so 上書き保存 has to write it anew; t_count 0 then shows no
                     ' unsaved change is left, while the 終了 test expects it above zero with an
                     ' unsaved case.
                     IO.File.Delete(file)
                     PressTool(u.ToolBar1, 1)                ' 上書き保存 of the update window
                     Assert.Equal(0, t_count)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Reopening shows 3, so the saved file holds the edit.
                         u.mnuOpen.PerformClick()
                     End Using
                     Assert.Equal("3", Update0().txtDatf0_1.Text)
                     ' the previous version's layout (2610: 048's converter writes 010's 287-byte records under it) over
                     ' the same file: reopened, B2 has its title, inputs and member and recalculates as before
                     Dim ratio As String = Res(u, 6)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file), ModalAnswers.Yes)
                         ' Yes answers the question that follows the file name; the header code
                         ' becomes 2610 while the length stays 5 + 574 = 579 bytes.
                         u.mnuNameOld.PerformClick()
                     End Using
                     Assert.Equal(2610S, BitConverter.ToInt16(IO.File.ReadAllBytes(file), 2))
                     Assert.Equal(5 + 2 * 287, IO.File.ReadAllBytes(file).Length)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         u.mnuOpen.PerformClick()
                     End Using
                     u = Update0()
                     ' Both titles survive the rewrite in their order.
                     Assert.Equal({"B1", "B2"}, u.cboTitle.Items.Cast(Of String)())
                     Assert.Equal("3", u.txtDatf0_1.Text)
                     u.btnCalc.PerformClick()
                     ' NotEqual keeps two empty results from passing the comparison.
                     Assert.NotEqual("", ratio) : Assert.Equal(ratio, Res(u, 6))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("cols.zip")
                 ' A leftover archive is removed, so an old file can't satisfy the entry-name
                 ' check.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     ' The answers are used in order: the path for the save dialog, then the name
                     ' "cols" in frmWriteZip, which becomes the entry cols.S02.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           CType(f, frmWriteZip).TextBox1.Text = "cols"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' ZIP headers store entry names as plain bytes, so the name can be found in
                     ' the ASCII text of the archive.
                     Assert.Contains("cols.S02", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' frmReadZip is confirmed as it opens, and the two cases arrive in the update
                     ' window.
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
                 Dim xml = TempFile("cols.xml"), htm = TempFile("cols.htm")
                 Using frm = WithCases(2)
                     ' The export dialog gets the XML path, HTML with XSL and the HTML path before
                     ' OK.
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
                     ' Each case is written as one Record element.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Contains("B2", IO.File.ReadAllText(htm))
                     ' Yes to the question comes first, then the XML path; the imported B2 shows
                     ' its load kind, w 2 and first size 346.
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

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.chkHtm.Checked = False
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     ' The exported file is made to break inside its second Record.
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         ' The last message says there is no readable data, and the two written
                         ' cases remain with their titles.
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
                 Dim pdf = TempFile("cols.pdf")
                 Using frm = WithCases(2)
                     ' The path goes to the save dialog, and No declines opening the PDF
                     ' afterwards.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 ' Every PDF file begins with the %PDF header.
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 ' The extracted text must hold both the case title and the sheet heading.
                 Dim text = PdfText(pdf)
                 Assert.Contains("B2", text)
                 Assert.Contains("間柱の設計", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintStyleAndPrint()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         ' Tool 3 is the print preview, answered by Previewed.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' The first case is unticked before the preview, so
                                                           ' onoff(1) becomes 0 and onoff(2) stays 1.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Previewed)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     ' Print setup shows one dialog, answered Ok.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Dim drawn As Integer = 0
                     ' PreviewPrintController renders the pages in memory instead of sending them
                     ' to a printer, and the handler counts them.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                     ' The plain print leaves pr_data_count at 0.
                     Assert.Equal(0, pr_data_count)
                 End Using
             End Sub)
    End Sub

    ' 応力は直接入力 with a load still set in pane 1: the sheet says the stresses were typed in.
    <Fact>
    Public Sub PrintNotesStressesGivenDirectly()
        OnUi(Sub()
                 Dim pdf = TempFile("direct.pdf")
                 ' WithCases(0) gives an empty shown form; D1 is written with direct stresses
                 ' while the load stays in pane 1.
                 Using frm = WithCases(0)
                     Enter(frm, "D1", "1")
                     frm.chkStress.Checked = True
                     frm.txtDatf13.Text = "25"
                     frm.txtDatf14.Text = "15"
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                     End Using
                 End Using
                 Assert.Contains("応力は直接入力による", PdfText(pdf))
             End Sub)
    End Sub

    ' The selection ends with the case that fills the first page; the unselected one after it
    ' must not start a second, empty page.
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoEmptyPage()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     Dim drawn As Integer = 0
                     ' One print runs first, and pr_xn · pr_yn is read only after it.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Dim full = pr_xn * pr_yn                           ' cases on one page
                     ' 1 + full cases exist after this; for example with pr_xn 2 and pr_yn 3, full
                     ' is 6, there are 7 cases, and the first 6 fill one page.
                     For k As Integer = 1 To full
                         Enter(frm, "K" & k, "1")
                         frm.mnuWrite.PerformClick()
                     Next
                     drawn = 0
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Index full is the last case, so it is the only one
                                                           ' left unticked.
                                                           d.lstTitle.SetItemChecked(full, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     ' Exactly one page is expected, without an empty one for the unticked case.
                     Assert.Equal(1, drawn)
                 End Using
             End Sub)
    End Sub

    ' ---- start, help and end -------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStaysInForce()
        OnUi(Sub()
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     ' In this setup get_user_info returns False, and its single message says the
                     ' start information is wrong.
                     Assert.False(get_user_info())
                     Assert.Contains("起動情報に誤りがあります", answers.Texts.Single())
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpWithoutItsFileAndEndAsks()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' With no help file neither menu opens anything, and the test goes on.
                     frm.mnuContents.PerformClick()          ' no help file here: nothing opens
                     frm.mnuSearch.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Cancel on the question about ending without saving keeps the window
                         ' shown.
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' 終了 with an unsaved case, answered "save first" (No) and then cancelling the Save As dialog:
    ''' nothing is saved, so the window stays open with its case.
    ''' </summary>
    <Fact>
    Public Sub EndWhoseSaveAsIsCancelledStaysOpen()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' Clearing the name and path makes saving go through the Save As dialog.
                     cur_name = "" : cur_path = ""             ' never saved
                     Assert.True(t_count > 0)
                     ' No chooses to save first, Cancel closes the Save As dialog, and exactly
                     ' these two dialogs appear.
                     Using answers As New ModalAnswers(ModalAnswers.No, ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Equal(2, answers.Texts.Count)
                     End Using
                     Assert.False(frm.IsDisposed)
                     Assert.True(frm.Visible)
                     Assert.Equal(1, counter)
                     ' t_count is shared state that other tests read, so it is cleared before the
                     ' form is disposed.
                     t_count = 0
                 End Using
             End Sub)
    End Sub
End Class
