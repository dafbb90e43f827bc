''' <summary>
''' 梁の振動 (P08): every job of frmBeamEx and frmBeamEx0, run through their own menus,
''' toolbars and dialogs from behind the start check.
''' </summary>
Public Class BeamExTests
    Implements IDisposable

    ''' <summary>
    ''' The form under test. xUnit builds a new instance of this class for each test and disposes it
    ''' afterwards, so each test gets its own freshly shown frmBeamEx.
    ''' </summary>
    Private frm As frmBeamEx

    ''' <summary>
    ''' SrcFamily.Start runs before the form is created and shown, so the form loads after that call
    ''' has run. Active then makes it the form that the toolbar and menu jobs act on.
    ''' </summary>
    Public Sub New()
        OnUi(Sub()
                 SrcFamily.Start()
                 frm = New frmBeamEx
                 frm.Show()
                 Active(frm)
             End Sub)
    End Sub

    ''' <summary>
    ''' t_count is set to 0 before Close, as the tests also do before mnuEnd, so closing leaves no
    ''' question about written cases open. Deleting the strKeyStart tree removes what the form
    ''' stored on closing, such as the Left value that NewAndEndAskBeforeDroppingUnsavedCases reads,
    ''' so nothing carries over into the next test. The False argument keeps the call quiet when the
    ''' key is absent.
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

    ''' <summary>Types one beam: reinforced concrete 400 x 800, Fc 24, γ 24, φ 1, L 6 m simply
    ''' supported under W1 300 kN, frequency by formula, a 200 N weight dropped from 2 mm, judged by
    ''' the RC standard at environment factor 2.</summary>
    Private Sub Enter(title As String, Optional w As String = "200")
        ' Every input is set, not only the changed ones, because confirming a case clears some
        ' boxes and keeps others. The kind is set first, so EnterSteel can override it afterwards.
        frm.cboKind.SelectedIndex = 0
        frm.txtDatf10.Text = "400" : frm.txtDatf11.Text = "800" : frm.cboFc.Text = "24" : frm.cboGamma.Text = "24"
        frm.txtDatf18.Text = "1" : frm.txtDatf17.Text = "6" : frm.txtDatf19.Text = "" : frm.txtDatf110.Text = "300"
        ' The tests show what each frequency method needs. Index 0 takes a static deflection from
        ' txtDatf111. Index 1 is by formula. Index 2 takes a given frequency from txtDatf112. Both
        ' value boxes are blanked, so only the formula path is live.
        frm.cboFreq.SelectedIndex = 1 : frm.txtDatf111.Text = "" : frm.txtDatf112.Text = ""
        frm.txtDatf113.Text = w : frm.txtDatf114.Text = "2"
        ' With cboGuide at 0 the verdict uses cboLevel1, where index 1 is environment factor 2 and
        ' index 0 is factor 1. With cboGuide at 1 the verdict uses cboLevel2 instead.
        frm.cboGuide.SelectedIndex = 0 : frm.cboLevel1.SelectedIndex = 1 : frm.chkTeigen.Checked = False
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>Types the steel beam: H-600 x 200 x 11 x 17 r 13, L 6 m, W1 100 kN, a 100 N weight
    ''' from 1 mm, judged by the guideline at V-30.</summary>
    Private Sub EnterSteel(title As String)
        ' EnterSteel starts from the concrete entry and overwrites only what differs. The concrete
        ' width and depth keep their values, but the steel kind disables those boxes.
        Enter(title)
        frm.cboKind.SelectedIndex = 1
        frm.txtDatf12.Text = "600" : frm.txtDatf13.Text = "200" : frm.txtDatf14.Text = "11" : frm.txtDatf15.Text = "17" : frm.txtDatf16.Text = "13"
        frm.txtDatf110.Text = "100" : frm.txtDatf113.Text = "100" : frm.txtDatf114.Text = "1"
        frm.cboGuide.SelectedIndex = 1 : frm.cboLevel2.SelectedIndex = 1
    End Sub

    ''' <summary>Confirms n beams named S1..Sn through the toolbar's 確定 button.</summary>
    Private Sub WriteCases(n As Integer)
        ' Enter runs again for each case because 確定 clears the section, span and load boxes; W, h
        ' and φ survive it. Tool button 0 of ToolBar2 is 確定, and each press adds one case to
        ' counter.
        For i As Integer = 1 To n
            Enter("S" & i)
            PressTool(frm.ToolBar2, 0)
        Next
    End Sub

    ''' <summary>Runs a job, answering its modal windows in order; returns what they said.</summary>
    Private Shared Function Run(job As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        ' The answers are installed before the job starts, so a dialog opened inside the job is
        ' met by the next answer in the given order. DoEvents then drains posted clicks and
        ' messages before the collected texts are returned. An empty list means no modal window
        ' appeared.
        Using m As New ModalAnswers(answers)
            job()
            Application.DoEvents()
            Return m.Texts
        End Using
    End Function

    ''' <summary>Runs a step on a shared dialog, then clicks its own OK button (posted, so that a
    ''' message box it opens comes after this step).</summary>
    Private Shared Function Ok(act As Action(Of Form)) As Action(Of Form)
        ' The OK button is found by the name btnOK, matched without regard to case, or else by the
        ' text OK. First throws if neither is found. The click is posted with BeginInvoke, so it
        ' runs after this answer returns. A confirmation that OK raises then becomes a new modal
        ' window, and the next answer in Run's list handles it. SortAndDelete relies on this when
        ' its Yes answers the delete question.
        Return Sub(f)
                   act(f)
                   Dim b = ModalAnswers.AllControls(f).OfType(Of Button)().First(Function(x) x.Name.Equals("btnOK", StringComparison.OrdinalIgnoreCase) OrElse x.Text = "OK")
                   f.BeginInvoke(New Action(AddressOf b.PerformClick))
               End Sub
    End Function

    ''' <summary>
    ''' DoEvents after the click lets anything the menu handler posted run before the test's next
    ''' assertion.
    ''' </summary>
    Private Shared Sub Click(item As MenuItem)
        item.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Last picks the most recently opened update form, which is the one a menu or toolbar job has
    ''' just shown. It is activated so that its own menus and toolbars are the ones driven.
    ''' </summary>
    Private Function Update0() As frmBeamEx0
        Dim u = Application.OpenForms.OfType(Of frmBeamEx0)().Last()
        Active(u)
        Return u
    End Function

    ''' <summary>
    ''' Every file a test writes lives under the SrcFamily.Work folder.
    ''' </summary>
    Private Shared Function Path(name As String) As String
        Return IO.Path.Combine(SrcFamily.Work, name)
    End Function

    ''' <summary>The two Int16 of a result file's head: record count and version word.</summary>
    Private Shared Function Head(file As String) As Short()
        ' BinaryReader reads little-endian. After two confirmed cases a save gives {2, 3708},
        ' while the old-format save writes 3610 as the second word.
        Using r As New IO.BinaryReader(IO.File.OpenRead(file))
            Return {r.ReadInt16(), r.ReadInt16()}
        End Using
    End Function

    ''' <summary>
    ''' The labels are returned in the order fv, δ, δe, verdict, which is how the tests compare them
    ''' as one array.
    ''' </summary>
    Private Function Results() As String()
        Return {frm.lblResf0, frm.lblResf1, frm.lblResf2, frm.lblResf3}.Select(Function(l) l.Text).ToArray()
    End Function

    ' ---- calculation ---------------------------------------------------------------------------

    ' Worked by hand (N, mm): E = 33500 ((24 - 1) / 24)² (24 / 60)^(1/3) = 22670, I = 400 x 800³ / 12
    ' = 1.707E10. By formula (cm, kgf): m = 100 x 300 / 600 / 980, EI / m = 0.001 E I / m, fv = π² √(EI
    ' / m) / (2π 600²) = 12.0 Hz. δst = 200 x 6000³ / (48 E I) = 0.00233 mm; α = 1 + 17 / 35 x 1000
    ' x 300 / 200 = 729.6; δ = δst + √(δst² + 2 x 2 x δst / α) = 0.00659 mm (6.6 μ); Cr = 1.4142 (2
    ' fv)^0.35 = 4.30, δe = 1.5 μ; v = 0.000625 x 12.0 x 1.53 = 0.0115 cm/s: above 8 Hz the curves are
    ' flat at 0.01, 0.02, 0.04, 0.08, so factor 2 is met and factor 1 is not.
    <Fact>
    Public Sub CalcShowsTheResponseAndTheVerdict()
        ' The button click must raise no modal window. The menu calculation then has to give the
        ' same figures as the button.
        OnUi(Sub()
                 Enter("S1")
                 Assert.Empty(Run(Sub() frm.btnCalc.PerformClick()))
                 Assert.Equal({"12.0", "6.6", "1.5", "目標性能が確保されている"}, Results())
                 Assert.Equal(Color.Black, frm.lblResf3.ForeColor)
                 ' Index 0 switches to environment factor 1. Its limit above 8 Hz is 0.01 cm/s,
                 ' and v = 0.0115 exceeds it, so the verdict flips and turns red.
                 frm.cboLevel1.SelectedIndex = 0
                 Click(frm.mnuCalc)
                 Assert.Equal("目標性能が確保されていない", frm.lblResf3.Text)
                 Assert.Equal(Color.Red, frm.lblResf3.ForeColor)
             End Sub)
    End Sub

    ' H-600 x 200 x 11 x 17 r 13: Ix = 75557 cm⁴ (hp_ai, with the fillets), E 2.05E5: fv = 13.2 Hz,
    ' δst = 100 x 6000³ / (48 E Ix) = 0.00291 mm, α = 1 + 17 / 35 x 1000 x 100 / 100 = 486.7, δ = 7.4
    ' μ, Cr 4.44, δe 1.7; v = 0.0137 < 0.0162 (V-10 above 8 Hz). From a static deflection of 3 mm:
    ' fv = 1 / (0.175 √0.3) = 10.4 Hz.
    <Fact>
    Public Sub SteelBeamByTheGuidelineAndFrequencyFromDeflection()
        ' For steel the concrete section is disabled and the steel one enabled. cboLevel1 is off
        ' because the guideline judges with cboLevel2.
        OnUi(Sub()
                 EnterSteel("S1")
                 Assert.False(frm.txtDatf10.Enabled)
                 Assert.True(frm.txtDatf12.Enabled)
                 Assert.False(frm.cboLevel1.Enabled)
                 Click(frm.mnuCalc)
                 Assert.Equal({"13.2", "7.4", "1.7", "目標性能が確保されている"}, Results())
                 ' Enter returns to the concrete beam. Method 0 then opens only the
                 ' static-deflection box and closes the given-frequency box.
                 Enter("S1")
                 frm.cboFreq.SelectedIndex = 0
                 Assert.True(frm.txtDatf111.Enabled)
                 Assert.False(frm.txtDatf112.Enabled)
                 frm.txtDatf111.Text = "3"
                 Click(frm.mnuCalc)
                 Assert.Equal("10.4", frm.lblResf0.Text)
             End Sub)
    End Sub

    ''' <summary>The chart of the calculated beam carries its point (red) at fv 12.0 Hz, v 0.0115
    ''' cm/s: x = 60 + 106 log 12.0 = 174, y = 356 - 106 log 11.5 = 244.</summary>
    <Fact>
    Public Sub ChartShowsTheBeamsPoint()
        ' The bitmap matches the chart's 336 x 436 area. OnPaint is protected, so it is called
        ' through reflection, and picGraph then draws into the bitmap instead of the screen.
        OnUi(Sub()
                 Dim bmp As New Bitmap(336, 436)
                 Dim paint = Sub()
                                 Using g = Graphics.FromImage(bmp)
                                     g.Clear(Color.White)
                                     GetType(Control).GetMethod("OnPaint", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.picGraph, {New PaintEventArgs(g, New Rectangle(0, 0, 336, 436))})
                                 End Using
                             End Sub
                 paint()
                 ' A white pixel before any calculation shows that the red point comes from the
                 ' calculated result, not from the fixed curves.
                 Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(174, 244).ToArgb())   ' nothing before a calculation
                 Enter("S1")
                 Click(frm.mnuCalc)
                 paint()
                 Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), bmp.GetPixel(174, 244).ToArgb())
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row first lets a good calculation fill the four results. It then spoils one field,
    ''' expects exactly one message naming that field, and expects all four results to be cleared.
    ''' </summary>
    <Theory>
    <InlineData("txtDatf10", "", "部材の断面寸法に誤りがあります")>
    <InlineData("txtDatf18", "0.5", "[ φ ]")>
    <InlineData("txtDatf19", "1.5", "[ 端部固定度 ]")>
    <InlineData("txtDatf110", "", "[ 梁に作用する全荷重 ]")>
    <InlineData("txtDatf113", "", "[ W ]")>
    <InlineData("txtDatf114", "", "[ h ]")>
    <InlineData("cboGamma", "", "[ コンクリートの単位重量 ]")>
    Public Sub CalcRejectsWrongInputAndClearsTheResults(box As String, value As String, said As String)
        OnUi(Sub()
                 Enter("S1")
                 Click(frm.mnuCalc)
                 frm.Controls.Find(box, True)(0).Text = value
                 Assert.Contains(said, Run(Sub() Click(frm.mnuCalc)).Single())
                 Assert.True(Results().All(Function(s) s = ""))
             End Sub)
    End Sub

    ''' <summary>
    ''' A missing value stops the calculation for both methods 0 and 2. A frequency of 0.5 Hz fails
    ''' the standard's lower bound of 1 Hz. Under the guideline a frequency of 2 Hz passes that
    ''' bound but fails the guideline's bound of 3 Hz.
    ''' </summary>
    <Fact>
    Public Sub TheFrequencyMethodNeedsItsValue()
        OnUi(Sub()
                 Enter("S1")
                 frm.cboFreq.SelectedIndex = 0
                 Assert.Contains("[ 静的たわみ ]", Run(Sub() Click(frm.mnuCalc)).Single())
                 frm.cboFreq.SelectedIndex = 2
                 Assert.Contains("[ 固有振動数 ]", Run(Sub() Click(frm.mnuCalc)).Single())
                 frm.txtDatf112.Text = "0.5"
                 Assert.Contains("振動数が1を下回っています", Run(Sub() Click(frm.mnuCalc)).Single())
                 frm.cboGuide.SelectedIndex = 1
                 frm.txtDatf112.Text = "2"
                 Assert.Contains("振動数が3を下回っています", Run(Sub() Click(frm.mnuCalc)).Single())
             End Sub)
    End Sub

    ''' <summary>
    ''' The first asserts read the form's values before Enter runs. After one 確定 the section, span
    ''' and load boxes are empty, while W, h and φ remain. Confirming again with an empty section is
    ''' refused, and counter stays at 1.
    ''' </summary>
    <Fact>
    Public Sub WriteConfirmsCaseAndKeepsTheImpact()
        OnUi(Sub()
                 Assert.Equal({"1", "21", "24"}, {frm.txtDatf18.Text, frm.cboFc.Text, frm.cboGamma.Text})   ' beam_init's defaults
                 Assert.Equal(1, frm.cboLevel1.SelectedIndex)
                 WriteCases(1)
                 Assert.Equal("1", frm.lblCount.Text)
                 Assert.Equal({"", "", "", "200", "2", "1"}, {frm.txtDatf10.Text, frm.txtDatf17.Text, frm.txtDatf110.Text, frm.txtDatf113.Text, frm.txtDatf114.Text, frm.txtDatf18.Text})
                 Assert.True(frm.mnuSave.Enabled)
                 Assert.Contains("部材の断面寸法に誤りがあります", Run(Sub() Click(frm.mnuWrite)).Single())
                 Assert.Equal(1, counter)
             End Sub)
    End Sub

    ' ---- file ----------------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAsWritesTheRecordsThenOpenReadsThemBack()
        ' The file is 5 + 2 x 301 = 607 bytes long. The second record starts at byte 306, so
        ' datf(0) sits at 357, dati(1) at 459 and resf(0) at 487. The stored fv of 12.003 is the
        ' 12.0 Hz that the label rounds. After the save, mnuNew asks nothing and counter drops to
        ' 0. Open (tool 0) reads both records back, sets cur_name to the file name without its
        ' extension, and shows the last case, S2, in the update form.
        OnUi(Sub()
                 WriteCases(2)
                 Dim file = Path("a.P08")
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3708S}, Head(file))
                 Dim b = IO.File.ReadAllBytes(file)
                 Assert.Equal(5 + 2 * 301, b.Length)                     ' head, flags, two 301-byte records
                 Assert.Equal(400.0F, BitConverter.ToSingle(b, 5 + 301 + 51))   ' datf(0) after the title
                 Assert.Equal(1S, BitConverter.ToInt16(b, 5 + 301 + 51 + 100 + 2 * 1))   ' dati(1), by formula
                 Assert.Equal(12.003, BitConverter.ToDouble(b, 5 + 301 + 51 + 100 + 30), 3)   ' resf(0) fv
                 Click(frm.mnuNew)
                 Assert.Equal(0, counter)
                 Run(Sub() PressTool(frm.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal(2, counter)
                 Assert.Equal("a", cur_name)
                 Assert.Equal("S2", Update0().cboTitle.Text)
                 Assert.Equal("1.5", Update0().lblResf2.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatAndPlainSave()
        ' The first save uses the old format, with head {1, 3610}. After a second case, the plain
        ' save (tool 1) writes to the same path without a dialog. The head then reads {2, 3708},
        ' so the plain save writes the current format.
        OnUi(Sub()
                 WriteCases(1)
                 Run(Sub() Click(frm.mnuNameOld), ModalAnswers.FileName(Path("old.P08")))
                 Assert.Equal({1S, 3610S}, Head(Path("old.P08")))
                 WriteCases(1)
                 Assert.Empty(Run(Sub() PressTool(frm.ToolBar1, 1)))
                 Assert.Equal({2S, 3708S}, Head(Path("old.P08")))
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        ' The name typed into frmWriteZip becomes cur_name. When opening, the zip's list shows
        ' that name with .P08 appended. Both cases come back, and cur_path becomes the zip's path.
        OnUi(Sub()
                 WriteCases(2)
                 Dim zip = Path("a.zip")
                 Run(Sub() Click(frm.mnuSaveZip), ModalAnswers.FileName(zip), Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "beam"))
                 Assert.Equal("beam", cur_name)
                 Click(frm.mnuNew)
                 Dim listed As String = ""
                 Run(Sub() Click(frm.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) listed = CType(f, frmReadZip).ListView1.Items(0).Text))
                 Assert.Equal("beam.P08", listed)
                 Assert.Equal(2, counter)
                 Assert.Equal(zip, cur_path)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewAndEndAskBeforeDroppingUnsavedCases()
        ' No to the loss warning keeps the case, and Cancel on End keeps the form open. Yes
        ' empties the list and disables 上書き保存. With nothing written, End closes without asking and
        ' records the form's Left under strKeyStart.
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
        ' The export dialog is given an XML path, asks for an HTML copy through the sample
        ' stylesheet, and confirms with OK. The XML carries the kind as its index (0 for
        ' concrete), fv to two decimals, and the target as 環境係数2.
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
                 Assert.Contains("<目標性能>環境係数2</目標性能>", text)
                 Assert.Contains("<種別>0</種別>", text)
                 Assert.Contains("<fv>12.00</fv>", text)
                 Assert.Contains("S1", IO.File.ReadAllText(htm))
                 ' After the export the cases still count as unsaved, so mnuNew asks, and Yes
                 ' clears them. The steel calculation that follows leaves 13.2 on the data form,
                 ' which the import must not carry over.
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 EnterSteel("X") : Click(frm.mnuCalc)                   ' fv 13.2, as in SteelBeamByTheGuidelineAndFrequencyFromDeflection
                 ' The import replaces the list with the file's two cases and opens the update
                 ' form on the last one, S2.
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal(2, counter)
                 Dim u = Update0()
                 Assert.Equal("S2", u.cboTitle.Text)
                 Assert.Equal({"400", "800", "6", "300", "200", "2", "24"}, {u.txtDatf10.Text, u.txtDatf11.Text, u.txtDatf17.Text, u.txtDatf110.Text, u.txtDatf113.Text, u.txtDatf114.Text, u.cboFc.Text})
                 Assert.Equal({0, 1, 0}, {u.cboKind.SelectedIndex, u.cboFreq.SelectedIndex, u.cboGuide.SelectedIndex})
                 Assert.Equal("", u.lblResf0.Text)                      ' not X's 13.2: the import keeps no result
                 Click(u.mnuCalc)
                 Assert.Equal("12.0", u.lblResf0.Text)                  ' S2's own fv, as in CalcShowsTheResponseAndTheVerdict
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfAnotherFileKeepsTheCases()
        ' A root other than the program's own is rejected with one message, answered OK. The case
        ' already written and its title are left as they were.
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

    ''' <summary>A file that breaks inside its second Record imports nothing: the two beams stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        ' The export writes both cases, and BreakAfterRecords spoils the file inside its second
        ' record. The import must then end on the no-readable-data message and leave both cases
        ' untouched.
        OnUi(Sub()
                 WriteCases(2)
                 t_count = 0
                 Dim xml = Path("broken.xml")
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 BreakAfterRecords(xml)
                 Assert.Contains("読込み可能なデータがありません", Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml)).Last())
                 Assert.Equal(2, counter)
                 Assert.Equal("S2", get_title(2))
             End Sub)
    End Sub

    ' ---- print ---------------------------------------------------------------------------------

    ''' <summary>Counts the pages the form's document draws (into a preview controller).</summary>
    Private Shared Function Pages(doc As PrintDocument, job As Action, ParamArray answers() As Action(Of Form)) As Integer
        ' A counting handler is attached to PrintPage, and a PreviewPrintController renders pages
        ' in memory, not on a printer. The handler is removed afterwards, so a later count on the
        ' same document starts from zero.
        Dim n As Integer = 0
        Dim count As PrintPageEventHandler = Sub(s, e) n += 1
        AddHandler doc.PrintPage, count
        doc.PrintController = New PreviewPrintController
        Run(job, answers)
        RemoveHandler doc.PrintPage, count
        Return n
    End Function

    ''' <summary>
    ''' Refreshing the preview control makes it draw the document's pages while the window is open,
    ''' so those pages are counted before OK closes it.
    ''' </summary>
    Private Shared ReadOnly Seen As Action(Of Form) = Sub(f)
                                                          CType(f, frmPreview).PrintPreviewControl1.Refresh()
                                                          ModalAnswers.Ok(f)
                                                      End Sub

    <Fact>
    Public Sub PrintPreviewAndDataPrint()
        ' Tool 2 prints the two cases at one per page. Tool 3 previews them and then prints,
        ' giving 2 + 2 = 4 pages. 選択印刷 with the first case unticked prints only S2, so onoff's
        ' first three entries read 0, 0, 1 and pr_some_data is back to 0 afterwards.
        OnUi(Sub()
                 WriteCases(2)
                 ' a floor with its chart takes 40 lines: one a page
                 Assert.Equal(2, Pages(frm.PrintDocument1, Sub() PressTool(frm.ToolBar1, 2), ModalAnswers.Ok))
                 Assert.Equal(4, Pages(frm.PrintDocument1, Sub() PressTool(frm.ToolBar1, 3), Seen, ModalAnswers.Ok))   ' preview, then print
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

    ''' <summary>
    ''' 選択印刷 that ends on a full page: a page holds pr_yn = 1 beam (one column), the first 1 of 2 are
    ''' ticked, so the print is that one page and no blank page follows the last ticked one.
    ''' </summary>
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoBlankPage()
        ' With pr_yn = 1 and pr_xn = 1 a page holds exactly one beam. Ticking only the first case
        ' of two must therefore print exactly one page.
        OnUi(Sub()
                 WriteCases(2)
                 Dim n = Pages(frm.PrintDocument1, Sub() Click(frm.mnuDataPrint),
                               Sub(f)
                                   CType(f, frmPrnData).lstTitle.SetItemChecked(1, False)
                                   CType(f, frmPrnData).btnPrint.PerformClick()
                               End Sub, ModalAnswers.Ok)
                 Assert.Equal({1, 1}, {pr_yn, pr_xn})
                 Assert.Equal(1, n)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintStyleIsKept()
        ' The caption typed into the style dialog becomes pr_caption. A FontSize1 value is written
        ' under KEY_PRINTER, so the style is kept.
        OnUi(Sub()
                 Run(Sub() Click(frm.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "振動"))
                 Assert.Equal("振動", pr_caption)
                 Assert.NotNull(Registry.CurrentUser.OpenSubKey(KEY_PRINTER).GetValue("FontSize1"))
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfIsWrittenAndRefusedInTrial()
        ' The PDF is written, and then a question offers to open it, answered No. With bTrial set,
        ' PDF refuses with a single message and creates no file dialog. Save-as shows a file
        ' dialog but then refuses with a message answered OK, and no file is written.
        OnUi(Sub()
                 WriteCases(2)
                 Dim pdf = Path("a.pdf")
                 Dim said = Run(Sub() Click(frm.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.Contains("このPDF文書を開きますか", said.Last())
                 Assert.Contains("梁の振動", PdfText(pdf))
                 bTrial = True
                 Assert.Contains("体験版ではこの機能は使用できません", Run(Sub() Click(frm.mnuPdf)).Single())
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(Path("t.P08")), ModalAnswers.Ok)
                 Assert.False(IO.File.Exists(Path("t.P08")))
             End Sub)
    End Sub

    ''' <summary>
    ''' The concrete beam judged by the guideline (居住性能評価指針) at V-30: the chart draws the
    ''' guideline's curves V-10, V-30 .. V-90 (V-90 is only a curve's label), not the RC standard's
    ''' environment factors.
    ''' </summary>
    <Fact>
    Public Sub PdfChartFollowsTheGuideline()
        ' cboLevel2 index 1 is V-30. The case is confirmed first so that the PDF has a beam to
        ' print, and the PDF text carries the guideline's verdict wording and its curve labels.
        OnUi(Sub()
                 Enter("S1")
                 frm.cboGuide.SelectedIndex = 1 : frm.cboLevel2.SelectedIndex = 1
                 PressTool(frm.ToolBar2, 0)
                 Dim pdf = Path("v.pdf")
                 Run(Sub() Click(frm.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Dim text = PdfText(pdf)
                 Assert.Contains("レベル V-30 が確保されている", text)
                 Assert.Contains("V-90", text)
             End Sub)
    End Sub

    ' ---- edit ----------------------------------------------------------------------------------

    <Fact>
    Public Sub CopyLastOrChosenCaseBackIntoTheInputs()
        ' Tool 4 copies the last case, S2, back into the inputs, level included. mnuCopy2 instead
        ' lets frmTitle pick the case, and index 0 gives S1.
        OnUi(Sub()
                 WriteCases(2)
                 PressTool(frm.ToolBar1, 4)
                 Assert.Equal({"S2", "400", "300"}, {frm.txtTitle.Text, frm.txtDatf10.Text, frm.txtDatf110.Text})
                 Assert.Equal(1, frm.cboLevel1.SelectedIndex)
                 Run(Sub() Click(frm.mnuCopy2), Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                 Assert.Equal("S1", frm.txtTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SortAndDelete()
        ' Moving the third title up one place gives S1, S3, S2. The confirmation is the second
        ' text collected, because OK's posted click opens it after the delete dialog. Deleting the
        ' first case leaves two.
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

    ' ---- the update form (frmBeamEx0) ----------------------------------------------------------

    <Fact>
    Public Sub UpdateFormBrowsesCalculatesAndReturns()
        ' Tool 1 of the data form's ToolBar2 opens the update form on the last case (3 / 3).
        ' mnuBefore and tool 1 of the update form each step back one case, and mnuBefore is
        ' disabled on case 1. Tool 2 and mnuNext step forward. Picking a title jumps straight to
        ' its case.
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
                 u.cboKind.SelectedIndex = 1                            ' the steel beam: its section opens
                 Assert.True(u.txtDatf12.Enabled)
                 u.txtDatf12.Text = "600" : u.txtDatf13.Text = "200" : u.txtDatf14.Text = "11" : u.txtDatf15.Text = "17" : u.txtDatf16.Text = "13"
                 u.txtDatf110.Text = "100" : u.txtDatf113.Text = "100" : u.txtDatf114.Text = "1"
                 u.btnCalc.PerformClick()                               ' calculates and stores the case
                 Assert.Equal({"13.2", "1.7"}, {u.lblResf0.Text, u.lblResf2.Text})
                 Assert.Equal("目標性能が確保されている", u.lblResf3.Text)    ' v 0.0137 < 0.02 (factor 2)
                 ' mnuReturn restores the values stored by the last calculation, so the W changed
                 ' to 99 goes back to 100.
                 u.txtDatf113.Text = "99"
                 Click(u.mnuReturn)
                 Assert.Equal("100", u.txtDatf113.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormErasesAddsAndCloses()
        ' Erasing the shown case (S2) leaves one case and shows S1. The wheel on the title box is
        ' refused with a message. The wheel event is raised through reflection, with a delta of
        ' 120. mnuClose only hides the form, since mnuUpdate shows the same instance again, and
        ' erasing the last case hides it.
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

    ''' <summary>Erasing the only beam, then writing a new one: the update window opens on the new beam.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        ' Active hands control back to the data form before the new beam is typed. The reopened
        ' update window must show F9 with depth 900, not the erased case.
        OnUi(Sub()
                 WriteCases(1)
                 Click(frm.mnuUpdate)
                 Run(Sub() Click(Update0().mnuErase), ModalAnswers.Yes)
                 Assert.Equal(0, counter)
                 Active(frm)
                 Enter("F9") : frm.txtDatf11.Text = "900"
                 PressTool(frm.ToolBar2, 0)
                 Click(frm.mnuUpdate)
                 Assert.Equal({"F9", "900"}, {Update0().cboTitle.Text, Update0().txtDatf11.Text})
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        ' Setting SelectedIndex directly stands for an arrow-key pick. The case left behind, S3,
        ' keeps its title.
        OnUi(Sub()
                 WriteCases(3)
                 Click(frm.mnuUpdate)
                 Update0().cboTitle.SelectedIndex = 0
                 Assert.Equal({"S1", "S3"}, {Update0().cboTitle.Text, get_title(3)})
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormFileJobs()
        ' The title is edited on the shown case (case 2) before save-as, and the save stores it as
        ' K2. mnuNew empties the list and hides the update form, yet its menus still work. The XML
        ' import replaces the two opened cases instead of adding to them.
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Dim file = Path("u.P08"), zip = Path("u.zip"), xml = Path("u.xml")
                 u.cboTitle.Text = "K2"                                  ' saving stores the shown case first
                 Run(Sub() Click(u.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3708S}, Head(file))
                 Assert.Equal("K2", get_title(2))
                 Run(Sub() Click(u.mnuNameOld), ModalAnswers.FileName(Path("u_old.P08")))
                 Assert.Equal(3610S, Head(Path("u_old.P08"))(1))
                 Run(Sub() Click(u.mnuSaveZip), ModalAnswers.FileName(zip), Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "u"))
                 Run(Sub() Click(u.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 Click(u.mnuNew)
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
                 Run(Sub() Click(frm.mnuOpen), ModalAnswers.FileName(file))
                 Run(Sub() Click(u.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal({2, 2}, {counter, u.cboTitle.Items.Count})
                 ' The zip-open dialog is confirmed unchanged, and cur_path then points at the
                 ' zip.
                 Run(Sub() Click(u.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) Return))
                 Assert.Equal(zip, cur_path)
                 ' Opening the .P08 again makes it the current file. The plain save (tool 1) then
                 ' writes there without a dialog, storing the shown case's new title, K3.
                 Run(Sub() PressTool(u.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal("K2", u.cboTitle.Text)
                 u.cboTitle.Text = "K3"
                 Assert.Empty(Run(Sub() PressTool(u.ToolBar1, 1)))     ' plain save over the open file
                 Assert.Equal("K3", get_title(2))
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormPrintAndToolJobs()
        ' The update form has its own print document. Printing, previewing and data-print preview
        ' each count two pages, one per case. Sorting moves S2 to the top, and deleting the first
        ' case leaves 1 / 1. The help menus of both forms open no modal window. With t_count at 0,
        ' mnuEnd ends the program and disposes the data form.
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Assert.Equal(2, Pages(u.PrintDocument1, Sub() PressTool(u.ToolBar1, 2), ModalAnswers.Ok))
                 Assert.Equal(2, Pages(u.PrintDocument1, Sub() PressTool(u.ToolBar1, 3), ModalAnswers.Previewed))
                 Assert.Equal(2, Pages(u.PrintDocument1, Sub() Click(u.mnuDataPrint), Sub(f) CType(f, frmPrnData).btnPreview.PerformClick(), ModalAnswers.Previewed))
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
        ' ok starts as True, so the False assertion shows that get_user_info itself returned
        ' False, after exactly one message carrying the code -1.
        OnUi(Sub()
                 Dim ok As Boolean = True
                 Assert.Contains("起動情報に誤りがあります(-1)", Run(Sub() ok = get_user_info()).Single())
                 Assert.False(ok)
             End Sub)
    End Sub
End Class
