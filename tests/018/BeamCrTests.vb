''' <summary>
''' 梁のひび割れ (P10): every job of frmBeamCr and frmBeamCr0, run through their own menus,
''' toolbars and dialogs from behind the start check.
''' </summary>
Public Class BeamCrTests
    Implements IDisposable

    Private frm As frmBeamCr

    ''' <summary>
    ''' Starts SrcFamily before the form is built, then shows frmBeamCr and hands it to Active, so
    ''' each test begins with one open data form and no confirmed cases.
    ''' </summary>
    Public Sub New()
        OnUi(Sub()
                 SrcFamily.Start()
                 frm = New frmBeamCr
                 frm.Show()
                 Active(frm)
             End Sub)
    End Sub

    ''' <summary>
    ''' Runs after every test. It closes and disposes the data form and removes the strKeyStart
    ''' subtree, so window positions saved by one test are not read back by the next.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Sub()
                 ' Reset before the form closes; the print-and-tools test and the XML import test
                 ' also zero t_count before the step that follows.
                 t_count = 0
                 frm.Close()
                 frm.Dispose()
                 ' Passing False means no exception is thrown when the key was never written, as
                 ' in tests that never end the program.
                 Registry.CurrentUser.DeleteSubKeyTree(strKeyStart, False)
             End Sub)
    End Sub

    ' ---- helpers -------------------------------------------------------------------------------

    ''' <summary>Types one beam: B 300, D 600, cover 40 mm, M 100 kN·m, shrinkage 2 x1.0E-4,
    ''' target width 0.3 mm, Fc 21, three D22 bars in one layer with D10 stirrups, tension side only.</summary>
    Private Sub Enter(title As String, Optional m As String = "100")
        ' Values are typed as text, so each run goes through the form's own parsing and checks: B
        ' 300, D 600, cover 40, then M, shrinkage 2 and target 0.3 on the next line.
        frm.txtDatf10.Text = "300" : frm.txtDatf11.Text = "600" : frm.txtDatf12.Text = "40"
        frm.txtDatf13.Text = m : frm.txtDatf14.Text = "2" : frm.txtDatf15.Text = "0.3"
        frm.cboFc.Text = "21"
        ' Index 4 of the bar list is D22 and index 0 is D10, the same pair a new form shows by
        ' default.
        frm.cboBar0.SelectedIndex = 4 : frm.cboBar1.SelectedIndex = 0
        ' Three tension bars, no second layer, two compression bars; the tests set txtDati3 to 2
        ' for a second layer of two bars and clear txtDati4 to drop the compression bars.
        frm.txtDati2.Text = "3" : frm.txtDati3.Text = "0" : frm.txtDati4.Text = "2" : frm.txtDati5.Text = "0"
        ' Checked means tension bars only; clearing it brings the compression bars into the
        ' calculation.
        frm.chkTension.Checked = True
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>Confirms n beams named S1..Sn through the toolbar's 確定 button.</summary>
    Private Sub WriteCases(n As Integer)
        ' Each pass types the same beam under the title S1, S2 and so on, so the stored cases
        ' differ only in their names.
        For i As Integer = 1 To n
            Enter("S" & i)
            ' Button 0 of ToolBar2 confirms the typed beam. Afterwards B, D and M are blank while
            ' cover and bar count stay, which the write test checks.
            PressTool(frm.ToolBar2, 0)
        Next
    End Sub

    ''' <summary>Runs a job, answering its modal windows in order; returns what they said.</summary>
    Private Shared Function Run(job As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        ' The answers go to ModalAnswers in the order given, and Texts is read before the Using
        ' block disposes it, so every window raised by the job is included.
        Using m As New ModalAnswers(answers)
            job()
            ' Pumps the message queue once more, so that clicks posted by Ok and any message box
            ' they raise are handled before the texts are returned.
            Application.DoEvents()
            Return m.Texts
        End Using
    End Function

    ''' <summary>Runs a step on a shared dialog, then clicks its own OK button (posted, so that a
    ''' message box it opens comes after this step).</summary>
    Private Shared Function Ok(act As Action(Of Form)) As Action(Of Form)
        ' The returned action fills the dialog first, then clicks its OK button, so the dialog's
        ' OK handler sees the filled values.
        Return Sub(f)
                   act(f)
                   ' The button is matched by the name btnOK in any letter case, or by the caption
                   ' OK. First throws when neither is present, which stops the test at that
                   ' dialog.
                   Dim b = ModalAnswers.AllControls(f).OfType(Of Button)().First(Function(x) x.Name.Equals("btnOK", StringComparison.OrdinalIgnoreCase) OrElse x.Text = "OK")
                   ' BeginInvoke posts the click rather than running it now. This step therefore
                   ' returns to ModalAnswers first, and a message box opened by OK is answered by
                   ' the next action in the list.
                   f.BeginInvoke(New Action(AddressOf b.PerformClick))
               End Sub
    End Function

    Private Shared Sub Click(item As MenuItem)
        ' After PerformClick, DoEvents lets posted work from the menu handler finish before the
        ' test reads the form.
        item.PerformClick()
        Application.DoEvents()
    End Sub

    Private Function Update0() As frmBeamCr0
        ' Last picks the most recently opened update form. It throws when none is open, which
        ' tests rely on to show that a job opened one.
        Dim u = Application.OpenForms.OfType(Of frmBeamCr0)().Last()
        Active(u)
        Return u
    End Function

    Private Shared Function Path(name As String) As String
        ' Every file the tests write goes under SrcFamily.Work.
        Return IO.Path.Combine(SrcFamily.Work, name)
    End Function

    ''' <summary>The two Int16 of a result file's head: record count and version word.</summary>
    Private Shared Function Head(file As String) As Short()
        ' The file is read as two little-endian Int16 from offset 0. The tests expect 3710 from
        ' the current save and 3610 from the old-format save.
        Using r As New IO.BinaryReader(IO.File.OpenRead(file))
            Return {r.ReadInt16(), r.ReadInt16()}
        End Using
    End Function

    Private Function Results() As String()
        ' Label order: lav in mm, εtav, σt, Wav, Wmax, the verdict text, then σt and M
        ' back-calculated at the target width.
        Return {frm.lblResf0, frm.lblResf1, frm.lblResf2, frm.lblResf3, frm.lblResf4, frm.lblResf5, frm.lblResf6, frm.lblResf7}.Select(Function(l) l.Text).ToArray()
    End Function

    ' ---- calculation ---------------------------------------------------------------------------

    ' Worked by hand (cm, kgf; Es 2.05E6). Bars: d1 = 4.0 + 0.1 (10 + 22 / 2) = 6.1 cm, c = 4.0 + 1.0
    ' (stirrup) = 5.0; s = (30 - 2 x 6.1) / 2 = 8.9; As = 3 x 3.87 = 11.61 cm²; pe = 11.61 / (30 x 2 x
    ' 6.1) = 0.03172; lav = 2 (5.0 + 0.89) + 0.1 x 2.2 / 0.03172 = 18.72 cm (187.2 mm). d = 60 - 6.1
    ' = 53.9, j = 47.16: σt = 1000 x 1000 / 11.61 / 47.16 = 1826.3 (182.6 N/mm²). The larger root of
    ' 2000Es ε² + (0.8Es - 2000σt) ε + 0.7Fc/pe - 0.8σt = 0 is εtav = 7.96E-4 (above both lower
    ' limits); Wav = 18.72 x (7.96 + 2)E-4 = 0.01865 cm (0.19 mm), Wmax = 1.5 x = 0.28 mm < 0.3.
    ' Back from 0.3 mm: εtav = 0.02 / 18.72 - 2E-4 = 8.69E-4, w = 1.25 / (2500 x 8.69E-4 + 1) =
    ' 0.394, σt = 8.69E-4 Es + 0.394 x 14.7 / 0.03172 = 1963 (196.3), M = 1963 x 11.61 x 47.16 /
    ' 1E5 x 10 = 107.5 kN·m.
    <Fact>
    Public Sub CalcShowsCrackWidthsAndTheMomentAtTheTargetWidth()
        ' Uses the hand-worked numbers above; the labels show σt and lav in mm and N/mm² with one
        ' decimal, and widths with two.
        OnUi(Sub()
                 Enter("S1")
                 ' An empty list means the button raised no message box at all.
                 Assert.Empty(Run(Sub() frm.btnCalc.PerformClick()))
                 Assert.Equal({"187.2", "7.96 x1.0E-4", "182.6", "0.19", "0.28", "目標性能が確保されている", "196.3", "107.5"}, Results())
                 ' Black marks a met target; the failing case in the next test turns the same
                 ' label red.
                 Assert.Equal(Color.Black, frm.lblResf5.ForeColor)
             End Sub)
    End Sub

    ' With the compression bars (2-D22, dc = 4.0 + 0.1 (10 + 22 / 2) = 6.1, the stirrup counted once
    ' as on the tension side): n 15, pw = 11.61 / (30 x 53.9) = 0.00718, γ = 2/3: xn = d n pw (√((1 +
    ' γ)² + 2 (1 + γ dc / d) / (n pw)) - 1 - γ) = 18.01 cm and σt = n M (d - xn) / (xn I / ...) =
    ' 1826.0 (182.6), εtav 7.96E-4, M at 0.3 mm 107.5. A second
    ' layer of 2 bars (d2 = 6.1 + 0.1 (33 + 22) = 11.6, centroid 8.3) gives lav 174.4. M 200
    ' doubles σt (365.3): εtav 17.29E-4, Wmax = 1.5 x 18.72 x 19.29E-4 x 10 = 0.54 mm > 0.3, in red.
    <Fact>
    Public Sub CalcWithCompressionBarsSecondLayerAndAFailedTarget()
        ' Three runs on one form: compression bars in, a second tension layer, then twice the
        ' moment.
        OnUi(Sub()
                 Enter("S1")
                 frm.chkTension.Checked = False
                 Click(frm.mnuCalc)
                 ' σt matches the tension-only value (182.6) because the neutral-axis depth 18.01
                 ' cm gives the same stress to a tenth.
                 Assert.Equal({"182.6", "7.96 x1.0E-4", "107.5"}, {frm.lblResf2.Text, frm.lblResf1.Text, frm.lblResf7.Text})
                 ' Enter sets chkTension back to True, so this run and the M 200 run below are
                 ' tension-only.
                 Enter("S1")
                 frm.txtDati3.Text = "2"
                 Click(frm.mnuCalc)
                 ' With five tension bars As = 19.35 cm² and d = 51.7, j = 0.875 × 51.7 = 45.24,
                 ' so σt = 1000 × 1000 / 19.35 / 45.24 = 1142.4, shown as 114.2.
                 Assert.Equal({"174.4", "114.2"}, {frm.lblResf0.Text, frm.lblResf2.Text})
                 Enter("S1", "200")
                 Click(frm.mnuCalc)
                 ' Doubling M from 100 to 200 doubles σt from 182.6 to 365.3, because the lever
                 ' arm is fixed.
                 Assert.Equal({"365.3", "17.29 x1.0E-4", "0.54"}, {frm.lblResf2.Text, frm.lblResf1.Text, frm.lblResf4.Text})
                 Assert.Equal("目標性能が確保されていない", frm.lblResf5.Text)
                 Assert.Equal(Color.Red, frm.lblResf5.ForeColor)
             End Sub)
    End Sub

    ' Tension 3/2-D22 (centroid d = (3 x 6.1 + 2 x 11.6) / 5 = 8.3, depth 51.7, As 19.35) against
    ' one layer of 2-D22 at dc = 6.1: pw = 0.01248, γ = 0.4, xn = 51.7 x 15 pw (√(1.4² + 2 (1 + 0.4
    ' x 6.1 / 51.7) / (15 pw)) - 1.4) = 21.54 cm (with the tension centroid 8.3 in place of dc it
    ' would be 21.78). σt = 1171.4 (117.1), εtav 4.65E-4, M at 0.3 mm 177.7.
    <Fact>
    Public Sub CalcWithCompressionBarsAtAnotherDepthThanTheTensionBars()
        ' Second tension layer and compression bars together, so the compression bars sit at 6.1
        ' cm while the tension centroid is at 8.3 cm.
        OnUi(Sub()
                 Enter("S1")
                 frm.txtDati3.Text = "2"
                 frm.chkTension.Checked = False
                 Click(frm.mnuCalc)
                 ' 117.1 is checked against the neutral axis 21.54 cm worked above. With the
                 ' tension centroid used for dc, the axis would be 21.78 cm and σt would differ.
                 Assert.Equal({"117.1", "4.65 x1.0E-4", "177.7"}, {frm.lblResf2.Text, frm.lblResf1.Text, frm.lblResf7.Text})
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row blanks or spoils one input after a good calculation. Cover 700 exceeds D 600, M 0
    ''' is refused, and one tension bar is rejected.
    ''' </summary>
    <Theory>
    <InlineData("txtDatf10", "", "B")>
    <InlineData("txtDatf11", "", "D")>
    <InlineData("txtDatf12", "700", "スタラップのかぶり厚")>
    <InlineData("txtDatf13", "0", "曲げモーメント")>
    <InlineData("cboFc", "", "コンクリート強度")>
    <InlineData("txtDati2", "1", "引張側の主筋本数")>
    Public Sub CalcRejectsWrongInputAndClearsTheResults(box As String, value As String, name As String)
        OnUi(Sub()
                 Enter("S1")
                 Click(frm.mnuCalc)
                 ' Find searches nested containers and takes the first match, so the control name
                 ' alone is enough even inside panels.
                 frm.Controls.Find(box, True)(0).Text = value
                 ' Single requires exactly one message box, and the text names the bad field in
                 ' brackets.
                 Assert.Contains("[ " & name & " ] の値が誤っています", Run(Sub() Click(frm.mnuCalc)).Single())
                 ' A rejected calculation clears all eight result labels, not only the one tied to
                 ' the bad field.
                 Assert.True(Results().All(Function(s) s = ""))
             End Sub)
    End Sub

    <Fact>
    Public Sub CompressionBarsAreNeededOnlyWhenTheyCountAndDepthMustRemain()
        ' With chkTension checked, zero compression bars pass unchecked; clearing it makes the
        ' count of zero an error.
        OnUi(Sub()
                 Enter("S1")
                 frm.txtDati4.Text = "0"
                 Assert.Empty(Run(Sub() Click(frm.mnuCalc)))
                 frm.chkTension.Checked = False
                 Assert.Contains("[ 圧縮側の主筋本数 ]", Run(Sub() Click(frm.mnuCalc)).Single())
                 Enter("S1")
                 ' D 50 mm is 5.0 cm; 5.0 − 6.1 = −1.1 cm leaves no effective depth, so the depth
                 ' check fires.
                 frm.txtDatf11.Text = "50"                              ' d = 5 - 6.1 < 0
                 Assert.Contains("梁の有効せいが確保できません", Run(Sub() Click(frm.mnuCalc)).Single())
             End Sub)
    End Sub

    ' A target width of 0 leaves beam_150 before the back calculation, returning 0: the case is
    ' not stored, and nothing is said.
    <Fact>
    Public Sub WriteConfirmsCaseAndKeepsTheBeamsDefaults()
        ' First checks the defaults of a fresh form before any typing: cover 40, shrinkage 2,
        ' target 0.3, D22, D10 and two compression bars.
        OnUi(Sub()
                 Assert.Equal({"40", "2", "0.3", "D22", "D10", "2"}, {frm.txtDatf12.Text, frm.txtDatf14.Text, frm.txtDatf15.Text, frm.cboBar0.Text, frm.cboBar1.Text, frm.txtDati4.Text})
                 Assert.True(frm.chkTension.Checked)
                 WriteCases(1)
                 Assert.Equal("1", frm.lblCount.Text)
                 Assert.Equal({"", "", "40", "", "3"}, {frm.txtDatf10.Text, frm.txtDatf11.Text, frm.txtDatf12.Text, frm.txtDatf13.Text, frm.txtDati2.Text})
                 Assert.True(frm.mnuSave.Enabled)
                 ' Confirming cleared B, so writing again at once is refused with the B message.
                 Assert.Contains("[ B ]", Run(Sub() Click(frm.mnuWrite)).Single())
                 Enter("S2")
                 frm.txtDatf15.Text = "0"
                 ' A target of 0 is neither an error nor a stored case. No message appears, and
                 ' counter stays at the one case confirmed before.
                 Assert.Empty(Run(Sub() Click(frm.mnuWrite)))
                 Assert.Equal(1, counter)
             End Sub)
    End Sub

    ' ---- file ----------------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAsWritesTheRecordsThenOpenReadsThemBack()
        ' Round trip: write two cases, save under a chosen name, clear, then reopen through the
        ' toolbar.
        OnUi(Sub()
                 WriteCases(2)
                 Dim file = Path("a.P10")
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file))
                 ' Two records and the current version word 3710.
                 Assert.Equal({2S, 3710S}, Head(file))
                 Dim b = IO.File.ReadAllBytes(file)
                 Assert.Equal(5 + 2 * 291, b.Length)                     ' head, flags, two 291-byte records
                 ' The second record starts at 5 + 291. Skipping its 51-byte title reaches the
                 ' first Single, B = 300.
                 Assert.Equal(300.0F, BitConverter.ToSingle(b, 5 + 291 + 51))   ' datf(0) after the title
                 ' The Singles block is 60 bytes; dati(2), the tension bar count 3, is 2 × 2 bytes
                 ' into the Int16 block.
                 Assert.Equal(3S, BitConverter.ToInt16(b, 5 + 291 + 51 + 60 + 2 * 2))   ' dati(2)
                 ' The Int16 block is 20 bytes; the fifth Double (4 × 8 bytes in) holds σt 182.63,
                 ' compared to two decimals.
                 Assert.Equal(182.63, BitConverter.ToDouble(b, 5 + 291 + 51 + 60 + 20 + 4 * 8), 2)   ' resf(4)
                 Click(frm.mnuNew)
                 Assert.Equal(0, counter)
                 ' Button 0 of ToolBar1 opens a file. Loading it restores both cases, takes the
                 ' bare file name as cur_name, and shows the update form on the last case.
                 Run(Sub() PressTool(frm.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal(2, counter)
                 Assert.Equal("a", cur_name)
                 Assert.Equal("S2", Update0().cboTitle.Text)
                 Assert.Equal("0.28", Update0().lblResf4.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatAndPlainSave()
        ' An old-format save writes version 3610. A later plain save to the same path writes 3710
        ' with the count of two.
        OnUi(Sub()
                 WriteCases(1)
                 Run(Sub() Click(frm.mnuNameOld), ModalAnswers.FileName(Path("old.P10")))
                 Assert.Equal({1S, 3610S}, Head(Path("old.P10")))
                 WriteCases(1)
                 ' Button 1 of ToolBar1 saves to the current path without asking for a name, so no
                 ' window appears.
                 Assert.Empty(Run(Sub() PressTool(frm.ToolBar1, 1)))
                 Assert.Equal({2S, 3710S}, Head(Path("old.P10")))
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        ' The zip dialogs are answered in order: the file name, then the entry name typed into
        ' frmWriteZip.
        OnUi(Sub()
                 WriteCases(2)
                 Dim zip = Path("a.zip")
                 Run(Sub() Click(frm.mnuSaveZip), ModalAnswers.FileName(zip), Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "beam"))
                 Assert.Equal("beam", cur_name)
                 Click(frm.mnuNew)
                 Dim listed As String = ""
                 ' On reading, the first list entry is the entry name plus the P10 extension.
                 ' cur_path becomes the zip itself, not an extracted file.
                 Run(Sub() Click(frm.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) listed = CType(f, frmReadZip).ListView1.Items(0).Text))
                 Assert.Equal("beam.P10", listed)
                 Assert.Equal(2, counter)
                 Assert.Equal(zip, cur_path)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewAndEndAskBeforeDroppingUnsavedCases()
        ' With one unsaved case, New asks first. No keeps the case, Cancel on End keeps the form
        ' open, Yes clears the cases and disables Save.
        OnUi(Sub()
                 WriteCases(1)
                 Assert.Contains("現在の確定データが失われます", Run(Sub() Click(frm.mnuNew), ModalAnswers.No).Single())
                 Assert.Equal(1, counter)
                 Run(Sub() Click(frm.mnuEnd), ModalAnswers.Cancel)
                 Assert.True(frm.Visible)
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Assert.Equal(0, counter)
                 Assert.False(frm.mnuSave.Enabled)
                 ' Ending with no cases asks nothing; the form is disposed and its Left is written
                 ' under strKeyStart.
                 Click(frm.mnuEnd)
                 Assert.True(frm.IsDisposed)
                 Assert.Equal(frm.Left, CInt(Registry.CurrentUser.OpenSubKey(strKeyStart).GetValue("Left")))
             End Sub)
    End Sub

    ' ---- XML -----------------------------------------------------------------------------------

    <Fact>
    Public Sub XmlExportWithSampleStylesheetThenImport()
        ' The export dialog is filled with both an XML and an HTML path, with the stylesheet box
        ' checked, before its OK is clicked.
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
                 ' Bars are written as count-size text (3-D22) and the stirrup size on its own,
                 ' while Wmax keeps its two decimals.
                 Assert.Contains("<引張側配筋>3-D22</引張側配筋>", text)
                 Assert.Contains("<ST>D10</ST>", text)
                 Assert.Contains("<Wmax>0.28</Wmax>", text)
                 Assert.Contains("S1", IO.File.ReadAllText(htm))
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 ' Import after New brings back both cases with their inputs. The update form then
                 ' shows the last case, S2.
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal(2, counter)
                 Dim u = Update0()
                 Assert.Equal("S2", u.cboTitle.Text)
                 Assert.Equal({"300", "600", "40", "100", "0.3", "21", "3"}, {u.txtDatf10.Text, u.txtDatf11.Text, u.txtDatf12.Text, u.txtDatf13.Text, u.txtDatf15.Text, u.cboFc.Text, u.txtDati2.Text})
                 Assert.Equal({"D22", "D10"}, {u.cboBar0.Text, u.cboBar1.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfAnotherFileKeepsTheCases()
        OnUi(Sub()
                 WriteCases(1)
                 t_count = 0
                 Dim bad = Path("bad.xml")
                 ' The root element differs from the one this form writes, so the import is
                 ' refused with a message answered by Ok.
                 IO.File.WriteAllText(bad, "<P09><Other/></P09>")
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(bad), ModalAnswers.Ok)
                 Assert.Equal(1, counter)
                 ' The one existing case is untouched: its count and its title S1 remain.
                 Assert.Equal("S1", get_title(1))
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 WriteCases(2)
                 Dim xml = Path("broken.xml")
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 ' BreakAfterRecords spoils the exported file after its first record.
                 BreakAfterRecords(xml)
                 ' Yes answers the question about dropping the two current cases, which comes
                 ' before the file dialog.
                 Dim said = Run(Sub() Click(frm.mnuImpXml), ModalAnswers.Yes, ModalAnswers.FileName(xml))
                 ' The last message says no readable data was found. The file is taken as a whole,
                 ' so not even the first good record is imported.
                 Assert.Contains("読込み可能なデータがありません", said.Last())
                 Assert.Equal(2, counter)
                 Assert.Equal("S2", get_title(2))
             End Sub)
    End Sub

    ' ---- print ---------------------------------------------------------------------------------

    ''' <summary>Counts the pages the form's document draws (into a preview controller).</summary>
    Private Shared Function Pages(doc As PrintDocument, job As Action, ParamArray answers() As Action(Of Form)) As Integer
        ' Adds a second PrintPage handler next to the form's own, so every page the document draws
        ' is counted.
        Dim n As Integer = 0
        Dim count As PrintPageEventHandler = Sub(s, e) n += 1
        AddHandler doc.PrintPage, count
        ' The preview controller renders pages in memory, so the counts never reach a printer. It
        ' stays set on the document after this returns.
        doc.PrintController = New PreviewPrintController
        Run(job, answers)
        ' Removing the handler keeps counts from one call out of the next call on the same
        ' document.
        RemoveHandler doc.PrintPage, count
        Return n
    End Function

    ''' <summary>
    ''' Refreshing the preview control makes it draw, so its pages are generated and counted before
    ''' Ok closes the preview window.
    ''' </summary>
    Private Shared ReadOnly Seen As Action(Of Form) = Sub(f)
                                                          CType(f, frmPreview).PrintPreviewControl1.Refresh()
                                                          ModalAnswers.Ok(f)
                                                      End Sub

    <Fact>
    Public Sub PrintPreviewAndDataPrint()
        OnUi(Sub()
                 WriteCases(2)
                 ' Button 2 of ToolBar1 prints once; both cases fit on one page.
                 Assert.Equal(1, Pages(frm.PrintDocument1, Sub() PressTool(frm.ToolBar1, 2), ModalAnswers.Ok))
                 ' Button 3 shows a preview (one page drawn) and then prints (another), so the
                 ' count is 2.
                 Assert.Equal(2, Pages(frm.PrintDocument1, Sub() PressTool(frm.ToolBar1, 3), Seen, ModalAnswers.Ok))   ' preview, then print
                 Assert.Equal(1, Pages(frm.PrintDocument1, Sub() Click(frm.mnuDataPrint),
                                       Sub(f)
                                           Dim d = CType(f, frmPrnData)
                                           d.lstTitle.SetItemChecked(0, False)
                                           d.btnPrint.PerformClick()
                                       End Sub, ModalAnswers.Ok))
                 ' After the first title is unchecked, the checked second case shows as the 1 in
                 ' the third slot of onoff.
                 Assert.Equal({0, 0, 1}, onoff.Take(3))
                 ' Checked after printing through the data dialog.
                 Assert.Equal(0, pr_some_data)
             End Sub)
    End Sub

    ' The selection ends with the record that fills the first page; the unselected one after it
    ' must not start a second, empty page.
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoEmptyPage()
        ' The first print runs with a single case, before pr_xn and pr_yn are read.
        OnUi(Sub()
                 WriteCases(1)
                 Pages(frm.PrintDocument1, Sub() PressTool(frm.ToolBar1, 2), ModalAnswers.Ok)
                 ' For example, 2 columns by 3 rows gives 6. Writing 6 more cases makes 7, and
                 ' unchecking index 6 (the last) leaves exactly one full page selected.
                 Dim full = pr_xn * pr_yn                               ' records on one page
                 WriteCases(full)
                 Assert.Equal(1, Pages(frm.PrintDocument1, Sub() Click(frm.mnuDataPrint),
                                       Sub(f)
                                           Dim d = CType(f, frmPrnData)
                                           d.lstTitle.SetItemChecked(full, False)
                                           d.btnPrint.PerformClick()
                                       End Sub, ModalAnswers.Ok))
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintStyleIsKept()
        OnUi(Sub()
                 ' The caption typed in the style dialog is kept in pr_caption. FontSize1 under
                 ' KEY_PRINTER shows the style was also written to the registry.
                 Run(Sub() Click(frm.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "ひび割れ"))
                 Assert.Equal("ひび割れ", pr_caption)
                 Assert.NotNull(Registry.CurrentUser.OpenSubKey(KEY_PRINTER).GetValue("FontSize1"))
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfIsWrittenAndRefusedInTrial()
        OnUi(Sub()
                 WriteCases(2)
                 Dim pdf = Path("a.pdf")
                 ' No answers the question about opening the finished PDF, so the test continues.
                 ' PdfText then reads the title back from the file.
                 Dim said = Run(Sub() Click(frm.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.Contains("このPDF文書を開きますか", said.Last())
                 Assert.Contains("梁のひび割れ", PdfText(pdf))
                 ' Once bTrial is set, PDF output is refused with a message, and a named save
                 ' shows a message answered by Ok without creating the file.
                 bTrial = True
                 Assert.Contains("体験版ではこの機能は使用できません", Run(Sub() Click(frm.mnuPdf)).Single())
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(Path("t.P10")), ModalAnswers.Ok)
                 Assert.False(IO.File.Exists(Path("t.P10")))
             End Sub)
    End Sub

    ' ---- edit ----------------------------------------------------------------------------------

    <Fact>
    Public Sub CopyLastOrChosenCaseBackIntoTheInputs()
        OnUi(Sub()
                 WriteCases(2)
                 ' Button 4 of ToolBar1 copies the last stored case, S2, back into the inputs,
                 ' including the tension-only check.
                 PressTool(frm.ToolBar1, 4)
                 Assert.Equal({"S2", "300", "100", "3"}, {frm.txtTitle.Text, frm.txtDatf10.Text, frm.txtDatf13.Text, frm.txtDati2.Text})
                 Assert.True(frm.chkTension.Checked)
                 ' mnuCopy2 lets the case be chosen; index 0 is S1.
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
                                                      ' Moving the third title (S3) up one place swaps it
                                                      ' with S2.
                                                      d.lstTitle.SelectedIndex = 2
                                                      d.btnUp.PerformClick()
                                                  End Sub))
                 Assert.Equal({"S1", "S3", "S2"}, {get_title(1), get_title(2), get_title(3)})
                 ' Three windows come in turn: the delete list, the confirmation (the second
                 ' text), then its Yes.
                 Dim said = Run(Sub() Click(frm.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 Assert.Contains("1個のデータを削除してもよろしいですか", said(1))
                 Assert.Equal({"S3", "S2"}, {get_title(1), get_title(2)})
                 Assert.Equal("2", frm.lblCount.Text)
             End Sub)
    End Sub

    ' ---- the update form (frmBeamCr0) ----------------------------------------------------------

    <Fact>
    Public Sub UpdateFormBrowsesCalculatesAndReturns()
        OnUi(Sub()
                 WriteCases(3)
                 ' Button 1 of ToolBar2 opens the update form on the last case, shown as position
                 ' 3 of 3.
                 PressTool(frm.ToolBar2, 1)
                 Dim u = Update0()
                 Assert.Equal({"S3", "3 / 3"}, {u.cboTitle.Text, u.lblCount.Text})
                 ' From S3 the back item and button 1 of the update form's toolbar reach S1, where
                 ' back is disabled. Button 2 and the next item return to 3 / 3.
                 Click(u.mnuBefore)
                 PressTool(u.ToolBar2, 1)
                 Assert.Equal("S1", u.cboTitle.Text)
                 Assert.False(u.mnuBefore.Enabled)
                 PressTool(u.ToolBar2, 2)
                 Click(u.mnuNext)
                 Assert.Equal("3 / 3", u.lblCount.Text)
                 ' Choosing from the title list moves to that case and updates the count label.
                 u.cboTitle.SelectedIndex = 0
                 Assert.Equal("1 / 3", u.lblCount.Text)
                 u.txtDatf13.Text = "200"
                 ' M 200 gives Wmax 0.54 mm, as worked above, in red.
                 u.btnCalc.PerformClick()                               ' calculates and stores the case
                 Assert.Equal("0.54", u.lblResf4.Text)
                 Assert.Equal(Color.Red, u.lblResf5.ForeColor)
                 u.txtDatf13.Text = "99"
                 ' Return reloads the stored case, discarding the typed 99. The 200 shows it was
                 ' stored by the calculation.
                 Click(u.mnuReturn)
                 Assert.Equal("200", u.txtDatf13.Text)
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 WriteCases(3)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 ' Index changes set in code, as arrow keys would, without the list opening.
                 u.cboTitle.SelectedIndex = 0
                 u.cboTitle.SelectedIndex = 2
                 Assert.Equal({"S3", "S3"}, {u.cboTitle.Text, get_title(3)})
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormErasesAddsAndCloses()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 ' Erasing the shown case (S2) after Yes leaves one case, and the form moves to
                 ' S1.
                 Assert.Contains("表示中のデータを抹消します", Run(Sub() Click(u.mnuErase), ModalAnswers.Yes).Single())
                 Assert.Equal({"1", "S1"}, {CStr(counter), u.cboTitle.Text})
                 ' The protected OnMouseWheel is called by reflection with one notch (120). The
                 ' wheel is not used to change cases; it raises a single message instead.
                 Assert.Contains("ホイール", Run(Sub() GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})).Single())
                 PressTool(u.ToolBar2, 0)                               ' 追加 goes back to the data form
                 ' Closing only hides the update form. The same instance comes back on the next
                 ' Update, as the Visible checks show.
                 Click(u.mnuClose)
                 Assert.False(u.Visible)
                 Click(frm.mnuUpdate)
                 Assert.True(u.Visible)
                 ' Erasing the last remaining case leaves counter at 0 and hides the form.
                 Run(Sub() Click(u.mnuErase), ModalAnswers.Yes)          ' the last case empties the list
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update form opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 WriteCases(1)
                 Click(frm.mnuUpdate)
                 Run(Sub() Click(Update0().mnuErase), ModalAnswers.Yes)
                 Assert.Equal(0, counter)
                 Active(frm)
                 ' Active goes back to the data form, since the update form may still hold focus
                 ' after the erase.
                 Enter("S9", "150")
                 PressTool(frm.ToolBar2, 0)
                 Click(frm.mnuUpdate)
                 Assert.Equal({"S9", "150"}, {Update0().cboTitle.Text, Update0().txtDatf13.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormFileJobs()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Dim file = Path("u.P10"), zip = Path("u.zip"), xml = Path("u.xml")
                 ' The title is typed into the shown case, S2. Saving stores the shown case first,
                 ' which the title check after the save confirms.
                 u.cboTitle.Text = "K2"                                  ' saving stores the shown case first
                 Run(Sub() Click(u.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3710S}, Head(file))
                 Assert.Equal("K2", get_title(2))
                 Run(Sub() Click(u.mnuNameOld), ModalAnswers.FileName(Path("u_old.P10")))
                 Assert.Equal(3610S, Head(Path("u_old.P10"))(1))
                 Run(Sub() Click(u.mnuSaveZip), ModalAnswers.FileName(zip), Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "u"))
                 Run(Sub() Click(u.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 ' New from the update form clears all cases and hides it; the file is then
                 ' reopened from the data form.
                 Click(u.mnuNew)
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
                 Run(Sub() Click(frm.mnuOpen), ModalAnswers.FileName(file))
                 ' Importing the XML export adds no third case; the count stays at two in both
                 ' counter and the title list.
                 Run(Sub() Click(u.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal({2, 2}, {counter, u.cboTitle.Items.Count})
                 ' Ok with an empty step accepts the zip list as shown.
                 Run(Sub() Click(u.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) Return))
                 Assert.Equal(zip, cur_path)
                 Run(Sub() PressTool(u.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal("K2", u.cboTitle.Text)
                 u.cboTitle.Text = "K3"
                 ' After reopening the P10, the plain save writes back to it with no dialog and
                 ' stores the renamed shown case.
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
                 ' The update form's own document: print, preview and data preview each draw one
                 ' page for the shown data.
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
                 ' Deleting S2, now first after the sort, leaves the count at 1 / 1.
                 Run(Sub() Click(u.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 Assert.Equal("1 / 1", u.lblCount.Text)
                 ' The help items in both forms open no message box.
                 Assert.Empty(Run(Sub()
                                      Click(u.mnuContents)
                                      Click(u.mnuSearch)
                                      Click(frm.mnuContents)
                                      Click(frm.mnuSearch)
                                  End Sub))
                 t_count = 0
                 ' End from the update form closes the program, disposing the data form too.
                 Click(u.mnuEnd)                                        ' ends the program
                 Assert.True(frm.IsDisposed)
             End Sub)
    End Sub

    ' ---- the start check -----------------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStopsWithoutTheLaunchersSwitch()
        ' Run without the launcher's switch, get_user_info returns False and shows one message
        ' with code −1.
        OnUi(Sub()
                 Dim ok As Boolean = True
                 Assert.Contains("起動情報に誤りがあります(-1)", Run(Sub() ok = get_user_info()).Single())
                 Assert.False(ok)
             End Sub)
    End Sub
End Class
