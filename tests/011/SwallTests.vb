''' <summary>
''' 耐震壁の設計(RC) (R08): each job through frmSwall / frmSwall0 and the rules they rest on. The
''' known wall is 180 thick, l 6.0 m, h 3.5 m (h' 2.8), with an opening 1.2 × 1.0 m, columns 600×600
''' with hoops 2-D10@100 on both sides, wall bars 2-D10@200, opening bars 4-D19 vertical, 2-D19
''' horizontal and 2-D13 diagonal, Fc 21; Q 800 kN with the factor 1.5.
''' </summary>
Public Class SwallTests
    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so RcFamily.Start runs on the UI
    ''' thread through OnUi before every test, not once for the class.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Every test that writes a file builds its path here, so all exported, saved and imported
    ''' files go to the one RcFamily.Work folder. Each test uses its own file name so that no two
    ''' tests share a file.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(RcFamily.Work, name)
    End Function

    ''' <summary>
    ''' Puts the known wall of the class summary into every input and calls nothing else. Bar combos
    ''' are set by index: 0 is D10, 1 is D13 and 3 is D19, matching the summary's 2-D10 wall bars
    ''' and hoops, 4-D19 and 2-D19 opening bars and 2-D13 diagonal. Each txtDati count is paired
    ''' with the combo after it.
    ''' </summary>
    Private Shared Sub Enter(frm As frmSwall, title As String)
        frm.txtTitle.Text = title
        ' Thickness is in mm, while l, h and h' are typed in metres. The saved record holds l as
        ' 6000, as the file test checks.
        frm.txtDatf0.Text = "180" : frm.txtDatf1.Text = "6.0" : frm.txtDatf2.Text = "3.5" : frm.txtDatf3.Text = "2.8"
        frm.txtDatf4.Text = "1.2" : frm.txtDatf5.Text = "1.0"
        ' These are the four column dimensions. txtDatf7 is one of the depths summed against the
        ' span, because setting it to 5500 makes the refused-input test report that the depths
        ' pass the 6000 mm span.
        frm.txtDatf6.Text = "600" : frm.txtDatf7.Text = "600" : frm.txtDatf8.Text = "600" : frm.txtDatf9.Text = "600"
        frm.txtDatf10.Text = "800" : frm.txtDatf11.Text = "1.5" : frm.cboFc.Text = "21"
        frm.cboBar1.SelectedIndex = 0 : frm.txtDati0.Value = 200
        frm.txtDati1.Value = 4 : frm.cboBar20.SelectedIndex = 3
        frm.txtDati2.Value = 2 : frm.cboBar21.SelectedIndex = 3
        frm.txtDati3.Value = 2 : frm.cboBar22.SelectedIndex = 1
        frm.txtDati4.Value = 2 : frm.cboBar23.SelectedIndex = 0 : frm.txtDati5.Value = 100
        frm.txtDati6.Value = 2 : frm.cboBar24.SelectedIndex = 0 : frm.txtDati7.Value = 100
    End Sub

    ''' <summary>A shown, active frmSwall with n confirmed cases titled C1..Cn.</summary>
    Private Shared Function WithCases(n As Integer) As frmSwall
        ' With n = 0 this only shows an empty form. Tests that calculate call Enter themselves
        ' afterwards.
        Dim frm As New frmSwall
        frm.Show()
        ' a fresh work file, as each start of the program has (its name is the time in seconds)
        IO.File.Delete(FilWrk)
        ' This is applied after Show and before any entry, the same step Update0 applies to the
        ' frmSwall0 it finds.
        Active(frm)
        For i As Integer = 1 To n
            ' Enter runs again for each case because 確定 blanks some inputs (l among them), as
            ' WriteCopySortDeleteAndToolbars checks.
            Enter(frm, "C" & i)
            ' 確定 also calculates before it stores. The update window shows r 0.76 and QA 1564 for
            ' these cases although btnCalc was never pressed.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmSwall0
        ' DoEvents lets a pending show of the update window happen before OpenForms is searched.
        Application.DoEvents()
        ' Windows hidden by Shut in earlier tests can stay in OpenForms, so only visible ones
        ' count, and the last of them is taken. Last throws InvalidOperationException if no
        ' frmSwall0 is visible, which makes a test fail when a menu did not open the window.
        Dim u = Application.OpenForms.OfType(Of frmSwall0)().Last(Function(f) f.Visible)
        Active(u)
        Return u
    End Function

    ''' <summary>Puts the windows away without the unsaved-cases question (see tests/005).</summary>
    Private Shared Sub Shut(frm As frmSwall)
        ' This is zeroed before any window is hidden. The broken-import test shows its effect:
        ' with t_count at 0, no Yes question comes before the file dialog.
        t_count = 0
        ' ToList takes a copy, so the loop does not walk the live OpenForms collection while
        ' windows change state. The forms are hidden, not closed.
        For Each f In Application.OpenForms.OfType(Of frmSwall0)().ToList()
            f.Visible = False
        Next
        frm.Visible = False
        Application.DoEvents()
    End Sub

    Private Shared Function Shown(frm As Form, ParamArray n() As Integer) As String()
        ' Find searches nested containers too (the True argument). The (0) index throws
        ' IndexOutOfRangeException if no label has that number. The results keep the order of n,
        ' so a test can read label 11 before label 10 and get "QA > Qd" in reading order.
        Return n.Select(Function(i) frm.Controls.Find("lblResf" & i, True)(0).Text).ToArray()
    End Function

    ' ---- calculation -------------------------------------------------------------------

    ''' <summary>
    ''' r1 = 1 - 1.2/6 = 0.80, r2 = 1 - √(1.2·1.0/(6·3.5)) = 0.76 → r = 0.761; ps = 2·71/(180·200) = 0.39%.
    ''' fs = 1.05 (short term, Fc 21): Q1 = 180·6000·1.05 = 1134, r·Q1 = 863. Qw = 0.00394·180·(6000 -
    ''' 300 - 300)·295 = 1131, r·Qw = 861; Qc = 600·(7/8·540)·(1.5·1.05 + 0.5·295·(0.00237 - 0.002))
    ''' = 461.8, r·Qc = 351; Q2 = 1131 + 2·461.8 = 2055, r·QA = 1564 > Qd = 1.5·800 = 1200.
    ''' Opening: Tv = 1200·1.0/(2·4.8) = 125, Th = 1200·1.2·3.5/(2·2.5·6) = 168, Td = 1200·2.2/(2√2·6)
    ''' = 156 kN; at = T/ft: 125000/345 = 362, 168000/345 = 487, 155563/295 = 527, against 4-D19
    ''' 1148, 2-D19 574 and 2-D13 254 (the diagonal's need, net of the others' surplus/√2, is 0).
    ''' </summary>
    <Fact>
    Public Sub CalculationGivesReductionShearAndOpeningBars()
        OnUi(Sub()
                 ' With no stored cases the counter starts at 0, and the known wall is entered by
                 ' hand below.
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "known")
                     frm.btnCalc.PerformClick()
                     ' The labels read r, r1, r2, r3 and ps. Label 26 (r3) stays blank because
                     ' chkR3 is off. r is the smaller of r1 0.80 and r2 0.76, and 0.761 is shown
                     ' as 0.76.
                     Assert.Equal({"0.76", "0.80", "0.76", "", "0.39"}, Shown(frm, 0, 1, 2, 26, 3))
                     ' The labels read r·Q1, r·Q2, r·Qw, left r·Qc, right r·Qc, r·QA, sign and Qd.
                     ' Label 9 equals label 5 because this method takes Q2. In the next test,
                     ' method index 1 makes label 9 show r·Q1 instead.
                     Assert.Equal({"863", "1564", "861", "351", "351", "1564", ">", "1200"}, Shown(frm, 4, 5, 6, 7, 8, 9, 11, 10))
                     ' The labels read Qd again, Tv, Th, Td and the required areas 362, 487 and
                     ' 527. Label 19, the diagonal's net need, worked out as 0 in the summary, is
                     ' shown blank rather than "0".
                     Assert.Equal({"1200", "125", "168", "156", "362", "487", "527", ""}, Shown(frm, 12, 13, 14, 15, 16, 17, 18, 19))
                     ' The provided areas are 4·287 = 1148 for D19 vertical, 2·287 = 574 for D19
                     ' horizontal and 2·127 = 254 for D13 diagonal. Each is compared against its
                     ' need with ">".
                     Assert.Equal({"1148", "574", "254", ">", ">", ">"}, Shown(frm, 20, 21, 22, 23, 24, 25))
                     ' Black marks r·QA of 1564 at or above Qd of 1200. The options test gets red
                     ' when r·Q1 of 810 falls below it.
                     Assert.Equal(Color.Black, frm.lblResf9.ForeColor)
                 Finally
                     ' Shut runs in Finally, so a failed assert still hides every window. The next
                     ' test's Update0 then finds only its own frmSwall0.
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' r3 = 1 - 1.0/3.5 = 0.71 becomes r: r·QA = 0.714·2055 = 1468; with Q1 only, 0.714·1134 = 810 <
    ''' 1200 (red); an adjoining wall on the left halves that column: 0.714·461.8/2 = 165 (right 330). Horizontal
    ''' 2-D13 (254, ft 295) falls short of 168000/295 = 569, and the diagonal then needs
    ''' 527 - ((1148 - 362) + (254 - 569))/√2 = 195.
    ''' </summary>
    <Fact>
    Public Sub OptionsChangeTheReductionAndTheShares()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "options")
                     ' r3 = 1 - 1.0/3.5 = 0.714 is below r1 (0.80) and r2 (0.76), so it becomes r.
                     ' QA then drops from 1564 to 0.714·2055 = 1468.
                     frm.chkR3.Checked = True
                     frm.btnCalc.PerformClick()
                     Assert.Equal({"0.71", "0.71", "1468"}, Shown(frm, 0, 26, 9))
                     ' Method index 1 uses Q1 only: 0.714·1134 = 810, which is below Qd = 1200, so
                     ' the sign turns to "<".
                     frm.cboMethod.SelectedIndex = 1
                     ' The adjoining wall on the left halves only the left column's share:
                     ' 0.714·461.8 = 330 becomes 165, and the right stays 330.
                     frm.chkDati0.Checked = True
                     ' Index 1 swaps the horizontal opening bars to D13. Its ft of 295 replaces
                     ' 345 for D19, so Th = 168000 N needs 569 against 254 provided. The shortfall
                     ' of 315 then adds to the diagonal's need (195).
                     frm.cboBar21.SelectedIndex = 1
                     frm.btnCalc.PerformClick()
                     Assert.Equal({"810", "<", "165", "330"}, Shown(frm, 9, 11, 7, 8))
                     Assert.Equal(Color.Red, frm.lblResf9.ForeColor)
                     Assert.Equal({"569", "254", "<", "195"}, Shown(frm, 17, 21, 24, 19))
                     ' Only the failing provided area turns red. lblResf21 is the horizontal bars'
                     ' 254.
                     Assert.Equal(Color.Red, frm.lblResf21.ForeColor)
                     frm.txtDatf4.Text = "" : frm.txtDatf5.Text = ""    ' no opening
                     frm.btnCalc.PerformClick()
                     ' With both opening sizes blank, every reduction is dropped: r is 1.00 even
                     ' with chkR3 still on, the r1 label and the whole opening section (Qd at
                     ' label 12) are blank, and label 4 is the unreduced Q1 = 1134.
                     Assert.Equal({"1.00", "", "", "1134"}, Shown(frm, 0, 1, 12, 4))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row spoils one input after a good calculation. t is blanked. h' = 4 exceeds h = 3.5. An
    ''' opening 6 m wide equals the 6.0 m span. A 5500 mm column depth plus another column depth
    ''' passes the 6000 mm span.
    ''' </summary>
    <Theory>
    <InlineData("t", "", " [ 壁厚 ] の値が誤っています ")>
    <InlineData("H'", "4", " [ H ] または [ H' ] の値が誤っています ")>
    <InlineData("l0", "6", "開口寸法が誤っています ")>
    <InlineData("D", "5500", "柱せいの合計がスパン長をこえています")>
    Public Sub RefusedInputsAreNamed(what As String, value As String, message As String)
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bad")
                     ' The first calculation succeeds, so results are on screen and the later
                     ' assert can prove that a refused input blanks them.
                     frm.btnCalc.PerformClick()
                     Select Case what
                         Case "t" : frm.txtDatf0.Text = value
                         Case "H'" : frm.txtDatf3.Text = value
                         Case "l0" : frm.txtDatf4.Text = value
                         Case "D" : frm.txtDatf7.Text = value
                     End Select
                     ' One Ok answer expects exactly one box. Texts.Single fails if the error
                     ' shows more than one, and the text must be the message with the "エラー: "
                     ' prefix.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Equal("エラー: " & message, answers.Texts.Single())
                     End Using
                     Assert.Equal("", frm.lblResf0.Text)     ' the earlier results are blanked
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuWrite.PerformClick()           ' 確定 stores nothing
                         ' Only the count of boxes is checked, not their text: 確定 on the spoiled
                         ' input shows exactly one.
                         Assert.Single(answers.Texts)
                     End Using
                     ' WithCases(0) stored nothing and the refused 確定 added nothing, so the count
                     ' is still 0.
                     Assert.Equal(0, counter)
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
                     ' counter and the lblCount label both give the number of stored cases.
                     Assert.Equal(3, counter)
                     Assert.Equal("3", frm.lblCount.Text)
                     Assert.Equal({"", "180"}, {frm.txtDatf1.Text, frm.txtDatf0.Text})   ' 確定 keeps the wall
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     ' l comes back as "6", not the "6.0" typed, so the copy reads the stored
                     ' number back rather than the last text entered.
                     Assert.Equal({"C3", "6"}, {frm.txtTitle.Text, frm.txtDatf1.Text})
                     ' mnuCopy2 asks for the case in a frmTitle list, and the answer picks index
                     ' 0, which is C1.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                         frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1", frm.txtTitle.Text)
                     ' Moving index 2 (C3) up gives the order C1, C3, C2. The mnuCopy1 call below
                     ' then copies C2, the new last case, where the toolbar copy gave C3 before
                     ' the sort.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                s.lstTitle.SelectedIndex = 2
                                                                                s.btnUp.PerformClick()
                                                                            End Sub))
                         frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C2", frm.txtTitle.Text)
                     ' The first answer ticks list item 0 (C1) and presses Ok, and the second
                     ' answers Yes to the confirmation. Both are needed for the count to fall to
                     ' 2.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                         frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Enter(frm, "C4")
                     ' Toolbar 2 duplicates the menus: button 0 is 確定 and button 1 opens the
                     ' update window.
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     ' The update window opens on the newest case, C4.
                     Assert.Equal("C4", Update0().cboTitle.Text)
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
                     ' The update window opens on the last case and shows "position / total".
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal({"C3", "3 / 3"}, {u.cboTitle.Text, u.lblCount.Text})
                     Assert.Equal({"0.76", "1564"}, Shown(u, 0, 9))
                     ' Moving index 0 (C1) down gives C2, C1, C3. The title combo is refilled in
                     ' the stored order.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                s.lstTitle.SelectedIndex = 0
                                                                                s.btnDown.PerformClick()
                                                                            End Sub))
                         u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal({"C2", "C1", "C3"}, u.cboTitle.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
                     ' Stepping through C2, C1, C3 from C3: before goes to C1, toolbar before goes
                     ' to C2, toolbar next goes to C1, and mnuNext goes to C3. Only the results of
                     ' the first, second and last steps are asserted.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("C1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("C2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     u.mnuNext.PerformClick()
                     Assert.Equal("C3", u.cboTitle.Text)
                     u.cboTitle.SelectedIndex = 1
                     Assert.Equal("C1", u.cboTitle.Text)
                     ' an edit is recalculated and stored at once; 元に戻す rereads it
                     u.chkR3.Checked = True
                     ' With chkR3 on, QA becomes 0.714·2055 = 1468. The check state is part of the
                     ' stored record, so 元に戻す turns it back on after it was cleared on screen.
                     u.btnCalc.PerformClick()
                     Assert.Equal("1468", u.lblResf9.Text)
                     u.chkR3.Checked = False
                     u.mnuReturn.PerformClick()
                     Assert.True(u.chkR3.Checked)
                     ' Yes confirms erasing the shown case (C1) and leaves C2 and C3.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                         Assert.Contains("表示中のデータを抹消します", answers.Texts.Single())
                     End Using
                     Assert.Equal(2, counter)
                     ' List item 1 of the remaining two is ticked, and Yes confirms, leaving one
                     ' case.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(1, True)), ModalAnswers.Yes)
                         u.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(1, counter)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected, so reflection calls it on the title combo
                         ' with a delta of 120, one notch. The window answers the wheel with a
                         ' single message that mentions ホイール.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Contains("ホイール", answers.Texts.Single())
                     End Using
                     PressTool(u.ToolBar2, 0)                ' add: back to the main window
                     ' Closing only hides the update window. That is why Update0 and Shut both go
                     ' by Visible.
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ErasingTheOnlyCaseLetsTheNextOneShow()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' Yes confirms erasing the only case, so the count falls to 0.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' The main window is made active again before new input, as WithCases does
                     ' after Show.
                     Active(frm)
                     Enter(frm, "C9")
                     ' Q of 900 tells the new case apart from the erased one, which had 800.
                     frm.txtDatf10.Text = "900"
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     u = Update0()
                     ' the new case 1, not the erased one left on screen
                     Assert.Equal({"C9", "900", "1 / 1"}, {u.cboTitle.Text, u.txtDatf10.Text, u.lblCount.Text})
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub TitlePickedByKeyKeepsTheTitleOfTheCaseLeft()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     u.cboTitle.SelectedIndex = 0            ' an arrow key: no drop-down
                     Assert.Equal("C1", u.cboTitle.Text)
                     ' Picking by index must not write the text shown at that moment into case 2,
                     ' the case being left. Its stored title stays C2.
                     Assert.Equal("C2", get_title(2))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTripInTheR08Layout()
        OnUi(Sub()
                 Dim file = TempFile("round.R08")
                 Dim frm = WithCases(2)
                 Try
                     ' Save-as asks for a path, which the answer supplies.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     ' header 2 + 2 + 1, two records of 583 bytes; dati(50) = 1 and dati(21) = 1 (an
                     ' opening) where 002 reads them, after the 51-byte title and 30 Singles
                     Dim bytes = IO.File.ReadAllBytes(file)
                     ' 5 header bytes plus two records of 583 gives 1171 bytes.
                     Assert.Equal(2 + 2 + 1 + 2 * 583, bytes.Length)
                     Assert.Equal(1908S, BitConverter.ToInt16(bytes, 2))   ' data_id_r3 of R08, the one 002 reads
                     ' 5 + 51 + 120 + 100 = byte 276, the Int16 dati(50) of the first record.
                     Assert.Equal(1S, BitConverter.ToInt16(bytes, 5 + 51 + 120 + 2 * 50))
                     ' 5 + 51 + 120 + 42 = byte 218, dati(21) of the first record. It is 1 because
                     ' the known wall has an opening.
                     Assert.Equal(1S, BitConverter.ToInt16(bytes, 5 + 51 + 120 + 2 * 21))
                     ' Byte 286 holds a Single, and l typed as 6.0 m is stored as 6000.
                     Assert.Equal(6000.0F, BitConverter.ToSingle(bytes, 5 + 51 + 120 + 110))   ' resf(0) = l
                     Using answers As New ModalAnswers(ModalAnswers.FileName(TempFile("old.R08")))
                         ' The older layout is told apart by the Int16 at byte 2: 1610 instead of
                         ' 1908.
                         frm.mnuNameOld.PerformClick()                     ' 旧版の形式で保存
                     End Using
                     Assert.Equal(1610S, BitConverter.ToInt16(IO.File.ReadAllBytes(TempFile("old.R08")), 2))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes answers the question about dropping the cases, and the new data set
                         ' holds none.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Opening reads both records and shows the update window on the last
                         ' case, C2 with Q 800.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal({"C2", "800"}, {u.cboTitle.Text, u.txtDatf10.Text})
                     ' 上書き保存 writes the same file again, from either window
                     IO.File.Delete(file)
                     ' Toolbar 1 button 1 rewrites the file whose name was kept when it was
                     ' opened. The file is deleted first, so its reappearance proves a write.
                     PressTool(frm.ToolBar1, 1)
                     Assert.True(IO.File.Exists(file))
                     IO.File.Delete(file)
                     ' The update window's save reaches the same kept name.
                     u.mnuSave.PerformClick()
                     Assert.True(IO.File.Exists(file))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("walls.xml"), htm = TempFile("walls.htm")
                 Dim frm = WithCases(2)
                 Try
                     ' ExportTo answers the export's dialogs with both names, and one export
                     ' writes both the XML and the HTML file.
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' There is one Record per case. Bars are written as text such as "4-D19", and
                     ' results such as QA are written with the record.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Equal("4-D19", doc.GetElementsByTagName("開口縦筋")(1).InnerText)
                     Assert.Equal("1564", doc.GetElementsByTagName("QA")(1).InnerText)
                     Assert.Contains("C2", IO.File.ReadAllText(htm))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         ' mnuNew emptied the cases just before, so no question comes first and
                         ' only the file name is answered.
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     ' Inputs come back as they were typed ("1.2", "600", "800"), counts as
                     ' NumericUpDown Decimals, and bars as the same combo indexes.
                     Assert.Equal({"C2", "1.2", "600", "800"}, {u.cboTitle.Text, u.txtDatf4.Text, u.txtDatf9.Text, u.txtDatf10.Text})
                     Assert.Equal({4D, 200D, 100D}, {u.txtDati1.Value, u.txtDati0.Value, u.txtDati7.Value})
                     Assert.Equal({3, 1, 0}, {u.cboBar20.SelectedIndex, u.cboBar22.SelectedIndex, u.cboBar24.SelectedIndex})
                     ' an imported case is stored unchecked until it is calculated again
                     Assert.Equal("", u.lblResf9.Text)
                     ' Recalculating the imported inputs gives the same QA of 1564 that was
                     ' exported.
                     u.btnCalc.PerformClick()
                     Assert.Equal("1564", u.lblResf9.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfBrokenFileKeepsCases()
        OnUi(Sub()
                 Dim bad = TempFile("bad.xml")
                 ' The document stops inside its first Record and has no closing tags.
                 IO.File.WriteAllText(bad, "<耐震壁の設計><Record><Name>x</Name>")
                 Dim frm = WithCases(1)
                 Try
                     ' With t_count at 0, no question comes before the file dialog, so the answers
                     ' are the file name and then the Ok of the message.
                     t_count = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(bad), ModalAnswers.Ok)
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' The one stored case survives the failed import, and copying it brings back
                     ' C1.
                     Assert.Equal(1, counter)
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
                 Dim xml = TempFile("broken.xml")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ExportTo(xml, TempFile("broken.htm")))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     ' Here t_count was not zeroed, so the Yes answers the question that comes
                     ' before the file dialog.
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' Neither the count nor case 2's title changes, so the first, readable Record
                     ' was not stored either.
                     Assert.Equal(2, counter)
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
                 Dim pdf = TempFile("walls.pdf")
                 Dim frm = WithCases(2)
                 Try
                     ' The file name answers the save dialog, and No declines opening the finished
                     ' PDF.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 Finally
                     Shut(frm)
                 End Try
                 ' The text is read only after Shut, so the file is complete. It must carry the
                 ' title, the heading and the QA check line.
                 Dim text = PdfText(pdf)
                 Assert.Contains("C2", text)
                 Assert.Contains("耐震壁の設計", text)
                 Assert.Contains("QA = 1564kN > Qd", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryCase()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     Dim drawn As Integer = 0
                     ' Each PrintPage counts one page. PreviewPrintController draws the pages into
                     ' images instead of sending them to a printer.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Toolbar 1 button 2 prints, and the Ok answers the one box shown on the
                         ' way.
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     Assert.True(drawn >= 1)
                     ' pr_data_count is back at 0 once printing ends.
                     Assert.Equal(0, pr_data_count)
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
                         ' Toolbar 1 button 3 shows one box titled with the preview heading, and
                         ' Cancel closes it.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     ' Unticking list item 0 and previewing leaves the first case out. onoff is
                     ' indexed from 1, so onoff(1) is 0 and onoff(2) stays 1.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Print settings show exactly one box, answered with Ok.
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
                     ' While bTrial is True, print and PDF each stop after one box naming 体験版. It
                     ' is reset in Finally because later tests share it.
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

    ''' <summary>
    ''' 高強度 is refused until it is defined; then the hoop counts with its own area, ft and pw limits
    ''' and is stored as 11 in the record. Wall A (l 6.5, h 3.4, columns 650², Fc 24 (fs 1.095), left
    ''' 4-高強度@100, right 4-D13@100, wall bars @150): r = 1 - √(1.2/(3.4·6.5)) = 0.767; pw = 4·127/(650·100)
    ''' = 0.00782 less 最小pw 0.002 as stored: Qc = 650·516.25·(1.6425 + 0.5·785·0.00582) = 1317, r·Qc = 1010;
    ''' right 650·516.25·(1.6425 + 0.5·295·0.00582) = 839, Qw = 2·71/(180·150)·180·5850·295 = 1634,
    ''' r·QA = 0.767·3790 = 2907. User allowable stresses: short-term fs 0.75 gives
    ''' Q1 = 180·6000·0.75 = 810, r·Q1 = 0.761·810 = 616 (Q1 only).
    ''' </summary>
    <Fact>
    Public Sub MaterialDialogsAndTheHighStrengthHoop()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "hi")
                     ' hi_bar at 0 leaves the high-strength hoop undefined. Picking index 10 shows
                     ' one refusal and puts the combo back to 0.
                     hi_bar = 0
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.cboBar23.SelectedIndex = 10
                         Application.DoEvents()
                         Assert.Contains("高強度せん断補強筋が使用可能になっていません", answers.Texts.Single())
                     End Using
                     Assert.Equal(0, frm.cboBar23.SelectedIndex)
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                ' txtBar1 of 1.27 gives the 127 mm² used in pw =
                                                                                ' 4·127/(650·100). txtBar3 of 785 is the hoop stress
                                                                                ' in Qc, and txtBar4 of 0.002 is the 最小pw taken off
                                                                                ' pw.
                                                                                Dim m = CType(f, frmMat3)
                                                                                m.txtBarName.Text = "KH785"
                                                                                m.txtBar0.Text = "13" : m.txtBar1.Text = "1.27" : m.txtBar2.Text = "295"
                                                                                m.txtBar3.Text = "785" : m.txtBar4.Text = "0.002" : m.txtBar5.Text = "1.2"
                                                                                m.chkHiBar.Checked = True
                                                                            End Sub))
                         frm.mnuHiBar.PerformClick()
                     End Using
                     frm.cboBar23.SelectedIndex = 10
                     frm.mnuWrite.PerformClick()
                     Assert.Equal(1, counter)
                     ' the record keeps it at 11 (after the title and 30 Singles, dati(9))
                     Assert.Equal(11S, BitConverter.ToInt16(IO.File.ReadAllBytes(FilWrk), 51 + 120 + 2 * 9))
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal(10, frm.cboBar23.SelectedIndex)
                     ' These inputs turn the copied case into wall A of the summary, with the
                     ' high-strength hoop still on the left.
                     frm.txtDatf1.Text = "6.5" : frm.txtDatf2.Text = "3.4" : frm.cboFc.Text = "24" : frm.txtDati0.Value = 150
                     frm.txtDatf6.Text = "650" : frm.txtDatf7.Text = "650" : frm.txtDatf8.Text = "650" : frm.txtDatf9.Text = "650"
                     frm.txtDati4.Value = 4 : frm.txtDati6.Value = 4 : frm.cboBar24.SelectedIndex = 1
                     frm.btnCalc.PerformClick()
                     ' The labels give left r·Qc = 0.767·1317 = 1010 and r·QA = 0.767·3790 = 2907.
                     Assert.Equal({"1010", "2907"}, Shown(frm, 7, 9))
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim m = CType(f, frmMat2)
                                                                                ' txtCon1 of 0.75 is the short-term fs that the
                                                                                ' summary's Q1 = 180·6000·0.75 = 810 uses. Ticking
                                                                                ' chkUse sets user_mat to 1.
                                                                                m.txtBar0.Text = "195" : m.txtBar1.Text = "295" : m.txtBar2.Text = "215"
                                                                                m.txtBar3.Text = "345" : m.txtBar4.Text = "215" : m.txtBar5.Text = "390"
                                                                                m.txtCon0.Text = "0.5" : m.txtCon1.Text = "0.75" : m.txtCon2.Text = "7" : m.txtCon3.Text = "14"
                                                                                m.chkUse.Checked = True
                                                                            End Sub))
                         frm.mnuUserMat.PerformClick()
                     End Using
                     Assert.Equal(1, user_mat)
                     ' Enter brings back the known wall and its D10 hoops. With Q1 only, r·Q1 =
                     ' 0.761·810 = 616.
                     Enter(frm, "user")
                     frm.cboMethod.SelectedIndex = 1
                     frm.btnCalc.PerformClick()
                     Assert.Equal("616", frm.lblResf9.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' The bar-material link opens one box whose title starts with 鉄筋材料, and
                         ' Cancel closes it.
                         ClickLink(frm.LinkBarMat)
                         Assert.StartsWith("鉄筋材料", answers.Texts.Single())
                     End Using
                     ' no help file here: the help items do nothing
                     frm.mnuContents.PerformClick()
                     frm.mnuSearch.PerformClick()
                 Finally
                     ' hi_bar and user_mat are shared, so they are reset even when an assert
                     ' fails, and later tests see no high-strength bar and no user stresses.
                     hi_bar = 0
                     user_mat = 0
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
                         ' WithCases left one unsaved case, so ending asks first. Cancel keeps the
                         ' window open.
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub
End Class
