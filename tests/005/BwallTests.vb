''' <summary>
''' 壁付き梁の設計 (R23): each job through frmBwall / frmBwall0 and the rules they rest on. The known
''' beam is 400×800 with an upper wall 1000 long and 150 thick (no lower wall), Fc 21, cover 40,
''' main bars D25 3 top and 3 bottom, stirrups 2-D10@200, wall bars 2-D10@200, flexural bars 2-D13;
''' ML 100, ME 200 kN·m, QL 150, QE 100 kN, QE factor 1.5.
''' </summary>
Public Class BwallTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so RcFamily.Start runs before every
    ''' test. Like every test body here, it runs on the UI thread through OnUi.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Every file the tests write (R23, zip, xml, htm, pdf) goes under RcFamily.Work. A test can
    ''' therefore reopen a file by the same name it saved it with.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(RcFamily.Work, name)
    End Function

    ''' <summary>
    ''' Fills frmBwall with the known beam of the class summary. The text boxes carry dimensions,
    ''' loads, the QE factor and cover. The numeric boxes carry bar counts, legs and pitches. The
    ''' combo indexes pick bar sizes: 5 for D25 main bars, 0 for D10 stirrups and wall bars, 1 for
    ''' D13 flexural bars. Only the title varies between calls, so stored cases differ by title
    ''' unless a test edits a field afterwards.
    ''' </summary>
    Private Shared Sub Enter(frm As frmBwall, title As String)
        frm.txtTitle.Text = title
        ' Datf0 and Datf1 are b 400 and D 800, Datf2 and Datf3 are the upper and lower wall
        ' lengths, and Datf4 is the wall thickness. RefusedInputsAreNamed spoils Datf2 and Datf4
        ' and expects the matching messages.
        frm.txtDatf0.Text = "400" : frm.txtDatf1.Text = "800" : frm.txtDatf2.Text = "1000" : frm.txtDatf3.Text = "0" : frm.txtDatf4.Text = "150"
        ' With QL 150, QE 100 and the factor 1.5, the short-term shear demand is 150 + 1.5·100 =
        ' 300 kN, the right side of the "457 > 300" check.
        frm.txtDatf6.Text = "100" : frm.txtDatf7.Text = "150" : frm.txtDatf8.Text = "200" : frm.txtDatf9.Text = "100" : frm.txtDatf10.Text = "1.5"
        frm.cboFc.Text = "21" : frm.txtDatf12.Text = "40"
        ' Three top and three bottom main bars. txtDati2 is the bottom count that
        ' TwelveBottomBarsAreKept raises to 12.
        frm.txtDati0.Value = 3 : frm.txtDati1.Value = 0 : frm.txtDati2.Value = 3 : frm.txtDati3.Value = 0 : frm.cboBar20.SelectedIndex = 5
        frm.txtDati5.Value = 2 : frm.cboBar21.SelectedIndex = 0 : frm.txtDati7.Value = 200
        frm.cboWBar2.SelectedIndex = 0 : frm.txtDati11.Value = 200
        frm.txtDati14.Value = 2 : frm.txtDati15.Value = 0 : frm.cboBar22.SelectedIndex = 1
    End Sub

    ''' <summary>A shown, active frmBwall with n confirmed cases titled C1..Cn.</summary>
    Private Shared Function WithCases(n As Integer) As frmBwall
        ' The form is shown first. The loop then stores the n cases through 確定, and
        ' WriteCopySortDeleteAndToolbars checks that each such write clears the title and wall
        ' lengths.
        Dim frm As New frmBwall
        frm.Show()
        ' a fresh work file, as each start of the program has (its name is the time in seconds)
        IO.File.Delete(FilWrk)
        Active(frm)
        ' With n = 3 the cases C1, C2, C3 are stored in that order, and the browsing, sorting and
        ' deleting tests count on that order. With n = 0 the form stays shown over an empty work
        ' file.
        For i As Integer = 1 To n
            Enter(frm, "C" & i)
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmBwall0
        ' DoEvents lets a window opened by the preceding click finish showing before the search
        ' below.
        Application.DoEvents()
        ' Shut only hides frmBwall0 windows, so OpenForms still holds those of earlier tests.
        ' Keeping only visible ones and taking the last picks the window this test opened. If none
        ' is visible, Last throws and the test fails.
        Dim u = Application.OpenForms.OfType(Of frmBwall0)().Last(Function(f) f.Visible)
        Active(u)
        Return u
    End Function

    ''' <summary>
    ''' Puts the windows away without the unsaved-cases question. They are only hidden: disposing
    ''' frmBwall0 here leaves Mono (bare Xvfb) sending it mouse moves, and the next test's windows
    ''' break (ObjectDisposedException in WmMouseMove).
    ''' </summary>
    Private Shared Sub Shut(frm As frmBwall)
        ' t_count is zeroed here, as the XML import tests also do before they import, so no test
        ' starts with a value left by the one before.
        t_count = 0
        ' The list is built first, so the loop walks a copy rather than OpenForms itself.
        For Each f In Application.OpenForms.OfType(Of frmBwall0)().ToList()
            f.Visible = False
        Next
        frm.Visible = False
        ' DoEvents lets the hide messages be handled before the next test opens its windows.
        Application.DoEvents()
    End Sub

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub CalculationShowsResultsOfBeamWithUpperWall()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "known")
                     ' A valid calculation fills the result labels. The first assertion pins the
                     ' two distances and the bars that govern them: 135,000,000 / 470,000 gives
                     ' the 287.
                     frm.btnCalc.PerformClick()
                     ' e = ½·150·1000·1800 / (400·800 + 150·1000) = 287; xn = ⅔ of the compression side
                     Assert.Equal({"287", "→ 壁の曲げ補強筋による", "458", "→ 梁の下端筋による"},
                                  {frm.lblResf0.Text, frm.lblResf1.Text, frm.lblResf4.Text, frm.lblResf5.Text})
                     ' long-term allowable shear: con_fs of Bwall.con_use = 10·21 = 210 gives fs 7 (0.7 N/mm²),
                     ' 150·1800·0.7 = 189 kN > QL 150; ps = 2·71 / (150·200) = 0.47 %
                     Assert.Equal("189 > 150", frm.lblResf15.Text)
                     ' Black marks a passing check. In UpdateWindowBrowsesEditsAndErases the
                     ' failing "189 < 300" turns Red.
                     Assert.Equal(Color.Black, frm.lblResf15.ForeColor)
                     Assert.Equal("0.47", frm.lblResf19.Text)
                     Assert.Equal("457 > 300", frm.lblResf21.Text)     ' short-term QA > QL + 1.5 QE
                     frm.chkGamma.Checked = True                       ' lightweight concrete: 0.9 fs
                     frm.chkDati13.Checked = True                      ' single wall bars
                     Assert.Equal("1-", frm.lblWBar2.Text)
                     ' mnuCalc recalculates with both switches on. 0.9·0.7 = 0.63 N/mm² gives
                     ' 150·1800·0.63 = 170 kN. One D10 per 150·200 gives ps = 71 / 30000 = 0.24 %.
                     frm.mnuCalc.PerformClick()
                     Assert.Equal("170 > 150", frm.lblResf15.Text)
                     Assert.Equal("0.24", frm.lblResf19.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Theory>
    <InlineData("Fc", "", " [ Fc ] の値が誤っています ")>
    <InlineData("t", "90", "壁厚が100mm以下の断面は取り扱えません")>
    <InlineData("walls", "0", "上または下の壁の長さを指定してください")>
    <InlineData("factor", "0.5", " [ せん断力割増率 ] の値が誤っています ")>
    Public Sub RefusedInputsAreNamed(what As String, value As String, message As String)
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bad")
                     ' A valid calculation runs first and fills the result labels, so the empty
                     ' lblResf0 later proves the refused run blanked them.
                     frm.btnCalc.PerformClick()
                     ' Each case spoils one field after the good run: an empty Fc, a 90 wall under
                     ' the 100 mm limit, both wall lengths zero (Datf3 is already 0), or a factor
                     ' of 0.5.
                     Select Case what
                         Case "Fc" : frm.cboFc.Text = value
                         Case "t" : frm.txtDatf4.Text = value
                         Case "walls" : frm.txtDatf2.Text = value
                         Case "factor" : frm.txtDatf10.Text = value
                     End Select
                     ' ModalAnswers.Ok answers the error box. Single fails if the click shows no
                     ' message or more than one.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Equal("エラー: " & message, answers.Texts.Single())
                     End Using
                     Assert.Equal("", frm.lblResf0.Text)     ' the earlier results are blanked
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuWrite.PerformClick()           ' 確定 stores nothing
                         Assert.Single(answers.Texts)
                     End Using
                     ' counter stays 0: WithCases(0) stored nothing and the refused 確定 added
                     ' nothing.
                     Assert.Equal(0, counter)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' 12 bottom bars (the top layer allows up to 99) stay 12: the case is stored and copied back
    ''' with 12, not cut to 9.
    ''' </summary>
    <Fact>
    Public Sub TwelveBottomBarsAreKept()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "twelve")
                     ' mnuCopy1 brings back the last stored case, so the 12 read afterwards has
                     ' been through the store and back.
                     frm.txtDati2.Value = 12
                     frm.mnuWrite.PerformClick()
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal(12D, frm.txtDati2.Value)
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
                     ' Three writes give three stored cases, and lblCount shows the same number.
                     Assert.Equal(3, counter)
                     Assert.Equal("3", frm.lblCount.Text)
                     Assert.Equal("", frm.txtTitle.Text)
                     Assert.Equal("", frm.txtDatf2.Text)          ' 確定 clears the wall lengths
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("C3", frm.txtTitle.Text)
                     Assert.Equal("1000", frm.txtDatf2.Text)
                     ' mnuCopy2 opens frmTitle. Picking item 0 and OK copies the first case, C1,
                     ' onto the form.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                         frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1", frm.txtTitle.Text)
                     ' In frmSort, item 2 (C3) moves up, giving C1, C3, C2. Copying the last case
                     ' with mnuCopy1 then yields C2.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                s.lstTitle.SelectedIndex = 2
                                                                                s.btnUp.PerformClick()
                                                                            End Sub))
                         frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C2", frm.txtTitle.Text)
                     ' frmDelete ticks item 0 (C1), and the following Yes confirms the delete,
                     ' leaving two cases.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                         frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "C4")
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     ' The update window opens on the newest case, which here is C4 just written
                     ' from the toolbar.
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
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' The update window opens on the last of the three cases and lists all three
                     ' titles.
                     Assert.Equal("C3", u.cboTitle.Text)
                     Assert.Equal(3, u.cboTitle.Items.Count)
                     ' The window shows results as soon as it opens, so lblResf0 is already
                     ' filled.
                     Assert.NotEqual("", u.lblResf0.Text)
                     ' mnuBefore and ToolBar2 button 1 step back, button 2 and mnuNext step
                     ' forward: C3 → C2 → C1 → C2 → C3.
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
                     u.chkDati13.Checked = True
                     Assert.Equal("1-", u.lblWBar2.Text)
                     ' QL raised to 300 exceeds the 189 kN long-term allowable, so the check reads
                     ' "189 < 300" in red.
                     u.txtDatf7.Text = "300"
                     u.btnCalc.PerformClick()
                     Assert.Equal("189 < 300", u.lblResf15.Text)
                     Assert.Equal(Color.Red, u.lblResf15.ForeColor)
                     ' This 1 is never calculated. mnuReturn rereads the stored C1, which holds
                     ' 300, proving that the calculated edit was kept.
                     u.txtDatf7.Text = "1"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("300", u.txtDatf7.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes confirms erasing C1, the case on screen. The window then shows C2,
                         ' the case after it.
                         u.mnuErase.PerformClick()
                         Assert.Contains("表示中のデータを抹消します", answers.Texts.Single())
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("C2", u.cboTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected, so reflection raises it. A delta of 120 is
                         ' one notch, and the window answers it with a message about the wheel,
                         ' which Ok closes.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Contains("ホイール", answers.Texts.Single())
                     End Using
                     u.mnuAdd.PerformClick()
                     ' mnuClose hides the update window, so Visible reads False.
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
                     ' Setting SelectedIndex in code, with no OnDropDown raised, acts like
                     ' arrow-key picks. The window moves to C1 and then to the third case, and the
                     ' title must still read C3.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("C3", u.cboTitle.Text)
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
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Erasing the only case leaves counter at 0. The main form is then made
                         ' active again before C9 is entered.
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     Enter(frm, "C9")
                     ' A QL of 120 tells C9 apart from the erased C1, which had 150.
                     frm.txtDatf7.Text = "120"
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("C9", Update0().cboTitle.Text)
                     Assert.Equal("120", Update0().txtDatf7.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Picking another case while the one on screen cannot be written (wall 90 thick) keeps that case
    ''' and its edit on screen.
    ''' </summary>
    <Fact>
    Public Sub UpdateWindowKeepsACaseThatCannotBeWritten()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' OnDropDown is protected, so reflection raises it. The following pick of
                     ' index 0 then counts as one made from the open list, unlike in
                     ' TitlePickedWithoutTheListKeepsTheLeftCaseTitle.
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     ' A 90 wall is below the 100 mm limit, so the shown case cannot be written
                     ' when the pick tries to leave it.
                     u.txtDatf4.Text = "90"
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         u.cboTitle.SelectedIndex = 0
                         Assert.Contains("壁厚が100mm以下", answers.Texts.Single())
                     End Using
                     ' The window stays on C2 with the 90 still entered, so neither the case nor
                     ' the edit is lost.
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("90", u.txtDatf4.Text)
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
                     ' frmSort moves item 0 (C1) down, giving C2, C1, C3.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                s.lstTitle.SelectedIndex = 0
                                                                                s.btnDown.PerformClick()
                                                                            End Sub))
                         u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal({"C2", "C1", "C3"}, u.cboTitle.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
                     ' Deleting item 2 removes C3, the case on screen. The window moves to C1, now
                     ' the last case.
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
                 Dim file = TempFile("round.R23")
                 Dim frm = WithCases(2)
                 Try
                     ' mnuName saves under the path that ModalAnswers.FileName gives to the save
                     ' dialog.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim bytes = IO.File.ReadAllBytes(file)
                     ' The expected length is five header bytes followed by two cases of 443 bytes
                     ' each, so each stored case takes the same fixed size.
                     Assert.Equal(2 + 2 + 1 + 2 * 443, bytes.Length)
                     Assert.Equal(1923S, BitConverter.ToInt16(bytes, 2))   ' data_id_r3 of R23
                     Using answers As New ModalAnswers(ModalAnswers.FileName(TempFile("old.R23")))
                         frm.mnuNameOld.PerformClick()                     ' 旧版の形式で保存
                     End Using
                     ' The older format writes 1610 at the same offset.
                     Assert.Equal(1610S, BitConverter.ToInt16(IO.File.ReadAllBytes(TempFile("old.R23")), 2))
                     ' mnuNew asks before dropping the cases, and Yes lets it empty the store.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Opening the file shows the update window on the last case read, C2,
                         ' with its QL of 150.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("150", u.txtDatf7.Text)
                     ' 上書き保存 writes the same file again, from either window
                     IO.File.Delete(file)
                     ' The file is deleted before each save, so finding it afterwards proves that
                     ' this save wrote it. No file name is queued for either save, so both are
                     ' expected to reuse the name of the file opened.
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
                 Dim zip = TempFile("beams.zip")
                 ' An old zip would be hard to tell from a new one, so it is removed first.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Dim frm = WithCases(2)
                 Try
                     ' The save dialog gets the zip path, then frmWriteZip names the entry beams.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           Dim w = CType(f, frmWriteZip)
                                                           w.TextBox1.Text = "beams"
                                                           w.btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' Zip archives keep entry names as plain bytes in their headers, so an ASCII
                     ' search finds beams.R23.
                     Assert.Contains("beams.R23", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' frmReadZip is accepted as offered. Both cases come back, and cur_name
                     ' becomes the entry name without its extension.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("beams", cur_name)
                     Assert.Equal("C2", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("beams.xml"), htm = TempFile("beams.htm")
                 Dim frm = WithCases(2)
                 Try
                     ' frmExpXml writes the XML and, with chkHtm and chkXsl ticked, an HTML file
                     ' at txtHtmPath as well.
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
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     ' Index 1 is the second Record, C2, whose upper wall length is 1000.
                     Assert.Equal("1000", doc.GetElementsByTagName("上の壁長")(1).InnerText)
                     Assert.Contains("C2", IO.File.ReadAllText(htm))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' Import after mnuNew starts from an empty store, so counter 2 counts only
                     ' the imported records.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     ' QL, wall length, depth, wall bar pitch and flexural bar count are each
                     ' checked to survive the export and import.
                     Assert.Equal("150", u.txtDatf7.Text)
                     Assert.Equal("1000", u.txtDatf2.Text)
                     Assert.Equal("800", u.txtDatf1.Text)
                     Assert.Equal(200D, u.txtDati11.Value)
                     Assert.Equal(2D, u.txtDati14.Value)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfBrokenFileKeepsCases()
        OnUi(Sub()
                 Dim bad = TempFile("bad.xml")
                 ' The file stops inside an opened Record with no closing tags, so it is not
                 ' well-formed XML.
                 IO.File.WriteAllText(bad, "<壁付き梁の設計><Record><Name>x</Name>")
                 Dim frm = WithCases(1)
                 Try
                     t_count = 0
                     ' The file name answers the open dialog, and Ok answers the message that
                     ' nothing could be read.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(bad), ModalAnswers.Ok)
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' The one stored case is still there and copies back as C1.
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
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmExpXml).txtXmlPath.Text = xml
                                                           CType(f, frmExpXml).BtnOK.PerformClick()
                                                       End Sub)
                         frm.mnuExpXml.PerformClick()
                     End Using
                     BreakAfterRecords(xml)
                     t_count = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     ' get_title(2) reads the title of the second stored case, still C2 after the
                     ' failed import.
                     Assert.Equal("C2", get_title(2))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Single wall bars go out as "1-D10@200" and come back single; a 高強度 stirrup goes out by its
    ''' name, "2-KH785@200".
    ''' </summary>
    <Fact>
    Public Sub XmlKeepsSingleWallBarsAndTheHighStrengthStirrup()
        OnUi(Sub()
                 Dim xml = TempFile("single.xml")
                 Dim frm = WithCases(0)
                 Try
                     ' frmMat3 defines KH785 with the figures given, and chkHiBar turns it on as
                     ' the high-strength stirrup before Ok.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim m = CType(f, frmMat3)
                                                                                m.txtBarName.Text = "KH785"
                                                                                m.txtBar0.Text = "13" : m.txtBar1.Text = "1.27" : m.txtBar2.Text = "295"
                                                                                m.txtBar3.Text = "785" : m.txtBar4.Text = "0.002" : m.txtBar5.Text = "1.2"
                                                                                m.chkHiBar.Checked = True
                                                                            End Sub))
                         frm.mnuHiBar.PerformClick()
                     End Using
                     Enter(frm, "single")
                     frm.chkDati13.Checked = True                      ' single wall bars
                     frm.mnuWrite.PerformClick()
                     Enter(frm, "hi")
                     ' Once KH785 exists, index 11 of the stirrup list is the 高強度 entry.
                     frm.cboBar21.SelectedIndex = 11                   ' 高強度 stirrups
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     Assert.Equal("1-D10@200", doc.GetElementsByTagName("壁縦筋")(0).InnerText)
                     Assert.Equal("2-KH785@200", doc.GetElementsByTagName("ST")(1).InnerText)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Dim u = Update0()
                     ' Index 0 is the first case read, single, and its chkDati13 must come back
                     ' ticked.
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("single", u.cboTitle.Text)
                     Assert.True(u.chkDati13.Checked)
                 Finally
                     ' hi_bar is shared between tests, so it is reset here and later tests see no
                     ' high-strength bar.
                     hi_bar = 0
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>A bar face distance of 60 goes out and comes back 60, not the default 40.</summary>
    <Fact>
    Public Sub XmlKeepsTheBarFaceDistance()
        OnUi(Sub()
                 Dim xml = TempFile("cover.xml")
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "c60")
                     ' 60 differs from Enter's 40, so the value after import shows the distance
                     ' was written to the file rather than defaulted.
                     frm.txtDatf12.Text = "60"
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmExpXml).txtXmlPath.Text = xml
                                                           CType(f, frmExpXml).BtnOK.PerformClick()
                                                       End Sub)
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal("60", Update0().txtDatf12.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    ''' <summary>
    ''' ML = -37 kN·m puts the long-term check on the bottom bars (3-D25): its line reads
    ''' "σc = .., σt = .., Ma = .. > 37kN･m" as the top-tension line does for a positive ML.
    ''' </summary>
    <Fact>
    Public Sub PdfPrintsTheLongTermCheckForBottomTension()
        OnUi(Sub()
                 Dim pdf = TempFile("bottom.pdf")
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bottom")
                     ' A negative ML of 37 puts the long-term tension on the bottom bars.
                     frm.txtDatf6.Text = "-37"
                     frm.mnuWrite.PerformClick()
                     ' No answers the question whether to open the PDF, so no viewer starts.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                     End Using
                 Finally
                     Shut(frm)
                 End Try
                 ' Spaces and line feeds are removed because text extracted from a PDF can split a
                 ' printed line.
                 Dim text = PdfText(pdf).Replace(" ", "").Replace(vbLf, "")
                 Assert.Contains(">37kN･m", text)
                 ' Splitting on "σc=" gives one piece more than it has occurrences, so the count
                 ' minus one is the number of check lines: one long-term and two short-term.
                 Assert.Equal(3, text.Split({"σc="}, StringSplitOptions.None).Length - 1)   ' long term and both short terms
             End Sub)
    End Sub

    ''' <summary>
    ''' 選択印刷 of all but the last case, where the selected cases fill exactly one page: one page,
    ''' not a second one with only the header.
    ''' </summary>
    <Fact>
    Public Sub SelectedPrintEndsWithTheLastSelectedCase()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     Dim pages As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     ' PreviewPrintController renders pages in memory, so PrintPage fires without
                     ' a printer.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' This first print serves only to set pr_xn and pr_yn.
                         PressTool(frm.ToolBar1, 2)                    ' sets pr_xn and pr_yn for the page
                     End Using
                     ' full is the number of cases one page holds. For example, with pr_xn 2 and
                     ' pr_yn 3, full is 6, and C2..C7 join C1 to make 7 cases.
                     Dim full As Integer = pr_xn * pr_yn
                     For i As Integer = 2 To full + 1
                         Enter(frm, "C" & i)
                         frm.mnuWrite.PerformClick()
                     Next
                     ' pages is reset so that only the selected print below is counted.
                     pages = 0
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Unticking item full, the last case, leaves exactly
                                                           ' full cases, which should fill one page and no
                                                           ' more.
                                                           d.lstTitle.SetItemChecked(full, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         frm.mnuDataPrint.PerformClick()
                     End Using
                     Assert.Equal(1, pages)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 Dim pdf = TempFile("beams.pdf")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 Finally
                     Shut(frm)
                 End Try
                 Dim text = PdfText(pdf)
                 Assert.Contains("C2", text)
                 Assert.Contains("壁付き梁の設計", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryCase()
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
                     ' After printing every case, pr_data_count is expected back at 0.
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
                     ' Cancel closes the preview dialog, whose text begins with 印刷プレビュー.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     ' 選択印刷 with one case ticked goes on to the preview
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Unticking item 0 leaves only C2 to preview.
                                                           ' onoff(1) at 0 and onoff(2) at 1 afterwards record
                                                           ' that pick.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' mnuPrnset shows a single dialog, answered by Ok.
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
                     ' bTrial is shared between tests, so Finally clears it again and later tests
                     ' can still print.
                     bTrial = True
                     ' Two Ok answers are queued, one for each refusal message.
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

    <Fact>
    Public Sub MaterialDialogsOpen()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     ' the high-strength stirrup, once defined, is offered as 高強度
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim m = CType(f, frmMat3)
                                                                                m.txtBarName.Text = "KH785"
                                                                                m.txtBar0.Text = "13" : m.txtBar1.Text = "1.27" : m.txtBar2.Text = "295"
                                                                                m.txtBar3.Text = "785" : m.txtBar4.Text = "0.002" : m.txtBar5.Text = "1.2"
                                                                                m.chkHiBar.Checked = True
                                                                            End Sub))
                         frm.mnuHiBar.PerformClick()
                     End Using
                     ' hi_bar_name takes the name entered in frmMat3.
                     Assert.Equal("KH785", hi_bar_name)
                     Enter(frm, "hi")
                     frm.cboBar21.SelectedIndex = 11
                     frm.btnCalc.PerformClick()
                     ' 2-高強度@200: pw = 2·127/(400·200) = 0.003175 less 最小pw 0.002 as stored, Qg = 0.8·400·800·(1.05 +
                     ' 0.5·785·0.001175) = 387, Qw = 2·71/(150·200)·150·900·295 = 189: QA = 575
                     Assert.Equal("575 > 300", frm.lblResf21.Text)
                     ' user allowable stresses (許容応力度の定義): fs 0.5 N/mm² gives 150·1800·0.5 = 135 kN
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim m = CType(f, frmMat2)
                                                                                m.txtBar0.Text = "195" : m.txtBar1.Text = "295" : m.txtBar2.Text = "215"
                                                                                m.txtBar3.Text = "345" : m.txtBar4.Text = "215" : m.txtBar5.Text = "390"
                                                                                m.txtCon0.Text = "0.5" : m.txtCon1.Text = "0.75" : m.txtCon2.Text = "7" : m.txtCon3.Text = "14"
                                                                                m.chkUse.Checked = True
                                                                            End Sub))
                         ' With chkUse ticked, user_mat becomes 1 and the calculation takes these
                         ' allowable stresses.
                         frm.mnuUserMat.PerformClick()
                     End Using
                     Assert.Equal(1, user_mat)
                     ' Back to D10 stirrups, so only the allowable stress changes the long-term
                     ' shear check.
                     frm.cboBar21.SelectedIndex = 0
                     frm.btnCalc.PerformClick()
                     Assert.Equal("135 < 150", frm.lblResf15.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' ClickLink opens the bar material dialog, and Cancel closes it.
                         ClickLink(frm.LinkBarMat)
                         Assert.StartsWith("鉄筋材料", answers.Texts.Single())
                     End Using
                     ' no help file here: the help items do nothing
                     frm.mnuContents.PerformClick()
                     frm.mnuSearch.PerformClick()
                 Finally
                     ' hi_bar and user_mat are shared between tests, so both are reset before the
                     ' windows are put away.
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
                         ' Cancel to the end question keeps the program running, so the form stays
                         ' visible with its unsaved case.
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
