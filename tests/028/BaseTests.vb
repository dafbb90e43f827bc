''' <summary>
''' 独立基礎の設計 (R10): each job through frmBase / frmBase0 and the rules they rest on. The known
''' footing is 2000×2000, D1 = D2 = 800, column 600×600, dt 80, NL 1200 kN, Fc 21, γ 24, no
''' moments, no eccentricity.
''' </summary>
Public Class BaseTests
    ''' <summary>
    ''' xUnit creates a new BaseTests for each Fact, so RcFamily.Start runs through OnUi before
    ''' every test in this class. Each test then builds the footings and forms it needs itself.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Every file these tests write, delete or reopen gets its path here, under RcFamily.Work.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(RcFamily.Work, name)
    End Function

    ''' <summary>
    ''' The boxes map to the known footing: txtDatf0 is NL, 2 and 3 are Lx and Ly, 4 and 5 are D1
    ''' and D2, 6 and 7 are the column, and 10 is the allowable pressure fe. Boxes this sub never
    ''' touches, such as NE in txtDatf1, dt in txtDatf8 and the moment in txtDatf11, keep what the
    ''' form already holds. A test that needs them sets them after this call, since Enter would not
    ''' reset them.
    ''' </summary>
    Private Shared Sub Enter(frm As frmBase, title As String)
        frm.txtDatf0.Text = "1200"
        frm.txtDatf2.Text = "2000"
        frm.txtDatf3.Text = "2000"
        frm.txtDatf4.Text = "800"
        frm.txtDatf5.Text = "800"
        frm.txtDatf6.Text = "600"
        frm.txtDatf7.Text = "600"
        frm.txtDatf10.Text = "400"
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>A shown frmBase with n confirmed footings titled F1..Fn.</summary>
    Private Shared Function WithCases(n As Integer) As frmBase
        ' The form is shown and made active before any menu click. Each mnuWrite is expected to
        ' store one more footing, so after the loop counter equals n, which
        ' WriteCopySortDeleteAndToolbars checks as 3.
        Dim frm As New frmBase
        frm.Show()
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, "F" & i)
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmBase0
        ' When several update windows have been opened, Last picks the most recently opened
        ' frmBase0. That is the one the tests drive, and it is made active before being returned.
        Dim u = Application.OpenForms.OfType(Of frmBase0)().Last()
        Active(u)
        Return u
    End Function





    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub KnownFootingShowsItsResults()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "known")
                     frm.btnCalc.PerformClick()
                     ' W = 24 kN/m³ · 2 · 2 · 0.8 = 76.8, ΣN = 1276.8
                     Assert.Equal("77", frm.lblResf0.Text)
                     ' The labels hold whole numbers: 76.8 shows as "77" and 1276.8 as "1277".
                     Assert.Equal("1277", frm.lblResf1.Text)
                     ' uniform contact pressure ΣN / 4 m² = 319.2 kN/m², under fe 400
                     Assert.Equal("319", frm.lblResf3.Text)
                     ' 319.2 stays below fe 400, so the pressure label keeps its normal black.
                     Assert.Equal(Color.Black, frm.lblResf3.ForeColor)
                     ' cantilever 0.7 m: Q = 300 · 0.7 · 2 = 420 kN, M = 420 · 0.35 = 147 kN·m
                     Assert.Equal("147", frm.lblResf5.Text)
                     Assert.Equal("420", frm.lblResf7.Text)
                     Assert.Equal("147", frm.lblResf18.Text)     ' the same in Y
                     Assert.Equal("", frm.lblResf53.Text)         ' no error message
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PressureOverTheAllowableIsMarked()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "soft soil")
                     ' With fe lowered to 300, the 319.2 kN/m² of the known footing now exceeds
                     ' the allowable, so the pressure label must turn red. mnuCalc is expected to
                     ' calculate just as btnCalc does.
                     frm.txtDatf10.Text = "300"
                     frm.mnuCalc.PerformClick()
                     Assert.Equal(Color.Red, frm.lblResf3.ForeColor)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SelfWeightCanBeLeftOut()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "no weight")
                     ' With chkWeight1 on, W drops out: lblResf0 stays empty and ΣN equals NL
                     ' alone.
                     frm.chkWeight1.Checked = True
                     frm.btnCalc.PerformClick()
                     Assert.Equal("", frm.lblResf0.Text)
                     Assert.Equal("1200", frm.lblResf1.Text)
                     Assert.Equal("300", frm.lblResf3.Text)     ' 1200 / 4 m²
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub DroppedShortTermCaseKeepsNoEdgePressure()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "F1")
                     frm.txtDatf1.Text = "300"                   ' NE 300: a short-term case, σ (1276.8 + 300) / 4
                     frm.btnCalc.PerformClick()
                     ' The second calculation runs with NE cleared, and only then is the footing
                     ' written. What the test reads back therefore reflects the last calculation,
                     ' not the one with NE.
                     frm.txtDatf1.Text = ""                      ' then none: its row is stored empty
                     frm.btnCalc.PerformClick()
                     frm.mnuWrite.PerformClick()
                     ' In VB each As clause types the names before it that have none, so datf and
                     ' resf are Single and every other array here is Integer.
                     Dim datf(18), resf(1, 25) As Single, dati1(1), dati2(13), resi(1, 1), ls(1), kei_mat(10) As Integer
                     Dim title As String = ""
                     ' base_a_ref is expected to return 1 for record 1. The stored row of the
                     ' dropped short-term case must come back as ls(1) 0 and resf(1, 25) 0, not
                     ' the 300 kN case calculated first.
                     Assert.Equal(1, base_a_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, 1))
                     Assert.Equal(0, ls(1))
                     Assert.Equal(0.0F, resf(1, 25))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub EmptyPlanSizeIsRefused()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "no Lx")
                     frm.txtDatf2.Text = ""
                     ' The Ok answer closes the message, and Single() asserts that exactly one
                     ' modal text appeared during the calculation.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains("[ Lx ] または [ Ly ]", answers.Texts.Single())
                     End Using
                     ' The refused calculation leaves the results empty.
                     Assert.Equal("", frm.lblResf1.Text)
                     Enter(frm, "column too big")
                     ' A 2500 mm column is wider than Lx 2000, so 確定 must show this message. A
                     ' counter of 0 shows that neither of the two attempts stored a footing.
                     frm.txtDatf6.Text = "2500"
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuWrite.PerformClick()             ' 確定 checks first and stores nothing
                         Assert.Contains("柱の形状が基礎の形状よりも大きい", answers.Texts.Single())
                     End Using
                     Assert.Equal(0, counter)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub EccentricMomentTiltsThePressure()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "moment")
                     frm.txtDatf11.Text = "200"                  ' MLx
                     frm.btnCalc.PerformClick()
                     ' With MLx 200, the two edge pressures must differ.
                     Assert.NotEqual(frm.lblResf3.Text, frm.lblResf4.Text)
                     Assert.NotEqual("", frm.lblResf2.Text)    ' eccentricity e = M / N
                     frm.chkHenshin.Checked = False              ' moments off: inputs locked
                     Assert.False(frm.txtDatf11.Enabled)
                     ' The 200 is still in the disabled box, yet the pressures come out equal, so
                     ' locked moment inputs are not used in the calculation.
                     frm.btnCalc.PerformClick()
                     Assert.Equal(frm.lblResf3.Text, frm.lblResf4.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub InputRules()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     ' A new form starts with chkXY on and cboBar1 disabled.
                     Assert.True(frm.chkXY.Checked)             ' same bars both ways
                     Assert.False(frm.cboBar1.Enabled)
                     frm.cboBar0.SelectedIndex = 3
                     ' While chkXY is checked, a choice in cboBar0 is mirrored into cboBar1.
                     Assert.Equal(3, frm.cboBar1.SelectedIndex)
                     frm.chkXY.Checked = False
                     Assert.True(frm.cboBar1.Enabled)
                     frm.cboBar0.SelectedIndex = 4
                     ' Once chkXY is off, cboBar1 keeps its 3 when cboBar0 moves to 4, so the two
                     ' no longer follow each other.
                     Assert.Equal(3, frm.cboBar1.SelectedIndex)
                     ' D1 is copied to an empty D2 when its box loses focus
                     frm.txtDatf4.Text = "700"
                     frm.txtDatf5.Text = ""
                     ' OnLostFocus is protected on Control, so it is reached by reflection.
                     ' Invoking it on txtDatf4 runs the lost-focus handling without moving focus.
                     GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.txtDatf4, {EventArgs.Empty})
                     Assert.Equal("700", frm.txtDatf5.Text)
                     ' 付着 0.8fa switches the headings after a calculation
                     Enter(frm, "fuchaku")
                     frm.chkFuchaku.Checked = True
                     frm.btnCalc.PerformClick()
                     ' The heading only switches once a calculation has run with chkFuchaku on.
                     Assert.Equal("0.8fa", frm.LabelFa1.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SketchShowsLegendOrShape()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "sketch")
                     Dim painted As Integer = 0
                     ' The handler counts every paint of picShape. Both assertions below require
                     ' the paint to have run by the time the radio change returns.
                     AddHandler frm.picShape.Paint, Sub(s, e) painted += 1
                     frm.radPic1.Checked = True                  ' 姿図: drawn from the inputs
                     Assert.True(painted > 0)
                     ' Drawing the 姿図 from the inputs must leave the inputs themselves as entered.
                     Assert.Equal("2000", frm.txtDatf2.Text)
                     frm.radPic0.Checked = True                  ' 凡例図
                     Assert.True(painted > 1)
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     ' Enter never sets txtDatf8, so this 80 is what the form keeps after three
                     ' writes, while the title is cleared.
                     Assert.Equal("80", frm.txtDatf8.Text)     ' dt carries over to the next footing
                     ' After this copy the form holds F3's data again, as the next two assertions
                     ' show.
                     PressTool(frm.ToolBar1, 4)              ' copy the last footing
                     Assert.Equal("F3", frm.txtTitle.Text)
                     Assert.Equal("2000", frm.txtDatf2.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' Picking list index 0 in frmTitle loads F1 into the
                                                           ' form.
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("F1", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           ' Selecting F3 (index 2) and moving it up gives the
                                                           ' order F1, F3, F2.
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     ' mnuCopy1 copies the last footing, so getting F2 here proves that the sort
                     ' was stored.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("F2", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' Item 0 is F1. The OK click is queued with
                                                           ' BeginInvoke so it runs from the dialog's message
                                                           ' loop rather than inside this handler. The Yes then
                                                           ' answers the question that follows.
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     ' With F1 deleted, F3 and F2 remain, and lblCount shows the same 2 as
                     ' counter.
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "F4")
                     ' ToolBar2 button 0 writes like mnuWrite, raising counter from 2 to 3.
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     ' ToolBar2 button 1 opens the update window.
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
                     ' The update window opens on the last footing, with its position shown as
                     ' "index / total".
                     Assert.Equal("F3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     ' The stored results are shown without a new calculation, matching the known
                     ' footing's 1277.
                     Assert.Equal("1277", u.lblResf1.Text)
                     Assert.Equal(3, u.cboTitle.Items.Count)
                     ' mnuBefore and ToolBar2 button 1 each step one footing back, and button 2
                     ' steps one forward.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("F2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("F1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("F2", u.cboTitle.Text)
                     ' Choosing from the list jumps straight to a footing.
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("F3", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored footing
                     u.txtDatf0.Text = "2400"
                     u.btnCalc.PerformClick()
                     ' The result is 2400 + 76.8 = 2476.8, shown as "2477".
                     Assert.Equal("2477", u.lblResf1.Text)
                     ' The "1" is typed but never calculated. mnuReturn bringing back 2400 shows
                     ' that btnCalc had stored the edit.
                     u.txtDatf0.Text = "1"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("2400", u.txtDatf0.Text)
                     u.radPic1.Checked = True                    ' 姿図 in the update window
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' The erase asks first, and Yes confirms it. F3 was shown, so F1 and F2
                         ' remain, giving "2 / 2".
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal("2 / 2", u.lblCount.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           ' Moving F2 (index 1) up makes the order F2, F1, so
                                                           ' the window must then show F1 as the last footing.
                                                           s.lstTitle.SelectedIndex = 1
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(u) : u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal("F1", u.cboTitle.Text)     ' the last footing after sorting
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' Item 0 is now F2, and deleting it leaves only F1.
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(u) : u.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal("1 / 1", u.lblCount.Text)
                     ' ToolBar2 button 0 returns to the new-footing window. The update window is
                     ' still used afterwards.
                     PressTool(u.ToolBar2, 0)                ' add: back to the new-footing window
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected, so it is invoked by reflection with one
                         ' notch (delta 120). The test expects a message about the wheel instead
                         ' of a change of footing.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Contains("ホイール", answers.Texts.Single())
                     End Using
                     u.mnuClose.PerformClick()
                     ' mnuClose hides the update window; the test only asserts that it is no
                     ' longer visible.
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ''' <summary>Erasing the only footing, then writing a new one: the update window opens on the new footing.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyFootingShowsTheNewOne()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Erasing the only footing must leave counter at 0.
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     Enter(frm, "F9")
                     ' NL 2400 marks the new footing, so the update window cannot pass by showing
                     ' stale F1 data.
                     frm.txtDatf0.Text = "2400"
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("F9", Update0().cboTitle.Text)
                     Assert.Equal("2400", Update0().txtDatf0.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>F3 shown, F1 then F3 picked with the keys (no list opened): F3 keeps its title.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' Setting SelectedIndex directly picks titles without opening the drop-down.
                     ' Going F3 → F1 → F3 must still end with F3's title, not F1's.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("F3", u.cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        OnUi(Sub()
                 Dim file = TempFile("round.R10")
                 Using frm = WithCases(2)
                     ' The FileName answer fills the save dialog that mnuName opens.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim head = IO.File.ReadAllBytes(file)
                     ' The file holds 2 + 2 + 1 header bytes and then 387 bytes for each footing.
                     ' With two footings that is 779 bytes.
                     Assert.Equal(2 + 2 + 1 + 2 * 387, head.Length)
                     Assert.Equal(1910, BitConverter.ToInt16(head, 2))  ' data_id_r3 of job 10
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' mnuNew asks before dropping unsaved footings. The Yes lets it go on,
                         ' and counter 0 confirms all footings are gone.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' ToolBar1 button 0 opens the file. Both footings come back, and the
                         ' update window shows the last one, F2.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("F2", Update0().cboTitle.Text)
                     Assert.Equal("1200", Update0().txtDatf0.Text)
                     ' 上書き保存 writes the same file again
                     IO.File.Delete(file)
                     ' No answers are prepared here. ToolBar1 button 1 must rewrite the file under
                     ' the name it was opened from without asking for one.
                     PressTool(frm.ToolBar1, 1)
                     Assert.True(IO.File.Exists(file))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatSaveWritesTheVersionHeader()
        OnUi(Sub()
                 Dim file = TempFile("old.R10")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuNameOld.PerformClick()
                     End Using
                     ' The old-format save puts VERSION_ID in bytes 2..3 instead of 1910.
                     Assert.Equal(VERSION_ID, BitConverter.ToInt16(IO.File.ReadAllBytes(file), 2))
                     frm.mnuCopy1.PerformClick()             ' the work file is whole again
                     Assert.Equal("F2", frm.txtTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("bases.zip")
                 ' The zip is removed first, so the test always starts from a new archive.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           ' The name typed in frmWriteZip becomes the entry
                                                           ' bases.R10, found as plain ASCII among the zip's
                                                           ' bytes.
                                                           CType(f, frmWriteZip).TextBox1.Text = "bases"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     Assert.Contains("bases.R10", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' Opening the zip takes the file dialog first and then the OK of frmReadZip.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("F2", Update0().cboTitle.Text)
                     ' 上書き保存 of a footing file opened from a zip puts it back into the zip
                     Enter(frm, "F3")
                     frm.mnuWrite.PerformClick()
                     ' mnuSave writes the third footing back into the same zip. mnuNew then needs
                     ' no answer, and reopening must give 3 footings, not the 2 first saved.
                     frm.mnuSave.PerformClick()
                     frm.mnuNew.PerformClick()               ' saved: no question
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(3, counter)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("bases.xml"), htm = TempFile("bases.htm")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           ' Both the HTML copy and the stylesheet are
                                                           ' requested, yet the export is expected to show
                                                           ' exactly one message.
                                                           x.chkHtm.Checked = True
                                                           x.chkXsl.Checked = True
                                                           x.txtHtmPath.Text = htm
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' The export writes one Record element for each footing.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Contains("F2", IO.File.ReadAllText(htm))
                     ' The import is answered in order: Yes to its question, then the file name.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("F2", u.cboTitle.Text)
                     Assert.Equal("1200", u.txtDatf0.Text)
                     Assert.Equal("2000", u.txtDatf2.Text)
                     ' Recalculating imported data gives the known 1277, so the inputs survive the
                     ' XML round trip.
                     u.btnCalc.PerformClick()
                     Assert.Equal("1277", u.lblResf1.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfBrokenFileKeepsCases()
        OnUi(Sub()
                 Dim bad = TempFile("bad.xml")
                 ' The document is cut off after one Title, with no closing tags.
                 IO.File.WriteAllText(bad, "<独立基礎の設計><Record><Title>x</Title>")
                 Using frm = WithCases(1)
                     ' t_count is set to 0 before the import.
                     t_count = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(bad), ModalAnswers.Ok)
                         frm.mnuImpXml.PerformClick()
                         ' The last modal text must report that nothing readable was found.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' The failed import must leave the one written footing in place, and a copy
                     ' still brings back F1.
                     Assert.Equal(1, counter)
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("F1", frm.txtTitle.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two footings stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheFootings()
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml")
                 ' This export asks only for the XML, with no HTML.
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
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     ' The failed import keeps the titles as well as the count.
                     Assert.Equal("F2", get_title(2))
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheFootingAndItsSketch()
        OnUi(Sub()
                 Dim pdf = TempFile("bases.pdf")
                 Using frm = WithCases(2)
                     ' The No declines opening the finished PDF.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 ' The file is checked after the form is disposed; a real PDF starts with "%PDF".
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 Dim text = PdfText(pdf)
                 Assert.Contains("F2", text)
                 Assert.Contains("独立基礎の設計", text)
                 ' 700 is the cantilever (2000 − 600) / 2 drawn in the sketch.
                 Assert.Contains("700", text)                    ' the sketch's cantilever dimension
             End Sub)
    End Sub

    ''' <summary>
    ''' A file of the old standard (flag byte 0, so unit_si 0) prints stresses unconverted: beside τ
    ''' the allowable fs = 210 / 30 = 7.00 and beside τa the bond allowable fa = 210 / 10 = 21.00, not
    ''' a tenth of them.
    ''' </summary>
    <Fact>
    Public Sub OldStandardFilePrintsTheAllowablesUnscaled()
        OnUi(Sub()
                 Dim file = TempFile("oldunit.R10"), pdf = TempFile("oldunit.pdf")
                 Using frm = WithCases(1)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim bytes = IO.File.ReadAllBytes(file)
                     ' Byte 4 is the flag byte of the header, and a 0 there is what makes unit_si
                     ' 0 on reading.
                     bytes(4) = 0                                ' user_mat 0, unit_si 0
                     IO.File.WriteAllBytes(file, bytes)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Reopening the edited file sets unit_si from that byte, which the next
                         ' assertion checks.
                         PressTool(frm.ToolBar1, 0)
                     End Using
                     Assert.Equal(0, unit_si)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         Active(frm) : frm.mnuPdf.PerformClick()
                     End Using
                 End Using
                 Dim text = PdfText(pdf)
                 Assert.Contains("< 7.00", text)
                 Assert.Contains("< 21.00", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintAndStyle()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' Refresh makes the preview control draw its pages
                                                           ' before the dialog is cancelled.
                                                           CType(f, frmPreview).PrintPreviewControl1.Refresh()
                                                           f.DialogResult = DialogResult.Cancel
                                                       End Sub)
                         PressTool(frm.ToolBar1, 3)
                         ' ToolBar1 button 3 shows exactly one modal window, the preview.
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Assert.Equal(0, pr_data_count)          ' every footing was drawn
                     ' 選択印刷 with one footing ticked goes on to the preview
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Unticking item 0 leaves only F2 chosen. btnPreview
                                                           ' goes on to the preview, which the Cancel answers.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' onoff is indexed by footing number from 1: F1 is 0 (not chosen) and F2 is 1
                     ' (chosen).
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         ' mnuPrnset is expected to show one dialog, closed with Ok.
                         Assert.Single(answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryFooting()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' PreviewPrintController renders the pages in memory, so PrintPage runs and
                     ' is counted without sending anything to a printer.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                     Assert.Equal(0, pr_data_count)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SelectedPrintEndsWithTheLastChosenFooting()
        OnUi(Sub()
                 Using frm = WithCases(2), bmp As New Bitmap(400, 400), g = Graphics.FromImage(bmp)
                     ' The print routines draw on a 400×400 bitmap's Graphics, prepared by
                     ' pr_init.
                     pr_init(g, 2000, 2000)
                     pr_xn = 1 : pr_yn = 1                       ' one footing a page
                     ' ReDim gives onoff indices 0 to 3, all 0, before the two choices are set.
                     ReDim onoff(3)
                     onoff(1) = 1 : onoff(2) = 0                 ' only F1 chosen: it fills page 1, and nothing follows
                     pr_some_data = 1 : pr_page_count = 1 : pr_data_count = 1
                     Try
                         ' base_a_180 is expected to return 0, meaning no further page after F1's.
                         Assert.Equal(0, base_a_180(g))
                     Finally
                         ' pr_some_data is shared state, so it is put back to 0 even when the
                         ' assertion fails, leaving later tests unaffected.
                         pr_some_data = 0
                     End Try
                 End Using
             End Sub)
    End Sub

    ' ---- tools and help ----------------------------------------------------------------

    <Fact>
    Public Sub MaterialDialogsOpen()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' The material dialog is cancelled; Single asserts that it was the only
                         ' modal window.
                         Active(frm) : frm.mnuUserMat.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     ' no help file here: the help items do nothing
                     frm.mnuContents.PerformClick()
                     frm.mnuSearch.PerformClick()
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub BarGradesPerSizeOfferTheThreeGrades()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Dim grades As Integer
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' The first ComboBox among all of the dialog's
                                                           ' controls is the grade list, and its item count is
                                                           ' read before cancelling.
                                                           grades = ModalAnswers.AllControls(f).OfType(Of ComboBox)().First().Items.Count
                                                           f.DialogResult = DialogResult.Cancel
                                                       End Sub)
                         ' The dialog opens from the link label, whose click ClickLink raises.
                         Active(frm) : ClickLink(frm.LinkBarMat)
                         Assert.StartsWith("鉄筋材料", answers.Texts.Single())
                     End Using
                     Assert.Equal(3, grades)                     ' SD295, SD345, SD390
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub EndAsksBeforeDroppingUnsavedFootings()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Quitting with an unsaved footing asks first, and Cancel must keep the
                         ' form open.
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub
End Class
