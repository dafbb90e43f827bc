''' <summary>
''' 柱の変形能力 (R21): each job through frmColGen / frmColGen0 and the rules they rest on. The known
''' column is 600×600, clear height 3.0 m, Fc 21, cover 40, main bars 5-D25 (first layer) of 16,
''' hoops 4-D13@100, NL 1500, limit axial forces 500 (tension) and 4000 (compression), Q 800 kN.
''' </summary>
Public Class ColGenTests
    Public Sub New()
        ' xUnit builds a new instance of the class for every test, so RcFamily.Start runs on the
        ' UI thread before each test and each test starts from the same program state.
        OnUi(AddressOf RcFamily.Start)
    End Sub

    Private Shared Function TempFile(name As String) As String
        ' Every file a test writes (R21, zip, xml, htm, pdf) goes under RcFamily.Work, so the
        ' tests never touch a user folder.
        Return Path.Combine(RcFamily.Work, name)
    End Function

    ''' <summary>
    ''' Fills every input Enter covers with the known column of the class summary. Each calculation
    ''' and each stored case therefore starts from the same values. The 863, 1.600/0.357 and 0.090
    ''' asserted below come from these values unchanged. txtDatf6 (Rp) and txtDatf7 are not set here
    ''' and keep whatever the form holds.
    ''' </summary>
    Private Shared Sub Enter(frm As frmColGen, title As String)
        frm.txtTitle.Text = title
        frm.txtDatf0.Text = "600" : frm.txtDatf1.Text = "600" : frm.txtDatf2.Text = "3.0"
        frm.txtDatf3.Text = "1500" : frm.txtDatf4.Text = "500" : frm.txtDatf5.Text = "4000" : frm.txtDatf8.Text = "800"
        frm.cboFc.Text = "21"
        frm.txtDati0.Value = 5 : frm.txtDati1.Value = 0 : frm.txtDati4.Value = 16 : frm.cboBar1.SelectedIndex = 5
        frm.txtDati2.Value = 4 : frm.txtDati3.Value = 100 : frm.cboBar2.SelectedIndex = 1
    End Sub

    ''' <summary>A shown, active frmColGen with n confirmed cases titled C1..Cn.</summary>
    Private Shared Function WithCases(n As Integer) As frmColGen
        ' The form is shown before the work file is deleted and before it is made active. The
        ' tests then rely on counter equalling n; for example, WriteCopySortDeleteAndToolbars
        ' expects 3 after WithCases(3).
        Dim frm As New frmColGen
        frm.Show()
        ' a fresh work file, as each start of the program has (its name is the time in seconds)
        IO.File.Delete(FilWrk)
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, "C" & i)
            ' 確定 stores the entered case and then blanks the inputs.
            ' WriteCopySortDeleteAndToolbars checks this: after three writes, txtTitle and
            ' txtDatf0 are both empty.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmColGen0
        ' Pumps pending messages first, so a window that a just-clicked menu or toolbar button
        ' opens is already in OpenForms.
        Application.DoEvents()
        ' Earlier update windows may still be listed in OpenForms, hidden, so only the last
        ' visible one is taken. Last with a predicate throws when none is visible, so this call
        ' also fails the test if the update window never opened.
        Dim u = Application.OpenForms.OfType(Of frmColGen0)().Last(Function(f) f.Visible)
        Active(u)
        Return u
    End Function

    ''' <summary>
    ''' Closes as 終了 does, without the unsaved-cases question (its Closed disposes the update
    ''' window). The windows are hidden first: Mono under a bare Xvfb otherwise still sends a
    ''' disposed window a mouse move and the next test's windows break.
    ''' </summary>
    Private Shared Sub Shut(frm As frmColGen)
        ' Zeroing t_count is what lets the close skip the unsaved-cases question. Compare
        ' XmlImportOfBrokenFileKeepsCases, where the same zeroing removes the Yes that
        ' XmlImportBrokenAfterARecordKeepsTheCases must give before its file name.
        t_count = 0
        For Each f In Application.OpenForms.OfType(Of frmColGen0)().ToList()
            f.Visible = False
        Next
        frm.Visible = False
        ' Lets the hide take effect before Close, so the windows are no longer visible when they
        ' are disposed.
        Application.DoEvents()
        frm.Close()
        frm.Dispose()
        ' Flushes the messages the close and dispose queued, so none of them reach the next test's
        ' windows.
        Application.DoEvents()
    End Sub

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub CalculationShowsResultsForTheChosenRp()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "known")
                     ' With no Rp radio touched, the default is Rp 1/50. The comment below traces
                     ' it: ⊿σ = 2·1.25·345 = 862.5, shown rounded as 863 on the last line of the
                     ' two-line label.
                     frm.btnCalc.PerformClick()
                     ' ⊿σ = 2·1.25·345 (SD345, hinges at both ends); Rp 1/50: μ = 2 - 20Rp = 1.6,
                     ' ν = (1 - 20Rp)(0.7 - 21/200) = 0.357; tanθ = 0.9·600 / (2·3000) = 0.09
                     Assert.EndsWith(vbLf & "863", frm.lblResf0.Text)
                     Assert.Equal("1.600" & vbLf & "0.357", frm.lblResf8.Text)
                     Assert.EndsWith(vbLf & "0.090", frm.lblResf9.Text)
                     Assert.NotEqual("", frm.lblResf10.Text)
                     ' The Rp text box is enabled only for the typed-in choice (RadRp2). With the
                     ' 1/50 default it stays disabled.
                     Assert.False(frm.txtDatf6.Enabled)
                     ' At Rp 0, μ = 2 - 20·0 = 2 and ν = ν0 = 0.7 - 21/200 = 0.595 for Fc 21. This
                     ' shows the factor (1 - 20Rp) drops out.
                     frm.RadRp0.Checked = True               ' Rp 0: μ 2, ν = ν0
                     ' mnuCalc is the menu twin of btnCalc; both recalculate from the current
                     ' inputs.
                     frm.mnuCalc.PerformClick()
                     Assert.Equal("2.000" & vbLf & "0.595", frm.lblResf8.Text)
                     frm.RadRp2.Checked = True               ' Rp = 1/100 typed in
                     Assert.True(frm.txtDatf6.Enabled)
                     ' The box takes the denominator, so "100" means Rp = 1/100. That gives μ = 2
                     ' - 20/100 = 1.8 and ν = (1 - 0.2)·0.595 = 0.476.
                     frm.txtDatf6.Text = "100"
                     frm.btnCalc.PerformClick()
                     Assert.Equal("1.800" & vbLf & "0.476", frm.lblResf8.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>D25 main bars of SD490 (frmMat1): ⊿σ = 2·1.25·490 = 1225, as SD345 gives 863.</summary>
    <Fact>
    Public Sub SD490MainBarsGiveTheirStrength()
        Try
            OnUi(Sub()
                     Dim frm = WithCases(0)
                     Try
                         ' The material dialog opens modally. Its sixth combo box is set to its
                         ' fourth entry before OK, and the 1225 asserted below is what shows the
                         ' choice took effect.
                         Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) ModalAnswers.AllControls(f).OfType(Of ComboBox)().ElementAt(5).SelectedIndex = 3))
                             ClickLink(frm.LinkBarMat)
                         End Using
                         ' Enter comes after the dialog, so the known column is calculated with
                         ' the newly chosen main-bar material.
                         Enter(frm, "SD490")
                         frm.btnCalc.PerformClick()
                         Assert.EndsWith(vbLf & "1225", frm.lblResf0.Text)
                     Finally
                         Shut(frm)
                     End Try
                 End Sub)
        Finally
            ' Deletes the stored bar-material choice outside OnUi, in a Finally, so it is removed
            ' even when the test fails. Without this, later tests would calculate with the SD490
            ' choice instead of giving 863. The False argument makes a missing value no error.
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_START, True).DeleteValue(VAL_BAR_MAT, False)
        End Try
    End Sub

    <Fact>
    Public Sub LambdaTakesTheHoopSpacingAndVcTheAxialStress()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "hoop column")
                     ' Every dimension and force Enter set is overwritten here. The column becomes
                     ' 500×700 with a 2.8 m clear height, NL 2000, limits 300 and 3500, and Q 600.
                     frm.txtDatf0.Text = "500" : frm.txtDatf1.Text = "700" : frm.txtDatf2.Text = "2.8"
                     frm.txtDatf3.Text = "2000" : frm.txtDatf4.Text = "300" : frm.txtDatf5.Text = "3500" : frm.txtDatf8.Text = "600"
                     ' txtDatf7 is not set by Enter; here it is given 45 alongside Fc 24.
                     frm.cboFc.Text = "24" : frm.txtDatf7.Text = "45"
                     ' The bar layout also changes: 4 bars in the first layer, 2 in txtDati1, 12
                     ' in txtDati4, and 3 hoop legs at @80.
                     frm.txtDati0.Value = 4 : frm.txtDati1.Value = 2 : frm.txtDati4.Value = 12 : frm.cboBar1.SelectedIndex = 4
                     frm.txtDati2.Value = 3 : frm.txtDati3.Value = 80 : frm.cboBar2.SelectedIndex = 0
                     frm.btnCalc.PerformClick()
                     ' λ = 1 - s/(2jt) - bc/(4jt) with jt 1176, bc 194: 1 - 80/1176 - 194/2352 = 0.8495 (shown 0.849)
                     Assert.StartsWith("0.849" & vbLf, frm.lblResf9.Text)
                     ' σ0 = 1700·1000/(500·700) = 4.86 N/mm², ft = 0.33√24 = 1.617:
                     ' Vc = √(1.617² + 1.617·4.86)·500·700/1.5 = 755 kN
                     Assert.Equal("755", frm.lblResf11.Text)
                     frm.txtDati3.Value = 150                ' @150: 1 - 150/1176 - 194/2352 = 0.7900
                     ' Only the hoop spacing changed, so the drop of λ from 0.849 to 0.790 is the
                     ' s/(2jt) term alone: 150/1176 - 80/1176 ≈ 0.0595.
                     frm.btnCalc.PerformClick()
                     Assert.StartsWith("0.790" & vbLf, frm.lblResf9.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Two rows: one hoop leg with a valid spacing, and a valid four legs with spacing 0. Each must
    ''' be rejected, and the message must name the field that is wrong.
    ''' </summary>
    <Theory>
    <InlineData(1, 100, "フープ本数")>
    <InlineData(4, 0, "フープ間隔")>
    Public Sub HoopLegsAndSpacingAreChecked(legs As Integer, spacing As Integer, name As String)
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bad hoops")
                     ' A first, valid calculation fills the result labels, so the blanking after
                     ' the failed one can be seen.
                     frm.btnCalc.PerformClick()
                     frm.txtDati2.Value = legs
                     frm.txtDati3.Value = spacing
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' The failed calculation shows exactly one error box. ModalAnswers.Ok
                         ' dismisses it, and its text must match word for word, spaces included.
                         frm.btnCalc.PerformClick()
                         Assert.Equal("エラー:  [ " & name & " ] の値が誤っています ", answers.Texts.Single())
                     End Using
                     Assert.Equal("", frm.lblResf0.Text)     ' the earlier results are blanked
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuWrite.PerformClick()           ' 確定 stores nothing
                         ' The rejected case also makes 確定 show one message and store nothing, so
                         ' counter stays 0.
                         Assert.Single(answers.Texts)
                     End Using
                     Assert.Equal(0, counter)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub CustomRpNeedsItsValue()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "no Rp")
                     frm.RadRp2.Checked = True
                     ' The typed-in Rp is chosen but left empty. The calculation must refuse it
                     ' with a message naming [ Rp ], not treat it as some number.
                     frm.txtDatf6.Text = ""
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains("[ Rp ]", answers.Texts.Single())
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
                     Assert.Equal(3, counter)
                     Assert.Equal("3", frm.lblCount.Text)
                     Assert.Equal("", frm.txtTitle.Text)
                     Assert.Equal("", frm.txtDatf0.Text)
                     ' Toolbar1 button 4 copies the last stored case, C3, back into the inputs.
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("C3", frm.txtTitle.Text)
                     Assert.Equal("600", frm.txtDatf0.Text)
                     ' mnuCopy2 lets the user pick a case from frmTitle. Index 0 brings back C1.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                         frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                ' Selecting C3 (index 2) and moving it up reorders
                                                                                ' the cases to C1, C3, C2. So mnuCopy1, which copies
                                                                                ' the last case, now gives C2, not C3.
                                                                                s.lstTitle.SelectedIndex = 2
                                                                                s.btnUp.PerformClick()
                                                                            End Sub))
                         frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C2", frm.txtTitle.Text)
                     ' C1 is ticked in frmDelete, and the Yes answers the confirmation that
                     ' follows. This leaves C3 and C2, so counter and lblCount both read 2.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                         frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "C4")
                     ' Toolbar2 button 0 writes like 確定, and C4 brings the count back to 3.
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     ' Toolbar2 button 1 opens the update window, which shows the last case, the
                     ' C4 just written.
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
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' The update window opens on the last case, lists all three titles, and shows
                     ' its results already calculated.
                     Assert.Equal("C3", u.cboTitle.Text)
                     Assert.Equal(3, u.cboTitle.Items.Count)
                     Assert.NotEqual("", u.lblResf0.Text)
                     u.mnuBefore.PerformClick()
                     Assert.Equal("C2", u.cboTitle.Text)
                     ' Toolbar2 buttons 1 and 2 step like mnuBefore and mnuNext: from C2, before
                     ' reaches C1, and next returns to C2.
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("C1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("C2", u.cboTitle.Text)
                     u.mnuNext.PerformClick()
                     Assert.Equal("C3", u.cboTitle.Text)
                     ' Picking by index jumps straight to a case, here the first one, C1.
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("C1", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored case
                     u.RadRp0.Checked = True
                     Assert.False(u.txtDatf6.Enabled)
                     u.txtDatf3.Text = "2000"
                     u.btnCalc.PerformClick()
                     ' Rp 0 gives μ 2 and ν 0.595 whatever NL is. NL does not enter either
                     ' formula, so the changed NL of 2000 leaves this pair as in the main window.
                     Assert.Equal("2.000" & vbLf & "0.595", u.lblResf8.Text)
                     u.txtDatf3.Text = "1"
                     ' The junk "1" is discarded. What comes back is the 2000 the calculation
                     ' stored, not the case's original 1500.
                     u.mnuReturn.PerformClick()
                     Assert.Equal("2000", u.txtDatf3.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Erasing C1 after the Yes leaves two cases, and the window moves to the
                         ' case that followed it, C2.
                         u.mnuErase.PerformClick()
                         Assert.Contains("表示中のデータを抹消します", answers.Texts.Single())
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("C2", u.cboTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected, so reflection raises it on the title list
                         ' with one notch (delta 120). The window must answer with one message
                         ' about the wheel.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Contains("ホイール", answers.Texts.Single())
                     End Using
                     u.mnuAdd.PerformClick()
                     ' mnuClose only hides the update window; Shut still finds it and disposes it
                     ' with the main window.
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 Dim frm = WithCases(3)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     u.cboTitle.SelectedIndex = 0
                     ' Setting SelectedIndex in code does not drop the list open, which is the
                     ' arrow-key path the comment above describes.
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("C3", u.cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' Erasing the only case, then writing a new one: the update window opens on the new case.
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Erasing the only case leaves counter at 0. The next write must then be
                         ' what the update window opens on.
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' The update window took focus, so the main window is made active again
                     ' before typing into it.
                     Active(frm)
                     Enter(frm, "C9")
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("C9", Update0().cboTitle.Text)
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
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                ' Moving C1 (index 0) down gives C2, C1, C3. The
                                                                                ' next assertion checks all three in that order.
                                                                                s.lstTitle.SelectedIndex = 0
                                                                                s.btnDown.PerformClick()
                                                                            End Sub))
                         u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal({"C2", "C1", "C3"}, u.cboTitle.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
                     ' Index 2 is now C3. Deleting it leaves C2 and C1, and the window shows C1,
                     ' the last remaining case.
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
                 Dim file = TempFile("round.R21")
                 Dim frm = WithCases(2)
                 Try
                     ' The save-as dialog is answered with the file name. The file length is a
                     ' fixed 5 bytes plus 453 per case, so the two cases give 911 bytes.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Assert.Equal(2 + 2 + 1 + 2 * 453, New FileInfo(file).Length)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' 新規 with Yes drops the stored cases, so the open that follows must bring
                         ' both back from the file alone.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Toolbar1 button 0 opens the file. The update window then opens on its
                         ' last case, C2, with NL 1500 as entered.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("1500", u.txtDatf3.Text)
                     ' 上書き保存 writes the same file again, from either window
                     IO.File.Delete(file)
                     ' Toolbar1 button 1 overwrites the file under its current name without
                     ' asking, so the deleted file reappears. mnuSave in the update window must do
                     ' the same.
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
                 Dim zip = TempFile("cols.zip")
                 ' A zip left over from an earlier run would let the Contains check pass without a
                 ' new save, so it is removed first.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           Dim w = CType(f, frmWriteZip)
                                                           w.TextBox1.Text = "cols"
                                                           ' The name typed into frmWriteZip becomes the entry
                                                           ' name cols.R21. Zip stores entry names as plain
                                                           ' bytes, so an ASCII read of the archive finds it.
                                                           w.btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     Assert.Contains("cols.R21", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' After 新規, the archive is read back through frmReadZip. The current name
                     ' becomes the entry name without its extension, "cols".
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("cols", cur_name)
                     Assert.Equal("C2", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlExportHasOneNLAndReadsBack()
        OnUi(Sub()
                 Dim xml = TempFile("cols.xml"), htm = TempFile("cols.htm")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.chkHtm.Checked = True
                                                           ' Both the HTML and the XSL boxes are ticked, so the
                                                           ' export also writes cols.htm, which must hold the
                                                           ' title C2.
                                                           x.chkXsl.Checked = True
                                                           x.txtHtmPath.Text = htm
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     Dim records = doc.GetElementsByTagName("Record")
                     Assert.Equal(2, records.Count)
                     For Each r As Xml.XmlElement In records
                         ' Each Record must carry exactly one NL element. Single throws if there
                         ' are two, so a duplicated NL fails here.
                         Assert.Equal("1500", r.GetElementsByTagName("NL").Cast(Of Xml.XmlNode).Single().InnerText)
                     Next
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
                     Assert.Equal("1500", u.txtDatf3.Text)
                     Assert.Equal("600", u.txtDatf1.Text)
                     ' The hoop legs and spacing come back from the XML as the decimal values of
                     ' the numeric boxes: 4 legs at @100.
                     Assert.Equal(4D, u.txtDati2.Value)
                     Assert.Equal(100D, u.txtDati3.Value)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfBrokenFileKeepsCases()
        OnUi(Sub()
                 Dim bad = TempFile("bad.xml")
                 ' The file stops inside the first Record, with no closing tags, so the XML cannot
                 ' be parsed.
                 IO.File.WriteAllText(bad, "<柱の変形能力><Record><Name>x</Name>")
                 Dim frm = WithCases(1)
                 Try
                     ' Zeroed so the import asks no unsaved-cases question. The answers are then
                     ' the file name and the OK to the error.
                     t_count = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(bad), ModalAnswers.Ok)
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(1, counter)
                     frm.mnuCopy1.PerformClick()
                     ' The stored case is untouched: the count stays 1, and copying the last case
                     ' still gives C1.
                     Assert.Equal("C1", frm.txtTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' A file that breaks inside its second Record imports nothing: the two cases stay.
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmExpXml).txtXmlPath.Text = xml
                                                           ' Only the XML is written here; the HTML box is
                                                           ' unticked.
                                                           CType(f, frmExpXml).chkHtm.Checked = False
                                                           CType(f, frmExpXml).BtnOK.PerformClick()
                                                       End Sub)
                         frm.mnuExpXml.PerformClick()
                     End Using
                     BreakAfterRecords(xml)
                     ' t_count is not zeroed here, so the import first asks about the unsaved
                     ' cases. Yes answers that before the file name.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' Nothing from the broken file is added, and the two stored cases and their
                     ' order stay, with C2 last.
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
                 Dim pdf = TempFile("cols.pdf")
                 Dim frm = WithCases(2)
                 Try
                     ' The save dialog gets the PDF name, and No declines the question whether to
                     ' open the finished PDF.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 Finally
                     Shut(frm)
                 End Try
                 ' The text is read only after Shut, outside the inner Try, so the form is gone
                 ' and the file is complete before it is parsed.
                 Dim text = PdfText(pdf)
                 Assert.Contains("C2", text)
                 Assert.Contains("柱の変形能力", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryCase()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' PreviewPrintController renders the pages in memory, so no printer is
                     ' needed. The handler added above still counts each PrintPage.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     Assert.True(drawn >= 1)
                     ' After a full print, pr_data_count reads 0.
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
                         ' Toolbar1 button 3 opens the print preview. The text recorded for it is
                         ' its caption, "印刷プレビュー: ", and Cancel closes it.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     ' 選択印刷 with one case ticked goes on to the preview
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           ' The first of the two cases is unticked before the
                                                           ' preview. The preview still opens, because one case
                                                           ' stays ticked.
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' With the first of two cases unticked, onoff(1) reads 0 and onoff(2) reads
                     ' 1.
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' The print-style item shows a single window, which Ok closes.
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
                     ' The trial flag is set only after the case is stored. It is reset in Finally
                     ' so no later test runs in trial mode.
                     bTrial = True
                     Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                         frm.mnuPdf.PerformClick()
                         ' Each of the two refusals shows one message naming 体験版, and no print or
                         ' PDF dialog follows.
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
                                                                                ' Ticking chkHiBar makes the material usable. After
                                                                                ' OK, its name is kept in hi_bar_name and hi_bar
                                                                                ' becomes 1.
                                                                                m.chkHiBar.Checked = True
                                                                            End Sub))
                         frm.mnuHiBar.PerformClick()
                     End Using
                     Assert.Equal("KH785", hi_bar_name)
                     Assert.Equal(1, hi_bar)
                     Enter(frm, "hi")
                     ' Hoop entry 11 is the high-strength choice. With hi_bar 1, the calculation
                     ' goes through and fills lblResf10.
                     frm.cboBar2.SelectedIndex = 11
                     frm.btnCalc.PerformClick()
                     Assert.NotEqual("", frm.lblResf10.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ClickLink(frm.LinkBarMat)
                         ' Opening the bar-material link again shows the 鉄筋材料 window; Cancel
                         ' leaves the saved material as it was.
                         Assert.StartsWith("鉄筋材料", answers.Texts.Single())
                     End Using
                     ' no help file here: the help items do nothing
                     frm.mnuContents.PerformClick()
                     frm.mnuSearch.PerformClick()
                 Finally
                     ' hi_bar is shared state, so it is reset here even on failure.
                     ' HighStrengthHoopNeedsItsMaterial relies on it being 0.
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
                     ' Zeroed again here, so the test does not depend on the order in which tests
                     ' run.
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
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         ' The one case is unsaved, so 終了 asks first. Cancel aborts the close and
                         ' the window stays visible.
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' 終了 with unsaved cases and no file yet: saving first, then cancelling 名前を付けて保存, keeps it open.
    <Fact>
    Public Sub EndWhoseSaveAsIsCancelledStaysOpen()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     ' Clearing both the current name and the path leaves no file to overwrite, so
                     ' saving must go through 名前を付けて保存.
                     cur_name = "" : cur_path = ""
                     ' No answers the end-without-saving question, which leads to saving. Cancel
                     ' then dismisses the save-as dialog, and only those two texts appear.
                     Using answers As New ModalAnswers(ModalAnswers.No, ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Equal(2, answers.Texts.Count)
                     End Using
                     Assert.True(frm.Visible)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' A data print whose selection fills its page exactly, with the case after it left out: one page
    ' (col_180 breaks at the last selected case, not at counter), no blank page after it.
    <Fact>
    Public Sub DataPrintOfAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 Dim perPage As Integer
                 Dim frm = WithCases(1)
                 Try
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' A one-case print is run only to learn the page grid; pr_xn·pr_yn is the
                         ' number of cases one page holds.
                         frm.mnuPrint.PerformClick()
                     End Using
                     perPage = pr_xn * pr_yn
                 Finally
                     Shut(frm)
                 End Try
                 ' perPage + 1 cases, with the last one unticked below: for a grid of 6 this means
                 ' 7 cases with case 7 left out. The 6 ticked cases exactly fill one page.
                 frm = WithCases(perPage + 1)
                 Try
                     Dim pages As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Index perPage is the last case, since the list is
                                                           ' zero-based. Unticking it leaves exactly one full
                                                           ' page of selected cases.
                                                           d.lstTitle.SetItemChecked(perPage, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         ' The first form was closed above, so this new one is made active before
                         ' the menu is used.
                         Gui.Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     ' One PrintPage call means the printing stopped at the last selected case,
                     ' with no blank second page for the unticked case.
                     Assert.Equal(1, pages)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub
End Class
