''' <summary>
''' 壁付き柱の設計 (R24): each job through frmCwall / frmCwall0 / frmCwall1 and the rules they rest
''' on. The known column is 600×600 with a left wall 1000 long and 200 thick (no right wall), Fc 21,
''' cover 40, 4-D22 tension bars at each face (orthogonal bars ignored), hoops 2-D10@100, wall bars
''' 2-D10@150 (vertical bars ignored), bending bars 2-D13; NS 1000 kN on both sides, MS 300 (left
''' tension) and 200 (right tension) kN·m, QS 400 kN.
''' </summary>
Public Class CwallTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for every test, so RcFamily.Start runs through OnUi
    ''' once before each test body.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Every file the save, export and PDF tests write lands in RcFamily.Work; only some tests
    ''' delete theirs first, so the rest overwrite earlier runs.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(RcFamily.Work, name)
    End Function

    ''' <summary>
    ''' Sets the controls directly, so any change handlers on them run as each value is assigned, in
    ''' this order; the values are the known column from the class summary.
    ''' </summary>
    Private Shared Sub Enter(frm As frmCwall, title As String)
        frm.txtTitle.Text = title
        ' txtDatf0/1 give the 600×600 column, txtDatf2 the left wall length 1000, txtDatf3 = 0
        ' means no right wall, and txtDatf4 is the wall thickness 200.
        frm.txtDatf0.Text = "600" : frm.txtDatf1.Text = "600" : frm.txtDatf2.Text = "1000" : frm.txtDatf3.Text = "0" : frm.txtDatf4.Text = "200"
        ' Left-tension demand NS, MS, QS (1000, 300, 400); CalculationGives later raises txtDatf7
        ' and txtDatf8 to 600 to turn the MS and QS checks red.
        frm.txtDatf6.Text = "1000" : frm.txtDatf7.Text = "300" : frm.txtDatf8.Text = "400"
        ' Right-tension demand: the same NS and QS, with MS 200 in txtDatf10, which the graph data
        ' keeps as -200.
        frm.txtDatf9.Text = "1000" : frm.txtDatf10.Text = "200" : frm.txtDatf11.Text = "400"
        frm.txtDatf12.Text = "40" : frm.cboFc.Text = "21"
        ' With chkDati6 checked only the four bars per face count; OrthogonalAndWallBars unchecks
        ' it and puts 4 in txtDati1 to add the side-face bars.
        frm.txtDati0.Value = 4 : frm.chkDati6.Checked = True : frm.cboBar20.SelectedIndex = 4
        frm.txtDati3.Value = 2 : frm.cboBar21.SelectedIndex = 0 : frm.txtDati5.Value = 100
        ' chkDati7 checked leaves the wall's vertical bars out; unchecking it raises Σat from 3350
        ' to 5750 in OrthogonalAndWallBars.
        frm.cboWBar1.SelectedIndex = 0 : frm.txtDati9.Value = 150 : frm.chkDati7.Checked = True
        ' txtDati14 is the bending-bar count (2); RefusedInputs sets it to 0 to get the
        ' bending-bar error.
        frm.txtDati14.Value = 2 : frm.txtDati15.Value = 0 : frm.cboBar22.SelectedIndex = 1
    End Sub

    ''' <summary>A shown, active frmCwall with n confirmed cases titled C1..Cn.</summary>
    Private Shared Function WithCases(n As Integer) As frmCwall
        ' The window is shown before it is made active, and only then are cases written, so every
        ' write goes to the fresh work file.
        Dim frm As New frmCwall
        frm.Show()
        ' a fresh work file, as each start of the program has (its name is the time in seconds)
        IO.File.Delete(FilWrk)
        ' Cases are written in a loop; Enter runs again each time because 確定 clears the wall
        ' lengths, and without it the next write would lack the wall.
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, "C" & i)
            ' Each 確定 adds one case, so WithCases(3) leaves counter at 3 with titles C1, C2, C3 in
            ' that order.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmCwall0
        ' DoEvents lets the update window opened by the preceding click finish showing before the
        ' search.
        Application.DoEvents()
        ' Shut only hides windows, so earlier hidden frmCwall0 instances stay in OpenForms; the
        ' Visible filter skips them, and Last throws, failing the test, if none is visible.
        Dim u = Application.OpenForms.OfType(Of frmCwall0)().Last(Function(f) f.Visible)
        Active(u)
        Return u
    End Function

    ''' <summary>Puts the windows away without the unsaved-cases question (see tests/005).</summary>
    Private Shared Sub Shut(frm As frmCwall)
        ' Besides zeroing t_count, every update window is hidden, not closed, which is why Update0
        ' must filter on Visible.
        t_count = 0
        ' ToList takes a snapshot, so the loop does not walk the live OpenForms collection while
        ' it changes the forms.
        For Each f In Application.OpenForms.OfType(Of frmCwall0)().ToList()
            f.Visible = False
        Next
        frm.Visible = False
        Application.DoEvents()
    End Sub

    Private Shared Function Shown(frm As Form, ParamArray n() As Integer) As String()
        ' Find searches nested containers too, so labels inside panels are found in both frmCwall
        ' and frmCwall0; a missing label throws on (0). Example: Shown(frm, 17, 33) returns
        ' {lblResf17.Text, lblResf33.Text} in the order asked.
        Return n.Select(Function(i) frm.Controls.Find("lblResf" & i, True)(0).Text).ToArray()
    End Function

    ' ---- calculation -------------------------------------------------------------------

    ''' <summary>
    ''' L = 1000 + 600 = 1600, A = 600·600 + 200·1000 = 560000, xg = (200·1000·500 + 360000·1300)/A
    ''' = 1014.3, e = xg - 1300 = -286. Bars (x from the left end): column 4-D22 (1548 mm²) at 63.5
    ''' (40 + 11 + 12.5) from each face, x 1063.5 and 1536.5; bending 2-D13 (254) at 40 + 11 + 7 = 58.
    ''' Σat = 3350, min(fti) = 295 (SD295 of D13); NT = -3350·295 = -988 kN, MT = -295·Σa(x - xg)
    ''' = -295·641,660 = -189 kN·m; σc = 14, n 15: N3 = 14·(560000 + 15·3350) = 8544, M3 = 15·14·641,660 = 135.
    ''' Left tension: de = 1600 - 58 = 1542, xn = 1542·210/(210 + 295) = 641.2: column f = 600·14·(600 -
    ''' 600²/(2·641.2)) = 2,682,036 N, wall 3,710, bars 292,882 + 53,096 - 74,930 → N1 = 2957; its moment
    ''' (585.7·N - Σf·y) → M1 = 1229; xn = L: N2 = 5500, M2 = 1132. MA at NS 1000 on NT–1:
    ''' -189 + 1418·1988/3945 = 526 > 300. Right tension (no wall): de = 1600 - 63.5 = 1536.5, σt 345,
    ''' xn = 581.4: N1 = 58, M1 = -1006; N2 = 3043, M2 = -997 → MA = 1003 > 200.
    ''' Shear: fs 1.05; Q1 = 200·1600·1.05 = 336; ps = 2·71/(200·150) = 0.47%, Qw = 0.00473·200·0.9·1000·295
    ''' = 251; pw = 2·71/(600·100) = 0.00237, Qc = 0.8·600·600·(1.05 + 0.5·295·0.00037) = 318;
    ''' QA = max(336, 251 + 318) = 569 > 400.
    ''' </summary>
    <Fact>
    Public Sub CalculationGivesTheStrengthLineAndTheShear()
        OnUi(Sub()
                 ' No stored cases here; the test only reads the labels of one calculation.
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "known")
                     frm.btnCalc.PerformClick()
                     ' Labels 0..7 hold e, Σat, the least bar strength, A, NT, MT, N3 and M3, in
                     ' the values worked out in the summary.
                     Assert.Equal({"-286", "3350", "295", "560000", "-988", "-189", "8544", "135"}, Shown(frm, 0, 1, 2, 3, 4, 5, 6, 7))
                     ' Left tension uses labels 8, 9 and 12..17 (10 and 11 are not checked); the
                     ' note in label 8 says de is measured to the wall's bending bars.
                     Assert.Equal({"(壁の曲げ補強筋による)", "1542", "295", "2957", "1229", "5500", "1132", "526 > 300"}, Shown(frm, 8, 9, 12, 13, 14, 15, 16, 17))
                     ' Here de 1536.5 shows as 1537 and σt is 345, both coming from the column's
                     ' main bars because there is no right wall.
                     Assert.Equal({"(柱の主筋による)", "1537", "345", "58", "-1006", "3043", "-997", "1003 > 200"}, Shown(frm, 18, 19, 22, 23, 24, 25, 26, 27))
                     ' QA in label 29 is the larger of Q1 336 and Qw + Qc = 251 + 318 = 569; label
                     ' 33 compares it with QS 400.
                     Assert.Equal({"336", "569", "251", "0.47", "318", "569 > 400"}, Shown(frm, 28, 29, 30, 31, 32, 33))
                     Assert.Equal(Color.Black, frm.lblResf17.ForeColor)
                     ' the line the graph draws: NT, the left points, N3, the right points, the design points
                     Assert.Equal({-988, 2957, 5500, 8544, 58, 3043}, Enumerable.Range(0, 6).Select(Function(i) CInt(Cwall.mnval(i, 0))).ToArray())
                     ' The right-tension MS 200 is stored negative, on the same side as the right
                     ' M1 -1006 and M2 -997.
                     Assert.Equal(-200.0F, Cwall.mnval(7, 1))
                     ' With MS and QS at 600, both strengths, 526 and 569, fall below demand;
                     ' mnuCalc gives the same result as btnCalc.
                     frm.txtDatf7.Text = "600"
                     frm.txtDatf8.Text = "600"
                     frm.mnuCalc.PerformClick()
                     Assert.Equal({"526 < 600", "569 < 600"}, Shown(frm, 17, 33))
                     Assert.Equal(Color.Red, frm.lblResf17.ForeColor)
                     Assert.Equal(Color.Red, frm.lblResf33.ForeColor)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Orthogonal bars 4 per side face add 2·2 intermediate D22 (1548); the wall's vertical bars
    ''' (= the horizontal D10@150) stand at 150, 300 .. 900 from the column face, short of 1000 - 58:
    ''' 6·2·71 = 852, so Σat = 3350 + 1548 + 852 = 5750, and 5324 in one layer. Lightweight concrete
    ''' takes 0.9 fs: Q1 = 336·0.9 = 302.
    ''' </summary>
    <Fact>
    Public Sub OrthogonalAndWallBarsJoinTheSection()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bars")
                     ' Unchecking chkDati6 brings txtDati1 into play: four bars per side face add
                     ' two intermediate D22 on each side.
                     frm.chkDati6.Checked = False
                     frm.txtDati1.Value = 4
                     frm.chkDati7.Checked = False
                     ' Even after the wall's vertical bars are let into the section, their size
                     ' cannot be picked on its own.
                     Assert.False(frm.cboWBar2.Enabled)        ' the vertical bars follow the horizontal
                     frm.btnCalc.PerformClick()
                     Assert.Equal("5750", frm.lblResf1.Text)
                     ' chkDati13 puts the wall bars in one layer: 5750 − 5324 = 426, half of the
                     ' 852 they add in two layers.
                     frm.chkDati13.Checked = True
                     Assert.Equal("1-", frm.lblWBar2.Text)
                     ' Q1 = 336·0.9 = 302.4, shown as 302.
                     frm.chkGamma.Checked = True
                     frm.btnCalc.PerformClick()
                     Assert.Equal({"5324", "302"}, Shown(frm, 1, 28))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row first calculates the valid known column, so the labels hold results, then breaks
    ''' one input and calculates again.
    ''' </summary>
    <Theory>
    <InlineData("Fc", "", " [ Fc ] の値が誤っています ")>
    <InlineData("t", "90", "壁厚が100mm以下の断面は取り扱えません")>
    <InlineData("walls", "0", "左または右の壁の長さを指定してください")>
    <InlineData("bending", "0", " [ 曲げ補強筋 ] の値が誤っています ")>
    Public Sub RefusedInputsAreNamed(what As String, value As String, message As String)
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bad")
                     frm.btnCalc.PerformClick()
                     Select Case what
                         ' The rows use an empty Fc, a 90 mm wall (at or below 100 mm), a left
                         ' wall of 0 (the right wall is already 0, so no wall remains), and 0
                         ' bending bars.
                         Case "Fc" : frm.cboFc.Text = value
                         Case "t" : frm.txtDatf4.Text = value
                         Case "walls" : frm.txtDatf2.Text = value
                         Case "bending" : frm.txtDati14.Value = CDec(value)
                     End Select
                     ' Single() also asserts that exactly one message box appeared for the refused
                     ' input.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Equal("エラー: " & message, answers.Texts.Single())
                     End Using
                     Assert.Equal("", frm.lblResf0.Text)     ' the earlier results are blanked
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' The write shows one message and adds nothing, so the case store stays
                         ' at 0.
                         frm.mnuWrite.PerformClick()           ' 確定 stores nothing
                         Assert.Single(answers.Texts)
                     End Using
                     Assert.Equal(0, counter)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub StrengthLineShowsInItsWindow()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "graph")
                     ' Inside the modal frmCwall1 the handler forces the picture to repaint,
                     ' copies it through LinkCopy, then closes; answers.Failure stays null only if
                     ' none of these steps failed.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim g = CType(f, frmCwall1)
                                                           g.picGraph.Refresh()
                                                           ClickLink(g.LinkCopy)
                                                           g.btnClose.PerformClick()
                                                       End Sub)
                         ClickLink(frm.LinkShowGraph)
                         Assert.Equal("耐力線の表示: ", answers.Texts.Single())
                         Assert.Null(answers.Failure)
                     End Using
                     Assert.Equal("526 > 300", frm.lblResf17.Text)   ' calculated first
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub RightTensionFieldsTakeTheLeftOnesWhenEmpty()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     ' OnLostFocus is protected, so it is called by reflection; the controls never
                     ' receive real focus in the test.
                     Dim lost = GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance)
                     frm.txtDatf10.Text = "" : frm.txtDatf11.Text = "77"
                     frm.txtDatf7.Text = "250" : frm.txtDatf8.Text = "350"
                     ' Leaving txtDatf7 copies 250 into the empty txtDatf10; leaving txtDatf8
                     ' leaves txtDatf11 at 77, because only an empty right-side field takes the
                     ' left value.
                     lost.Invoke(frm.txtDatf7, {EventArgs.Empty})
                     lost.Invoke(frm.txtDatf8, {EventArgs.Empty})
                     Assert.Equal({"250", "77"}, {frm.txtDatf10.Text, frm.txtDatf11.Text})
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 ' Three cases C1..C3; the steps below copy, sort, delete and write again, keeping
                 ' track of the order.
                 Dim frm = WithCases(3)
                 Try
                     Assert.Equal(3, counter)
                     Assert.Equal("3", frm.lblCount.Text)
                     Assert.Equal("", frm.txtDatf2.Text)          ' 確定 clears the wall lengths
                     ' The copy brings back the full input of the last case, including the wall
                     ' length that 確定 had cleared.
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("C3", frm.txtTitle.Text)
                     Assert.Equal("1000", frm.txtDatf2.Text)
                     ' frmTitle picks the case to copy; index 0 is C1.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                         frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                ' Moving index 2 (C3) up gives the order C1, C3, C2,
                                                                                ' so the copy that follows, mnuCopy1, brings C2, now
                                                                                ' the last case.
                                                                                s.lstTitle.SelectedIndex = 2
                                                                                s.btnUp.PerformClick()
                                                                            End Sub))
                         frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C2", frm.txtTitle.Text)
                     ' Ticking index 0 deletes C1, and the Yes answers the confirmation: 3 − 1 = 2
                     ' cases.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                         frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Enter(frm, "C4")
                     ' The toolbar's 確定 adds C4 as the third case, and 更新 opens the update window
                     ' on that newest case.
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     Assert.Equal("C4", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowSortsBrowsesEditsAndErases()
        OnUi(Sub()
                 ' The update window opens on the last case, C3, with the labels already holding
                 ' its stored results.
                 Dim frm = WithCases(3)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("C3", u.cboTitle.Text)
                     Assert.Equal({"526 > 300", "569 > 400"}, Shown(u, 17, 33))
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                ' Moving index 0 (C1) down turns C1, C2, C3 into C2,
                                                                                ' C1, C3.
                                                                                s.lstTitle.SelectedIndex = 0
                                                                                s.btnDown.PerformClick()
                                                                            End Sub))
                         u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal({"C2", "C1", "C3"}, u.cboTitle.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
                     ' From C3 at position 2, mnuBefore goes to C1 at position 1, the toolbar's
                     ' before goes to C2 at position 0, then the toolbar's next and mnuNext step
                     ' to C1 and C3.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("C1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("C2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     u.mnuNext.PerformClick()
                     Assert.Equal("C3", u.cboTitle.Text)
                     ' Setting SelectedIndex loads that case, C1, into the fields.
                     u.cboTitle.SelectedIndex = 1
                     Assert.Equal("C1", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored case
                     u.txtDatf7.Text = "600"
                     u.btnCalc.PerformClick()
                     Assert.Equal("526 < 600", u.lblResf17.Text)
                     Assert.Equal(Color.Red, u.lblResf17.ForeColor)
                     ' A nonsense edit that mnuReturn must throw away; the 600 comes back from the
                     ' stored case.
                     u.txtDatf7.Text = "1"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("600", u.txtDatf7.Text)
                     ' The graph opens from the update window as well; the handler closes it at
                     ' once.
                     Using answers As New ModalAnswers(Sub(f) CType(f, frmCwall1).btnClose.PerformClick())
                         ClickLink(u.LinkShowGraph)
                         Assert.Equal("耐力線の表示: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' mnuErase removes only the case on screen, after a Yes: 3 − 1 = 2.
                         u.mnuErase.PerformClick()
                         Assert.Contains("表示中のデータを抹消します", answers.Texts.Single())
                     End Using
                     Assert.Equal(2, counter)
                     ' Ticking index 1 in frmDelete removes one more case, leaving 1.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(1, True)), ModalAnswers.Yes)
                         u.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(1, counter)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' A wheel turn of one notch (delta 120) over the title list brings up a
                         ' message mentioning the wheel, answered with Ok.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Contains("ホイール", answers.Texts.Single())
                     End Using
                     u.mnuAdd.PerformClick()
                     ' mnuClose hides the update window instead of closing it, as the Visible
                     ' check shows.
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
                     ' The update window opens on the only case, which mnuErase then removes after
                     ' a Yes.
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' The main window is made active again before input, as WithCases does after
                     ' Show.
                     Active(frm)
                     Enter(frm, "C9")
                     ' MS 250 sets the new case apart from the erased one, which had 300.
                     frm.txtDatf7.Text = "250"
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("C9", Update0().cboTitle.Text)
                     Assert.Equal("250", Update0().txtDatf7.Text)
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
                     ' Setting SelectedIndex directly, as arrow keys do, jumps from the first case
                     ' to the third without the list being opened.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("C3", u.cboTitle.Text)
                     ' The third stored title is still C3, so neither jump wrote another case's
                     ' title over it.
                     Assert.Equal("C3", get_title(3))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        OnUi(Sub()
                 ' The name is kept by the program; the overwrite saves at the end go back to it
                 ' without a dialog.
                 Dim file = TempFile("round.R24")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     ' header 2 + 2 + 1, two records of 443 bytes, dati(20) = 1 as 002 reads it
                     Dim bytes = IO.File.ReadAllBytes(file)
                     ' Two cases: 2 + 2 + 1 + 2·443 = 891 bytes.
                     Assert.Equal(2 + 2 + 1 + 2 * 443, bytes.Length)
                     Assert.Equal(1S, BitConverter.ToInt16(bytes, 5 + 51 + 80 + 40))
                     ' The old-format save goes to another file, and only a short number at byte 2
                     ' of it is checked.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(TempFile("old.R24")))
                         frm.mnuNameOld.PerformClick()                     ' 旧版の形式で保存
                     End Using
                     Assert.Equal(1610S, BitConverter.ToInt16(IO.File.ReadAllBytes(TempFile("old.R24")), 2))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' mnuNew drops every case after a Yes, so the open below starts from 0.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Opening the file restores both cases and shows the last one, C2, with
                         ' MS 300, in the update window.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("300", u.txtDatf7.Text)
                     ' 上書き保存 writes the same file again, from either window
                     IO.File.Delete(file)
                     ' No answers are prepared, so both overwrite saves must write to the
                     ' remembered name without asking; the file is deleted first so each Exists
                     ' proves a new write.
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
                 ' The archive is removed first so the assertion reads only what this save writes.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Dim frm = WithCases(2)
                 Try
                     ' ZipEntry answers the question for the entry name; ZIP headers keep entry
                     ' names uncompressed, so "cols.R24" can be found in the raw bytes.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), ZipEntry("cols"))
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     Assert.Contains("cols.R24", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' frmReadZip is accepted with its default choice; the two cases come back,
                     ' and the current name becomes the entry name, cols.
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
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("cols.xml"), htm = TempFile("cols.htm")
                 Dim frm = WithCases(2)
                 Try
                     ' ExportTo answers the two file dialogs, one for the XML and one for the
                     ' HTML.
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     ' Index 1 is the second record's first-layer bending bars, written as text
                     ' such as 2-D13.
                     Assert.Equal("2-D13", doc.GetElementsByTagName("一段目の曲げ補強筋")(1).InnerText)
                     ' The third MA element holds 526, the left-tension strength of the known
                     ' column.
                     Assert.Equal("526", doc.GetElementsByTagName("MA")(2).InnerText)
                     Assert.Contains("C2", IO.File.ReadAllText(htm))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     ' The wall length, column depth and the right-tension MS and QS come back
                     ' from the XML.
                     Assert.Equal({"1000", "600", "200", "400"}, {u.txtDatf2.Text, u.txtDatf1.Text, u.txtDatf10.Text, u.txtDatf11.Text})
                     Assert.Equal({150D, 100D, 2D}, {u.txtDati9.Value, u.txtDati5.Value, u.txtDati14.Value})
                     ' The bar sizes return as the same list indices that Enter set.
                     Assert.Equal({4, 1}, {u.cboBar20.SelectedIndex, u.cboBar22.SelectedIndex})
                     ' an imported case is stored unchecked until it is calculated again
                     u.btnCalc.PerformClick()
                     Assert.Equal("526 > 300", u.lblResf17.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfBrokenFileKeepsCases()
        OnUi(Sub()
                 Dim bad = TempFile("bad.xml")
                 ' The XML stops before its elements close, so it cannot be parsed.
                 IO.File.WriteAllText(bad, "<壁付き柱の設計><Record><Name>x</Name>")
                 Dim frm = WithCases(1)
                 Try
                     ' t_count is zeroed so the import asks nothing about unsaved cases; the
                     ' answers are just the file name and the Ok for the error.
                     t_count = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(bad), ModalAnswers.Ok)
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(1, counter)
                     ' The case written before the failed import can still be copied back
                     ' unchanged.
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
                     ' The export writes complete records, and BreakAfterRecords then damages the
                     ' file.
                     BreakAfterRecords(xml)
                     ' t_count is not zeroed here, so the unsaved-cases question comes first and
                     ' takes the Yes, before the file name.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     ' After the failed import the second case is still C2, in its place.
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
                 Dim pdf = TempFile("cols.pdf")
                 Dim frm = WithCases(2)
                 Try
                     ' The No turns down opening the PDF, so the test can read the file itself.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 Finally
                     Shut(frm)
                 End Try
                 ' The PDF is read only after Shut, outside Try, so the text checks run after the
                 ' windows are put away.
                 Dim text = PdfText(pdf)
                 Assert.Contains("C2", text)
                 Assert.Contains("壁付き柱の設計", text)
                 ' The left-tension MA line of the last case appears in the PDF text.
                 Assert.Contains("MA = 526kN･m > 300", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryCase()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     Dim drawn As Integer = 0
                     ' Counts the pages printed; PreviewPrintController renders them to images, so
                     ' no printer is needed.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     Assert.True(drawn >= 1)
                     ' After printing pr_data_count is back to 0.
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
                         ' Toolbar button 3 opens the print preview, cancelled at once.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' The first title is unticked before preview, and
                                                           ' the Cancel closes the preview that follows.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' The ticks are stored in onoff by position from 1: the unticked first case
                     ' reads 0, the second still 1.
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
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
                     ' bTrial is shared state, so it is set back in Finally; otherwise later print
                     ' tests would meet the trial refusal too.
                     bTrial = True
                     Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                         frm.mnuPdf.PerformClick()
                         Assert.Equal(2, answers.Texts.Count)
                         ' Each refusal is one message naming the trial version, and neither print
                         ' nor PDF output happens.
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
                     Enter(frm, "hi")
                     ' The calculation refuses high-strength hoops until they are enabled in
                     ' frmMat3.
                     frm.cboBar21.SelectedIndex = 33            ' 高強度
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains("高強度せん断補強筋が使用可能になっていません", answers.Texts.Single())
                     End Using
                     ' frmMat3 defines the high-strength bar with its values and enables it;
                     ' hi_bar is cleared in Finally so other tests keep the default bars.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim m = CType(f, frmMat3)
                                                                                m.txtBarName.Text = "KH785"
                                                                                m.txtBar0.Text = "13" : m.txtBar1.Text = "1.27" : m.txtBar2.Text = "295"
                                                                                m.txtBar3.Text = "785" : m.txtBar4.Text = "0.002" : m.txtBar5.Text = "1.2"
                                                                                m.chkHiBar.Checked = True
                                                                            End Sub))
                         frm.mnuHiBar.PerformClick()
                     End Using
                     ' 550² column, Fc 24 (fs 1.095), 2-高強度@100: pw = 2·127/(550·100) = 0.00462 less 最小pw 0.002
                     ' as stored: Qc = 0.8·550·550·(1.095 + 0.5·785·0.00262) = 514
                     frm.txtDatf0.Text = "550" : frm.txtDatf1.Text = "550" : frm.cboFc.Text = "24"
                     frm.btnCalc.PerformClick()
                     ' Qc shows as 514 in label 32.
                     Assert.Equal("514", frm.lblResf32.Text)
                     ' user allowable stresses (許容応力度の定義): short-term fs 0.75 N/mm² gives Q1 = 200·1600·0.75 = 240 kN
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim m = CType(f, frmMat2)
                                                                                m.txtBar0.Text = "195" : m.txtBar1.Text = "295" : m.txtBar2.Text = "215"
                                                                                m.txtBar3.Text = "345" : m.txtBar4.Text = "215" : m.txtBar5.Text = "390"
                                                                                m.txtCon0.Text = "0.5" : m.txtCon1.Text = "0.75" : m.txtCon2.Text = "7" : m.txtCon3.Text = "14"
                                                                                m.chkUse.Checked = True
                                                                            End Sub))
                         frm.mnuUserMat.PerformClick()
                     End Using
                     Assert.Equal(1, user_mat)
                     ' Enter puts back the 600² column with Fc 21, so only the user stresses
                     ' change Q1.
                     Enter(frm, "user")
                     frm.btnCalc.PerformClick()
                     Assert.Equal("240", frm.lblResf28.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' The bar-material link opens a dialog, cancelled here.
                         ClickLink(frm.LinkBarMat)
                         Assert.StartsWith("鉄筋材料", answers.Texts.Single())
                     End Using
                     ' no help file here: the help items do nothing
                     frm.mnuContents.PerformClick()
                     frm.mnuSearch.PerformClick()
                 Finally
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
                         ' Cancel on the unsaved-cases question keeps the program running and the
                         ' window shown.
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' "No" to the question saves first; the file has no name yet, so Save As opens, and cancelling
    ' it must keep the window and its unsaved case.
    <Fact>
    Public Sub EndKeepsTheCasesWhenTheirSaveAsIsCancelled()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     ' An empty current name means the save after "No" has no file to write to and
                     ' must ask for one.
                     cur_name = ""
                     Using answers As New ModalAnswers(ModalAnswers.No, ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Equal(2, answers.Texts.Count)
                     End Using
                     Assert.True(frm.Visible)
                     ' The single unsaved case is still counted after the cancelled save.
                     Assert.Equal(1, t_count)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub
End Class
