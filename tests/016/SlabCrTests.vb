''' <summary>
''' 床のひび割れ (P09): every job of frmSlabCr and frmSlabCr0, run through their own menus,
''' toolbars and dialogs from behind the start check.
''' </summary>
Public Class SlabCrTests
    Implements IDisposable

    ''' <summary>
    ''' The data-entry form under test. The constructor builds a fresh one for each test, and
    ''' Dispose closes it, so no input, count or menu state carries from one test to the next
    ''' through this field.
    ''' </summary>
    Private frm As frmSlabCr

    Public Sub New()
        ' Runs on the UI thread through OnUi, like every test body. SrcFamily.Start runs before
        ' frmSlabCr is constructed, so whatever it prepares is in place when the form loads. The
        ' form is then shown and passed to Active.
        OnUi(Sub()
                 SrcFamily.Start()
                 frm = New frmSlabCr
                 frm.Show()
                 Active(frm)
             End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Zeroes t_count before Close, as UpdateFormPrintAndToolJobs does before mnuEnd, because
        ' no ModalAnswers is in scope here to answer a question on closing. The False argument to
        ' DeleteSubKeyTree stops a missing key from throwing. Removing the key keeps the window
        ' position that a closing form stores from reaching the next test.
        OnUi(Sub()
                 t_count = 0
                 frm.Close()
                 frm.Dispose()
                 Registry.CurrentUser.DeleteSubKeyTree(strKeyStart, False)
             End Sub)
    End Sub

    ' ---- helpers -------------------------------------------------------------------------------

    ''' <summary>Types one slab: t 150 mm, cover 30 mm, M 10 kN·m, shrinkage 3 x1.0E-4, tension
    ''' bars D10D13 @200, compression bars ignored, target width 0.3 mm, Fc 21, width at the bars.</summary>
    Private Sub Enter(title As String, Optional m As String = "10")
        ' The boxes map as follows: txtDatf10 is thickness, 11 is cover, 12 is moment, 13 is
        ' shrinkage, 14 is tension spacing, 15 is compression spacing and 16 is target width. The
        ' error names in CalcRejectsWrongInput and the later tests match this order. cboBar0 index
        ' 1 is the D10D13 choice that the XML export writes out. chkGamma checked drops the
        ' compression bars, and chkFace unchecked gives the width at the bars.
        frm.txtDatf10.Text = "150" : frm.txtDatf11.Text = "30" : frm.txtDatf12.Text = m
        frm.txtDatf13.Text = "3" : frm.txtDatf14.Text = "200" : frm.txtDatf15.Text = "200"
        frm.txtDatf16.Text = "0.3"
        frm.cboFc.Text = "21"
        frm.cboBar0.SelectedIndex = 1
        frm.chkGamma.Checked = True
        frm.chkFace.Checked = False
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>Confirms n slabs named S1..Sn through the toolbar's 確定 button.</summary>
    Private Sub WriteCases(n As Integer)
        ' Retypes every input on each pass because confirming clears the thickness and the moment
        ' (see WriteConfirmsCaseAndKeepsTheSlabsDefaults). Button 0 of ToolBar2 then confirms case
        ' Si, so n passes leave counter at n.
        For i As Integer = 1 To n
            Enter("S" & i)
            PressTool(frm.ToolBar2, 0)
        Next
    End Sub

    ''' <summary>Runs a job, answering its modal windows in order; returns what they said.</summary>
    Private Shared Function Run(job As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        ' ModalAnswers exists before the job starts, so it is in place for the first modal window
        ' the job opens. Each answer handles the next window in turn. DoEvents lets posted work
        ' finish before Texts is read, such as the OK click that Ok posts with BeginInvoke. An
        ' empty list means the job raised no window at all, which many assertions use.
        Using m As New ModalAnswers(answers)
            job()
            Application.DoEvents()
            Return m.Texts
        End Using
    End Function

    ''' <summary>Runs a step on a shared dialog, then clicks its own OK button (posted, so that a
    ''' message box it opens comes after this step).</summary>
    Private Shared Function Ok(act As Action(Of Form)) As Action(Of Form)
        ' Matches the button by the name btnOK, ignoring case, or by the caption OK. First throws
        ' if a dialog has neither. The click is posted rather than made directly, so this answer
        ' returns first. A message box that the OK handler opens is then taken by the next answer
        ' in Run's list, as in XmlImportBrokenAfterARecord or Delete's confirmation.
        Return Sub(f)
                   act(f)
                   Dim b = ModalAnswers.AllControls(f).OfType(Of Button)().First(Function(x) x.Name.Equals("btnOK", StringComparison.OrdinalIgnoreCase) OrElse x.Text = "OK")
                   f.BeginInvoke(New Action(AddressOf b.PerformClick))
               End Sub
    End Function

    Private Shared Sub Click(item As MenuItem)
        ' DoEvents after the click lets the handler's posted messages run, so the assertions see
        ' the form's final state.
        item.PerformClick()
        Application.DoEvents()
    End Sub

    Private Function Update0() As frmSlabCr0
        ' Takes the newest frmSlabCr0 among the open forms; Last throws if none is open. The same
        ' instance is hidden by mnuClose and shown again by mnuUpdate, so the reference stays
        ' valid across those calls.
        Dim u = Application.OpenForms.OfType(Of frmSlabCr0)().Last()
        Active(u)
        Return u
    End Function

    Private Shared Function Path(name As String) As String
        ' Every file a test writes goes under SrcFamily.Work.
        Return IO.Path.Combine(SrcFamily.Work, name)
    End Function

    ''' <summary>The two Int16 of a result file's head: record count and version word.</summary>
    Private Shared Function Head(file As String) As Short()
        ' BinaryReader reads little-endian, so these are the file's first four bytes. A
        ' current-format save of two cases gives {2, 3709}, and the old format with one case gives
        ' {1, 3610}.
        Using r As New IO.BinaryReader(IO.File.OpenRead(file))
            Return {r.ReadInt16(), r.ReadInt16()}
        End Using
    End Function

    Private Function Results() As String()
        ' The result labels in order. Per the worked example, 0 is lav in mm, 1 is εtav, 2 is σt,
        ' 3 is Wav, 4 is the surface width (empty when the width is taken at the bars), 5 is Wmax,
        ' 6 is the verdict, and 7 and 8 are σt and M worked back from the target width.
        Return {frm.lblResf0, frm.lblResf1, frm.lblResf2, frm.lblResf3, frm.lblResf4, frm.lblResf5, frm.lblResf6, frm.lblResf7, frm.lblResf8}.Select(Function(l) l.Text).ToArray()
    End Function

    ' ---- calculation ---------------------------------------------------------------------------

    ' Worked by hand (cm, kgf; Es 2.05E6): D10D13 is φ 1.15, a 0.99 cm², so 0.99 x 1000 / 200 =
    ' 4.95 cm²/m; pe = 4.95 / ((2 x 3 + 1.15) x 100) = 0.006923; lav = 2 (3 + 2) + 0.0375 x 1.15 /
    ' 0.006923 = 16.23 cm (162.3 mm); d = 15 - 3.575 = 11.425, j = 7/8 d = 9.997;
    ' σt = 1000 x 100 / 4.95 / 9.997 = 2020.8 (202.1 N/mm²). The discriminant
    ' (2000σt - 0.8Es)² - 8000Es(0.7Fc/pe - 0.8σt) is negative, so εtav is the lower limit
    ' (σt - 1050) / Es = 4.74E-4; Wav = 16.23 x (4.74 + 3)E-4 = 0.01255 cm (0.13 mm), Wmax = 1.5 x
    ' = 0.19 mm < 0.3. Back from 0.3 mm: εtav = 0.02 / 16.23 - 3E-4 = 9.32E-4, w = 1.25 / (2500 x
    ' 9.32E-4 + 1) = 0.375, σt = 9.32E-4 Es + 0.375 x 14.7 / 0.006923 = 2708 (270.8), M = 2708 x 4.95
    ' x 9.997 / 1E5 x 10 = 13.4 kN·m.
    <Fact>
    Public Sub CalcShowsCrackWidthsAndTheMomentAtTheTargetWidth()
        ' Run with no answers asserts that no message box appears. Each label is compared with the
        ' hand-worked figures above: Wmax 0.19 is under 0.3, so the verdict reads as met and stays
        ' black. lblResf4 is empty because chkFace is off.
        OnUi(Sub()
                 Enter("S1")
                 Assert.Empty(Run(Sub() frm.btnCalc.PerformClick()))
                 Assert.Equal({"162.3", "4.74 x1.0E-4", "202.1", "0.13", "", "0.19", "目標性能が確保されている", "270.8", "13.4"}, Results())
                 Assert.Equal(Color.Black, frm.lblResf6.ForeColor)
             End Sub)
    End Sub

    ' At the surface: y = 4.95 / (11.425 x 100) = 0.004333, n 15, xn = 11.425 x 15 x 0.004333 x
    ' (√(1 + 2 / (15 x 0.004333)) - 1) = 3.443 cm; Ws = 0.1255 x (15 - 3.443) / (11.425 - 3.443) =
    ' 0.18 mm, Wmax = 0.27 mm. M 20 doubles σt (404.2): the discriminant is positive and gives
    ' εtav 17.28E-4, Wmax = 1.5 x 16.23 x 20.28E-4 x 10 = 0.49 mm > 0.3, in red.
    <Fact>
    Public Sub CalcAtTheSurfaceAndAFailedTarget()
        ' With chkFace on, the width is also taken at the surface (0.18) and Wmax follows it: 1.5
        ' × 0.18 = 0.27. The second Enter resets chkFace to False, so the moment-20 case is judged
        ' at the bars and 0.49 exceeds 0.3, giving the red failed verdict.
        OnUi(Sub()
                 Enter("S1")
                 frm.chkFace.Checked = True
                 Click(frm.mnuCalc)
                 Assert.Equal({"0.18", "0.27"}, {frm.lblResf4.Text, frm.lblResf5.Text})
                 Enter("S1", "20")
                 Click(frm.mnuCalc)
                 Assert.Equal({"404.2", "17.28 x1.0E-4", "0.49"}, {frm.lblResf2.Text, frm.lblResf1.Text, frm.lblResf5.Text})
                 Assert.Equal("目標性能が確保されていない", frm.lblResf6.Text)
                 Assert.Equal(Color.Red, frm.lblResf6.ForeColor)
             End Sub)
    End Sub

    ' With no target width the widths of the first case stand (Wmax 0.19 mm), nothing is worked
    ' back, and the case is stored.
    <Fact>
    Public Sub NoTargetWidthStillCalculatesAndStores()
        ' A target width of 0 is accepted rather than rejected. The widths are shown, the two
        ' worked-back labels 7 and 8 stay empty, and mnuWrite stores the case with no message.
        OnUi(Sub()
                 Enter("S1")
                 frm.txtDatf16.Text = "0"
                 Assert.Empty(Run(Sub() Click(frm.mnuCalc)))
                 Assert.Equal({"162.3", "0.13", "0.19", "", ""}, {frm.lblResf0.Text, frm.lblResf3.Text, frm.lblResf5.Text, frm.lblResf7.Text, frm.lblResf8.Text})
                 Click(frm.mnuWrite)
                 Assert.Equal(1, counter)
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row gives a box, a bad value and the field name the error must quote. Cover 200 is
    ''' larger than the 150 thickness, a moment of 0 is refused, and the other rows leave a box
    ''' empty. The first calculation fills all nine labels, so finding them all empty afterwards
    ''' proves that a rejected calculation clears old results. Single asserts that exactly one
    ''' message appears.
    ''' </summary>
    <Theory>
    <InlineData("txtDatf10", "", "スラブ厚")>
    <InlineData("txtDatf11", "200", "主筋のかぶり厚")>
    <InlineData("txtDatf12", "0", "曲げモーメント")>
    <InlineData("txtDatf14", "", "引張側鉄筋の間隔")>
    <InlineData("cboFc", "", "コンクリート強度")>
    Public Sub CalcRejectsWrongInputAndClearsTheResults(box As String, value As String, name As String)
        OnUi(Sub()
                 Enter("S1")
                 Click(frm.mnuCalc)
                 frm.Controls.Find(box, True)(0).Text = value
                 Assert.Contains("[ " & name & " ] の値が誤っています", Run(Sub() Click(frm.mnuCalc)).Single())
                 Assert.True(Results().All(Function(s) s = ""))
             End Sub)
    End Sub

    <Fact>
    Public Sub CompressionSpacingIsNeededOnlyWhenTheBarsCount()
        ' An empty compression spacing passes while chkGamma drops the compression bars. Once the
        ' bars count, the same blank box raises the 圧縮側鉄筋の間隔 error.
        OnUi(Sub()
                 Enter("S1")
                 frm.txtDatf15.Text = ""
                 Assert.Empty(Run(Sub() Click(frm.mnuCalc)))
                 frm.chkGamma.Checked = False
                 Assert.Contains("[ 圧縮側鉄筋の間隔 ]", Run(Sub() Click(frm.mnuCalc)).Single())
             End Sub)
    End Sub

    <Fact>
    Public Sub WriteConfirmsCaseAndKeepsTheSlabsDefaults()
        ' After the confirm the count shows 1, thickness and moment are cleared, and cover and
        ' tension spacing keep their values for the next slab. A second write with the blank
        ' thickness is refused and adds nothing, so counter stays 1.
        OnUi(Sub()
                 WriteCases(1)
                 Assert.Equal("1", frm.lblCount.Text)
                 Assert.Equal({"", "30", "", "200"}, {frm.txtDatf10.Text, frm.txtDatf11.Text, frm.txtDatf12.Text, frm.txtDatf14.Text})
                 Assert.True(frm.mnuSave.Enabled)
                 Assert.Contains("[ スラブ厚 ]", Run(Sub() Click(frm.mnuWrite)).Single())
                 Assert.Equal(1, counter)
             End Sub)
    End Sub

    ' ---- file ----------------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAsWritesTheRecordsThenOpenReadsThemBack()
        ' Layout checked below: a 5-byte head (the two Int16 read by Head plus one flag byte),
        ' then 291 bytes per record. In the second record, datf(0) is a Single 51 bytes in and
        ' resf(4) is a Double further on. 202.08 is σt of S2 in N/mm², compared to two places.
        ' Reopening through ToolBar1 button 0 loads both cases, sets cur_name to the file name
        ' without its extension, and shows the last case with its stored Wmax.
        OnUi(Sub()
                 WriteCases(2)
                 Dim file = Path("a.P09")
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3709S}, Head(file))
                 Dim b = IO.File.ReadAllBytes(file)
                 Assert.Equal(5 + 2 * 291, b.Length)                     ' head, flags, two 291-byte records
                 Assert.Equal(150.0F, BitConverter.ToSingle(b, 5 + 291 + 51))   ' datf(0) after the title
                 Assert.Equal(202.08, BitConverter.ToDouble(b, 5 + 291 + 51 + 60 + 20 + 4 * 8), 2)   ' resf(4)
                 Click(frm.mnuNew)
                 Assert.Equal(0, counter)
                 Run(Sub() PressTool(frm.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal(2, counter)
                 Assert.Equal("a", cur_name)
                 Assert.Equal("S2", Update0().cboTitle.Text)
                 Assert.Equal("0.19", Update0().lblResf5.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatAndPlainSave()
        ' mnuNameOld writes the 3610 head. The plain save on ToolBar1 button 1 then writes over
        ' the same path with no dialog, and it writes the current 3709 head with both records, not
        ' the old format.
        OnUi(Sub()
                 WriteCases(1)
                 Run(Sub() Click(frm.mnuNameOld), ModalAnswers.FileName(Path("old.P09")))
                 Assert.Equal({1S, 3610S}, Head(Path("old.P09")))
                 WriteCases(1)
                 Assert.Empty(Run(Sub() PressTool(frm.ToolBar1, 1)))
                 Assert.Equal({2S, 3709S}, Head(Path("old.P09")))
             End Sub)
    End Sub

    <Fact>
    Public Sub EndWhoseSaveAsIsCancelledStaysOpen()
        OnUi(Sub()
                 WriteCases(1)
                 ' Clearing both names makes the cases count as never saved, so ending has to go
                 ' through Save As. Run answers exactly two windows, and the cancelled Save As
                 ' leaves the form open with its case.
                 cur_name = "" : cur_path = ""             ' never saved
                 ' 保存を行わずに終了? No: save first; then the Save As dialog is cancelled
                 Assert.Equal(2, Run(Sub() Click(frm.mnuEnd), ModalAnswers.No, ModalAnswers.Cancel).Count)
                 Assert.False(frm.IsDisposed)
                 Assert.True(frm.Visible)
                 Assert.Equal(1, counter)
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        ' The frmWriteZip box names the entry, and cur_name takes that name. Opening lists the
        ' entry with the .P09 extension as the first item, loads both cases, and points cur_path
        ' at the zip itself.
        OnUi(Sub()
                 WriteCases(2)
                 Dim zip = Path("a.zip")
                 Run(Sub() Click(frm.mnuSaveZip), ModalAnswers.FileName(zip), Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "slab"))
                 Assert.Equal("slab", cur_name)
                 Click(frm.mnuNew)
                 Dim listed As String = ""
                 Run(Sub() Click(frm.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) listed = CType(f, frmReadZip).ListView1.Items(0).Text))
                 Assert.Equal("slab.P09", listed)
                 Assert.Equal(2, counter)
                 Assert.Equal(zip, cur_path)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewAndEndAskBeforeDroppingUnsavedCases()
        ' Answering No to the loss warning keeps the case, and Cancel on ending keeps the form.
        ' Once New has cleared every case, mnuSave is disabled and ending asks nothing: the form
        ' is disposed and its Left is stored under strKeyStart, which Dispose later removes.
        OnUi(Sub()
                 WriteCases(1)
                 Assert.Contains("現在の確定データが失われます", Run(Sub() Click(frm.mnuNew), ModalAnswers.No).Single())
                 Assert.Equal(1, counter)
                 Run(Sub() Click(frm.mnuEnd), ModalAnswers.Cancel)
                 Assert.True(frm.Visible)
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Assert.Equal(0, counter)
                 Assert.False(frm.mnuSave.Enabled)
                 Click(frm.mnuEnd)
                 Assert.True(frm.IsDisposed)
                 Assert.Equal(frm.Left, CInt(Registry.CurrentUser.OpenSubKey(strKeyStart).GetValue("Left")))
             End Sub)
    End Sub

    ' ---- XML -----------------------------------------------------------------------------------

    <Fact>
    Public Sub XmlExportWithSampleStylesheetThenImport()
        ' The export dialog is filled in and then OK is posted. With chkHtm and chkXsl set, an
        ' HTML file is also written next to the XML. The import after New reads both records back,
        ' and the update form opens on the last one with its inputs, including the bar choice
        ' index.
        OnUi(Sub()
                 WriteCases(2)
                 Dim xml = Path("a.xml"), htm = Path("a.htm")
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f)
                                                        Dim d = CType(f, frmExpXml)
                                                        d.txtXmlPath.Text = xml
                                                        d.chkHtm.Checked = True
                                                        d.chkXsl.Checked = True
                                                        d.txtHtmPath.Text = htm
                                                    End Sub))
                 Dim text = IO.File.ReadAllText(xml)
                 Assert.Contains("<Name>S2</Name>", text)
                 Assert.Contains("<引張側配筋>D10D13@200</引張側配筋>", text)
                 Assert.Contains("<Wmax>0.19</Wmax>", text)
                 Assert.Contains("S1", IO.File.ReadAllText(htm))
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal(2, counter)
                 Dim u = Update0()
                 Assert.Equal("S2", u.cboTitle.Text)
                 Assert.Equal({"150", "10", "200", "21"}, {u.txtDatf10.Text, u.txtDatf12.Text, u.txtDatf14.Text, u.cboFc.Text})
                 Assert.Equal(1, u.cboBar0.SelectedIndex)
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportAfterACalculationShowsNoResults()
        ' The cases were only confirmed, never calculated, and the import brings back inputs
        ' without the result labels.
        OnUi(Sub()
                 WriteCases(1)
                 Dim xml = Path("r.xml")
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml))
                 Dim u = Update0()
                 ' imported inputs are stored without results until they are calculated again
                 Assert.Equal({"", "", ""}, {u.lblResf0.Text, u.lblResf5.Text, u.lblResf6.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfAnotherFileKeepsTheCases()
        ' Zeroing t_count first means the first window here is the file dialog. A P09 root with no
        ' records brings one message, answered Ok, and the stored case is left as it was.
        OnUi(Sub()
                 WriteCases(1)
                 t_count = 0
                 Dim bad = Path("bad.xml")
                 IO.File.WriteAllText(bad, "<P09><Other/></P09>")
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(bad), ModalAnswers.Ok)
                 Assert.Equal(1, counter)
                 Assert.Equal("S1", get_title(1))
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two slabs stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        ' BreakAfterRecords damages the exported file. Here a Yes comes before the file dialog.
        ' The last message reports no readable data, and both stored slabs survive, so a failed
        ' import replaces nothing.
        OnUi(Sub()
                 WriteCases(2)
                 Dim xml = Path("broken.xml")
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 BreakAfterRecords(xml)
                 Dim said = Run(Sub() Click(frm.mnuImpXml), ModalAnswers.Yes, ModalAnswers.FileName(xml))
                 Assert.Contains("読込み可能なデータがありません", said.Last())
                 Assert.Equal(2, counter)
                 Assert.Equal("S2", get_title(2))
             End Sub)
    End Sub

    ' ---- print ---------------------------------------------------------------------------------

    ''' <summary>Counts the pages the form's document draws (into a preview controller).</summary>
    Private Shared Function Pages(doc As PrintDocument, job As Action, ParamArray answers() As Action(Of Form)) As Integer
        ' Counts PrintPage events through a handler added only for this run. The
        ' PreviewPrintController sends the pages nowhere. Removing the handler afterwards keeps a
        ' later count on the same document from adding to this one.
        Dim n As Integer = 0
        Dim count As PrintPageEventHandler = Sub(s, e) n += 1
        AddHandler doc.PrintPage, count
        doc.PrintController = New PreviewPrintController
        Run(job, answers)
        RemoveHandler doc.PrintPage, count
        Return n
    End Function

    ''' <summary>
    ''' Repaints the preview control before dismissing the window, so the previewed pages are drawn
    ''' and counted.
    ''' </summary>
    Private Shared ReadOnly Seen As Action(Of Form) = Sub(f)
                                                          CType(f, frmPreview).PrintPreviewControl1.Refresh()
                                                          ModalAnswers.Ok(f)
                                                      End Sub

    <Fact>
    Public Sub PrintPreviewAndDataPrint()
        ' ToolBar1 button 2 prints one page. Button 3 previews and then prints, so the same page
        ' is counted twice. In the data print, the first title is unchecked before printing, and
        ' onoff and pr_some_data hold the state that dialog leaves behind.
        OnUi(Sub()
                 WriteCases(2)
                 Assert.Equal(1, Pages(frm.PrintDocument1, Sub() PressTool(frm.ToolBar1, 2), ModalAnswers.Ok))
                 Assert.Equal(2, Pages(frm.PrintDocument1, Sub() PressTool(frm.ToolBar1, 3), Seen, ModalAnswers.Ok))   ' preview, then print
                 Assert.Equal(1, Pages(frm.PrintDocument1, Sub() Click(frm.mnuDataPrint),
                                       Sub(f)
                                           Dim d = CType(f, frmPrnData)
                                           d.lstTitle.SetItemChecked(0, False)
                                           d.btnPrint.PerformClick()
                                       End Sub, ModalAnswers.Ok))
                 Assert.Equal({0, 0, 1}, onoff.Take(3))
                 Assert.Equal(0, pr_some_data)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintStyleIsKept()
        OnUi(Sub()
                 ' The caption typed in the print-style dialog reaches pr_caption, and a font size
                 ' is written under KEY_PRINTER.
                 Run(Sub() Click(frm.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "ひび割れ"))
                 Assert.Equal("ひび割れ", pr_caption)
                 Assert.NotNull(Registry.CurrentUser.OpenSubKey(KEY_PRINTER).GetValue("FontSize1"))
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfIsWrittenAndRefusedInTrial()
        ' After writing the PDF, the program asks whether to open it, and No keeps the test from
        ' launching a viewer. With bTrial set, mnuPdf gives only the trial refusal, with no file
        ' dialog. Save As still shows its dialog but ends on a message and writes no file.
        OnUi(Sub()
                 WriteCases(2)
                 Dim pdf = Path("a.pdf")
                 Dim said = Run(Sub() Click(frm.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.Contains("このPDF文書を開きますか", said.Last())
                 Assert.Contains("床のひび割れ", PdfText(pdf))
                 bTrial = True
                 Assert.Contains("体験版ではこの機能は使用できません", Run(Sub() Click(frm.mnuPdf)).Single())
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(Path("t.P09")), ModalAnswers.Ok)
                 Assert.False(IO.File.Exists(Path("t.P09")))
             End Sub)
    End Sub

    ' ---- edit ----------------------------------------------------------------------------------

    <Fact>
    Public Sub CopyLastOrChosenCaseBackIntoTheInputs()
        ' ToolBar1 button 4 copies the last confirmed case, including the chkGamma state, back
        ' into the inputs. mnuCopy2 copies the case picked in frmTitle instead.
        OnUi(Sub()
                 WriteCases(2)
                 PressTool(frm.ToolBar1, 4)
                 Assert.Equal({"S2", "150", "10"}, {frm.txtTitle.Text, frm.txtDatf10.Text, frm.txtDatf12.Text})
                 Assert.True(frm.chkGamma.Checked)
                 Run(Sub() Click(frm.mnuCopy2), Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                 Assert.Equal("S1", frm.txtTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SortAndDelete()
        ' Selecting S3 (index 2) and pressing Up swaps it with S2. In the delete, said(1) is the
        ' second window, the confirmation, and it quotes the number of checked cases. The
        ' remaining cases close up from index 1, and the count label follows.
        OnUi(Sub()
                 WriteCases(3)
                 Run(Sub() Click(frm.mnuSort), Ok(Sub(f)
                                                      Dim d = CType(f, frmSort)
                                                      d.lstTitle.SelectedIndex = 2
                                                      d.btnUp.PerformClick()
                                                  End Sub))
                 Assert.Equal({"S1", "S3", "S2"}, {get_title(1), get_title(2), get_title(3)})
                 Dim said = Run(Sub() Click(frm.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 Assert.Contains("1個のデータを削除してもよろしいですか", said(1))
                 Assert.Equal({"S3", "S2"}, {get_title(1), get_title(2)})
                 Assert.Equal("2", frm.lblCount.Text)
             End Sub)
    End Sub

    ' ---- the update form (frmSlabCr0) ----------------------------------------------------------

    <Fact>
    Public Sub UpdateFormBrowsesCalculatesAndReturns()
        ' The update form opens on the last case (3 / 3). Its ToolBar2 button 1 steps back like
        ' mnuBefore, and button 2 steps forward like mnuNext. mnuBefore is disabled on the first
        ' case. Picking from cboTitle moves the position too. Calculating stores the case, so
        ' mnuReturn restores the stored moment 20 over the typed 99.
        OnUi(Sub()
                 WriteCases(3)
                 PressTool(frm.ToolBar2, 1)
                 Dim u = Update0()
                 Assert.Equal({"S3", "3 / 3"}, {u.cboTitle.Text, u.lblCount.Text})
                 Click(u.mnuBefore)
                 PressTool(u.ToolBar2, 1)
                 Assert.Equal("S1", u.cboTitle.Text)
                 Assert.False(u.mnuBefore.Enabled)
                 PressTool(u.ToolBar2, 2)
                 Click(u.mnuNext)
                 Assert.Equal("3 / 3", u.lblCount.Text)
                 u.cboTitle.SelectedIndex = 0
                 Assert.Equal("1 / 3", u.lblCount.Text)
                 u.txtDatf12.Text = "20"
                 u.btnCalc.PerformClick()                               ' calculates and stores the case
                 Assert.Equal("0.49", u.lblResf5.Text)
                 Assert.Equal(Color.Red, u.lblResf6.ForeColor)
                 u.txtDatf12.Text = "99"
                 Click(u.mnuReturn)
                 Assert.Equal("20", u.txtDatf12.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormErasesAddsAndCloses()
        ' Erasing the shown last case leaves S1. The mouse wheel is raised through reflection on
        ' the protected OnMouseWheel; 120 is one wheel notch. It brings a message instead of
        ' changing the case. mnuClose only hides the form, and mnuUpdate shows the same instance
        ' again. Erasing the only case hides it.
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Assert.Contains("表示中のデータを抹消します", Run(Sub() Click(u.mnuErase), ModalAnswers.Yes).Single())
                 Assert.Equal({"1", "S1"}, {CStr(counter), u.cboTitle.Text})
                 Assert.Contains("ホイール", Run(Sub() GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})).Single())
                 PressTool(u.ToolBar2, 0)                               ' 追加 goes back to the data form
                 Click(u.mnuClose)
                 Assert.False(u.Visible)
                 Click(frm.mnuUpdate)
                 Assert.True(u.Visible)
                 Run(Sub() Click(u.mnuErase), ModalAnswers.Yes)          ' the last case empties the list
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormFileJobs()
        ' Both saves and the zip and XML exports run from the update form. The XML import after
        ' opening the file leaves two cases, not four, so imported cases replace those held. The
        ' zip dialog is accepted with its defaults. K3 typed over the reopened K2 reaches the file
        ' through the plain save with no dialog.
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Dim file = Path("u.P09"), zip = Path("u.zip"), xml = Path("u.xml")
                 u.cboTitle.Text = "K2"                                  ' saving stores the shown case first
                 Run(Sub() Click(u.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3709S}, Head(file))
                 Assert.Equal("K2", get_title(2))
                 Run(Sub() Click(u.mnuNameOld), ModalAnswers.FileName(Path("u_old.P09")))
                 Assert.Equal(3610S, Head(Path("u_old.P09"))(1))
                 Run(Sub() Click(u.mnuSaveZip), ModalAnswers.FileName(zip), Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "u"))
                 Run(Sub() Click(u.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 Click(u.mnuNew)
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
                 Run(Sub() Click(frm.mnuOpen), ModalAnswers.FileName(file))
                 Run(Sub() Click(u.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal({2, 2}, {counter, u.cboTitle.Items.Count})
                 Run(Sub() Click(u.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) Return))
                 Assert.Equal(zip, cur_path)
                 Run(Sub() PressTool(u.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal("K2", u.cboTitle.Text)
                 u.cboTitle.Text = "K3"
                 Assert.Empty(Run(Sub() PressTool(u.ToolBar1, 1)))     ' plain save over the open file
                 Assert.Equal("K3", get_title(2))
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormPrintAndToolJobs()
        ' Previewed answers the preview window. The data print goes through the dialog's preview
        ' button, not its print button. Moving S2 up puts it first, and deleting the first checked
        ' case leaves 1 / 1. The help items on both forms open no message box. t_count is zeroed
        ' so that mnuEnd ends without a question and disposes frm too.
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Assert.Equal(1, Pages(u.PrintDocument1, Sub() PressTool(u.ToolBar1, 2), ModalAnswers.Ok))
                 Assert.Equal(1, Pages(u.PrintDocument1, Sub() PressTool(u.ToolBar1, 3), ModalAnswers.Previewed))
                 Assert.Equal(1, Pages(u.PrintDocument1, Sub() Click(u.mnuDataPrint), Sub(f) CType(f, frmPrnData).btnPreview.PerformClick(), ModalAnswers.Previewed))
                 Dim pdf = Path("u.pdf")
                 Run(Sub() Click(u.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.True(IO.File.Exists(pdf))
                 Run(Sub() Click(u.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "更新"))
                 Assert.Equal("更新", pr_caption)
                 Run(Sub() Click(u.mnuSort), Ok(Sub(f)
                                                    Dim d = CType(f, frmSort)
                                                    d.lstTitle.SelectedIndex = 1
                                                    d.btnUp.PerformClick()
                                                End Sub))
                 Assert.Equal("S2", get_title(1))
                 Run(Sub() Click(u.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 Assert.Equal("1 / 1", u.lblCount.Text)
                 Assert.Empty(Run(Sub()
                                      Click(u.mnuContents)
                                      Click(u.mnuSearch)
                                      Click(frm.mnuContents)
                                      Click(frm.mnuSearch)
                                  End Sub))
                 t_count = 0
                 Click(u.mnuEnd)                                        ' ends the program
                 Assert.True(frm.IsDisposed)
             End Sub)
    End Sub

    ' ---- the start check -----------------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStopsWithoutTheLaunchersSwitch()
        ' ok starts as True so that the False proves get_user_info returned it. Without the
        ' launcher's switch, the check shows the -1 start error once and stops.
        OnUi(Sub()
                 Dim ok As Boolean = True
                 Assert.Contains("起動情報に誤りがあります(-1)", Run(Sub() ok = get_user_info()).Single())
                 Assert.False(ok)
             End Sub)
    End Sub
End Class
