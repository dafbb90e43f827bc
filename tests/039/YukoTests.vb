''' <summary>
''' 有孔梁の設計(SRC) (P12): every job of frmYuko and frmYuko0, run through their own menus, toolbars
''' and dialogs from behind the start check.
''' </summary>
Public Class YukoTests
    Implements IDisposable

    Private frm As frmYuko

    Public Sub New()
        ' SrcFamily.Start runs before the form is constructed, and the new form is shown and made
        ' active. Every test therefore begins with an empty frmYuko and works on its own form
        ' instance.
        OnUi(Sub()
                 SrcFamily.Start()
                 frm = New frmYuko
                 frm.Show()
                 Active(frm)
             End Sub)
    End Sub

    ''' <summary>
    ''' Runs after each test, because xUnit builds a new YukoTests for every test and disposes it
    ''' afterwards. t_count is zeroed before Close. The tests show that with t_count at zero, ending
    ''' closes without the unsaved-data prompt, so teardown cannot be held up by a question. The
    ''' start registry key is then deleted with throwOnMissingSubKey False, so a test that never
    ''' wrote the key does not fail here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Sub()
                 t_count = 0
                 frm.Close()
                 frm.Dispose()
                 Registry.CurrentUser.DeleteSubKeyTree(strKeyStart, False)
             End Sub)
    End Sub

    ' ---- helpers -------------------------------------------------------------------------------

    ''' <summary>Types one beam: 400 x 800 with a 200 mm hole, effective length 6 m, QL 100 kN,
    ''' 4 main bars each side, design shear Qd 300 kN typed in, H-600x200x11x17 (r 13) at the end
    ''' and the same at the centre.</summary>
    Private Sub Enter(title As String)
        ' The hole is 200, under a third of the 800 depth (266.7), and the steel depth 600 is
        ' under 800. That keeps the base case clear of the depth checks that CalcRejectsBadInput
        ' breaks one at a time.
        frm.txtDatf10.Text = "400" : frm.txtDatf11.Text = "800" : frm.txtDatf12.Text = "200"
        frm.txtDatf13.Text = "6" : frm.txtDatf14.Text = "100" : frm.txtDatf30.Text = "300"
        ' These four inputs take a numeric Value rather than Text. CalcRejectsBadInput shows that
        ' a count of 0 in any of them is rejected, so 4 is a valid count.
        For Each n In {frm.txtDati0, frm.txtDati1, frm.txtDati2, frm.txtDati3}
            n.Value = 4
        Next
        frm.txtDatf20.Text = "600" : frm.txtDatf21.Text = "200" : frm.txtDatf22.Text = "11" : frm.txtDatf23.Text = "17" : frm.txtDatf24.Text = "13"
        ' Ticking chkSame disables the centre-section fields, as InputsEnableTheirFields checks
        ' through txtDatf25. Only the end section typed above needs to be filled.
        frm.chkSame.Checked = True
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>Confirms n beams named Y1..Yn through the toolbar's 確定 button.</summary>
    Private Sub WriteCases(n As Integer)
        ' Titles run from Y1 to Yn in writing order. Later tests rely on that order when they read
        ' get_title(i) or the combo text after sorting or deleting.
        For i As Integer = 1 To n
            Enter("Y" & i)
            ' ToolBar2 button 0 confirms the beam and clears the inputs. Enter must therefore be
            ' called again before each write.
            Press(frm.ToolBar2, 0)
        Next
    End Sub

    ''' <summary>Runs a job, answering its modal windows in order; returns what they said.</summary>
    Private Shared Function Run(job As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        ' ModalAnswers is disposed when the Using block ends, so its answers apply only to windows
        ' opened while this job runs.
        Using m As New ModalAnswers(answers)
            job()
            ' Pumping the queue once more lets posted work run before the collected texts are
            ' read, such as an OK click queued with BeginInvoke. Without this, a window opened by
            ' that posted click would be missed.
            Application.DoEvents()
            Return m.Texts
        End Using
    End Function

    ''' <summary>A dialog's answer: runs a step on it, then clicks its own OK button (posted, so
    ''' that a message box it opens can be answered next).</summary>
    Private Shared Function Ok(act As Action(Of Form)) As Action(Of Form)
        Return Sub(f)
                   act(f)
                   ' The OK button is found by name, ignoring case, or else by its exact text
                   ' "OK". First throws when the dialog has neither, so a dialog without such a
                   ' button makes the test fail at this point.
                   Dim b = ModalAnswers.AllControls(f).OfType(Of Button)().First(Function(x) x.Name.Equals("btnOK", StringComparison.OrdinalIgnoreCase) OrElse x.Text = "OK")
                   f.BeginInvoke(New Action(AddressOf b.PerformClick))
               End Sub
    End Function

    ''' <summary>
    ''' PerformClick only raises the click. The DoEvents after it drains messages the handler
    ''' queued, so asserts see the finished result.
    ''' </summary>
    Private Shared Sub Click(item As MenuItem)
        item.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Same pattern as Click, but for a toolbar button picked by its index i. Indexes are positions
    ''' on that toolbar, so inserting a button would shift every index used below.
    ''' </summary>
    Private Shared Sub Press(tb As ToolBar, i As Integer)
        PressTool(tb, i)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Last picks the most recently opened update window and throws if none is open. Callers must
    ''' first trigger something that opens frmYuko0, such as an open, import or ToolBar2 button 1.
    ''' </summary>
    Private Function Update0() As frmYuko0
        Dim u = Application.OpenForms.OfType(Of frmYuko0)().Last()
        Active(u)
        Return u
    End Function

    ''' <summary>
    ''' Every file a test writes goes under SrcFamily.Work, so the tests never touch files anywhere
    ''' else.
    ''' </summary>
    Private Shared Function Path(name As String) As String
        Return IO.Path.Combine(SrcFamily.Work, name)
    End Function

    ''' <summary>The two Int16 of a result file's head: record count and version word.</summary>
    Private Shared Function Head(file As String) As Short()
        ' BinaryReader reads little-endian Int16 values, count first and then version. Only the
        ' first four bytes are read, and the file is closed again before any assert.
        Using r As New IO.BinaryReader(IO.File.OpenRead(file))
            Return {r.ReadInt16(), r.ReadInt16()}
        End Using
    End Function

    ''' <summary>Counts the pages the form's document draws (printing goes to a preview
    ''' controller).</summary>
    Private Shared Function Pages(doc As PrintDocument, job As Action, ParamArray answers() As Action(Of Form)) As Integer
        ' The counting handler is added before the job runs and removed after it. Without the
        ' removal, a later Pages call on the same PrintDocument would also bump this call's
        ' closed-over n.
        Dim n As Integer = 0
        Dim count As PrintPageEventHandler = Sub(s, e) n += 1
        AddHandler doc.PrintPage, count
        ' PreviewPrintController renders pages to images instead of sending them to a printer.
        ' PrintPage still fires once per page, which is what the count relies on. The controller
        ' stays set on the document after this returns.
        doc.PrintController = New PreviewPrintController
        Run(job, answers)
        RemoveHandler doc.PrintPage, count
        Return n
    End Function

    ' ---- calculation ---------------------------------------------------------------------------

    <Fact>
    Public Sub CalcSplitsTheDesignShear()
        OnUi(Sub()
                 Enter("Y1")
                 ' An empty list means the calculation opened no message box at all, so the typed
                 ' input passed every check.
                 Assert.Empty(Run(Sub() frm.btnCalc.PerformClick()))
                 ' Qd is shared: rQd = (1 - s) Qd and sQd = s Qd, so rQd + sQd = 300 and
                 ' rMd/M + sMd/M = 1
                 Assert.InRange(CInt(frm.lblResf0.Text) + CInt(frm.lblResf10.Text), 299, 301)
                 ' The third argument is a precision of 2 decimal places. A moment-ratio sum of
                 ' 0.995 or 1.004 rounds to 1.00 and still passes.
                 Assert.Equal(1.0, CDbl(frm.lblResf2.Text) + CDbl(frm.lblResf12.Text), 2)
                 Assert.Equal("", frm.lblResf1.Text)                      ' ΣrMy only for yield shears
                 ' no hole reinforcement chosen: its ratios show 0
                 Assert.Equal({"0", "0", "0"}, {frm.lblResf6.Text, frm.lblResf7.Text, frm.lblResf8.Text})
                 Assert.True(CDbl(frm.lblResf13.Text) > 0)              ' web thickness the steel shear needs
             End Sub)
    End Sub

    <Fact>
    Public Sub YieldShearUsesTheEndMoments()
        OnUi(Sub()
                 Enter("Y1")
                 frm.chkQd.Checked = True
                 ' Switching to yield shears disables the typed Qd box, because sQd is then worked
                 ' out from the end moments instead.
                 Assert.False(frm.txtDatf30.Enabled)
                 frm.btnCalc.PerformClick()
                 Assert.NotEqual("", frm.lblResf1.Text)                  ' ΣrMy
                 ' A factor of 0.9 is rejected. Single asserts that the menu calculation shows
                 ' exactly one message and no follow-up window.
                 frm.txtDatf16.Text = "0.9"
                 Assert.Contains("[ 鋼材強度の割増し率 ] の値が誤っています", Run(Sub() Click(frm.mnuCalc)).Single())
             End Sub)
    End Sub

    <Theory>
    <InlineData(0, "[ 孔径 ] の値が誤っています")>
    <InlineData(1, "[ 梁主筋の本数 ] の値が誤っています")>
    <InlineData(2, "[ 端部の鉄骨断面 ] の値が誤っています")>
    <InlineData(3, "[ 短期の設計せん断力 ] の値が誤っています")>
    <InlineData(4, "孔の直径が梁せいの1/3を超えています")>
    <InlineData(5, "梁の有効せいが確保できません")>
    <InlineData(6, "鉄骨のせいが梁せいを超えています")>
    Public Sub CalcRejectsBadInput(fault As Integer, said As String)
        OnUi(Sub()
                 Enter("Y1")
                 ' Each case breaks just one value of the valid beam from Enter, so the single
                 ' message expected must be the one named in the InlineData.
                 Select Case fault
                     Case 0 : frm.txtDatf12.Text = ""
                     Case 1 : frm.txtDati3.Value = 0
                     ' Two 400 flanges make 800, which is more than the 600 steel depth, so the
                     ' section cannot exist.
                     Case 2 : frm.txtDatf23.Text = "400"                ' two flanges deeper than H
                     Case 3 : frm.txtDatf30.Text = ""
                     ' 300 is more than 800 / 3 = 266.7, which trips the one-third rule. The 200
                     ' used elsewhere stays under it.
                     Case 4 : frm.txtDatf12.Text = "300"                ' over 800 / 3
                     Case 5 : frm.txtDatf15.Text = "500"
                     ' A 900 steel depth is more than the 800 beam depth.
                     Case 6 : frm.txtDatf20.Text = "900"
                 End Select
                 Assert.Contains(said, Run(Sub() Click(frm.mnuCalc)).Single())
                 ' After a rejection the result labels keep their empty text, so a failed check
                 ' never leaves a half-calculated result on screen.
                 Assert.Equal("", frm.lblResf0.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub HoleReinforcementCountsInTheRatios()
        OnUi(Sub()
                 Enter("Y1")
                 frm.chkBar1.Checked = True
                 ' The reinforcement count field only takes effect once chkBar1 is ticked, as
                 ' InputsEnableTheirFields shows.
                 frm.txtDati5.Value = 2
                 frm.btnCalc.PerformClick()
                 Assert.True(CDbl(frm.lblResf6.Text) > 0)                ' ps of the vertical bars
             End Sub)
    End Sub

    ''' <summary>Yield shears with 2 diagonal bars: sMy stays the steel's, F·Zp = 23.5 kN/cm² × 2904 cm³
    ''' (H-600x200x11x17, r 13) = 682 kN·m, and sQd = 2·682/6 + 0.66·100 = 293 kN.</summary>
    <Fact>
    Public Sub DiagonalBarsLeaveTheSteelYieldMoment()
        OnUi(Sub()
                 Enter("Y1")
                 frm.chkQd.Checked = True
                 frm.chkBar2.Checked = True
                 frm.txtDati6.Value = 2
                 frm.btnCalc.PerformClick()
                 ' Traced: 23.5 × 2904 = 68244 kN·cm, which is 682.44 kN·m and shows as "682". 2 ×
                 ' 682.44 / 6 = 227.5, and 0.66 × 100 = 66, which together give 293.5. The label
                 ' shows "293", so the comparison is on the rounded text, not on the raw value.
                 Assert.Equal({"682", "293"}, {frm.lblResf11.Text, frm.lblResf10.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub WriteConfirmsCaseAndClearsInputs()
        OnUi(Sub()
                 WriteCases(1)
                 ' counter goes up by one for each confirmed beam, and lblCount shows the same
                 ' number.
                 Assert.Equal(1, counter)
                 Assert.Equal("1", frm.lblCount.Text)
                 Assert.Equal("", frm.txtDatf10.Text)
                 ' Save becomes available as soon as one beam is confirmed.
                 Assert.True(frm.mnuSave.Enabled)
                 ' Writing again with the cleared inputs fails on the first empty field, B.
                 ' counter stays at 1, so a rejected write adds nothing.
                 Assert.Contains("[ B ] の値が誤っています", Run(Sub() Click(frm.mnuWrite)).Single())
                 Assert.Equal(1, counter)
             End Sub)
    End Sub

    ' ---- file ----------------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAsThenOpenReadsTheCasesBack()
        OnUi(Sub()
                 WriteCases(2)
                 Dim file = Path("a.P12")
                 ' The FileName answer fills in the save dialog's path, so Save As writes straight
                 ' to a.P12.
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3712S}, Head(file))
                 ' 5 + 2 × 573 = 1151 bytes: a 5-byte head followed by 573 bytes per beam. A
                 ' change to the record layout changes this length.
                 Assert.Equal(5 + 2 * 573, CInt(New FileInfo(file).Length))   ' head: count, version, unit byte
                 ' A completed Save As leaves t_count at 0. This is the state that lets ending
                 ' skip the unsaved-data question.
                 Assert.Equal(0, t_count)
                 Click(frm.mnuNew)
                 Assert.Equal(0, counter)
                 ' ToolBar1 button 0 opens a file. No drop prompt appears here, because mnuNew has
                 ' already emptied the list.
                 Run(Sub() Press(frm.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal(2, counter)
                 ' cur_name is the file name without its .P12 extension.
                 Assert.Equal("a", cur_name)
                 ' After opening, the update window is shown on the last beam read, Y2, and it
                 ' already carries calculated results.
                 Dim u = Update0()
                 Assert.Equal("Y2", u.cboTitle.Text)
                 Assert.NotEqual("", u.lblResf0.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveInOldFormatWritesVersion3610()
        OnUi(Sub()
                 WriteCases(1)
                 Dim file = Path("old.P12")
                 Run(Sub() Click(frm.mnuNameOld), ModalAnswers.FileName(file))
                 Assert.Equal({1S, 3610S}, Head(file))
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveOverwritesTheOpenFile()
        OnUi(Sub()
                 WriteCases(1)
                 Dim file = Path("s.P12")
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file))
                 WriteCases(1)
                 ' ToolBar1 button 1 saves over the current file with no dialog at all. The count
                 ' in the head becomes 2 after the second beam is written.
                 Assert.Empty(Run(Sub() Press(frm.ToolBar1, 1)))
                 Assert.Equal(2S, Head(file)(0))
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 WriteCases(2)
                 Dim zip = Path("a.zip")
                 Run(Sub() Click(frm.mnuSaveZip), ModalAnswers.FileName(zip),
                     Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "yuko"))
                 Assert.Equal("yuko", cur_name)
                 Click(frm.mnuNew)
                 Dim listed As String = ""
                 ' The read dialog's first list item is captured before OK is clicked, so the
                 ' assert sees what the archive lists.
                 Run(Sub() Click(frm.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) listed = CType(f, frmReadZip).ListView1.Items(0).Text))
                 Assert.Equal("yuko.P12", listed)
                 Assert.Equal(2, counter)
                 ' After a zip open, cur_path is the archive's path, not the path of the entry
                 ' inside it.
                 Assert.Equal(zip, cur_path)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewAndEndAskBeforeDroppingUnsavedCases()
        OnUi(Sub()
                 WriteCases(1)
                 ' Answering No to the drop question leaves the confirmed beam in place.
                 Assert.Contains("現在の確定データが失われます", Run(Sub() Click(frm.mnuNew), ModalAnswers.No).Single())
                 Assert.Equal(1, counter)
                 ' FilWrk is captured before ending, because the form is disposed by the time of
                 ' the check. Ending then removes that work file.
                 Dim work = FilWrk
                 ' Cancel on the end question keeps the form open, because counter and t_count
                 ' still show unsaved beams.
                 Run(Sub() Click(frm.mnuEnd), ModalAnswers.Cancel)
                 Assert.True(frm.Visible)
                 t_count = 0
                 ' With t_count zeroed, ending goes ahead without a question, disposes the form
                 ' and writes its Left position under the start key.
                 Click(frm.mnuEnd)
                 Assert.True(frm.IsDisposed)
                 Assert.False(IO.File.Exists(work))
                 Assert.Equal(frm.Left, CInt(Registry.CurrentUser.OpenSubKey(strKeyStart).GetValue("Left")))
             End Sub)
    End Sub

    ' ---- XML ----------------------------------------------------------------------------------

    <Fact>
    Public Sub XmlExportWithSampleStylesheetThenImport()
        OnUi(Sub()
                 ' With no confirmed beams, export refuses with a single message and opens no
                 ' export dialog.
                 Assert.Contains("確定データがありません", Run(Sub() frm.mnuExpXml.PerformClick()).Single())
                 WriteCases(2)
                 Dim xml = Path("a.xml"), htm = Path("a.htm")
                 ' Ticking chkHtm and chkXsl also writes an HTML file through the sample
                 ' stylesheet, next to the XML.
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f)
                                                        Dim d = CType(f, frmExpXml)
                                                        d.txtXmlPath.Text = xml
                                                        d.chkHtm.Checked = True
                                                        d.chkXsl.Checked = True
                                                        d.txtHtmPath.Text = htm
                                                    End Sub))
                 Assert.Contains("Y2", IO.File.ReadAllText(xml))
                 Assert.Contains("Y1", IO.File.ReadAllText(htm))
                 ' Yes confirms dropping the two beams, so the import starts from an empty list.
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal(2, counter)
                 Dim u = Update0()
                 Assert.Equal("Y2", u.cboTitle.Text)
                 ' The 200 mm hole comes back in the imported beam as well as its title.
                 Assert.Equal("200", u.txtDatf12.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportKeepsTheSteelGrade()
        OnUi(Sub()
                 Enter("Y1")
                 frm.cboSteelMat0.SelectedIndex = 2                     ' SM490
                 ' Only one beam is confirmed, so the steel grade in the export belongs to that
                 ' single record.
                 Press(frm.ToolBar2, 0)
                 Dim xml = Path("g.xml")
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal(2, Update0().cboSteelMat0.SelectedIndex)
             End Sub)
    End Sub

    ''' <summary>The typed-in Qd 300 and a mesh σy of 345 come back, with Q still typed in.</summary>
    <Fact>
    Public Sub XmlKeepsTheTypedShearAndTheMeshYieldStrength()
        OnUi(Sub()
                 Enter("Y1")
                 frm.chkBar3.Checked = True : frm.txtDatf18.Text = "100" : frm.txtDatf19.Text = "345"
                 Press(frm.ToolBar2, 0)
                 Dim xml = Path("qd.xml")
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml))
                 Dim u = Update0()
                 Assert.Equal({"300", "345"}, {u.txtDatf30.Text, u.txtDatf19.Text})
                 ' chkQd unticked means the imported beam still uses the typed Qd and not yield
                 ' shears.
                 Assert.False(u.chkQd.Checked)
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two beams stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 WriteCases(2)
                 ' Zeroed so that the import does not stop on an unsaved-data question before
                 ' reading the file.
                 t_count = 0
                 Dim xml = Path("broken.xml")
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 BreakAfterRecords(xml)
                 ' Last is used because the import can record more than one window. The final one
                 ' is the refusal, and the two beams already in memory are kept.
                 Assert.Contains("読込み可能なデータがありません", Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml)).Last())
                 Assert.Equal(2, counter)
                 Assert.Equal("Y2", get_title(2))
             End Sub)
    End Sub

    ' ---- print ---------------------------------------------------------------------------------

    <Fact>
    Public Sub PrintAndPreviewDrawTheCases()
        OnUi(Sub()
                 WriteCases(2)
                 ' ToolBar1 button 2 prints, and ModalAnswers.Ok answers its print dialog. Two
                 ' beams fit on one page.
                 Assert.Equal(1, Pages(frm.PrintDocument1, Sub() Press(frm.ToolBar1, 2), ModalAnswers.Ok))
                 Dim shown As Boolean
                 ' ToolBar1 button 3 opens the preview window. Refreshing it draws the page once,
                 ' which is the first count. OK in that window then prints, and the second answer
                 ' handles the print dialog.
                 Dim n = Pages(frm.PrintDocument1, Sub() Press(frm.ToolBar1, 3),
                               Sub(f)
                                   shown = CType(f, frmPreview).PrintPreviewControl1.Document Is frm.PrintDocument1
                                   CType(f, frmPreview).PrintPreviewControl1.Refresh()
                                   ModalAnswers.Ok(f)
                               End Sub, ModalAnswers.Ok)
                 Assert.True(shown)
                 Assert.Equal(2, n)                                     ' the preview, then the print
             End Sub)
    End Sub

    <Fact>
    Public Sub DataPrintPrintsTheChosenCases()
        OnUi(Sub()
                 WriteCases(2)
                 Dim n = Pages(frm.PrintDocument1, Sub() Click(frm.mnuDataPrint),
                               Sub(f)
                                   Dim d = CType(f, frmPrnData)
                                   ' Unticking the first beam leaves only Y2 to print, which fits
                                   ' on one page.
                                   d.lstTitle.SetItemChecked(0, False)
                                   d.btnPrint.PerformClick()
                               End Sub, ModalAnswers.Ok)
                 Assert.Equal(1, n)
                 Assert.Equal(0, pr_some_data)
             End Sub)
    End Sub

    ''' <summary>
    ''' 選択印刷 that ends on a full page: a page holds pr_yn = 4 beams (one column), the first 4 of 5 are
    ''' ticked, so the print is that one page and no blank page follows the last ticked one.
    ''' </summary>
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 WriteCases(5)
                 Dim n = Pages(frm.PrintDocument1, Sub() Click(frm.mnuDataPrint),
                               Sub(f)
                                   CType(f, frmPrnData).lstTitle.SetItemChecked(4, False)
                                   CType(f, frmPrnData).btnPrint.PerformClick()
                               End Sub, ModalAnswers.Ok)
                 ' These values are four beams down and one column across, so four ticked beams
                 ' exactly fill one page.
                 Assert.Equal({4, 1}, {pr_yn, pr_xn})
                 Assert.Equal(1, n)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintStyleIsKept()
        OnUi(Sub()
                 Run(Sub() Click(frm.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "梁"))
                 Assert.Equal("梁", pr_caption)
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfIsWritten()
        OnUi(Sub()
                 WriteCases(2)
                 Dim pdf = Path("a.pdf")
                 ' No declines opening the PDF, so the question is the last text recorded.
                 Dim said = Run(Sub() Click(frm.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.Contains("このPDF文書を開きますか", said.Last())
                 Assert.Contains("Y2", PdfText(pdf))
             End Sub)
    End Sub

    <Fact>
    Public Sub TrialRefusesPdfPrintAndSave()
        OnUi(Sub()
                 WriteCases(1)
                 ' In trial mode PDF and print each refuse with one message. Save As accepts a
                 ' path, but the trial message comes up and no file is written.
                 bTrial = True
                 Assert.Contains("体験版ではこの機能は使用できません", Run(Sub() Click(frm.mnuPdf)).Single())
                 Assert.Contains("体験版ではこの機能は使用できません", Run(Sub() Click(frm.mnuPrint)).Single())
                 Dim file = Path("t.P12")
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file), ModalAnswers.Ok)
                 Assert.False(IO.File.Exists(file))
             End Sub)
    End Sub

    ' ---- edit ----------------------------------------------------------------------------------

    <Fact>
    Public Sub CopyCasesBackIntoTheInputs()
        OnUi(Sub()
                 WriteCases(2)
                 ' ToolBar1 button 4 copies the last confirmed beam, Y2, back into every input.
                 Press(frm.ToolBar1, 4)
                 Assert.Equal("Y2", frm.txtTitle.Text)
                 Assert.Equal("400", frm.txtDatf10.Text)
                 Assert.Equal("600", frm.txtDatf20.Text)
                 ' mnuCopy2 lets a beam be picked by title. Index 0 is Y1.
                 Run(Sub() Click(frm.mnuCopy2), Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                 Assert.Equal("Y1", frm.txtTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SortAndDeleteCases()
        OnUi(Sub()
                 WriteCases(3)
                 Run(Sub() Click(frm.mnuSort), Ok(Sub(f)
                                                      Dim d = CType(f, frmSort)
                                                      ' Index 2 is Y3. Moving it up once swaps it with Y2,
                                                      ' which gives Y1, Y3, Y2.
                                                      d.lstTitle.SelectedIndex = 2
                                                      d.btnUp.PerformClick()
                                                  End Sub))
                 Assert.Equal({"Y1", "Y3", "Y2"}, {get_title(1), get_title(2), get_title(3)})
                 ' Ticking index 0 deletes Y1. said(1) is the second text recorded, the
                 ' confirmation after the delete dialog itself, and Yes answers it.
                 Dim said = Run(Sub() Click(frm.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 Assert.Contains("1個のデータを削除してもよろしいですか", said(1))
                 Assert.Equal(2, counter)
                 Assert.Equal("Y3", get_title(1))
                 Assert.Equal("2", frm.lblCount.Text)
             End Sub)
    End Sub

    ' ---- the update form (frmYuko0) ------------------------------------------------------------

    <Fact>
    Public Sub UpdateFormBrowsesCalculatesAndReturns()
        OnUi(Sub()
                 WriteCases(3)
                 ' ToolBar2 button 1 opens the update window on the last beam, showing position 3
                 ' of 3.
                 Press(frm.ToolBar2, 1)
                 Dim u = Update0()
                 Assert.Equal("Y3", u.cboTitle.Text)
                 Assert.Equal("3 / 3", u.lblCount.Text)
                 Click(u.mnuBefore)
                 Assert.Equal("Y2", u.cboTitle.Text)
                 Press(u.ToolBar2, 1)
                 Assert.Equal("Y1", u.cboTitle.Text)
                 ' mnuBefore is disabled on the first beam, so the window cannot move before
                 ' position 1.
                 Assert.False(u.mnuBefore.Enabled)
                 Press(u.ToolBar2, 2)
                 ' After ToolBar2 button 2 and then mnuNext, the window ends on beam 3 of 3.
                 Click(u.mnuNext)
                 Assert.Equal("3 / 3", u.lblCount.Text)
                 u.cboTitle.SelectedIndex = 0                            ' picking a title moves there
                 Assert.Equal("1 / 3", u.lblCount.Text)
                 u.txtDatf30.Text = "400"                                ' Qd 400: rQd + sQd = 400
                 ' Calculating here also stores the beam, so mnuReturn later brings back 400 and
                 ' not the unsaved 9999.
                 u.btnCalc.PerformClick()                                ' calculates and stores the case
                 Assert.InRange(CInt(u.lblResf0.Text) + CInt(u.lblResf10.Text), 399, 401)
                 u.txtDatf30.Text = "9999"
                 Click(u.mnuReturn)                                     ' back to the stored case
                 Assert.Equal("400", u.txtDatf30.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormErasesAddsAndCloses()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Assert.Contains("表示中のデータを抹消します", Run(Sub() Click(u.mnuErase), ModalAnswers.Yes).Single())
                 Assert.Equal(1, counter)
                 Assert.Equal("Y1", u.cboTitle.Text)
                 ' OnMouseWheel is protected, so it is called through reflection, with a delta of
                 ' 120 for one notch. The title combo answers the wheel with a single message
                 ' rather than moving between beams.
                 Assert.Contains("ホイール", Run(Sub() GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})).Single())
                 Press(u.ToolBar2, 0)                                   ' 追加 goes back to the data form
                 ' Closing only hides the window. mnuUpdate shows the same instance again, which
                 ' is why u is still the window being checked.
                 Click(u.mnuClose)
                 Assert.False(u.Visible)
                 Click(frm.mnuUpdate)
                 Assert.True(u.Visible)
                 ' Erasing the last remaining beam leaves counter at 0 and hides the update
                 ' window.
                 Run(Sub() Click(u.mnuErase), ModalAnswers.Yes)          ' the last case empties the list
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
             End Sub)
    End Sub

    ''' <summary>Erasing the only beam, then writing a new one: the update window opens on the new beam.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 WriteCases(1)
                 Click(frm.mnuUpdate)
                 Run(Sub() Click(Update0().mnuErase), ModalAnswers.Yes)
                 Assert.Equal(0, counter)
                 ' The main form must be active again before new input is typed, because the
                 ' update window was opened last.
                 Active(frm)
                 Enter("F9") : frm.txtDatf12.Text = "250"
                 Press(frm.ToolBar2, 0)
                 Click(frm.mnuUpdate)
                 ' The window reopens on the newly written F9 beam with its 250 hole, not on the
                 ' beam that was erased.
                 Assert.Equal({"F9", "250"}, {Update0().cboTitle.Text, Update0().txtDatf12.Text})
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 WriteCases(3)
                 Click(frm.mnuUpdate)
                 ' Setting SelectedIndex directly moves to Y1, while beam 3 keeps its own title
                 ' Y3.
                 Update0().cboTitle.SelectedIndex = 0
                 Assert.Equal({"Y1", "Y3"}, {Update0().cboTitle.Text, get_title(3)})
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormFileJobs()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Dim file = Path("u.P12"), zip = Path("u.zip"), xml = Path("u.xml")
                 Run(Sub() Click(u.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3712S}, Head(file))
                 Run(Sub() Click(u.mnuNameOld), ModalAnswers.FileName(Path("u_old.P12")))
                 Assert.Equal(3610S, Head(Path("u_old.P12"))(1))
                 Run(Sub() Click(u.mnuSaveZip), ModalAnswers.FileName(zip), Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "u"))
                 Run(Sub() Click(u.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 ' Starting a new list from the update window also hides that window.
                 Click(u.mnuNew)
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
                 Run(Sub() Click(frm.mnuOpen), ModalAnswers.FileName(file))
                 ' Importing the XML from the update window leaves counter at 2 and the combo with
                 ' two titles, so it does not add to the beams that were opened.
                 Run(Sub() Click(u.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal({2, 2}, {counter, u.cboTitle.Items.Count})
                 ' The zip read dialog is confirmed with no change, so its default pick is read.
                 Run(Sub() Click(u.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) Return))
                 Assert.Equal(zip, cur_path)
                 Run(Sub() Press(u.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal("Y2", u.cboTitle.Text)
                 ' A title typed into the combo is stored when Calculate runs, and the plain save
                 ' that follows writes it without a dialog.
                 u.cboTitle.Text = "K2"
                 u.btnCalc.PerformClick()
                 Assert.Empty(Run(Sub() Press(u.ToolBar1, 1)))        ' plain save over the open file
                 Assert.Equal("K2", get_title(2))
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormPrintAndToolJobs()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Assert.Equal(1, Pages(u.PrintDocument1, Sub() Press(u.ToolBar1, 2), ModalAnswers.Ok))
                 ' Each of these three jobs draws exactly one page for the two beams.
                 Assert.Equal(1, Pages(u.PrintDocument1, Sub() Press(u.ToolBar1, 3), ModalAnswers.Previewed))
                 Assert.Equal(1, Pages(u.PrintDocument1, Sub() Click(u.mnuDataPrint), Sub(f) CType(f, frmPrnData).btnPreview.PerformClick(), ModalAnswers.Previewed))
                 Dim pdf = Path("u.pdf")
                 Run(Sub() Click(u.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.True(IO.File.Exists(pdf))
                 Run(Sub() Click(u.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "更新"))
                 Assert.Equal("更新", pr_caption)
                 ' Picking index 2 in the last combo of the bar material dialog sets svi1(10) to
                 ' 2.
                 Run(Sub() ClickLink(u.LinkBarMat), Ok(Sub(f) ModalAnswers.AllControls(f).OfType(Of ComboBox)().Last().SelectedIndex = 2))
                 Assert.Equal(2, svi1(10))
                 Run(Sub() Click(u.mnuSort), Ok(Sub(f)
                                                    Dim d = CType(f, frmSort)
                                                    d.lstTitle.SelectedIndex = 1
                                                    d.btnUp.PerformClick()
                                                End Sub))
                 Assert.Equal("Y2", get_title(1))
                 Run(Sub() Click(u.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 ' Deleting one of two beams leaves the update window on 1 of 1.
                 Assert.Equal("1 / 1", u.lblCount.Text)
                 Assert.Empty(Run(Sub()
                                      Click(u.mnuContents)
                                      Click(u.mnuSearch)
                                  End Sub))
                 t_count = 0
                 ' With t_count zeroed, ending from the update window closes the whole program,
                 ' including the main form.
                 Click(u.mnuEnd)                                        ' ends the program
                 Assert.True(frm.IsDisposed)
             End Sub)
    End Sub

    ' ---- tools and inputs ----------------------------------------------------------------------

    <Fact>
    Public Sub BarMaterialPerSizeIsChosen()
        OnUi(Sub()
                 ' Picking index 3 in the first combo sets svi1(0) to 3 and writes the choice
                 ' under the start registry key.
                 Run(Sub() ClickLink(frm.LinkBarMat), Ok(Sub(f) ModalAnswers.AllControls(f).OfType(Of ComboBox)().First().SelectedIndex = 3))
                 Assert.Equal(3, svi1(0))
                 Assert.Equal("30011111111", Registry.CurrentUser.OpenSubKey(strKeyStart).GetValue(VAL_BAR_MAT))
             End Sub)
    End Sub

    <Fact>
    Public Sub InputsEnableTheirFields()
        OnUi(Sub()
                 ' The reinforcement count stays disabled until chkBar1 is ticked. Each tick below
                 ' enables only its own fields.
                 Assert.False(frm.txtDati5.Enabled)
                 frm.chkBar1.Checked = True
                 Assert.True(frm.txtDati5.Enabled)
                 frm.chkBar2.Checked = True
                 Assert.True(frm.cboBar3.Enabled)
                 frm.chkBar3.Checked = True
                 Assert.True(frm.txtDatf18.Enabled)
                 Assert.False(frm.txtDatf17.Enabled)                    ' mesh area only for 断面積
                 ' Mesh index 2 enables the mesh area field, which stays disabled for the other
                 ' mesh choices checked here.
                 frm.cboMesh.SelectedIndex = 2
                 Assert.True(frm.txtDatf17.Enabled)
                 Assert.True(frm.txtDatf30.Enabled)
                 frm.chkQd.Checked = True                                ' yield shears: slab bars and α
                 Assert.False(frm.txtDatf30.Enabled)
                 Assert.True(frm.txtDatf16.Enabled)
                 frm.chkSame.Checked = True
                 Assert.False(frm.txtDatf25.Enabled)
                 frm.chkSame.Checked = False
                 Assert.True(frm.txtDatf25.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpOpensNothingWithoutTheHelpFile()
        OnUi(Sub()
                 ' With no help file present, both help items return without opening any window.
                 Assert.Empty(Run(Sub()
                                      Click(frm.mnuContents)
                                      Click(frm.mnuSearch)
                                  End Sub))
             End Sub)
    End Sub

    ' ---- the start check -----------------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStopsWithoutTheLaunchersSwitch()
        OnUi(Sub()
                 Dim ok As Boolean = True
                 ' Called directly from the test process, get_user_info returns False and shows a
                 ' single message ending in -1.
                 Assert.Contains("起動情報に誤りがあります(-1)", Run(Sub() ok = get_user_info()).Single())
                 Assert.False(ok)
             End Sub)
    End Sub
End Class
