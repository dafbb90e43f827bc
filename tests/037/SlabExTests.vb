''' <summary>
''' 床の振動 (P07): every job of frmSlabEx and frmSlabEx0, run through their own menus,
''' toolbars and dialogs from behind the start check.
''' </summary>
Public Class SlabExTests
    Implements IDisposable

    ''' <summary>
    ''' The form under test. The constructor creates and shows it, and Dispose closes it; the tests
    ''' reach the program through its controls, menus, toolbars and dialogs.
    ''' </summary>
    Private frm As frmSlabEx

    ''' <summary>
    ''' xUnit builds one instance per test, so each test gets a fresh frmSlabEx. The constructor
    ''' does its work on the UI thread through OnUi: it calls SrcFamily.Start before the form is
    ''' created, then shows and activates the form.
    ''' </summary>
    Public Sub New()
        OnUi(Sub()
                 SrcFamily.Start()
                 frm = New frmSlabEx
                 frm.Show()
                 Active(frm)
             End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Sub()
                 ' Cleared before Close, the same step the tests take before ending the program
                 ' with mnuEnd.
                 t_count = 0
                 frm.Close()
                 frm.Dispose()
                 ' Removes the key the form writes on closing, such as the Left value checked in
                 ' the New/End test, so stored settings do not carry into the next test. False
                 ' makes a missing key no error.
                 Registry.CurrentUser.DeleteSubKeyTree(strKeyStart, False)
             End Sub)
    End Sub

    ' ---- helpers -------------------------------------------------------------------------------

    ''' <summary>Types one floor: Lx 6 m, Ly 8 m, t 150 mm, impact V0 3 N・s over t0 0.05 s, h 0.05,
    ''' frequency ratio 1, Fc 21, γ 24, judged by the RC standard at environment factor 2.</summary>
    Private Sub Enter(title As String, Optional v0 As String = "3")
        frm.txtDatf10.Text = "6" : frm.txtDatf11.Text = "8" : frm.txtDatf12.Text = "150"
        frm.txtDatf13.Text = v0 : frm.txtDatf14.Text = "0.05" : frm.txtDatf15.Text = "0.05"
        ' The direct amplitude box stays empty. The guideline test shows it is enabled and used
        ' only once chkDirect is ticked.
        frm.txtDatf16.Text = "" : frm.txtDatf17.Text = "1"
        frm.cboFc.Text = "21" : frm.cboGamma.Text = "24"
        ' Guide index 0 is the RC standard and level index 1 is environment factor 2. These two
        ' choices decide the 0.02 cm/s limit used in the hand calculation.
        frm.cboGuide.SelectedIndex = 0 : frm.cboLevel1.SelectedIndex = 1
        frm.chkHoko.Checked = False : frm.chkTeigen.Checked = False : frm.chkDirect.Checked = False
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>Confirms n floors named S1..Sn through the toolbar's 確定 button.</summary>
    Private Sub WriteCases(n As Integer)
        ' The titles S1..Sn are what later tests read back through get_title and the update
        ' window's cboTitle.
        For i As Integer = 1 To n
            Enter("S" & i)
            ' The write test shows that confirming clears Lx, Ly and t but keeps the impact and
            ' damping. Each pass therefore re-types every box through Enter.
            PressTool(frm.ToolBar2, 0)
        Next
    End Sub

    ''' <summary>Runs a job, answering its modal windows in order; returns what they said.</summary>
    Private Shared Function Run(job As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        ' The answering scope is opened before the job starts, so each modal window the job raises
        ' meets the next answer in the list. The collected texts are taken before the scope is
        ' disposed.
        Using m As New ModalAnswers(answers)
            job()
            ' Pumps queued messages, including clicks posted by Ok, so that a message box raised
            ' after a dialog's OK still opens inside this scope and gets an answer.
            Application.DoEvents()
            Return m.Texts
        End Using
    End Function

    ''' <summary>Runs a step on a shared dialog, then clicks its own OK button (posted, so that a
    ''' message box it opens comes after this step).</summary>
    Private Shared Function Ok(act As Action(Of Form)) As Action(Of Form)
        Return Sub(f)
                   act(f)
                   ' Searches nested controls for a button named btnOK or captioned OK. If the
                   ' dialog has neither, First throws and the test fails.
                   Dim b = ModalAnswers.AllControls(f).OfType(Of Button)().First(Function(x) x.Name.Equals("btnOK", StringComparison.OrdinalIgnoreCase) OrElse x.Text = "OK")
                   ' Posting the click instead of calling it lets this answer return first. A
                   ' message box opened by OK is then met by the next answer in Run's list rather
                   ' than being nested inside this one.
                   f.BeginInvoke(New Action(AddressOf b.PerformClick))
               End Sub
    End Function

    Private Shared Sub Click(item As MenuItem)
        ' PerformClick runs the menu's handler, and DoEvents lets any work it queued finish before
        ' the test asserts.
        item.PerformClick()
        Application.DoEvents()
    End Sub

    Private Function Update0() As frmSlabEx0
        ' Takes the last frmSlabEx0 in OpenForms and activates it, so that its menus and toolbar
        ' act on that window.
        Dim u = Application.OpenForms.OfType(Of frmSlabEx0)().Last()
        Active(u)
        Return u
    End Function

    Private Shared Function Path(name As String) As String
        ' Every file a test writes or reads goes under SrcFamily.Work.
        Return IO.Path.Combine(SrcFamily.Work, name)
    End Function

    ''' <summary>The two Int16 of a result file's head: record count and version word.</summary>
    Private Shared Function Head(file As String) As Short()
        ' Reads the first two Int16 values. The tests expect {2, 3707} after a current-format save
        ' of two floors and 3610 as the version word of the old format.
        Using r As New IO.BinaryReader(IO.File.OpenRead(file))
            Return {r.ReadInt16(), r.ReadInt16()}
        End Using
    End Function

    Private Function Results() As String()
        ' The six result labels in display order: M, Me, fv, δ, δe and the verdict, matching the
        ' values in the hand calculation.
        Return {frm.lblResf0, frm.lblResf1, frm.lblResf2, frm.lblResf3, frm.lblResf4, frm.lblResf5}.Select(Function(l) l.Text).ToArray()
    End Function

    ' ---- calculation ---------------------------------------------------------------------------

    ' Worked by hand (cm, kgf): E = 33500 ((24 - 1) / 24)² (21 / 60)^(1/3) = 21683 (x10), D = 10 E
    ' 15³ / 12 + 0.64 = 6.098E7; fv = π / (2 x 600²) (1 + 600² / 800²) √(D / (15 x 24E-4 / 980)) =
    ' 8.78 Hz. α (Ly/Lx 1.333, ten odd terms of (tanh a - a / cosh² a) / n³ / 62.01) = 0.01448,
    ' K = D / (α 600²) = 11698, Me = K / (2π fv)² = 3.84; M = 600 x 800 x 15 x 24E-4 / 980 = 17.63.
    ' t0 fv = 0.439: the impact table gives 0.764 at h 0.05 (0.860..0.732 between h 0 and 0.1);
    ' δ = 1E4 x 0.764 x 3 / 9.8 / (2π x 8.78 x 3.84) = 11.0 μ, Cr = 1.4142 (2 fv)^0.35 = 3.856, δe =
    ' 2.9 μ; v = 0.000625 x 8.78 x 2.86 = 0.0157 cm/s: above 8 Hz the curves are flat at 0.01, 0.02,
    ' 0.04, 0.08, so factor 2 (0.02) is met and factor 1 (0.01) is not.
    <Fact>
    Public Sub CalcShowsTheResponseAndTheVerdict()
        OnUi(Sub()
                 Enter("S1")
                 ' With valid input, btnCalc raises no message box, so Run returns an empty list.
                 Assert.Empty(Run(Sub() frm.btnCalc.PerformClick()))
                 ' fv 8.78 is shown to one decimal as 8.8. δ 11.0 and δe 2.9 are the hand-worked
                 ' values.
                 Assert.Equal({"17.63", "3.84", "8.8", "11.0", "2.9", "目標性能が確保されている"}, Results())
                 Assert.Equal(Color.Black, frm.lblResf5.ForeColor)
                 ' Index 0 is environment factor 1 (0.01 cm/s), which v 0.0157 exceeds.
                 ' Recalculating through the menu flips the verdict and turns it red.
                 frm.cboLevel1.SelectedIndex = 0
                 Click(frm.mnuCalc)
                 Assert.Equal("目標性能が確保されていない", frm.lblResf5.Text)
                 Assert.Equal(Color.Red, frm.lblResf5.ForeColor)
             End Sub)
    End Sub

    ' Guideline V-10: 0.0157 is below 0.0162 (flat above 8 Hz). A direct amplitude of 2 μ leaves δ
    ' and δe blank and judges v = 0.000625 x 8.78 x 2 = 0.011. A one-way slab takes α = 0.01695,
    ' so Me = 3.84 x 0.01448 / 0.01695 = 3.28.
    <Fact>
    Public Sub CalcByTheGuidelineWithDirectAmplitudeAndOneWay()
        OnUi(Sub()
                 Enter("S1")
                 ' Choosing the guideline disables cboLevel1, so the level now comes from
                 ' cboLevel2.
                 frm.cboGuide.SelectedIndex = 1
                 Assert.False(frm.cboLevel1.Enabled)
                 ' Index 0 is taken as the V-10 curve described in the comment above.
                 frm.cboLevel2.SelectedIndex = 0
                 Click(frm.mnuCalc)
                 Assert.Equal("目標性能が確保されている", frm.lblResf5.Text)
                 ' Enter resets the guide, the level and the check boxes, so each sub-case starts
                 ' from the same floor.
                 Enter("S1")
                 frm.chkDirect.Checked = True
                 ' Ticking direct amplitude swaps the inputs: the impact box is disabled and the
                 ' amplitude box is enabled.
                 Assert.False(frm.txtDatf13.Enabled)
                 Assert.True(frm.txtDatf16.Enabled)
                 frm.txtDatf16.Text = "2"
                 Click(frm.mnuCalc)
                 Assert.Equal({"8.8", "", "", "目標性能が確保されている"}, {frm.lblResf2.Text, frm.lblResf3.Text, frm.lblResf4.Text, frm.lblResf5.Text})
                 Enter("S1")
                 ' The one-way flag alone changes α, so only Me moves: 3.84 x 0.01448 / 0.01695 =
                 ' 3.28.
                 frm.chkHoko.Checked = True
                 Click(frm.mnuCalc)
                 Assert.Equal("3.28", frm.lblResf1.Text)
             End Sub)
    End Sub

    ''' <summary>The chart of the calculated floor carries its point (red) at fv 8.78 Hz, v 0.0157
    ''' cm/s: x = 60 + 106 log 8.78 = 160, y = 356 - 106 log 15.7 = 229.</summary>
    <Fact>
    Public Sub ChartShowsTheFloorsPoint()
        OnUi(Sub()
                 ' The bitmap has the same 336 x 436 size as the rectangle handed to OnPaint, so
                 ' the chart coordinates map to its pixels one to one.
                 Dim bmp As New Bitmap(336, 436)
                 Dim paint = Sub()
                                 Using g = Graphics.FromImage(bmp)
                                     g.Clear(Color.White)
                                     ' OnPaint is protected, so it is invoked by reflection. This
                                     ' raises picGraph's painting into the bitmap's Graphics
                                     ' instead of the screen.
                                     GetType(Control).GetMethod("OnPaint", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.picGraph, {New PaintEventArgs(g, New Rectangle(0, 0, 336, 436))})
                                 End Using
                             End Sub
                 paint()
                 ' Before any calculation, the pixel where the point would go is still white.
                 Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(160, 229).ToArgb())   ' nothing before a calculation
                 Enter("S1")
                 Click(frm.mnuCalc)
                 paint()
                 ' After calculating S1, the same pixel (160, 229) is pure red.
                 Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), bmp.GetPixel(160, 229).ToArgb())
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row spoils one box after a good calculation. For example, t0 0.3 gives t0 fv = 0.3 x
    ''' 8.78 = 2.63, which is over 2.0; damping 0.2 is above the 0.1 maximum; a ratio of 0.1 is
    ''' below 1.
    ''' </summary>
    <Theory>
    <InlineData("txtDatf10", "", "[ Lx ]")>
    <InlineData("txtDatf12", "", "[ t ]")>
    <InlineData("txtDatf13", "", "[ 衝撃力の大きさ ]")>
    <InlineData("txtDatf15", "0.2", "減衰定数の最大値は0.1です")>
    <InlineData("txtDatf14", "0.3", "「t0*fv > 2.0」となるものは取り扱えません")>
    <InlineData("txtDatf17", "0.1", "振動数が1を下回っています")>
    <InlineData("cboGamma", "", "[ コンクリートの単位重量 ]")>
    Public Sub CalcRejectsWrongInputAndClearsTheResults(box As String, value As String, said As String)
        OnUi(Sub()
                 Enter("S1")
                 ' The first calculation fills the results, so the check that they are cleared
                 ' afterwards has something to clear.
                 Click(frm.mnuCalc)
                 ' Controls.Find with searchAllChildren True finds the box by name wherever it is
                 ' nested.
                 frm.Controls.Find(box, True)(0).Text = value
                 ' Single asserts that exactly one message appears.
                 Assert.Contains(said, Run(Sub() Click(frm.mnuCalc)).Single())
                 Assert.True(Results().All(Function(s) s = ""))
             End Sub)
    End Sub

    <Fact>
    Public Sub WriteConfirmsCaseAndKeepsTheImpact()
        OnUi(Sub()
                 WriteCases(1)
                 ' lblCount shows the number of confirmed floors.
                 Assert.Equal("1", frm.lblCount.Text)
                 Assert.Equal({"", "", "", "3", "0.05"}, {frm.txtDatf10.Text, frm.txtDatf11.Text, frm.txtDatf12.Text, frm.txtDatf13.Text, frm.txtDatf15.Text})
                 Assert.True(frm.mnuSave.Enabled)
                 ' Confirming again with Lx empty raises one [ Lx ] message and leaves the count
                 ' at 1, so a rejected write adds no floor.
                 Assert.Contains("[ Lx ]", Run(Sub() Click(frm.mnuWrite)).Single())
                 Assert.Equal(1, counter)
             End Sub)
    End Sub

    ' ---- file ----------------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAsWritesTheRecordsThenOpenReadsThemBack()
        OnUi(Sub()
                 WriteCases(2)
                 Dim file = Path("a.P07")
                 ' mnuName is Save As; the FileName answer fills its file dialog.
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3707S}, Head(file))
                 Dim b = IO.File.ReadAllBytes(file)
                 Assert.Equal(5 + 2 * 251, b.Length)                     ' head, flags, two 251-byte records
                 ' 5 + 251 + 51 = 307 is the start of the second record's data after its title,
                 ' where Lx is stored as the Single 6.
                 Assert.Equal(6.0F, BitConverter.ToSingle(b, 5 + 251 + 51))     ' datf(0) after the title
                 ' Offset 5 + 251 + 51 + 60 + 20 + 16 = 403 holds S2's fv as a Double, compared
                 ' with 8.784 to three decimals.
                 Assert.Equal(8.784, BitConverter.ToDouble(b, 5 + 251 + 51 + 60 + 20 + 2 * 8), 3)   ' resf(2) fv
                 ' Clicked without an answering scope: after a save, New empties the list without
                 ' a prompt, unlike the unsaved case in the New/End test.
                 Click(frm.mnuNew)
                 Assert.Equal(0, counter)
                 ' ToolBar1 button 0 is Open; it reloads both floors and sets cur_name to the file
                 ' name without its extension.
                 Run(Sub() PressTool(frm.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal(2, counter)
                 Assert.Equal("a", cur_name)
                 ' Opening shows the last floor in the update window with its stored δe, so
                 ' results are read back together with the inputs.
                 Assert.Equal("S2", Update0().cboTitle.Text)
                 Assert.Equal("2.9", Update0().lblResf4.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatAndPlainSave()
        OnUi(Sub()
                 WriteCases(1)
                 ' mnuNameOld writes the old format, which has version word 3610.
                 Run(Sub() Click(frm.mnuNameOld), ModalAnswers.FileName(Path("old.P07")))
                 Assert.Equal({1S, 3610S}, Head(Path("old.P07")))
                 WriteCases(1)
                 ' ToolBar1 button 1 saves to the current file with no dialog or message. It
                 ' writes the current format (3707) with both floors, even though that file was
                 ' last saved in the old format.
                 Assert.Empty(Run(Sub() PressTool(frm.ToolBar1, 1)))
                 Assert.Equal({2S, 3707S}, Head(Path("old.P07")))
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 WriteCases(2)
                 Dim zip = Path("a.zip")
                 ' After the file dialog, frmWriteZip names the entry. The name typed there,
                 ' floor, becomes cur_name.
                 Run(Sub() Click(frm.mnuSaveZip), ModalAnswers.FileName(zip), Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "floor"))
                 Assert.Equal("floor", cur_name)
                 Click(frm.mnuNew)
                 Dim listed As String = ""
                 ' The open dialog lists the zip's entries; the first is floor.P07. Its OK loads
                 ' the two floors, and cur_path becomes the zip's path.
                 Run(Sub() Click(frm.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) listed = CType(f, frmReadZip).ListView1.Items(0).Text))
                 Assert.Equal("floor.P07", listed)
                 Assert.Equal(2, counter)
                 Assert.Equal(zip, cur_path)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewAndEndAskBeforeDroppingUnsavedCases()
        OnUi(Sub()
                 WriteCases(1)
                 ' With one floor not yet saved, New asks for confirmation; answering No keeps the
                 ' floor.
                 Assert.Contains("現在の確定データが失われます", Run(Sub() Click(frm.mnuNew), ModalAnswers.No).Single())
                 Assert.Equal(1, counter)
                 ' Cancel at End leaves the form open.
                 Run(Sub() Click(frm.mnuEnd), ModalAnswers.Cancel)
                 Assert.True(frm.Visible)
                 ' Yes empties the list and disables Save.
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Assert.Equal(0, counter)
                 Assert.False(frm.mnuSave.Enabled)
                 ' With no floors left, End closes without asking. The form's last Left is stored
                 ' under strKeyStart.
                 Click(frm.mnuEnd)
                 Assert.True(frm.IsDisposed)
                 Assert.Equal(frm.Left, CInt(Registry.CurrentUser.OpenSubKey(strKeyStart).GetValue("Left")))
             End Sub)
    End Sub

    ' ---- XML -----------------------------------------------------------------------------------

    <Fact>
    Public Sub XmlExportWithSampleStylesheetThenImport()
        OnUi(Sub()
                 WriteCases(2)
                 Dim xml = Path("a.xml"), htm = Path("a.htm")
                 ' The export dialog takes the XML path, asks for an HTML copy and uses the sample
                 ' stylesheet.
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f)
                                                        Dim d = CType(f, frmExpXml)
                                                        d.txtXmlPath.Text = xml
                                                        d.chkHtm.Checked = True
                                                        d.chkXsl.Checked = True
                                                        d.txtHtmPath.Text = htm
                                                    End Sub))
                 Dim text = IO.File.ReadAllText(xml)
                 Assert.Contains("<Name>S2</Name>", text)
                 ' Environment factor 2 is written as 環境係数2, and fv is written rounded to 8.78.
                 Assert.Contains("<目標性能>環境係数2</目標性能>", text)
                 Assert.Contains("<fv>8.78</fv>", text)
                 Assert.Contains("S1", IO.File.ReadAllText(htm))
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Enter("X") : frm.txtDatf10.Text = "5" : Click(frm.mnuCalc)   ' M = 500 x 800 x 15 x 24E-4 / 980 = 14.69
                 ' Importing replaces the list with the file's two floors; the calculated but
                 ' unconfirmed X is not added.
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal(2, counter)
                 Dim u = Update0()
                 Assert.Equal("S2", u.cboTitle.Text)
                 ' Each input shown here comes back from the XML exactly as Enter typed it.
                 Assert.Equal({"6", "8", "150", "3", "0.05", "1", "21"}, {u.txtDatf10.Text, u.txtDatf11.Text, u.txtDatf12.Text, u.txtDatf13.Text, u.txtDatf14.Text, u.txtDatf17.Text, u.cboFc.Text})
                 Assert.Equal(0, u.cboGuide.SelectedIndex)
                 Assert.Equal("", u.lblResf0.Text)                      ' not X's 14.69: the import keeps no result
                 ' Recalculating the imported S2 gives M 17.63 again.
                 Click(u.mnuCalc)
                 Assert.Equal("17.63", u.lblResf0.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfAnotherFileKeepsTheCases()
        OnUi(Sub()
                 WriteCases(1)
                 t_count = 0
                 Dim bad = Path("bad.xml")
                 ' A root element other than the one this program writes, as another program's
                 ' file would have.
                 IO.File.WriteAllText(bad, "<P09><Other/></P09>")
                 ' The Ok answers the message the import raises. The floor count and title are
                 ' unchanged, so the floors already loaded are kept.
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(bad), ModalAnswers.Ok)
                 Assert.Equal(1, counter)
                 Assert.Equal("S1", get_title(1))
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two floors stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 WriteCases(2)
                 t_count = 0
                 Dim xml = Path("broken.xml")
                 ' Only the XML path is set, so no HTML copy is written.
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 BreakAfterRecords(xml)
                 ' Last is used because the import's message about unreadable data is the final
                 ' text collected. Both floors remain afterwards.
                 Assert.Contains("読込み可能なデータがありません", Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml)).Last())
                 Assert.Equal(2, counter)
                 Assert.Equal("S2", get_title(2))
             End Sub)
    End Sub

    ' ---- print ---------------------------------------------------------------------------------

    ''' <summary>Counts the pages the form's document draws (into a preview controller).</summary>
    Private Shared Function Pages(doc As PrintDocument, job As Action, ParamArray answers() As Action(Of Form)) As Integer
        Dim n As Integer = 0
        ' Counts PrintPage events. The handler is removed after the job, so later calls on the
        ' same document do not count twice.
        Dim count As PrintPageEventHandler = Sub(s, e) n += 1
        AddHandler doc.PrintPage, count
        ' A PreviewPrintController renders pages to images instead of sending them to a printer,
        ' unless the job sets another controller.
        doc.PrintController = New PreviewPrintController
        Run(job, answers)
        RemoveHandler doc.PrintPage, count
        Return n
    End Function

    Private Shared ReadOnly Seen As Action(Of Form) = Sub(f)
                                                          ' Refreshing makes the preview control paint, and so
                                                          ' render, its pages before the window is answered
                                                          ' with OK.
                                                          CType(f, frmPreview).PrintPreviewControl1.Refresh()
                                                          ModalAnswers.Ok(f)
                                                      End Sub

    <Fact>
    Public Sub PrintPreviewAndDataPrint()
        OnUi(Sub()
                 WriteCases(2)
                 ' a floor with its chart takes 40 lines: one a page
                 Assert.Equal(2, Pages(frm.PrintDocument1, Sub() PressTool(frm.ToolBar1, 2), ModalAnswers.Ok))
                 ' Button 3 previews two pages, and printing from the preview draws them again: 2
                 ' + 2 = 4.
                 Assert.Equal(4, Pages(frm.PrintDocument1, Sub() PressTool(frm.ToolBar1, 3), Seen, ModalAnswers.Ok))   ' preview, then print
                 Assert.Equal(1, Pages(frm.PrintDocument1, Sub() Click(frm.mnuDataPrint),
                                       Sub(f)
                                           Dim d = CType(f, frmPrnData)
                                           ' Unticking S1 leaves one floor, so the data print
                                           ' draws one page.
                                           d.lstTitle.SetItemChecked(0, False)
                                           d.btnPrint.PerformClick()
                                       End Sub, ModalAnswers.Ok))
                 ' After the data print, the first three onoff entries are expected to be 0, 0, 1,
                 ' with S1 unticked.
                 Assert.Equal({0, 0, 1}, onoff.Take(3))
                 Assert.Equal(0, pr_some_data)
             End Sub)
    End Sub

    ''' <summary>
    ''' 選択印刷 that ends on a full page: a page holds pr_yn = 1 floor (one column), the first 1 of 2 are
    ''' ticked, so the print is that one page and no blank page follows the last ticked one.
    ''' </summary>
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 WriteCases(2)
                 Dim n = Pages(frm.PrintDocument1, Sub() Click(frm.mnuDataPrint),
                               Sub(f)
                                   CType(f, frmPrnData).lstTitle.SetItemChecked(1, False)
                                   CType(f, frmPrnData).btnPrint.PerformClick()
                               End Sub, ModalAnswers.Ok)
                 ' One floor per page in one column.
                 Assert.Equal({1, 1}, {pr_yn, pr_xn})
                 Assert.Equal(1, n)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintStyleIsKept()
        OnUi(Sub()
                 Run(Sub() Click(frm.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "振動"))
                 ' The caption typed in the style dialog is kept in pr_caption, and the font
                 ' settings are written under KEY_PRINTER.
                 Assert.Equal("振動", pr_caption)
                 Assert.NotNull(Registry.CurrentUser.OpenSubKey(KEY_PRINTER).GetValue("FontSize1"))
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfIsWrittenAndRefusedInTrial()
        OnUi(Sub()
                 WriteCases(2)
                 Dim pdf = Path("a.pdf")
                 ' After the file dialog, the last question asks whether to open the PDF; No
                 ' leaves it closed.
                 Dim said = Run(Sub() Click(frm.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.Contains("このPDF文書を開きますか", said.Last())
                 Assert.Contains("床の振動", PdfText(pdf))
                 ' In trial mode, the PDF job stops with a single message before any dialog. Save
                 ' As leaves no file, and its message is answered with Ok.
                 bTrial = True
                 Assert.Contains("体験版ではこの機能は使用できません", Run(Sub() Click(frm.mnuPdf)).Single())
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(Path("t.P07")), ModalAnswers.Ok)
                 Assert.False(IO.File.Exists(Path("t.P07")))
             End Sub)
    End Sub

    ' ---- edit ----------------------------------------------------------------------------------

    <Fact>
    Public Sub CopyLastOrChosenCaseBackIntoTheInputs()
        OnUi(Sub()
                 WriteCases(2)
                 ' ToolBar1 button 4 copies the last confirmed floor, S2, back into the inputs,
                 ' including its level choice.
                 PressTool(frm.ToolBar1, 4)
                 Assert.Equal({"S2", "6", "150"}, {frm.txtTitle.Text, frm.txtDatf10.Text, frm.txtDatf12.Text})
                 Assert.Equal(1, frm.cboLevel1.SelectedIndex)
                 ' mnuCopy2 lets the user pick a floor from frmTitle's list; index 0 is S1.
                 Run(Sub() Click(frm.mnuCopy2), Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                 Assert.Equal("S1", frm.txtTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SortAndDelete()
        OnUi(Sub()
                 WriteCases(3)
                 Run(Sub() Click(frm.mnuSort), Ok(Sub(f)
                                                      Dim d = CType(f, frmSort)
                                                      ' Selecting the third title (S3) and moving it up
                                                      ' swaps it with S2.
                                                      d.lstTitle.SelectedIndex = 2
                                                      d.btnUp.PerformClick()
                                                  End Sub))
                 Assert.Equal({"S1", "S3", "S2"}, {get_title(1), get_title(2), get_title(3)})
                 ' said(1) is the confirmation that follows the delete dialog, which comes first
                 ' in the list.
                 Dim said = Run(Sub() Click(frm.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 Assert.Contains("1個のデータを削除してもよろしいですか", said(1))
                 Assert.Equal({"S3", "S2"}, {get_title(1), get_title(2)})
                 Assert.Equal("2", frm.lblCount.Text)
             End Sub)
    End Sub

    ' ---- the update form (frmSlabEx0) ----------------------------------------------------------

    <Fact>
    Public Sub UpdateFormBrowsesCalculatesAndReturns()
        OnUi(Sub()
                 WriteCases(3)
                 ' ToolBar2 button 1 opens the update window on the last floor, 3 / 3.
                 PressTool(frm.ToolBar2, 1)
                 Dim u = Update0()
                 Assert.Equal({"S3", "3 / 3"}, {u.cboTitle.Text, u.lblCount.Text})
                 Click(u.mnuBefore)
                 ' In the update window, button 1 steps back: from S2 to S1, where mnuBefore
                 ' becomes disabled.
                 PressTool(u.ToolBar2, 1)
                 Assert.Equal("S1", u.cboTitle.Text)
                 Assert.False(u.mnuBefore.Enabled)
                 ' Button 2 and then mnuNext step forward: S1 to S2, then S2 to S3.
                 PressTool(u.ToolBar2, 2)
                 Click(u.mnuNext)
                 Assert.Equal("3 / 3", u.lblCount.Text)
                 ' Picking a title jumps straight to that floor, 1 / 3.
                 u.cboTitle.SelectedIndex = 0
                 Assert.Equal("1 / 3", u.lblCount.Text)
                 u.txtDatf13.Text = "30"                                ' ten times the impact: v 0.157
                 u.btnCalc.PerformClick()                               ' calculates and stores the case
                 ' Ten times the impact gives ten times δe: 2.86 x 10 = 28.6. v 0.157 fails the
                 ' 0.02 limit, so the verdict is red.
                 Assert.Equal("28.6", u.lblResf4.Text)
                 Assert.Equal(Color.Red, u.lblResf5.ForeColor)
                 u.txtDatf13.Text = "99"
                 ' mnuReturn reloads the stored case, so the unsaved 99 is replaced by the 30 that
                 ' btnCalc stored.
                 Click(u.mnuReturn)
                 Assert.Equal("30", u.txtDatf13.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormErasesAddsAndCloses()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 ' Yes erases the shown floor, S2, leaving one floor with S1 on display.
                 Assert.Contains("表示中のデータを抹消します", Run(Sub() Click(u.mnuErase), ModalAnswers.Yes).Single())
                 Assert.Equal({"1", "S1"}, {CStr(counter), u.cboTitle.Text})
                 ' OnMouseWheel is protected, so it is invoked by reflection with one notch (delta
                 ' 120). The title list answers with a single message that mentions the wheel.
                 Assert.Contains("ホイール", Run(Sub() GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})).Single())
                 PressTool(u.ToolBar2, 0)                               ' 追加 goes back to the data form
                 ' mnuClose only hides the window; mnuUpdate shows the same instance again.
                 Click(u.mnuClose)
                 Assert.False(u.Visible)
                 Click(frm.mnuUpdate)
                 Assert.True(u.Visible)
                 ' Erasing the last floor brings the count to 0 and hides the window.
                 Run(Sub() Click(u.mnuErase), ModalAnswers.Yes)          ' the last case empties the list
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
             End Sub)
    End Sub

    ''' <summary>Erasing the only floor, then writing a new one: the update window opens on the new floor.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 WriteCases(1)
                 Click(frm.mnuUpdate)
                 Run(Sub() Click(Update0().mnuErase), ModalAnswers.Yes)
                 Assert.Equal(0, counter)
                 ' The data form is made active again before typing, since the update window was
                 ' hidden by the erase.
                 Active(frm)
                 Enter("F9") : frm.txtDatf12.Text = "200"
                 PressTool(frm.ToolBar2, 0)
                 Click(frm.mnuUpdate)
                 ' The update window opens on the new floor F9 with t 200.
                 Assert.Equal({"F9", "200"}, {Update0().cboTitle.Text, Update0().txtDatf12.Text})
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 WriteCases(3)
                 Click(frm.mnuUpdate)
                 ' Setting SelectedIndex from code picks a title without dropping the list. Moving
                 ' from S3 to S1 leaves the third floor still titled S3.
                 Update0().cboTitle.SelectedIndex = 0
                 Assert.Equal({"S1", "S3"}, {Update0().cboTitle.Text, get_title(3)})
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormFileJobs()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Dim file = Path("u.P07"), zip = Path("u.zip"), xml = Path("u.xml")
                 ' The title is edited on the shown floor without confirming it; the Save As that
                 ' follows stores it as floor 2's title.
                 u.cboTitle.Text = "K2"                                  ' saving stores the shown case first
                 Run(Sub() Click(u.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3707S}, Head(file))
                 Assert.Equal("K2", get_title(2))
                 Run(Sub() Click(u.mnuNameOld), ModalAnswers.FileName(Path("u_old.P07")))
                 ' Only the version word is checked.
                 Assert.Equal(3610S, Head(Path("u_old.P07"))(1))
                 Run(Sub() Click(u.mnuSaveZip), ModalAnswers.FileName(zip), Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "u"))
                 Run(Sub() Click(u.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 Click(u.mnuNew)
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
                 ' The file is opened from the data form while the update window is hidden. The
                 ' XML import then goes through the update window and replaces the list with two
                 ' floors.
                 Run(Sub() Click(frm.mnuOpen), ModalAnswers.FileName(file))
                 Run(Sub() Click(u.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal({2, 2}, {counter, u.cboTitle.Items.Count})
                 ' The zip's dialog is closed with OK and nothing changed; cur_path becomes the
                 ' zip.
                 Run(Sub() Click(u.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) Return))
                 Assert.Equal(zip, cur_path)
                 Run(Sub() PressTool(u.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal("K2", u.cboTitle.Text)
                 u.cboTitle.Text = "K3"
                 ' A plain save over the open file raises no message and first stores the edited
                 ' title K3.
                 Assert.Empty(Run(Sub() PressTool(u.ToolBar1, 1)))     ' plain save over the open file
                 Assert.Equal("K3", get_title(2))
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormPrintAndToolJobs()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Assert.Equal(2, Pages(u.PrintDocument1, Sub() PressTool(u.ToolBar1, 2), ModalAnswers.Ok))
                 ' Preview from the update window renders both floors.
                 Assert.Equal(2, Pages(u.PrintDocument1, Sub() PressTool(u.ToolBar1, 3), ModalAnswers.Previewed))
                 ' The data print dialog's preview, with nothing unticked, renders both floors.
                 Assert.Equal(2, Pages(u.PrintDocument1, Sub() Click(u.mnuDataPrint), Sub(f) CType(f, frmPrnData).btnPreview.PerformClick(), ModalAnswers.Previewed))
                 Dim pdf = Path("u.pdf")
                 Run(Sub() Click(u.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.True(IO.File.Exists(pdf))
                 Run(Sub() Click(u.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "更新"))
                 Assert.Equal("更新", pr_caption)
                 Run(Sub() Click(u.mnuSort), Ok(Sub(f)
                                                    Dim d = CType(f, frmSort)
                                                    ' Moving the second title up puts S2 first.
                                                    d.lstTitle.SelectedIndex = 1
                                                    d.btnUp.PerformClick()
                                                End Sub))
                 Assert.Equal("S2", get_title(1))
                 ' Deleting the first ticked floor leaves 1 / 1.
                 Run(Sub() Click(u.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 Assert.Equal("1 / 1", u.lblCount.Text)
                 ' Help contents and search in both windows raise no message boxes.
                 Assert.Empty(Run(Sub()
                                      Click(u.mnuContents)
                                      Click(u.mnuSearch)
                                      Click(frm.mnuContents)
                                      Click(frm.mnuSearch)
                                  End Sub))
                 t_count = 0
                 ' End in the update window closes the data form too.
                 Click(u.mnuEnd)                                        ' ends the program
                 Assert.True(frm.IsDisposed)
             End Sub)
    End Sub

    ' ---- the start check -----------------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStopsWithoutTheLaunchersSwitch()
        OnUi(Sub()
                 Dim ok As Boolean = True
                 ' Called directly, without the launcher's switch: get_user_info returns False and
                 ' shows one message carrying the code given in the assert.
                 Assert.Contains("起動情報に誤りがあります(-1)", Run(Sub() ok = get_user_info()).Single())
                 Assert.False(ok)
             End Sub)
    End Sub
End Class
