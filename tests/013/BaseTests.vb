''' <summary>
''' 連続基礎の設計 (R11): each job through frmBase / frmBase0 and the rules they rest on. The known
''' strip: NL 300 kN over L' = 1.0 m, wall B0 400 with projections B1 = B2 = 800 (B = 2.0 m),
''' D1 = D2 = 500, dt 80, fe 200 kN/m², Fc 21, γ 24, D13 bars; per metre of wall.
''' </summary>
Public Class BaseTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so RcFamily.Start runs on the UI
    ''' thread before every test here.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Enter does not touch txtDatf1, txtDatf8, txtDatf11 or txtDatf12, so values typed there
    ''' earlier stay for the next strip. SaveWritesChartPrintsRecordAndOpens relies on the 100 in
    ''' txtDatf1 carrying into F3.
    ''' </summary>
    Private Shared Sub Enter(frm As frmBase, title As String)
        frm.txtDatf0.Text = "300"
        frm.txtDatf2.Text = "1.0"
        frm.txtDatf3.Text = "400"
        frm.txtDatf4.Text = "800"
        frm.txtDatf5.Text = "800"
        frm.txtDatf6.Text = "500"
        frm.txtDatf7.Text = "500"
        ' fe is the allowable soil pressure that the long-term σ is checked against.
        frm.txtDatf10.Text = "200"
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>A shown frmBase with n confirmed strips titled F1..Fn.</summary>
    Private Shared Function WithCases(n As Integer) As frmBase
        Dim frm As New frmBase
        frm.Show()
        Active(frm)
        ' Each mnuWrite confirms the typed strip and raises counter by one. The form then clears
        ' the title and load but keeps the section, and Enter simply types the whole strip again.
        For i As Integer = 1 To n
            Enter(frm, "F" & i)
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    ''' <summary>
    ''' OpenForms holds every open frmBase0, and Last takes the most recently opened one. Last
    ''' throws if none is open, so callers must have opened the update window first.
    ''' </summary>
    Private Shared Function Update0() As frmBase0
        Dim u = Application.OpenForms.OfType(Of frmBase0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub KnownStripShowsItsResults()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "known")
                     frm.btnCalc.PerformClick()
                     ' W' = 24 · 2.0 · 0.5 = 24 kN/m, ΣW = 324; σ = 324 / 2.0 = 162 under fe 200
                     Assert.Equal("324", frm.lblResf0.Text)
                     ' W' is shown on its own in lblResf1.
                     Assert.Equal("24", frm.lblResf1.Text)
                     Assert.Equal("162", frm.lblResf2.Text)
                     ' lblResf3 shows the same 162 as lblResf2.
                     Assert.Equal("162", frm.lblResf3.Text)
                     ' Black means 162 is within fe 200. ChecksMarkWhatFails turns the same label
                     ' red.
                     Assert.Equal(Color.Black, frm.lblResf2.ForeColor)
                     ' the self weight drops out of the cantilever: q = 300 / 2 = 150, b = 0.8 m:
                     ' Q = 120 kN/m, M = 120 · 0.4 = 48 kN·m/m
                     Assert.Equal("48", frm.lblResf4.Text)
                     Assert.Equal("120", frm.lblResf6.Text)
                     ' at = 48e6 / (195 · 7/8 · 420) = 670 mm²/m; D13 (127): 1000 · 127 / 670 = 190
                     ' → @180 (by 10 mm)
                     Assert.Equal("670", frm.lblResf5.Text)
                     ' 1000 · 127 / 670 = 189.55; stepping down in 10 mm gives the 180.
                     Assert.Equal("D13@180", frm.lblResf9.Text)
                     ' τ = 120e3 / (1000 · 367.5) = 0.33 against fs 0.70
                     Assert.Equal("0.33", frm.lblResf8.Text)
                     ' 367.5 is 7/8 of d = 500 − 80 = 420, the same d used in the at formula.
                     Assert.Equal("0.70", frm.lblResf36.Text)
                     ' bond length 800 − 70 − (500 − 80) = 310; τ = 195 · 13 / (4 · 310) = 2.04 < fa 2.1
                     Assert.Equal("310", frm.lblResf7.Text)
                     ' The label is black because τ 2.04 stays under fa 2.1.
                     Assert.Equal(Color.Black, frm.lblResf7.ForeColor)
                     ' the right side is the same
                     Assert.Equal("48", frm.lblResf12.Text)
                     ' Both projections are 800, so the right side repeats the left side's moment
                     ' and bars.
                     Assert.Equal("D13@180", frm.lblResf17.Text)
                     ' lblResf18 and lblResf35 stay blank while no short-term load or moment is
                     ' given.
                     Assert.Equal("", frm.lblResf18.Text)        ' no short term
                     Assert.Equal("", frm.lblResf35.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SeismicMomentTiltsThePressure()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "seismic")
                     ' txtDatf1 adds 100 to the 300, which gives the short-term W of 400.
                     frm.txtDatf1.Text = "100"
                     frm.txtDatf12.Text = "60"                   ' ME
                     frm.btnCalc.PerformClick()
                     ' short term: W = 400, ΣW = 424, e = 60 / 400 = 150 mm (e/B = 0.075 < 1/6):
                     ' σ = (1 ∓ 0.45) · 200 + 12 = 122 and 302, under 2fe = 400
                     Assert.Equal("424", frm.lblResf18.Text)
                     ' e = 60 / 400 = 0.15 m, shown as 150 mm. The tilt factor is 6e/B = 6 · 0.15
                     ' / 2 = 0.45.
                     Assert.Equal("150", frm.lblResf27.Text)
                     Assert.Equal("60", frm.lblResf28.Text)
                     Assert.Equal("122", frm.lblResf19.Text)
                     ' 1.45 · 200 + 12 = 302, where 12 is W' 24 over B 2.0.
                     Assert.Equal("302", frm.lblResf20.Text)
                     ' The label is black because 302 stays under 2fe = 400.
                     Assert.Equal(Color.Black, frm.lblResf20.ForeColor)
                     Assert.Equal("162", frm.lblResf2.Text)      ' the long term stays even
                     ' moments off: ME is locked and ignored
                     frm.chkHenshin.Checked = False
                     ' Clearing chkHenshin disables the ME box at once, before any calculation.
                     Assert.False(frm.txtDatf12.Enabled)
                     frm.btnCalc.PerformClick()
                     Assert.Equal("212", frm.lblResf19.Text)     ' 424 / 2
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ChecksMarkWhatFails()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "fails")
                     frm.txtDatf10.Text = "150"                  ' fe below σ 162
                     frm.txtDati.Value = 200                     ' wider than the required @180
                     frm.btnCalc.PerformClick()
                     ' σ 162 over fe 150 turns the pressure label red.
                     Assert.Equal(Color.Red, frm.lblResf2.ForeColor)
                     ' The pitch of 200 exceeds the required 180, so the bar label turns red too.
                     Assert.Equal(Color.Red, frm.lblResf9.ForeColor)
                     ' with a hook the bond length loses 3.5 · 13: 310 − 45.5 = 264.5
                     frm.chkHook.Checked = True
                     frm.btnCalc.PerformClick()
                     Assert.Equal("264", frm.lblResf7.Text)        ' 264.5 to the even integer
                     ' ML 400 over NL 300: e = 1.33 m beyond B/2
                     frm.txtDatf11.Text = "400"
                     frm.btnCalc.PerformClick()
                     ' The eccentricity failure is written as text into lblResf35 instead of being
                     ' raised as a message.
                     Assert.Equal("e/l の値が 1/2 を超える", frm.lblResf35.Text)
                     Assert.Equal(Color.Red, frm.lblResf35.ForeColor)
                     ' self weight not computed, and not deducted from the cantilever
                     frm.txtDatf11.Text = ""
                     ' ML is cleared first so this run has no eccentricity. chkWeight1 leaves the
                     ' self weight out.
                     frm.chkWeight1.Checked = True
                     frm.btnCalc.PerformClick()
                     ' ΣW is the bare 300, and W' is left blank.
                     Assert.Equal("300", frm.lblResf0.Text)
                     Assert.Equal("", frm.lblResf1.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub MissingSizesAreRefused()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "no L'")
                     ' With L' cleared, the calculation must stop with a message that names it.
                     frm.txtDatf2.Text = ""
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains("[ L ' ]", answers.Texts.Single())
                     End Using
                     ' No result is shown when the input is refused.
                     Assert.Equal("", frm.lblResf0.Text)
                     Enter(frm, "dt too deep")
                     ' dt 600 is deeper than D1 500, which 確定 refuses.
                     frm.txtDatf8.Text = "600"
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuWrite.PerformClick()             ' 確定 checks first and stores nothing
                         Assert.Contains("[ D1 ] または [ dt ]", answers.Texts.Single())
                     End Using
                     ' counter stays 0, so no strip was stored.
                     Assert.Equal(0, counter)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SketchShowsLegendOrShape()
        OnUi(Sub()
                 Using frm As New frmBase
                     frm.Show()
                     Enter(frm, "sketch")
                     Dim painted As Integer = 0
                     ' The handler counts paint events of the sketch box; each switch of radPic
                     ' must raise at least one more.
                     AddHandler frm.picShape.Paint, Sub(s, e) painted += 1
                     frm.radPic1.Checked = True
                     Assert.True(painted > 0)
                     frm.radPic0.Checked = True
                     Assert.True(painted > 1)
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     ' counter counts stored strips, so three writes give 3.
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     Assert.Equal("", frm.txtDatf0.Text)         ' the load is cleared, the section stays
                     Assert.Equal("800", frm.txtDatf4.Text)
                     ' Toolbar button 4 copies the last stored strip, F3, back into the inputs.
                     PressTool(frm.ToolBar1, 4)              ' copy the last strip
                     Assert.Equal("F3", frm.txtTitle.Text)
                     Assert.Equal("300", frm.txtDatf0.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' frmTitle lists the stored titles, and index 0
                                                           ' picks F1.
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("F1", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           ' Index 2 is F3. Moving it up gives F1, F3, F2,
                                                           ' which the copy-last below proves by returning F2.
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("F2", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           ' OK is posted with BeginInvoke, so it runs after
                                                           ' this callback returns. The confirmation that OK
                                                           ' raises is answered by the second answer, Yes.
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     ' One of three strips is deleted, so counter and lblCount both read 2.
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "F4")
                     ' Toolbar2 button 0 confirms the strip, just as mnuWrite does.
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     ' Toolbar2 button 1 opens the update window.
                     Assert.True(Update0().Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowBrowsesEditsAndErases()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' The update window opens on the last strip, F3, of 3.
                     Assert.Equal("F3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     ' Stored strips keep their results: F3's ΣW of 324 shows without a
                     ' calculation.
                     Assert.Equal("324", u.lblResf0.Text)
                     ' mnuBefore steps back one strip, and toolbar2 buttons 1 and 2 step back and
                     ' forward.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("F2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("F1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("F2", u.cboTitle.Text)
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("F3", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored strip
                     u.txtDatf0.Text = "400"
                     u.btnCalc.PerformClick()
                     ' 400 + 24 = 424.
                     Assert.Equal("424", u.lblResf0.Text)
                     u.txtDatf0.Text = "1"
                     u.mnuReturn.PerformClick()
                     ' mnuReturn rereads the stored strip and brings back 400, not 1, so btnCalc
                     ' stored the edit.
                     Assert.Equal("400", u.txtDatf0.Text)
                     u.chkHenshin.Checked = False
                     ' In this window, turning chkHenshin off disables ML (txtDatf11).
                     Assert.False(u.txtDatf11.Enabled)
                     u.radPic1.Checked = True
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' mnuErase removes the strip on screen after a Yes, leaving 2.
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal("2 / 2", u.lblCount.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           s.lstTitle.SelectedIndex = 1
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(u) : u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal("F1", u.cboTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(u) : u.mnuDelete.PerformClick()
                     End Using
                     ' Deleting one of the two remaining strips leaves 1 / 1.
                     Assert.Equal("1 / 1", u.lblCount.Text)
                     PressTool(u.ToolBar2, 0)                ' add: back to the new-strip window
                     u.mnuClose.PerformClick()
                     ' mnuClose hides the window; the test checks only that it is no longer
                     ' visible.
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveWritesChartPrintsRecordAndOpens()
        OnUi(Sub()
                 Dim file = InWork("round.R11")
                 Using frm = WithCases(2)
                     ' Enter does not reset txtDatf1, so F3 below also gets 100. The hook set here
                     ' is stored with F3.
                     frm.txtDatf1.Text = "100"
                     frm.chkHook.Checked = True
                     Enter(frm, "F3")
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     ' The header is 2 + 2 + 1 = 5 bytes, followed by one 297-byte record per
                     ' strip: 5 + 891 = 896.
                     Assert.Equal(2 + 2 + 1 + 3 * 297, b.Length)        ' DATA_BYTE 297 a strip
                     Assert.Equal(1911, BitConverter.ToInt16(b, 2))      ' data_id_r3 of job 11
                     ' the third record as Chart Print's reader takes it: title 51, datf(0..14),
                     ' resf(2, 18), resi(2, 2), dati1, ls, kei_mat(11), two packed switches
                     Dim r = 5 + 2 * 297
                     ' r = 5 + 594 = 599 is the start of F3. The 51-byte title comes first, so
                     ' datf(0) = 300 sits at 650 and datf(1) = 100 at 654.
                     Assert.Equal(300.0F, BitConverter.ToSingle(b, r + 51))
                     Assert.Equal(100.0F, BitConverter.ToSingle(b, r + 51 + 4))
                     ' The shorts begin after 51 title bytes, 15 four-byte datf values (60) and 36
                     ' four-byte values (144): r + 255 = 854.
                     Dim shorts = r + 51 + 15 * 4 + 36 * 4
                     ' resi(0, 0) holds the chosen pitch of 180.
                     Assert.Equal(180S, BitConverter.ToInt16(b, shorts))         ' resi(0, 0)
                     Assert.Equal(1S, BitConverter.ToInt16(b, shorts + 14))      ' ls(1)
                     Assert.Equal(112S, BitConverter.ToInt16(b, shorts + 38))    ' D13 (2), calculated (1), bond checked (1)
                     Assert.Equal(11S, BitConverter.ToInt16(b, shorts + 40))     ' moments on, hook
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' mnuNew asks because the strips are unsaved, and Yes clears them,
                         ' leaving counter at 0.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Opening reads all three records back.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(3, counter)
                     ' After the open, the update window shows the last strip, F3, with the hook
                     ' it was saved with.
                     Assert.Equal("F3", Update0().cboTitle.Text)
                     Assert.True(Update0().chkHook.Checked)
                     IO.File.Delete(file)
                     ' Button 1 saves over the file just opened without a dialog, so the deleted
                     ' file comes back.
                     PressTool(frm.ToolBar1, 1)              ' 上書き保存
                     Assert.True(IO.File.Exists(file))
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("old.R11")))
                         frm.mnuNameOld.PerformClick()
                     End Using
                     ' mnuNameOld writes the older layout, marked by VERSION_ID at offset 2.
                     Assert.Equal(VERSION_ID, BitConverter.ToInt16(IO.File.ReadAllBytes(InWork("old.R11")), 2))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = InWork("strips.xml"), htm = InWork("strips.htm")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         Active(frm) : frm.mnuExpXml.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' There is one Record element per stored strip.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Contains("F2", IO.File.ReadAllText(htm))
                     ' Yes answers a question that comes before the file dialog while strips are
                     ' unsaved. XmlImportOfBrokenFileKeepsCases zeroes t_count and gets no such
                     ' question.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     ' The two strips read from the file replace the two stored ones instead of
                     ' being added to them.
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("F2", u.cboTitle.Text)
                     Assert.Equal("800", u.txtDatf4.Text)
                     Assert.Equal("D13", u.cboBar.Text)
                     u.btnCalc.PerformClick()                    ' imported strips are stored uncalculated
                     Assert.Equal("324", u.lblResf0.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfBrokenFileKeepsCases()
        OnUi(Sub()
                 Dim bad = InWork("bad.xml")
                 ' The file ends inside its first Record without closing tags, so it is not
                 ' well-formed XML.
                 IO.File.WriteAllText(bad, "<連続基礎の設計><Record><Name>x</Name>")
                 Using frm = WithCases(1)
                     ' With t_count zeroed, no unsaved-data question comes, so the answers are
                     ' just the file and Ok.
                     t_count = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(bad), ModalAnswers.Ok)
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' The failed import leaves the one stored strip in place.
                     Assert.Equal(1, counter)
                     frm.mnuCopy1.PerformClick()
                     ' Copying the last strip still gives F1.
                     Assert.Equal("F1", frm.txtTitle.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two strips stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Dim xml = InWork("broken.xml")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ExportTo(xml, InWork("broken.htm")))
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     ' get_title(2) reads the second stored title, which is still F2.
                     Assert.Equal("F2", get_title(2))
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheStrip()
        OnUi(Sub()
                 Dim pdf = InWork("strips.pdf")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 ' The PDF is read after Using has disposed the form, so the checks rest on the
                 ' file alone.
                 Dim text = PdfText(pdf)
                 Assert.Contains("F2", text)
                 Assert.Contains("連続基礎の設計", text)
                 Assert.Contains("D13@180", text)
                 Assert.Contains("2000", text)                   ' the sketch's whole width
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintPrintAndStyle()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     ' pr_data_count is still 0 before any data print.
                     Assert.Equal(0, pr_data_count)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' The first strip is unchecked before the preview.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' onoff(1) reads 0 after the first title was unchecked.
                     Assert.Equal(0, onoff(1))
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' PreviewPrintController renders pages in memory, so PrintPage fires and is
                     ' counted without a printer.
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' mnuPrint's dialog is answered Ok.
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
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
                 Using frm As New frmBase
                     frm.Show()
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' The user material dialog is cancelled; exactly one dialog is expected.
                         Active(frm) : frm.mnuUserMat.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' LinkBarMat opens the bar material dialog, whose caption begins with
                         ' 鉄筋材料.
                         Active(frm) : ClickLink(frm.LinkBarMat)
                         Assert.StartsWith("鉄筋材料", answers.Texts.Single())
                     End Using
                     ' There is no help file, so these menu items do nothing; the test only
                     ' requires that they do not throw.
                     frm.mnuContents.PerformClick()
                     frm.mnuSearch.PerformClick()
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub EndAsksBeforeDroppingUnsavedStrips()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' mnuEnd asks before dropping the unsaved strip, and Cancel keeps the
                         ' form open and visible.
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub
End Class
