''' <summary>
''' ブレース接合部の設計 (S16): each job through frmBrace / frmBrace0 and the rules they rest on.
''' The known joint is a single L-65×65×6 (A 7.527 cm², 400N級: F 235, σu 400) with α 1.2 and three
''' M16 F10T bolts in one row (p 60, be 40, ge 40, hole clearance 2) on a 9 mm gusset welded over
''' L1 200 + L2 150 with s 6.
''' </summary>
Public Class BraceTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so SFamily.Start runs on the UI
    ''' thread through OnUi before every test.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' Puts the scratch files that the tests write and read back under SFamily.Work.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>
    ''' Searches nested containers too, because the second argument of Find is True, and takes the
    ''' first match. If no control has that name, indexing the empty array throws, so a misspelt
    ''' control name fails the test straight away.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' Fills the known joint into either form. txtDati0 to txtDati7 get, in order, the gusset
    ''' thickness, L1, L2, the bolt count, the pitch, the two edge distances and the weld size. Only
    ''' the bolt count varies between calls.
    ''' </summary>
    Private Shared Sub Enter(frm As Form, title As String, Optional bolts As String = "3")
        Dim v() As String = {"9", "200", "150", bolts, "60", "40", "40", "6"}
        For i As Integer = 0 To 7
            Box(frm, "txtDati" & i).Text = v(i)
        Next
        ' Index 0 is the single angle; index 1 is 2L, 2 is the channel and 3 is the double
        ' channel, as other tests use them.
        CType(Box(frm, "cboShape"), ComboBox).SelectedIndex = 0
        CType(Box(frm, "cboMem"), ComboBox).SelectedIndex = 3         ' L-65×65×6
        ' frmBrace keeps its title in a text box and frmBrace0 in a combo box. Any other form type
        ' reaches the Else cast and throws.
        If TypeOf frm Is frmBrace Then CType(frm, frmBrace).txtTitle.Text = title Else CType(frm, frmBrace0).cboTitle.Text = title
    End Sub

    ''' <summary>
    ''' Trimmed so that padding around a label's text does not affect the comparisons. The index
    ''' picks lblResf0, lblResf1 and so on.
    ''' </summary>
    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>A shown frmBrace with n confirmed joints titled J1..Jn (k + 2 bolts).</summary>
    Private Shared Function WithCases(n As Integer) As frmBrace
        ' The form is shown before the work file is removed, and Active is called before any
        ' input, so each joint goes through the form as a user would enter it.
        Dim frm As New frmBrace
        frm.Show()
        ' the work file is named by the second: a test of the same second finds the last one's records
        If IO.File.Exists(FilWrk) Then IO.File.Delete(FilWrk)
        Active(frm)
        For i As Integer = 1 To n
            ' The bolt count is i + 2, so three cases hold 3, 4 and 5 bolts. Later tests rely on
            ' this, for example J2 having 4 bolts.
            Enter(frm, "J" & i, CStr(i + 2))
            ' Enter only sets the inputs. Only this write adds a record and raises counter.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmBrace0
        ' Takes the frmBrace0 that was opened last, so a window opened earlier in the same test
        ' does not hide the current one. Last throws if none is open.
        Dim u = Application.OpenForms.OfType(Of frmBrace0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub CheckOfKnownJointShowsItsResults()
        OnUi(Sub()
                 Using frm As New frmBrace
                     frm.Show()
                     ' the defaults of brace_init: α 1.2, clearance 2, s 6, M16, F10T
                     Assert.Equal("1.2", frm.txtDatf0.Text)
                     Assert.Equal("M16", frm.cboBolt.Text)
                     Assert.Equal("F10T", frm.cboHtb.Text.Trim())
                     Enter(frm, "known")
                     ' btnCalc and mnuCalc both calculate; this test uses the button first and the
                     ' menu for the recalculation.
                     frm.btnCalc.PerformClick()
                     ' αAg·F = 1.2·752.7·235 = 212.3 kN
                     Assert.Equal("1.2Ag・F = 212", Res(frm, 0))
                     ' 3 bolts in a row: Δ = 0.5·65; A1 = 752.7 − 18·6 − 32.5·6 = 449.7, ·400 = 180 kN < 212
                     Assert.Equal("180", Res(frm, 1))
                     ' The comparison label puts the relation and the required strength side by
                     ' side: 180 below 212 reads "<  212" and turns red.
                     Assert.Equal("<  212", Res(frm, 2))
                     Assert.Equal(Color.Red, frm.lblResf2.ForeColor)
                     ' 0.75·3·π·16²/4·1000 = 452 kN
                     Assert.Equal("452", Res(frm, 3))
                     ' 452 is above 212, so the sign flips and the text stays black.
                     Assert.Equal(">  212", Res(frm, 4))
                     Assert.Equal(Color.Black, frm.lblResf4.ForeColor)
                     ' はしあき 3·40·6·400 = 288, 3·40·9·400 = 432 kN
                     Assert.Equal("288", Res(frm, 5))
                     ' Only the two edge-distance results are checked; the labels between them are
                     ' not asserted here.
                     Assert.Equal("432", Res(frm, 7))
                     ' gusset (2·120/√3 − 18)·9·400 = 434 kN; weld 1.4·6·338·400/√3 = 656 kN
                     Assert.Equal("434", Res(frm, 9))
                     Assert.Equal("656", Res(frm, 11))
                     ' the thread in the shear plane: 0.75 of the bolt area, 339 kN
                     frm.chkBolt.Checked = True
                     frm.mnuCalc.PerformClick()
                     Assert.Equal("339", Res(frm, 3))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row breaks one input after the known joint has been entered. The expected message is
    ''' the start of the text the form shows for that input.
    ''' </summary>
    <Theory>
    <InlineData("cboMem", "部材を指定して下さい")>
    <InlineData("txtDati0", "ガセットプレートのサイズ")>
    <InlineData("txtDati3", "ボルト本数")>
    <InlineData("txtDati5", "ボルトのピッチ")>
    <InlineData("txtDatf0", "耐力の安全率")>
    Public Sub MissingInputIsRefused(box As String, message As String)
        OnUi(Sub()
                 Using frm As New frmBrace
                     frm.Show()
                     Enter(frm, "bad")
                     ' The member is reset to the empty first choice. α is set to 0.9 rather than
                     ' emptied, so that this case checks the refusal of a factor below 1. Every
                     ' other box is blanked.
                     If box = "cboMem" Then frm.cboMem.SelectedIndex = 0 Else frm.Controls.Find(box, True)(0).Text = If(box = "txtDatf0", "0.9", "")
                     ' Two Ok answers: one for the refusal after calculating and one for the
                     ' refusal after writing.
                     Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.Ok)
                         frm.mnuCalc.PerformClick()
                         frm.mnuWrite.PerformClick()              ' nothing is confirmed either
                         ' Both actions must refuse; the first text belongs to the calculation.
                         Assert.Equal(2, answers.Texts.Count)
                         Assert.Contains(message, answers.Texts(0))
                     End Using
                     ' The refused calculation leaves the first result label empty.
                     Assert.Equal("", Res(frm, 0))
                 End Using
                 ' Checked after the form is disposed: no record was added by the refused write.
                 Assert.Equal(0, counter)
             End Sub)
    End Sub

    <Fact>
    Public Sub FamiliesListTheirShapesAndAUserAngleCalculates()
        OnUi(Sub()
                 ' one user angle L-90×90×7 (A 12.22 cm²) as 023 registers it: l_pat at byte 7,
                 ' ten Shorts at 1301
                 FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Write)
                 FilePut(1, 1S, 7)
                 FilePut(1, 90S, POS_L_PAT)
                 ' The area 12.22 cm² appears here as 12220. The rest is taken as the registering
                 ' program writes it.
                 For Each v As Short In {90, 7, 0, 12220, -1000, -1000, -1000, -1000, 274}
                     FilePut(1, v)
                 Next
                 FileClose(1)
                 ' The shape lists are built from this file only when read_user_shape loads it.
                 ' Without this call the user angle would not appear in the list.
                 read_user_shape()
                 Dim pdf = TempFile("user.pdf")
                 Using frm As New frmBrace
                     frm.Show()
                     ' The work file is cleared after Show, as in WithCases, so records from an
                     ' earlier run of the same second do not appear.
                     If IO.File.Exists(FilWrk) Then IO.File.Delete(FilWrk)
                     Active(frm)
                     ' 17 angles and the user's, after the empty choice
                     Assert.Equal(19, frm.cboMem.Items.Count)
                     Assert.Equal("90 x 90 x 7", frm.cboMem.Items(18))
                     frm.cboShape.SelectedIndex = 2                ' [: the twelve channels
                     ' 1 empty choice + 12 channels = 13.
                     Assert.Equal(13, frm.cboMem.Items.Count)
                     Assert.StartsWith("75 x 40", CStr(frm.cboMem.Items(1)))
                     frm.cboMem.SelectedIndex = 1
                     ' Switching between the single and double form of the same family keeps the
                     ' list, so the selected index 1 survives.
                     frm.cboShape.SelectedIndex = 3                ' 2[ keeps the list and the choice
                     Assert.Equal(1, frm.cboMem.SelectedIndex)
                     Enter(frm, "user")
                     ' Set after Enter, because Enter puts the member back to index 3.
                     frm.cboMem.SelectedIndex = 18
                     frm.btnCalc.PerformClick()
                     ' αAg·F = 1.2·1222·235 = 344.6; A1 = 1222 − 18·7 − 45·7 = 781, ·400 = 312 kN
                     Assert.Equal("1.2Ag・F = 345", Res(frm, 0))
                     Assert.Equal("312", Res(frm, 1))
                     ' The case is written before printing, so that the PDF is made from a
                     ' confirmed record.
                     frm.mnuWrite.PerformClick()
                     ' The file name answers the save dialog, and No answers the question whether
                     ' to open the PDF.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                     End Using
                 End Using
                 ' The PDF prints the size without the spaces used in the combo box.
                 Assert.Contains("90x90x7", PdfText(pdf))
             End Sub)
    End Sub

    ' ---- records -----------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     ' With three cases written, the bolt box still holds the last joint's 5.
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     Assert.Equal("5", frm.txtDati3.Text)       ' the inputs stay
                     ' Emptied so that the copy below shows it refills the inputs from the record.
                     frm.txtDati3.Text = ""
                     PressTool(frm.ToolBar1, 4)                 ' copy the last joint
                     Assert.Equal("J3", frm.txtTitle.Text)
                     Assert.Equal("5", frm.txtDati3.Text)
                     ' frmTitle lists the titles in record order; choosing index 0 copies J1 into
                     ' the inputs.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("J1", frm.txtTitle.Text)
                     ' Moving the third title (J3) up once gives the order J1, J3, J2. The plain
                     ' copy below then fetches J2 as the last case, which shows that the sort was
                     ' stored.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("J2", frm.txtTitle.Text)
                     ' Ticks J1 for deletion. The OK click is queued with BeginInvoke, so it runs
                     ' from the dialog's own message loop after the callback returns. Yes then
                     ' confirms the deletion.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     ' One of three deleted leaves 2, and lblCount shows the same number.
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     ' 確定 writes the inputs currently in the form (the J2 copy) as a new case, so
                     ' counter goes back to 3.
                     PressTool(frm.ToolBar2, 0)                 ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)                 ' 更新
                     ' 更新 on the toolbar opens the update window, as mnuUpdate does.
                     Assert.True(Update0().Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowBrowsesEditsAndErases()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     ' The update window opens on the last case, J3, at position 3 of 3, with that
                     ' case's member and bolt count.
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("J3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     Assert.Equal("65 x 65 x 6", u.cboMem.Text)
                     Assert.Equal("5", u.txtDati3.Text)
                     u.mnuBefore.PerformClick()
                     Assert.Equal("J2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                   ' before
                     Assert.Equal("J1", u.cboTitle.Text)
                     ' At the first case, "before" is disabled.
                     Assert.False(u.mnuBefore.Enabled)
                     PressTool(u.ToolBar2, 2)                   ' next
                     Assert.Equal("J2", u.cboTitle.Text)
                     ' Moves to J3, so that choosing index 0 in the title combo below is a real
                     ' jump back to J1.
                     u.mnuNext.PerformClick()
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("J1", u.cboTitle.Text)
                     ' an edit is recalculated and kept: 2L doubles Ag, 2·212.3 = 425 kN
                     u.cboShape.SelectedIndex = 1
                     u.btnCalc.PerformClick()
                     Assert.Equal("1.2Ag・F = 425", Res(u, 0))
                     ' Only the title is changed before mnuReturn. Afterwards the stored title J1
                     ' comes back while the recalculated 2L shape stays.
                     u.cboTitle.Text = "edited"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("J1", u.cboTitle.Text)
                     Assert.Equal(1, u.cboShape.SelectedIndex)
                     ' Yes confirms erasing J1. The window then shows J2, now at position 1 of 2.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("J2", u.cboTitle.Text)
                     ' Toolbar button 0 ("add") leaves the update window for the main form.
                     PressTool(u.ToolBar2, 0)                   ' add: back to the main form
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected, so it is called by reflection with a delta
                         ' of 120 (one notch). The wheel on the title combo raises exactly one
                         ' message, which is answered Ok.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     ' mnuClose hides the window; it is no longer visible.
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 ' With one case, erasing it leaves counter at 0. The update window must then pick
                 ' up the case written afterwards, not a stale position.
                 Using frm = WithCases(1)
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     ' Five bolts make the new case easy to tell apart from the erased J1, which
                     ' had 3.
                     Enter(frm, "J9", "5")
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("J9", Update0().cboTitle.Text)
                     Assert.Equal("5", Update0().txtDati3.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveHasChartPrintsLayoutAndOpens()
        OnUi(Sub()
                 Dim file = TempFile("round.S16")
                 Using frm = WithCases(2)
                     ' mnuName is "save as": the answer supplies the file name for the save
                     ' dialog.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     ' count, data_id 2700 + 16, flag, then 231-byte records: title 51, datf(0..9),
                     ' dati(0..19) as Shorts, resf(0..24)
                     Dim b = IO.File.ReadAllBytes(file)
                     ' The header is 5 bytes: the count (Short), data_id (Short) and a 1-byte
                     ' flag. Each record is 51 (title) + 10·4 (datf) + 20·2 (dati) + 25·4 (resf) =
                     ' 231 bytes, so two records take 467 bytes.
                     Assert.Equal(5 + 2 * 231, b.Length)
                     Assert.Equal(2716S, BitConverter.ToInt16(b, 2))
                     ' r = 236 is the first byte of the second record, J2.
                     Dim r = 5 + 231
                     Assert.Equal("J2\", Text.Encoding.ASCII.GetString(b, r, 3))
                     Assert.Equal(1.2F, BitConverter.ToSingle(b, r + 51))                 ' α
                     ' dati(3) lies 3 · 2 = 6 bytes into the Shorts. J2 was written with 2 + 2 = 4
                     ' bolts.
                     Assert.Equal(4S, BitConverter.ToInt16(b, r + 91 + 6))                ' bolts, dati(3)
                     ' dati(9), 18 bytes in, holds the member index 3 chosen by Enter.
                     Assert.Equal(3S, BitConverter.ToInt16(b, r + 91 + 18))               ' member, dati(9)
                     ' resf starts 51 + 40 + 40 = 131 bytes into the record; it is compared to one
                     ' decimal place.
                     Assert.Equal(212.3F, BitConverter.ToSingle(b, r + 131), 1)           ' resf(0)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes agrees to discard the cases, so counter drops to 0 before
                         ' reopening.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Opening the file restores both cases and shows the update window on the
                         ' last one.
                         PressTool(frm.ToolBar1, 0)             ' open
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("J2", Update0().cboTitle.Text)
                     ' The file is deleted first, so its existence afterwards proves that 上書き保存
                     ' rewrote it under the remembered name without asking.
                     IO.File.Delete(file)
                     PressTool(frm.ToolBar1, 1)                 ' 上書き保存
                     Assert.True(IO.File.Exists(file))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("braces.zip")
                 ' Removed first, so the check below cannot pass on an archive left from an
                 ' earlier run.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     ' The file name answers the save dialog, and frmWriteZip takes "braces" as
                     ' the name of the data file inside the archive.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           CType(f, frmWriteZip).TextBox1.Text = "braces"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' Zip headers hold entry names as plain bytes, so the entry name can be found
                     ' in the raw archive.
                     Assert.Contains("braces.S16", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' frmReadZip is accepted as offered, so the single entry is read back.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("J2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("braces.xml"), htm = TempFile("braces.htm")
                 Using frm = WithCases(2)
                     ' The export writes the XML and, with the boxes ticked, an HTML copy as well.
                     ' One Record element per case is expected.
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
                     Assert.Contains("J2", IO.File.ReadAllText(htm))
                     ' Yes agrees to replace the current cases, and the file name answers the open
                     ' dialog.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("J2", u.cboTitle.Text)
                     ' The imported J2 keeps its 4 bolts and its member, so dati survives the
                     ' round trip through XML.
                     Assert.Equal("4", u.txtDati3.Text)
                     Assert.Equal("65 x 65 x 6", u.cboMem.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Exports only the XML, with no HTML copy, for the import tests.
    ''' </summary>
    Private Shared Sub ExportXml(frm As frmBrace, xml As String)
        Using answers As New ModalAnswers(Sub(f)
                                              Dim x = CType(f, frmExpXml)
                                              x.txtXmlPath.Text = xml
                                              x.chkHtm.Checked = False
                                              x.BtnOK.PerformClick()
                                          End Sub)
            Active(frm) : frm.mnuExpXml.PerformClick()
        End Using
    End Sub

    ''' <summary>α goes out as the 安全率 attribute of 必要強度 and comes back from it, not as brace_init's 1.2.</summary>
    <Fact>
    Public Sub XmlImportKeepsTheSafetyFactor()
        OnUi(Sub()
                 Dim xml = TempFile("alpha.xml")
                 ' No cases are written, so A1 is the only record and the import brings back just
                 ' that one.
                 Using frm = WithCases(0)
                     Enter(frm, "A1")
                     ' Set after Enter, which leaves α alone. 1.5 differs from the default 1.2, so
                     ' a reset on import would show.
                     frm.txtDatf0.Text = "1.5"
                     frm.mnuWrite.PerformClick()
                     ExportXml(frm, xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal("1.5", Update0().txtDatf0.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml")
                 Using frm = WithCases(2)
                     ExportXml(frm, xml)
                     ' BreakAfterRecords damages the exported file so that it breaks inside its
                     ' second Record.
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         ' The last message reports that no readable data was found.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     ' Both the count and the stored title of case 2 are unchanged, so a failed
                     ' import leaves the records as they were.
                     Assert.Equal("J2", get_title(2))
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfPreviewDataPrintStyleAndPrint()
        OnUi(Sub()
                 Dim pdf = TempFile("braces.pdf")
                 Using frm = WithCases(2)
                     ' The file name answers the save dialog, and No declines opening the PDF
                     ' afterwards.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                     Dim text = PdfText(pdf)
                     Assert.Contains("J2", text)
                     Assert.Contains("ブレース接合部の設計", text)
                     ' The preview dialog is let to draw once through DoEvents and is then
                     ' cancelled. Its text is the only one recorded.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Application.DoEvents()
                                                           f.DialogResult = DialogResult.Cancel
                                                       End Sub)
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     ' The first case is unticked before preview, and Cancel closes the preview
                     ' that follows.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' After the data print, onoff(1) is expected back at 0.
                     Assert.Equal(0, onoff(1))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Print setup raises a single message, which is answered Ok.
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' PreviewPrintController draws the pages to images, so PrintPage fires
                     ' without a printer.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                     ' An ordinary print leaves pr_data_count at 0; only the data print selects
                     ' cases.
                     Assert.Equal(0, pr_data_count)
                 End Using
             End Sub)
    End Sub

    ' ---- start, help and end -------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStaysInForce()
        OnUi(Sub()
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     ' In the test environment the start check must fail and show a single
                     ' message.
                     Assert.False(get_user_info())
                     Assert.Contains("起動情報に誤りがあります", answers.Texts.Single())
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpWithoutItsFileAndEndAsks()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     frm.mnuContents.PerformClick()             ' no help file here: nothing opens
                     frm.mnuSearch.PerformClick()
                     ' Cancel answers the question about ending without saving, so the form stays
                     ' open.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub

    ' A data print whose selection fills its page exactly, with the case after it left out: one page
    ' (brace_180 breaks at the last selected case, not at counter), no blank page after it.
    <Fact>
    Public Sub DataPrintOfAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 ' The first pass prints one case only to learn the page layout that the print
                 ' sets in pr_xn and pr_yn.
                 Dim perPage As Integer
                 Using frm = WithCases(1)
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     perPage = pr_xn * pr_yn
                 End Using
                 ' With, say, pr_xn 2 and pr_yn 3, perPage is 6. Seven cases are written and index
                 ' 6, the seventh, is unticked, so exactly six cases fill one page.
                 Using frm = WithCases(perPage + 1)
                     Dim pages As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(perPage, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         ' Gui.Active is the same Active helper, qualified by its module.
                         Gui.Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     Assert.Equal(1, pages)
                 End Using
             End Sub)
    End Sub
End Class
