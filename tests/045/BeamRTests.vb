''' <summary>
''' 連続梁の一連計算 (R17): each job through frmBeam_r / frmBeam_r0 and the rules they rest on. The
''' known case: two spans of 6 m, 400×700, pinned ends, 30 kN/m on each span, E 2.1×10⁴ N/mm²,
''' deflection factor 8, fixed-moment method (the defaults).
''' </summary>
Public Class BeamRTests
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Reads one grid cell as trimmed text and gives "" for DBNull, so each result check compares
    ''' the strings the grid shows, such as "135" or "1/889", rather than numbers.
    ''' </summary>
    Private Shared Function Cell(grid As DataGrid, row As Integer, col As Integer) As String
        Dim v = grid(row, col)
        Return If(IsDBNull(v), "", Trim(CStr(v)))
    End Function

    ''' <summary>The known case typed in, with φ 1.2 on span 2 and a named point load on span 1.</summary>
    Private Shared Sub Enter(frm As frmBeam_r, title As String, Optional named As Boolean = False)
        ' Enter sets every field on each call, because writing a case clears the entry form. Each
        ' call in WithCases therefore starts from the same known beam.
        frm.txtTitle.Text = title
        ' Index 1 gives the two spans of the known case, and
        ' XmlKeepsASameAsPreviousSpanBesideACantilever picks index 2 for three spans.
        frm.cboSpan.SelectedIndex = 1
        frm.txtAxis0.Text = "X1"
        frm.txtAxis1.Text = "X2"
        ' Row 0 of the base grid takes the span length in metres at column 1 and the section sizes
        ' 400 and 700 at columns 2 and 3.
        frm.DataGridBase(0, 1) = "6"
        frm.DataGridBase(0, 2) = "400"
        frm.DataGridBase(0, 3) = "700"
        ' Span and section go in on stage 0 before the switch to stage 1, because leaving stage 0
        ' without a span length is refused, as MissingSpanIsRefused shows.
        frm.TabStage.SelectedIndex = 1                  ' 荷重入力, span 1
        frm.txtDatf1.Text = "30"
        If named Then
            frm.cboCmqNum0.SelectedIndex = 1               ' 集中荷重-1
            frm.txtDatf0_0.Text = "3"
            frm.txtDatf0_1.Text = "0"
            ' The answer runs on the frmName dialog that the link opens and names the point load.
            ' The Using must wrap the click, because the dialog is modal and the click returns
            ' only after it closes.
            Using answers As New ModalAnswers(Sub(f)
                                                  CType(f, frmName).txtName.Text = "設備荷重"
                                                  CType(f, frmName).btnOK.PerformClick()
                                              End Sub)
                Active(frm) : ClickLink(frm.LinkName0)
            End Using
        End If
        ' Selecting span 2 points the same load box at that span. Typing 30 again gives both spans
        ' the 30 kN/m of the known case.
        frm.radPos11.Checked = True                     ' span 2
        frm.txtDatf1.Text = "30"
    End Sub

    ''' <summary>
    ''' Writes n cases titled B1 to Bn through mnuWrite. Only B1 gets the named point load (i = 1),
    ''' which is why the load name is checked on B1.
    ''' </summary>
    Private Shared Function WithCases(n As Integer) As frmBeam_r
        Dim frm As New frmBeam_r
        frm.Show()
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, "B" & i, i = 1)
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmBeam_r0
        ' Takes the newest open frmBeam_r0. Last throws if none is open, so each caller first
        ' opens one, by ToolBar2 button 1 or by an import.
        Dim u = Application.OpenForms.OfType(Of frmBeam_r0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- layout and calculation --------------------------------------------------------

    Private Shared Sub StageZero(stage As TabControl, stage0 As TabPage, base As TabControl, page3 As TabPage, grid As DataGrid, axis10 As TextBox, canti As ComboBox, cmq As ImageList)
        ' Shared by both windows, so frmBeam_r and frmBeam_r0 are held to one layout, and a count
        ' that differs fails on the window that breaks it.
        Assert.Equal(3, stage.TabPages.Count)
        Assert.Same(base, stage0.Controls(0))
        Assert.Equal(2, base.TabPages.Count)
        Assert.Same(page3, grid.Parent)
        Assert.Same(page3, axis10.Parent)
        Assert.Equal(4, canti.Items.Count)
        Assert.Equal(20, cmq.Images.Count)
    End Sub

    <Fact>
    Public Sub BothWindowsLayOutEveryStage()
        OnUi(Sub()
                 Using frm As New frmBeam_r
                     frm.Show()
                     Dim u As New frmBeam_r0
                     ' The frmBeam_r0 is checked without ever being shown.
                     StageZero(frm.TabStage, frm.TabStage0, frm.TabBase, frm.TabPage3, frm.DataGridBase, frm.txtAxis10, frm.cboCanti, frm.ImageListCmq)
                     StageZero(u.TabStage, u.TabStage0, u.TabBase, u.TabPage3, u.DataGridBase, u.txtAxis10, u.cboCanti, u.ImageListCmq)
                     ' Disposed before the last two checks, so the blocks on frm's stages 1 and 2
                     ' are found with no frmBeam_r0 left.
                     u.Dispose()
                     ' the load and result stages hold the blocks frmBeam_r took from frmBeam_r0
                     Assert.Same(frm.TabStage1, frm.GroupBox6.Parent)
                     Assert.Same(frm.TabStage2, frm.DataGridRes.Parent)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub KnownTwoSpanBeam()
        OnUi(Sub()
                 Using frm As New frmBeam_r
                     frm.Show()
                     Active(frm)
                     Enter(frm, "known")
                     ' Row 0 of DataGridRes holds span 1: its midspan moment is at column 2 and
                     ' its moment at the middle support at column 3.
                     frm.mnuCalc.PerformClick()                 ' 断面計算: stage 2
                     Assert.Equal(2, frm.TabStage.SelectedIndex)
                     ' pinned ends, equal spans: M at the middle support = wL²/8 = 30 · 36 / 8 = 135,
                     ' at midspan wL²/8 − 135/2 = 67.5
                     Assert.Equal("135", Cell(frm.DataGridRes, 0, 3))
                     ' 67.5 is expected as 68, so the grid shows moments as whole numbers.
                     Assert.Equal("68", Cell(frm.DataGridRes, 0, 2))
                     ' Row 1 repeats the 135 at column 1 and carries, at column 0, the name typed
                     ' into txtAxis1.
                     Assert.Equal("135", Cell(frm.DataGridRes, 1, 1))
                     Assert.Equal("X2", Cell(frm.DataGridRes, 1, 0))
                     ' midspan deflection (5wL⁴/384 − M·L²/16)/EI, I = 400·700³/12: 2.109 − 1.265
                     ' = 0.844 mm, × 8 = 6.75 mm, L/6.75 = 1/889
                     Assert.Equal("7", Cell(frm.DataGridRes, 0, 4))
                     Assert.Equal("1/889", Cell(frm.DataGridRes, 0, 5))
                     ' 6000/700 = 8.57 is expected as 1/8, the whole part of the ratio.
                     Assert.Equal("1/8", Cell(frm.DataGridRes, 0, 6))   ' L/D = 6000/700
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub MissingSpanIsRefused()
        OnUi(Sub()
                 Using frm As New frmBeam_r
                     frm.Show()
                     ' Moving to stage 1 on a blank form brings up one message naming the span
                     ' length. Ok closes it, and Single fails if a second dialog appears.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.TabStage.SelectedIndex = 1
                         Assert.Contains("[ スパン長 ]", answers.Texts.Single())
                     End Using
                     Assert.Equal(0, frm.TabStage.SelectedIndex)    ' the stage stays
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteUpdateAndSharedDialogs()
        OnUi(Sub()
                 ' After the third write the entry form is left cleared.
                 Using frm = WithCases(3)
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     ' the titles at byte 49 of each case file, as the shared dialogs read them
                     Assert.Equal("B2", get_title(2))
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           ' lstTitle counts from 0, so index 2 is B3. One step
                                                           ' up makes it the second case, and get_title(2) then
                                                           ' reads B3.
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     Assert.Equal("B3", get_title(2))
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' Index 0 is B1, and OK copies that case back into
                                                           ' the entry form.
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("B1", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' After the sort, item 2 is B2, the third case. The
                                                           ' OK press is posted with BeginInvoke so it runs
                                                           ' after this answer returns, and the queued Yes
                                                           ' answers the dialog it brings.
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(2, True)
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     ' Three cases less B2 leaves B1 and B3. The update window therefore counts 2
                     ' / 2 and opens on B3, the last.
                     Assert.Equal(2, counter)
                     ' the update window shows the last case, with its φ, E and load name
                     PressTool(frm.ToolBar2, 1)
                     Dim u = Update0()
                     Assert.Equal("B3", u.cboTitle.Text)
                     Assert.Equal("2 / 2", u.lblCount.Text)
                     ' mnuBefore steps back to B1, the case with the named point load; its E field
                     ' shows 2.1.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("B1", u.cboTitle.Text)
                     Assert.Equal("2.1", u.txtAdd1.Text)
                     Assert.Equal("6", Cell(u.DataGridBase, 0, 1))
                     ' On stage 1, lblName0 shows the name given to span 1's point load.
                     u.TabStage.SelectedIndex = 1
                     Assert.Equal("設備荷重", u.lblName0.Text)
                     ' With two cases, the next case after B1 is B3.
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("B3", u.cboTitle.Text)
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     PressTool(frm.ToolBar2, 1)
                     ' Yes confirms erasing the only case, which takes counter to 0.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     ' When the update window opens again, it must show B9, the one case now
                     ' written.
                     Enter(frm, "B9")
                     frm.mnuWrite.PerformClick()
                     PressTool(frm.ToolBar2, 1)
                     Assert.Equal("B9", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     PressTool(frm.ToolBar2, 1)
                     Dim u = Update0()
                     ' SelectedIndex is set with no OnDropDown call, unlike the walk in
                     ' BeamFTests. After moving on from B1, the box must read B3, the picked
                     ' title.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("B3", u.cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveOpenZipAndOldFormat()
        OnUi(Sub()
                 Dim file = InWork("beams.R17"), zip = InWork("beams.zip")
                 ' Removed so the zip save below writes a new archive instead of meeting one from
                 ' an earlier run.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     ' The saved file's second Int16, at byte 2, must equal data_id.
                     Assert.Equal(data_id, BitConverter.ToInt16(IO.File.ReadAllBytes(file), 2))
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), ZipEntry("beams"))
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' Each way of opening is tried in turn: the plain file through ToolBar1
                     ' button 0, then the archive through frmReadZip's OK.
                     For Each open As Action In {Sub()
                                                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                                                         PressTool(frm.ToolBar1, 0)
                                                     End Using
                                                 End Sub,
                                                 Sub()
                                                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                                                         frm.mnuOpenZip.PerformClick()
                                                     End Using
                                                 End Sub}
                         t_count = 0
                         ' mnuNew empties the set first, so the two cases counted after open()
                         ' come only from the file just read.
                         frm.mnuNew.PerformClick()
                         Assert.Equal(0, counter)
                         open()
                         Assert.Equal(2, counter)
                         Dim u = Update0()
                         u.cboTitle.SelectedIndex = 0
                         Assert.Equal("B1", u.cboTitle.Text)
                         ' B1's axis name X2 and its load name show that text fields, not only
                         ' numbers, come back through either route.
                         Assert.Equal("X2", u.txtAxis1.Text)
                         u.TabStage.SelectedIndex = 1
                         Assert.Equal("設備荷重", u.lblName0.Text)
                         u.TabStage.SelectedIndex = 0
                     Next
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("old.R17")))
                         frm.mnuNameOld.PerformClick()
                     End Using
                     Assert.True(IO.File.Exists(InWork("old.R17")))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = InWork("beams.xml"), htm = InWork("beams.htm")
                 Using frm = WithCases(2)
                     ' ExportTo answers the export dialog with both paths, so one click writes the
                     ' XML and the HTML.
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' The XML holds one Record element per written case.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Contains("B2", IO.File.ReadAllText(htm))
                     t_count = 0
                     ' The import runs with the two cases still in place. Counter stays at 2, not
                     ' 4, so the import replaces the set rather than adding to it.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("B1", u.cboTitle.Text)
                     Assert.Equal("6", Cell(u.DataGridBase, 0, 1))
                 End Using
             End Sub)
    End Sub

    ''' <summary>The case exported to XML and imported back; the update window on it.</summary>
    Private Shared Function XmlRoundTrip(frm As frmBeam_r) As frmBeam_r0
        ' Writes the entry as a case first. The counter check after the import then requires it to
        ' be the only case, so callers start from a fresh frmBeam_r.
        frm.mnuWrite.PerformClick()
        Dim xml = InWork("round.xml")
        Using answers As New ModalAnswers(ExportTo(xml, InWork("round.htm")))
            Active(frm) : frm.mnuExpXml.PerformClick()
        End Using
        t_count = 0
        Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
            frm.mnuImpXml.PerformClick()
        End Using
        Assert.Equal(1, counter)
        Return Update0()
    End Function

    ''' <summary>Three spans, the first a cantilever, the third "same as the previous span": the
    ''' copy survives the XML round trip.</summary>
    <Fact>
    Public Sub XmlKeepsASameAsPreviousSpanBesideACantilever()
        OnUi(Sub()
                 Using frm As New frmBeam_r
                     frm.Show()
                     Active(frm)
                     Enter(frm, "canti")
                     ' Back on stage 0, after Enter has filled spans 1 and 2, the span count grows
                     ' to three and the left end becomes a cantilever.
                     frm.TabStage.SelectedIndex = 0
                     frm.cboSpan.SelectedIndex = 2
                     frm.cboCanti.SelectedIndex = 1                ' 左端
                     frm.TabStage.SelectedIndex = 1
                     frm.radPos12.Checked = True                   ' span 3
                     frm.radDati11.Checked = True                  ' 前スパンの梁と同じ
                     Dim u = XmlRoundTrip(frm)
                     u.TabStage.SelectedIndex = 1
                     ' radDati11 follows the selected span, so it is read on span 3 of the
                     ' imported case.
                     u.radPos12.Checked = True
                     Assert.True(u.radDati11.Checked)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A case without section design (断面計算 off) is exported without that part and
    ''' is imported back, still off.</summary>
    <Fact>
    Public Sub XmlImportsACaseWithoutSectionDesign()
        OnUi(Sub()
                 Using frm As New frmBeam_r
                     frm.Show()
                     Active(frm)
                     ' Unchecked before Enter, so the written case carries no section design.
                     frm.chkSection.Checked = False
                     Enter(frm, "nosection")
                     Assert.False(XmlRoundTrip(frm).chkSection.Checked)
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfPreviewDataPrintAndPrint()
        OnUi(Sub()
                 Dim pdf = InWork("beams.pdf")
                 Using frm = WithCases(2)
                     ' The file name answers the save dialog and No answers the question after it.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                     Dim text = PdfText(pdf)
                     Assert.Contains("B2", text)
                     ' 135 is the middle support moment of the known case, so the PDF carries
                     ' results as well as input.
                     Assert.Contains("135", text)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         PressTool(frm.ToolBar1, 3)
                         ' ModalAnswers.Previewed answers the preview, and its caption is the only
                         ' text seen.
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' With B1 unchecked, only B2 is previewed; Cancel
                                                           ' answers the dialog that follows.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Dim drawn As Integer = 0
                     ' Counts PrintPage events. PreviewPrintController renders pages in memory
                     ' rather than on a printer, so pages can be counted without printing.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     ' Ok answers the print dialog, and the two cases must draw at least one page.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub DefaultsMaterialsAndHelp()
        OnUi(Sub()
                 Using frm As New frmBeam_r
                     frm.Show()
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Each of these two menus opens exactly one dialog, closed here with
                         ' Cancel.
                         Active(frm) : frm.mnuDefault.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         Active(frm) : frm.mnuUserMat.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     ' The help menus run with no answers set up, and the test only needs them to
                     ' return.
                     frm.mnuContents.PerformClick()
                     frm.mnuSearch.PerformClick()
                 End Using
             End Sub)
    End Sub
End Class
