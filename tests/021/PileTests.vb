''' <summary>
''' 場所打ち杭の設計 (R04): each job through frmPile / frmPile0 and the rules they rest on. The
''' known pile is φ1000 at head and toe, NL 2000, NE 500, head ME 100 kN·m, head VE 500 kN, Fc 21,
''' cover 100, main bars D22 and hoops D10 (the defaults of pile_init).
''' </summary>
Public Class PileTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for every fact, so RcFamily.Start runs on the UI
    ''' thread before each test.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Fills the known pile: head diameter 1000 and toe diameter 1000, NL 2000, NE 500, head ME 100
    ''' and VE 500, plus the given title. Fc, cover, bar choices and bar counts stay as the form
    ''' already holds them. Tests that need other values overwrite individual boxes after calling
    ''' this.
    ''' </summary>
    Private Shared Sub Enter(frm As frmPile, title As String)
        frm.txtDatf0.Text = "1000"
        frm.txtDatf7.Text = "1000"
        frm.txtDatf1.Text = "2000"
        frm.txtDatf2.Text = "500"
        frm.txtDatf3.Text = "100"
        frm.txtDatf4.Text = "500"
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>A shown frmPile with n confirmed piles titled P1..Pn, each designed (算定).</summary>
    Private Shared Function WithCases(n As Integer) As frmPile
        ' With n = 0 the result is a shown form with no stored piles. The caller owns the form and
        ' disposes it through Using.
        Dim frm As New frmPile
        frm.Show()
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, "P" & i)
            ' 算定 runs before the write, so each stored pile carries designed bars. The write then
            ' clears the title and loads, which is why Enter is called again on every pass.
            frm.btnCalc1.PerformClick()
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmPile0
        ' Takes the most recently opened frmPile0. Last throws on an empty sequence, so this is
        ' called only after an action that opens the update window.
        Dim u = Application.OpenForms.OfType(Of frmPile0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub DesignSizesTheBarsAndChecksTheShear()
        ' btnCalc1 (算定) chooses the bar count itself. The next test uses btnCalc0 (検定) instead,
        ' which keeps the count that was entered.
        OnUi(Sub()
                 Using frm As New frmPile
                     frm.Show()
                     Enter(frm, "known")
                     frm.btnCalc1.PerformClick()               ' 算定
                     ' NS = NL ± NE = 2500 and 1500
                     Assert.Equal("2500", frm.lblResf0.Text)
                     Assert.Equal("1500", frm.lblResf2.Text)
                     ' a light moment: the least pg 0.4 %: 0.004 · 7854 cm² / 3.87 (D22) = 8.1 → 9
                     ' bars, pg = 9 · 3.87 / 7854 = 0.44 %
                     Assert.Equal(9D, frm.txtDati0.Value)
                     ' Trim makes the comparison ignore any spaces that the label formatting
                     ' leaves around the number.
                     Assert.Equal("0.44", frm.lblResf14.Text.Trim())
                     ' Black means pg meets the 0.4 % minimum. The next test shows the same label
                     ' turning red when pg falls below it.
                     Assert.Equal(Color.Black, frm.lblResf14.ForeColor)
                     ' τ = 4/3 · V / A = 4/3 · 500e3 / 785398 = 0.85 N/mm²
                     Assert.Equal("0.85", frm.lblResf8.Text.Trim())
                     ' the moment check of the designed bars passes
                     Assert.True(CSng(frm.lblResf4.Text) < 1)
                     Assert.Equal(Color.Black, frm.lblResf4.ForeColor)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub CheckMarksWhatFails()
        OnUi(Sub()
                 Using frm As New frmPile
                     frm.Show()
                     Enter(frm, "weak")
                     ' 9 bars is the count that 算定 chose for ME 100. With ME raised to 5000, the
                     ' same count must fail the moment check.
                     frm.txtDati0.Value = 9
                     frm.txtDatf3.Text = "5000"                  ' ME far beyond 9-D22
                     frm.btnCalc0.PerformClick()               ' 検定 keeps the bars given
                     Assert.Equal(9D, frm.txtDati0.Value)
                     Assert.Equal(Color.Red, frm.lblResf4.ForeColor)
                     ' fewer bars than pg 0.4 % are marked
                     frm.txtDati0.Value = 6
                     frm.txtDatf3.Text = "100"
                     frm.btnCalc0.PerformClick()
                     Assert.Equal(Color.Red, frm.lblResf14.ForeColor)
                     ' the diameter is refused under 100 mm
                     frm.txtDatf0.Text = "50"
                     ' ModalAnswers supplies OK to the dialog that appears and records its text.
                     ' Single() asserts that exactly one message was shown.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuCalc0.PerformClick()
                         Assert.Contains("径が100mm以下", answers.Texts.Single())
                     End Using
                     ' When the refusal happens, the NS result stays empty, so no calculation
                     ' result is written.
                     Assert.Equal("", frm.lblResf0.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub RequiredBarsAreShown()
        OnUi(Sub()
                 Using frm As New frmPile
                     frm.Show()
                     Enter(frm, "detail")
                     ' The detail link opens a modal whose text begins with the required-bar
                     ' heading. Cancel closes it without any further effect asserted.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         Active(frm) : ClickLink(frm.LinkShowDetail)
                         Assert.StartsWith("必要配筋の表示", answers.Texts.Single())
                     End Using
                     ' an empty toe diameter takes the head's when the box is left
                     frm.txtDatf7.Text = ""
                     ' Control.OnLostFocus is protected, so reflection calls it to raise LostFocus
                     ' on the head diameter box without moving real focus. The handler copies 1000
                     ' into the toe box that was left empty.
                     GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.txtDatf0, {EventArgs.Empty})
                     Assert.Equal("1000", frm.txtDatf7.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- records -----------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     ' counter is the stored pile count, and lblCount shows the same number
                     ' further on. Three writes give 3.
                     Assert.Equal(3, counter)
                     ' After a write, the title and loads are cleared but the diameter is kept for
                     ' the next pile.
                     Assert.Equal("", frm.txtTitle.Text)
                     Assert.Equal("", frm.txtDatf1.Text)         ' the loads are cleared
                     Assert.Equal("1000", frm.txtDatf0.Text)
                     ' Button 4 of ToolBar1 reads the last stored pile back into the inputs, so P3
                     ' and its NL of 2000 reappear.
                     PressTool(frm.ToolBar1, 4)              ' copy the last pile
                     Assert.Equal("P3", frm.txtTitle.Text)
                     Assert.Equal("2000", frm.txtDatf1.Text)
                     ' mnuCopy2 lets the user pick a pile by title. Choosing the first entry, P1,
                     ' copies it into the inputs.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("P1", frm.txtTitle.Text)
                     ' Selecting the third title (P3) and moving it up gives the order P1, P3, P2.
                     ' mnuCopy1, which copies the last pile, therefore yields P2.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("P2", frm.txtTitle.Text)
                     ' The first pile is checked and OK is posted with BeginInvoke, so it runs
                     ' once the dialog is shown and pumping messages. The following Yes answers
                     ' the delete confirmation, leaving 2 piles.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     ' 確定 on ToolBar2 writes P4, taking the count back to 3. The next button opens
                     ' the update window.
                     Enter(frm, "P4")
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
                     ' The update window opens on the last pile, P3, at "3 / 3", with its results
                     ' already calculated (NS = 2000 + 500 = 2500).
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("P3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     Assert.Equal("2500", u.lblResf0.Text)
                     ' mnuBefore and ToolBar2 button 1 both step back by one pile and button 2
                     ' steps forward. Setting index 2 in the title box jumps to P3.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("P2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("P1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("P2", u.cboTitle.Text)
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("P3", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored pile
                     u.txtDatf1.Text = "3000"
                     u.btnCalc0.PerformClick()
                     Assert.Equal("3500", u.lblResf0.Text)
                     ' 元に戻す rereads the stored pile. It therefore shows 3000 from the check just
                     ' made and drops the unconfirmed 1.
                     u.txtDatf1.Text = "1"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("3000", u.txtDatf1.Text)
                     ' Under the same moment, 算定 here picks the same 9 bars as in the new-pile
                     ' window.
                     u.btnCalc1.PerformClick()               ' 算定 in the update window
                     Assert.Equal(9D, u.txtDati0.Value)
                     ' Yes confirms erasing the shown P3, leaving P1 and P2 at "2 / 2".
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal("2 / 2", u.lblCount.Text)
                     ' Selecting the second title (P2) and moving it up orders the piles P2, P1.
                     ' The window then shows P1.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           s.lstTitle.SelectedIndex = 1
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(u) : u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal("P1", u.cboTitle.Text)
                     ' The first checked pile is deleted after the Yes confirmation, as in the
                     ' new-pile window, so one pile remains.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(u) : u.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal("1 / 1", u.lblCount.Text)
                     ' The add button returns to the new-pile window. mnuClose then hides the
                     ' update window, which the Visible check confirms.
                     PressTool(u.ToolBar2, 0)                ' add: back to the new-pile window
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ''' <summary>Erasing the only pile, then writing a new one: the update window opens on the new pile.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyPileShowsTheNewOne()
        ' Erasing the only pile leaves the count at 0. The next written pile, P9 with NL 2850,
        ' must be what the reopened update window shows, not anything left over from the erased
        ' pile.
        OnUi(Sub()
                 Using frm = WithCases(1)
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     Enter(frm, "P9")
                     frm.txtDatf1.Text = "2850"
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("P9", Update0().cboTitle.Text)
                     Assert.Equal("2850", Update0().txtDatf1.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>P3 shown, P1 then P3 picked with the keys (no list opened): P3 keeps its title.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' Setting SelectedIndex in code changes the pile without opening the
                     ' drop-down list. Moving from P3 to P1 and back to P3 must leave P3's title
                     ' as P3, not overwritten by P1's.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("P3", u.cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveOpenAndOldFormat()
        ' InWork gives a path in the work folder. The save-as dialog is answered with that name.
        OnUi(Sub()
                 Dim file = InWork("piles.R04")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim head = IO.File.ReadAllBytes(file)
                     ' Two piles give 2 + 2 + 1 + 442 = 447 bytes, and each additional pile adds
                     ' 221.
                     Assert.Equal(2 + 2 + 1 + 2 * 221, head.Length)    ' DATA_BYTE 221 a pile
                     Assert.Equal(1904, BitConverter.ToInt16(head, 2))  ' data_id_r3 of job 4
                     ' Yes confirms clearing all piles, so the reopened file is the only source of
                     ' the two piles counted next.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' Button 0 of ToolBar1 opens the file. The update window then shows the last
                     ' pile with its stored NL.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         PressTool(frm.ToolBar1, 0)
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("P2", Update0().cboTitle.Text)
                     Assert.Equal("2000", Update0().txtDatf1.Text)
                     ' The file is deleted and then overwrite-saved without a dialog. The file
                     ' reappearing shows that the form kept the path from the open.
                     IO.File.Delete(file)
                     PressTool(frm.ToolBar1, 1)              ' 上書き保存
                     Assert.True(IO.File.Exists(file))
                     ' mnuNameOld writes the older format, which puts VERSION_ID at offset 2
                     ' instead of the value checked above.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("old.R04")))
                         frm.mnuNameOld.PerformClick()
                     End Using
                     Assert.Equal(VERSION_ID, BitConverter.ToInt16(IO.File.ReadAllBytes(InWork("old.R04")), 2))
                     ' mnuCopy1 copies the last stored pile, so P2 appearing shows the piles are
                     ' still readable after the old-format save.
                     frm.mnuCopy1.PerformClick()             ' the work file is whole again
                     Assert.Equal("P2", frm.txtTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = InWork("piles.zip")
                 ' A zip left by an earlier run is removed, so the contents check sees only this
                 ' run's archive.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     ' The answers give the archive path and the entry name. Zip headers store
                     ' entry names as plain bytes, so an ASCII scan finds piles.R04.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), ZipEntry("piles"))
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     Assert.Contains("piles.R04", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' After the path is answered, OK in frmReadZip accepts the entry it offers,
                     ' restoring both piles.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("P2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = InWork("piles.xml"), htm = InWork("piles.htm")
                 Using frm = WithCases(2)
                     ' ExportTo answers the XML and HTML save dialogs. Assert.Single checks that
                     ' one message follows the export.
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         Active(frm) : frm.mnuExpXml.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' Each pile becomes one Record element, and the HTML carries the pile titles.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Contains("P2", IO.File.ReadAllText(htm))
                     ' Yes confirms the import before the file name is given. The imported P2 must
                     ' recalculate to the same NS of 2500 as the original pile.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("P2", u.cboTitle.Text)
                     Assert.Equal("1000", u.txtDatf0.Text)
                     u.btnCalc0.PerformClick()
                     Assert.Equal("2500", u.lblResf0.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two piles stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsThePiles()
        OnUi(Sub()
                 Dim xml = InWork("broken.xml"), htm = InWork("broken.htm")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     ' BreakAfterRecords damages the file inside its second Record. The message
                     ' checked is the last one recorded, because the Yes confirmation comes first.
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     ' get_title(2) reads the stored title directly, showing that the earlier
                     ' piles were not replaced.
                     Assert.Equal("P2", get_title(2))
                 End Using
             End Sub)
    End Sub

    ' 泥水 (con_mat 1) at Fc 24 (con_use 240): fs = 1.5 min(240 / 45, (4.9 + 2.4) / 1.5) = 7.30 kgf/cm²
    ' → 0.73; without it 1.5 min(240 / 40, 7.3 x 3 / 4) = 8.21 → 0.82. Qa at the head: square side
    ' √(π 120² / 4) = 106.35 cm, dt = 10 + 0.1 (14 + 28 / 2) = 12.8, pw = 2 x 1.27 / (10.635 x 100) =
    ' 0.00239; 0.001 x 106.35 x 93.55 x 0.875 x (7.30 + 0.5 x 2950 x 0.00039) = 68.5 tf → 685 kN.
    <Fact>
    Public Sub XmlRoundTripKeepsTheSlurry()
        OnUi(Sub()
                 Dim xml = InWork("slurry.xml"), htm = InWork("slurry.htm")
                 ' WithCases(0) gives a shown form with no piles, so the slurry pile is the only
                 ' one written, exported and imported.
                 Using frm = WithCases(0)
                     Enter(frm, "杭A")
                     frm.txtDatf0.Text = "1200" : frm.txtDatf1.Text = "3000" : frm.txtDatf2.Text = "600" : frm.cboFc.Text = "24"
                     frm.cboBar1.SelectedIndex = 5 : frm.cboBar2.SelectedIndex = 1 : frm.chkWater.Checked = True : frm.chkHoop.Checked = True
                     frm.txtDati0.Value = 16 : frm.txtDati3.Value = 16 : frm.txtDati2.Value = 100 : frm.txtDati5.Value = 100
                     frm.btnCalc0.PerformClick()
                     Assert.Equal({"0.73", "685"}, {frm.lblResf10.Text.Trim(), frm.lblResf12.Text.Trim()})
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Dim u = Update0()
                     ' Recalculating the imported pile gives 0.73 again rather than the 0.82 of
                     ' the other case. This shows the slurry setting survives the XML round trip.
                     u.btnCalc0.PerformClick()
                     Assert.Equal("0.73", u.lblResf10.Text.Trim())
                 End Using
             End Sub)
    End Sub

    ' A stored pile read back rebuilds fs in resf(18) from Fc 21 as con_use 210 kgf/cm², as the
    ' calculation does: 泥水 (the default) 1.5 min(210 / 45, (4.9 + 2.1) / 1.5) = 7.0.
    <Fact>
    Public Sub ReadPileRebuildsTheAllowableShearOfItsConcrete()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' The arrays are sized by Dnmax, Snmax and Rnmax as the reader expects.
                     ' pile_ref reads stored pile 1, returns 1, and sets con_use as a side effect.
                     Dim datf(Dnmax) As Single, dati(Snmax) As Integer, resf(Rnmax) As Single, kei_mat(10) As Integer
                     Assert.Equal(1, pile_ref(datf, dati, resf, "", kei_mat, 1))
                     Assert.Equal({1, 210}, {dati(8), CInt(con_use)})
                     ' The last element of resf holds fs, and it is compared to three decimal
                     ' places.
                     Assert.Equal(7.0F, resf(Rnmax), 3)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SeismicStressesOf043Import()
        OnUi(Sub()
                 ' an .R07 as 043 writes it: type 1707, a cast-in-place pile (0 at byte 1058),
                 ' rows of 12 Single from byte 190: φ (cm), ..., head M, toe M (tf·m), ..., Q (tf)
                 Dim r07 = InWork("quake.R07")
                 ' The buffer starts as all zeros, so byte 1058 and every field the test does not
                 ' set stay 0. The type is written at offset 2 and the twelve Singles from offset
                 ' 189, four bytes apart.
                 Dim b(1199) As Byte
                 BitConverter.GetBytes(CShort(1707)).CopyTo(b, 2)
                 Dim row() As Single = {100, 0, 0, 0, 0, 0, 0, 30, 20, 0, 0, 25}
                 For j As Integer = 0 To 11
                     BitConverter.GetBytes(row(j)).CopyTo(b, 189 + 4 * j)
                 Next
                 IO.File.WriteAllBytes(r07, b)
                 Using frm As New frmPile
                     frm.Show()
                     Active(frm)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(r07))
                         frm.mnuImpR07.PerformClick()
                     End Using
                     ' One imported row gives one pile. The checks show φ 100 cm becoming 1000 mm,
                     ' and tf·m and tf values scaled by ten into kN·m and kN (30 to 300, 20 to
                     ' 200, 25 to 250).
                     Assert.Equal(1, counter)
                     Dim u = Update0()
                     Assert.Equal("1000", u.txtDatf0.Text)
                     Assert.Equal("300", u.txtDatf3.Text)    ' head ME 30 tf·m
                     Assert.Equal("200", u.txtDatf5.Text)    ' toe ME
                     Assert.Equal("250", u.txtDatf4.Text)    ' VE
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfPreviewDataPrintPrintAndStyle()
        OnUi(Sub()
                 Dim pdf = InWork("piles.pdf")
                 Using frm = WithCases(2)
                     ' The PDF path is answered first. No declines opening the document, and that
                     ' question is the last text recorded.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                     Dim text = PdfText(pdf)
                     Assert.Contains("P2", text)
                     Assert.Contains("場所打ち杭の設計", text)
                     ' Button 3 of ToolBar1 opens a print preview, whose caption is recorded.
                     ' pr_data_count is still 0 before the data print is used.
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Assert.Equal(0, pr_data_count)
                     ' The first pile is unchecked and a preview is requested from the data-print
                     ' dialog. Cancel then closes whatever asks next.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Dim drawn As Integer = 0
                     ' The handler counts the pages drawn. PreviewPrintController renders them
                     ' into memory instead of sending them to a printer.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' The print-setting menu raises exactly one modal dialog, closed with OK.
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    ' ---- tools and help ----------------------------------------------------------------

    <Fact>
    Public Sub MaterialDialogsOpen()
        OnUi(Sub()
                 Using frm As New frmPile
                     frm.Show()
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Each material dialog is closed with Cancel. The bar-material link must
                         ' open a window whose text starts with 鉄筋材料.
                         Active(frm) : frm.mnuUserMat.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         Active(frm) : ClickLink(frm.LinkBarMat)
                         Assert.StartsWith("鉄筋材料", answers.Texts.Single())
                     End Using
                     ' No answers are prepared for the help items; the test only needs both clicks
                     ' to return.
                     frm.mnuContents.PerformClick()
                     frm.mnuSearch.PerformClick()
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub EndAsksBeforeDroppingUnsavedPiles()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' With an unsaved pile, ending asks first. Cancel keeps the form open, which
                     ' the Visible check confirms.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub
End Class
