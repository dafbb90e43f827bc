''' <summary>
''' 保有耐力横補剛 (S10): each job through frmHogo / frmHogo0 / frmHogo1 / frmHogo2 and the rules
''' they rest on. The known beam: H-400×200×8×13 (row 14 of the H table: A 83.37, Iy 1740 cm⁴,
''' iy = √(1740/83.37) = 4.5685 cm, Zx 1170 cm³) at both ends and the centre, SS400. 均等配置:
''' λy = L/iy ≤ 170 + 20n (keisu(2) of SC7USR.TBL), n = Int((λy − 170)/20) + 1 braces.
''' </summary>
Public Class HogoTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so SFamily.Start runs on the UI
    ''' thread through OnUi before every test.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' Every file name resolves under SFamily.Work, so tests that pass the same name share one
    ''' file; Exported and XmlImportBrokenAfterARecordKeepsTheCases both write one.xml and overwrite
    ''' it.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>
    ''' Find with searchAllChildren True also looks inside nested containers. Indexing (0) throws
    ''' when no control carries the name, so a renamed control fails the test here and not at an
    ''' assertion.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' The tests read index 0 and 1 for the end and centre moments, 2 for the brace count and 3 for
    ''' the comparison with the braces given. Trimming lets "" stand for a cleared label.
    ''' </summary>
    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>The known beam, 均等配置, over span (m).</summary>
    Private Shared Sub Enter(frm As Form, title As String, span As String)
        ' Index 0 of cboMethod is 均等配置 and index 14 of cboMem0 is the H-400×200×8×13 row. Index 0
        ' of cboHogo leaves the comparison label empty, as the first test checks; index 3 makes it
        ' compare against three braces.
        CType(Box(frm, "cboMethod"), ComboBox).SelectedIndex = 0
        Box(frm, "txtDatf10").Text = span
        CType(Box(frm, "cboShape0"), ComboBox).SelectedIndex = 0
        CType(Box(frm, "cboMem0"), ComboBox).SelectedIndex = 14
        CType(Box(frm, "chkSize"), CheckBox).Checked = True
        CType(Box(frm, "cboSteelMat0"), ComboBox).SelectedIndex = 0
        CType(Box(frm, "cboSteelMat1"), ComboBox).SelectedIndex = 0
        CType(Box(frm, "cboHogo"), ComboBox).SelectedIndex = 0
        ' frmHogo takes its title in a TextBox and frmHogo0 in a ComboBox. Any other form type
        ' makes the CType cast throw.
        If TypeOf frm Is frmHogo Then CType(frm, frmHogo).txtTitle.Text = title Else CType(frm, frmHogo0).cboTitle.Text = title
    End Sub

    ''' <summary>A shown frmHogo with n confirmed cases titled B1..Bn, span 4k m.</summary>
    Private Shared Function WithCases(n As Integer) As frmHogo
        Dim frm As New frmHogo
        frm.Show()
        ' Case k gets span 4k m: B1 is 4 m, B2 is 8 m (one brace) and B3 is 12 m (five braces).
        ' Later tests rely on those spans and counts. With n = 0 the form comes back shown with no
        ' confirmed case.
        Active(frm)
        For k As Integer = 1 To n
            ' Each pass refills every field with Enter before mnuWrite confirms it, so no value
            ' from the previous case carries over.
            Enter(frm, "B" & k, CStr(4 * k))
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmHogo0
        ' Last() takes the update window opened most recently and throws when none is open. An
        ' action that should have opened the window therefore fails here.
        Dim u = Application.OpenForms.OfType(Of frmHogo0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub EvenBracingCountsTheBraces()
        ' The first result comes from btnCalc, the second from mnuCalc and the third from btnCalc
        ' again, so both entry points recalculate. For 8 m: (175.1 − 170)/20 = 0.26, Int gives 0,
        ' plus 1 makes 1.
        OnUi(Sub()
                 Using frm As New frmHogo
                     frm.Show()
                     Enter(frm, "G1", "8")
                     frm.btnCalc.PerformClick()
                     ' λy = 800 / 4.5685 = 175.1 > 170: one brace
                     Assert.Equal("1", Res(frm, 2))
                     Assert.Equal("", Res(frm, 3))
                     ' 12 m: λy = 262.7 needs 5; three given fall short and show red
                     frm.txtDatf10.Text = "12"
                     frm.cboHogo.SelectedIndex = 3
                     frm.mnuCalc.PerformClick()
                     Assert.Equal("5", Res(frm, 2))
                     Assert.Equal(">  3", Res(frm, 3))
                     Assert.Equal(Color.Red, frm.lblResf3.ForeColor)
                     ' 6 m: λy = 131.3, none
                     frm.txtDatf10.Text = "6"
                     frm.cboHogo.SelectedIndex = 0
                     frm.btnCalc.PerformClick()
                     Assert.Equal("0", Res(frm, 2))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' 均等配置 over 20 m: λy = 2000 / 4.5685 = 437.8 needs Int(267.8 / 20) + 1 = 14 braces, more
    ''' than 11: the figure and the print draw all 15 segments.
    ''' </summary>
    <Fact>
    Public Sub EvenBracingOverElevenBracesIsDrawnAndPrinted()
        ' WithCases(0) gives a shown, empty frmHogo. The case is confirmed after the figure check,
        ' so that the print has a case to draw.
        OnUi(Sub()
                 Using frm = WithCases(0)
                     Enter(frm, "G20", "20")
                     frm.btnCalc.PerformClick()
                     Assert.Equal("14", Res(frm, 2))
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Cancel closes the figure. The test expects exactly one message while it
                         ' is open.
                         Active(frm) : ClickLink(frm.LinkShape)     ' the figure opens
                         Assert.Single(answers.Texts)
                     End Using
                     frm.mnuWrite.PerformClick()
                     Dim drawn As Integer = 0
                     ' The handler counts PrintPage events. PreviewPrintController renders the
                     ' pages in memory, so no printer is needed and all 15 segments must fit on
                     ' one page.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         Active(frm) : frm.mnuPrint.PerformClick()
                     End Using
                     Assert.Equal(1, drawn)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub EndBracingShowsTheFullPlasticMoments()
        ' Index 1 of cboMethod switches to 端部に配置 and index 0 of cboHinge puts hinges at both ends.
        OnUi(Sub()
                 Using frm As New frmHogo
                     frm.Show()
                     Enter(frm, "G2", "8")
                     frm.cboMethod.SelectedIndex = 1
                     frm.cboHinge.SelectedIndex = 0              ' hinges at both ends
                     frm.btnCalc.PerformClick()
                     ' My = F·Zx = 235 N/mm² · 1170 cm³ = 274.95 kN·m, ends and centre
                     Assert.Equal("275", Res(frm, 0))
                     Assert.Equal("275", Res(frm, 1))
                     Assert.Equal("", Res(frm, 2))
                     ' the figure of the bracing opens
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         Active(frm) : ClickLink(frm.LinkShape)
                         Assert.Single(answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    ''' <summary>The shown case exported to XML (its one Record).</summary>
    Private Shared Function Exported(frm As frmHogo) As Xml.XmlDocument
        ' The export dialog is filled with the temporary path and confirmed. The XML is then
        ' loaded from disk, so the test sees exactly what was written.
        Dim xml = TempFile("one.xml")
        Using answers As New ModalAnswers(Sub(f)
                                              ' Setting the path and pressing OK inside the answer
                                              ' completes the modal export dialog without a user.
                                              CType(f, frmExpXml).txtXmlPath.Text = xml
                                              CType(f, frmExpXml).BtnOK.PerformClick()
                                          End Sub)
            Active(frm) : frm.mnuExpXml.PerformClick()
        End Using
        Dim doc As New Xml.XmlDocument
        doc.Load(xml)
        Return doc
    End Function

    ''' <summary>
    ''' 端部に配置, hinge at the left end only, right end moment 1 kN·m, span 16 m: y = 1.2·Mp 308 =
    ''' 369.6, m = 1.2, slope 370.8/16 = 23.17 per m. The step is min(250·26/40, 65·4.5685)/100 =
    ''' 1.625 m, 37.66 kN·m of moment. From the left the moment at 0, 1.625 and 3.25 m (369.6, 331.9,
    ''' 294.3) stays above My 275 and at 4.875 m (256.6) falls below it: 3 braces at 1.625 m, the
    ''' rest 16 − 4.875 = 11.125 (exported to two places).
    ''' </summary>
    <Fact>
    Public Sub EndBracingWalksTheMomentLinearly()
        ' Index 1 of cboHinge puts the hinge at the left end only, and txtDatf13 gives the
        ' right-end moment of 1 kN·m. mnuWrite confirms the case before export, because the export
        ' reads confirmed cases.
        OnUi(Sub()
                 Using frm As New frmHogo
                     frm.Show()
                     Enter(frm, "G4", "16")
                     frm.cboMethod.SelectedIndex = 1
                     frm.cboHinge.SelectedIndex = 1
                     frm.txtDatf13.Text = "1"
                     frm.mnuWrite.PerformClick()
                     Dim doc = Exported(frm)
                     Assert.Equal("3", doc.GetElementsByTagName("補剛数")(0).InnerText.Trim())
                     ' The four lb values are the three 1.625 m steps and the remaining 11.125 m,
                     ' each written with two decimals: 1.63, 1.63, 1.63, 11.13.
                     Assert.Equal({"1.63", "1.63", "1.63", "11.13"}, doc.GetElementsByTagName("lb").Cast(Of Xml.XmlNode).Select(Function(x) x.InnerText.Trim()).ToArray())
                 End Using
             End Sub)
    End Sub

    ''' <summary>Span 1.5 m under one step of 1.625 m: no brace, one segment of the whole span.</summary>
    <Fact>
    Public Sub EndBracingOnAShortSpanReportsTheWholeSpan()
        ' 1.5 m is shorter than the 1.625 m step, so no brace is placed and the single lb is the
        ' whole span, written as 1.50.
        OnUi(Sub()
                 Using frm As New frmHogo
                     frm.Show()
                     Enter(frm, "G5", "1.5")
                     frm.cboMethod.SelectedIndex = 1
                     frm.cboHinge.SelectedIndex = 0
                     frm.mnuWrite.PerformClick()
                     Dim doc = Exported(frm)
                     Assert.Equal("0", doc.GetElementsByTagName("補剛数")(0).InnerText.Trim())
                     Assert.Equal({"1.50"}, doc.GetElementsByTagName("lb").Cast(Of Xml.XmlNode).Select(Function(x) x.InnerText.Trim()).ToArray())
                 End Using
             End Sub)
    End Sub

    ''' <summary>End steel 4 (490N class) takes the moment factor keisu(1) 1.10 in the calculation.</summary>
    <Fact>
    Public Sub ExportedMomentFactorIsTheOneUsed()
        ' Only the end steel changes from the known beam. The factor read back from 応力割増率 must be
        ' 1.10, not the 1.20 that keisu(0) gives in the shipped table.
        OnUi(Sub()
                 Using frm As New frmHogo
                     frm.Show()
                     Enter(frm, "G6", "8")
                     frm.cboMethod.SelectedIndex = 1
                     frm.cboHinge.SelectedIndex = 0
                     frm.cboSteelMat0.SelectedIndex = 4
                     frm.mnuWrite.PerformClick()
                     Assert.Equal("1.10", Exported(frm).GetElementsByTagName("応力割増率")(0).InnerText.Trim())
                 End Using
             End Sub)
    End Sub

    <Theory>
    <InlineData("", 0, 0, "スパン長")>
    <InlineData("8", 0, -1, "部材を指定")>
    <InlineData("8", 3, 14, "左端のモーメント")>
    Public Sub InputErrorsAreRefused(span As String, hinge As Integer, member As Integer, message As String)
        ' The cases are: an empty span, which shows the span-length message; member -1, which
        ' clears the member by choosing index 0 of cboMem0; and hinge 3 under the end-bracing
        ' method, which asks for the left-end moment.
        OnUi(Sub()
                 Using frm As New frmHogo
                     frm.Show()
                     Enter(frm, "err", span)
                     If member < 0 Then frm.cboMem0.SelectedIndex = 0
                     If hinge > 0 Then
                         frm.cboMethod.SelectedIndex = 1
                         frm.cboHinge.SelectedIndex = hinge
                     End If
                     ' Exactly one message must appear, and it must contain the expected text. The
                     ' empty count afterwards shows that refused input yields no result.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains(message, answers.Texts.Single())
                     End Using
                     Assert.Equal("", Res(frm, 2))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub FactorsRoundTripThroughTheUserTable()
        ' The first form reads the shipped factors: 1.20, 1.10, 170 and 130.
        OnUi(Sub()
                 Using frm As New frmHogo
                     frm.Show()
                     ' the shipped table: 1.20, 1.10, 170, 130
                     Assert.Equal("170", frm.txtSvf12.Text)
                     ' The default link opens frmHogo1. There the limit is set to 180 and the
                     ' dialog is confirmed, which writes the user table.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmHogo1).txtSvf12.Text = "180"))
                         Active(frm) : ClickLink(frm.LinkDefault)
                         Assert.Single(answers.Texts)
                     End Using
                 End Using
                 ' byte 4004: four Integers, the first two in hundredths
                 Dim b = IO.File.ReadAllBytes(sc_usr)
                 ' The block starts at 0-based offset 4003 and holds four Int32 values four bytes
                 ' apart. 1.20 and 1.10 are stored as 120 and 110.
                 Assert.Equal({120, 110, 180, 130}, Enumerable.Range(0, 4).Select(Function(i) BitConverter.ToInt32(b, 4003 + 4 * i)))
                 Using frm As New frmHogo
                     frm.Show()
                     ' A new form rereads the table. With the limit at 180, λy 175.1 at 8 m needs
                     ' no brace.
                     Assert.Equal("180", frm.txtSvf12.Text)
                     Enter(frm, "G3", "8")
                     frm.btnCalc.PerformClick()
                     Assert.Equal("0", Res(frm, 2))             ' 175.1 ≤ 180
                 End Using
                 ' a user table without the block (023's 4000 bytes) gives keisu_def
                 Using fs = IO.File.Open(sc_usr, FileMode.Open)
                     ' Cutting the file to 4000 bytes removes the factor block. The next form must
                     ' then fall back to the defaults, 1.2 and 170.
                     fs.SetLength(4000)
                 End Using
                 Using frm As New frmHogo
                     frm.Show()
                     Assert.Equal("1.2", frm.txtSvf10.Text)
                     Assert.Equal("170", frm.txtSvf12.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OptionsDialogOpens()
        ' In frmMatJis, radFb0 is checked and OK is pressed. Afterwards new_fb must be 0, and the
        ' single message is "オプション: ".
        OnUi(Sub()
                 Using frm As New frmHogo
                     frm.Show()
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmMatJis).radFb0.Checked = True
                                                           CType(f, frmMatJis).btnOk.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuJIS.PerformClick()
                         Assert.Equal("オプション: ", answers.Texts.Single())
                     End Using
                     Assert.Equal(0, new_fb)
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        ' After three confirmed cases the count is 3 and the title box is empty. Button 4 of
        ' ToolBar1 copies the last case back into the inputs: B3, 12 m and the H-400 member.
        OnUi(Sub()
                 Using frm = WithCases(3)
                     Assert.Equal(3, counter)
                     Assert.Equal("3", frm.lblCount.Text)
                     Assert.Equal("", frm.txtTitle.Text)
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("B3", frm.txtTitle.Text)
                     Assert.Equal("12", frm.txtDatf10.Text)
                     Assert.Equal("H- 400 x 200 x 8 x 13", frm.cboMem0.Text)
                     ' frmTitle picks the first title, so mnuCopy2 copies B1.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("B1", frm.txtTitle.Text)
                     ' Selecting index 2 (B3) and moving it up changes the order from B1, B2, B3
                     ' to B1, B3, B2. mnuCopy1 then copies the last case, which is B2, proving the
                     ' new order was kept.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("B2", frm.txtTitle.Text)
                     ' The first case is checked for deletion. BeginInvoke queues the OK click on
                     ' the dialog's message queue instead of running it inside this answer, and
                     ' Yes answers the confirmation that follows.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     ' Button 0 of ToolBar2 confirms B4 and brings the count back to 3. Button 1
                     ' opens the update window.
                     Enter(frm, "B4", "16")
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
                 ' The update window opens on the last case, B3, shown as "3 / 3", and recomputes
                 ' its five braces from the stored 12 m span.
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("B3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     ' 12 m: λ = 1200 / 4.5685 = 262.7, Int((262.7 − 170)/20) + 1 = 5
                     Assert.Equal("5", Res(u, 2))
                     ' Paging goes B3, B2, B1 and back to B2, through the menu and through buttons
                     ' 1 and 2 of ToolBar2.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("B2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("B1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("B2", u.cboTitle.Text)
                     ' OnDropDown is protected, so reflection raises it as opening the list would.
                     ' Selecting index 0 then moves to B1.
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("B1", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored case
                     u.txtDatf10.Text = "20"
                     u.btnCalc.PerformClick()
                     Assert.Equal("14", Res(u, 2))                ' λ = 437.8: Int(267.8/20) + 1
                     ' Going to the next case and back shows 20 again, so the recalculated edit
                     ' was stored with B1. mnuReturn then throws away the unsaved 99 and rereads
                     ' 20.
                     u.mnuNext.PerformClick()
                     u.mnuBefore.PerformClick()
                     Assert.Equal("20", u.txtDatf10.Text)
                     u.txtDatf10.Text = "99"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("20", u.txtDatf10.Text)
                     ' Yes confirms erasing B1. The window moves to the new first case, B2, shown
                     ' as "1 / 2".
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("B2", u.cboTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' The reflected OnMouseWheel raises a wheel notch of +120 on the title
                         ' box. The test expects exactly one message, which Ok answers.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     PressTool(u.ToolBar2, 0)                ' add: back to the main form
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTripThroughTheUpdateWindow()
        OnUi(Sub()
                 ' Two confirmed cases, B1 at 4 m and B2 at 8 m, are saved through mnuName to
                 ' round.S10.
                 Dim file = TempFile("round.S10")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     ' The file is 5 header bytes plus 2 × 465 = 935 bytes. The header holds an
                     ' Int16 count of 2 at offset 0, an Int16 2710 at offset 2, and the flag byte
                     ' 11 at offset 4.
                     Dim b = IO.File.ReadAllBytes(file)
                     ' count, data_id 2700 + job 10, flag new_jis + 10·unit_si, then the 465-byte records (002 PHogo)
                     Assert.Equal(5 + 2 * 465, b.Length)
                     Assert.Equal(2S, BitConverter.ToInt16(b, 0))
                     Assert.Equal(2710S, BitConverter.ToInt16(b, 2))
                     Assert.Equal(11, CInt(b(4)))
                     ' Yes confirms the new file, which drops both cases. Opening round.S10 with
                     ' button 0 of ToolBar1 then leads to the update window on B2, with its 8 m
                     ' span and one brace.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Dim u = Update0()
                     Assert.Equal(2, counter)
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("8", u.txtDatf10.Text)
                     Assert.Equal("H- 400 x 200 x 8 x 13", u.cboMem0.Text)
                     Assert.Equal("1", Res(u, 2))
                     ' the update window edits and saves the file it came from
                     u.txtDatf10.Text = "12"
                     u.btnCalc.PerformClick()
                     ' The file is deleted before saving over it, so the reopened 12 m can only
                     ' come from the update window's own save.
                     IO.File.Delete(file)
                     PressTool(u.ToolBar1, 1)                ' 上書き保存 of the update window
                     Assert.Equal(0, t_count)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         u.mnuOpen.PerformClick()
                     End Using
                     Assert.Equal("12", Update0().txtDatf10.Text)
                     ' the older layout (048's converter: 2610) over the same file reads back as well
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file), ModalAnswers.Yes)
                         u.mnuNameOld.PerformClick()
                     End Using
                     Assert.Equal(2610S, BitConverter.ToInt16(IO.File.ReadAllBytes(file), 2))
                     counter = 0
                     Assert.True(read_data(file, 0) > 0)
                     Assert.Equal(2, counter)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 ' Any archive left by an earlier run is deleted first, so the save starts from a
                 ' fresh file.
                 Dim zip = TempFile("hogo.zip")
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           CType(f, frmWriteZip).TextBox1.Text = "hogo"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' A zip keeps entry names uncompressed, so the archive's bytes read as ASCII
                     ' must contain hogo.S10.
                     Assert.Contains("hogo.S10", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' After mnuNew clears the cases, frmReadZip is confirmed with its defaults.
                     ' Both cases come back, and the update window shows the last one, B2.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("B2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("hogo.xml"), htm = TempFile("hogo.htm")
                 Using frm = WithCases(2)
                     ' The HTML option is checked and given its own path, together with chkXsl, so
                     ' one export writes both files.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.chkHtm.Checked = True
                                                           x.chkXsl.Checked = True
                                                           x.txtHtmPath.Text = htm
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Contains("B2", IO.File.ReadAllText(htm))
                     ' Yes confirms dropping the current cases, then the XML path is given. The
                     ' import must restore two cases.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("8", u.txtDatf10.Text)
                     Assert.Equal("H- 400 x 200 x 8 x 13", u.cboMem0.Text)
                     ' Recalculating the imported B2, with its 8 m span and H-400 member, gives
                     ' one brace again, the same as before export.
                     u.btnCalc.PerformClick()                ' the imported case computes as before
                     Assert.Equal("1", Res(u, 2))
                 End Using
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     ' Exported writes both cases to one.xml. BreakAfterRecords then damages that
                     ' file before it is imported.
                     Exported(frm)
                     Dim xml = TempFile("one.xml")
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         ' The last message says no readable data was found. The count of 2 and
                         ' the title of case 2 show that the cases from before the import are
                         ' intact.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("B2", get_title(2))
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 ' No answers the prompt to open the PDF, so the file is only written. It is then
                 ' checked on disk for the %PDF header and for text holding the title and the
                 ' case.
                 Dim pdf = TempFile("hogo.pdf")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 Dim text = PdfText(pdf)
                 Assert.Contains("B2", text)
                 Assert.Contains("保有耐力横補剛", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintStyleAndPrint()
        OnUi(Sub()
                 ' Button 3 of ToolBar1 shows the print preview. Previewed closes it, and the
                 ' single message is "印刷プレビュー: ".
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     ' The first case is unchecked before the preview, so onoff(1) must be 0 and
                     ' onoff(2) must stay 1.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Previewed)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     ' The pages are counted through PreviewPrintController. After mnuPrint,
                     ' pr_data_count must be 0.
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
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
    Public Sub SelectedCasesFillingThePageGiveNoBlankPage()
        OnUi(Sub()
                 ' One case is printed first, then pages is reset. The loop adds cases B2 to
                 ' B(per+1), making per + 1 in all.
                 Using frm = WithCases(1)
                     Dim pages As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     ' a page holds pr_xn columns of pr_yn cases: fill one, then one case more
                     Dim per As Integer = pr_xn * pr_yn
                     For k As Integer = 2 To per + 1
                         Enter(frm, "B" & k, "8")
                         frm.mnuWrite.PerformClick()
                     Next
                     pages = 0
                     ' Unchecking index per drops the last case, leaving exactly per selected
                     ' cases. These fill one page, so exactly one page must print, with no blank
                     ' page after it.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmPrnData).lstTitle.SetItemChecked(per, False)
                                                           CType(f, frmPrnData).btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     Assert.Equal(1, pages)
                 End Using
             End Sub)
    End Sub

    ' ---- start, help and end -------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStaysInForce()
        OnUi(Sub()
                 ' get_user_info must return False under the tests and show exactly one message
                 ' containing 起動情報に誤りがあります.
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     Assert.False(get_user_info())
                     Assert.Contains("起動情報に誤りがあります", answers.Texts.Single())
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpWithoutItsFileAndEndAsks()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' With no help file present, the two help items open nothing and raise no
                     ' message.
                     frm.mnuContents.PerformClick()          ' no help file here: nothing opens
                     frm.mnuSearch.PerformClick()
                     ' Cancel answers the prompt about ending without saving, so the form must
                     ' stay visible.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub
End Class
