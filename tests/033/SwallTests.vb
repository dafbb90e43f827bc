''' <summary>
''' 耐震壁の変形能力 (R22): each job through frmSwall / frmSwall0 and the rules they rest on. The known
''' wall is 200 thick, L 6.0 m (column centres), H 3.5 m, Q 2000 kN, Ru 1/100, Fc 21, wall bars
''' 2-D13@200; side columns 600×600 (cover 40, hoops 2-D10@100, main bars D25), Ncc 2000 kN.
''' </summary>
Public Class SwallTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for every test, so RcFamily.Start is run through
    ''' OnUi before each test's own body.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Test files such as round.R22 or walls.zip are placed under RcFamily.Work; a test that reuses
    ''' a name deletes or overwrites the file itself.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(RcFamily.Work, name)
    End Function

    ''' <summary>
    ''' Types the known wall from the class summary into frmSwall. cboBar1 index 2 is the D13 wall
    ''' bar at txtDati0 200. The hoops are txtDati1 legs of cboBar2 index 0 (D10) at txtDati2
    ''' spacing, and cboBar3 index 5 is the D25 main bar. ChkDelta is not touched, so the ⊿lw part
    ''' keeps the state the window already has.
    ''' </summary>
    Private Shared Sub Enter(frm As frmSwall, title As String)
        frm.txtTitle.Text = title
        frm.txtDatf0.Text = "200" : frm.txtDatf1.Text = "6.0" : frm.txtDatf2.Text = "3.5"
        frm.txtDatf3.Text = "2000" : frm.txtDatf4.Text = "100"
        frm.txtDatf5.Text = "600" : frm.txtDatf6.Text = "600" : frm.txtDatf7.Text = "2000" : frm.txtDatf8.Text = "40"
        frm.cboFc.Text = "21"
        frm.cboBar1.SelectedIndex = 2 : frm.txtDati0.Value = 200
        frm.txtDati1.Value = 2 : frm.txtDati2.Value = 100 : frm.cboBar2.SelectedIndex = 0 : frm.cboBar3.SelectedIndex = 5
    End Sub

    ''' <summary>A shown, active frmSwall with n confirmed cases titled C1..Cn.</summary>
    Private Shared Function WithCases(n As Integer) As frmSwall
        Dim frm As New frmSwall
        frm.Show()
        ' a fresh work file, as each start of the program has (its name is the time in seconds)
        IO.File.Delete(FilWrk)
        ' With n = 0 the window starts with no cases, which the calculation tests use; with n = 3,
        ' counter becomes 3 and the titles are C1, C2, C3 in that order.
        Active(frm)
        For i As Integer = 1 To n
            ' Enter runs again for every case because 確定 clears inputs such as L, as the cases
            ' test shows, so each case is written with the full known wall.
            Enter(frm, "C" & i)
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    ''' <summary>
    ''' DoEvents first lets a pending open of the update window finish; Last with Visible then takes
    ''' the last visible frmSwall0 in OpenForms, which is made active before the test clicks on it.
    ''' </summary>
    Private Shared Function Update0() As frmSwall0
        Application.DoEvents()
        Dim u = Application.OpenForms.OfType(Of frmSwall0)().Last(Function(f) f.Visible)
        Active(u)
        Return u
    End Function

    ''' <summary>
    ''' Closes as 終了 does, without the unsaved-cases question (its Closed disposes the update
    ''' window). The windows are hidden first: Mono under a bare Xvfb otherwise still sends a
    ''' disposed window a mouse move and the next test's windows break.
    ''' </summary>
    Private Shared Sub Shut(frm As frmSwall)
        ' Zeroing t_count keeps 終了 from asking about unsaved cases; the end test, which leaves
        ' t_count as it is, sees that question.
        t_count = 0
        For Each f In Application.OpenForms.OfType(Of frmSwall0)().ToList()
            f.Visible = False
        Next
        frm.Visible = False
        Application.DoEvents()
        frm.Close()
        frm.Dispose()
        ' The second DoEvents handles the messages raised by Close and Dispose here, so they are
        ' not left for the next test's windows.
        Application.DoEvents()
    End Sub

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub CalculationShowsResultsWithAndWithoutSideColumns()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "known")
                     Assert.False(frm.txtDatf7.Enabled)     ' Ncc, cover, hoops only with ⊿lw
                     ' With ChkDelta off, lwa = lwb = L and lblResf9 stays empty. With the
                     ' unrounded tanθ 0.574371 and β 0.37480, the two terms of Vu are 2247900 +
                     ' 2153714 N ≈ 4402 kN, so lblResf1 = Vu / Q = 4402 / 2000 = 2.20.
                     frm.btnCalc.PerformClick()
                     ' lwa = lwb = 6000; Ru 1/100: ν = (1.2 - 40/100)(0.7 - 21/200) = 0.476;
                     ' tanθ = √((3500/6000)² + 1) - 3500/6000 = 0.574; pw σy = 0.00635·295 = 1.873,
                     ' β = 2·1.873 / (0.476·21) = 0.375; Vu = 200·6000·1.873 + 0.574·0.625·200·6000·0.476·21/2
                     Assert.Equal({"4402", "2.20", "6000", "0", "0.476", "0.574", "0.375", ""},
                                  {frm.lblResf0.Text, frm.lblResf1.Text, frm.lblResf2.Text, frm.lblResf3.Text, frm.lblResf6.Text, frm.lblResf7.Text, frm.lblResf8.Text, frm.lblResf9.Text})
                     ' Ticking ChkDelta enables the side-column inputs; mnuCalc then starts the
                     ' same calculation that btnCalc does.
                     frm.ChkDelta.Checked = True
                     Assert.True(frm.txtDatf7.Enabled)
                     Assert.True(frm.cboBar2.Enabled)
                     frm.mnuCalc.PerformClick()
                     ' hoops 2-D10@100 carry Vtc 130 < Vaw 494: ⊿lwa = ⊿lwb = 0
                     Assert.Equal({"494", "130", "< ①", "0"}, {frm.lblResf9.Text, frm.lblResf10.Text, frm.lblResf11.Text, frm.lblResf3.Text})
                     ' lblResf11 compares Vtc with Vaw ①, and the short case "< ①" is painted red.
                     Assert.Equal(Color.Red, frm.lblResf11.ForeColor)
                     ' Four legs of D13 at 50 raise Vtc above Vaw, so lblResf3 shows ⊿lwa 746 and
                     ' lblResf2 grows from 6000 to 6000 + 746 = 6746, while ⊿lwb is shown as D =
                     ' 600 in lblResf5.
                     frm.txtDati1.Value = 4 : frm.cboBar2.SelectedIndex = 1 : frm.txtDati2.Value = 50
                     frm.btnCalc.PerformClick()
                     ' 4-D13@50 carry them: ⊿lwa = (600 + √(264762·600/200))/2 = 746, ⊿lwb = D
                     Assert.Equal({"> ①", "746", "600", "6746"}, {frm.lblResf11.Text, frm.lblResf3.Text, frm.lblResf5.Text, frm.lblResf2.Text})
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>D10 hoops of SD490 (frmMat1): Vtc grows with σy, 130 · 490 / 295 = 216.</summary>
    <Fact>
    Public Sub SD490HoopsCarryVtcByTheirStrength()
        ' This outer Try sits outside OnUi, so the registry cleanup in its Finally runs after OnUi
        ' returns or throws.
        Try
            OnUi(Sub()
                     Dim frm = WithCases(0)
                     Try
                         Enter(frm, "SD490")
                         frm.ChkDelta.Checked = True
                         ' The material dialog opened by LinkBarMat has its first ComboBox set to
                         ' index 3, the SD490 choice, and is closed with OK; the answers end with
                         ' the Using once the link click returns.
                         Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) ModalAnswers.AllControls(f).OfType(Of ComboBox)().First().SelectedIndex = 3))
                             ClickLink(frm.LinkBarMat)
                         End Using
                         frm.btnCalc.PerformClick()
                         ' 130 · 490 / 295 = 215.9, shown as 216: only the hoop yield strength
                         ' differs from the first calculation test.
                         Assert.Equal("216", frm.lblResf10.Text)
                     Finally
                         Shut(frm)
                     End Try
                 End Sub)
        Finally
            ' The value under KEY_START for the current user is deleted (False: no error if it is
            ' absent), so the next test starts from the default hoop material.
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_START, True).DeleteValue(VAL_BAR_MAT, False)
        End Try
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("0")>
    Public Sub MissingConcreteStrengthIsRefused(fc As String)
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "no Fc")
                     ' This first btnCalc fills the results with the good Fc 21, so the blank
                     ' lblResf0 below proves that the refused calculation clears them.
                     frm.btnCalc.PerformClick()
                     ' Both theory rows, the empty text and "0", are refused with the same
                     ' message.
                     frm.cboFc.Text = fc
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Equal("エラー:  [ Fc ] の値が誤っています ", answers.Texts.Single())
                     End Using
                     Assert.Equal("", frm.lblResf0.Text)     ' the earlier results are blanked
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuWrite.PerformClick()           ' 確定 stores nothing
                         ' Single shows that 確定 raises exactly one message, and counter below
                         ' confirms the refused case was not stored.
                         Assert.Single(answers.Texts)
                     End Using
                     Assert.Equal(0, counter)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ColumnCoverIsNotTakenForFc()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "no cover")
                     frm.txtDatf8.Text = ""                  ' cover of the side column, unused without ⊿lw
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         ' No message appears: the empty cover is not read while ChkDelta is off,
                         ' and ν = 0.476 from Fc 21 is still produced.
                         Assert.Empty(answers.Texts)
                     End Using
                     Assert.Equal("0.476", frm.lblResf6.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Theory>
    <InlineData(1, 100, "フープ本数")>
    <InlineData(2, 0, "フープ間隔")>
    Public Sub HoopLegsAndSpacingAreChecked(legs As Integer, spacing As Integer, name As String)
        ' Each row breaks one hoop value, one leg at spacing 100 or two legs at spacing 0, and the
        ' message names that field in brackets. ChkDelta is not set here, yet the hoops are
        ' checked, unlike the cover.
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bad hoops")
                     frm.txtDati1.Value = legs
                     frm.txtDati2.Value = spacing
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains("[ " & name & " ]", answers.Texts.Single())
                     End Using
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
                     ' The last 確定 leaves the title and L empty but keeps the thickness, as the
                     ' next asserts check.
                     Assert.Equal(3, counter)
                     Assert.Equal("3", frm.lblCount.Text)
                     Assert.Equal("", frm.txtTitle.Text)
                     Assert.Equal("", frm.txtDatf1.Text)          ' the thickness is kept, L cleared
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("C3", frm.txtTitle.Text)
                     Assert.Equal("6", frm.txtDatf1.Text)
                     ' frmTitle row 0 is picked and accepted, so mnuCopy2 loads C1 into the
                     ' inputs.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                         frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1", frm.txtTitle.Text)
                     ' Sort trace: row 2 (C3) moved up gives the order C1, C3, C2, so mnuCopy1,
                     ' which copies the last case, now yields C2.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                s.lstTitle.SelectedIndex = 2
                                                                                s.btnUp.PerformClick()
                                                                            End Sub))
                         frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C2", frm.txtTitle.Text)
                     ' Row 0 (C1) is ticked and accepted, and Yes confirms the deletion, leaving
                     ' C3 and C2.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                         frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     ' Writing C4 with ToolBar2 button 0 brings counter back to 3, and ToolBar2
                     ' button 1 opens the update window on that newest case.
                     Enter(frm, "C4")
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     Assert.True(Update0().Visible)
                     Assert.Equal("C4", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowBrowsesEditsAndErases()
        OnUi(Sub()
                 Dim frm = WithCases(3)
                 Try
                     ' The update window opens on the last case, C3, lists all three titles and
                     ' already shows its results.
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("C3", u.cboTitle.Text)
                     Assert.Equal(3, u.cboTitle.Items.Count)
                     Assert.NotEqual("", u.lblResf0.Text)
                     ' Browsing trace from C3: mnuBefore to C2, toolbar before to C1, toolbar next
                     ' to C2, mnuNext to C3; setting index 0 then jumps straight back to C1.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("C2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("C1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("C2", u.cboTitle.Text)
                     u.mnuNext.PerformClick()
                     Assert.Equal("C3", u.cboTitle.Text)
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("C1", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored case
                     Assert.False(u.txtDatf7.Enabled)
                     u.ChkDelta.Checked = True
                     Assert.True(u.txtDatf7.Enabled)
                     ' The ratio is read before the edit. Vu does not use Q, so doubling Q from
                     ' 2000 to 4000 halves Vu / Q; the known wall's 2.20 becomes 1.10.
                     Dim ratio = u.lblResf1.Text
                     u.txtDatf3.Text = "4000"
                     u.btnCalc.PerformClick()
                     Assert.Equal(Format(CSng(ratio) / 2, "0.00"), u.lblResf1.Text)   ' Vu / Q
                     ' The value 1 is never calculated, so getting 4000 back shows that only the
                     ' calculated edit reached the stored case.
                     u.txtDatf3.Text = "1"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("4000", u.txtDatf3.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes confirms erasing C1; two cases remain and the window moves to C2,
                         ' the case after it.
                         u.mnuErase.PerformClick()
                         Assert.Contains("表示中のデータを抹消します", answers.Texts.Single())
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("C2", u.cboTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected on Control, so it is called through
                         ' reflection with a delta of 120, one notch; the title list answers with
                         ' a message about the wheel.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Contains("ホイール", answers.Texts.Single())
                     End Using
                     ' mnuAdd is clicked without an assert; mnuClose only hides the update window,
                     ' and Shut later closes the rest.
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
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     ' C1, the only case, is erased, so counter drops to 0; frm is then made
                     ' active again before the next entry.
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     Enter(frm, "C9")
                     ' Q 3000 marks the new case, so the update window's fields can be told apart
                     ' from the erased case's 2000.
                     frm.txtDatf3.Text = "3000"
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("C9", Update0().cboTitle.Text)
                     Assert.Equal("3000", Update0().txtDatf3.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 Dim frm = WithCases(3)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' Both picks are set in code, as arrow keys would set them, without the list
                     ' being opened; the selection ends on row 2, C3.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("C3", u.cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowSortsAndDeletes()
        OnUi(Sub()
                 Dim frm = WithCases(3)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' frmSort row 0 (C1) moved down gives C2, C1, C3, the order the next assert
                     ' lists.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                s.lstTitle.SelectedIndex = 0
                                                                                s.btnDown.PerformClick()
                                                                            End Sub))
                         u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal({"C2", "C1", "C3"}, u.cboTitle.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
                     ' After the sort, row 2 is C3; its deletion, confirmed by Yes, leaves C2 and
                     ' C1, and the window then shows C1.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(2, True)), ModalAnswers.Yes)
                         u.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("C1", u.cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        OnUi(Sub()
                 Dim file = TempFile("round.R22")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     ' The length fixes the layout: 2 + 2 + 1 bytes ahead of the cases and 303
                     ' bytes for each of the two cases, 611 bytes in all.
                     Assert.Equal(2 + 2 + 1 + 2 * 303, New FileInfo(file).Length)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' mnuNew asks first, and Yes clears every case, so the open below must
                         ' bring both cases back from the file.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Opening the file restores counter 2 and shows the update window on the
                         ' last case, C2, with Q 2000.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("2000", u.txtDatf3.Text)
                     ' 上書き保存 writes the same file again, from either window
                     IO.File.Delete(file)
                     PressTool(frm.ToolBar1, 1)
                     Assert.True(IO.File.Exists(file))
                     IO.File.Delete(file)
                     u.mnuSave.PerformClick()
                     Assert.True(IO.File.Exists(file))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("walls.zip")
                 ' An older zip is removed first, so the entry name found below can only come from
                 ' this save.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Dim frm = WithCases(2)
                 Try
                     ' The file dialog answer gives the zip path, then frmWriteZip names the entry
                     ' walls and is accepted.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           Dim w = CType(f, frmWriteZip)
                                                           w.TextBox1.Text = "walls"
                                                           w.btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' ZIP archives keep entry names unpacked, so walls.R22 can be found in the
                     ' raw bytes decoded as ASCII.
                     Assert.Contains("walls.R22", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' frmReadZip is accepted as it opens; afterwards cur_name is walls, the entry
                     ' name without .R22.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("walls", cur_name)
                     Assert.Equal("C2", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 ' One answer covers both exports: frmExpXml gets the xml path, HTML output with
                 ' chkXsl and the htm path, then OK.
                 Dim xml = TempFile("walls.xml"), htm = TempFile("walls.htm")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.chkHtm.Checked = True
                                                           x.chkXsl.Checked = True
                                                           x.txtHtmPath.Text = htm
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' There is one Record element per case, and the Q element of the second
                     ' record (index 1) holds 2000.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Equal("2000", doc.GetElementsByTagName("Q")(1).InnerText)
                     Assert.Contains("C2", IO.File.ReadAllText(htm))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("2000", u.txtDatf3.Text)
                     Assert.Equal("200", u.txtDatf0.Text)
                     ' L comes back as "6" although "6.0" was typed, so values pass through
                     ' numbers on export and import, as they do after a copy in the cases test.
                     Assert.Equal("6", u.txtDatf1.Text)
                     ' txtDati0 is a numeric control, so the bar spacing is compared as the
                     ' Decimal 200.
                     Assert.Equal(200D, u.txtDati0.Value)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfBrokenFileKeepsCases()
        OnUi(Sub()
                 Dim bad = TempFile("bad.xml")
                 ' Neither the root element nor the Record element is ever closed.
                 IO.File.WriteAllText(bad, "<耐震壁の変形能力><Record><Name>x</Name>")
                 Dim frm = WithCases(1)
                 Try
                     ' With t_count at zero the import asks nothing first; the next test keeps
                     ' t_count and answers Yes to that question before the file dialog.
                     t_count = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(bad), ModalAnswers.Ok)
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(1, counter)
                     ' mnuCopy1 still copies C1, so the case data, and not only the count,
                     ' survived the failed import.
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
                     ' Only the XML is written here, with chkHtm off.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.chkHtm.Checked = False
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         frm.mnuExpXml.PerformClick()
                     End Using
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' Nothing from the intact first Record was added: counter is still 2 and the
                     ' last case is still C2.
                     Assert.Equal(2, counter)
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("C2", Update0().cboTitle.Text)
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
                     ' The file dialog gets the PDF path, and No answers the question of whether
                     ' to open the PDF.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 Finally
                     Shut(frm)
                 End Try
                 ' PdfText reads the written file after the window is shut; its text must hold the
                 ' last case title and the program heading.
                 Dim text = PdfText(pdf)
                 Assert.Contains("C2", text)
                 Assert.Contains("耐震壁の変形能力", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryCase()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     Dim drawn As Integer = 0
                     ' Each PrintPage call counts one page; PreviewPrintController draws the pages
                     ' to images instead of sending them to a printer.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' ToolBar1 button 2 prints, and one Ok answers the message shown during
                         ' the print.
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     Assert.True(drawn >= 1)
                     ' pr_data_count is back to 0 once the print has finished.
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
                         ' ToolBar1 button 3 raises the print preview question, which Cancel
                         ' closes.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     ' 選択印刷 with one case ticked goes on to the preview
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         ' frmPrnData has row 0 unticked before its preview, so only C2 stays
                         ' picked; Cancel then closes the preview question.
                         frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' onoff holds one flag per case starting at index 1: unticked row 0 gives
                     ' onoff(1) = 0, and row 1, still ticked, gives onoff(2) = 1.
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' mnuPrnset shows exactly one message, answered with Ok.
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
                     ' bTrial is set before the clicks; mnuPrint and mnuPdf each refuse with a
                     ' message naming 体験版, two messages in all.
                     bTrial = True
                     Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                         frm.mnuPdf.PerformClick()
                         Assert.Equal(2, answers.Texts.Count)
                         Assert.All(answers.Texts, Sub(t) Assert.Contains("体験版", t))
                     End Using
                 Finally
                     ' bTrial is reset in Finally so that later tests run as the full program.
                     bTrial = False
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- tools, help, end --------------------------------------------------------------

    <Fact>
    Public Sub MaterialDialogsOpen()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     ' the high-strength hoop, once defined, is offered as 高強度 and used by the check
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim m = CType(f, frmMat3)
                                                                                m.txtBarName.Text = "KH785"
                                                                                m.txtBar0.Text = "13" : m.txtBar1.Text = "1.27" : m.txtBar2.Text = "295"
                                                                                m.txtBar3.Text = "785" : m.txtBar4.Text = "0.002" : m.txtBar5.Text = "1.2"
                                                                                m.chkHiBar.Checked = True
                                                                            End Sub))
                         ' The frmMat3 fields are filled, chkHiBar is ticked and OK is pressed;
                         ' this sets hi_bar to 1 and hi_bar_name to the typed name.
                         frm.mnuHiBar.PerformClick()
                     End Using
                     Assert.Equal("KH785", hi_bar_name)
                     Assert.Equal(1, hi_bar)
                     Enter(frm, "hi")
                     frm.ChkDelta.Checked = True
                     ' cboBar2 index 11 is the 高強度 entry; with hi_bar at 1 the calculation fills
                     ' Vtc in lblResf10.
                     frm.cboBar2.SelectedIndex = 11
                     frm.btnCalc.PerformClick()
                     Assert.NotEqual("", frm.lblResf10.Text)
                     ' Cancel closes the material dialog, whose text starts with 鉄筋材料.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ClickLink(frm.LinkBarMat)
                         Assert.StartsWith("鉄筋材料", answers.Texts.Single())
                     End Using
                     ' no help file here: the help items do nothing
                     frm.mnuContents.PerformClick()
                     frm.mnuSearch.PerformClick()
                 Finally
                     ' hi_bar is reset so that HighStrengthHoopNeedsItsMaterial and the other
                     ' tests start without the high-strength hoop.
                     hi_bar = 0
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub HighStrengthHoopNeedsItsMaterial()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     ' With hi_bar at 0, index 11 cannot be used; btnCalc refuses it with one
                     ' message even though ChkDelta is off.
                     hi_bar = 0
                     Enter(frm, "hi")
                     frm.cboBar2.SelectedIndex = 11
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains("高強度せん断補強筋が使用可能になっていません", answers.Texts.Single())
                     End Using
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub EndAsksBeforeDroppingUnsavedCases()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     ' WithCases(1) left one written case and t_count is not zeroed until Shut, so
                     ' 終了 asks; Cancel keeps the window open.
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
