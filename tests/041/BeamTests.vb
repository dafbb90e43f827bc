''' <summary>
''' 041 梁の設計(RC): each job of frmBeam and frmBeam0 through the program's own forms, behind the
''' start check. A known beam: B 400, D 700, ML 100, ME 150 kN·m, QL 120, QE 100 kN, top 4-D22,
''' bottom 2-D22, stirrups 2-D10 @175 (the form's defaults), Fc 21.
''' </summary>
Public Class BeamTests
    Implements IDisposable

    ''' <summary>
    ''' The beam window under test, built and shown again for every test by the constructor; the
    ''' tests drive the program only through its controls, its menus and the dialogs it raises.
    ''' </summary>
    Private frm As frmBeam

    ''' <summary>
    ''' xUnit makes a new instance of the class for each Fact, so each test starts from its own
    ''' RcFamily.Start call and a newly shown frmBeam. Dispose below closes both windows after the
    ''' test.
    ''' </summary>
    Public Sub New()
        OnUi(Sub()
                 ' The start check runs before frmBeam is built, so every test works behind it, as
                 ' the class summary says.
                 RcFamily.Start()
                 frm = New frmBeam
                 frm.Show()
                 Gui.Active(frm)
             End Sub)
    End Sub

    ''' <summary>
    ''' Runs after each test on the UI thread, the same way the constructor does, so the forms are
    ''' torn down on the thread that made them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Sub()
                 ' t_count is not a member of this class, so it outlives the instance; it is set
                 ' back to 0 here so the next test does not inherit it.
                 t_count = 0
                 Using New ModalAnswers()
                     ' Upd is read out of a private field of frm, so it is disposed first, while
                     ' frm is still whole.
                     Upd.Dispose()
                     frm.Dispose()
                 End Using
             End Sub)
    End Sub

    ''' <summary>The update window that frmBeam keeps privately (frmBeam.2.vb).</summary>
    Private ReadOnly Property Upd As frmBeam0
        Get
            ' Reads frmBeam's non-public instance field frmUpdate by reflection. If that field is
            ' renamed or removed, GetField returns Nothing and GetValue throws, so every test that
            ' touches Upd fails at this line.
            Return CType(GetType(frmBeam).GetField("frmUpdate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), frmBeam0)
        End Get
    End Property

    Private Sub EnterBeam(title As String)
        frm.txtTitle.Text = title
        frm.txtDatf0.Text = "400" : frm.txtDatf1.Text = "700"
        frm.txtDatf6.Text = "100" : frm.txtDatf9.Text = "150"
        frm.txtDatf12.Text = "120" : frm.txtDatf14.Text = "100"
    End Sub

    ''' <summary>Enters and confirms (確定) n cases named 大梁1, 大梁2 ...</summary>
    Private Sub WriteCases(n As Integer)
        For i = 1 To n
            EnterBeam("大梁" & i)
            ' ML is set to 100·i, so case 1 has 100 and case 2 has 200. The copy tests tell cases
            ' apart by this value in txtDatf6.
            frm.txtDatf6.Text = CStr(100 * i)
            ' Confirms (確定) the case. Later tests show this adds one to counter and clears the
            ' title box.
            frm.mnuWrite.PerformClick()
        Next
    End Sub

    Private Function Path(name As String) As String
        ' Every file a test writes or reads is kept under RcFamily.Work.
        Return IO.Path.Combine(RcFamily.Work, name)
    End Function

    <Fact>
    Public Sub CheckCalculationShowsStressesAndRatios()
        OnUi(Sub()
                 EnterBeam("大梁1")
                 frm.btnCalc0.PerformClick()
                 ' MS = ML + ME = 250, QS = QL + 1.5·QE = 270 (n of the default 1.5).
                 Assert.Equal("250", frm.lblResf0.Text)
                 Assert.Equal("270", frm.lblResf3.Text)
                 ' ML / (at·ft·j): 4-D22 (15.48 cm²), ft 215, j = 7/8·d, d ≈ 650 → 100 / 189 ≈ 0.53.
                 Assert.Equal("0.53", frm.lblResf6.Text.Trim())
                 ' The same ratio for MS fits 250 / (1548 mm²·345·7/8·650) ≈ 250 / 304 = 0.82.
                 ' This is the ratio the design test below requires to stay at 1 or less.
                 Assert.Equal("0.82", frm.lblResf9.Text.Trim())
             End Sub)
    End Sub

    ''' <summary>
    ''' 2 X-bars, 2 m + 2·100 mm long, with short-term checks off: top 4-D22 (15.48 cm²) in tension, counted
    ''' twice for the unloaded right end: 必要pw = 3096·345/(400·295·2200) = 0.00411, shown as 0.41 (%).
    ''' </summary>
    <Fact>
    Public Sub XBarsWithShortTermChecksOffGiveTheRequiredPw()
        OnUi(Sub()
                 EnterBeam("大梁1")
                 frm.txtDati0.Value = 4 : frm.txtDati2.Value = 2
                 frm.chkTanki.Checked = False
                 ' txtXi is the count of X-bars, txtXf0 their 2 m and txtXf1 the 100 mm added at
                 ' each end. In the summary's sum, 3096 mm² is 2·1548: the top bars counted twice.
                 frm.txtXi.Value = 2 : frm.txtXf0.Text = "2" : frm.txtXf1.Text = "100"
                 frm.btnCalc0.PerformClick()
                 ' 3096·345 / (400·295·2200) = 1068120 / 259600000 = 0.00411, shown as a percent,
                 ' so "0.41".
                 Assert.Equal("0.41", frm.lblResf31.Text.Trim())
             End Sub)
    End Sub

    ''' <summary>
    ''' The 必要配筋の表示 dialog with a given dt of 70 mm keeps dt = 7 cm, and its long-term α at the ends uses
    ''' the end shear QL 120 (the middle has none): d = 0.63 m, α = 4/(100/(120·0.63) + 1) = 1.722.
    ''' </summary>
    <Fact>
    Public Sub RequiredBarsDialogTakesTheGivenDtAndTheEndShear()
        OnUi(Sub()
                 EnterBeam("大梁1")
                 ' With chkDt ticked, the dialog uses the typed dt instead of its own. Here that
                 ' is 70 mm, so d = 700 − 70 = 630 mm.
                 frm.chkDt.Checked = True
                 frm.txtDt0.Text = "70"
                 ' The 必要配筋の表示 dialog is shown and dismissed with Cancel. The asserts read
                 ' Beam.svf2 afterwards, so the values it computed are still held after the dialog
                 ' is closed.
                 Using New ModalAnswers(ModalAnswers.Cancel)
                     Gui.ClickLink(frm.LinkShowDetail)
                 End Using
                 ' 70 mm is stored in cm: 70 / 10 = 7.0, compared to 3 decimals.
                 Assert.Equal(7.0, Beam.svf2(0, 2), 3)
                 ' 120·0.63 = 75.6, 100 / 75.6 = 1.323, and 4 / 2.323 = 1.722. Only the end shear
                 ' QL 120 enters, since the middle has none.
                 Assert.Equal(1.722, Beam.svf2(0, 7), 3)
             End Sub)
    End Sub

    <Fact>
    Public Sub DesignCalculationFindsBarsThatPass()
        OnUi(Sub()
                 EnterBeam("大梁1")
                 ' ME 400 raises MS to 100 + 400 = 500. The four top bars that are enough for MS
                 ' 250 no longer pass, so the design run (btnCalc1) has to add bars.
                 frm.txtDatf9.Text = "400"
                 frm.btnCalc1.PerformClick()
                 Assert.True(frm.txtDati0.Value > 4, "more top bars than 4 for MS 500")
                 ' The design result must end with a ratio of 1 or less in lblResf9.
                 Assert.True(CSng(frm.lblResf9.Text) <= 1.0!)
             End Sub)
    End Sub

    <Fact>
    Public Sub CalculationRefusesAnEmptySection()
        OnUi(Sub()
                 EnterBeam("大梁1")
                 ' An empty B fails the same check as a section of 100 mm or less. The message
                 ' below names that limit, not the empty box.
                 frm.txtDatf0.Text = ""
                 ' One Ok answers the one message box. Single() also fails the test if the
                 ' calculation raises more than one dialog.
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     frm.btnCalc0.PerformClick()
                     Assert.Contains("梁の断面寸法を100mm以下にすることはできません", answers.Texts.Single())
                 End Using
                 ' The result label stays empty, so the refusal stops the calculation before any
                 ' result is written.
                 Assert.Equal("", frm.lblResf0.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub WriteCopyAndTitleCopy()
        OnUi(Sub()
                 WriteCases(2)
                 ' counter is expected to match the number of confirmed cases, and the title box
                 ' is empty again after each write.
                 Assert.Equal(2, counter)
                 Assert.Equal("", frm.txtTitle.Text)
                 ' mnuCopy1 brings back the last written case, here 大梁2 with its ML of 200.
                 frm.mnuCopy1.PerformClick()
                 Assert.Equal("大梁2", frm.txtTitle.Text)
                 ' mnuCopy2 opens frmTitle. Picking entry 0 and pressing OK copies the first case:
                 ' title 大梁1 and ML 100 (100·1 from WriteCases).
                 Using New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                     frm.mnuCopy2.PerformClick()
                 End Using
                 Assert.Equal("大梁1", frm.txtTitle.Text)
                 Assert.Equal("100", frm.txtDatf6.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveNewAndOpenRoundTrip()
        OnUi(Sub()
                 WriteCases(2)
                 Dim file As String = Path("round.R02")
                 Using New ModalAnswers(ModalAnswers.FileName(file))
                     ' Save As (mnuName) writes the two cases to the name given to the file
                     ' dialog.
                     frm.mnuName.PerformClick()
                 End Using
                 Using r As New BinaryReader(IO.File.OpenRead(file))
                     ' The first two Int16 values of the saved file are 2 and 1902. In both save
                     ' tests the first value equals the number of cases written.
                     Assert.Equal(2S, r.ReadInt16())
                     Assert.Equal(1902S, r.ReadInt16())
                 End Using
                 ' No question is answered here: right after a save, mnuNew clears the cases
                 ' without asking. After an XML export only, the later tests must answer Yes.
                 frm.mnuNew.PerformClick()
                 Assert.Equal(0, counter)
                 Using New ModalAnswers(ModalAnswers.FileName(file))
                     frm.mnuOpen.PerformClick()
                 End Using
                 Assert.Equal(2, counter)
                 ' Opening a file leaves the update window (Upd) shown.
                 Assert.True(Upd.Visible)
                 frm.mnuCopy1.PerformClick()
                 Assert.Equal("大梁2", frm.txtTitle.Text)
                 ' The second case comes back with its ML of 200, so the file round trip kept the
                 ' per-case values, not only the count.
                 Assert.Equal("200", frm.txtDatf6.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveInTheOldFormat()
        OnUi(Sub()
                 WriteCases(1)
                 Dim old As String = Path("old.R02")
                 Using New ModalAnswers(ModalAnswers.FileName(old))
                     ' mnuNameOld writes the other format. With one case, its first two Int16
                     ' values are 1 and 1610, not the 2 and 1902 of the save above.
                     frm.mnuNameOld.PerformClick()
                 End Using
                 Using r As New BinaryReader(IO.File.OpenRead(old))
                     Assert.Equal(1S, r.ReadInt16())
                     Assert.Equal(1610S, r.ReadInt16())
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 WriteCases(2)
                 Dim zip As String = Path("cases.zip")
                 ' The first answer gives the zip path to the file dialog. The second fills the
                 ' entry name in frmWriteZip and presses OK, so the dialogs must come in that
                 ' order.
                 Using New ModalAnswers(ModalAnswers.FileName(zip),
                                        ModalAnswers.Then_Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "beams"))
                     frm.mnuSaveZip.PerformClick()
                 End Using
                 Using archive = IO.Compression.ZipFile.OpenRead(zip)
                     ' The typed name "beams" gets the .R02 extension, and the archive holds
                     ' exactly one entry.
                     Assert.Equal("beams.R02", archive.Entries.Single().Name)
                 End Using
                 frm.mnuNew.PerformClick()
                 ' Opening asks for the zip and then for one OK, which picks the single entry.
                 Using New ModalAnswers(ModalAnswers.FileName(zip), ModalAnswers.Ok)
                     frm.mnuOpenZip.PerformClick()
                 End Using
                 Assert.Equal(2, counter)
                 ' After opening from the zip, cur_name is the entry name without its extension.
                 Assert.Equal("beams", cur_name)
             End Sub)
    End Sub

    ''' <summary>
    ''' A zip entry name typed as "planR02" (the extension's letters, no dot) is stored as "planR02.R02".
    ''' </summary>
    <Fact>
    Public Sub ZipEntryNameEndingInTheExtensionLettersGetsTheExtension()
        OnUi(Sub()
                 WriteCases(1)
                 Dim zip As String = Path("plan.zip")
                 Using New ModalAnswers(ModalAnswers.FileName(zip),
                                        ModalAnswers.Then_Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "planR02"))
                     frm.mnuSaveZip.PerformClick()
                 End Using
                 Using archive = IO.Compression.ZipFile.OpenRead(zip)
                     Assert.Equal("planR02.R02", archive.Entries.Single().Name)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlExportWithHtmlAndImport()
        OnUi(Sub()
                 WriteCases(2)
                 Dim xml As String = Path("beams.xml"), htm As String = Path("beams.htm")
                 ' The frmExpXml dialog is filled with both paths and with the HTML and XSL
                 ' options ticked, then confirmed with OK.
                 Using New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                 Dim d = CType(f, frmExpXml)
                                                                 d.txtXmlPath.Text = xml
                                                                 d.chkHtm.Checked = True
                                                                 d.chkXsl.Checked = True
                                                                 d.txtHtmPath.Text = htm
                                                             End Sub))
                     frm.mnuExpXml.PerformClick()
                 End Using
                 Dim doc As New Xml.XmlDocument()
                 doc.Load(xml)
                 ' The root element holds one child per case: 2 children for 2 cases.
                 Assert.Equal(2, doc.DocumentElement.ChildNodes.Count)
                 Assert.Contains("<table", IO.File.ReadAllText(htm))
                 ' The export does not count as a save, so mnuNew asks before dropping the cases
                 ' and must be answered Yes.
                 Using New ModalAnswers(ModalAnswers.Yes)
                     frm.mnuNew.PerformClick()
                 End Using
                 Using New ModalAnswers(ModalAnswers.FileName(xml))
                     ' The import asks only for a file name; no discard question comes, since no
                     ' cases are held after mnuNew.
                     frm.mnuImpXml.PerformClick()
                 End Using
                 Assert.Equal(2, counter)
                 frm.mnuCopy1.PerformClick()
                 Assert.Equal("大梁2", frm.txtTitle.Text)
                 ' The second case comes back with ML 200, so the import restores values in their
                 ' written order.
                 Assert.Equal("200", frm.txtDatf6.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub StressesFromText()
        OnUi(Sub()
                 Dim txt As String = Path("stress.txt")
                 ' Each member: title; ML left/centre/right, ME left, ME right, QE; then QL ...
                 IO.File.WriteAllLines(txt, {"B1", "100,50,90,150,140,80", "110,10,100,70,60",
                                             "B2", "200,60,180,250,240,90", "120,20,110,75,65"})
                 Using New ModalAnswers(ModalAnswers.FileName(txt))
                     ' mnuByText reads the file picked in the file dialog and adds one case per
                     ' member.
                     frm.mnuByText.PerformClick()
                 End Using
                 Assert.Equal(2, counter)
                 frm.mnuCopy1.PerformClick()
                 Assert.Equal("B2", frm.txtTitle.Text)
                 ' The last case, B2, shows 200 in txtDatf6. That is the first number of its
                 ' second line, the left ML.
                 Assert.Equal("200", frm.txtDatf6.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub StressesFromXml()
        OnUi(Sub()
                 Dim xml As String = Path("stress.xml")
                 ' One Member with two Result elements. The test only checks that a single member
                 ' gives a single case, whatever the second Result adds to it.
                 IO.File.WriteAllText(xml,
                     "<?xml version='1.0' encoding='utf-8'?><Model><Member><Name>B1</Name><iNode>1</iNode><jNode>2</jNode><Length>6</Length>" &
                     "<Result><iMy>-100</iMy><cMy>50</cMy><jMy>-90</jMy><iQz>110</iQz><jQz>-100</jQz></Result>" &
                     "<Result><iMy>150</iMy><cMy>0</cMy><jMy>-140</jMy><iQz>-80</iQz><jQz>-80</jQz></Result></Member></Model>")
                 Using New ModalAnswers(ModalAnswers.FileName(xml))
                     frm.mnuByXml.PerformClick()
                 End Using
                 Assert.Equal(1, counter)
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfIsARealFileOfTheCases()
        OnUi(Sub()
                 WriteCases(2)
                 Dim pdf As String = Path("beams.pdf")
                 Using New ModalAnswers(ModalAnswers.FileName(pdf))
                     frm.mnuPdf.PerformClick()
                 End Using
                 ' Only the first 5 bytes are read as ASCII; a PDF file begins with "%PDF-".
                 Dim head As String = Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(pdf).Take(5).ToArray())
                 Assert.Equal("%PDF-", head)
                 ' A file over 2000 bytes is required, so a header-only file does not pass.
                 Assert.True(New FileInfo(pdf).Length > 2000)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewPrintsEveryCase()
        OnUi(Sub()
                 WriteCases(2)
                 Dim pages As Integer = 0
                 ' Pages are counted through the form's own PrintDocument: every page that the
                 ' preview renders raises PrintPage once.
                 AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                 ' ModalAnswers.Previewed answers the preview dialog; the pages are counted while
                 ' the preview renders them.
                 Using New ModalAnswers(ModalAnswers.Previewed)
                     frm.mnuPreview.PerformClick()
                 End Using
                 Assert.True(pages >= 1)
             End Sub)
    End Sub

    <Fact>
    Public Sub TrialStartBlocksPrintAndPdf()
        OnUi(Sub()
                 WriteCases(1)
                 ' bTrial is set after the case is written, so writing still works while printing
                 ' and PDF are refused.
                 bTrial = True
                 ' One Ok for each refusal message. Exactly two texts means each menu showed one
                 ' message and opened no print or file dialog to answer.
                 Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.Ok)
                     frm.mnuPrint.PerformClick()
                     frm.mnuPdf.PerformClick()
                     Assert.Equal(2, answers.Texts.Count)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SortAndDelete()
        OnUi(Sub()
                 WriteCases(3)
                 Using New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                 Dim d = CType(f, frmSort)
                                                                 ' Entry 2 is 大梁3. Two moves up bring it to the top,
                                                                 ' so the order becomes 大梁3, 大梁1, 大梁2.
                                                                 d.lstTitle.SelectedIndex = 2
                                                                 d.btnUp.PerformClick()
                                                                 d.btnUp.PerformClick()
                                                             End Sub))
                     frm.mnuSort.PerformClick()
                 End Using
                 ' In the sorted order, item 1 is 大梁1. It is ticked in frmDelete, and the Yes
                 ' answers the confirmation that follows.
                 Using New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(1, True)), ModalAnswers.Yes)
                     frm.mnuDelete.PerformClick()
                 End Using
                 Assert.Equal(2, counter)
                 frm.mnuCopy1.PerformClick()
                 Assert.Equal("大梁2", frm.txtTitle.Text)
                 ' The cases left are 大梁3 and 大梁2. mnuCopy1 gives the last one, and get_title(1)
                 ' gives the first, so get_title counts from 1.
                 Assert.Equal("大梁3", get_title(1))
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowBrowsesAndChangesCases()
        OnUi(Sub()
                 WriteCases(2)
                 frm.mnuUpdate.PerformClick()
                 Dim upd = Me.Upd
                 Assert.True(upd.Visible)
                 Gui.Active(upd)
                 upd.mnuBefore.PerformClick()
                 Assert.Equal("大梁1", upd.cboTitle.Text)
                 upd.mnuNext.PerformClick()
                 Assert.Equal("大梁2", upd.cboTitle.Text)
                 Using New ModalAnswers(ModalAnswers.Yes)
                     ' Erasing the shown 大梁2 leaves one case, and the window moves to 大梁1.
                     upd.mnuErase.PerformClick()
                 End Using
                 Assert.Equal(1, counter)
                 Assert.Equal("大梁1", upd.cboTitle.Text)
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 WriteCases(3)
                 frm.mnuUpdate.PerformClick()
                 Gui.Active(Upd)
                 ' SelectedIndex is set in code, with no drop-down opened, like picking with the
                 ' arrow keys. Going from index 0 to 2 must show 大梁3.
                 Upd.cboTitle.SelectedIndex = 0
                 Upd.cboTitle.SelectedIndex = 2
                 Assert.Equal("大梁3", Upd.cboTitle.Text)
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 WriteCases(1)
                 frm.mnuUpdate.PerformClick()
                 Gui.Active(Upd)
                 Using New ModalAnswers(ModalAnswers.Yes)
                     Upd.mnuErase.PerformClick()
                 End Using
                 ' After the only case is erased, no case is held.
                 Assert.Equal(0, counter)
                 ' The main form is made active again before typing, because the update window was
                 ' the active one.
                 Gui.Active(frm)
                 EnterBeam("大梁9")
                 frm.mnuWrite.PerformClick()
                 frm.mnuUpdate.PerformClick()
                 Gui.Active(Upd)
                 ' Reopened after the erase, the update window shows the newly written case and
                 ' does not keep the erased one.
                 Assert.Equal("大梁9", Upd.cboTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub UserMaterialIsStoredInTheUserTable()
        OnUi(Sub()
                 ' frmMat2 is filled with 300 in each of the six bar fields and 8 in each of the
                 ' four concrete fields, with chkUse ticked, then confirmed.
                 Using New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                 Dim d = CType(f, frmMat2)
                                                                 For Each t In {d.txtBar0, d.txtBar1, d.txtBar2, d.txtBar3, d.txtBar4, d.txtBar5}
                                                                     t.Text = "300"
                                                                 Next
                                                                 For Each t In {d.txtCon0, d.txtCon1, d.txtCon2, d.txtCon3}
                                                                     t.Text = "8"
                                                                 Next
                                                                 d.chkUse.Checked = True
                                                             End Sub))
                     frm.mnuUserMat.PerformClick()
                 End Using
                 Using r As New BinaryReader(IO.File.OpenRead(rc_usr))
                     ' At this byte position of the user table file, the test expects the Int32 1
                     ' followed by the 300 typed into the bar fields.
                     r.BaseStream.Position = 5817
                     Assert.Equal(1, r.ReadInt32())
                     Assert.Equal(300, r.ReadInt32())
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub BarGradesPerSizeComeBackOnOk()
        OnUi(Sub()
                 Using New ModalAnswers(Sub(f)
                                            ' The dialog is searched through all its controls, and
                                            ' the last ComboBox gets index 3. The dialog is then
                                            ' closed with OK, without going through
                                            ' ModalAnswers.Then_Ok.
                                            Dim combo = ModalAnswers.AllControls(f).OfType(Of ComboBox)().Last()
                                            combo.SelectedIndex = 3
                                            ModalAnswers.Press(f, DialogResult.OK)
                                        End Sub)
                     Gui.Active(frm)
                     Gui.ClickLink(frm.LinkBarMat)
                 End Using
                 ' svi1(10) holds the picked index 3 after OK.
                 Assert.Equal(3, svi1(10))
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintStyleDataPrintAndPrint()
        OnUi(Sub()
                 WriteCases(2)
                 Dim pages As Integer = 0
                 AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                 ' frmPrnStyle's txtDati0 set to 25 is stored, on OK, as LeftMargin under
                 ' KEY_PRINTER in the current user's registry.
                 Using New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmPrnStyle).txtDati0.Value = 25))
                     frm.mnuPrnset.PerformClick()
                 End Using
                 Assert.Equal(25, Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_PRINTER).GetValue("LeftMargin"))
                 ' The data print dialog starts its own preview. ModalAnswers.Previewed then
                 ' answers that preview, so the answers match the order in which the two windows
                 ' open.
                 Using New ModalAnswers(Sub(f) CType(f, frmPrnData).btnPreview.PerformClick(), ModalAnswers.Previewed)
                     frm.mnuDataPrint.PerformClick()
                 End Using
                 Assert.True(pages >= 1)
                 ' The counter is reset so the normal print is checked on its own; mnuPrint needs
                 ' only one Ok.
                 pages = 0
                 Using New ModalAnswers(ModalAnswers.Ok)
                     frm.mnuPrint.PerformClick()
                 End Using
                 Assert.True(pages >= 1)
             End Sub)
    End Sub

    ''' <summary>
    ''' 選択印刷 that ends on a full page: a page holds pr_yn = 3 beams (one column), the first 3 of 4 are
    ''' ticked, so the preview is that one page and no blank page follows the last ticked beam.
    ''' </summary>
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 WriteCases(4)
                 Dim pages As Integer = 0
                 AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                 Using New ModalAnswers(Sub(f)
                                            ' Items 0 to 2 stay ticked and item 3 (大梁4) is
                                            ' unticked before the preview starts.
                                            CType(f, frmPrnData).lstTitle.SetItemChecked(3, False)
                                            CType(f, frmPrnData).btnPreview.PerformClick()
                                        End Sub, ModalAnswers.Previewed)
                     frm.mnuDataPrint.PerformClick()
                 End Using
                 ' 3 beams in one column per page, so the three ticked beams fill exactly one
                 ' page.
                 Assert.Equal({3, 1}, {pr_yn, pr_xn})
                 ' Exactly one page: a blank page after a full last page fails here.
                 Assert.Equal(1, pages)
             End Sub)
    End Sub

    <Fact>
    Public Sub HighStrengthBarIsStoredInTheUserTable()
        OnUi(Sub()
                 Using New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                 Dim d = CType(f, frmMat3)
                                                                 d.txtBarName.Text = "KSS785"
                                                                 For Each t In {d.txtBar0, d.txtBar1, d.txtBar2, d.txtBar3}
                                                                     t.Text = "590"
                                                                 Next
                                                                 ' The two limits use different units: the minimum pw
                                                                 ' is typed as a fraction, the maximum as a percent.
                                                                 d.txtBar4.Text = "0.002" ' 最小pw, a fraction
                                                                 d.txtBar5.Text = "1.2"   ' 最大pw, a percent
                                                                 d.chkHiBar.Checked = True
                                                             End Sub))
                     frm.mnuHiBar.PerformClick()
                 End Using
                 Using r As New BinaryReader(IO.File.OpenRead(rc_usr))
                     ' At this byte position of the user table file, the test expects the Int32 1
                     ' once the high-strength bar is stored.
                     r.BaseStream.Position = 5861
                     Assert.Equal(1, r.ReadInt32())
                 End Using
                 ' hi_bar_name takes the stored name at once, without a restart.
                 Assert.Equal("KSS785", hi_bar_name)
             End Sub)
    End Sub

    <Fact>
    Public Sub SharedModuleReadsANumberBeyondTheIntegerRangeAsZero()
        ' Runs without the UI thread, since no form is involved. The value is outside the Int16
        ' range, and str_to_int returns 0.
        Assert.Equal(0, str_to_int("3000000000"))                       ' beyond ±32767 gives 0
    End Sub

    ''' <summary>
    ''' A name shorter than the one stored before ("KSS785A", then "KH785"): the 50-character name field
    ''' of RC7USR.TBL, read as get_user_info reads it (cut at the first "\"), gives "KH785".
    ''' </summary>
    <Fact>
    Public Sub ShorterHighStrengthBarNameIsStoredWithoutTheOldTail()
        OnUi(Sub()
                 ' The longer name is stored first, then the shorter one over the same field, so
                 ' any leftover characters would follow "KH785".
                 For Each name In {"KSS785A", "KH785"}
                     Using New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                     Dim d = CType(f, frmMat3)
                                                                     d.txtBarName.Text = name
                                                                     For Each t In {d.txtBar0, d.txtBar1, d.txtBar2, d.txtBar3}
                                                                         t.Text = "590"
                                                                     Next
                                                                     d.txtBar4.Text = "0.002" : d.txtBar5.Text = "1.2"
                                                                 End Sub))
                         frm.mnuHiBar.PerformClick()
                     End Using
                 Next
                 ' 5862 − 1 + 4 + 6·4 = 5889. 5861 is the position read as an Int32 in the test
                 ' above; the next 4 + 24 bytes are skipped to reach the 50-byte name field.
                 Dim field As String = Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(rc_usr), 5862 - 1 + 4 + 6 * 4, 50)
                 ' Only the part before the first "\" is compared, the way get_user_info cuts the
                 ' field.
                 Assert.Equal("KH785", field.Split("\"c)(0))
             End Sub)
    End Sub

    ''' <summary>
    ''' 2-高強度 (13φ, 1.27 cm², 785 N/mm², 最小pw 0.002) at the picked 200: pw = 2·127/(400·200) = 0.003175
    ''' less 0.002 as stored; d - dt = 700 - (40 + 13 + 25/2) = 634.5, α = 4/(250/(220·0.6345) + 1) = 1.433:
    ''' short-term QA = 400·0.875·634.5·(1.433·1.05 + 0.5·785·0.001175) = 437 kN, QS/QA = 270/437 = 0.62.
    ''' </summary>
    <Fact>
    Public Sub HighStrengthStirrupsTakeTheStoredMinimumPw()
        OnUi(Sub()
                 Using New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                 Dim d = CType(f, frmMat3)
                                                                 d.txtBarName.Text = "KH785"
                                                                 ' txtBar0 to txtBar5 take 13, 1.27, 295, 785, 0.002
                                                                 ' and 1.2, the numbers the summary's worked example
                                                                 ' uses.
                                                                 d.txtBar0.Text = "13" : d.txtBar1.Text = "1.27" : d.txtBar2.Text = "295"
                                                                 d.txtBar3.Text = "785" : d.txtBar4.Text = "0.002" : d.txtBar5.Text = "1.2"
                                                                 d.chkHiBar.Checked = True
                                                             End Sub))
                     frm.mnuHiBar.PerformClick()
                 End Using
                 EnterBeam("大梁1")
                 ' Index 11 of cboBar2 is the pick that the summary's worked example calls 200.
                 frm.cboBar2.SelectedIndex = 11
                 frm.btnCalc0.PerformClick()
                 ' lblResf18 holds 270 / 437 = 0.62 from the summary's sum. lblResf21 is checked
                 ' as shown, at 0.32.
                 Assert.Equal({"0.62", "0.32"}, {frm.lblResf18.Text.Trim(), frm.lblResf21.Text.Trim()})
             End Sub)
    End Sub

    <Fact>
    Public Sub RequiredBarsChartAndToolbars()
        OnUi(Sub()
                 EnterBeam("大梁1")
                 ' The calculation runs first, so the detail dialog opens on a calculated beam.
                 frm.btnCalc0.PerformClick()
                 Using answers As New ModalAnswers(ModalAnswers.Cancel)
                     Gui.ClickLink(frm.LinkShowDetail)
                     ' Single() requires the link to open exactly one dialog, whose text holds its
                     ' title 必要配筋の表示.
                     Assert.Contains("必要配筋の表示", answers.Texts.Single())
                 End Using
                 ' Tool 0 of ToolBar2 writes the case, since counter goes from 0 to 1.
                 Gui.PressTool(frm.ToolBar2, 0)
                 Assert.Equal(1, counter)
                 ' Tool 4 of ToolBar1 brings back the title that the write cleared, as mnuCopy1
                 ' does.
                 Gui.PressTool(frm.ToolBar1, 4)
                 Assert.Equal("大梁1", frm.txtTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub EndAsksBeforeUnsavedCasesAreLost()
        OnUi(Sub()
                 WriteCases(1)
                 ' The one written case was never saved, so 終了 asks before quitting. Cancel keeps
                 ' the program open.
                 Using answers As New ModalAnswers(ModalAnswers.Cancel)
                     frm.mnuEnd.PerformClick()
                     Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                 End Using
                 Assert.True(frm.Visible)
             End Sub)
    End Sub

    ''' <summary>
    ''' Picking another beam in the update window while the one shown cannot be written (B empty) keeps
    ''' that beam and its edit on screen instead of loading the picked one.
    ''' </summary>
    <Fact>
    Public Sub UpdateWindowKeepsABeamThatCannotBeWritten()
        OnUi(Sub()
                 WriteCases(2)
                 frm.mnuUpdate.PerformClick()
                 Dim upd = Me.Upd
                 Gui.Active(upd)
                 Assert.Equal("大梁2", upd.cboTitle.Text)
                 ' OnDropDown is invoked by reflection, so the combo counts as opened with its
                 ' list. This is the case that the arrow-key test above keeps out.
                 GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(upd.cboTitle, {EventArgs.Empty})
                 ' An empty B means the shown beam cannot be written before moving away.
                 upd.txtDatf0.Text = ""
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     upd.cboTitle.SelectedIndex = 0
                     Assert.Contains("梁の断面寸法を100mm以下にすることはできません", answers.Texts.Single())
                 End Using
                 ' Both the title and the empty B stay: the pick is refused and the beam is not
                 ' reloaded.
                 Assert.Equal("大梁2", upd.cboTitle.Text)
                 Assert.Equal("", upd.txtDatf0.Text)
             End Sub)
    End Sub

    ''' <summary>
    ''' 終了 with unsaved beams, answered "save first" (No) and then cancelling the Save As dialog: the
    ''' program stays open with its beam.
    ''' </summary>
    <Fact>
    Public Sub EndWhoseSaveAsIsCancelledStaysOpen()
        OnUi(Sub()
                 WriteCases(1)
                 ' With no current name or path, the save that 終了 asks for must go through Save
                 ' As.
                 cur_name = "" : cur_path = ""
                 ' No answers the first question with "save first", and Cancel closes the Save As
                 ' dialog. Exactly two texts means nothing else was shown.
                 Using answers As New ModalAnswers(ModalAnswers.No, ModalAnswers.Cancel)
                     frm.mnuEnd.PerformClick()
                     Assert.Equal(2, answers.Texts.Count)
                 End Using
                 ' The form is still neither disposed nor hidden, and the case is kept.
                 Assert.False(frm.IsDisposed)
                 Assert.True(frm.Visible)
                 Assert.Equal(1, counter)
             End Sub)
    End Sub

    ''' <summary>
    ''' A title with XML markup characters, "A&B <1>", is exported to XML and imported back unchanged.
    ''' </summary>
    <Fact>
    Public Sub XmlKeepsATitleWithMarkupCharacters()
        OnUi(Sub()
                 ' The title holds &, < and >, which XML must escape; the import must turn them
                 ' back.
                 EnterBeam("A&B <1>")
                 frm.mnuWrite.PerformClick()
                 Dim xml As String = Path("markup.xml")
                 Using New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                 Dim d = CType(f, frmExpXml)
                                                                 d.txtXmlPath.Text = xml
                                                                 ' The HTML output is left off, so only the XML file
                                                                 ' is written.
                                                                 d.chkHtm.Checked = False
                                                             End Sub))
                     frm.mnuExpXml.PerformClick()
                 End Using
                 Using New ModalAnswers(ModalAnswers.Yes)
                     frm.mnuNew.PerformClick()
                 End Using
                 Assert.Equal(0, counter)
                 Using New ModalAnswers(ModalAnswers.FileName(xml))
                     frm.mnuImpXml.PerformClick()
                 End Using
                 Assert.Equal(1, counter)
                 frm.mnuCopy1.PerformClick()
                 Assert.Equal("A&B <1>", frm.txtTitle.Text)
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 WriteCases(2)
                 Dim xml As String = Path("broken.xml")
                 ' Only the XML path is set; the other options of the export dialog are left as
                 ' they are.
                 Using New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                     frm.mnuExpXml.PerformClick()
                 End Using
                 ' BreakAfterRecords damages the exported file, as the summary describes: it
                 ' breaks inside the second Record.
                 BreakAfterRecords(xml)
                 ' Yes is queued before the file name, so the import asks about the held cases
                 ' before the file dialog opens. The last message tells that there was no readable
                 ' data.
                 Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                     frm.mnuImpXml.PerformClick()
                     Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                 End Using
                 ' Nothing was imported and the held cases are not cleared: both remain, with 大梁2
                 ' still second.
                 Assert.Equal(2, counter)
                 Assert.Equal("大梁2", get_title(2))
             End Sub)
    End Sub
End Class
