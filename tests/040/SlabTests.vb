''' <summary>
''' スラブの設計 (R01): each job through frmSlab / frmSlab0 and the rules they rest on. The known slab
''' is lx 4 m, ly 6 m (ly/lx 1.5), t 150, dt 40 mm, w 10 kN/m², Fc 21, γ 23, factors 1, long-term;
''' the shipped table's bar defaults are D10D13 from @100 to @200 (short) / @300 (long). At ly/lx 1.5
''' the plate tables of RC7W.TBL (tables/rc7w.py) hold, column 5: four edges fixed (tp 1) 7576,
''' 3380, 5697, 1090 ×10⁻⁵ and 5148, 4654 ×10⁻⁴; three edges fixed, a long edge free (tp 2) 1244,
''' 184, 2002, 762 ×10⁻⁴ and 681, 545 ×10⁻³; deflection rows 264 (5353) and 1372 (5395) ×10⁻⁴.
''' </summary>
Public Class SlabTests
    ''' <summary>
    ''' xUnit builds a new SlabTests for each test, so RcFamily.Start runs through OnUi before every
    ''' test body. Each body also runs inside OnUi, so all form work happens on that thread.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Each file a test writes goes under RcFamily.Work by a fixed name, so a later run meets the
    ''' same path. ZipSaveAndOpen deletes its zip first for that reason.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(RcFamily.Work, name)
    End Function

    ''' <summary>
    ''' Enter fills any form that has these control names, frmSlab or frmSlab0, searching nested
    ''' containers. bound is the cboBound index: 1 gives the four-edge results and 2 the cantilever
    ''' that takes a tip load. The expected values for 4 match the tp 2 column of the class summary.
    ''' </summary>
    Private Shared Sub Enter(frm As Form, title As String, Optional bound As Integer = 1)
        ' Find(...)(0) throws IndexOutOfRangeException when no control has the name, so a renamed
        ' control fails the test here instead of leaving a field unset.
        CType(frm.Controls.Find("cboBound", True)(0), ComboBox).SelectedIndex = bound
        ' Name and text pairs for the known slab: lx 4, ly 6, t 150, dt 40, w 10, the two factors
        ' 1, Fc 21, γ 23. txtDatf5, the tip load, is not touched and keeps whatever the form
        ' holds.
        Dim values() As String = {"txtTitle", title, "txtDatf0", "4", "txtDatf1", "6", "txtDatf2", "150", "txtDatf3", "40",
                                  "txtDatf4", "10", "txtDatf6", "1", "txtDatf7", "1", "cboFc", "21", "cboGamma", "23"}
        ' Step 2 walks the pairs. The array has 20 entries, so i + 1 never passes its end.
        For i = 0 To values.Length - 1 Step 2
            frm.Controls.Find(values(i), True)(0).Text = values(i + 1)
        Next
    End Sub

    ''' <summary>
    ''' Returns the trimmed texts of the lblResf labels in the order of idx, so the result compares
    ''' directly with an expected array. The tests read 0 to 3 as moments, 4 as bar area, 8 and 10
    ''' as shears, 12 and 16 as bars, 20 as ratio and 27 as deflection.
    ''' </summary>
    Private Shared Function Shown(frm As Form, ParamArray idx() As Integer) As String()
        Return idx.Select(Function(i) frm.Controls.Find("lblResf" & i, True)(0).Text.Trim()).ToArray()
    End Function

    ''' <summary>A shown, active frmSlab with n confirmed cases titled C1..Cn.</summary>
    Private Shared Function WithCases(n As Integer) As frmSlab
        Dim frm As New frmSlab
        frm.Show()
        ' FilWrk is deleted before the first write. The tests then expect counter to equal n after
        ' the loop, as WriteCopySortDeleteAndToolbars checks with 3.
        IO.File.Delete(FilWrk)
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, "C" & i)
            ' Each case is confirmed under its own title, so titles stand in write order. The
            ' sort, copy and delete steps later count on C1 at index 0 and Cn last.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmSlab0
        ' DoEvents first lets pending messages run, so a frmSlab0 just opened by a click is in
        ' OpenForms. Shut only hides windows, so earlier frmSlab0 instances can still be listed;
        ' the last visible one is taken. Last throws when none is visible, which fails the test.
        Application.DoEvents()
        Dim u = Application.OpenForms.OfType(Of frmSlab0)().Last(Function(f) f.Visible)
        Active(u)
        Return u
    End Function

    ''' <summary>Puts the windows away (hidden, not disposed: see tests/005).</summary>
    Private Shared Sub Shut(frm As frmSlab)
        ' Shut resets t_count and hides every frmSlab0 and the main form. The following DoEvents
        ' lets the hiding be processed before the next test builds its own forms.
        t_count = 0
        For Each f In Application.OpenForms.OfType(Of frmSlab0)().ToList()
            f.Visible = False
        Next
        frm.Visible = False
        Application.DoEvents()
    End Sub

    ' ---- calculation -------------------------------------------------------------------

    ' Moments coefficient·w·lx² = c·10·16, shears c·w·lx = c·40. Deflection coefficient·w·lx⁴/(E·t³):
    ' E = con_e(210, 2.3) = 210·(2.2/2.3)^1.5·√1.05 = 201.3 t/cm², w·lx⁴/(E·t³) = 1e-4·400⁴/(201.3·15³)
    ' = 3.768 cm; 0.0264·3.768 = 0.0995 cm (400/0.0995 = 4021), 0.1372·3.768 = 0.517 cm (1/773).
    ' Short-end bar area 100·M/(ft·7/8·d) = 100·1.212/(1.95·7/8·11) = 6.46 cm²/m; D10D13 @150 gives
    ' 0.99·1000/150 = 6.60, ratio 0.98 (@175 gives 5.66, too little).
    <Theory>
    <InlineData(1, "12.1", "5.4", "9.1", "1.7", "20.6", "18.6", "1.0 (1/4021)")>
    <InlineData(4, "19.9", "2.9", "32.0", "12.2", "27.2", "21.8", "5.2 (1/773)")>
    Public Sub CalculationReadsThePlateTables(bound As Integer, m0 As String, m1 As String, m2 As String, m3 As String,
                                              q0 As String, q1 As String, dl As String)
        ' For bound 1 the moments are the tp 1 coefficients times 160: 7576·1e-5·160 = 12.12 →
        ' "12.1", 3380 → 5.41, 5697 → 9.12, 1090 → 1.74. Shears are times 40: 5148·1e-4·40 = 20.59
        ' and 4654 → 18.6. For bound 4 the tp 2 values give 1244·1e-4·160 = 19.9 and 681·1e-3·40 =
        ' 27.2. Deflection 0.0995 cm is shown in mm as "1.0".
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     ' The known slab is entered with the row's bound before btnCalc, so each row
                     ' differs only in the supporting condition.
                     Enter(frm, "known", bound)
                     frm.btnCalc.PerformClick()
                     Assert.Equal({m0, m1, m2, m3, q0, q1, dl}, Shown(frm, 0, 1, 2, 3, 8, 10, 27))
                     ' The bar area, bar and ratio are checked only for bound 1, whose numbers the
                     ' comment above works out. 6.46 cm²/m shows as "646", that is mm²/m.
                     If bound = 1 Then
                         ' The bar label holds size and pitch on two lines joined by vbLf, so the
                         ' expected string carries the same separator.
                         Assert.Equal({"646", "D10D13" & vbLf & "@150", "0.98"}, Shown(frm, 4, 12, 20))
                     End If
                 Finally
                     ' Shut sits in Finally so a failed assertion still hides the windows before
                     ' the next test.
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row breaks one rule: ly 3 below lx 4, t 20 under the 30 mm floor, or ly 17 with bound 4
    ''' (ly/lx 4.25). The last row's message is "", which Contains accepts for any text, so there
    ''' only Single() checks that exactly one dialog came up.
    ''' </summary>
    <Theory>
    <InlineData(1, "ly", "3", "短辺の長さが長辺よりも大きい")>
    <InlineData(1, "t", "20", "スラブ厚を30mm以下にすることはできません")>
    <InlineData(4, "ly", "17", "")>
    Public Sub RefusedInputsAreNamed(bound As Integer, what As String, value As String, message As String)
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bad", bound)
                     ' Only ly or t is overwritten after Enter, so every other input stays the
                     ' valid known slab.
                     If what = "ly" Then frm.txtDatf1.Text = value Else frm.txtDatf2.Text = value
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         ' ly/lx 4.25 is past the 31 columns of the three-edge table (plat_100 returns 1)
                         Assert.Contains(message, answers.Texts.Single())
                     End Using
                     ' A refused calculation leaves lblResf0 empty, so no stale result remains on
                     ' the form.
                     Assert.Equal("", Shown(frm, 0)(0))
                     ' The write after a refusal is answered with Ok as well. counter stays 0
                     ' because WithCases(0) began with no cases and the refused input is not
                     ' stored.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuWrite.PerformClick()           ' 確定 stores nothing
                     End Using
                     Assert.Equal(0, counter)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- bars --------------------------------------------------------------------------

    ' 検定比の一覧 lists 9 sizes × 11 pitches; D13 @100 (item 2·11 + 2) gives 6.46 / 12.7 = 0.51.
    <Fact>
    Public Sub BarListPicksABarAndRecalculates()
        ' After a first calculation the ratio is 0.98. A cancelled list must leave it there, and a
        ' picked item must replace the bar and recalculate.
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bars")
                     frm.btnCalc.PerformClick()
                     ' Cancel closes the list; the next assertion shows the ratio is unchanged.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ClickLink(frm.LinkBar1)
                         Assert.Equal("検定比の一覧: ", answers.Texts.Single())
                     End Using
                     Assert.Equal("0.98", Shown(frm, 20)(0))
                     Dim listed As String = Nothing
                     ' Then_Ok sets the list inside frmSlab2 and then confirms it. Item 24 is 2·11
                     ' + 2, the third pitch of the third size, read here as "D13 @100". D13 @100
                     ' gives 1.27·1000/100 = 12.7 cm²/m, and 6.46/12.7 = 0.51.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim c = CType(f, frmSlab2).ComboBox1
                                                                                listed = CStr(c.Items(24))
                                                                                c.SelectedIndex = 24
                                                                            End Sub))
                         ClickLink(frm.LinkBar1)
                     End Using
                     Assert.Equal("D13 @100  0.51", listed)
                     ' After OK the main form shows the picked bar and its ratio without another
                     ' btnCalc.
                     Assert.Equal({"D13" & vbLf & "@100", "0.51"}, Shown(frm, 12, 20))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' A cantilever with w 0 and a 10 kN tip load is shown from the first bar set (w is not below 0),
    ' so the bar list edits that set: D13 @100 (item 24), then D16 @100 (item 46) is the bar shown.
    <Fact>
    Public Sub BarListEditsTheSetShownWhenWIsZero()
        ' Bound 2 with w 0 and tip load 10 kN. The same pick runs first on frmSlab, then on the
        ' update window after the case is written.
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "tip", 2)
                     frm.txtDatf4.Text = "0" : frm.txtDatf5.Text = "10"
                     frm.btnCalc.PerformClick()
                     ' The form is a parameter and LinkBar1 is found by name, so one lambda serves
                     ' both frmSlab and frmSlab0. Item 46 is 4·11 + 2, size index 4 and pitch
                     ' index 2, shown as D16 @100.
                     Dim pick = Sub(f As Form, item As Integer, bar As String)
                                    Using New ModalAnswers(ModalAnswers.Then_Ok(Sub(d) CType(d, frmSlab2).ComboBox1.SelectedIndex = item))
                                        ClickLink(CType(f.Controls.Find("LinkBar1", True)(0), LinkLabel))
                                    End Using
                                    Assert.Equal(bar & vbLf & "@100", Shown(f, 12)(0))
                                End Sub
                     pick(frm, 24, "D13")
                     ' The case must be written before mnuUpdate so that the update window has it
                     ' to show.
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     pick(Update0(), 46, "D16")
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' 配筋初期値の設定 stores 12 Int16 at 5125 of RC7USR.TBL; D13 from @100 to @125 at the short
    ' ends gives 1.27·1000/125 = 10.16 ≥ 6.46, ratio 0.64.
    <Fact>
    Public Sub BarDefaultsAreStoredAndUsed()
        ' The bar-defaults dialog is confirmed with ComboBox1 at 2 and ComboBox3 at 3. The first
        ' three Int16 values from byte 5124, two bytes apart, then read back as 2, 2, 3 in rc_usr.
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim d = CType(f, frmSlab1)
                                                                                d.ComboBox1.SelectedIndex = 2
                                                                                d.ComboBox3.SelectedIndex = 3
                                                                            End Sub))
                         frm.mnuBar.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(rc_usr)
                     Assert.Equal({2S, 2S, 3S}, {BitConverter.ToInt16(b, 5124), BitConverter.ToInt16(b, 5126), BitConverter.ToInt16(b, 5128)})
                     ' Calculating after the change shows the new default: 1.27·1000/125 = 10.16
                     ' cm²/m for 6.46 needed, and 6.46/10.16 = 0.636 → "0.64".
                     Enter(frm, "defaults")
                     frm.btnCalc.PerformClick()
                     Assert.Equal({"D13" & vbLf & "@125", "0.64"}, Shown(frm, 12, 20))
                 Finally
                     ' rc_tbl is copied back over rc_usr even when an assertion fails. The other
                     ' tests expect the shipped D10D13 @150 defaults.
                     IO.File.Copy(rc_tbl, rc_usr, True)
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' 端部下端筋 at half the bars (cboTanbu 1) copies the centre bottom bars D10D13 @200 to the short
    ' ends as D13 at 2·200 = 400 mm. With w turned to -10 that set is checked as placed:
    ' 1.27·1000/400 = 3.175 cm²/m for 6.46, ratio 2.03.
    <Fact>
    Public Sub BarsCopiedAtAMillimetrePitchAreChecked()
        ' cboTanbu 1 doubles the copied pitch: centre @200 becomes @400 at the short ends (label
        ' 16). After w is set to -10 that set is checked, and 6.46/3.175 = 2.035 shows as "2.03".
        ' A ratio above 1 is shown as a number rather than refused.
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "flip")
                     frm.cboTanbu.SelectedIndex = 1
                     frm.btnCalc.PerformClick()
                     Assert.Equal("D13" & vbLf & "@400", Shown(frm, 16)(0))
                     frm.txtDatf4.Text = "-10"
                     frm.btnCalc.PerformClick()
                     Assert.Equal("2.03", Shown(frm, 20)(0))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        ' Three cases give counter 3 and lblCount "3". Copying the last case fills the form with
        ' C3's title and ly 6.
        OnUi(Sub()
                 Dim frm = WithCases(3)
                 Try
                     Assert.Equal(3, counter)
                     Assert.Equal("3", frm.lblCount.Text)
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("C3", frm.txtTitle.Text)
                     Assert.Equal("6", frm.txtDatf1.Text)
                     ' mnuCopy2 copies the case picked in frmTitle; index 0 is C1.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                         frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1", frm.txtTitle.Text)
                     ' Moving index 2 (C3) up makes the order C1, C3, C2. mnuCopy1 then copies the
                     ' last case and so gives C2, just as toolbar button 4 gave C3 before the
                     ' sort.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                s.lstTitle.SelectedIndex = 2
                                                                                s.btnUp.PerformClick()
                                                                            End Sub))
                         frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C2", frm.txtTitle.Text)
                     ' Ticking index 0 and answering Yes deletes C1, so counter drops from 3 to 2.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                         frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     ' a cantilever takes no ly and a tip load instead
                     Enter(frm, "C4", 2)
                     Assert.False(frm.txtDatf1.Enabled)
                     Assert.True(frm.txtDatf5.Enabled)
                     frm.mnuCalc.PerformClick()
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     Assert.Equal("C4", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Drives the update window: browsing, choosing from the title list, editing and recalculating,
    ''' the bar panel, undo, sort, delete, erase, the wheel guard, then close.
    ''' </summary>
    <Fact>
    Public Sub UpdateWindowBrowsesEditsAndErases()
        OnUi(Sub()
                 Dim frm = WithCases(3)
                 Try
                     ' The window opens on the last case, C3, with the known slab's first moment
                     ' 12.1. Before and next then walk C2, C1, C2, C3 by both menu and toolbar.
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("C3", u.cboTitle.Text)
                     Assert.Equal("12.1", Shown(u, 0)(0))
                     u.mnuBefore.PerformClick()
                     Assert.Equal("C2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("C1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     u.mnuNext.PerformClick()
                     Assert.Equal("C3", u.cboTitle.Text)
                     ' the list dropped down first, as a mouse does: the case left keeps its title
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("C1", u.cboTitle.Text)
                     ' an edit is recalculated; the bar panel applies a chosen bar
                     u.cboBound.SelectedIndex = 4
                     u.mnuCalc.PerformClick()
                     Assert.Equal("19.9", Shown(u, 0)(0))
                     ClickLink(u.LinkBar2)
                     Assert.True(u.PanelBar.Visible)
                     ' All four bar combos are set to size index 4 and pitch index 2, D16 @100.
                     ' 10.6 needed against 19.9 cm²/m placed gives 0.53.
                     For i = 0 To 3
                         CType(u.Controls.Find("cboBarKei" & i, True)(0), ComboBox).SelectedIndex = 4
                         CType(u.Controls.Find("cboBarPitch" & i, True)(0), ComboBox).SelectedIndex = 2
                     Next
                     ClickLink(u.LinkBarOK)
                     ' D16 @100: 1.99·1000/100 = 19.9 cm²/m for 100·1.99/(1.95·7/8·11) = 10.6
                     Assert.Equal({"D16" & vbLf & "@100", "0.53"}, Shown(u, 12, 20))
                     ClickLink(u.LinkBarClose)
                     Assert.False(u.PanelBar.Visible)
                     ' ly 5 is typed but never calculated or stored. 元に戻す brings back ly 6 with
                     ' 19.9, so the bound 4 edit had already been kept for C1.
                     u.txtDatf1.Text = "5"
                     u.mnuReturn.PerformClick()               ' 元に戻す: the stored (recalculated) case again
                     Assert.Equal({"6", "19.9"}, {u.txtDatf1.Text, Shown(u, 0)(0)})
                     ' Order before the sort is C1, C2, C3. Moving index 0 down swaps the first
                     ' two.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                s.lstTitle.SelectedIndex = 0
                                                                                s.btnDown.PerformClick()
                                                                            End Sub))
                         u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal({"C2", "C1", "C3"}, u.cboTitle.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
                     ' Ticking index 2 (C3) deletes it: 3 → 2. Erasing the shown case after a Yes
                     ' leaves 1.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(2, True)), ModalAnswers.Yes)
                         u.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                         Assert.Contains("表示中のデータを抹消します", answers.Texts.Single())
                     End Using
                     Assert.Equal(1, counter)
                     ' OnMouseWheel is protected on Control, so reflection calls it with delta
                     ' 120, one notch. The window answers with a message about the wheel,
                     ' dismissed by Ok.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Contains("ホイール", answers.Texts.Single())
                     End Using
                     ' Close hides the update window; the assertion checks it is no longer
                     ' visible.
                     u.mnuAdd.PerformClick()
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        ' Erasing the only case leaves counter 0. A new case F9 with ly 7 is then written from the
        ' main form, and the update window must show F9 rather than anything left from the erased
        ' case.
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Using New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' The main form is made active again before input, since the erase was done
                     ' in the update window.
                     Active(frm)
                     Enter(frm, "F9")
                     frm.txtDatf1.Text = "7"
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal({"F9", "7"}, {Update0().cboTitle.Text, Update0().txtDatf1.Text})
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        ' mnuBefore moves from C3 to C2. Setting SelectedIndex 0 with no drop-down goes to C1,
        ' while get_title(2) still reads C2.
        OnUi(Sub()
                 Dim frm = WithCases(3)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Update0().mnuBefore.PerformClick()
                     Update0().cboTitle.SelectedIndex = 0
                     Assert.Equal({"C1", "C2"}, {Update0().cboTitle.Text, get_title(2)})
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        ' Two cases saved give 2 + 2 + 1 + 2·285 = 575 bytes, 285 per case after a 5-byte head.
        ' The Int16 at byte 2 is 1901.
        OnUi(Sub()
                 Dim file = TempFile("round.R01")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim bytes = IO.File.ReadAllBytes(file)
                     Assert.Equal(2 + 2 + 1 + 2 * 285, bytes.Length)
                     Assert.Equal(1901S, BitConverter.ToInt16(bytes, 2))   ' data_id_r3 of R01
                     Using answers As New ModalAnswers(ModalAnswers.FileName(TempFile("old.R01")))
                         frm.mnuNameOld.PerformClick()                     ' 旧版の形式で保存
                     End Using
                     Assert.True(IO.File.Exists(TempFile("old.R01")))
                     ' Yes on mnuNew drops all cases (counter 0). Opening the file brings back 2
                     ' and the update window on C2.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("6", u.txtDatf1.Text)
                     ' Toolbar button 1 and mnuSave recreate the deleted file with no dialog
                     ' answered, so both save under the name the file was opened from.
                     IO.File.Delete(file)
                     PressTool(frm.ToolBar1, 1)
                     Assert.True(IO.File.Exists(file))
                     IO.File.Delete(file)
                     u.mnuSave.PerformClick()
                     Assert.True(IO.File.Exists(file))
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         u.mnuOpen.PerformClick()
                     End Using
                     Assert.Equal("C2", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Saves two cases into a zip under an entry name typed in frmWriteZip, then opens it again
    ''' after New.
    ''' </summary>
    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("slabs.zip")
                 ' The zip is deleted first because TempFile reuses the same path on every run.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           Dim w = CType(f, frmWriteZip)
                                                           w.TextBox1.Text = "slabs"
                                                           w.btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' Zip headers store entry names as plain bytes, so the ASCII text of the
                     ' whole file contains "slabs.R01" when the entry was written under the typed
                     ' name.
                     Assert.Contains("slabs.R01", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     ' Opening the zip sets cur_name to the entry name typed when saving.
                     Assert.Equal("slabs", cur_name)
                     Assert.Equal("C2", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Exports to XML and HTML, checks what was written, imports into an empty set, then repeats
    ''' from the update window.
    ''' </summary>
    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("slabs.xml"), htm = TempFile("slabs.htm")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' One Record per case. The second has the four-edge condition text because
                     ' Enter uses bound 1, which comes back as cboBound index 1.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Equal("四辺固定（精算）", doc.GetElementsByTagName("支持条件")(1).InnerText)
                     Assert.Contains("C2", IO.File.ReadAllText(htm))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXML.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("6", u.txtDatf1.Text)
                     Assert.Equal(1, u.cboBound.SelectedIndex)
                     ' and from the update window: the import replaces the cases
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         u.mnuExpXml.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(1, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         u.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("C2", u.cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' What the export writes comes back: a failed bar (w 20 needs 12.9 cm²/m, D10D13 @100 gives 9.9),
    ' D13 @50 (1.27·1000/50 = 25.4 for 6.46, ratio 0.25), SD490 (ft 215: 100·1.212/(2.15·7/8·11)
    ' = 5.86 cm²/m) and a cantilever's upward tip load.
    <Theory>
    <InlineData("*")>
    <InlineData("@50")>
    <InlineData("SD490")>
    <InlineData("-5")>
    Public Sub XmlImportKeepsWhatTheExportWrote(what As String)
        ' Each row stores one thing the export must carry. "*" is a failed bar at w 20, "@50" a
        ' bar set from the panel, "SD490" a material choice and "-5" an upward tip load on a
        ' cantilever.
        OnUi(Sub()
                 Dim xml = TempFile("keep.xml"), htm = TempFile("keep.htm")
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "K", If(what = "-5", 2, 1))
                     Select Case what
                         Case "*" : frm.txtDatf4.Text = "20"
                         Case "-5" : frm.txtDatf5.Text = "-5"
                         Case "SD490"
                             ' Every ComboBox in the material dialog is set to index 3 before OK;
                             ' the row expects area 586, that is 5.86 cm²/m with ft 215.
                             Using New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) ModalAnswers.AllControls(f).OfType(Of ComboBox).ToList().ForEach(Sub(c) c.SelectedIndex = 3)))
                                 ClickLink(frm.LinkBarMat)
                             End Using
                         Case "@50"
                             frm.btnCalc.PerformClick()
                             ' Size index 2 with pitch index 0 is D13 @50: 25.4 cm²/m for 6.46
                             ' needed, ratio 0.25.
                             For i = 0 To 3
                                 CType(frm.Controls.Find("cboBarKei" & i, True)(0), ComboBox).SelectedIndex = 2
                                 CType(frm.Controls.Find("cboBarPitch" & i, True)(0), ComboBox).SelectedIndex = 0
                             Next
                             ClickLink(frm.LinkBarOK)
                     End Select
                     frm.mnuWrite.PerformClick()
                     Using New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Using New ModalAnswers(ModalAnswers.Yes)
                         ' New clears the case first, so counter 1 after the import means the one
                         ' written record came back.
                         frm.mnuNew.PerformClick()
                     End Using
                     ' After the file name, two Ok answers are queued for the dialogs the import
                     ' may raise.
                     Using New ModalAnswers(ModalAnswers.FileName(xml), ModalAnswers.Ok, ModalAnswers.Ok)
                         frm.mnuImpXML.PerformClick()
                     End Using
                     Assert.Equal(1, counter)
                     Dim u = Update0()
                     Select Case what
                         Case "*" : Assert.Equal("*", Shown(u, 12)(0))
                         Case "@50" : Assert.Equal({"D13" & vbLf & "@50", "0.25"}, Shown(u, 12, 20))
                         Case "SD490" : Assert.Equal("586", Shown(u, 4)(0))
                         Case "-5" : Assert.Equal("-5", u.txtDatf5.Text)
                     End Select
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        ' Two cases are exported and the file is broken by BreakAfterRecords. After the import
        ' counter is still 2 and case 2 is still titled C2, so nothing from the file was applied.
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml"), htm = TempFile("broken.htm")
                 Dim frm = WithCases(2)
                 Try
                     Using New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     BreakAfterRecords(xml)
                     t_count = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXML.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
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
                 Dim pdf = TempFile("slabs.pdf")
                 Dim frm = WithCases(2)
                 Try
                     ' No declines opening the PDF. The file is read by PdfText after Shut,
                     ' outside the Try, and must hold the title C2 and the four-edge condition.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 Finally
                     Shut(frm)
                 End Try
                 Dim text = PdfText(pdf)
                 Assert.Contains("C2", text)
                 Assert.Contains("四辺固定", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintPreviewDataPrintAndStyle()
        ' A PrintPage handler counts drawn pages. PreviewPrintController renders pages into
        ' preview images, so printing from toolbar button 2 draws without a printer.
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     Assert.True(drawn >= 1)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     ' Unticking list item 0 before the preview is then read as onoff(1) = 0.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     ' The print settings menu raises exactly one dialog, answered with Ok.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     ' The update window's PrintDocument gets its own counter and preview
                     ' controller, so its print and preview are checked apart from the main
                     ' form's.
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Dim drawn0 As Integer = 0
                     AddHandler u.PrintDocument1.PrintPage, Sub(s, e) drawn0 += 1
                     u.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.Cancel)
                         u.mnuPrint.PerformClick()
                         u.mnuPreview.PerformClick()
                     End Using
                     Assert.True(drawn0 >= 1)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' 選択印刷 that ends on a full page: a page holds pr_yn = 4 slabs (one column), the first 4 of 5 are
    ''' ticked, so the preview is that one page and no blank page follows the last ticked one.
    ''' </summary>
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoBlankPage()
        ' Five cases with item 4 unticked leave four ticked. pr_yn 4 by pr_xn 1 holds four, so the
        ' run must fire PrintPage once.
        OnUi(Sub()
                 Dim frm = WithCases(5)
                 Try
                     Dim pages As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     Using New ModalAnswers(Sub(f)
                                                CType(f, frmPrnData).lstTitle.SetItemChecked(4, False)
                                                CType(f, frmPrnData).btnPreview.PerformClick()
                                            End Sub, ModalAnswers.Previewed)
                         frm.mnuDataPrint.PerformClick()
                     End Using
                     Assert.Equal({4, 1}, {pr_yn, pr_xn})
                     Assert.Equal(1, pages)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- tools, help, end --------------------------------------------------------------

    ' 許容応力度の定義 with ft 295 N/mm² for SD295: 100·1.212/(2.95·7/8·11) = 4.27 cm²/m.
    <Fact>
    Public Sub MaterialDialogsAndHelp()
        ' The user table is turned on (chkUse) and user_mat becomes 1. With ft 2.95 t/cm² instead
        ' of 1.95 the area falls from 6.46 to 4.27, shown as "427".
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim m = CType(f, frmMat2)
                                                                                m.txtBar0.Text = "295" : m.txtBar1.Text = "295" : m.txtBar2.Text = "215"
                                                                                m.txtBar3.Text = "345" : m.txtBar4.Text = "215" : m.txtBar5.Text = "390"
                                                                                m.txtCon0.Text = "0.7" : m.txtCon1.Text = "1.05" : m.txtCon2.Text = "7" : m.txtCon3.Text = "14"
                                                                                m.chkUse.Checked = True
                                                                            End Sub))
                         frm.mnuUserMat.PerformClick()
                     End Using
                     Assert.Equal(1, user_mat)
                     Enter(frm, "mat")
                     frm.btnCalc.PerformClick()
                     Assert.Equal("427", Shown(frm, 4)(0))
                     ' Cancel closes the material dialog opened from LinkBarMat; its text begins
                     ' with 鉄筋材料.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ClickLink(frm.LinkBarMat)
                         Assert.StartsWith("鉄筋材料", answers.Texts.Single())
                     End Using
                     frm.mnuContents.PerformClick()           ' no help file here: nothing opens
                     ' No answers are queued around the two help clicks, so the test only requires
                     ' that they return.
                     frm.mnuSearch.PerformClick()
                 Finally
                     ' user_mat is reset in Finally so later tests calculate with the standard
                     ' stresses that the 646 and 0.98 values rest on.
                     user_mat = 0
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' With one written and unsaved case, ending asks before dropping it. Cancel keeps the main
    ''' form visible.
    ''' </summary>
    <Fact>
    Public Sub EndAsksBeforeDroppingUnsavedCases()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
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
