''' <summary>
''' 梁の設計(SRC) (P01): every job of frmBeam and frmBeam0, run through their own menus, toolbars
''' and dialogs from behind the start check.
''' </summary>
Public Class BeamTests
    Implements IDisposable

    ''' <summary>
    ''' The form under test. The constructor builds it and Dispose closes it, so each test works on
    ''' a fresh frmBeam. xUnit makes a new instance of this class for every test.
    ''' </summary>
    Private frm As frmBeam

    Public Sub New()
        ' The start call comes before the form is constructed. The form is then shown and made
        ' active, so the menus, toolbars and focus-dependent handlers the tests drive behave as
        ' they would for a user.
        OnUi(Sub()
                 SrcFamily.Start()
                 frm = New frmBeam
                 frm.Show()
                 Active(frm)
             End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Sub()
                 ' The tests use t_count as the unsaved-case count. It reads 0 after a save, and a
                 ' non-zero value makes 終了 ask before closing. Zeroing it here lets Close finish
                 ' without a question that nothing in teardown would answer.
                 t_count = 0
                 frm.Close()
                 frm.Dispose()
                 ' Closing the form writes its position under this key, which
                 ' NewAndEndAskBeforeDroppingUnsavedCases reads back. Removing the key gives the
                 ' next test no stored state. The False argument means a missing key raises no
                 ' exception.
                 Registry.CurrentUser.DeleteSubKeyTree(strKeyStart, False)
             End Sub)
    End Sub

    ' ---- helpers -------------------------------------------------------------------------------

    ''' <summary>Types one beam: 400 x 800 with H-600x200x11x17 at both ends and the centre, span
    ''' 8 m; ML 100 / 150 / 100, ME 300 / 0 / 300, QL 100 / 100, QE 80 (kN・m, kN).</summary>
    Private Sub Enter(title As String)
        ' The width boxes take 400 and the depth boxes 800 for the left end, the centre and the
        ' right end in that order. Each section in the summary is therefore 400 x 800.
        For Each t In {frm.txtDatf10, frm.txtDatf12, frm.txtDatf14}
            t.Text = "400"
        Next
        For Each t In {frm.txtDatf11, frm.txtDatf13, frm.txtDatf15}
            t.Text = "800"
        Next
        ' The ML, ME, QL, QE and span boxes match the summary's values one by one. The
        ' CalcShowsDesignMomentsAndShears expectations are derived from these numbers.
        frm.txtDatf16.Text = "100" : frm.txtDatf17.Text = "150" : frm.txtDatf18.Text = "100"
        frm.txtDatf19.Text = "300" : frm.txtDatf110.Text = "0" : frm.txtDatf111.Text = "300"
        frm.txtDatf112.Text = "100" : frm.txtDatf113.Text = "100" : frm.txtDatf114.Text = "80"
        frm.txtDatf115.Text = "8"
        For Each c In {frm.cboMem0, frm.cboMem1, frm.cboMem2}
            ' Entry 21 of each member list is the H-600x200x11x17 section. Entry 0 is rejected as
            ' 部材サイズ by CalcRejectsBadInput, so any test that wants a valid beam must set all three
            ' lists.
            c.SelectedIndex = 21
        Next
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>Confirms n beams named G1..Gn through the toolbar's 確定 button.</summary>
    Private Sub WriteCases(n As Integer)
        ' Every iteration retypes all inputs, because confirming clears them
        ' (WriteConfirmsCaseAndClearsInputs checks an empty width and member index 0). Titles run
        ' G1..Gn in order, which later tests rely on when they call get_title with 1-based
        ' positions.
        For i As Integer = 1 To n
            Enter("G" & i)
            Press(frm.ToolBar2, 0)
        Next
    End Sub

    ''' <summary>Runs a job, answering its modal windows in order; returns what they said.</summary>
    Private Shared Function Run(job As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        ' The answers are set up before the job runs. A dialog the job opens is modal and would
        ' otherwise block the call. DoEvents after the job lets posted clicks, such as those from
        ' Ok, run before the collected texts are returned and the answerer is disposed.
        Using m As New ModalAnswers(answers)
            job()
            Application.DoEvents()
            Return m.Texts
        End Using
    End Function

    ''' <summary>A dialog's answer: runs a step on it, then clicks its own OK button (posted, so
    ''' that a message box it opens can be answered next).</summary>
    Private Shared Function Ok(act As Action(Of Form)) As Action(Of Form)
        Return Sub(f)
                   act(f)
                   ' A dialog is accepted by a button named btnOK in any letter case, or by one
                   ' captioned OK. If neither exists, First throws, so the test fails instead of
                   ' hanging on the dialog.
                   Dim b = ModalAnswers.AllControls(f).OfType(Of Button)().First(Function(x) x.Name.Equals("btnOK", StringComparison.OrdinalIgnoreCase) OrElse x.Text = "OK")
                   ' The click is posted rather than called. This lets the answer callback return
                   ' before the dialog closes. A message box raised by the OK handler then becomes
                   ' the next modal window and takes the next answer in the list.
                   f.BeginInvoke(New Action(AddressOf b.PerformClick))
               End Sub
    End Function

    ''' <summary>
    ''' Messages are pumped after the click so work the handler posts, such as focus changes or
    ''' BeginInvoke calls, is finished before the test asserts.
    ''' </summary>
    Private Shared Sub Click(item As MenuItem)
        item.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Uses the same pumping as Click; the index selects a toolbar button by position, so 0 on
    ''' ToolBar2 is 確定 and 0 to 4 on ToolBar1 are open, save, print, preview and copy as the tests
    ''' use them.
    ''' </summary>
    Private Shared Sub Press(tb As ToolBar, i As Integer)
        PressTool(tb, i)
        Application.DoEvents()
    End Sub

    Private Function Update0() As frmBeam0
        ' The newest open frmBeam0 is taken, and Last throws if none is open. Callers therefore
        ' invoke this only after a job that shows the update form. The form is made active again
        ' before its controls are driven.
        Dim u = Application.OpenForms.OfType(Of frmBeam0)().Last()
        Active(u)
        Return u
    End Function

    ''' <summary>
    ''' Files the tests write go under the work folder prepared by SrcFamily, so file names such as
    ''' a.P01 can repeat across tests.
    ''' </summary>
    Private Shared Function Path(name As String) As String
        Return IO.Path.Combine(SrcFamily.Work, name)
    End Function

    ''' <summary>
    ''' Fixture files such as stress.txt and stress.xml are read from a data folder next to the test
    ''' assembly.
    ''' </summary>
    Private Shared Function Data(name As String) As String
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", name)
    End Function

    ''' <summary>The two Int16 of a result file's head: record count and version word.</summary>
    Private Shared Function Head(file As String) As Short()
        ' BinaryReader reads little-endian Int16 values. Element 0 is the record count (2 after
        ' two cases). Element 1 is 3701 for a normal save and 3610 for the old-format save.
        Using r As New IO.BinaryReader(IO.File.OpenRead(file))
            Return {r.ReadInt16(), r.ReadInt16()}
        End Using
    End Function

    ''' <summary>Counts the pages the form's document draws (printing goes to a preview
    ''' controller).</summary>
    Private Shared Function Pages(doc As PrintDocument, job As Action, ParamArray answers() As Action(Of Form)) As Integer
        ' n is captured by the handler lambda and rises once for each PrintPage raise. A document
        ' that sets HasMorePages raises the event again, so n equals the number of pages drawn.
        Dim n As Integer = 0
        Dim count As PrintPageEventHandler = Sub(s, e) n += 1
        AddHandler doc.PrintPage, count
        ' PreviewPrintController renders pages to images instead of a printer, so print, preview
        ' and data-print jobs can run without a device while their PrintPage events still fire.
        doc.PrintController = New PreviewPrintController
        Run(job, answers)
        ' The handler is removed after the job so a later Pages call on the same document does not
        ' count pages twice. This matters in DataPrintEndingOnAFullPageAddsNoEmptyPage, which
        ' calls Pages twice.
        RemoveHandler doc.PrintPage, count
        Return n
    End Function

    ' ---- calculation ---------------------------------------------------------------------------

    <Fact>
    Public Sub CalcShowsDesignMomentsAndShears()
        OnUi(Sub()
                 Enter("G1")
                 ' An empty list means the calculation raised no message box for the valid beam
                 ' typed by Enter.
                 Assert.Empty(Run(Sub() frm.btnCalc.PerformClick()))
                 ' ends: ML + ME = 100 + 300 = 400 on top, 300 - 100 = 200 below; the larger shows
                 Assert.Equal("400", frm.lblResf0.Text)
                 Assert.Equal("400", frm.lblResf4.Text)
                 ' centre: ML 150 with no ME, sagging: 150
                 Assert.Equal("150", frm.lblResf2.Text)
                 ' no joint lengths: the joint positions are skipped
                 Assert.Equal("", frm.lblResf1.Text)
                 ' short-term shear at the left end, QL + QE (option 0) = 100 + 80 = 180
                 Assert.Equal("180", frm.lblResf5.Text)
             End Sub)
    End Sub

    ''' <summary>
    ''' With optQs2 the seismic shear QE is magnified by txtQs0 for the concrete share only. The
    ''' expected value is therefore computed from the steel share the form itself shows, not a fixed
    ''' number.
    ''' </summary>
    <Fact>
    Public Sub ShearWithMagnifiedSeismicPart()
        OnUi(Sub()
                 Enter("G1")
                 frm.optQs2.Checked = True
                 frm.txtQs0.Text = "1.5"
                 frm.btnCalc.PerformClick()
                 ' sQd = s (QL + QE), rQd = (1 - s)(QL + n QE), s the steel's share (lblResf55):
                 ' 180 s + (1 - s)(100 + 1.5 x 80) = 180 + 40 (1 - s)
                 Dim s = CSng(frm.lblResf55.Text)
                 ' Worked case: if lblResf55 showed 0.6, the expected shear is 180 + 40 x 0.4 =
                 ' 196. The range is then 195..197, and the ±1 absorbs the rounding of the
                 ' displayed labels.
                 Assert.InRange(CSng(frm.lblResf5.Text), 180 + 40 * (1 - s) - 1, 180 + 40 * (1 - s) + 1)
             End Sub)
    End Sub

    ' QL runs from +100 at the left end to -60 at the right: at the right joint (Lj右 2 m, x = 8 - 2
    ' = 6 m) QL = 100 - 6 x (100 + 60) / 8 = -20, so its short-term shear is QE + |QL| = 80 + 20 = 100
    ' (the right end: 80 + 60 = 140).
    <Fact>
    Public Sub RightJointShearIsTakenAtItsDistanceFromTheLeftEnd()
        OnUi(Sub()
                 Enter("G1")
                 ' The right-end QL is typed as 60. The comment above treats it as -60 at the
                 ' right, so the left-to-right shear line crosses zero inside the span.
                 frm.txtDatf113.Text = "60"
                 ' This is the right joint length, 2 m, which puts the right joint 6 m from the
                 ' left end.
                 frm.txtDatf119.Text = "2"
                 frm.btnCalc.PerformClick()
                 ' lblResf8 holds the right joint's short-term shear and lblResf9 the right end's.
                 Assert.Equal({"100", "140"}, {frm.lblResf8.Text, frm.lblResf9.Text})
             End Sub)
    End Sub

    ' No left joint. The centre is built like the ends (400 x 800, 2-D22 top and bottom, cover 40,
    ' D10 stirrups): dt = 4.0 + 0.1 (11 + 25 / 2) = 6.35 cm, d = 73.65, pt = 7.742 / (40 x 73.65) =
    ' 0.00263, γ 1, n 15: xn1 = 0.224, k = (1 - xn1)(3 - xn1) - (xn1 - dt/d)(3 dt/d - xn1) = 2.149,
    ' steel governs: C = pt x 3450 / (3 (1 - xn1)) x k = 8.37 and short-term rMo = 8.37 x 40 x
    ' 73.65² x 1E-5 x 10 = 182 kN·m at the centre as at the ends (with dt left 0 it would be 203).
    <Fact>
    Public Sub CentreSectionKeepsItsEffectiveDepthWithoutALeftJoint()
        OnUi(Sub()
                 Enter("G1")
                 frm.btnCalc.PerformClick()
                 ' The three labels are the short-term rMo at the left end, the centre and the
                 ' right end. All are expected to equal 182, as the comment above derives.
                 Assert.Equal({"182", "182", "182"}, {frm.lblResf50.Text, frm.lblResf52.Text, frm.lblResf54.Text})
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row fixes one fault and leaves the rest of Enter's valid beam. In the second row a 9 m
    ''' joint on an 8 m span is refused, and the third row is valid except for the member size.
    ''' </summary>
    <Theory>
    <InlineData("", "0", "[ スパン長 ] の値が誤っています")>
    <InlineData("8", "9", "[ スパン長 ] または [ 継手長 ] の値が誤っています")>
    <InlineData("8", "0", "[ 部材サイズ ] の値が誤っています")>
    Public Sub CalcRejectsBadInput(span As String, lf As String, said As String)
        OnUi(Sub()
                 Enter("G1")
                 frm.txtDatf115.Text = span
                 frm.txtDatf116.Text = lf
                 ' Only the member-size row clears the left steel choice. The first two rows must
                 ' therefore fail on the span or joint value alone.
                 If said.Contains("部材") Then frm.cboMem0.SelectedIndex = 0
                 ' Single requires exactly one message box, so a calculation that reported two
                 ' faults would fail the test.
                 Assert.Contains(said, Run(Sub() Click(frm.mnuCalc)).Single())
                 ' An empty result label shows the refused calculation wrote no moment.
                 Assert.Equal("", frm.lblResf0.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub CalcRejectsSteelWiderThanTheBeam()
        OnUi(Sub()
                 Enter("G1")
                 ' A 150 mm section width is less than the 200 mm flange of the selected
                 ' H-600x200, which produces the width message.
                 frm.txtDatf10.Text = "150"
                 Assert.Contains("RC断面の幅が鉄骨の幅より小さくなっています", Run(Sub() Click(frm.mnuCalc)).Single())
             End Sub)
    End Sub

    <Fact>
    Public Sub WriteConfirmsCaseAndClearsInputs()
        OnUi(Sub()
                 WriteCases(1)
                 Assert.Equal(1, counter)
                 Assert.Equal("1", frm.lblCount.Text)
                 Assert.Equal("", frm.txtDatf10.Text)
                 Assert.Equal(0, frm.cboMem0.SelectedIndex)
                 Assert.True(frm.mnuSave.Enabled)
                 ' After confirming, the inputs are cleared. A second 確定 with member index 0 is
                 ' refused on 部材サイズ and the count stays at 1.
                 Assert.Contains("部材サイズ", Run(Sub() Click(frm.mnuWrite)).Single())
                 Assert.Equal(1, counter)
             End Sub)
    End Sub

    ' ---- file ----------------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAsThenOpenReadsTheCasesBack()
        OnUi(Sub()
                 WriteCases(2)
                 Dim file = Path("a.P01")
                 ' mnuName saves under a new name. The file dialog is answered with the path, and
                 ' no other dialog is expected.
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3701S}, Head(file))
                 ' Worked size: 2 + 2 bytes for the two Int16 values plus 1 unit byte make a
                 ' 5-byte head. Each case adds 1031 bytes, so two cases give 5 + 2062 = 2067
                 ' bytes.
                 Assert.Equal(5 + 2 * 1031, CInt(New FileInfo(file).Length))   ' head: count, version, unit byte
                 Assert.Equal(0, t_count)
                 ' A save leaves t_count at 0, so 新規 clears the two cases without asking, and
                 ' Click needs no answer.
                 Click(frm.mnuNew)
                 Assert.Equal(0, counter)
                 ' ToolBar1 button 0 opens a file. cur_name becomes the file name without its
                 ' extension ("a"), and the update form opens on the last case.
                 Run(Sub() Press(frm.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal(2, counter)
                 Assert.Equal("a", cur_name)
                 Dim u = Update0()
                 Assert.Equal("G2", u.cboTitle.Text)
                 ' The opened case shows the same left-end design moment, 400, that
                 ' CalcShowsDesignMomentsAndShears computes from Enter's values.
                 Assert.Equal("400", u.lblResf0.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveInOldFormatWritesVersion3610()
        OnUi(Sub()
                 WriteCases(1)
                 Dim file = Path("old.P01")
                 ' mnuNameOld writes the same cases with the older version word 3610 in the head.
                 Run(Sub() Click(frm.mnuNameOld), ModalAnswers.FileName(file))
                 Assert.Equal({1S, 3610S}, Head(file))
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveOverwritesTheOpenFile()
        OnUi(Sub()
                 WriteCases(1)
                 Dim file = Path("s.P01")
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file))
                 WriteCases(1)
                 ' ToolBar1 button 1 writes over the open file without a dialog, so no modal text
                 ' is collected. The head's record count then rises from 1 to 2.
                 Assert.Empty(Run(Sub() Press(frm.ToolBar1, 1)))
                 Assert.Equal(2S, Head(file)(0))
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 WriteCases(2)
                 Dim zip = Path("a.zip")
                 ' The zip save first asks for the archive path, then frmWriteZip asks for an
                 ' entry name. That name, "beam", becomes cur_name.
                 Run(Sub() Click(frm.mnuSaveZip), ModalAnswers.FileName(zip),
                     Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "beam"))
                 Assert.Equal("beam", cur_name)
                 Click(frm.mnuNew)
                 Dim listed As String = ""
                 ' Reading the zip lists its entries in frmReadZip. The stored entry carries the
                 ' .P01 extension, and after the read cur_path points at the archive itself.
                 Run(Sub() Click(frm.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) listed = CType(f, frmReadZip).ListView1.Items(0).Text))
                 Assert.Equal("beam.P01", listed)
                 Assert.Equal(2, counter)
                 Assert.Equal(zip, cur_path)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewAndEndAskBeforeDroppingUnsavedCases()
        OnUi(Sub()
                 WriteCases(1)
                 ' With one unsaved case, 新規 warns that confirmed data will be lost. Answering No
                 ' keeps the case.
                 Assert.Contains("現在の確定データが失われます", Run(Sub() Click(frm.mnuNew), ModalAnswers.No).Single())
                 Assert.Equal(1, counter)
                 Dim work = FilWrk
                 ' The work file path is taken before the program ends. Cancel on 終了's question
                 ' leaves the form open.
                 Run(Sub() Click(frm.mnuEnd), ModalAnswers.Cancel)
                 Assert.True(frm.Visible)
                 t_count = 0
                 Click(frm.mnuEnd)
                 Assert.True(frm.IsDisposed)
                 ' After 終了 with nothing unsaved, the form is disposed, the work file is deleted
                 ' and the form's Left is stored under the start key.
                 Assert.False(IO.File.Exists(work))
                 Assert.Equal(frm.Left, CInt(Registry.CurrentUser.OpenSubKey(strKeyStart).GetValue("Left")))
             End Sub)
    End Sub

    ' ---- XML and stress files ------------------------------------------------------------------

    <Fact>
    Public Sub XmlExportWithSampleStylesheetThenImport()
        OnUi(Sub()
                 ' Export with no confirmed cases is refused before any dialog opens.
                 Assert.Contains("確定データがありません", Run(Sub() frm.mnuExpXml.PerformClick()).Single())
                 WriteCases(2)
                 Dim xml = Path("a.xml"), htm = Path("a.htm")
                 ' The export dialog takes the XML path and, with chkHtm and chkXsl set, also
                 ' writes an HTML file through the sample stylesheet.
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f)
                                                        Dim d = CType(f, frmExpXml)
                                                        d.txtXmlPath.Text = xml
                                                        d.chkHtm.Checked = True
                                                        d.chkXsl.Checked = True
                                                        d.txtHtmPath.Text = htm
                                                    End Sub))
                 Assert.Contains("G2", IO.File.ReadAllText(xml))
                 Assert.Contains("G1", IO.File.ReadAllText(htm))
                 ' Export does not count as a save, so 新規 asks about the two cases and Yes drops
                 ' them before the import.
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal(2, counter)
                 Dim u = Update0()
                 Assert.Equal("G2", u.cboTitle.Text)
                 ' The imported last case is G2, and its left ME is 300 as Enter typed it.
                 Assert.Equal("300", u.txtDatf19.Text)
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 WriteCases(2)
                 Dim xml = Path("broken.xml")
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 ' BreakAfterRecords damages the exported file inside its second Record. The
                 ' import must then treat the whole file as unreadable.
                 BreakAfterRecords(xml)
                 ' Yes answers the question asked before the file dialog because cases are already
                 ' present. The refusal is the last message.
                 Dim said = Run(Sub() Click(frm.mnuImpXml), ModalAnswers.Yes, ModalAnswers.FileName(xml))
                 Assert.Contains("読込み可能なデータがありません", said.Last())
                 Assert.Equal(2, counter)
                 ' get_title is 1-based, and the two original cases are still in place after the
                 ' failed import.
                 Assert.Equal("G2", get_title(2))
             End Sub)
    End Sub

    <Fact>
    Public Sub StressesFromText()
        OnUi(Sub()
                 ' stress.txt holds two cases. The update form shows the second, and its values
                 ' are listed in the comment below.
                 Run(Sub() Click(frm.mnuByText), ModalAnswers.FileName(Data("stress.txt")))
                 Assert.Equal(2, counter)
                 Dim u = Update0()
                 ' G2: ML 120 / 160 / 110, QL 90 / 95, span 7; ME 250 / 0 / 260, QE 70
                 Assert.Equal("G2", u.cboTitle.Text)
                 Assert.Equal({"120", "160", "110", "250", "260", "90", "95", "70", "7"},
                              {u.txtDatf16.Text, u.txtDatf17.Text, u.txtDatf18.Text, u.txtDatf19.Text, u.txtDatf111.Text,
                               u.txtDatf112.Text, u.txtDatf113.Text, u.txtDatf114.Text, u.txtDatf115.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub StressesFromXml()
        OnUi(Sub()
                 ' stress.xml gives two members, and the temporary file FilTmp written during the
                 ' import is removed afterwards.
                 Run(Sub() Click(frm.mnuByXml), ModalAnswers.FileName(Data("stress.xml")))
                 Assert.Equal(2, counter)
                 Dim u = Update0()
                 ' a member is titled by its nodes; its first result gives ML, QL and the length
                 Assert.Equal("2-3", u.cboTitle.Text)
                 ' The second member's first result yields ML -90 on the left and 120 at the
                 ' centre, a 6 m length and a left ME of 200.
                 Assert.Equal({"-90", "120", "6", "200"}, {u.txtDatf16.Text, u.txtDatf17.Text, u.txtDatf115.Text, u.txtDatf19.Text})
                 Assert.False(IO.File.Exists(FilTmp))
             End Sub)
    End Sub

    <Fact>
    Public Sub StressTextWithoutCasesIsRefused()
        OnUi(Sub()
                 Dim txt = Path("empty.txt")
                 IO.File.WriteAllText(txt, "")
                 ' A zero-length text file yields no cases. The refusal is the last message, and
                 ' the count stays at 0.
                 Assert.Contains("読込み可能なデータがありません", Run(Sub() Click(frm.mnuByText), ModalAnswers.FileName(txt)).Last())
                 Assert.Equal(0, counter)
             End Sub)
    End Sub

    ' ---- print ---------------------------------------------------------------------------------

    <Fact>
    Public Sub PrintAndPreviewDrawTheCases()
        OnUi(Sub()
                 WriteCases(2)
                 ' ToolBar1 button 2 prints. Ok answers the print dialog, and the two cases fit on
                 ' one page.
                 Assert.Equal(1, Pages(frm.PrintDocument1, Sub() Press(frm.ToolBar1, 2), ModalAnswers.Ok))
                 Dim shown As Boolean
                 Dim n = Pages(frm.PrintDocument1, Sub() Press(frm.ToolBar1, 3),
                               Sub(f)
                                   ' The preview form must show the form's own PrintDocument1.
                                   ' Refresh forces the preview to render, which counts as one
                                   ' page before printing from the preview adds the second.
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
                                   ' Unchecking the first title leaves one of the two cases to
                                   ' print, so one page is drawn.
                                   d.lstTitle.SetItemChecked(0, False)
                                   d.btnPrint.PerformClick()
                               End Sub, ModalAnswers.Ok)
                 Assert.Equal(1, n)
                 ' pr_some_data is back at 0 after the selective print, so later full prints are
                 ' not limited to the chosen cases.
                 Assert.Equal(0, pr_some_data)
             End Sub)
    End Sub

    ' The selection ends with the record that fills the first page; the unselected one after it
    ' must not start a second, empty page.
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoEmptyPage()
        OnUi(Sub()
                 WriteCases(1)
                 ' This print runs only so pr_xn and pr_yn are set for the page layout before they
                 ' are read.
                 Pages(frm.PrintDocument1, Sub() Press(frm.ToolBar1, 2), ModalAnswers.Ok)
                 ' Worked example: with a 2 x 3 layout, full is 6. Writing 6 more cases gives 7 in
                 ' all, and unchecking index 6 (0-based, the last) leaves exactly one full page of
                 ' 6.
                 Dim full = pr_xn * pr_yn                               ' records on one page
                 WriteCases(full)
                 Dim n = Pages(frm.PrintDocument1, Sub() Click(frm.mnuDataPrint),
                               Sub(f)
                                   Dim d = CType(f, frmPrnData)
                                   d.lstTitle.SetItemChecked(full, False)
                                   d.btnPrint.PerformClick()
                               End Sub, ModalAnswers.Ok)
                 Assert.Equal(1, n)
             End Sub)
    End Sub

    ' No left joint, a right joint of 2 m: only the right joint's length is printed.
    <Fact>
    Public Sub PdfPrintsOnlyTheJointsThatExist()
        OnUi(Sub()
                 Enter("G1")
                 ' Only the right joint length is set, and the left stays empty.
                 frm.txtDatf119.Text = "2"
                 Press(frm.ToolBar2, 0)
                 Dim pdf = Path("j.pdf")
                 ' No answers the closing question of whether to open the PDF.
                 Run(Sub() Click(frm.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Dim text = PdfText(pdf)
                 Assert.Contains("(継手長：2.00)", text)
                 Assert.DoesNotContain("継手長：0.00", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintStyleIsKept()
        OnUi(Sub()
                 ' The caption typed into frmPrnStyle is kept in pr_caption once the dialog is
                 ' accepted.
                 Run(Sub() Click(frm.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "梁"))
                 Assert.Equal("梁", pr_caption)
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfIsWritten()
        OnUi(Sub()
                 WriteCases(2)
                 Dim pdf = Path("a.pdf")
                 Dim said = Run(Sub() Click(frm.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.Contains("このPDF文書を開きますか", said.Last())
                 Assert.Contains("G2", PdfText(pdf))
             End Sub)
    End Sub

    <Fact>
    Public Sub TrialRefusesPdfPrintAndSave()
        OnUi(Sub()
                 WriteCases(1)
                 ' With bTrial set, PDF and print are refused outright with a single message.
                 bTrial = True
                 Assert.Contains("体験版ではこの機能は使用できません", Run(Sub() Click(frm.mnuPdf)).Single())
                 Assert.Contains("体験版ではこの機能は使用できません", Run(Sub() Click(frm.mnuPrint)).Single())
                 Dim file = Path("t.P01")
                 ' Save still asks for a path. Ok then answers the trial refusal, and no file is
                 ' written.
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file), ModalAnswers.Ok)
                 Assert.False(IO.File.Exists(file))
             End Sub)
    End Sub

    ' ---- edit ----------------------------------------------------------------------------------

    <Fact>
    Public Sub CopyCasesBackIntoTheInputs()
        OnUi(Sub()
                 WriteCases(2)
                 ' ToolBar1 button 4 copies the last confirmed case, G2, back into the inputs,
                 ' including the member list index 21.
                 Press(frm.ToolBar1, 4)
                 Assert.Equal("G2", frm.txtTitle.Text)
                 Assert.Equal("400", frm.txtDatf10.Text)
                 Assert.Equal(21, frm.cboMem1.SelectedIndex)
                 ' mnuCopy2 copies a chosen case instead. Picking the first title in frmTitle
                 ' brings G1 back.
                 Run(Sub() Click(frm.mnuCopy2), Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                 Assert.Equal("G1", frm.txtTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SortAndDeleteCases()
        OnUi(Sub()
                 WriteCases(3)
                 ' Selecting the third title and pressing btnUp moves G3 above G2, so the order
                 ' becomes G1, G3, G2.
                 Run(Sub() Click(frm.mnuSort), Ok(Sub(f)
                                                      Dim d = CType(f, frmSort)
                                                      d.lstTitle.SelectedIndex = 2
                                                      d.btnUp.PerformClick()
                                                  End Sub))
                 Assert.Equal({"G1", "G3", "G2"}, {get_title(1), get_title(2), get_title(3)})
                 ' The delete dialog checks the first case. The second collected text is the count
                 ' confirmation, answered Yes, so G3 becomes case 1.
                 Dim said = Run(Sub() Click(frm.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 Assert.Contains("1個のデータを削除してもよろしいですか", said(1))
                 Assert.Equal(2, counter)
                 Assert.Equal("G3", get_title(1))
                 Assert.Equal("2", frm.lblCount.Text)
             End Sub)
    End Sub

    ' ---- the update form (frmBeam0) ------------------------------------------------------------

    <Fact>
    Public Sub UpdateFormBrowsesCalculatesAndReturns()
        OnUi(Sub()
                 WriteCases(3)
                 ' ToolBar2 button 1 opens the update form on the last case, 3 of 3.
                 Press(frm.ToolBar2, 1)
                 Dim u = Update0()
                 Assert.Equal("G3", u.cboTitle.Text)
                 Assert.Equal("3 / 3", u.lblCount.Text)
                 Click(u.mnuBefore)
                 Assert.Equal("G2", u.cboTitle.Text)
                 ' On the update form, ToolBar2 button 1 steps back and button 2 steps forward. At
                 ' the first case mnuBefore is disabled.
                 Press(u.ToolBar2, 1)
                 Assert.Equal("G1", u.cboTitle.Text)
                 Assert.False(u.mnuBefore.Enabled)
                 Press(u.ToolBar2, 2)
                 Click(u.mnuNext)
                 Assert.Equal("3 / 3", u.lblCount.Text)
                 u.cboTitle.SelectedIndex = 0                            ' picking a title moves there
                 Assert.Equal("1 / 3", u.lblCount.Text)
                 ' Worked value: left ML 100 plus the new left ME 500 gives a top design moment of
                 ' 600.
                 u.txtDatf19.Text = "500"                                ' ME left 500: 100 + 500
                 u.btnCalc.PerformClick()                                ' calculates and stores the case
                 Assert.Equal("600", u.lblResf0.Text)
                 u.txtDatf19.Text = "9999"
                 ' mnuReturn reloads the stored case, so the unstored 9999 is replaced by the 500
                 ' that btnCalc stored.
                 Click(u.mnuReturn)                                     ' back to the stored case
                 Assert.Equal("500", u.txtDatf19.Text)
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
                 Assert.Equal("G1", u.cboTitle.Text)
                 ' OnMouseWheel is protected, so it is invoked through reflection with a one-notch
                 ' delta of 120. The wheel over the title list raises a message mentioning ホイール.
                 Assert.Contains("ホイール", Run(Sub() GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})).Single())
                 Press(u.ToolBar2, 0)                                   ' 追加 goes back to the data form
                 ' Closing only hides the update form. The same instance is shown again by
                 ' mnuUpdate.
                 Click(u.mnuClose)
                 Assert.False(u.Visible)
                 Click(frm.mnuUpdate)
                 Assert.True(u.Visible)
                 ' Erasing the last case leaves the count at 0 and hides the update form.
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
                 ' After the only case is erased, a new case G9 with left ME 500 is confirmed on
                 ' the data form. The update form must then show that case, not stale values.
                 Run(Sub() Click(Update0().mnuErase), ModalAnswers.Yes)
                 Assert.Equal(0, counter)
                 Active(frm)
                 Enter("G9")
                 frm.txtDatf19.Text = "500"
                 Press(frm.ToolBar2, 0)
                 Click(frm.mnuUpdate)
                 Assert.Equal({"G9", "500"}, {Update0().cboTitle.Text, Update0().txtDatf19.Text})
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 WriteCases(3)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 ' Setting SelectedIndex in code changes the case without the drop-down opening.
                 ' G3's title must survive leaving case 1 and coming back.
                 u.cboTitle.SelectedIndex = 0
                 u.cboTitle.SelectedIndex = 2
                 Assert.Equal({"G3", "G3"}, {u.cboTitle.Text, get_title(3)})
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormFileJobs()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Dim file = Path("u.P01"), zip = Path("u.zip"), xml = Path("u.xml")
                 Run(Sub() Click(u.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3701S}, Head(file))
                 Run(Sub() Click(u.mnuNameOld), ModalAnswers.FileName(Path("u_old.P01")))
                 Assert.Equal(3610S, Head(Path("u_old.P01"))(1))
                 Run(Sub() Click(u.mnuSaveZip), ModalAnswers.FileName(zip), Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "u"))
                 Run(Sub() Click(u.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 ' The saves above leave nothing unsaved, so 新規 empties the list without asking,
                 ' and the update form hides.
                 Click(u.mnuNew)
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
                 Run(Sub() Click(frm.mnuOpen), ModalAnswers.FileName(file))
                 Run(Sub() Click(u.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal({2, 2}, {counter, u.cboTitle.Items.Count})
                 ' The read-zip dialog is accepted as it stands. Only cur_path pointing at the
                 ' archive is checked.
                 Run(Sub() Click(u.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) Return))
                 Assert.Equal(zip, cur_path)
                 Run(Sub() Press(u.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal("G2", u.cboTitle.Text)
                 ' The renamed title is stored by btnCalc. ToolBar1 button 1 then writes it to the
                 ' open file, and the stored second title becomes K2.
                 u.cboTitle.Text = "K2"
                 u.btnCalc.PerformClick()
                 Assert.Empty(Run(Sub() Press(u.ToolBar1, 1)))        ' plain save over the open file
                 Assert.Equal("K2", get_title(2))
                 Run(Sub() Click(u.mnuByText), ModalAnswers.FileName(Data("stress.txt")))
                 Assert.Equal("G2", u.cboTitle.Text)
                 Run(Sub() Click(u.mnuByXml), ModalAnswers.FileName(Data("stress.xml")))
                 Assert.Equal("2-3", u.cboTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormPrintAndToolJobs()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Assert.Equal(1, Pages(u.PrintDocument1, Sub() Press(u.ToolBar1, 2), ModalAnswers.Ok))
                 ' Previewed answers the preview window. Each print job from the update form draws
                 ' one page.
                 Assert.Equal(1, Pages(u.PrintDocument1, Sub() Press(u.ToolBar1, 3), ModalAnswers.Previewed))
                 Assert.Equal(1, Pages(u.PrintDocument1, Sub() Click(u.mnuDataPrint), Sub(f) CType(f, frmPrnData).btnPreview.PerformClick(), ModalAnswers.Previewed))
                 Dim pdf = Path("u.pdf")
                 Run(Sub() Click(u.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.True(IO.File.Exists(pdf))
                 Run(Sub() Click(u.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "更新"))
                 Assert.Equal("更新", pr_caption)
                 Run(Sub() Click(u.mnuUserMat), ModalAnswers.Cancel)
                 ' The last combo box of the bar-material dialog maps to svi1(10), and choosing
                 ' index 2 there stores 2.
                 Run(Sub() ClickLink(u.LinkBarMat), Ok(Sub(f) ModalAnswers.AllControls(f).OfType(Of ComboBox)().Last().SelectedIndex = 2))
                 Assert.Equal(2, svi1(10))
                 Run(Sub() Click(u.mnuSort), Ok(Sub(f)
                                                    Dim d = CType(f, frmSort)
                                                    d.lstTitle.SelectedIndex = 1
                                                    d.btnUp.PerformClick()
                                                End Sub))
                 Assert.Equal("G2", get_title(1))
                 Run(Sub() Click(u.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 ' After one deletion the update form shows 1 / 1.
                 Assert.Equal("1 / 1", u.lblCount.Text)
                 ' Help items raise no message box here, so the collected list is empty.
                 Assert.Empty(Run(Sub()
                                      Click(u.mnuContents)
                                      Click(u.mnuSearch)
                                  End Sub))
                 ' t_count is zeroed so 終了 ends the program without the unsaved-data question,
                 ' which disposes the data form too.
                 t_count = 0
                 Click(u.mnuEnd)                                        ' ends the program
                 Assert.True(frm.IsDisposed)
             End Sub)
    End Sub

    ' ---- tools and inputs ----------------------------------------------------------------------

    <Fact>
    Public Sub UserMaterialIsStoredInTheUserTable()
        OnUi(Sub()
                 Run(Sub() Click(frm.mnuUserMat), Ok(Sub(f)
                                                         Dim d = CType(f, frmMat2)
                                                         ' All six bar fields take 300 and all four concrete
                                                         ' fields 8. chkUse switches the user table on, so
                                                         ' user_mat becomes 1.
                                                         For Each t In {d.txtBar0, d.txtBar1, d.txtBar2, d.txtBar3, d.txtBar4, d.txtBar5}
                                                             t.Text = "300"
                                                         Next
                                                         For Each t In {d.txtCon0, d.txtCon1, d.txtCon2, d.txtCon3}
                                                             t.Text = "8"
                                                         Next
                                                         d.chkUse.Checked = True
                                                     End Sub))
                 Assert.Equal(1, user_mat)
                 ' The first bar value is read back from rc_usr as an Int32 at byte offset 5821.
                 Assert.Equal(300, BitConverter.ToInt32(IO.File.ReadAllBytes(rc_usr), 5821))
             End Sub)
    End Sub

    <Fact>
    Public Sub BarMaterialPerSizeIsChosen()
        OnUi(Sub()
                 ' The first combo box maps to svi1(0). The chosen 3 is also saved as the first
                 ' digit of the per-size string under VAL_BAR_MAT.
                 Run(Sub() ClickLink(frm.LinkBarMat), Ok(Sub(f) ModalAnswers.AllControls(f).OfType(Of ComboBox)().First().SelectedIndex = 3))
                 Assert.Equal(3, svi1(0))
                 Assert.Equal("30011111111", Registry.CurrentUser.OpenSubKey(strKeyStart).GetValue(VAL_BAR_MAT))
             End Sub)
    End Sub

    <Fact>
    Public Sub InputsEnableTheirFields()
        OnUi(Sub()
                 Assert.False(frm.txtDatf12.Enabled)                    ' no hunch: one section size
                 frm.chkHunch.Checked = True
                 Assert.True(frm.txtDatf12.Enabled)
                 ' Choosing entry 3 of the shape list enables the typed BH dimensions and cuts the
                 ' member list to one entry. Entry 2 restores the 26 listed sizes.
                 frm.cboShape1.SelectedIndex = 3                         ' BH: dimensions typed in
                 Assert.True(frm.txtDatf24.Enabled)
                 Assert.Equal(1, frm.cboMem1.Items.Count)
                 frm.cboShape1.SelectedIndex = 2
                 Assert.False(frm.txtDatf24.Enabled)
                 Assert.Equal(26, frm.cboMem1.Items.Count)
                 ' Marking the left end as a cantilever disables every right-end input.
                 frm.chkTanbu0.Checked = True                            ' cantilever: no right end
                 Assert.False(frm.txtDatf14.Enabled)
                 Assert.False(frm.cboShape2.Enabled)
                 Assert.False(frm.chkTanbu1.Enabled)
                 ' Without a joint the bolt choice is disabled, and txtQs0 is enabled only while
                 ' optQs2 is chosen.
                 frm.chkJoint.Checked = False
                 Assert.False(frm.cboBolt.Enabled)
                 Assert.False(frm.txtQs0.Enabled)
                 frm.optQs2.Checked = True
                 Assert.True(frm.txtQs0.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub UserHShapesAreListedWhenRegistered()
        OnUi(Sub()
                 sc_usr = Path("SC7USR.TBL")
                 Using w As New IO.BinaryWriter(IO.File.Create(sc_usr))
                     ' The table is written as four Int16 values, 12 zero bytes, then five Single
                     ' values of 700, 300, 13, 24 and 18.
                     w.Write(New Short() {1, 0, 0, 0}.SelectMany(Function(v) BitConverter.GetBytes(v)).ToArray())
                     w.Write(New Byte(11) {})
                     For Each v In {700.0F, 300.0F, 13.0F, 24.0F, 18.0F}
                         w.Write(v)
                     Next
                 End Using
                 ' sc_usr and h_pat are set before a new frmBeam is built, so that form lists H-特殊
                 ' as shape entry 4.
                 h_pat = 1
                 Using f2 As New frmBeam
                     f2.Show()
                     Assert.Equal("H-特殊", f2.cboShape0.Items(4))
                     f2.cboShape0.SelectedIndex = 4
                     ' After H-特殊 is picked, member entry 1 is formatted from the first four
                     ' stored values as H- 700 x 300 x 13 x 24.
                     Assert.Equal("H- 700 x 300 x 13 x 24", f2.cboMem0.Items(1))
                     f2.Close()
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpOpensNothingWithoutTheHelpFile()
        OnUi(Sub()
                 ' Both help items run without raising any message box, so the collected list is
                 ' empty.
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
                 ' ok starts True, so the assertion shows get_user_info actually returned False
                 ' along with its single (-1) start message.
                 Dim ok As Boolean = True
                 Assert.Contains("起動情報に誤りがあります(-1)", Run(Sub() ok = get_user_info()).Single())
                 Assert.False(ok)
             End Sub)
    End Sub
End Class
