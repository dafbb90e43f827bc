''' <summary>
''' PHC杭の設計 (R05): each job through frmPhc / frmPhc0 and the rules they rest on. The known pile
''' is the registered φ600×90 (Ae 1442 cm², Ie 483.43·10³ cm⁴, grade A, so σe 4), Fc 80,
''' Nmax 1500, Nmin 500 kN, M 150 kN·m, Q 100 kN.
''' </summary>
Public Class PhcTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for every test, so RcFamily.Start runs on the UI
    ''' thread before each test, never just once for the class.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Every file a test writes or reads goes under RcFamily.Work, so save, open, import and export
    ''' dialogs are pointed at paths inside that folder.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(RcFamily.Work, name)
    End Function

    ''' <summary>
    ''' The fields are filled in a fixed order: cboPile comes before the loads, because picking a
    ''' product fills D, t, Ae and Ie (txtDatf2..5), as the calculation test checks right after
    ''' calling this. txtDatf1 is set to 0 and Fc to 80.
    ''' </summary>
    Private Shared Sub Enter(frm As frmPhc, title As String)
        frm.txtTitle.Text = title
        ' Index 5 is the sixth of the registered rows. The R07 test picks the same index to supply
        ' a missing wall thickness.
        frm.cboPile.SelectedIndex = 5                ' φ600×90 A
        frm.txtDatf0.Text = "80" : frm.txtDatf1.Text = "0"
        frm.txtDatf6.Text = "1500" : frm.txtDatf7.Text = "500" : frm.txtDatf8.Text = "150" : frm.txtDatf9.Text = "100"
    End Sub

    ''' <summary>A shown, active frmPhc with n confirmed cases titled C1..Cn.</summary>
    Private Shared Function WithCases(n As Integer) As frmPhc
        ' The window is shown before any case is written. mnuWrite stores whatever is on screen,
        ' so each loop pass must call Enter first. Only Enter sets the title, which makes the
        ' stored titles C1..Cn in order.
        Dim frm As New frmPhc
        frm.Show()
        ' a fresh work file, as each start of the program has (its name is the time in seconds)
        IO.File.Delete(FilWrk)
        ' The window is made active only after the old work file is gone, so every case written
        ' below goes to the fresh file and the counter starts from zero.
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, "C" & i)
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    ''' <summary>
    ''' DoEvents lets a window opened by a menu click or toolbar press appear first. Shut only hides
    ''' frmPhc0 windows, so windows from earlier tests stay in OpenForms. For that reason this takes
    ''' the last visible one, not just the last one, and makes it active before it is used.
    ''' </summary>
    Private Shared Function Update0() As frmPhc0
        Application.DoEvents()
        Dim u = Application.OpenForms.OfType(Of frmPhc0)().Last(Function(f) f.Visible)
        Active(u)
        Return u
    End Function

    ''' <summary>Puts the windows away without the unsaved-cases question (see tests/005).</summary>
    Private Shared Sub Shut(frm As frmPhc)
        ' Clearing t_count before hiding makes hiding take the quiet path. The windows are hidden,
        ' not closed, so the next test can open new ones while these stay in OpenForms, invisible.
        t_count = 0
        For Each f In Application.OpenForms.OfType(Of frmPhc0)().ToList()
            f.Visible = False
        Next
        frm.Visible = False
        Application.DoEvents()
    End Sub

    Private Shared Function Shown(frm As Form) As String()
        ' Reads the nine result labels lblResf0..lblResf8, searching nested controls too. They
        ' form three checks (compression, tension, shear), each as value, sign and allowed value,
        ' trimmed of padding. If any label is missing, indexing the Find result with (0) throws.
        Return Enumerable.Range(0, 9).Select(Function(i) frm.Controls.Find("lblResf" & i, True)(0).Text.Trim()).ToArray()
    End Function

    ''' <summary>The diagram as picGraph's Paint draws it, on a white bitmap: the count of drawn pixels.</summary>
    Private Shared Function Drawn(pic As PictureBox) As Integer
        ' The diagram is painted into an off-screen bitmap, so the test does not depend on the
        ' window being visible or on screen redraws.
        Using bmp As New Bitmap(pic.Width, pic.Height), g = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            ' OnPaint is protected, so it is called by reflection. It raises picGraph's Paint
            ' event with a Graphics over the cleared bitmap. A window with no results therefore
            ' leaves the bitmap white.
            GetType(Control).GetMethod("OnPaint", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pic, {New PaintEventArgs(g, pic.ClientRectangle)})
            Dim n As Integer = 0
            ' Only every second pixel in each direction is sampled, so n is about a quarter of the
            ' non-white pixels. The tests only compare it with 0, or require more than 50.
            For x As Integer = 0 To bmp.Width - 1 Step 2
                For y As Integer = 0 To bmp.Height - 1 Step 2
                    If bmp.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then n += 1
                Next
            Next
            Return n
        End Using
    End Function

    ' ---- calculation -------------------------------------------------------------------

    ''' <summary>
    ''' Z = Ie/(D/2) = 483430/30 = 16114 cm³. σc = 1500000/(1442·100) + 4 + 150e6/(16114·1000) = 10.40 +
    ''' 4 + 9.31 = 23.7 < Fc/2 = 40; σt = 500000/144200 + 4 - 9.31 = -1.84 → 1.8 < σe/2 = 2.
    ''' τ = Q·S/(2t·I) with S = 2/3(30³ - 21³) = 11826 cm³: 100000·11826/(2·90·483.43e6/10) ... = 1.36;
    ''' fs: the smaller of √((σ + 2·1.8)² - σ²)/2 at σ = 4 + 10.40 and 4 + 3.47: √66.7/2 = 4.1.
    ''' </summary>
    <Fact>
    Public Sub CalculationChecksTheThreeStressesAndDrawsTheDiagram()
        ' The local assertions follow the summary's arithmetic. 1.36 shows as 1.4 and Fc/2 as
        ' 40.0, so every shown value has one decimal. An empty bitmap before the calculation shows
        ' that the diagram comes from the results alone.
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "known")
                     ' These four values were never typed in. They come from the product picked in
                     ' Enter, so this checks the registered row against the summary's section.
                     Assert.Equal({"600", "90", "1442", "483.43"}, {frm.txtDatf2.Text, frm.txtDatf3.Text, frm.txtDatf4.Text, frm.txtDatf5.Text})
                     Assert.Equal(0, Drawn(frm.picGraph))
                     frm.btnCalc.PerformClick()
                     ' The three groups are compression 23.7 < 40.0, tension 1.8 < 2.0 and shear
                     ' 1.4 < 4.1, in the label order Shown returns.
                     Assert.Equal({"23.7", "<", "40.0", "1.8", "<", "2.0", "1.4", "<", "4.1"}, Shown(frm))
                     Assert.True(Drawn(frm.picGraph) > 50)
                     frm.txtDatf8.Text = "250"                 ' σt = 3.47 + 4 - 15.51 = -8.0 > 2
                     ' The menu item and the button start the same calculation. Skip(3).Take(3)
                     ' picks out the tension row only.
                     frm.mnuCalc.PerformClick()
                     Assert.Equal({"8.0", ">", "2.0"}, Shown(frm).Skip(3).Take(3).ToArray())
                     ' A failed check is shown by turning its value label red.
                     Assert.Equal(Color.Red, frm.lblResf3.ForeColor)
                     ' Only the grade changes from the previous step, so σe alone moves the
                     ' result. 3.47 + 10 - 15.51 = -2.04 shows as 2.0, against an allowed value of
                     ' 10/2 = 5.0.
                     frm.cboGrade.SelectedIndex = 2            ' grade C: σe 10, 1.97 < 5
                     frm.mnuCalc.PerformClick()
                     Assert.Equal({"2.0", "<", "5.0"}, Shown(frm).Skip(3).Take(3).ToArray())
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Theory>
    <InlineData("Fc", "", " [ Fc ] の値が誤っています ")>
    <InlineData("D", "90", "径が100mm以下の断面は取り扱えません ")>
    <InlineData("Ae", "0", " [ Ae ] の値が誤っています ")>
    Public Sub RefusedInputsAreNamed(what As String, value As String, message As String)
        ' Each row breaks one input after a good calculation. Without that first good calculation,
        ' the blanking checked at the end would prove nothing.
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bad")
                     ' This first, valid calculation fills the result labels and the diagram.
                     frm.btnCalc.PerformClick()
                     Select Case what
                         Case "Fc" : frm.txtDatf0.Text = value
                         Case "D" : frm.txtDatf2.Text = value
                         Case "Ae" : frm.txtDatf4.Text = value
                     End Select
                     ' ModalAnswers answers one message box with OK and records its text. The text
                     ' is the "エラー: " prefix followed by the message for the refused field,
                     ' trailing space included.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Equal("エラー: " & message, answers.Texts.Single())
                     End Using
                     Assert.Equal("", frm.lblResf0.Text)     ' the earlier results are blanked
                     Assert.Equal(0, Drawn(frm.picGraph))
                     ' 確定 finds the same fault and shows exactly one message. The counter stays 0,
                     ' so a refused case is never stored.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuWrite.PerformClick()           ' 確定 stores nothing
                         Assert.Single(answers.Texts)
                     End Using
                     Assert.Equal(0, counter)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>The shipped table lists the 12 standard sizes; 杭材の登録 writes a changed row back.</summary>
    <Fact>
    Public Sub RegisteredProductsAreListedAndEdited()
        ' The list holds the registered sizes. Items 0 and 11 are the smallest and the largest of
        ' the shipped sizes.
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Assert.Equal(12, frm.cboPile.Items.Count)
                     Assert.Equal({"φ300×60 A", "φ1200×150 A"}, {frm.cboPile.Items(0).ToString(), frm.cboPile.Items(11).ToString()})
                     ' Then_Ok runs the lambda on the registration dialog before confirming it.
                     ' The lambda sets the first product's diameter to 320 and its grade index to
                     ' 1, which is B.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                f.Controls.Find("TextBox1", True)(0).Text = "320"
                                                                                CType(f.Controls.Find("ComboBox1", True)(0), ComboBox).SelectedIndex = 1
                                                                            End Sub))
                         ClickLink(frm.LinkPhc1)
                         Assert.Equal("杭材の登録: ", answers.Texts.Single())
                     End Using
                     ' The combo entry is rebuilt from the edited row at once, with both the new
                     ' size and the new grade.
                     Assert.Equal("φ320×60 B", frm.cboPile.Items(0).ToString())
                     ' The change is also written into the rc_usr file. The test reads the
                     ' diameter as a Single, and 16 bytes further on the grade index as an Int16
                     ' equal to 1.
                     Using r As New BinaryReader(File.OpenRead(rc_usr))
                         r.BaseStream.Position = 4908
                         Assert.Equal(320.0F, r.ReadSingle())
                         r.BaseStream.Position = 4908 + 16
                         Assert.Equal(1S, r.ReadInt16())
                     End Using
                     ' Picking the edited product carries the new diameter and grade into the
                     ' input fields.
                     frm.cboPile.SelectedIndex = 0
                     Assert.Equal({"320", "B"}, {frm.txtDatf2.Text, frm.cboGrade.Text})
                     ' The menu route opens the same dialog. Cancelling it must leave the test
                     ' running without error.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuPhc1.PerformClick()
                     End Using
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' An .R07 of 杭の地震時応力 for PHC piles (opt(2) = 1 at byte 1058) lists per pile its diameter
    ''' in cm and its moments and shear in t (×10 = kN) from byte 190: φ45 cm with 12/15 t·m and 6 t,
    ''' φ60 with 20/18 and 9 give two cases (D 450, M 150, Q 60; D 600, M 200, Q 90).
    ''' </summary>
    <Fact>
    Public Sub PhcRowsOfAnR07Import()
        OnUi(Sub()
                 ' Both files come from the same 1261-byte buffer. other.R07 is written before the
                 ' PHC flag and the pile rows are set, so it has the header but no PHC data.
                 Dim r07 = TempFile("piles.R07"), other = TempFile("other.R07")
                 Dim b(1260) As Byte
                 BitConverter.GetBytes(1S).CopyTo(b, 0)
                 BitConverter.GetBytes(1707S).CopyTo(b, 2)
                 b(4) = 10
                 IO.File.WriteAllBytes(other, b)
                 ' The flag is written as an Int16 at index 1057, so it occupies bytes 1057 and
                 ' 1058.
                 BitConverter.GetBytes(1S).CopyTo(b, 1053 + 4)
                 For Each row In {New Single() {0, 45, 12, 15, 6}, New Single() {1, 60, 20, 18, 9}}
                     ' Rows are 48 bytes apart, starting at index 189. Each row holds the diameter
                     ' at its start, the two moments at +28 and +32, and the shear at +44, all as
                     ' Singles.
                     Dim at As Integer = 189 + 48 * CInt(row(0))
                     BitConverter.GetBytes(row(1)).CopyTo(b, at)
                     BitConverter.GetBytes(row(2)).CopyTo(b, at + 28)
                     BitConverter.GetBytes(row(3)).CopyTo(b, at + 32)
                     BitConverter.GetBytes(row(4)).CopyTo(b, at + 44)
                 Next
                 IO.File.WriteAllBytes(r07, b)
                 Dim frm = WithCases(0)
                 Try
                     ' The first answer picks the file and the second dismisses the refusal, which
                     ' is the last message. Nothing is stored.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(other), ModalAnswers.Ok)
                         frm.mnuImpR07.PerformClick()
                         Assert.Contains("このファイルにはPHC杭のデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(r07))
                         frm.mnuImpR07.PerformClick()
                     End Using
                     ' Both rows become cases. The larger moment is the one taken in each row:
                     ' max(12, 15)·10 = 150 and max(20, 18)·10 = 200. Diameters in cm become mm:
                     ' 45 → 450 and 60 → 600.
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     ' The update window opens on the last imported case. It shows Fc 80 even
                     ' though the rows carry no concrete strength.
                     Assert.Equal({"600", "200", "90", "80"}, {u.txtDatf2.Text, u.txtDatf8.Text, u.txtDatf9.Text, u.txtDatf0.Text})
                     ' The title list picks index 0, which copies the first imported case into the
                     ' main window.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                         frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal({"450", "150", "60"}, {frm.txtDatf2.Text, frm.txtDatf8.Text, frm.txtDatf9.Text})
                     ' the rows carry no wall or section: a product is picked before they calculate
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' The refusal names the wall thickness, the first section value the
                         ' imported row lacks.
                         u.btnCalc.PerformClick()
                         Assert.Contains("[ 肉厚 ]", answers.Texts.Single())
                     End Using
                     ' Picking a registered product supplies the missing section, after which the
                     ' calculation gives results.
                     u.cboPile.SelectedIndex = 5
                     u.btnCalc.PerformClick()
                     Assert.NotEqual("", u.lblResf0.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 ' WithCases(3) stores three cases. After the last 確定, the moment field is empty
                 ' while the pile diameter remains.
                 Dim frm = WithCases(3)
                 Try
                     Assert.Equal({"3", "", "600"}, {frm.lblCount.Text, frm.txtDatf8.Text, frm.txtDatf2.Text})   ' 確定 keeps the pile
                     ' Toolbar button 4 copies the last stored case, C3, with its loads, back onto
                     ' the screen.
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal({"C3", "150"}, {frm.txtTitle.Text, frm.txtDatf8.Text})
                     ' Here the list pick copies the first case by position.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                         frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1", frm.txtTitle.Text)
                     ' C3 is selected at index 2 and moved up one place, so the order becomes C1,
                     ' C3, C2.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                s.lstTitle.SelectedIndex = 2
                                                                                s.btnUp.PerformClick()
                                                                            End Sub))
                         frm.mnuSort.PerformClick()
                     End Using
                     ' mnuCopy1 copies the last case. After the sort that is C2, which shows that
                     ' copying follows the sorted order.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C2", frm.txtTitle.Text)
                     ' The first entry, C1, is checked and the Yes confirms the deletion, so two
                     ' cases are left.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                         frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Enter(frm, "C4")
                     ' ToolBar2 buttons 0 and 1 do the same as 確定 and 更新 in the menus.
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     ' The update window opens on the case written last.
                     Assert.Equal("C4", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Picking another case while the one on screen cannot be written (Fc emptied) keeps that case
    ''' and its edit on screen.
    ''' </summary>
    <Fact>
    Public Sub UpdateWindowKeepsACaseThatCannotBeWritten()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     ' The window opens on the last case, C2.
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' OnDropDown is protected, so it is raised by reflection. The pick below then
                     ' counts as made from the opened list, unlike the arrow-key picks in the next
                     ' test.
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     u.txtDatf0.Text = ""
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Leaving the case tries to store the edit first. The empty Fc is
                         ' refused, so the selection goes back to C2 and the typed edit is kept.
                         u.cboTitle.SelectedIndex = 0
                         Assert.Contains("Fc", answers.Texts.Single())
                     End Using
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("", u.txtDatf0.Text)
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
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' The window opens on the last of three cases, as case 3 of 3. It shows
                     ' stored results equal to the calculation test's 23.7, with the diagram
                     ' drawn.
                     Assert.Equal({"C3", "3 / 3", "23.7"}, {u.cboTitle.Text, u.lblCount.Text, u.lblResf0.Text.Trim()})
                     Assert.True(Drawn(u.picGraph) > 50)
                     ' C1 at index 0 is moved down one place, giving C2, C1, C3.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                s.lstTitle.SelectedIndex = 0
                                                                                s.btnDown.PerformClick()
                                                                            End Sub))
                         u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal({"C2", "C1", "C3"}, u.cboTitle.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
                     ' The window stays on C3, now at index 2. mnuBefore goes to index 1 (C1),
                     ' ToolBar2 button 1 to index 0 (C2), then button 2 and mnuNext each go one
                     ' place forward, ending on C3.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("C1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("C2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     u.mnuNext.PerformClick()
                     Assert.Equal("C3", u.cboTitle.Text)
                     ' Index 1 in the sorted list is C1.
                     u.cboTitle.SelectedIndex = 1
                     Assert.Equal("C1", u.cboTitle.Text)
                     ' an edit is recalculated and stored at once; 元に戻す rereads it
                     u.txtDatf8.Text = "250"
                     ' The calculation also stores the case. This is shown when 元に戻す rereads the
                     ' stored value, 250, over the typed 1.
                     u.btnCalc.PerformClick()
                     Assert.Equal(Color.Red, u.lblResf3.ForeColor)
                     u.txtDatf8.Text = "1"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("250", u.txtDatf8.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Erasing removes only the case on screen.
                         u.mnuErase.PerformClick()
                         Assert.Contains("表示中のデータを抹消します", answers.Texts.Single())
                     End Using
                     Assert.Equal(2, counter)
                     ' Checking index 1 deletes the second remaining entry, leaving one case.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(1, True)), ModalAnswers.Yes)
                         u.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(1, counter)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' A wheel turn of one notch (delta 120) over the title list is not used
                         ' to change the case. A message mentioning the wheel is shown instead.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Contains("ホイール", answers.Texts.Single())
                     End Using
                     ' ToolBar2 button 0 returns to the main window, and mnuClose hides the update
                     ' window.
                     PressTool(u.ToolBar2, 0)                ' add: back to the main window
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
                     ' Neither selection raises OnDropDown, so both count as keyboard picks. The
                     ' second must still read C3, which means moving off C1 wrote back C1's own
                     ' title, not the title of the case being moved to.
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
                     ' The window opens on the only case, which is then erased with Yes.
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' After the erase the update window may still be active, so the main window
                     ' is made active again before a new case is entered there.
                     Active(frm)
                     Enter(frm, "C9")
                     frm.txtDatf8.Text = "250"
                     ' The new case differs from the erased one only in its moment, so reading 250
                     ' proves the window shows the new record.
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("C9", Update0().cboTitle.Text)
                     Assert.Equal("250", Update0().txtDatf8.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        OnUi(Sub()
                 Dim file = TempFile("round.R05")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' With a path given, mnuName saves straight to it.
                         frm.mnuName.PerformClick()
                     End Using
                     ' header 2 + 2 + 1 (data_id_r3 of R05), two records of 125 bytes
                     Dim bytes = IO.File.ReadAllBytes(file)
                     ' The expected length is a 5-byte header plus two records of 125 bytes each:
                     ' 5 + 250 = 255 bytes.
                     Assert.Equal(2 + 2 + 1 + 2 * 125, bytes.Length)
                     ' The Int16 at offset 2 identifies the format. 旧版の形式で保存 writes a different
                     ' value in the same place.
                     Assert.Equal(1905S, BitConverter.ToInt16(bytes, 2))
                     Using answers As New ModalAnswers(ModalAnswers.FileName(TempFile("old.R05")))
                         frm.mnuNameOld.PerformClick()                     ' 旧版の形式で保存
                     End Using
                     Assert.Equal(1610S, BitConverter.ToInt16(IO.File.ReadAllBytes(TempFile("old.R05")), 2))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' The Yes confirms the new document, which empties the cases.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' ToolBar1 button 0 opens the file. Both records come back, and the
                         ' update window opens on the last one with its Nmax.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal({"C2", "1500"}, {u.cboTitle.Text, u.txtDatf6.Text})
                     ' 上書き保存 writes the same file again, from either window
                     IO.File.Delete(file)
                     ' The path remembered from opening is reused without a dialog. This is
                     ' checked from the toolbar first and then from the update window's menu.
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
                 Dim zip = TempFile("piles.zip")
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Dim frm = WithCases(2)
                 Try
                     ' ZipEntry("piles") answers the request for the entry name.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), ZipEntry("piles"))
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' Zip headers keep entry names unencrypted as plain bytes, so the entry
                     ' piles.R05 can be found in an ASCII reading of the archive.
                     Assert.Contains("piles.R05", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' The lambda confirms the zip reading dialog. After reading, cur_name takes
                     ' the entry's name and both cases are back.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal({"2", "piles", "C2"}, {CStr(counter), cur_name, Update0().cboTitle.Text})
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("piles.xml"), htm = TempFile("piles.htm")
                 Dim frm = WithCases(2)
                 Try
                     ' ExportTo answers the save dialogs for the XML file and the HTML file.
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     ' Each case is one Record element. The second record's 杭径 is the 600 mm pile.
                     Assert.Equal("600", doc.GetElementsByTagName("杭径")(1).InnerText)
                     Assert.Contains("C2", IO.File.ReadAllText(htm))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     ' Ie comes back as 483.4, not 483.43. The next calculation still gives 23.7,
                     ' because Z = 483400/30 = 16113 changes the bending part, 150e6/(16113·1000)
                     ' = 9.31, only past the shown decimal.
                     Assert.Equal({"C2", "1442", "483.4", "150"}, {u.cboTitle.Text, u.txtDatf4.Text, u.txtDatf5.Text, u.txtDatf8.Text})
                     u.btnCalc.PerformClick()
                     Assert.Equal("23.7", u.lblResf0.Text.Trim())
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfBrokenFileKeepsCases()
        OnUi(Sub()
                 Dim bad = TempFile("bad.xml")
                 ' The XML is cut off inside the first Record, so no case can be read from it.
                 IO.File.WriteAllText(bad, "<PHC杭の設計><Record><Name>x</Name>")
                 Dim frm = WithCases(1)
                 Try
                     ' With t_count cleared, no question comes before the file dialog. The next
                     ' test, which leaves t_count as it is, has to answer that question with Yes
                     ' first.
                     t_count = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(bad), ModalAnswers.Ok)
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(1, counter)
                     ' The one existing case is still there and can be copied.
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
                 Dim xml = TempFile("broken.xml"), htm = TempFile("broken.htm")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     ' The exported file is cut after its first Record. The import must then fail
                     ' as a whole, so a half-read file never replaces the cases.
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     ' The existing second case keeps its title.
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
                 Dim pdf = TempFile("piles.pdf")
                 Dim frm = WithCases(2)
                 Try
                     ' The No declines opening the finished PDF, whose question is the last
                     ' message.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 Finally
                     Shut(frm)
                 End Try
                 ' The text is read after Shut, outside the Try, so the windows are put away even
                 ' when the PDF is unreadable.
                 Dim text = PdfText(pdf)
                 Assert.Contains("C2", text)
                 Assert.Contains("PHC杭の設計", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryCase()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     Dim pages As Integer = 0
                     ' Counting PrintPage events gives the number of pages drawn.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     ' PreviewPrintController renders the pages in memory, so no printer is
                     ' needed.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     Assert.True(pages >= 1)
                     ' Printing leaves pr_data_count back at 0.
                     Assert.Equal(0, pr_data_count)
                 Finally
                     Shut(frm)
                 End Try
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
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' This first print is needed only for its side effect of setting the page
                         ' layout figures.
                         PressTool(frm.ToolBar1, 2)                    ' sets pr_xn and pr_yn for the page
                     End Using
                     ' full is the number of cases that fit on one page. For example, with 2
                     ' across and 3 down, full is 6, the loop adds C2..C7, and only C7 (index 6)
                     ' is left unchecked.
                     Dim full As Integer = pr_xn * pr_yn
                     For i As Integer = 2 To full + 1
                         Enter(frm, "C" & i)
                         frm.mnuWrite.PerformClick()
                     Next
                     ' The counter is reset so that only the selected print's pages are counted.
                     pages = 0
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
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
    Public Sub PreviewDataPrintAndStyle()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' ToolBar1 button 3 opens the preview dialog, which is cancelled.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' The first case is unchecked before previewing from
                                                           ' the data print dialog.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' onoff holds one flag per case from index 1: the unchecked first case has 0
                     ' and the second has 1.
                     Assert.Equal({0, 1}, {onoff(1), onoff(2)})
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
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
                     ' bTrial is shared, so the Finally resets it even when an assertion fails.
                     ' Otherwise later tests would run in trial mode.
                     bTrial = True
                     Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                         frm.mnuPdf.PerformClick()
                         ' Both print and PDF stop with a single message each, and both messages
                         ' name the trial version.
                         Assert.Equal(2, answers.Texts.Count)
                         Assert.All(answers.Texts, Sub(t) Assert.Contains("体験版", t))
                     End Using
                 Finally
                     bTrial = False
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- help, end ---------------------------------------------------------------------

    <Fact>
    Public Sub EndAsksBeforeDroppingUnsavedCases()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     ' no help file here: the help items do nothing
                     frm.mnuContents.PerformClick()
                     frm.mnuSearch.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Cancelling the unsaved-cases question keeps the window shown.
                         frm.mnuEnd.PerformClick()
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
                     ' Clearing the current name and path means saving needs 名前を付けて保存.
                     cur_name = "" : cur_path = ""
                     ' No to the question leads to saving first. The Cancel then closes the save
                     ' dialog, so there are exactly two dialogs.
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
End Class
