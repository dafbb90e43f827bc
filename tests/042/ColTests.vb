''' <summary>
''' 柱の設計(RC) (R03): each job through frmCol / frmCol0 and the rules they rest on. The known
''' column is 600×600, Fc 21, cover 40, 4-D22 per face, hoops 2-D10@100, NL 1000, NE 500, ML 100,
''' ME 200, QL 50, QE 100, face length 0.5 (kN, m), both directions.
''' </summary>
Public Class ColTests
    ''' <summary>
    ''' xUnit builds a new ColTests for every test, so RcFamily.Start runs on the UI thread before
    ''' each one. Every test body then also runs through OnUi, because the forms must be created and
    ''' clicked on that thread.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Every test uses a fixed file name under RcFamily.Work, so a later run overwrites or deletes
    ''' the files of an earlier run instead of piling up new ones.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(RcFamily.Work, name)
    End Function

    Private Shared Sub Enter(frm As frmCol, title As String)
        ' The twenty strings fill txtDatf0..txtDatf19 in index order. Even indices are X and odd
        ' ones are Y: size, NL, NE, ML, ME, QL, QS, QE and face length. The Y size (2, 3), the Y
        ' NL (5) and both QS boxes (14, 15) are left empty.
        Dim vals() As String = {"600", "600", "", "", "1000", "", "500", "500", "100", "100", "200", "200", "50", "50", "", "", "100", "100", "0.5", "0.5"}
        Dim boxes() As TextBox = {frm.txtDatf0, frm.txtDatf1, frm.txtDatf2, frm.txtDatf3, frm.txtDatf4, frm.txtDatf5, frm.txtDatf6, frm.txtDatf7, frm.txtDatf8, frm.txtDatf9,
                                  frm.txtDatf10, frm.txtDatf11, frm.txtDatf12, frm.txtDatf13, frm.txtDatf14, frm.txtDatf15, frm.txtDatf16, frm.txtDatf17, frm.txtDatf18, frm.txtDatf19}
        ' Boxes and values are paired by position, so reordering either array moves every load
        ' into a different field.
        For i As Integer = 0 To 19
            boxes(i).Text = vals(i)
        Next
        ' The integer spinners come in X/Y pairs: 0/3 are bars per face, 1/4 are hoop legs and 2/5
        ' are the hoop pitch in mm. Together they give the 4-D22 and 2-D10@100 of the known
        ' column.
        frm.txtDati0.Value = 4
        frm.txtDati3.Value = 4
        frm.txtDati1.Value = 2
        frm.txtDati4.Value = 2
        frm.txtDati2.Value = 100
        frm.txtDati5.Value = 100
        ' The title is set last, after the data, so whatever stores the case next picks up this
        ' title.
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>A shown frmCol with n confirmed cases titled C1..Cn.</summary>
    Private Shared Function WithCases(n As Integer) As frmCol
        ' Each of the n cases is entered with the same known data and only a new title, so the
        ' tests tell cases apart by title alone.
        Dim frm As New frmCol
        frm.Show()
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, "C" & i)
            ' After each 確定 the title box is empty again (checked in
            ' WriteCopySortDeleteAndToolbars), and the case count rises by one. With WithCases(3),
            ' counter is 3.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmCol0
        ' Last() takes the newest frmCol0 among Application.OpenForms, so a window opened by the
        ' current action wins over any older instance still listed.
        Dim u = Application.OpenForms.OfType(Of frmCol0)().Last()
        Active(u)
        Return u
    End Function

    ''' <summary>The form's result array (offsets per direction from i·16, as col_150 fills it).</summary>
    Private Shared Function Resf(frm As frmCol) As Single()
        ' Reflection reads the private resf field directly. X results sit at 0..15 and Y results
        ' at 16..31, so index 14 for X matches 16 + 14 for Y.
        Return CType(GetType(frmCol).GetField("resf", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), Single())
    End Function





    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub CheckOfKnownColumnShowsItsResults()
        ' Only X labels are checked. With NL 1000 and NE 500, lblResf2 is the compression minus
        ' the seismic part: 1000 − 500 = 500.
        OnUi(Sub()
                 Using frm As New frmCol
                     frm.Show()
                     Enter(frm, "known")
                     frm.btnCalc0.PerformClick()
                     ' NS+ = NL + NE, NS- = NL - NE, MS = ML + |ME - QE·L| = 100 + 150
                     Assert.Equal("1500", frm.lblResf0.Text)
                     Assert.Equal("500", frm.lblResf2.Text)
                     Assert.Equal("250", frm.lblResf4.Text)
                     ' QL / (b·j·αL·fs) = 5 t / (60·0.875·53.65·1.0·7.0 kg/cm²) = 0.254
                     Assert.Equal("0.25", frm.lblResf14.Text.Trim())
                     ' pw = 2·0.71 / (60·10) = 0.237 %
                     Assert.Equal("0.24", frm.lblResf18.Text.Trim())
                     ' A ratio of 0.25 is expected to be drawn in black. The Trim calls above are
                     ' there because these ratio labels may carry padding around the number.
                     Assert.Equal(Color.Black, frm.lblResf14.ForeColor)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SizingFillsBarCountsThatAreZero()
        ' Only ranges are asserted, not exact counts: a bar count above 0 and below 999, at least
        ' two hoop legs, and a filled result label after mnuCalc1.
        OnUi(Sub()
                 Using frm As New frmCol
                     frm.Show()
                     Enter(frm, "auto")
                     frm.mnuCalc1.PerformClick()
                     Assert.True(frm.txtDati0.Value > 0 AndAlso frm.txtDati0.Value < 999)
                     Assert.True(frm.txtDati1.Value >= 2)
                     Assert.NotEqual("", frm.lblResf8.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' αL is each direction's own: X with ML 20, QL 50 gives 4 / (2 / (5·0.5365) + 1) = 2.29, cut to
    ''' 1.5; Y without long-term shear keeps 1.0, QL capacity 0.001·60·53.65·0.875·1.0·7.0 = 19.72 t.
    ''' </summary>
    <Fact>
    Public Sub AlphaLOfADirectionWithoutLongTermShearIsOne()
        ' Lowering X ML from 100 to 20 changes X alone. Setting Y QL to 0 turns off the αL formula
        ' for Y, so each direction's αL is checked against its own loads.
        OnUi(Sub()
                 Using frm As New frmCol
                     frm.Show()
                     Enter(frm, "αL")
                     frm.txtDatf8.Text = "20"                ' X ML
                     frm.txtDatf13.Text = "0"                ' Y QL
                     frm.btnCalc0.PerformClick()
                     Dim r = Resf(frm)
                     ' r(14) is αL in the X block and r(16 + 14) the same slot in the Y block. The
                     ' Y value must stay 1.0 even though X is cut to 1.5.
                     Assert.Equal(1.5!, r(14))
                     Assert.Equal(1.0!, r(16 + 14))
                     ' The Single is widened to Double, and both sides are rounded to 2 decimals
                     ' before comparing. That is why 19.716 from the formula matches 19.72.
                     Assert.Equal(19.72, r(16 + 10), 2)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Method 3 (QS = QL + QE = 15 t): αS = 4 / (25 / (15·0.5365) + 1) = 0.97, raised to 1.0, and the
    ''' hoops keep fy 2950: 0.001·60·53.65·0.875·(0.667·10.5 + 0.5·2950·(0.002367 - 0.002)) = 21.25 t,
    ''' so the ratio is 15 / 21.25 = 0.71.
    ''' </summary>
    <Fact>
    Public Sub ShearMethodThreeKeepsTheHoopStrength()
        ' Only the short-term ratio label lblResf16 is checked. It is 15 t of QS over the 21.25 t
        ' capacity computed with the hoop fy kept at 2950.
        OnUi(Sub()
                 Using frm As New frmCol
                     frm.Show()
                     Enter(frm, "method 3")
                     ' Index 3 of cboXqs selects shear method 3. With the known data, QS is then
                     ' QL + QE = 50 + 100 kN = 15 t.
                     frm.cboXqs.SelectedIndex = 3
                     frm.btnCalc0.PerformClick()
                     Assert.Equal("0.71", frm.lblResf16.Text.Trim())
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub EmptyConcreteStrengthIsRefused()
        ' Clearing cboFc makes both 計算 and 確定 stop before doing any work.
        OnUi(Sub()
                 Using frm As New frmCol
                     frm.Show()
                     Enter(frm, "no Fc")
                     frm.cboFc.Text = ""
                     ' ModalAnswers.Ok answers the message box, and Texts.Single demands exactly
                     ' one dialog. A second warning or a missing one fails the test.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc0.PerformClick()
                         Assert.Contains("コンクリート強度", answers.Texts.Single())
                     End Using
                     ' The result label stays empty, so the refused calculation wrote nothing to
                     ' the form.
                     Assert.Equal("", frm.lblResf0.Text)
                     ' 確定 runs the same check and stores nothing
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuWrite.PerformClick()
                     End Using
                     ' The counter is still 0, because the refused 確定 stored no case.
                     Assert.Equal(0, counter)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub InputRulesFollowShapeDirectionAndShearMethod()
        ' A fresh frmCol starts with both directions ticked and with the rectangle shape, and the
        ' checks below rely on those defaults.
        OnUi(Sub()
                 Using frm As New frmCol
                     frm.Show()
                     Assert.False(frm.txtDatf2.Enabled)       ' both directions: Y size mirrors X
                     frm.chkHoko0.Checked = False            ' Y only
                     Assert.False(frm.txtDatf0.Enabled)
                     Assert.True(frm.txtDatf2.Enabled)
                     Assert.False(frm.txtDati0.Enabled)
                     ' Both directions are ticked again first, so the disabled width at the next
                     ' check comes from the circle shape and not from the Y-only mode.
                     frm.chkHoko0.Checked = True
                     frm.cboShape.SelectedIndex = 1          ' circle: no width
                     Assert.False(frm.txtDatf0.Enabled)
                     frm.cboXqs.SelectedIndex = 1            ' QS from end moments: type combos on
                     Assert.True(frm.cboQs0.Enabled)
                     Assert.False(frm.txtQs0.Enabled)        ' type 0 (column My) needs no value
                     ' Choosing type 1 in cboQs0 enables its value box. This shows that txtQs0
                     ' follows the chosen type and not just the method.
                     frm.cboQs0.SelectedIndex = 1
                     Assert.True(frm.txtQs0.Enabled)
                     Assert.False(frm.txtQs10.Enabled)       ' QE factor only with method 2
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub HighStrengthHoopNeedsItsMaterial()
        OnUi(Sub()
                 Using frm As New frmCol
                     frm.Show()
                     ' hi_bar is global. Setting it to 0 means no high-strength material is
                     ' defined, so picking that bar must warn and be undone.
                     hi_bar = 0
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Index 11 of cboBar2 is the high-strength hoop entry. Choosing it
                         ' without the material shows the 高強度せん断補強筋 message.
                         frm.cboBar2.SelectedIndex = 11
                         Assert.Contains("高強度せん断補強筋", answers.Texts.Single())
                     End Using
                     ' The selection falls back to index 0, so no case can keep a high-strength
                     ' hoop that has no material data.
                     Assert.Equal(0, frm.cboBar2.SelectedIndex)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Automatic hoops of the high-strength bar (area 0.5 cm²): QS 100 kN is under the concrete's
    ''' share, so pw stays 0.002 and X needs 0.002·60·0.1·100 / 0.5 = 2.4, so 3 hoops.
    ''' </summary>
    <Fact>
    Public Sub AutomaticHoopsOfTheHighStrengthBar()
        OnUi(Sub()
                 Using frm As New frmCol
                     frm.Show()
                     ' The material is turned on and its data copied into the global hi_bar_data
                     ' before the bar is picked, so the pick at index 11 is accepted this time.
                     hi_bar = 1
                     ' The second value, 0.5, is the bar area in cm² used in the hoop count of
                     ' this test's summary.
                     Dim hb() As Single = {10, 0.5, 0, 785, 0.002, 1.2, 0, 0}
                     hb.CopyTo(hi_bar_data, 0)
                     Enter(frm, "hi hoop")
                     frm.cboBar2.SelectedIndex = 11
                     ' A QS of 100 kN is entered for X only. It stays under the concrete's share,
                     ' so the minimum pw of 0.002 decides the hoops.
                     frm.txtDatf14.Text = "100"              ' X QS
                     frm.mnuCalc1.PerformClick()
                     ' hi_bar is reset before the assertion, so a failed assertion cannot leave
                     ' the material switched on for later tests.
                     hi_bar = 0
                     Assert.Equal(3, frm.txtDati1.Value)
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        ' Cases start as C1, C2, C3. Every step below changes their order or number, and each
        ' assertion depends on the steps before it.
        OnUi(Sub()
                 Using frm = WithCases(3)
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     ' Toolbar button 4 copies the last stored case into the input, so the title
                     ' becomes C3.
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("C3", frm.txtTitle.Text)
                     ' The frmTitle answer picks the first list row, C1, and confirms it. mnuCopy2
                     ' then loads that case instead of the last one.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1", frm.txtTitle.Text)
                     ' Sort: row 2 (C3) moves up, so C1, C2, C3 becomes C1, C3, C2. That is why
                     ' copying the last case next yields C2.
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
                     ' C1 is ticked and OK is posted with BeginInvoke, so the click runs only once
                     ' the modal frmDelete is pumping messages. Yes answers the confirmation that
                     ' follows.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     ' Deleting one of three cases leaves 2, and lblCount shows the same number as
                     ' counter.
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "C4")
                     ' Toolbar2 button 0 is 確定, so C4 brings the count back to 3.
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     ' Toolbar2 button 1 opens the update window, which Update0 finds as the
                     ' newest frmCol0.
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     Assert.True(Update0().Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowBrowsesEditsAndErases()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     ' The update window opens on the last case, C3, shown as "3 / 3", with all
                     ' three titles in its combo.
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("C3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     Assert.Equal(3, u.cboTitle.Items.Count)
                     ' Menu and toolbar paging are checked together: from C3, 前 goes to C2, the
                     ' toolbar's before goes to C1, and next returns to C2.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("C2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("C1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("C2", u.cboTitle.Text)
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("C3", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored case
                     u.txtDatf4.Text = "2000"
                     u.btnCalc0.PerformClick()
                     Assert.Equal("2500", u.lblResf0.Text)
                     ' The title is changed but not stored. 元に戻す rereads case 3, so the title
                     ' reverts to C3 while NL keeps the recalculated 2000.
                     u.cboTitle.Text = "edited"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("C3", u.cboTitle.Text)
                     Assert.Equal("2000", u.txtDatf4.Text)
                     ' Yes confirms erasing the shown case. C1 and C2 remain, and the window shows
                     ' "2 / 2".
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("2 / 2", u.lblCount.Text)
                     ' Row 1 (C2) moves up, so C1, C2 becomes C2, C1. After sorting the window
                     ' shows the last case, C1.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           s.lstTitle.SelectedIndex = 1
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(u) : u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal("C1", u.cboTitle.Text)     ' the last case after sorting
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' Ticking row 0 removes C2, leaving only C1 as "1 /
                                                           ' 1".
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(u) : u.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal("1 / 1", u.lblCount.Text)
                     Assert.Equal("C1", u.cboTitle.Text)
                     ' mnuAdd comes before the wheel test, so the wheel message is checked in the
                     ' window's state after 追加.
                     u.mnuAdd.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         u.cboTitle.Focus()
                         ' OnMouseWheel is protected, so it is invoked through reflection. A delta
                         ' of 120 is one notch up, and the title combo answers it with a message
                         ' about the ホイール.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Contains("ホイール", answers.Texts.Single())
                     End Using
                     ' Closing leaves the window hidden while frm is still open.
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        ' Three cases are written and the update window is opened on them.
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' The stop at index 0 makes the combo leave C1. If C1's text were carried
                     ' into the next case, index 2 would show C1 instead of C3.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("C3", u.cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        ' One case is written, so erasing it empties the store completely.
        OnUi(Sub()
                 Using frm = WithCases(1)
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes confirms the erase, and counter drops from 1 to 0.
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     ' A new case is written after the store has been emptied. The update window
                     ' must now find it as the only case, C9.
                     Enter(frm, "C9")
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("C9", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        ' Two cases are saved, the store is cleared, and the same file is read back.
        OnUi(Sub()
                 Dim file = TempFile("round.R03")
                 Using frm = WithCases(2)
                     ' ModalAnswers.FileName supplies the path to the save dialog behind mnuName.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim head = IO.File.ReadAllBytes(file)
                     ' For two cases the file holds 2 + 2 + 1 header bytes plus 477 bytes per
                     ' case, 959 bytes in all. Any change to the record layout breaks this count.
                     Assert.Equal(2 + 2 + 1 + 2 * 477, head.Length)
                     Assert.Equal(1903, BitConverter.ToInt16(head, 2))  ' data_id_r3 of job 3
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes confirms dropping the stored cases, so the later count of 2 can
                         ' only come from the file.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Toolbar1 button 0 opens the file. The update window then shows the last
                         ' case, C2, with the saved NL of 1000.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("C2", Update0().cboTitle.Text)
                     Assert.Equal("1000", Update0().txtDatf4.Text)
                     ' 上書き保存 writes the same file again
                     IO.File.Delete(file)
                     ' Toolbar1 button 1 is 上書き保存. It needs no dialog, so the path from mnuName
                     ' has to be remembered for the file to reappear.
                     PressTool(frm.ToolBar1, 1)
                     Assert.True(IO.File.Exists(file))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatSaveWritesTheVersionHeader()
        OnUi(Sub()
                 ' Two cases are saved through mnuNameOld into a separate file.
                 Dim file = TempFile("old.R03")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuNameOld.PerformClick()
                     End Using
                     ' The Int16 at offset 2 of the old-format file is VERSION_ID instead of the
                     ' current format's value.
                     Assert.Equal(VERSION_ID, BitConverter.ToInt16(IO.File.ReadAllBytes(file), 2))
                     frm.mnuCopy1.PerformClick()             ' the work file is whole again
                     Assert.Equal("C2", frm.txtTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 ' Any zip from an earlier run is deleted first, so the entry name found below
                 ' must come from this save.
                 Dim zip = TempFile("cases.zip")
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           ' The entry is named in frmWriteZip. It ends up as
                                                           ' cols.R03 inside the archive.
                                                           CType(f, frmWriteZip).TextBox1.Text = "cols"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' Zip headers hold entry names as plain bytes, so an ASCII search of the
                     ' whole archive finds cols.R03.
                     Assert.Contains("cols.R03", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' frmReadZip is confirmed as it opens, so its default entry is read. That
                     ' brings back both cases.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("C2", Update0().cboTitle.Text)
                     ' 上書き保存 of a case file opened from a zip puts it back into the zip
                     Enter(frm, "C3")
                     frm.mnuWrite.PerformClick()
                     frm.mnuSave.PerformClick()
                     ' No ModalAnswers wraps this call, so the cases must count as saved.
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
                 ' Two cases are exported to XML, with an HTML copy made through the stylesheet
                 ' option.
                 Dim xml = TempFile("cols.xml"), htm = TempFile("cols.htm")
                 Using frm = WithCases(2)
                     ' The dialog gets both paths and both options ticked, then OK, so one export
                     ' writes the XML and the HTML page.
                     Using answers As New ModalAnswers(Sub(f)
                                                                                 Dim x = CType(f, frmExpXml)
                                                                                 x.txtXmlPath.Text = xml
                                                                                 x.chkHtm.Checked = True
                                                                                 x.chkXsl.Checked = True
                                                                                 x.txtHtmPath.Text = htm
                                                                                 x.BtnOK.PerformClick()
                                                                             End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                         ' On failure, the dialog texts joined with "|" appear in the assertion
                         ' message and show which message the export produced.
                         Assert.True(IO.File.Exists(htm), String.Join("|", answers.Texts))
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' Each case is one Record element, so two cases give two.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Contains("C2", IO.File.ReadAllText(htm))
                     ' Yes answers a question and FileName answers the open dialog, in the order
                     ' the import shows them.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     ' The import's last case, C2, is checked for NL (txtDatf4) and for the X
                     ' depth (txtDatf1), both from the known data.
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("1000", u.txtDatf4.Text)
                     Assert.Equal("600", u.txtDatf1.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>Method 2 with 3 hoops still exports its QE factor n = 1.50.</summary>
    <Fact>
    Public Sub XmlExportKeepsTheQeFactorOfMethodTwo()
        OnUi(Sub()
                 ' One case with three hoop legs in X is exported to XML without HTML.
                 Dim xml = TempFile("qe.xml")
                 Using frm As New frmCol
                     frm.Show()
                     Active(frm)
                     Enter(frm, "C1")
                     ' Three legs replace the two set by Enter before the case is written.
                     frm.txtDati1.Value = 3
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.chkHtm.Checked = False
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' The XPath picks the n element under 短期設計せん断力 in the Place named X. The ?.
                     ' makes a missing node fail the Equal with Nothing instead of throwing.
                     Assert.Equal("1.50", doc.SelectSingleNode("//Place[@Name='X']/短期設計せん断力/n")?.InnerText)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfBrokenFileKeepsCases()
        OnUi(Sub()
                 ' The file stops inside its first Record, so it cannot be parsed as XML.
                 Dim bad = TempFile("bad.xml")
                 IO.File.WriteAllText(bad, "<柱の設計><Record><Title>x</Title>")
                 Using frm = WithCases(1)
                     ' t_count is zeroed before the import.
                     t_count = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(bad), ModalAnswers.Ok)
                         frm.mnuImpXml.PerformClick()
                         ' Texts.Last takes the final message, which says nothing could be read.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' The one stored case survives the failed import, and mnuCopy1 still brings
                     ' back C1.
                     Assert.Equal(1, counter)
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C1", frm.txtTitle.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        ' Two cases are exported, and the file is then broken by BreakAfterRecords before it is
        ' imported.
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmExpXml).txtXmlPath.Text = xml
                                                           CType(f, frmExpXml).BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     ' BreakAfterRecords damages the exported file inside its second Record.
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' Nothing from the broken file is kept. Both original cases remain, and case
                     ' 2 still has the title C2.
                     Assert.Equal(2, counter)
                     Assert.Equal("C2", get_title(2))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub StressTextImportFillsCases()
        OnUi(Sub()
                 ' Each case is a title line followed by two lines of eight numbers. The first
                 ' case uses spaces and the second commas, so both separators are covered.
                 Dim txt = TempFile("stress.txt")
                 ' In each line the X values come first, then Y: N, two end moments, then a shear.
                 ' Of the two moments, the one with the larger magnitude is kept: |-150| > 90
                 ' gives -150, and |160| > 50 gives 160.
                 IO.File.WriteAllLines(txt, {"C1a", "1200 -150 90 60 1100 80 -40 30", "400 -220 100 110 300 50 160 90",
                                             "C2a", "800,10,-20,5,700,1,2,3", "100,30,-35,40,200,60,-70,80"})
                 Using frm As New frmCol
                     frm.Show()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(txt))
                         ' Two titles in the file give two cases.
                         frm.mnuByText.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         ' Picking row 0 in frmTitle loads C1a, the first imported case, into the
                         ' input so its fields can be checked.
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1a", frm.txtTitle.Text)
                     Assert.Equal("1200", frm.txtDatf4.Text)     ' X NL
                     Assert.Equal("-150", frm.txtDatf8.Text)     ' X ML: the larger of -150 and 90
                     Assert.Equal("60", frm.txtDatf12.Text)      ' X QL
                     Assert.Equal("80", frm.txtDatf9.Text)       ' Y ML
                     Assert.Equal("400", frm.txtDatf6.Text)      ' X NE
                     Assert.Equal("-220", frm.txtDatf10.Text)    ' X ME
                     Assert.Equal("160", frm.txtDatf11.Text)     ' Y ME
                     Assert.Equal("90", frm.txtDatf15.Text)      ' Y QS
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub StressXmlImportFillsCases()
        OnUi(Sub()
                 ' One member with two Result blocks becomes one case, titled from its node
                 ' numbers as "1-2".
                 Dim xml = TempFile("members.xml")
                 ' Results map by position: the first Result gives NL 900, ML 120 (iMy over jMy
                 ' -80) and QL 45. The second gives NE 250, ME -310 (|-310| > 300) and QS 150.
                 IO.File.WriteAllText(xml, "<Model><Member><iNode>1</iNode><jNode>2</jNode>" &
                     "<Result><iN>900</iN><iMy>120</iMy><jMy>-80</jMy><iQz>45</iQz><iMz>70</iMz><jMz>-30</jMz><iQy>35</iQy></Result>" &
                     "<Result><iN>250</iN><iMy>300</iMy><jMy>-310</jMy><iQz>150</iQz><iMz>200</iMz><jMz>-190</jMz><iQy>120</iQy></Result>" &
                     "</Member></Model>")
                 Using frm As New frmCol
                     frm.Show()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuByXml.PerformClick()
                     End Using
                     Assert.Equal(1, counter)
                     ' mnuCopy1 loads the last stored case, which is the only one here, so its
                     ' fields can be checked.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("1-2", frm.txtTitle.Text)
                     Assert.Equal("900", frm.txtDatf4.Text)
                     Assert.Equal("120", frm.txtDatf8.Text)
                     Assert.Equal("45", frm.txtDatf12.Text)
                     Assert.Equal("250", frm.txtDatf6.Text)
                     Assert.Equal("-310", frm.txtDatf10.Text)
                     Assert.Equal("150", frm.txtDatf14.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 ' Two cases are printed to a PDF file.
                 Dim pdf = TempFile("cols.pdf")
                 Using frm = WithCases(2)
                     ' The file name answers the save dialog, and No declines opening the PDF
                     ' afterwards.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 ' The check runs after the form is disposed, so the PDF must already be complete
                 ' on disk. The first four characters are the PDF signature.
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 ' PdfText pulls the page text. It must contain the last case's title and the job
                 ' name.
                 Dim text = PdfText(pdf)
                 Assert.Contains("C2", text)
                 Assert.Contains("柱の設計", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintAndStyle()
        OnUi(Sub()
                 ' Two cases are written before the print features are tested.
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' The preview control is refreshed so the pages are
                                                           ' drawn before the dialog is cancelled. That is why
                                                           ' pr_data_count has run down to 0 afterwards.
                                                           CType(f, frmPreview).PrintPreviewControl1.Refresh()
                                                           f.DialogResult = DialogResult.Cancel
                                                       End Sub)
                         ' Toolbar1 button 3 opens the print preview, and the preview is the only
                         ' dialog shown.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Assert.Equal(0, pr_data_count)          ' every case was drawn
                     ' 選択印刷 with one case ticked goes on to the preview
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' onoff holds one flag per case from index 1: case 1 unticked is 0, and case
                     ' 2 ticked is 1.
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     ' Ok answers the page setup dialog, and exactly one dialog is expected.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' 選択印刷 that ends on a full page: a page holds pr_yn = 3 cases (one column), the first 3 of 4 are
    ''' ticked, so the preview is that one page and no blank page follows the last ticked case.
    ''' </summary>
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 ' Four cases are written, but only the first three are ticked for printing.
                 Using frm = WithCases(4)
                     Dim pages As Integer = 0
                     ' The handler counts PrintPage calls, so a blank trailing page would make the
                     ' count 2.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     Using New ModalAnswers(Sub(f)
                                                CType(f, frmPrnData).lstTitle.SetItemChecked(3, False)
                                                CType(f, frmPrnData).btnPreview.PerformClick()
                                            End Sub, ModalAnswers.Previewed)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     ' The layout is 3 rows by 1 column, so the three ticked cases fill exactly
                     ' one page.
                     Assert.Equal({3, 1}, {pr_yn, pr_xn})
                     Assert.Equal(1, pages)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryCase()
        ' Two cases are printed with the ordinary 印刷 command.
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' With a PreviewPrintController the pages are drawn into memory, so the test
                     ' sends nothing to a printer.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     ' The test only asks for at least one page, plus pr_data_count back at 0 once
                     ' every case has been drawn.
                     Assert.True(drawn >= 1)
                     Assert.Equal(0, pr_data_count)
                 End Using
             End Sub)
    End Sub

    ' ---- tools and help ----------------------------------------------------------------

    <Fact>
    Public Sub MaterialDialogsOpen()
        ' Three material dialogs are opened and each one is cancelled.
        OnUi(Sub()
                 Using frm As New frmCol
                     frm.Show()
                     ' DoEvents lets the newly shown form finish its pending messages before
                     ' dialogs are opened from it.
                     Application.DoEvents()
                     ' One Cancel is given per dialog, and the third text must begin with 鉄筋材料,
                     ' the dialog opened from LinkBarMat.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel, ModalAnswers.Cancel, ModalAnswers.Cancel)
                         Active(frm) : frm.mnuUserMat.PerformClick()
                         Active(frm) : frm.mnuHiBar.PerformClick()
                         Active(frm) : ClickLink(frm.LinkBarMat)
                         Assert.Equal(3, answers.Texts.Count)
                         Assert.StartsWith("鉄筋材料", answers.Texts(2))
                     End Using
                     ' no help file here: the help items do nothing
                     frm.mnuContents.PerformClick()
                     ' Neither help command is expected to show a dialog: no ModalAnswers is
                     ' active around them.
                     frm.mnuSearch.PerformClick()
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub RequiredBarChartShowsAndCopies()
        ' The required-bar chart is opened, redrawn for the long-term load and copied to the
        ' clipboard.
        OnUi(Sub()
                 Using frm As New frmCol
                     frm.Show()
                     Application.DoEvents()
                     Enter(frm, "chart")
                     ' The clipboard is cleared first, so the Bitmap found at the end must come
                     ' from LinkCopy.
                     Clipboard.Clear()
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim c = CType(f, frmCol2)
                                                           Application.DoEvents()
                                                           ' Choosing the long-term button and then LinkShow
                                                           ' redraws the chart for that load. Afterwards the
                                                           ' global load_case is 0.
                                                           c.radLoad0.Checked = True     ' 長期, 再表示
                                                           ClickLink(c.LinkShow)
                                                           ClickLink(c.LinkCopy)
                                                           c.Close()
                                                       End Sub)
                         Active(frm) : ClickLink(frm.LinkShowDetail)
                         ' The chart window's caption starts with 必要配筋の表示, and it is the only
                         ' dialog shown.
                         Assert.StartsWith("必要配筋の表示", answers.Texts.Single())
                     End Using
                     Assert.Equal(0, load_case)
                     ' GetData returns the clipboard content as a Bitmap only if the copy placed
                     ' an image there.
                     Assert.IsType(Of Bitmap)(Clipboard.GetDataObject().GetData(GetType(Bitmap)))
                 End Using
             End Sub)
    End Sub

    ''' <summary>A Y-only case hands the chart its own Y section in cm, as X: 600 × 500 mm gives 60 × 50.</summary>
    <Fact>
    Public Sub ChartOfAnOwnYSectionGetsItInCm()
        ' A Y-only case with its own 600 × 500 mm section is opened in the chart.
        OnUi(Sub()
                 Using frm As New frmCol
                     frm.Show()
                     Application.DoEvents()
                     Enter(frm, "Y")
                     frm.chkHoko0.Checked = False            ' Y only
                     ' In Y-only mode the Y size boxes are enabled, so they take 600 and 500 mm
                     ' here.
                     frm.txtDatf2.Text = "600"
                     frm.txtDatf3.Text = "500"
                     Using answers As New ModalAnswers()
                         Active(frm) : ClickLink(frm.LinkShowDetail)
                     End Using
                     ' Row 1 of svf2 holds the Y section in cm: 600 mm is 60 and 500 mm is 50, the
                     ' same scale the X row uses.
                     Assert.Equal(60.0, svf2(1, 0), 3)
                     Assert.Equal(50.0, svf2(1, 1), 3)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Without the SI conversion the chart's hoops take 3000, as in col_150: 5-D10@100 gives pw 0.005917
    ''' and 0.001·60·53.65·0.875·(10.5 + 0.5·3000·0.003917) = 46.12 t = 452 kN.
    ''' </summary>
    <Fact>
    Public Sub ChartHoopsWithoutSiConversionTake3000()
        ' The chart is opened with the SI conversion switched off, and its shear capacity label is
        ' read.
        OnUi(Sub()
                 Using frm As New frmCol
                     frm.Show()
                     Application.DoEvents()
                     Enter(frm, "conv")
                     ' unit_conv is global. It is switched off only around the chart, and it is
                     ' set back to 1 before the assertion so a failure cannot leak into other
                     ' tests.
                     unit_conv = 0
                     Dim q As String = Nothing
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' The label is read inside the dialog callback,
                                                           ' because the chart window is closed before
                                                           ' ClickLink returns.
                                                           q = CType(f, frmCol2).lblResq3.Text
                                                           f.Close()
                                                       End Sub)
                         Active(frm) : ClickLink(frm.LinkShowDetail)
                     End Using
                     unit_conv = 1
                     ' 46.12 t × 9.80665 = 452.3 kN, shown rounded as 452.
                     Assert.Equal("452", q)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub EndAsksBeforeDroppingUnsavedCases()
        OnUi(Sub()
                 ' One unsaved case is written, and 終了 is then cancelled.
                 Using frm = WithCases(1)
                     ' Cancel answers the question about ending without saving, so the form must
                     ' stay open.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub
End Class
