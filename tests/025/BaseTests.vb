''' <summary>
''' 埋込み柱脚の設計 (S15): each job through frmBase_u / frmBase_u0 and the rules they rest on. The
''' known base is H-400×200×8×13 (SS400, F 235) embedded 600 mm in a 600×600 RC column of Fc 24
''' (中柱), clear height 3 m, N 500 kN, MS 200 kN·m, QS 150 kN, base plate 400×400 with 2 of 4
''' anchor bolts of 24 φ (F 235) in tension at 400 mm spacing.
''' </summary>
Public Class BaseTests
    ''' <summary>
    ''' xUnit builds a new BaseTests instance for every test, so SFamily.Start runs through OnUi
    ''' before each one.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' Every file a test writes goes under SFamily.Work. The save test deletes its file there
    ''' before the overwrite save has to recreate it.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>
    ''' Searches the form and all nested containers for the control name and takes the first match.
    ''' A name that matches nothing leaves an empty array, so the indexing throws and a renamed
    ''' control fails the test at this point.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' Fills one complete base on either form. With the defaults it is the known base of the
    ''' summary; ms replaces only MS, which WithCases uses to tell its bases apart.
    ''' </summary>
    Private Shared Sub Enter(frm As Form, title As String, Optional ms As String = "200")
        ' txtDatf10-19, txtDatf110: B, D, NL, NE, MS, QS, h0, plate B, plate D, bolt spacing, bh
        Dim v() As String = {"600", "600", "500", "0", ms, "150", "3", "400", "400", "400"}
        ' The box name is built by appending the index, so i from 0 to 9 reaches txtDatf10 to
        ' txtDatf19 in the order of v. NE, the fourth value, stays 0.
        For i As Integer = 0 To 9
            Box(frm, "txtDatf1" & i).Text = v(i)
        Next
        ' The appended index of the loop stops at 9, so the eleventh field, bh, is set separately.
        ' Its 600 is the embedment the results are compared against, as in "600 > 27".
        Box(frm, "txtDatf110").Text = "600"
        Box(frm, "txtFc").Text = "24"
        ' Index 0 of cboShape is the shape whose member list holds row 14. The other tests switch
        ' to 2 (wide H), 3 (BH), 4 (box) and 5 (tube).
        CType(Box(frm, "cboShape"), ComboBox).SelectedIndex = 0
        CType(Box(frm, "cboMem"), ComboBox).SelectedIndex = 14        ' H-400×200×8×13
        CType(Box(frm, "cboPos"), ComboBox).SelectedIndex = 0
        ' Two bolts in tension out of four; the 24 and 235 below are the bolt diameter and its F.
        CType(Box(frm, "txtDati0"), NumericUpDown).Value = 2
        CType(Box(frm, "txtDati1"), NumericUpDown).Value = 4
        Box(frm, "txtDati2").Text = "24"
        Box(frm, "txtDati3").Text = "235"
        ' The title lives in a text box on frmBase_u and in the title combo on frmBase_u0. Any
        ' other form reaches the Else branch and the cast throws.
        If TypeOf frm Is frmBase_u Then CType(frm, frmBase_u).txtTitle.Text = title Else CType(frm, frmBase_u0).cboTitle.Text = title
    End Sub

    ''' <summary>
    ''' Results are compared as trimmed, formatted label text, so each assertion checks the rounded
    ''' display, such as "27.7" for 27.71.
    ''' </summary>
    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>A shown frmBase_u with n confirmed bases titled C1..Cn (MS 100 + 100·k).</summary>
    Private Shared Function WithCases(n As Integer) As frmBase_u
        Dim frm As New frmBase_u
        frm.Show()
        ' the work file is named by the second: a test of the same second finds the last one's records
        If IO.File.Exists(FilWrk) Then IO.File.Delete(FilWrk)
        Active(frm)
        ' Base k gets MS 100 + 100·k: C1 200, C2 300, C3 400. That is why C2 reads back 300 after
        ' a save and C3 shows "< 400" in the update window.
        For i As Integer = 1 To n
            Enter(frm, "C" & i, CStr(100 + 100 * i))
            ' Each write confirms the entered base as one more record. The copy test checks that
            ' title and loads are cleared afterwards while the section stays.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    ''' <summary>
    ''' Returns the most recently opened update window and makes it active. Last throws when no
    ''' frmBase_u0 is open, so callers first open one through mnuUpdate, the 更新 tool button, a file
    ''' open or an import.
    ''' </summary>
    Private Shared Function Update0() As frmBase_u0
        Dim u = Application.OpenForms.OfType(Of frmBase_u0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub CheckOfKnownBaseShowsItsResults()
        ' Each form sits in a Using block, so it is disposed even when an assertion inside fails.
        OnUi(Sub()
                 Using frm As New frmBase_u
                     frm.Show()
                     Enter(frm, "known")
                     frm.btnCalc.PerformClick()
                     ' Zp = 200·13·387 + 8·374²/4 + fillets 0.4292·13²·(374 − 0.4467·13) = 1 312 659 mm³,
                     ' sMo = Zp·235 = 308.5 kN·m
                     Assert.Equal("308", Res(frm, 1))
                     ' be = 200; fB = √(600/200)·2·24/3 = 27.71 N/mm²
                     Assert.Equal("200", Res(frm, 2))
                     Assert.Equal("27.7", Res(frm, 3))
                     ' p = be·fB = 5542.6 N/mm, V = 2·sMo/3000 = 205 650 N:
                     ' bh = V/p + √(2V²/p² + 4M/p) = 37.10 + 474.74 = 512 mm
                     Assert.Equal("512", Res(frm, 0))
                     ' Black marks a check that holds: the required 512 mm is within the 600 given
                     ' in txtDatf110.
                     Assert.Equal(Color.Black, frm.lblResf0.ForeColor)
                     ' sQd/(be·fB) = 150 000 / 5542.6 = 27 mm
                     Assert.Equal("600 > 27", Res(frm, 4))
                     ' a bolt 0.75·235·π·24²/4 = 79 734 N: (2·79 734 + 500 000/2)·400 = 163.8 kN·m < MS 200
                     Assert.Equal("164", Res(frm, 5))
                     Assert.Equal("< 200", Res(frm, 6))
                     ' Red marks the failed bolt check, since the 163.8 kN·m capacity is below MS
                     ' 200.
                     Assert.Equal(Color.Red, frm.lblResf6.ForeColor)
                     ' 0.4·500 000 + 0.25·4·79 734 = 279.7 kN > QS 150
                     Assert.Equal("280", Res(frm, 7))
                     Assert.Equal("> 150", Res(frm, 8))
                     ' Black again, because the 279.7 kN shear capacity exceeds QS 150.
                     Assert.Equal(Color.Black, frm.lblResf8.ForeColor)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub TubeInASideColumnTakesTheHoopLimit()
        OnUi(Sub()
                 Using frm As New frmBase_u
                     frm.Show()
                     Enter(frm, "tube")
                     frm.cboShape.SelectedIndex = 5               ' ○: diameter and thickness only
                     Assert.True(frm.txtDatf21.Enabled)
                     Assert.False(frm.txtDatf22.Enabled)
                     Assert.Equal("直径 x 板厚", frm.lblSection.Text)
                     ' Switching from ○ to □ reopens the third size box and closes the member
                     ' list, so the box is entered by its own sizes.
                     frm.cboShape.SelectedIndex = 4               ' □ 300×300×12
                     Assert.False(frm.cboMem.Enabled)
                     Assert.True(frm.txtDatf22.Enabled)
                     frm.txtDatf20.Text = "300" : frm.txtDatf21.Text = "300" : frm.txtDatf22.Text = "12"
                     frm.cboPos.SelectedIndex = 1                  ' 側柱, HOOP D13@100 SD295
                     frm.cboBar.SelectedIndex = 1
                     frm.cboBarMat.SelectedIndex = 0
                     frm.txtDati4.Text = "100"
                     ' The hoop limit enters through p = be·fB. Here 747.5 / 2.49 gives be = 300,
                     ' the box width, so bh is driven by the 2.5 and not by the 22.6.
                     frm.btnCalc.PerformClick()
                     ' Zp = 300·300²/4 − 276·276²/4 = 1 493 856 mm³: sMo = 351 kN·m
                     Assert.Equal("351", Res(frm, 1))
                     ' fB = √2·16 = 22.6, but the hoops hold 2·126.7·295/(100·300) = 2.49 N/mm²
                     Assert.Equal("2.5", Res(frm, 3))
                     ' p = 747.5 N/mm: bh = 1753 mm > 600 given
                     Assert.Equal("1753", Res(frm, 0))
                     ' Red because the required 1753 mm exceeds the 600 mm given.
                     Assert.Equal(Color.Red, frm.lblResf0.ForeColor)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub RolledHTakesItsFilletsIntoSMo()
        OnUi(Sub()
                 Using frm As New frmBase_u
                     frm.Show()
                     Enter(frm, "fillet")
                     ' A 700×700 column with a 3.4 m clear height only changes the concrete side.
                     ' sMo depends on the steel alone, so the two sMo values read below differ
                     ' only by the fillets.
                     frm.txtDatf10.Text = "700" : frm.txtDatf11.Text = "700" : frm.txtDatf16.Text = "3.4"
                     frm.cboShape.SelectedIndex = 2 : frm.cboMem.SelectedIndex = 6     ' H-広幅, row 6
                     ' Row 6 of the wide-flange list must be this section, or the fillet figures
                     ' below do not apply.
                     Assert.Equal("H- 200 x 204 x 12 x 12", frm.cboMem.Text)
                     frm.btnCalc.PerformClick()
                     ' plates 204·12·188 + 12·176²/4 = 553 152 mm³, fillets (r 13) 0.4292·13²·(176 − 0.4467·13)
                     ' = 12 345: Zp = 565 497 mm³, sMo = Zp·235 = 132.9 kN·m (plates alone 130.0)
                     Assert.Equal("133", Res(frm, 1))
                     frm.cboShape.SelectedIndex = 3                      ' BH of the same plates: no fillets
                     frm.txtDatf20.Text = "200" : frm.txtDatf21.Text = "204" : frm.txtDatf22.Text = "12" : frm.txtDatf23.Text = "12"
                     frm.btnCalc.PerformClick()
                     ' 553 152 mm³ · 235 = 129.99 kN·m, shown as 130. The 3 kN·m step from 133 is
                     ' therefore the fillet share.
                     Assert.Equal("130", Res(frm, 1))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row blanks or spoils one input of an otherwise valid base. The txtDatf10 row sets B to
    ''' 150, narrower than the 200 mm flange of the member.
    ''' </summary>
    <Theory>
    <InlineData("cboMem", "0", "柱鉄骨部材を指定して下さい")>
    <InlineData("txtFc", "", "Fcを入力して下さい")>
    <InlineData("txtDatf16", "", "内のり高さを入力して下さい")>
    <InlineData("txtDati2", "", "アンカーボルトを入力して下さい")>
    <InlineData("txtDatf10", "150", "鉄骨の幅がRC断面の幅を超えています")>
    Public Sub MissingInputIsRefused(box As String, value As String, message As String)
        OnUi(Sub()
                 Using frm As New frmBase_u
                     frm.Show()
                     Enter(frm, "bad")
                     ' The member list is emptied through its index 0, so the "0" given for cboMem
                     ' goes unused. Every other control receives its value as text.
                     If box = "cboMem" Then frm.cboMem.SelectedIndex = 0 Else frm.Controls.Find(box, True)(0).Text = value
                     ' Two OK answers are prepared: one for the refused calculation and one for
                     ' the refused write. Texts therefore counts 2, and the first text holds the
                     ' row's message.
                     Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.Ok)
                         frm.mnuCalc.PerformClick()
                         frm.mnuWrite.PerformClick()              ' nothing is confirmed either
                         Assert.Equal(2, answers.Texts.Count)
                         Assert.Contains(message, answers.Texts(0))
                     End Using
                     ' The first result label stays empty and counter stays 0, so neither the
                     ' calculation nor the write produced anything.
                     Assert.Equal("", Res(frm, 0))
                 End Using
                 Assert.Equal(0, counter)
             End Sub)
    End Sub

    ' ---- records -----------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 ' Three bases C1 to C3, with MS 200, 300 and 400, exist before the checks.
                 Using frm = WithCases(3)
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     Assert.Equal("", frm.txtDatf14.Text)      ' the loads are cleared, the section stays
                     Assert.Equal(14, frm.cboMem.SelectedIndex)
                     PressTool(frm.ToolBar1, 4)                ' copy the last base
                     Assert.Equal("C3", frm.txtTitle.Text)
                     Assert.Equal("400", frm.txtDatf14.Text)
                     ' The title dialog picks list row 0, so mnuCopy2 copies a chosen base, C1,
                     ' rather than the last one.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1", frm.txtTitle.Text)
                     ' Moving row 2 up turns C1, C2, C3 into C1, C3, C2. mnuCopy1 then gives C2,
                     ' which is last only after the sort.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C2", frm.txtTitle.Text)
                     ' Row 0, C1, is checked, and the OK press is posted with BeginInvoke instead
                     ' of running inside the callback. The Yes answer goes to the confirmation
                     ' that follows.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     ' One base removed leaves 2, both in counter and in lblCount.
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "C4")
                     PressTool(frm.ToolBar2, 0)                ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)                ' 更新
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
                     ' The window opens on the last written base, C3, at "3 / 3", with its stored
                     ' results. The bolt moment 163.8 is below MS 400, hence "< 400".
                     Assert.Equal("C3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     Assert.Equal("H- 400 x 200 x 8 x 13", u.cboMem.Text)
                     Assert.Equal("512", Res(u, 0))
                     Assert.Equal("< 400", Res(u, 6))
                     ' mnuBefore and ToolBar2 button 1 both step back one base. At C1 mnuBefore is
                     ' disabled.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("C2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                  ' before
                     Assert.Equal("C1", u.cboTitle.Text)
                     Assert.False(u.mnuBefore.Enabled)
                     PressTool(u.ToolBar2, 2)                  ' next
                     Assert.Equal("C2", u.cboTitle.Text)
                     ' mnuNext moves on to C3; setting the index then jumps straight back to C1.
                     u.mnuNext.PerformClick()
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("C1", u.cboTitle.Text)
                     ' an edit is recalculated and kept: MS 100 < 163.8
                     u.txtDatf14.Text = "100"
                     u.btnCalc.PerformClick()
                     Assert.Equal("> 100", Res(u, 6))
                     u.cboShape.SelectedIndex = 3              ' BH: four sizes open, the list closes
                     Assert.True(u.txtDatf23.Enabled)
                     Assert.False(u.cboMem.Enabled)
                     ' A typed title and the shape change are undone by mnuReturn. MS 100 survives
                     ' because btnCalc kept it, as the assertions after the return show.
                     u.cboTitle.Text = "edited"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("C1", u.cboTitle.Text)
                     Assert.Equal("100", u.txtDatf14.Text)
                     Assert.Equal(0, u.cboShape.SelectedIndex)
                     ' Yes confirms erasing C1, so C2 moves to position 1 of 2 and is shown.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("C2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 0)                  ' add: back to the main form
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected, so it is invoked by reflection. A delta of
                         ' 120 is one wheel notch, and exactly one message, answered with OK, is
                         ' expected from it.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     ' mnuClose hides the window, as the Visible check after the click shows.
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ''' <summary>Erasing the only base, then writing a new one: the update window opens on the new base.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyBaseShowsTheNewOne()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     ' Erasing the only base leaves no records.
                     Assert.Equal(0, counter)
                     Active(frm)
                     ' A new base, C9 with MS 250, is written. The update window opened next must
                     ' load it, not the erased one.
                     Enter(frm, "C9", "250")
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("C9", Update0().cboTitle.Text)
                     Assert.Equal("250", Update0().txtDatf14.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' A title picked while the shown base cannot be written (Fc cleared, MS edited to 250): the message
    ''' is shown, the list stays on C2 and the edits stay on the form; C1 is not loaded over them.
    ''' </summary>
    <Fact>
    Public Sub TitlePickKeepsABaseThatCannotBeWritten()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     ' The MS edit and the cleared Fc leave the shown base unwritable.
                     u.txtDatf14.Text = "250"
                     u.txtFc.Text = ""
                     ' OnDropDown is raised by reflection, so the index change below happens with
                     ' the list opened, unlike the key picks of the next test.
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Picking C1 raises the Fc message once and is refused. The list stays on
                         ' index 1, the edits stay on the form, and current is still 2.
                         u.cboTitle.SelectedIndex = 0
                         Assert.Contains("Fcを入力して下さい", answers.Texts.Single())
                     End Using
                     Assert.Equal(1, u.cboTitle.SelectedIndex)
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("250", u.txtDatf14.Text)
                     Assert.Equal("", u.txtFc.Text)
                     Assert.Equal(2, current)
                 End Using
             End Sub)
    End Sub

    ''' <summary>C3 shown, C1 then C3 picked with the keys (no list opened): C3 keeps its title.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' Both picks are plain index changes with no drop-down. The stored title of
                     ' C3 must still read C3 afterwards.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("C3", u.cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveHasChartPrintsLayoutAndOpens()
        OnUi(Sub()
                 Dim file = TempFile("round.S15")
                 Using frm = WithCases(2)
                     ' mnuName saves under the file name answered in the save dialog.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     ' count, data_id 2700 + job 15, flag, then 283-byte records: title 51,
                     ' datf1(19..15), datf1(0..14), datf2(0..7), resf(0..20), dati1(0..11), dati2(0..5)
                     Dim b = IO.File.ReadAllBytes(file)
                     ' The record length is 51 + 80 + 32 + 84 + 24 + 12 = 283. The same sums give
                     ' the block offsets 80, 112, 196 and 220 used below.
                     Assert.Equal(5 + 2 * 283, b.Length)
                     Assert.Equal(2S, BitConverter.ToInt16(b, 0))
                     Assert.Equal(2715S, BitConverter.ToInt16(b, 2))
                     Dim r = 5 + 283                           ' the second record
                     Assert.Equal("C2\", Text.Encoding.ASCII.GetString(b, r, 3))
                     ' datf1(19..15) come first in reverse, so datf1(15) is the fifth float, at
                     ' +16, and datf1(0) follows at +20. MS, datf1(4), is four floats further on.
                     Assert.Equal(24.0F, BitConverter.ToSingle(b, r + 51 + 16))        ' Fc, datf1(15)
                     Assert.Equal(600.0F, BitConverter.ToSingle(b, r + 51 + 20))       ' datf1(0)
                     Assert.Equal(300.0F, BitConverter.ToSingle(b, r + 51 + 20 + 16))  ' MS, datf1(4)
                     Assert.Equal(400.0F, BitConverter.ToSingle(b, r + 51 + 80 + 16))  ' H, datf2(4)
                     ' resf(13) lies 13 floats, 52 bytes, into the results. 51.184 cm is 511.84
                     ' mm, the 512 shown, compared to two decimal places.
                     Assert.Equal(51.184F, BitConverter.ToSingle(b, r + 51 + 112 + 52), 2) ' bh cm, resf(13)
                     ' In the Int16 blocks, dati1(2) sits 2·2 = 4 bytes in and dati2(3) sits 3·2 =
                     ' 6 bytes in. The 14 is the member row set by Enter.
                     Assert.Equal(24S, BitConverter.ToInt16(b, r + 51 + 196 + 4))     ' φ, dati1(2)
                     Assert.Equal(14S, BitConverter.ToInt16(b, r + 51 + 220 + 6))     ' member, dati2(3)
                     ' Yes to mnuNew clears every record, so counter drops to 0.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' Opening the saved file brings both bases back and opens the update window
                     ' on C2 with MS 300.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         PressTool(frm.ToolBar1, 0)            ' open
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("C2", Update0().cboTitle.Text)
                     Assert.Equal("300", Update0().txtDatf14.Text)
                     ' The file is deleted so that the overwrite save, toolbar button 1, must
                     ' recreate it under the name already known.
                     IO.File.Delete(file)
                     PressTool(frm.ToolBar1, 1)                ' 上書き保存
                     Assert.True(IO.File.Exists(file))
                     ' mnuNameOld writes the older layout, whose header carries a different
                     ' data_id.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(TempFile("old.S15")))
                         frm.mnuNameOld.PerformClick()
                     End Using
                     Assert.Equal(2610S, BitConverter.ToInt16(IO.File.ReadAllBytes(TempFile("old.S15")), 2))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("bases.xml"), htm = TempFile("bases.htm")
                 Using frm = WithCases(2)
                     ' A third base, T, a 300×300×12 box, is added to C1 and C2; this is the
                     ' source of the Record count of 3.
                     frm.cboShape.SelectedIndex = 4
                     frm.txtDatf20.Text = "300" : frm.txtDatf21.Text = "300" : frm.txtDatf22.Text = "12"
                     frm.txtTitle.Text = "T"
                     frm.mnuWrite.PerformClick()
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
                     Assert.Equal(3, doc.GetElementsByTagName("Record").Count)
                     ' The first such element belongs to C1, whose required embedment is 512.
                     Assert.Equal("512", doc.GetElementsByTagName("必要埋込み長さ")(0).InnerText)
                     Assert.Contains("C2", IO.File.ReadAllText(htm))
                     ' Yes, then the file name. A counter of 3 afterwards shows the import
                     ' replaced the three bases rather than adding to them.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(3, counter)
                     Dim u = Update0()
                     ' The window opens on the last imported base, T, with its box shape and
                     ' thickness. Stepping back shows that C2's member, MS and bolt diameter
                     ' survived the round trip.
                     Assert.Equal("T", u.cboTitle.Text)
                     Assert.Equal(4, u.cboShape.SelectedIndex)
                     Assert.Equal("12", u.txtDatf22.Text)
                     u.mnuBefore.PerformClick()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("H- 400 x 200 x 8 x 13", u.cboMem.Text)
                     Assert.Equal("300", u.txtDatf14.Text)
                     Assert.Equal("24", u.txtDati2.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two bases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheBases()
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
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         ' The last message says no readable data was found. A counter of 2 and
                         ' the title of base 2 show the stored bases were left as they were.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("C2", get_title(2))
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheBase()
        OnUi(Sub()
                 Dim pdf = TempFile("bases.pdf")
                 Using frm = WithCases(2)
                     ' The first answer gives the file name; the second answers No to opening the
                     ' document, so nothing is launched.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 ' The text is read from the file itself after the form is disposed: title,
                 ' heading, and bh with its unit.
                 Dim text = PdfText(pdf)
                 Assert.Contains("C2", text)
                 Assert.Contains("埋込み柱脚の設計", text)
                 Assert.Contains("512mm", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintStyleAndPrint()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     ' The preview window is allowed to paint with DoEvents, then closed by
                     ' Cancel. Its caption is the single text recorded.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Application.DoEvents()
                                                           f.DialogResult = DialogResult.Cancel
                                                       End Sub)
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Row 0 is unchecked before previewing. onoff(1) = 0
                                                           ' afterwards shows that list row i maps to onoff(i +
                                                           ' 1).
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         ' mnuPrnset leads to exactly one dialog, answered with OK.
                         Assert.Single(answers.Texts)
                     End Using
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' Pages are counted from PrintPage. PreviewPrintController renders pages in
                     ' memory, so mnuPrint needs no printer.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     ' At least one page is drawn, and pr_data_count reads 0 after the print.
                     Assert.True(drawn >= 1)
                     Assert.Equal(0, pr_data_count)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Selected bases that exactly fill a page, the last selected one before the last base: one
    ''' page, with no empty page after it.
    ''' </summary>
    <Fact>
    Public Sub SelectionFillingThePageEndsWithoutAnEmptyPage()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' ToolBar1 button 2 prints once first. drawn is reset before the counted
                         ' run, so these pages do not count.
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     ' full is pr_yn·pr_xn, the bases that fill one page. With 3·2 = 6, bases C1
                     ' to C7 are written, and the seventh alone would open a second page.
                     Dim full As Integer = pr_yn * pr_xn
                     For i As Integer = 2 To full + 1
                         Enter(frm, "C" & i)
                         frm.mnuWrite.PerformClick()
                     Next
                     Assert.Equal(full + 1, counter)
                     drawn = 0
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' List row full is the last base. Unchecking it
                                                           ' leaves exactly full bases selected, ending on the
                                                           ' one before it.
                                                           d.lstTitle.SetItemChecked(full, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     ' onoff(full) = 1 confirms the base before the last is selected, and drawn =
                     ' 1 confirms no empty page followed it.
                     Assert.Equal(1, onoff(full))
                     Assert.Equal(1, drawn)
                 End Using
             End Sub)
    End Sub

    ' ---- start, options, help and end ---------------------------------------------------

    <Fact>
    Public Sub StartCheckStaysInForce()
        OnUi(Sub()
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     ' get_user_info returns False here and shows one message, answered by OK.
                     Assert.False(get_user_info())
                     Assert.Contains("起動情報に誤りがあります", answers.Texts.Single())
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OptionsHelpAndEndAsks()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         Active(frm) : frm.mnuJIS.PerformClick()
                         ' mnuJIS opens a dialog whose caption is the only text recorded; Cancel
                         ' closes it.
                         Assert.Equal("オプション: ", answers.Texts.Single())
                     End Using
                     frm.mnuContents.PerformClick()            ' no help file here: nothing opens
                     frm.mnuSearch.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         ' Cancel to the question about ending without saving keeps the form open,
                         ' which the Visible check confirms.
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub
End Class
