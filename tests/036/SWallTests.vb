''' <summary>
''' 耐震壁の設計(SRC) (P06): every job of frmSWall and frmSWall0, run through their own menus,
''' toolbars and dialogs from behind the start check.
''' </summary>
Public Class SWallTests
    Implements IDisposable

    ''' <summary>
    ''' The data form under test, built anew in the constructor and closed in Dispose, so each test
    ''' starts from its own frmSWall.
    ''' </summary>
    Private frm As frmSWall

    ''' <summary>
    ''' Everything runs inside OnUi. SrcFamily.Start comes before the form is built, so the form's
    ''' load sees what it sets up. Active makes the new form the active window, so menu clicks and
    ''' modal answers reach it.
    ''' </summary>
    Public Sub New()
        OnUi(Sub()
                 SrcFamily.Start()
                 frm = New frmSWall
                 frm.Show()
                 Active(frm)
             End Sub)
    End Sub

    ''' <summary>
    ''' t_count is zeroed before Close, the same step the tests take before ending the program
    ''' through a menu. DeleteSubKeyTree with False does not throw when the key is missing, and it
    ''' drops the window settings the form stores, such as Left, so the next test starts without
    ''' them.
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

    ''' <summary>Types one wall: t 180 mm, L 6 m, H 3 m, H' 2.6 m, no opening, RC columns 800 x 800
    ''' and beams 400 x 800 (no steel), QE 1000 kN with Qd = 1.5 QE, Fc 21, the defaults otherwise
    ''' (wall bars D10 @200, hoops D13 @100, stirrups D13 @200, opening bars 2-D13).</summary>
    Private Sub Enter(title As String, Optional l0 As String = "", Optional h0 As String = "")
        ' Entry i goes to txtDatf1i, so the order is t, L, H, H', opening width, opening height,
        ' four column sizes, QE, the Qd factor, four beam sizes, then txtDatf116 and txtDatf117,
        ' left blank. The steel H sizes in txtDatf20..23 are not touched here.
        Dim v() As String = {"180", "6", "3", "2.6", l0, h0, "800", "800", "800", "800", "1000", "1.5", "400", "800", "400", "800", "", ""}
        ' Find searches child containers too, since the boxes sit inside panels. Index 0 takes the
        ' first match.
        For i As Integer = 0 To 17
            frm.Controls.Find("txtDatf1" & i, True)(0).Text = v(i)
        Next
        frm.cboFc.Text = "21"
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>Confirms n walls named S1..Sn through the toolbar's 確定 button.</summary>
    Private Sub WriteCases(n As Integer)
        ' The inputs are typed again before each confirm because confirming clears them. The
        ' factor is kept (see WriteConfirmsCaseAndKeepsTheFactor). The titles come out as S1..Sn
        ' in list order, which later tests read back through get_title.
        For i As Integer = 1 To n
            Enter("S" & i)
            PressTool(frm.ToolBar2, 0)
        Next
    End Sub

    ''' <summary>Runs a job, answering its modal windows in order; returns what they said.</summary>
    Private Shared Function Run(job As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        ' The watcher is made before the job starts, so every modal window the job opens gets the
        ' next answer in order. DoEvents lets posted clicks, such as those from Ok, run before the
        ' texts are collected. Returning inside Using still disposes the watcher.
        Using m As New ModalAnswers(answers)
            job()
            Application.DoEvents()
            Return m.Texts
        End Using
    End Function

    ''' <summary>Runs a step on a shared dialog, then clicks its own OK button (posted, so that a
    ''' message box it opens comes after this step).</summary>
    Private Shared Function Ok(act As Action(Of Form)) As Action(Of Form)
        ' The step runs first, so the dialog holds its values before OK is pressed. The button is
        ' matched by the name btnOK in any case, or by the text "OK". BeginInvoke posts the click
        ' so it runs after this answer returns. Any message box it opens then takes the next
        ' answer in the list.
        Return Sub(f)
                   act(f)
                   Dim b = ModalAnswers.AllControls(f).OfType(Of Button)().First(Function(x) x.Name.Equals("btnOK", StringComparison.OrdinalIgnoreCase) OrElse x.Text = "OK")
                   f.BeginInvoke(New Action(AddressOf b.PerformClick))
               End Sub
    End Function

    ''' <summary>
    ''' DoEvents drains what the menu handler queued before the test checks state.
    ''' </summary>
    Private Shared Sub Click(item As MenuItem)
        item.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' OpenForms keeps the order in which forms opened, so Last is the newest update window.
    ''' Activating it sends later clicks and answers there.
    ''' </summary>
    Private Function Update0() As frmSWall0
        Dim u = Application.OpenForms.OfType(Of frmSWall0)().Last()
        Active(u)
        Return u
    End Function

    ''' <summary>
    ''' Every file a test writes or reads lives under SrcFamily.Work.
    ''' </summary>
    Private Shared Function Path(name As String) As String
        Return IO.Path.Combine(SrcFamily.Work, name)
    End Function

    ''' <summary>The two Int16 of a result file's head: record count and version word.</summary>
    Private Shared Function Head(file As String) As Short()
        ' BinaryReader reads little-endian. The first Int16 is compared to the case count and the
        ' second to a version word that differs between the current and the old save format.
        Using r As New IO.BinaryReader(IO.File.OpenRead(file))
            Return {r.ReadInt16(), r.ReadInt16()}
        End Using
    End Function

    ''' <summary>
    ''' Trim strips padding from the label text, so comparisons see only the number or sign. An
    ''' empty label gives "".
    ''' </summary>
    Private Function Res(i As Integer) As String
        Return frm.Controls.Find("lblResf" & i, True)(0).Text.Trim()
    End Function

    ''' <summary>
    ''' Returns the labels in the order the indices are given, so an expected array lines up with
    ''' the index list.
    ''' </summary>
    Private Function Results(ParamArray i() As Integer) As String()
        Return i.Select(AddressOf Res).ToArray()
    End Function

    ' ---- calculation ---------------------------------------------------------------------------

    ' Worked by hand (cm, kgf; t = 10 kN): Fc 21 gives fs = min(210 / 30, 4.9 + 2.1) = 7.0, short
    ' term 10.5. wQa1 = r t L fs = 1 x 18 x 600 x 10.5 = 113400 kgf (1134 kN). Column (RC): de =
    ' (80 - 6) 7/8 = 64.75, pw = 2 x 1.27 / (8 x 100) = 0.003175, wft = 2950 (SD295 short term):
    ' 80 x 64.75 (1.5 x 10.5 + 0.5 x 2950 (0.003175 - 0.002)) = 90563; beam: 40 x 64.75 (2 x 10.5
    ' + 1.733) = 58879. ΣcsQa = 181126 (1811), ΣbsQa l/h = 117758 x 6 / 3 = 235517 (2355); frame
    ' share 0.5 x 181126. wQa2 = min(3.51 √210, 0.3 x 210) = 50.86 x 18 x (600 - 40 - 40) + 90563
    ' = 566657 (5667). wp = 2 x 0.715 / (18 x 20) = 0.40 %. Qd = 1.5 x 1000.
    <Fact>
    Public Sub CalcShowsTheAllowableShear()
        ' Run returns no texts, so the calculation shows no message box. Index 10 holds the
        ' governing allowable shear, here equal to wQa2 5667, index 11 holds Qd = 1.5 x 1000, and
        ' ">" in index 18 with black text means the allowable exceeds Qd.
        OnUi(Sub()
                 Enter("W1")
                 Assert.Empty(Run(Sub() frm.btnCalc.PerformClick()))
                 Assert.Equal({"1.00", "1134", "5667", "0.40", "1811", "2355", "", "5667", "1500", ">"}, Results(0, 4, 5, 6, 7, 8, 9, 10, 11, 18))
                 Assert.Equal(Color.Black, frm.lblResf10.ForeColor)
                 frm.cboMethod.SelectedIndex = 1                         ' wQa1 alone
                 ' With QE 800, Qd = 1.5 x 800 = 1200, which exceeds wQa1 1134. The label turns
                 ' red and the sign flips to "<".
                 frm.txtDatf110.Text = "800"
                 Click(frm.mnuCalc)
                 Assert.Equal({"1134", "1200", "<"}, Results(10, 11, 18))
                 Assert.Equal(Color.Red, frm.lblResf10.ForeColor)
             End Sub)
    End Sub

    ' An opening 1.2 x 1.5: r1 = 1 - 1.2 / 6 = 0.80, r2 = 1 - √(1.8 / 18) = 0.68, r3 = 1 - 1.5 / 3 =
    ' 0.50, r = 0.50: wQa1 567, wQa2 = 0.5 x 50.86 x 18 x 520 + 90563 = 328609 (3286). Opening bars
    ' (P = 1000 kN = 100 t): T = 100 x 1.5 / (2 (6 - 1.2)) = 15.6 t (156 kN), at = 15625 / 2950 =
    ' 5.30 cm² (530 mm²) against 2-D13 254: short, in red; Tw = 100 x 1.2 x 3 / (2 x 1.5 x 6) = 20 t
    ' (200), 678 mm². Without r3, r = 0.68 and wQa1 = 0.684 x 113400 (775).
    <Fact>
    Public Sub CalcWithAnOpening()
        ' Labels 0..5 are r, r1, r2, r3, wQa1 and wQa2. Labels 12..17 are T, Tw, the two required
        ' areas and the two provided 2-D13 areas.
        OnUi(Sub()
                 Enter("W1", "1.2", "1.5")
                 Click(frm.mnuCalc)
                 Assert.Equal({"0.50", "0.80", "0.68", "0.50", "567", "3286"}, Results(0, 1, 2, 3, 4, 5))
                 ' Both required areas, 530 and 678, exceed the provided 254, so labels 20 and 21
                 ' show ">" and the provided area is drawn in red.
                 Assert.Equal({"156", "200", "530", "678", "254", "254", ">", ">"}, Results(12, 13, 14, 15, 16, 17, 20, 21))
                 Assert.Equal(Color.Red, frm.lblResf16.ForeColor)
                 ' Unticking chkR3 leaves r = min(0.80, 0.68) = 0.68, and only r and wQa1 are
                 ' checked afterwards.
                 frm.chkR3.Checked = False
                 Click(frm.mnuCalc)
                 Assert.Equal({"0.68", "775"}, Results(0, 4))
             End Sub)
    End Sub

    ' A width without a height is no opening (the calculation takes r = 1): no reduction ratios, no
    ' opening bars, nothing in red. A QE of -800 kN is the same shear as 800: Qd = 1.5 x 800 = 1200
    ' above wQa1 1134, so "<" in red.
    <Fact>
    Public Sub CalcWithAnOpeningWidthAloneOrANegativeQE()
        ' With no opening height, the reduction ratio labels 1..3 and the opening bar labels stay
        ' blank, and r2's label keeps its black colour.
        OnUi(Sub()
                 Enter("W1", "1.2", "")
                 Click(frm.mnuCalc)
                 Assert.Equal({"1.00", "", "", "1134"}, Results(0, 12, 20, 4))
                 Assert.Equal(Color.Black, frm.lblResf2.ForeColor)
                 frm.cboMethod.SelectedIndex = 1
                 frm.txtDatf110.Text = "-800"
                 Click(frm.mnuCalc)
                 Assert.Equal({"1134", "1200", "<"}, Results(10, 11, 18))
                 Assert.Equal(Color.Red, frm.lblResf10.ForeColor)
             End Sub)
    End Sub

    ' Steel H-500 x 200 x 10 x 16 in both columns (the right one the same as the left): the web
    ' takes 0.01 (500 - 2 x 16) 10 x 1000 x 2.35 / √3 = 63497, the concrete 80 x 64.75 (15.75 + 0.5 x
    ' 0.003175 x 2950) = 105843 (below the net-width cap 21 + 9.37); ΣcsQa = 2 x 169340 (3387).
    ' The beams' 235517 is now the smaller: wQa2 = 476096 + 117758 (5939).
    <Fact>
    Public Sub CalcWithSteelColumns()
        ' chkSameCol makes the right column follow the left one, so its size box txtDatf18 is
        ' disabled. The H-section depth, width, web and flange go into txtDatf20..23.
        OnUi(Sub()
                 Enter("W1")
                 frm.chkSameCol.Checked = True
                 Assert.False(frm.txtDatf18.Enabled)
                 frm.txtDatf20.Text = "500" : frm.txtDatf21.Text = "200" : frm.txtDatf22.Text = "10" : frm.txtDatf23.Text = "16"
                 Click(frm.mnuCalc)
                 ' Label 7 is the column sum ΣcsQa and label 8 is the beam term. Label 5 (wQa2)
                 ' now takes the beam side, 235517 being below the columns' 338680.
                 Assert.Equal({"3387", "2355", "5939"}, Results(7, 8, 5))
             End Sub)
    End Sub

    <Theory>
    <InlineData("txtDatf10", "", "[ 壁厚 ]")>
    <InlineData("txtDatf13", "3.2", "[ H ] または [ H' ]")>
    <InlineData("txtDatf17", "5300", "柱せいの合計がスパン長をこえています")>
    <InlineData("txtDatf15", "3", "開口寸法が誤っています")>
    <InlineData("txtDatf117", "9", "内蔵ブレースと内蔵鉄板を同時に指定することは出来ません")>
    <InlineData("cboFc", "", "[ コンクリート強度 ]")>
    Public Sub CalcRejectsWrongInputAndClearsTheResults(box As String, value As String, said As String)
        ' The first calculation must succeed (r = 1.00) so that results exist. The wrong input
        ' must then give exactly one message (Single) and blank all 24 result labels.
        OnUi(Sub()
                 Enter("W1", "1.2", "")                                  ' a width alone is no opening
                 frm.txtDatf116.Text = "20"                              ' a brace of 20 cm²
                 Click(frm.mnuCalc)
                 Assert.Equal("1.00", Res(0))
                 frm.Controls.Find(box, True)(0).Text = value
                 Assert.Contains(said, Run(Sub() Click(frm.mnuCalc)).Single())
                 Assert.True(Results(Enumerable.Range(0, 24).ToArray()).All(Function(x) x = ""))
             End Sub)
    End Sub

    <Fact>
    Public Sub WriteConfirmsCaseAndKeepsTheFactor()
        ' Confirming adds one case and clears the inputs except the Qd factor. The second confirm
        ' finds t empty, shows one message and adds nothing, so counter stays 1.
        OnUi(Sub()
                 WriteCases(1)
                 Assert.Equal("1", frm.lblCount.Text)
                 Assert.Equal({"", "", "1.5", ""}, {frm.txtDatf10.Text, frm.txtDatf11.Text, frm.txtDatf111.Text, frm.txtDatf20.Text})
                 Assert.True(frm.mnuSave.Enabled)
                 Assert.Contains("[ 壁厚 ]", Run(Sub() Click(frm.mnuWrite)).Single())
                 Assert.Equal(1, counter)
             End Sub)
    End Sub

    ' ---- file ----------------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAsWritesTheRecordsThenOpenReadsThemBack()
        ' mnuName is the save-as path. ModalAnswers.FileName answers the file dialog, and the head
        ' then records 2 cases.
        OnUi(Sub()
                 WriteCases(2)
                 Dim file = Path("a.P06")
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3706S}, Head(file))
                 Dim b = IO.File.ReadAllBytes(file)
                 Assert.Equal(5 + 2 * 413, b.Length)                     ' head, flags, two 413-byte records
                 ' A record is 413 bytes after the 5-byte head. Inside the second record, datf(0)
                 ' sits 51 bytes in as a Single, and the 160 bytes of inputs, 40 Singles, come
                 ' before resf.
                 Assert.Equal(180.0F, BitConverter.ToSingle(b, 5 + 413 + 51))   ' datf(0) after the title
                 ' The stored wQa2 keeps its fraction (5666.6). Precision 0 rounds both sides to a
                 ' whole number, so it matches the 5667 on screen.
                 Assert.Equal(5666.6F, BitConverter.ToSingle(b, 5 + 413 + 51 + 160 + 6 * 4), 0)   ' resf(6) wQa2
                 ' After a save nothing is unsaved, so New asks nothing and empties the list.
                 Click(frm.mnuNew)
                 Assert.Equal(0, counter)
                 ' Toolbar button 0 opens a file. cur_name is the file name without its extension,
                 ' and the update window comes up on the last case, S2.
                 Run(Sub() PressTool(frm.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal(2, counter)
                 Assert.Equal("a", cur_name)
                 Dim u = Update0()
                 Assert.Equal({"S2", "180", "6", "800", "21"}, {u.cboTitle.Text, u.txtDatf10.Text, u.txtDatf11.Text, u.txtDatf113.Text, u.cboFc.Text})
                 Assert.Equal({"1134", "5667"}, {u.lblResf4.Text, u.lblResf5.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatAndPlainSave()
        ' mnuNameOld writes the older version word. The plain save on toolbar button 1 then needs
        ' no dialog, since the path is known, and writes both cases over the same file in the
        ' current format.
        OnUi(Sub()
                 WriteCases(1)
                 Run(Sub() Click(frm.mnuNameOld), ModalAnswers.FileName(Path("old.P06")))
                 Assert.Equal({1S, 3610S}, Head(Path("old.P06")))
                 WriteCases(1)
                 Assert.Empty(Run(Sub() PressTool(frm.ToolBar1, 1)))
                 Assert.Equal({2S, 3706S}, Head(Path("old.P06")))
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        ' Zip save asks for the archive path and then for the entry name in frmWriteZip. That name
        ' becomes cur_name.
        OnUi(Sub()
                 WriteCases(2)
                 Dim zip = Path("a.zip")
                 Run(Sub() Click(frm.mnuSaveZip), ModalAnswers.FileName(zip), Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "wall"))
                 Assert.Equal("wall", cur_name)
                 Click(frm.mnuNew)
                 Dim listed As String = ""
                 ' frmReadZip lists the archive's entries as name plus ".P06". OK loads the first,
                 ' and cur_path keeps the zip's path, not the entry's.
                 Run(Sub() Click(frm.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) listed = CType(f, frmReadZip).ListView1.Items(0).Text))
                 Assert.Equal("wall.P06", listed)
                 Assert.Equal(2, counter)
                 Assert.Equal(zip, cur_path)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewAndEndAskBeforeDroppingUnsavedCases()
        ' With one unsaved case, New asks first. No keeps the case, and Cancel on End leaves the
        ' form open.
        OnUi(Sub()
                 WriteCases(1)
                 Assert.Contains("現在の確定データが失われます", Run(Sub() Click(frm.mnuNew), ModalAnswers.No).Single())
                 Assert.Equal(1, counter)
                 Run(Sub() Click(frm.mnuEnd), ModalAnswers.Cancel)
                 Assert.True(frm.Visible)
                 ' Yes clears the cases and disables Save, so the End that follows asks nothing.
                 ' It disposes the form and writes its Left position under strKeyStart.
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
        ' The export dialog takes the XML path and, with chkHtm and chkXsl ticked, also writes an
        ' HTML page at txtHtmPath. The checks look for element text of the second case and the
        ' first case's title in the page.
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
                 Assert.Contains("<t>180</t>", text)
                 Assert.Contains("<QE>1000</QE>", text)
                 Assert.Contains("S1", IO.File.ReadAllText(htm))
                 ' Yes answers the unsaved-data question raised by New. The import then takes the
                 ' file dialog's path and loads both cases back.
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal(2, counter)
                 Dim u = Update0()
                 Assert.Equal("S2", u.cboTitle.Text)
                 Assert.Equal({"180", "6", "3", "2.6", "800", "1000", "1.5", "400", "21"}, {u.txtDatf10.Text, u.txtDatf11.Text, u.txtDatf12.Text, u.txtDatf13.Text, u.txtDatf16.Text, u.txtDatf110.Text, u.txtDatf111.Text, u.txtDatf112.Text, u.cboFc.Text})
                 ' Index 1 of cboBar22 is the D13 hoop that Enter leaves as the default.
                 Assert.Equal(1, u.cboBar22.SelectedIndex)                ' hoops D13
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfAnotherFileKeepsTheCases()
        ' A root element other than this program's is refused with one message answered by Ok. The
        ' case already in the list and its title are kept.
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

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        ' The answer order shows the import asks its Yes question before the file dialog when
        ' cases exist. The refusal message is the last text shown, and both cases stay.
        OnUi(Sub()
                 WriteCases(2)
                 Dim xml = Path("broken.xml")
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 BreakAfterRecords(xml)
                 Assert.Contains("読込み可能なデータがありません", Run(Sub() Click(frm.mnuImpXml), ModalAnswers.Yes, ModalAnswers.FileName(xml)).Last())
                 Assert.Equal(2, counter)
                 Assert.Equal("S2", get_title(2))
             End Sub)
    End Sub

    ' ---- print ---------------------------------------------------------------------------------

    ''' <summary>Counts the pages the form's document draws (into a preview controller).</summary>
    Private Shared Function Pages(doc As PrintDocument, job As Action, ParamArray answers() As Action(Of Form)) As Integer
        ' The handler counts each PrintPage raised, and PreviewPrintController keeps the pages off
        ' a printer. The handler is removed afterwards so a later count on the same document
        ' starts from zero.
        Dim n As Integer = 0
        Dim count As PrintPageEventHandler = Sub(s, e) n += 1
        AddHandler doc.PrintPage, count
        doc.PrintController = New PreviewPrintController
        Run(job, answers)
        RemoveHandler doc.PrintPage, count
        Return n
    End Function

    ''' <summary>
    ''' Refreshing the preview control makes it render, and so raise PrintPage, before Ok closes the
    ''' window.
    ''' </summary>
    Private Shared ReadOnly Seen As Action(Of Form) = Sub(f)
                                                          CType(f, frmPreview).PrintPreviewControl1.Refresh()
                                                          ModalAnswers.Ok(f)
                                                      End Sub

    <Fact>
    Public Sub PrintPreviewAndDataPrint()
        ' Toolbar button 2 prints one page and button 3 previews, then prints.
        OnUi(Sub()
                 WriteCases(2)
                 Assert.Equal(1, Pages(frm.PrintDocument1, Sub() PressTool(frm.ToolBar1, 2), ModalAnswers.Ok))
                 Assert.Equal(2, Pages(frm.PrintDocument1, Sub() PressTool(frm.ToolBar1, 3), Seen, ModalAnswers.Ok))   ' preview, then print
                 ' In frmPrnData the first title is unticked before printing, so only S2 is
                 ' printed on one page. onoff then reads 0, 0, 1 over its first three entries.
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
    ''' 選択印刷 that ends on a full page: a page holds pr_yn = 3 walls (one column), the first 3 of 4 are
    ''' ticked, so the print is that one page and no blank page follows the last ticked one.
    ''' </summary>
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 WriteCases(4)
                 ' The fourth of four cases is unticked, leaving three. With pr_yn 3 and pr_xn 1 a
                 ' page holds three walls, so the count must be 1.
                 Dim n = Pages(frm.PrintDocument1, Sub() Click(frm.mnuDataPrint),
                               Sub(f)
                                   CType(f, frmPrnData).lstTitle.SetItemChecked(3, False)
                                   CType(f, frmPrnData).btnPrint.PerformClick()
                               End Sub, ModalAnswers.Ok)
                 Assert.Equal({3, 1}, {pr_yn, pr_xn})
                 Assert.Equal(1, n)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintStyleIsKept()
        ' The caption typed in frmPrnStyle lands in pr_caption, and closing with OK writes
        ' FontSize1 under KEY_PRINTER.
        OnUi(Sub()
                 Run(Sub() Click(frm.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "耐震壁"))
                 Assert.Equal("耐震壁", pr_caption)
                 Assert.NotNull(Registry.CurrentUser.OpenSubKey(KEY_PRINTER).GetValue("FontSize1"))
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfIsWrittenAndRefusedInTrial()
        ' The PDF job asks for a path, writes the file, and then asks whether to open it. No keeps
        ' the test from opening a viewer, and PdfText reads the title back from the file.
        OnUi(Sub()
                 WriteCases(2)
                 Dim pdf = Path("a.pdf")
                 Dim said = Run(Sub() Click(frm.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.Contains("このPDF文書を開きますか", said.Last())
                 Assert.Contains("SRC耐震壁の設計", PdfText(pdf))
                 ' With bTrial set, the PDF job shows one refusal and asks nothing else. Save-as
                 ' still shows its file dialog, but then gives a message answered by Ok and writes
                 ' no file.
                 bTrial = True
                 Assert.Contains("体験版ではこの機能は使用できません", Run(Sub() Click(frm.mnuPdf)).Single())
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(Path("t.P06")), ModalAnswers.Ok)
                 Assert.False(IO.File.Exists(Path("t.P06")))
             End Sub)
    End Sub

    ' ---- edit ----------------------------------------------------------------------------------

    <Fact>
    Public Sub CopyLastOrChosenCaseBackIntoTheInputs()
        ' Toolbar button 4 copies the last case back into the inputs and selects radWall0.
        ' mnuCopy2 instead lets frmTitle pick the case, here index 0, S1.
        OnUi(Sub()
                 WriteCases(2)
                 PressTool(frm.ToolBar1, 4)
                 Assert.Equal({"S2", "180", "800"}, {frm.txtTitle.Text, frm.txtDatf10.Text, frm.txtDatf113.Text})
                 Assert.True(frm.radWall0.Checked)
                 Run(Sub() Click(frm.mnuCopy2), Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                 Assert.Equal("S1", frm.txtTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SortAndDelete()
        ' Moving the third title up swaps it with the second, giving S1, S3, S2. Delete with the
        ' first ticked shows frmDelete's text first and the count question second, hence said(1).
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

    ' ---- tools and inputs ----------------------------------------------------------------------

    ' The user's concrete (short-term shear 1.2 N/mm², x10 in kgf/cm²) replaces fs: wQa1 = 18 x 600
    ' x 12 = 129600 kgf (1296 kN).
    <Fact>
    Public Sub UserMaterialIsStoredAndUsed()
        ' frmMat2 takes six bar strengths and four concrete values. chkUse sets user_mat to 1 and
        ' stores the flag as an Int32 at byte 5817 of rc_usr.
        OnUi(Sub()
                 Run(Sub() Click(frm.mnuUserMat), Ok(Sub(f)
                                                         Dim d = CType(f, frmMat2)
                                                         For Each t In {d.txtBar0, d.txtBar1, d.txtBar2, d.txtBar3, d.txtBar4, d.txtBar5}
                                                             t.Text = "300"
                                                         Next
                                                         d.txtCon0.Text = "0.8" : d.txtCon1.Text = "1.2" : d.txtCon2.Text = "8" : d.txtCon3.Text = "12"
                                                         d.chkUse.Checked = True
                                                     End Sub))
                 Assert.Equal(1, user_mat)
                 Assert.Equal(1, BitConverter.ToInt32(IO.File.ReadAllBytes(rc_usr), 5817))
                 Enter("W1")
                 ' The same wall as in CalcShowsTheAllowableShear now gives wQa1 1296 instead of
                 ' 1134, so the user's concrete replaces the Fc-based value.
                 Click(frm.mnuCalc)
                 Assert.Equal("1296", Res(4))
             End Sub)
    End Sub

    <Fact>
    Public Sub BarMaterialPerSizeAndSameMembers()
        ' Picking index 3 in the first combo of the bar material dialog stores it in svi1(0) and
        ' writes the whole setting as one string under VAL_BAR_MAT.
        OnUi(Sub()
                 Run(Sub() ClickLink(frm.LinkBarMat), Ok(Sub(f) ModalAnswers.AllControls(f).OfType(Of ComboBox)().First().SelectedIndex = 3))
                 Assert.Equal(3, svi1(0))
                 Assert.Equal("30011111111", Registry.CurrentUser.OpenSubKey(strKeyStart).GetValue(VAL_BAR_MAT))
                 ' chkSameBeam disables the right beam's size box and bar combo, and unticking it
                 ' enables them again.
                 frm.chkSameBeam.Checked = True
                 Assert.False(frm.txtDatf114.Enabled)
                 Assert.False(frm.cboBar25.Enabled)
                 frm.chkSameBeam.Checked = False
                 Assert.True(frm.txtDatf114.Enabled)
             End Sub)
    End Sub

    ' ---- the update form (frmSWall0) ----------------------------------------------------------

    <Fact>
    Public Sub UpdateFormBrowsesCalculatesAndReturns()
        ' ToolBar2 button 1 on the data form opens the update window on the last case, 3 / 3. Its
        ' own ToolBar2 button 1 then goes to the first case, where mnuBefore is disabled, and
        ' button 2 plus mnuNext reach 3 / 3 again.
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
                 ' Choosing a title in the list moves to that case and updates the count label.
                 u.cboTitle.SelectedIndex = 0
                 Assert.Equal("1 / 3", u.lblCount.Text)
                 u.txtDatf110.Text = "4000"                             ' Qd 6000 above wQa 5667
                 u.btnCalc.PerformClick()                               ' calculates and stores the case
                 Assert.Equal("6000", u.lblResf11.Text)
                 Assert.Equal(Color.Red, u.lblResf10.ForeColor)
                 ' mnuReturn brings back the values stored for the case, so the 4000 kept by
                 ' btnCalc replaces the unsaved 99.
                 u.txtDatf110.Text = "99"
                 Click(u.mnuReturn)
                 Assert.Equal("4000", u.txtDatf110.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormErasesAddsAndCloses()
        ' Erase asks once and removes the shown case, leaving S1 as the single case.
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Assert.Contains("表示中のデータを抹消します", Run(Sub() Click(u.mnuErase), ModalAnswers.Yes).Single())
                 Assert.Equal({"1", "S1"}, {CStr(counter), u.cboTitle.Text})
                 ' OnMouseWheel is protected, so reflection calls it. A delta of 120 is one notch,
                 ' and the title list answers with one message instead of scrolling.
                 Assert.Contains("ホイール", Run(Sub() GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})).Single())
                 PressTool(u.ToolBar2, 0)                               ' 追加 goes back to the data form
                 ' mnuClose hides the window rather than disposing it, since mnuUpdate shows the
                 ' same instance again.
                 Click(u.mnuClose)
                 Assert.False(u.Visible)
                 Click(frm.mnuUpdate)
                 Assert.True(u.Visible)
                 Run(Sub() Click(u.mnuErase), ModalAnswers.Yes)          ' the last case empties the list
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        ' Setting SelectedIndex twice without opening the drop-down must leave the third title
        ' intact, not overwritten by the first case's title.
        OnUi(Sub()
                 WriteCases(3)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 u.cboTitle.SelectedIndex = 0
                 u.cboTitle.SelectedIndex = 2
                 Assert.Equal("S3", u.cboTitle.Text)
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        ' After the only case is erased, the window is hidden. A new case is written from the data
        ' form, which is made active again first, and mnuUpdate must show S9, not a stale title.
        OnUi(Sub()
                 WriteCases(1)
                 Click(frm.mnuUpdate)
                 Run(Sub() Click(Update0().mnuErase), ModalAnswers.Yes)
                 Assert.Equal(0, counter)
                 Active(frm)
                 Enter("S9")
                 PressTool(frm.ToolBar2, 0)
                 Click(frm.mnuUpdate)
                 Assert.Equal("S9", Update0().cboTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormFileJobs()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Dim file = Path("u.P06"), zip = Path("u.zip"), xml = Path("u.xml")
                 ' The edited title reaches the file because saving stores the shown case first.
                 ' get_title(2) shows the list changed too.
                 u.cboTitle.Text = "K2"                                  ' saving stores the shown case first
                 Run(Sub() Click(u.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3706S}, Head(file))
                 Assert.Equal("K2", get_title(2))
                 Run(Sub() Click(u.mnuNameOld), ModalAnswers.FileName(Path("u_old.P06")))
                 Assert.Equal(3610S, Head(Path("u_old.P06"))(1))
                 Run(Sub() Click(u.mnuSaveZip), ModalAnswers.FileName(zip), Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "u"))
                 Run(Sub() Click(u.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 ' The cases were just saved, so New asks nothing, empties the list and hides the
                 ' window.
                 Click(u.mnuNew)
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
                 ' The file opened from the data form holds two cases. The XML import of two cases
                 ' leaves the count at two, and the title list matches.
                 Run(Sub() Click(frm.mnuOpen), ModalAnswers.FileName(file))
                 Run(Sub() Click(u.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal({2, 2}, {counter, u.cboTitle.Items.Count})
                 ' The zip dialog is closed with OK and no change, taking the first entry, and
                 ' cur_path becomes the archive.
                 Run(Sub() Click(u.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) Return))
                 Assert.Equal(zip, cur_path)
                 Run(Sub() PressTool(u.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal("K2", u.cboTitle.Text)
                 ' The plain save on toolbar button 1 writes to the file last opened with no
                 ' dialog, and the edited title is stored first, as with save-as.
                 u.cboTitle.Text = "K3"
                 Assert.Empty(Run(Sub() PressTool(u.ToolBar1, 1)))     ' plain save over the open file
                 Assert.Equal("K3", get_title(2))
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormPrintAndToolJobs()
        ' The update window has its own PrintDocument1. Each job, print, preview and the data
        ' print's preview, yields one page for the shown case.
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
                 ' Cancel on the material dialog leaves user_mat as it was. The last combo of the
                 ' bar dialog feeds svi1(10).
                 Run(Sub() Click(u.mnuUserMat), ModalAnswers.Cancel)
                 Run(Sub() ClickLink(u.LinkBarMat), Ok(Sub(f) ModalAnswers.AllControls(f).OfType(Of ComboBox)().Last().SelectedIndex = 2))
                 Assert.Equal(2, svi1(10))
                 Run(Sub() Click(u.mnuSort), Ok(Sub(f)
                                                    Dim d = CType(f, frmSort)
                                                    d.lstTitle.SelectedIndex = 1
                                                    d.btnUp.PerformClick()
                                                End Sub))
                 Assert.Equal("S2", get_title(1))
                 ' Deleting the first of the two cases leaves one, and the window shows 1 / 1.
                 Run(Sub() Click(u.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 Assert.Equal("1 / 1", u.lblCount.Text)
                 ' The help menus of both forms open no modal window in the test, so Run collects
                 ' no texts.
                 Assert.Empty(Run(Sub()
                                      Click(u.mnuContents)
                                      Click(u.mnuSearch)
                                      Click(frm.mnuContents)
                                      Click(frm.mnuSearch)
                                  End Sub))
                 t_count = 0
                 ' mnuEnd on the update window ends the whole program, which disposes the data
                 ' form as well.
                 Click(u.mnuEnd)                                        ' ends the program
                 Assert.True(frm.IsDisposed)
             End Sub)
    End Sub

    ' ---- the start check -----------------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStopsWithoutTheLaunchersSwitch()
        ' Without the launcher's start information, get_user_info returns False and shows one
        ' message carrying code -1.
        OnUi(Sub()
                 Dim ok As Boolean = True
                 Assert.Contains("起動情報に誤りがあります(-1)", Run(Sub() ok = get_user_info()).Single())
                 Assert.False(ok)
             End Sub)
    End Sub
End Class
