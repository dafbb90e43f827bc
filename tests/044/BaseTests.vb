''' <summary>
''' 杭基礎の設計 (R12): each job through frmBase / frmBase0 and the rules they rest on. The known
''' pile cap is four piles (cboPile 4, 2×2) of φ600 at Px = Py = 1500, edges Ex = Ey = 500, so the
''' cap is 2500×2500; column 600×600, D1 = D2 = 1000, dt 80, NL 1850 kN, Fc 21, γ 24, D13 both
''' ways, no moments, no eccentricity.
''' </summary>
Public Class BaseTests
    ''' <summary>
    ''' xUnit builds a new BaseTests for every test it runs, so RcFamily.Start is passed to OnUi
    ''' once before each Fact or Theory row.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Fills the layout and the ten size and load boxes with the known cap under a title. The
    ''' reachable mappings are txtDatf1 = N, txtDatf3 = Px, txtDatf5 = Py, txtDatf9 = D1 and
    ''' txtDatf10 = D2. It leaves txtDatf2, txtDatf11 and txtDatf13 as they are, so a seismic force,
    ''' dt or MLx typed earlier survives a later Enter.
    ''' </summary>
    Private Shared Sub Enter(frm As frmBase, title As String)
        ' Index 4 is the 2 × 2 layout; setting it here also resets whatever layout an earlier step
        ' chose.
        frm.cboPile.SelectedIndex = 4
        frm.txtDatf0.Text = "600"
        ' N is the one input that mnuWrite clears, as WriteCopySortDeleteAndToolbars asserts,
        ' which is why every write in WithCases goes through Enter again.
        frm.txtDatf1.Text = "1850"
        frm.txtDatf3.Text = "1500"
        frm.txtDatf4.Text = "500"
        frm.txtDatf5.Text = "1500"
        frm.txtDatf6.Text = "500"
        frm.txtDatf7.Text = "600"
        frm.txtDatf8.Text = "600"
        frm.txtDatf9.Text = "1000"
        frm.txtDatf10.Text = "1000"
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>A shown frmBase with n confirmed pile caps titled F1..Fn.</summary>
    Private Shared Function WithCases(n As Integer) As frmBase
        ' The form is shown and made active before any menu click, so the dialogs raised by later
        ' clicks have a visible owner to sit over.
        Dim frm As New frmBase
        frm.Show()
        Active(frm)
        ' Every cap gets identical inputs, so the caps differ only in their titles; F1 is stored
        ' first and Fn last.
        For i As Integer = 1 To n
            Enter(frm, "F" & i)
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmBase0
        ' Last picks the most recently opened frmBase0. Enumerable.Last throws if no update window
        ' is open, so callers use it only after mnuUpdate, 更新, open, or an import has brought one
        ' up.
        Dim u = Application.OpenForms.OfType(Of frmBase0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub KnownCapShowsItsResults()
        ' Using disposes the form at the end even when an assertion throws, so no window from a
        ' failed test stays open for the next one.
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "known")
                     ' No dt, seismic force or moment is typed, so the form's own starting values
                     ' for those fields take part in the results below.
                     frm.btnCalc.PerformClick()
                     ' W = 24 kN/m³ · 2.5 · 2.5 · 1.0 = 150, ΣN = 2000, 500 a pile
                     Assert.Equal("2000", frm.lblResf0.Text)
                     ' lblResf0 is ΣN and lblResf1 is the cap weight W; 1850 + 150 = 2000.
                     Assert.Equal("150", frm.lblResf1.Text)
                     ' lblResf2 and lblResf3 are the smallest and the largest pile reaction. With
                     ' no moment, both equal the even share 2000 / 4 = 500.
                     Assert.Equal("500", frm.lblResf2.Text)
                     Assert.Equal("500", frm.lblResf3.Text)
                     ' without the cap weight 462.5 a pile; the two piles beyond the column face
                     ' stand 750 − 300 = 450 from it: M = 2 · 462.5 · 0.45 = 416.25, Q = 925
                     Assert.Equal("416", frm.lblResf4.Text)
                     Assert.Equal("925", frm.lblResf6.Text)
                     ' at = M / (ft · j), ft 195, j = 7/8 · 920 = 805: 416.25e6 / 156975 = 2652 mm²,
                     ' 2652 / 127 = 20.9 → 21-D13
                     Assert.Equal("2652", frm.lblResf5.Text)
                     Assert.Equal("21-D13", frm.lblResf9.Text)
                     ' τ = Q / (b · j) = 925e3 / (2500 · 805) = 0.46; bond Q / (n · ψ · j) with ψ 40:
                     ' 925e3 / (21 · 40 · 805) = 1.37
                     Assert.Equal("0.46", frm.lblResf7.Text.Trim())
                     Assert.Equal("1.37", frm.lblResf8.Text)
                     ' The colour is checked as well as the figure, and black is expected for a
                     ' bond stress of 1.37.
                     Assert.Equal(Color.Black, frm.lblResf8.ForeColor)
                     ' Y is the same cap turned
                     Assert.Equal("416", frm.lblResf10.Text)
                     Assert.Equal("21-D13", frm.lblResf15.Text)
                     Assert.Equal("", frm.lblResf16.Text)        ' no seismic case
                 End Using
             End Sub)
    End Sub

    ''' <summary>Every arrangement of the list shares N (cap weight left out) evenly: the pile
    ''' count a list entry stands for (entry 9 is the 4 × 2 layout, 10 the 3 × 3 one).</summary>
    <Theory>
    <InlineData(0, "2520")>
    <InlineData(1, "1260")>
    <InlineData(2, "840")>
    <InlineData(3, "840")>
    <InlineData(4, "630")>
    <InlineData(5, "504")>
    <InlineData(6, "420")>
    <InlineData(7, "360")>
    <InlineData(8, "315")>
    <InlineData(9, "315")>
    <InlineData(10, "280")>
    Public Sub EachArrangementSharesTheLoad(index As Integer, perPile As String)
        ' Each InlineData row is a separate run with its own form. The expected share is 2520
        ' divided by the pile count of the list entry: 1, 2, 3, 3, 4, 5, 6, 7, 8, 8 and 9 piles
        ' give 2520 down to 280.
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "layout " & index)
                     frm.cboPile.SelectedIndex = index
                     ' 2520 divides evenly by every pile count from 1 to 9, so every share prints
                     ' as a whole number with no rounding.
                     frm.txtDatf1.Text = "2520"
                     ' With the cap weight left out, ΣN equals N, so lblResf0 reads 2520 for every
                     ' layout instead of 2520 plus a weight that depends on the layout.
                     frm.chkWeight1.Checked = True
                     Dim painted As Integer = 0
                     ' The handler is attached before the 姿図 radio is ticked. The count can only
                     ' rise if the picture is painted before the assertion runs, because no
                     ' message loop runs between these lines.
                     AddHandler frm.picShape.Paint, Sub(s, e) painted += 1
                     frm.radPic1.Checked = True                  ' 姿図 of the arrangement
                     Assert.True(painted > 0)
                     frm.btnCalc.PerformClick()
                     ' The layout changes only how the load is shared, not the total, so ΣN is the
                     ' same 2520 in every row.
                     Assert.Equal("2520", frm.lblResf0.Text)
                     Assert.Equal(perPile, frm.lblResf2.Text)
                     Assert.Equal(perPile, frm.lblResf3.Text)
                     ' One write in a fresh form is expected to leave exactly one stored cap.
                     frm.mnuWrite.PerformClick()
                     Assert.Equal(1, counter)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub MomentSpreadsOverThePileLines()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "moment")
                     frm.txtDatf13.Text = "150"                  ' MLx
                     frm.btnCalc.PerformClick()
                     ' two lines 1.5 m apart: ΔN = 150 / 1.5 / 2 = 50 a pile, 500 ± 50
                     Assert.Equal("450", frm.lblResf2.Text)
                     Assert.Equal("550", frm.lblResf3.Text)
                     ' a seismic axial force adds the short-term case on top of the long-term one
                     frm.txtDatf2.Text = "400"
                     frm.btnCalc.PerformClick()
                     Assert.Equal("2400", frm.lblResf16.Text)
                     ' short term: 2400 / 4 = 600 a pile, MLx still 150: 600 ± 50
                     Assert.Equal("550", frm.lblResf17.Text)
                     Assert.Equal("650", frm.lblResf18.Text)
                     ' The box still holds 150 after it is locked.
                     frm.chkHenshin.Checked = False              ' moments off: inputs locked
                     Assert.False(frm.txtDatf13.Enabled)
                     frm.btnCalc.PerformClick()
                     ' The result is back to 500 even though txtDatf13 still reads 150, so the
                     ' calculation ignores the moment once chkHenshin is off. lblResf2 is the
                     ' long-term case, which the seismic 400 does not touch.
                     Assert.Equal("500", frm.lblResf2.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub MissingSizesAreRefused()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "no Px")
                     ' With Px empty, the 2 × 2 cap has no pile spacing along X.
                     frm.txtDatf3.Text = ""
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         ' Single requires exactly one message for the refusal, with nothing
                         ' before or after it.
                         Assert.Contains("[ Px ] または [ Py ]", answers.Texts.Single())
                     End Using
                     ' The result labels stay empty, so a refused calculation writes no partial
                     ' figures.
                     Assert.Equal("", frm.lblResf0.Text)
                     ' Enter puts Px back but leaves dt alone, so only the dt problem remains.
                     Enter(frm, "dt too deep")
                     ' dt equals D1 here (1000 against 1000), and that case is refused.
                     frm.txtDatf11.Text = "1000"
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuWrite.PerformClick()             ' 確定 checks first and stores nothing
                         Assert.Contains("[ D1 ] または [ dt ]", answers.Texts.Single())
                     End Using
                     ' No cap is stored after the refusal.
                     Assert.Equal(0, counter)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub InputRules()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     ' one pile: no spacing at all; one row of two: no Py
                     frm.cboPile.SelectedIndex = 0
                     Assert.False(frm.txtDatf3.Enabled)
                     frm.cboPile.SelectedIndex = 1
                     Assert.True(frm.txtDatf3.Enabled)
                     Assert.False(frm.txtDatf5.Enabled)
                     Assert.False(frm.txtDatf15.Enabled)       ' nor a moment about Y
                     frm.cboPile.SelectedIndex = 4
                     Assert.True(frm.txtDatf5.Enabled)
                     ' chkXY is expected to be ticked once the 2 × 2 layout is chosen, and while
                     ' it is ticked cboBar1 is locked and follows cboBar0.
                     Assert.True(frm.chkXY.Checked)             ' same bars both ways
                     Assert.False(frm.cboBar1.Enabled)
                     frm.cboBar0.SelectedIndex = 3
                     ' Picking entry 3 for X sets Y to 3 too, through the link held by chkXY.
                     Assert.Equal(3, frm.cboBar1.SelectedIndex)
                     frm.chkXY.Checked = False
                     Assert.True(frm.cboBar1.Enabled)
                     ' D1 is copied to an empty D2 when its box loses focus
                     frm.txtDatf9.Text = "900"
                     frm.txtDatf10.Text = ""
                     ' OnLostFocus is protected, so reflection calls it directly. It raises
                     ' LostFocus without the box ever having had focus, which the form's copy of
                     ' D1 into an empty D2 relies on.
                     GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.txtDatf9, {EventArgs.Empty})
                     Assert.Equal("900", frm.txtDatf10.Text)
                     ' 付着 0.8fa switches the headings after a calculation
                     Enter(frm, "fuchaku")
                     frm.chkFuchaku.Checked = True
                     frm.btnCalc.PerformClick()
                     Assert.Equal("0.8fa", frm.LabelFa1.Text)
                     ' the owner-drawn list draws each entry's picture
                     Using bmp As New Bitmap(200, 40), g = Graphics.FromImage(bmp)
                         ' OnDrawItem is protected and is invoked for entry 10, the 3 × 3 layout,
                         ' on a 200 × 40 bitmap. There is no assertion: the step passes as long as
                         ' drawing that entry does not throw.
                         GetType(ComboBox).GetMethod("OnDrawItem", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.cboPile, {New DrawItemEventArgs(g, frm.Font, New Rectangle(0, 0, 200, 40), 10, DrawItemState.None)})
                     End Using
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     ' counter is expected to equal the number of stored caps.
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     Assert.Equal("", frm.txtDatf1.Text)         ' N is cleared, the cap stays
                     Assert.Equal("1500", frm.txtDatf3.Text)
                     ' ToolBar1 button 4 fills the boxes from the last stored cap, so the title F3
                     ' and the cleared N of 1850 come back.
                     PressTool(frm.ToolBar1, 4)              ' copy the last cap
                     Assert.Equal("F3", frm.txtTitle.Text)
                     Assert.Equal("1850", frm.txtDatf1.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' The frmTitle answer picks entry 0 and confirms, so
                                                           ' mnuCopy2 copies a chosen cap rather than the last
                                                           ' one, which gives F1.
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("F1", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           ' Entry 2 (F3) moved up gives the order F1, F3, F2.
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     ' After the sort the last cap is F2, so copying the last cap now gives F2
                     ' where it gave F3 before.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("F2", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' Entry 0 (F1) is ticked for deletion. The OK click
                                                           ' is posted with BeginInvoke rather than made at
                                                           ' once, so it runs from the dialog's own message
                                                           ' loop; ModalAnswers.Yes takes the next modal.
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     ' 3 − 1 = 2 caps remain, and lblCount shows the same count.
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "F4")
                     ' ToolBar2 button 0 stores the cap like mnuWrite: 2 + 1 = 3.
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
                     ' The update window opens on the last cap. Its results come from the stored
                     ' cap without a calculation: 2000 as in the known cap.
                     Assert.Equal("F3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     Assert.Equal("2000", u.lblResf0.Text)
                     u.mnuBefore.PerformClick()
                     Assert.Equal("F2", u.cboTitle.Text)
                     ' ToolBar2 buttons 1 and 2 in the update window step back and forward one
                     ' cap, like mnuBefore.
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("F1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("F2", u.cboTitle.Text)
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("F3", u.cboTitle.Text)
                     ' same bars both ways unticked: the Y bar opens here too
                     Assert.False(u.cboBar1.Enabled)
                     u.chkXY.Checked = False
                     Assert.True(u.cboBar1.Enabled)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored cap
                     u.txtDatf1.Text = "2850"
                     u.btnCalc.PerformClick()
                     Assert.Equal("3000", u.lblResf0.Text)
                     ' An unsaved edit of 1 is typed so that mnuReturn has something to undo.
                     ' Getting 2850 back shows the calculation above stored the edited cap.
                     u.txtDatf1.Text = "1"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("2850", u.txtDatf1.Text)
                     u.radPic1.Checked = True                    ' 姿図 in the update window
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' The cap shown (F3) is erased after Yes answers the confirmation: 3 − 1
                         ' = 2.
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal("2 / 2", u.lblCount.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           ' Entry 1 (F2) moved up gives F2, F1, and the window
                                                           ' shows F1 after the sort.
                                                           s.lstTitle.SelectedIndex = 1
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(u) : u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal("F1", u.cboTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' Entry 0 (F2 after the sort) is deleted the same
                                                           ' way as in WriteCopySortDeleteAndToolbars, leaving
                                                           ' one cap.
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(u) : u.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal("1 / 1", u.lblCount.Text)
                     PressTool(u.ToolBar2, 0)                ' add: back to the new-cap window
                     ' mnuClose hides the update window; the form object stays open for Update0 to
                     ' find.
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ''' <summary>Erasing the only cap, then writing a new one: the update window opens on the new cap.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCapShowsTheNewOne()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Erasing the only cap leaves the work data empty.
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' Focus goes back to the main form before typing, since the update window was
                     ' the active one.
                     Active(frm)
                     Enter(frm, "F9")
                     frm.txtDatf1.Text = "2850"
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     ' The window shows F9 with N 2850, not anything left over from the erased F1.
                     Assert.Equal("F9", Update0().cboTitle.Text)
                     Assert.Equal("2850", Update0().txtDatf1.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the cap it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' Setting SelectedIndex in code changes the cap without dropping the list
                     ' down. Going from F3 to F1 and back to F3 checks that F3's title survives
                     ' being left.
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
                 ' The file name answer is given to the save dialog, so no real dialog waits for
                 ' input.
                 Dim file = InWork("round.R12")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim head = IO.File.ReadAllBytes(file)
                     ' The head has 5 bytes: two 2-byte words and a flag byte at offset 4. Then
                     ' come 369 bytes a cap, so 5 + 2 · 369 = 743 for two caps.
                     Assert.Equal(2 + 2 + 1 + 2 * 369, head.Length)    ' DATA_BYTE 369 a cap
                     Assert.Equal(1912, BitConverter.ToInt16(head, 2))  ' data_id_r3 of job 12
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' mnuNew with Yes drops both caps.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     ' Opening the file brings up the update window on the last cap read, with its
                     ' N and layout intact.
                     Assert.Equal("F2", Update0().cboTitle.Text)
                     Assert.Equal("1850", Update0().txtDatf1.Text)
                     Assert.Equal(4, Update0().cboPile.SelectedIndex)
                     IO.File.Delete(file)
                     ' The file was deleted, so its coming back shows that 上書き保存 writes to the
                     ' name remembered from the open.
                     PressTool(frm.ToolBar1, 1)              ' 上書き保存
                     Assert.True(IO.File.Exists(file))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatSaveWritesTheVersionHeader()
        OnUi(Sub()
                 Dim file = InWork("old.R12")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' The old-format save puts VERSION_ID in the second word where mnuName
                         ' writes 1912.
                         frm.mnuNameOld.PerformClick()
                     End Using
                     Assert.Equal(VERSION_ID, BitConverter.ToInt16(IO.File.ReadAllBytes(file), 2))
                     frm.mnuCopy1.PerformClick()             ' the work file is whole again
                     ' The last cap is still F2 after the old-format write.
                     Assert.Equal("F2", frm.txtTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = InWork("caps.zip")
                 ' Any archive from an earlier run is removed, so the save starts from a fresh
                 ' file.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     ' ZipEntry("caps") names the entry, which is stored as caps.R12.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), ZipEntry("caps"))
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' ZIP headers keep entry names as plain bytes, so an ASCII read of the whole
                     ' archive finds the name without unpacking it.
                     Assert.Contains("caps.R12", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' frmReadZip's OK takes the entry offered in the archive.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("F2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = InWork("caps.xml"), htm = InWork("caps.htm")
                 Using frm = WithCases(2)
                     ' ExportTo answers the prompts for both the XML and the HTML path, and only
                     ' one message box follows.
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         Active(frm) : frm.mnuExpXml.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' One Record element is written per cap: 2 caps give 2 Records.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Contains("F2", IO.File.ReadAllText(htm))
                     ' The answers are taken in order: Yes for the first modal, then the XML path
                     ' for the file dialog.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("F2", u.cboTitle.Text)
                     ' The layout index and Px come back from the XML as typed, which the new
                     ' calculation below then uses.
                     Assert.Equal(4, u.cboPile.SelectedIndex)
                     Assert.Equal("1500", u.txtDatf3.Text)
                     u.btnCalc.PerformClick()                    ' imported caps are stored uncalculated
                     Assert.Equal("2000", u.lblResf0.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfBrokenFileKeepsCases()
        OnUi(Sub()
                 Dim bad = InWork("bad.xml")
                 ' The root and Record elements are left unclosed, so the XML cannot be parsed to
                 ' its end.
                 IO.File.WriteAllText(bad, "<杭基礎の設計><Record><Title>x</Title>")
                 Using frm = WithCases(1)
                     t_count = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(bad), ModalAnswers.Ok)
                         frm.mnuImpXml.PerformClick()
                         ' The refusal is the last of the modals raised, after the file dialog.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' The one cap written before is still there, and copying it gives F1 back, so
                     ' the failed import replaced nothing.
                     Assert.Equal(1, counter)
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("F1", frm.txtTitle.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two caps stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Dim xml = InWork("broken.xml")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ExportTo(xml, InWork("broken.htm")))
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     ' BreakAfterRecords damages the exported file inside its second Record, so
                     ' the first Record parses before the read fails.
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' Neither of the two caps was replaced by the half-read first Record.
                     Assert.Equal(2, counter)
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("F2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCap()
        OnUi(Sub()
                 Dim pdf = InWork("caps.pdf")
                 Using frm = WithCases(2)
                     ' No answers the question about opening the PDF, so no viewer is started.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 ' The file is read after the form's Using block has closed. It must start with
                 ' the PDF header.
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 Dim text = PdfText(pdf)
                 ' Written caps carry their results, so the 21-D13 worked out for the known cap
                 ' appears in the print beside the title F2 and the job heading.
                 Assert.Contains("F2", text)
                 Assert.Contains("杭基礎の設計", text)
                 Assert.Contains("21-D13", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintAndStyle()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         ' ToolBar1 button 3 is print preview. ModalAnswers.Previewed closes the
                         ' preview, which is the only modal expected.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Assert.Equal(0, pr_data_count)          ' every cap was drawn
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Unticking entry 0 (F1) leaves onoff(1) at 0 and
                                                           ' onoff(2) at 1, so list entry i maps to onoff(i +
                                                           ' 1).
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' mnuPrnset raises exactly one dialog, which Ok closes.
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' 選択印刷 that ends on a full page: a page holds pr_yn = 2 caps (one column), the first 2 of 3 are
    ''' ticked, so the preview is that one page and no blank page follows the last ticked one.
    ''' </summary>
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     Dim pages As Integer = 0
                     ' The counter is attached before the preview so that it counts every page the
                     ' preview prints.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     Using New ModalAnswers(Sub(f)
                                                ' Entry 2 (F3) is unticked, leaving F1 and F2.
                                                CType(f, frmPrnData).lstTitle.SetItemChecked(2, False)
                                                CType(f, frmPrnData).btnPreview.PerformClick()
                                            End Sub, ModalAnswers.Previewed)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     Assert.Equal({2, 1}, {pr_yn, pr_xn})
                     ' With 2 ticked caps and pr_yn · pr_xn = 2 · 1 = 2 caps a page, one page is
                     ' enough.
                     Assert.Equal(1, pages)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' A file of the old standard (flag byte 0, so unit_si 0) prints stresses unconverted: beside τa
    ''' the allowable bond stress is fa = 210 / 10 = 21.00, not a tenth of it.
    ''' </summary>
    <Fact>
    Public Sub OldStandardFilePrintsTheBondAllowableUnscaled()
        OnUi(Sub()
                 Dim file = InWork("oldunit.R12"), pdf = InWork("oldunit.pdf")
                 Using frm = WithCases(1)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim bytes = IO.File.ReadAllBytes(file)
                     ' Offset 4 is the flag byte after the two 2-byte words of the head. Zeroing
                     ' it in the saved file gives unit_si 0 when the file is read back.
                     bytes(4) = 0                                ' user_mat 0, unit_si 0
                     IO.File.WriteAllBytes(file, bytes)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' ToolBar1 button 0 opens the patched file in place of the cap written by
                         ' WithCases.
                         PressTool(frm.ToolBar1, 0)
                     End Using
                     Assert.Equal(0, unit_si)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         Active(frm) : frm.mnuPdf.PerformClick()
                     End Using
                 End Using
                 ' The PDF is read only after the form's Using block has closed, as in
                 ' PdfIsARealFileWithTheCap.
                 Assert.Contains("< 21.00", PdfText(pdf))
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryCap()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' PreviewPrintController makes PrintDocument render pages in memory rather
                     ' than send them to a printer, while PrintPage still fires for each page.
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     ' Ok answers the one dialog mnuPrint raises before printing.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     ' At least one PrintPage is expected, and pr_data_count back at 0 afterwards.
                     Assert.True(drawn >= 1)
                     Assert.Equal(0, pr_data_count)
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
                         ' mnuUserMat raises exactly one modal, which Cancel closes.
                         Active(frm) : frm.mnuUserMat.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' The link opens the 鉄筋材料 dialog, which Cancel closes without changing
                         ' the bar materials.
                         Active(frm) : ClickLink(frm.LinkBarMat)
                         Assert.StartsWith("鉄筋材料", answers.Texts.Single())
                     End Using
                     ' no help file here: the help items do nothing
                     frm.mnuContents.PerformClick()
                     frm.mnuSearch.PerformClick()
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub EndAsksBeforeDroppingUnsavedCaps()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' Cancel answers the warning that raised for the unsaved cap.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     ' After Cancel the form is still shown, so the end was called off and the cap
                     ' remains.
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub
End Class
