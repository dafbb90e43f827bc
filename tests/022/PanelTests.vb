''' <summary>
''' 柱梁耐力比 (S14): each job through frmPanel_s / frmPanel_s0 and the rules they rest on. The
''' known joint: H-400×200×8×13 (r 0, SS400, F 235) on both sides (右側は左側と同じ), □-300×300×12
''' (r 0, STKR400, F 235) below and above (下側の柱と同じ), NL/NE 500/300 kN below and 400/200 kN
''' above, limit 1.5.
''' Beam: Zp = B·tf·(H − tf) + (H − 2tf)²·tw/4 = 20·1.3·38.7 + 37.4²·0.8/4 = 1285.95 cm³,
''' Mp = 23.5·1285.95 = 302.2 kN·m.
''' Column: Zp = 30·30²/4 − 27.6³/4 = 1493.86 cm³, 23.5·Zp = 351.06 kN·m; Ny = 23.5·138.24 = 3248.6 kN.
''' Below n = 800/3248.6 = 0.2463: (1 − 1.333n²)·351.06 = 322.7; above n = 0.1847: 335.1.
''' Ratio (322.7 + 335.1) / (2·302.2) = 657.8 / 604.4 = 1.09.
''' </summary>
Public Class PanelTests
    ''' <summary>
    ''' Each instance of the class runs SFamily.Start on the UI thread before its test body, so
    ''' every test begins from whatever shared state that start leaves, including the work folder
    ''' used by TempFile.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' Every file a test writes lands in the one SFamily.Work folder, so tests that reuse a name
    ''' delete or overwrite the earlier file rather than stack copies.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>
    ''' Searches the whole control tree, child containers included, and takes the first match, so a
    ''' renamed control fails here with an index error before any assertion runs.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' Fills the known joint from the class summary. In f1, index 0 is NL below, then NE below, NL
    ''' above, NE above and the limit. In f2 the left beam takes 0–4, the right beam 5–9, the lower
    ''' column 10–13 and the upper column 14–17. The right beam and the upper column stay blank
    ''' because chkSameBeam and chkSameCol copy them. Only the two panel forms are handled: any
    ''' other form fails at the CType on the title.
    ''' </summary>
    Private Shared Sub Enter(frm As Form, title As String, Optional nl As String = "500")
        Dim f1() As String = {nl, "300", "400", "200", "1.5"}
        Dim f2() As String = {"400", "200", "8", "13", "", "", "", "", "", "", "300", "300", "12", "", "", "", "", ""}
        CType(Box(frm, "chkLeft"), CheckBox).Checked = True
        CType(Box(frm, "chkRight"), CheckBox).Checked = True
        CType(Box(frm, "chkSameBeam"), CheckBox).Checked = True
        CType(Box(frm, "chkSameCol"), CheckBox).Checked = True
        For i As Integer = 0 To 4
            Box(frm, "txtDatf1" & i).Text = f1(i)
        Next
        For i As Integer = 0 To 17
            Box(frm, "txtDatf2" & i).Text = f2(i)
        Next
        If TypeOf frm Is frmPanel_s Then CType(frm, frmPanel_s).txtTitle.Text = title Else CType(frm, frmPanel_s0).cboTitle.Text = title
    End Sub

    ''' <summary>
    ''' Result labels lblResf0..6 hold, in order, the left beam Mp, the right beam Mp, the beam sum,
    ''' the lower column, the upper column, the column sum and the ratio, as the known joint's seven
    ''' values show.
    ''' </summary>
    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>A shown frmPanel_s with n confirmed cases titled J1..Jn (NL below 400 + 100·k).</summary>
    Private Shared Function WithCases(n As Integer) As frmPanel_s
        Dim frm As New frmPanel_s
        frm.Show()
        ' the work file is named by job and second: one left by a test of the same second is not this start's
        IO.File.Delete(FilWrk)
        ' The writes go through the form's own menu, so the form is made active first, as the
        ' tests also do before menus that open a modal window.
        Active(frm)
        ' Case k gets 400 + 100·k kN as its NL below: J1 = 500, which is exactly the known joint,
        ' J2 = 600 and J3 = 700. Later tests check these numbers to tell the cases apart.
        For i As Integer = 1 To n
            Enter(frm, "J" & i, CStr(400 + 100 * i))
            ' Each write adds one case to the shared counter and clears the title, while the limit
            ' stays in place for the next entry.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    ''' <summary>
    ''' The update window is not returned by any menu call, so it is looked up among the open forms.
    ''' It exists only after mnuUpdate, the 更新 tool button or an open or import has shown it;
    ''' otherwise Last throws.
    ''' </summary>
    Private Shared Function Update0() As frmPanel_s0
        Dim u = Application.OpenForms.OfType(Of frmPanel_s0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub CheckOfKnownJointShowsItsResults()
        ' Rounded results of the known joint are 302 + 302 = 604 for the beams, 323 + 335 = 658
        ' for the columns, and a ratio of 1.09. At the 1.5 limit the ratio shows red; after the
        ' limit drops to 1, 1.09 is above it and the ratio turns black. btnCalc and mnuCalc both
        ' run the same check.
        OnUi(Sub()
                 Using frm As New frmPanel_s
                     frm.Show()
                     Enter(frm, "known")
                     frm.btnCalc.PerformClick()
                     Assert.Equal({"302", "302", "604", "323", "335", "658", "1.09"}, Enumerable.Range(0, 7).Select(Function(i) Res(frm, i)).ToArray())
                     Assert.Equal(Color.Red, frm.lblResf6.ForeColor)      ' 1.09 is not above 1.5
                     frm.txtDatf14.Text = "1"
                     frm.mnuCalc.PerformClick()
                     Assert.Equal(Color.Black, frm.lblResf6.ForeColor)
                 End Using
             End Sub)
    End Sub

    ''' <summary>The column's strength under its axial force n = N/Ny (Ny 3248.6 kN at F 235):
    ''' 800 kN: 322.7 as above; 2300 kN: n 0.708 > 0.5, 1.333·(1 − n)·351.06 = 136.6; 4000 kN: n > 1,
    ''' none; tension keeps 351.06; BCP325 (F 325, added by stl_def_add): 32.5·1493.86 = 485.5.</summary>
    <Theory>
    <InlineData(800, 0, 322.68)>
    <InlineData(2300, 0, 136.65)>
    <InlineData(4000, 0, 0)>
    <InlineData(-500, 0, 351.06)>
    <InlineData(-500, 7, 485.5)>
    Public Sub ColumnStrengthFollowsItsAxialForce(n As Single, mat As Integer, mu As Double)
        ' panel_s_150 is called directly, without a form. ext_def comes first so that the material
        ' index in dati(1) can be resolved, including index 7.
        OnUi(Sub()
                 ext_def()
                 Dim datf1(Dn) As Single, datf2(17) As Single, dati(Sn) As Integer, resf(Rn) As Single, resi(Sn) As Integer
                 ' Only the left beam and the lower column are switched on, so the ratio in
                 ' resf(4) is one column's strength over one beam's Mp: 322.68 / 302.2 = 1.07 for
                 ' 800 kN.
                 Dim opt() As Integer = {1, 0, 1, 0, 0, 0}
                 ' NE below stays 0, so n alone is the axial force: −500 is tension and keeps the
                 ' full 351.06.
                 datf1(0) = n : datf1(4) = 1.5
                 ' The left beam is H-400×200×8×13 with r 0 in slots 0–4; the lower column below
                 ' goes into 10–13, and both members are those of the class summary.
                 Array.Copy(New Single() {400, 200, 8, 13, 0}, datf2, 5)
                 Array.Copy(New Single() {300, 300, 12, 0}, 0, datf2, 10, 4)
                 ' dati(1) picks the column's material: 0 gives F 235, and 7 gives the F 325 steel
                 ' of the last data row.
                 dati(1) = mat
                 ' A return of 1 means the check ran. The beam Mp must not change with the
                 ' column's axial force or material.
                 Assert.Equal(1, panel_s_150(datf1, datf2, dati, opt, resf, resi))
                 Assert.Equal(302.2, resf(0), 1)
                 ' resf(2) is the lower column's reduced strength; at 4000 kN n exceeds 1, so both
                 ' it and the ratio are 0.
                 Assert.Equal(mu, resf(2), 1)
                 Assert.Equal(CSng(mu / 302.2), resf(4), 2)
             End Sub)
    End Sub

    ''' <summary>
    ''' Each wrong input must raise exactly one message box, which is answered OK, and must leave
    ''' the results blank. The cases are both beams off, the upper column unsized once it no longer
    ''' copies the lower one, and a limit of 0.
    ''' </summary>
    <Theory>
    <InlineData(0, "少なくとも一つの梁が必要です")>
    <InlineData(1, "部材サイズ")>
    <InlineData(2, "耐力比の限界値")>
    Public Sub WrongInputIsRefused(wrong As Integer, message As String)
        OnUi(Sub()
                 Using frm As New frmPanel_s
                     frm.Show()
                     Enter(frm, "wrong")
                     Select Case wrong
                         Case 0 : frm.chkLeft.Checked = False : frm.chkRight.Checked = False
                         Case 1 : frm.chkSameCol.Checked = False       ' the upper column has no size
                         Case 2 : frm.txtDatf14.Text = "0"
                     End Select
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuCalc.PerformClick()
                         Assert.Contains(message, answers.Texts.Single())
                     End Using
                     ' A refused check writes no result at all, so even the left beam's Mp label
                     ' stays empty.
                     Assert.Equal("", Res(frm, 0))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub InputRulesFollowTheBeamsAndColumns()
        ' Two rules are checked here: a "same" box disables the inputs of the member it copies,
        ' and switching the left beam off also disables the right beam while that beam still
        ' copies the left one.
        OnUi(Sub()
                 Using frm As New frmPanel_s
                     frm.Show()
                     Enter(frm, "rules")
                     Assert.False(frm.txtDatf25.Enabled)                 ' same beam: the right one follows
                     Assert.False(frm.txtDatf214.Enabled)                ' same column
                     frm.chkSameCol.Checked = False
                     Assert.True(frm.txtDatf214.Enabled)
                     frm.chkSameCol.Checked = True
                     frm.chkLeft.Checked = False
                     Assert.False(frm.txtDatf20.Enabled)
                     Assert.False(frm.txtDatf25.Enabled)
                     ' the right beam copies the left one even when that is off: it has no size then
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains("部材サイズ", answers.Texts.Single())
                     End Using
                     ' Once the right beam no longer copies the left one, it takes its own size
                     ' and becomes the only beam.
                     frm.chkSameBeam.Checked = False
                     Assert.True(frm.txtDatf25.Enabled)
                     For i As Integer = 0 To 3
                         Box(frm, "txtDatf2" & (5 + i)).Text = {"400", "200", "8", "13"}(i)
                     Next
                     ' the right beam alone: 657.8 / 302.2 = 2.18
                     frm.btnCalc.PerformClick()
                     ' The left beam is off, so its Mp label stays empty; the right beam alone
                     ' gives 302.
                     Assert.Equal("", Res(frm, 0))
                     Assert.Equal("302", Res(frm, 1))
                     Assert.Equal("2.18", Res(frm, 6))
                     ' 2.18 is above the 1.5 limit, so the ratio is black, matching the colour
                     ' rule seen with the known joint.
                     Assert.Equal(Color.Black, frm.lblResf6.ForeColor)
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        ' The order of steps matters here. The sort moves J3 above J2, so the later "copy last"
        ' picks J2 rather than J3; the delete then removes J1.
        OnUi(Sub()
                 Using frm = WithCases(3)
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     Assert.Equal("1.5", frm.txtDatf14.Text)             ' the limit stays for the next case
                     ' Tool button 4 copies the last written case back into the form: J3, with NL
                     ' 700.
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("J3", frm.txtTitle.Text)
                     Assert.Equal("700", frm.txtDatf10.Text)
                     ' mnuCopy2 asks for a case by list position; position 0 is J1.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("J1", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           ' Moving position 2 (J3) up leaves the order J1, J3,
                                                           ' J2.
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     ' After the sort the last case is J2, so mnuCopy1 fills in J2.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("J2", frm.txtTitle.Text)
                     ' J1 is ticked. OK is posted with BeginInvoke so that it runs from the
                     ' dialog's own loop after this handler returns, and the following yes/no box
                     ' is answered Yes.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     ' Deleting J1 leaves two cases, and the count label follows the shared
                     ' counter.
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "J4")
                     ' Tool button 0 of ToolBar2 writes the case just as mnuWrite does, bringing
                     ' the count back to three.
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
                 ' The update window opens on the last case, shows its position as "k / n", and
                 ' keeps the same-beam rule. Back and forward work both from the menu and from
                 ' ToolBar2 buttons 1 and 2.
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("J3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     Assert.False(u.txtDatf25.Enabled)
                     u.mnuBefore.PerformClick()
                     Assert.Equal("J2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("J1", u.cboTitle.Text)
                     Assert.Equal("323", Res(u, 3))          ' J1 is the known joint
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("J2", u.cboTitle.Text)
                     u.mnuNext.PerformClick()
                     ' Setting SelectedIndex jumps straight to a case, here J1.
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("J1", u.cboTitle.Text)
                     ' an edit is recalculated and kept: 2000 + 300 kN below gives 136.6 (see the theory)
                     u.txtDatf10.Text = "2000"
                     u.btnCalc.PerformClick()
                     Assert.Equal("137", Res(u, 3))
                     ' The title is changed after the calculation, so mnuReturn shows the stored
                     ' case again: the title is back to J1 while the NL of 2000 kept by btnCalc
                     ' remains.
                     u.cboTitle.Text = "edited"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("J1", u.cboTitle.Text)
                     Assert.Equal("2000", u.txtDatf10.Text)
                     ' Erasing J1 after a Yes leaves two cases and moves the window to J2, now "1
                     ' / 2".
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("J2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 0)                ' add: back to the main form
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected, so a wheel notch (delta 120) over the title
                         ' list is sent through reflection. Exactly one message box must follow,
                         ' and it is answered OK.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     ' Closing only hides the update window; the main form and its cases stay.
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ' A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' The window goes from J3 to J1 and back to J3 by index, with no dropdown
                     ' opened; position 2 must still read J3.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("J3", u.cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' Erasing the only case, then writing a new one: the update window opens on the new case.
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 ' Erasing the only case leaves the counter at 0. The new case must then show in
                 ' the update window, not an emptied view of the erased one.
                 Using frm = WithCases(1)
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' The update window was the last one active, so the main form is activated
                     ' again before typing into it.
                     Active(frm)
                     Enter(frm, "J9", "900")
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("J9", Update0().cboTitle.Text)
                     Assert.Equal("900", Update0().txtDatf10.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        OnUi(Sub()
                 ' Every size and count here follows from two written cases; J1 carries NL 500 and
                 ' J2 NL 600.
                 Dim file = TempFile("round.S14")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     ' count, data_id 2700 + job 14, flag new_jis + 10·unit_si, then the 239-byte records
                     ' (title 51, datf1 10·4, datf2 18·4, resf 10·4, dati, opt, resi 3·6·2)
                     Assert.Equal(5 + 2 * 239, b.Length)
                     Assert.Equal(2S, BitConverter.ToInt16(b, 0))
                     Assert.Equal(2714S, BitConverter.ToInt16(b, 2))
                     ' A flag of 11 means new_jis = 1 and unit_si = 1 under the layout in the
                     ' comment above.
                     Assert.Equal(11, CInt(b(4)))
                     ' The title field starts at byte 5, and J1's text is followed there by a
                     ' backslash.
                     Assert.Equal("J1\", Text.Encoding.ASCII.GetString(b, 5, 3))
                     ' datf1(0) sits just past the 51-byte title, at byte 56, and holds J1's 500.
                     Assert.Equal(500.0F, BitConverter.ToSingle(b, 5 + 51))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' mnuNew with Yes drops every case, so the later count of 2 can only come
                         ' from the file.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Opening the file shows the update window on the last case read, J2 with
                         ' NL 600.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("J2", Update0().cboTitle.Text)
                     Assert.Equal("600", Update0().txtDatf10.Text)
                     ' The file is deleted first so that it can only come back through the
                     ' overwrite-save button, which asks for no name because the Save As above set
                     ' one.
                     IO.File.Delete(file)
                     PressTool(frm.ToolBar1, 1)              ' 上書き保存
                     Assert.True(IO.File.Exists(file))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatIsTheConvertersLayoutAndOpens()
        OnUi(Sub()
                 ' The old layout has the same length as the new one and differs in the data_id,
                 ' so only the id is compared.
                 Dim file = TempFile("old.S14")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuNameOld.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     Assert.Equal(5 + 2 * 239, b.Length)
                     Assert.Equal(2610S, BitConverter.ToInt16(b, 2))
                     ' The counter is cleared by hand instead of through mnuNew, which avoids its
                     ' confirmation; the two cases must then come from the file.
                     counter = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuOpen.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("J2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("joints.zip")
                 ' Any archive left by an earlier run is removed, so the name check reads only
                 ' this save.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           CType(f, frmWriteZip).TextBox1.Text = "joints"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' The name typed as "joints" must appear as the entry joints.S14; entry names
                     ' are stored as plain bytes in the archive, so a raw read finds it.
                     Assert.Contains("joints.S14", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' The read dialog is confirmed as it opens; after mnuNew, both cases must
                     ' come from the archive.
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
                 ' Both the XML and, with its stylesheet option, the HTML export are written; the
                 ' XML is then read back in.
                 Dim xml = TempFile("joints.xml"), htm = TempFile("joints.htm")
                 Using frm = WithCases(2)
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
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     ' The first record is J1, the known joint, whose column sum is 322.7 + 335.1
                     ' = 658.
                     Assert.Equal("658", doc.GetElementsByTagName("柱の耐力")(0).InnerText)
                     Assert.Contains("J2", IO.File.ReadAllText(htm))
                     ' The first box is answered Yes and the file dialog gets the XML path.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("J2", u.cboTitle.Text)
                     ' Besides J2's NL of 600, the copied members must come back as well: the
                     ' right beam's H of 400 and the upper column's tw of 12.
                     Assert.Equal("600", u.txtDatf10.Text)
                     Assert.Equal("400", u.txtDatf25.Text)
                     Assert.Equal("12", u.txtDatf216.Text)
                 End Using
             End Sub)
    End Sub

    ' An exported case whose lower column is switched off (Status 0) but still holds its member,
    ' NL and NE: like the other three members, it is not read in.
    <Fact>
    Public Sub XmlImportSkipsALowerColumnSwitchedOff()
        OnUi(Sub()
                 Dim xml = TempFile("off.xml")
                 Using frm = WithCases(1)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmExpXml).txtXmlPath.Text = xml
                                                           CType(f, frmExpXml).BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' Only the Status of the first lower column is set to 0; its member, NL and
                     ' NE stay in the file.
                     CType(doc.GetElementsByTagName("下の柱")(0), Xml.XmlElement).SetAttribute("Status", "0")
                     doc.Save(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     ' One case was written and one case remains, so the import replaced it rather
                     ' than adding a second.
                     Assert.Equal(1, counter)
                     Dim datf1(9) As Single, datf2(17) As Single, dati(Sn) As Integer, opt(Sn) As Integer
                     Dim resf(Rn) As Single, resi(Sn) As Integer, title As String = ""
                     ' panel_s_ref reads case 1 back into plain arrays, returning 1 on success.
                     Assert.Equal(1, panel_s_ref(datf1, datf2, dati, opt, resf, resi, title, 1))
                     ' opt(2) is the lower column's switch and opt(3) the upper column's.
                     Assert.Equal({0, 1}, {opt(2), opt(3)})
                     ' The lower column's NL and H come back as 0, while the upper column's NL of
                     ' 400 is still read.
                     Assert.Equal({0.0F, 0.0F, 400.0F}, {datf1(0), datf2(10), datf1(2)})
                 End Using
             End Sub)
    End Sub

    ' A file that breaks inside its second Record imports nothing: the two cases stay.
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
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         ' The last box names the lack of readable data.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' Both earlier cases remain, in their order, with J2 still second.
                     Assert.Equal(2, counter)
                     Assert.Equal("J2", get_title(2))
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 Dim pdf = TempFile("joints.pdf")
                 Using frm = WithCases(2)
                     ' The save dialog gets the PDF path, and the closing question about opening
                     ' the document is answered No.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 ' The file is read after the form is disposed; it must begin with the PDF
                 ' signature, and its text must hold a case title and the heading.
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 Dim text = PdfText(pdf)
                 Assert.Contains("J2", text)
                 Assert.Contains("柱梁の耐力比", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintAndStyle()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         ' Tool button 3 opens the print preview, which must raise exactly one
                         ' window answered as previewed.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Unticking list position 0 (J1) must leave onoff(1)
                                                           ' at 0 and onoff(2) at 1, so onoff is indexed by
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
                         ' The print settings menu must raise exactly one box, answered OK.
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
                     ' Pages are counted through PrintPage, and the preview controller keeps them
                     ' in memory instead of sending them to a printer.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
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
                     pr_some_data = 0
                     Dim text = PdfText(PdfFileName)
                     Assert.Contains("J2", text)
                     Assert.DoesNotContain("J1", text)
                     Assert.DoesNotContain("J3", text)
                 End Using
             End Sub)
    End Sub

    ' The selection ends with the record that fills the first page; the unselected one after it
    ' must not start a second, empty page.
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoEmptyPage()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' A first print runs before pr_xn and pr_yn are read, because that print sets
                     ' the page grid.
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Dim full = pr_xn * pr_yn                           ' records on one page
                     ' Adding K1..K<full> after J1 makes full + 1 cases. Unticking list position
                     ' full drops K<full>, so exactly full records stay selected; with a 2×3 grid,
                     ' for example, six records fill one page and the seventh is skipped.
                     For i As Integer = 1 To full
                         Enter(frm, "K" & i)
                         frm.mnuWrite.PerformClick()
                     Next
                     drawn = 0
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(full, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     ' One page only: the skipped record at the end must not begin a second page.
                     Assert.Equal(1, drawn)
                 End Using
             End Sub)
    End Sub

    ' ---- start, help and end -------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStaysInForce()
        OnUi(Sub()
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     ' get_user_info must fail with one message about wrong start data and leave
                     ' RC_S at 1.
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
                     ' No help file is present, so these two menus are expected to open nothing
                     ' and raise no box.
                     frm.mnuContents.PerformClick()          ' no help file here: nothing opens
                     frm.mnuSearch.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Cancel on the question about ending without saving keeps the window
                         ' open.
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub

    ' "No" to the question saves first; the file has no name yet, so Save As opens, and cancelling
    ' it must keep the window and its unsaved case.
    <Fact>
    Public Sub EndKeepsTheCasesWhenTheirSaveAsIsCancelled()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' Clearing cur_name removes the file name, so the save that the No answer
                     ' starts has to ask for one.
                     cur_name = ""
                     Using answers As New ModalAnswers(ModalAnswers.No, ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         ' Two boxes follow in turn: the end question, answered No, and the Save
                         ' As dialog, answered Cancel.
                         Assert.Equal(2, answers.Texts.Count)
                     End Using
                     Assert.True(frm.Visible)
                     ' The window is still shown, and its single unsaved case is still there.
                     Assert.Equal(1, t_count)
                 End Using
             End Sub)
    End Sub
End Class
