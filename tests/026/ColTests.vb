''' <summary>
''' 非埋込み柱脚の設計 (P03): every job of frmCol, frmCol0 and frmColSR1, run through their own menus, toolbars
''' and dialogs from behind the start check.
''' </summary>
Public Class ColTests
    Implements IDisposable

    ''' <summary>
    ''' The data form every test drives. xUnit builds a new ColTests for each test, so each test
    ''' gets its own frmCol, made in the constructor and closed in Dispose.
    ''' </summary>
    Private frm As frmCol

    ''' <summary>
    ''' Everything runs through OnUi. SrcFamily.Start() comes first, so the form is built only after
    ''' it. Active is handed the new form, and the later helpers and Update0 go through Active in
    ''' the same way.
    ''' </summary>
    Public Sub New()
        OnUi(Sub()
                 SrcFamily.Start()
                 frm = New frmCol
                 frm.Show()
                 Active(frm)
             End Sub)
    End Sub

    ''' <summary>
    ''' t_count is zeroed before the form closes. The tests take the same step before mnuEnd,
    ''' because with a nonzero t_count mnuNew and mnuEnd ask before dropping cases. DeleteSubKeyTree
    ''' with False throws nothing when strKeyStart is absent, so a test that never wrote the key
    ''' still tears down.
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

    ''' <summary>Types one column base: 600 x 600 with H-400x200x8x13 both ways; X: NL 1000,
    ''' NE 500, ML 200, ME 300, QL 50, QE 150; Y: NL 1000, NE 400, ML 100, ME 250, QL 30, QE 120
    ''' (kN, kN・m); base plate 400 wide both ways, two M20 bolts a side at 300, 3 and 4 vertical
    ''' shear bars.</summary>
    Private Sub Enter(title As String)
        ' The fields come in X/Y pairs. 10/11 hold the section, 14/15 NL, 16/17 NE, 18/19 ML,
        ' 110/111 ME, 112/113 QL and 114/115 QE. The calculation tests trace their sums from these
        ' values, for example X NL + NE = 1000 + 500 = 1500.
        frm.txtDatf10.Text = "600" : frm.txtDatf11.Text = "600"
        frm.txtDatf14.Text = "1000" : frm.txtDatf15.Text = "1000"
        frm.txtDatf16.Text = "500" : frm.txtDatf17.Text = "400"
        frm.txtDatf18.Text = "200" : frm.txtDatf19.Text = "100"
        frm.txtDatf110.Text = "300" : frm.txtDatf111.Text = "250"
        frm.txtDatf112.Text = "50" : frm.txtDatf113.Text = "30"
        frm.txtDatf114.Text = "150" : frm.txtDatf115.Text = "120"
        ' txtSvf0/1 are the plate widths, so 700 against the 600 section is rejected. txtSvf2/3
        ' are the bolt spacings, and an empty txtSvf2 is reported as a bolt spacing error.
        frm.txtSvf0.Text = "400" : frm.txtSvf1.Text = "400"
        frm.txtSvf2.Text = "300" : frm.txtSvf3.Text = "300"
        ' The bolt diameter and the two shear bar counts reappear in the exported XML as
        ' <径>20</径>, <本数-X>3</本数-X> and <本数-Y>4</本数-Y>.
        frm.txtBolt.Value = 20
        frm.txtDati4.Value = 3 : frm.txtDati5.Value = 4
        ' Index 14 is the member both ways. Index 0 on cboMem1 is rejected as a bad member size,
        ' and copying a case back restores 14.
        frm.cboMem0.SelectedIndex = 14 : frm.cboMem1.SelectedIndex = 14
        ' The title names the confirmed case. get_title, cboTitle and the XML <Name> all read it
        ' back.
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>Confirms n columns named B1..Bn through the toolbar's 確定 button.</summary>
    Private Sub WriteCases(n As Integer)
        ' Enter runs again before each confirm because confirming clears the inputs (txtDatf10
        ' reads "" after one write). Each press of ToolBar2 button 0 adds one case, so counter
        ' ends at n.
        For i As Integer = 1 To n
            Enter("B" & i)
            Press(frm.ToolBar2, 0)
        Next
    End Sub

    ''' <summary>Runs a job, answering its modal windows in order; returns what they said.</summary>
    Private Shared Function Run(job As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        ' ModalAnswers exists before the job starts, so every window the job opens modally is met
        ' by the next answer in order. DoEvents lets posted clicks and queued messages finish
        ' before Texts is read. An empty list means the job opened no window, and the tests assert
        ' that with Assert.Empty.
        Using m As New ModalAnswers(answers)
            job()
            Application.DoEvents()
            Return m.Texts
        End Using
    End Function

    ''' <summary>A dialog's answer: runs a step on it, then clicks its own OK button (posted, so
    ''' that a message box it opens can be answered next).</summary>
    Private Shared Function Ok(act As Action(Of Form)) As Action(Of Form)
        ' The step runs first, then the first button named btnOK (any case) or captioned "OK" is
        ' found. First throws when the dialog has none. The click is posted with BeginInvoke so
        ' this answer returns before the dialog closes. A message box the click opens is then met
        ' by the next answer, as when a delete dialog's OK brings up its Yes/No question.
        Return Sub(f)
                   act(f)
                   Dim b = ModalAnswers.AllControls(f).OfType(Of Button)().First(Function(x) x.Name.Equals("btnOK", StringComparison.OrdinalIgnoreCase) OrElse x.Text = "OK")
                   f.BeginInvoke(New Action(AddressOf b.PerformClick))
               End Sub
    End Function

    ''' <summary>
    ''' PerformClick runs the menu's handler, and DoEvents then pumps whatever the handler queued
    ''' before the test reads the form.
    ''' </summary>
    Private Shared Sub Click(item As MenuItem)
        item.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' As the tests use them, ToolBar1 buttons 0 to 4 open, save, print, preview and copy back. On
    ''' frmCol, ToolBar2 button 0 confirms the case and button 1 opens the update form.
    ''' </summary>
    Private Shared Sub Press(tb As ToolBar, i As Integer)
        PressTool(tb, i)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Last picks the newest frmCol0 when more than one is open and throws when none is. Handing it
    ''' to Active makes it the form the following steps work on.
    ''' </summary>
    Private Function Update0() As frmCol0
        Dim u = Application.OpenForms.OfType(Of frmCol0)().Last()
        Active(u)
        Return u
    End Function

    ''' <summary>
    ''' All files the tests write go under SrcFamily.Work.
    ''' </summary>
    Private Shared Function Path(name As String) As String
        Return IO.Path.Combine(SrcFamily.Work, name)
    End Function

    ''' <summary>The two Int16 of a result file's head: record count and version word.</summary>
    Private Shared Function Head(file As String) As Short()
        ' BinaryReader reads Int16 little-endian. Two cases saved in the current format give {2,
        ' 3703}, and the old format gives 3610 as the second word.
        Using r As New IO.BinaryReader(IO.File.OpenRead(file))
            Return {r.ReadInt16(), r.ReadInt16()}
        End Using
    End Function

    ''' <summary>Counts the pages the form's document draws (printing goes to a preview
    ''' controller).</summary>
    Private Shared Function Pages(doc As PrintDocument, job As Action, ParamArray answers() As Action(Of Form)) As Integer
        ' n is captured by the handler, so it counts every PrintPage the job raises, including a
        ' preview and a later print in the same job. The handler is removed afterwards so a later
        ' call on the same document starts from zero. PreviewPrintController renders pages to
        ' images, so pages still draw and count without a printer. The controller stays set after
        ' return.
        Dim n As Integer = 0
        Dim count As PrintPageEventHandler = Sub(s, e) n += 1
        AddHandler doc.PrintPage, count
        doc.PrintController = New PreviewPrintController
        Run(job, answers)
        RemoveHandler doc.PrintPage, count
        Return n
    End Function

    ' ---- calculation ---------------------------------------------------------------------------

    <Fact>
    Public Sub CalcShowsDesignForcesAndTheGraph()
        OnUi(Sub()
                 Enter("B1")
                 ' Assert.Empty here means the calculation opened no message box; the bad-input
                 ' tests below expect exactly one.
                 Assert.Empty(Run(Sub() frm.btnCalc.PerformClick()))
                 ' X then Y: NL + NE = 1500 / 1400, NL - NE = 500 / 600, ML + ME = 500 / 350
                 Assert.Equal({"1500", "1400", "500", "600", "500", "350"},
                              {frm.lblResf0.Text, frm.lblResf1.Text, frm.lblResf2.Text, frm.lblResf3.Text, frm.lblResf4.Text, frm.lblResf5.Text})
                 ' the N-M graph opens after a calculation and draws the chosen direction
                 Dim inked As Integer
                 ' The link opens frmColSR1 modally, so the graph is checked inside the answer and
                 ' btnClose ends the dialog to let Run return. inked is declared outside the
                 ' lambda so the count survives it.
                 Run(Sub() ClickLink(frm.LinkShowGraph), Sub(f)
                                                             Dim g = CType(f, frmColSR1)
                                                             g.radDir1.Checked = True
                                                             ClickLink(g.LinkDraw)
                                                             ' The bitmap starts white, so any non-white sample
                                                             ' was drawn by the graph. Control.OnPaint is
                                                             ' protected, so it is reached by reflection. It
                                                             ' raises the control's Paint event against the
                                                             ' bitmap's Graphics instead of the screen.
                                                             Using bmp As New Bitmap(g.picGraph.Width, g.picGraph.Height), gr = Graphics.FromImage(bmp)
                                                                 gr.Clear(Color.White)
                                                                 GetType(Control).GetMethod("OnPaint", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g.picGraph, {New PaintEventArgs(gr, New Rectangle(0, 0, bmp.Width, bmp.Height))})
                                                                 ' Stepping by 2 both ways samples one pixel in four,
                                                                 ' and more than 100 non-white samples count as a
                                                                 ' drawn graph.
                                                                 For x = 0 To bmp.Width - 1 Step 2
                                                                     For y = 0 To bmp.Height - 1 Step 2
                                                                         If bmp.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then inked += 1
                                                                     Next
                                                                 Next
                                                             End Using
                                                             g.btnClose.PerformClick()
                                                         End Sub)
                 Assert.True(inked > 100)
             End Sub)
    End Sub

    <Theory>
    <InlineData(False, "350")>
    <InlineData(True, "500")>
    Public Sub MomentAtTheBeamFaceWithLf(atNode As Boolean, ms As String)
        OnUi(Sub()
                 Enter("B1")
                 frm.txtDatf116.Text = "1"                               ' X: Lf 1 m
                 ' Lf is set only on X, and only lblResf4, the X moment, is checked. Y still gives
                 ' ML + ME = 100 + 250 = 350 either way.
                 frm.optFace1.Checked = atNode
                 frm.btnCalc.PerformClick()
                 ' at the face: |ML + ME - QE Lf| = |200 + 300 - 150 x 1| = 350; at the node 500
                 Assert.Equal(ms, frm.lblResf4.Text)
             End Sub)
    End Sub

    <Theory>
    <InlineData(0, "両方向とも「計算しない」となっています")>
    <InlineData(1, "円形柱の最低鉄筋本数は8本です")>
    <InlineData(2, "[ コンクリート断面寸法 ] の値が誤っています")>
    <InlineData(3, "[ 鉄骨部材サイズ ] の値が誤っています")>
    <InlineData(4, "[ ベースプレートの幅 ] の値が誤っています")>
    <InlineData(5, "[ アンカーボルトの間隔 ] の値が誤っています")>
    <InlineData(6, "[ アンカーボルトの径 ] の値が誤っています")>
    <InlineData(7, "ベースプレートの幅がコンクリート断面より大きくなっています")>
    Public Sub CalcRejectsBadInput(fault As Integer, said As String)
        OnUi(Sub()
                 Enter("B1")
                 ' Each case breaks one input of the otherwise valid Enter set, so the single
                 ' message names that input alone.
                 Select Case fault
                     Case 0 : frm.chkHoko0.Checked = False : frm.chkHoko1.Checked = False
                     Case 1 : frm.chkShape.Checked = True                ' round, with 2 main bars
                     Case 2 : frm.txtDatf11.Text = ""
                     Case 3 : frm.cboMem1.SelectedIndex = 0
                     Case 4 : frm.txtSvf1.Text = ""
                     Case 5 : frm.txtSvf2.Text = ""
                     Case 6 : frm.txtBolt.Value = 0
                     Case 7 : frm.txtSvf0.Text = "700"
                 End Select
                 ' Single throws when the calculation shows no message or more than one, so this
                 ' also proves the check stops at its first fault. lblResf0 staying empty shows no
                 ' result was written.
                 Assert.Contains(said, Run(Sub() Click(frm.mnuCalc)).Single())
                 Assert.Equal("", frm.lblResf0.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub CoverDeeperThanHalfTheColumnStopsTheCalculation()
        OnUi(Sub()
                 Enter("B1")
                 ' With the 600 mm section, D/2 is 30 cm, so a 300 mm cover alone already reaches
                 ' it before the hoop and bar terms are added.
                 frm.txtKaburi.Text = "300"                              ' dt = 30 + 0.1·(hoop + bar/2) cm > D/2 = 30 cm
                 Assert.Contains("柱の有効せいが確保できません", Run(Sub() Click(frm.mnuCalc)).Single())
                 Assert.Equal("", frm.lblResf0.Text)
             End Sub)
    End Sub

    ' With MS fixed, the short-term base ratio falls while the capacity rises to its peak and rises
    ' after it, without a leap in the bolts' band (900 kN), the plate's last band (3250 kN), the
    ' column part (4000 kN) or the bars' band (5000 kN); there the capacity falls straight from the
    ' bars' moment at rna + dcn to 0 at rna + dcn + asx.
    <Fact>
    Public Sub BaseCapacityFollowsTheAxialForce()
        OnUi(Sub()
                 ' Each call retypes the whole case and zeroes X NE, so N is just n and the X
                 ' moment stays ML + ME = 500. Only the axial force changes between calls.
                 Dim ratio = Function(n As Integer) As Single
                                 Enter("B1")
                                 frm.txtDatf14.Text = CStr(n) : frm.txtDatf16.Text = "0"
                                 frm.btnCalc.PerformClick()
                                 Return CSng(frm.lblResf8.Text)             ' X: MS / short-term capacity
                             End Function
                 ' ToArray runs the calls in array order, so the last calculation left on the form
                 ' is the one at 5000 kN. The label reads after the asserts depend on that.
                 Dim up = {840, 900, 970}.Select(ratio).ToArray()
                 Dim down = {3200, 3250, 4000, 5000}.Select(ratio).ToArray()
                 Assert.True(up(0) >= up(1) AndAlso up(1) >= up(2), String.Join(" ", up))
                 ' The first triple straddles the 900 kN band edge and must not rise. The second
                 ' set crosses 3250, 4000 and 5000 and must not fall. At 5000 the ratio must also
                 ' stay below 99.
                 Assert.True(down(0) <= down(1) AndAlso down(1) <= down(2) AndAlso down(2) <= down(3) AndAlso down(3) < 99, String.Join(" ", down))
                 ' 500 / (dq (rna + dcn + asx - N) / asx) with the capacities shown
                 Dim dq = CSng(frm.lblResf26.Text), asx = -CSng(frm.lblResf20.Text)
                 Dim top = CSng(frm.lblResf22.Text) + CSng(frm.lblResf18.Text) + asx
                 ' This is the straight fall traced for N = 5000. For example, dq = 1000, top =
                 ' 6000 and asx = 2000 give a capacity of 1000 × 1000 / 2000 = 500 and a ratio of
                 ' 1.0. The shown ratio must match within 2 %.
                 Dim expected = 500 / (dq * (top - 5000) / asx)
                 Assert.InRange(down(3), 0.98 * expected, 1.02 * expected)
             End Sub)
    End Sub

    <Fact>
    Public Sub WriteConfirmsCaseAndClearsInputs()
        OnUi(Sub()
                 WriteCases(1)
                 ' One confirm gives counter 1 and lblCount "1", empties the inputs and enables
                 ' mnuSave.
                 Assert.Equal(1, counter)
                 Assert.Equal("1", frm.lblCount.Text)
                 Assert.Equal("", frm.txtDatf10.Text)
                 Assert.True(frm.mnuSave.Enabled)
                 ' Writing the now-empty inputs is rejected on the section size, the same check
                 ' the calculation runs, and the count stays 1.
                 Assert.Contains("コンクリート断面寸法", Run(Sub() Click(frm.mnuWrite)).Single())
                 Assert.Equal(1, counter)
             End Sub)
    End Sub

    ' ---- file ----------------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAsThenOpenReadsTheCasesBack()
        OnUi(Sub()
                 WriteCases(2)
                 Dim file = Path("a.P03")
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file))
                 ' 649 bytes per case after a 5-byte head means two cases take 1303 bytes.
                 Assert.Equal({2S, 3703S}, Head(file))
                 Assert.Equal(5 + 2 * 649, CInt(New FileInfo(file).Length))   ' head: count, version, unit byte
                 ' A save leaves t_count at 0, so the mnuNew below opens no question and needs no
                 ' answer.
                 Assert.Equal(0, t_count)
                 Click(frm.mnuNew)
                 Assert.Equal(0, counter)
                 ' Opening sets cur_name to the file name without its extension. It also brings up
                 ' the update form on the last case already calculated, which is why B2 shows
                 ' 1500.
                 Run(Sub() Press(frm.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal(2, counter)
                 Assert.Equal("a", cur_name)
                 Dim u = Update0()
                 Assert.Equal("B2", u.cboTitle.Text)
                 Assert.Equal("1500", u.lblResf0.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveInOldFormatWritesVersion3610()
        OnUi(Sub()
                 WriteCases(2)
                 Dim file = Path("old.P03")
                 Run(Sub() Click(frm.mnuNameOld), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3610S}, Head(file))
                 ' Writing the old format leaves the cases in memory as they were.
                 Assert.Equal({"B1", "B2"}, {get_title(1), get_title(2)})   ' each case kept as it was
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatRefusesSteelTubes()
        OnUi(Sub()
                 WriteCases(1)
                 Enter("B2")
                 frm.cboSteelType.SelectedIndex = 5                      ' □ 400 x 400 x 19
                 frm.txtDatf30.Text = "400" : frm.txtDatf31.Text = "400" : frm.txtDatf32.Text = "19"
                 Press(frm.ToolBar2, 0)
                 Assert.Equal(2, counter)
                 Dim file = Path("tube.P03")
                 ' The refusal comes before any file dialog, so Run needs no answer, sees one
                 ' message and no file is written.
                 Assert.Contains("鋼管コンクリートのデータがあるため旧版に変換できません", Run(Sub() Click(frm.mnuNameOld)).Single())
                 Assert.False(IO.File.Exists(file))
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveOverwritesTheOpenFile()
        OnUi(Sub()
                 WriteCases(1)
                 Dim file = Path("s.P03")
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file))
                 WriteCases(1)
                 ' ToolBar1 button 1 writes to the open path without a dialog or message, and the
                 ' head then counts the two cases.
                 Assert.Empty(Run(Sub() Press(frm.ToolBar1, 1)))
                 Assert.Equal(2S, Head(file)(0))
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 WriteCases(2)
                 Dim zip = Path("a.zip")
                 ' Two windows open in turn, the file dialog and then frmWriteZip. The name typed
                 ' there becomes cur_name.
                 Run(Sub() Click(frm.mnuSaveZip), ModalAnswers.FileName(zip),
                     Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "col"))
                 Assert.Equal("col", cur_name)
                 Click(frm.mnuNew)
                 Dim listed As String = ""
                 ' Opening the zip lists its entries in frmReadZip, where the entry is the typed
                 ' name plus .P03. cur_path then points at the zip itself.
                 Run(Sub() Click(frm.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) listed = CType(f, frmReadZip).ListView1.Items(0).Text))
                 Assert.Equal("col.P03", listed)
                 Assert.Equal(2, counter)
                 Assert.Equal(zip, cur_path)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewAndEndAskBeforeDroppingUnsavedCases()
        OnUi(Sub()
                 WriteCases(1)
                 ' Answering No keeps the case.
                 Assert.Contains("現在の確定データが失われます", Run(Sub() Click(frm.mnuNew), ModalAnswers.No).Single())
                 Assert.Equal(1, counter)
                 ' FilWrk is read before ending, because ending deletes that work file.
                 Dim work = FilWrk
                 ' Cancel on the end question leaves the form up. With t_count zeroed, the next
                 ' mnuEnd ends at once, disposes frm and stores its Left under strKeyStart.
                 Run(Sub() Click(frm.mnuEnd), ModalAnswers.Cancel)
                 Assert.True(frm.Visible)
                 t_count = 0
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
                 ' With no cases confirmed, export stops with one message. PerformClick is used
                 ' directly, without the DoEvents that Click adds.
                 Assert.Contains("確定データがありません", Run(Sub() frm.mnuExpXml.PerformClick()).Single())
                 WriteCases(2)
                 Dim xml = Path("a.xml"), htm = Path("a.htm")
                 ' One dialog takes the XML path, the HTML path and both checks, and its OK runs
                 ' the export.
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f)
                                                        Dim d = CType(f, frmExpXml)
                                                        d.txtXmlPath.Text = xml
                                                        d.chkHtm.Checked = True
                                                        d.chkXsl.Checked = True
                                                        d.txtHtmPath.Text = htm
                                                    End Sub))
                 ' the record's slots under their names: plate, bolts, shear bars, the design force
                 For Each part In {"<Name>B2</Name>", "<Bx>400</Bx>", "<Ay>300</Ay>", "<径>20</径>", "<本数-X>3</本数-X>", "<本数-Y>4</本数-Y>", "<NS1>1500</NS1>"}
                     Assert.Contains(part, IO.File.ReadAllText(xml))
                 Next
                 Assert.Contains("B1", IO.File.ReadAllText(htm))
                 ' After an export the new command still asks, and Yes drops the two cases so the
                 ' import starts from none.
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal(2, counter)
                 Dim u = Update0()
                 Assert.Equal("B2", u.cboTitle.Text)
                 Assert.Equal("300", u.txtDatf110.Text)
                 ' The D suffix makes the expected values Decimal, matching the type of the bar
                 ' counts' Value.
                 Assert.Equal({3D, 4D}, {u.txtDati4.Value, u.txtDati5.Value})
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportKeepsATeeInItsDirection()
        OnUi(Sub()
                 Enter("T1")
                 ' Type 2 with shape 3 is a T in X given by the typed BH sizes; the export writes
                 ' it as the T with ID 5.
                 frm.cboSteelType.SelectedIndex = 2                      ' T in X, typed: BH-400x200x8x13 less a flange
                 frm.cboShape0.SelectedIndex = 3
                 frm.txtDatf20.Text = "400" : frm.txtDatf21.Text = "200" : frm.txtDatf22.Text = "8" : frm.txtDatf23.Text = "13"
                 Press(frm.ToolBar2, 0)
                 Dim xml = Path("t.xml")
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 Assert.Contains("<鉄骨 ID='5'>BT-400x200x8x13</鉄骨>", IO.File.ReadAllText(xml))
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal(1, counter)
                 Dim u = Update0()
                 ' the exported T (ID 5) comes back as the X member typed by its sizes
                 Assert.Equal(2, u.cboSteelType.SelectedIndex)
                 Assert.Equal(3, u.cboShape0.SelectedIndex)
                 Assert.Equal({"400", "200", "8", "13"}, {u.txtDatf20.Text, u.txtDatf21.Text, u.txtDatf22.Text, u.txtDatf23.Text})
                 ' The imported T must calculate without a message to the same 1500.
                 Assert.Empty(Run(Sub() u.btnCalc.PerformClick()))
                 Assert.Equal("1500", u.lblResf0.Text)
             End Sub)
    End Sub

    ' A file broken inside its second Record imports nothing: the two cases stay.
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 WriteCases(2)
                 Dim xml = Path("broken.xml")
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 BreakAfterRecords(xml)
                 ' The first answer meets the question about dropping the current cases and the
                 ' second the file dialog. The refusal is the last message, and both cases stay.
                 Assert.Contains("読込み可能なデータがありません", Run(Sub() Click(frm.mnuImpXml), ModalAnswers.Yes, ModalAnswers.FileName(xml)).Last())
                 Assert.Equal(2, counter)
                 Assert.Equal("B2", get_title(2))
             End Sub)
    End Sub

    ' ---- print ---------------------------------------------------------------------------------

    <Fact>
    Public Sub PrintAndPreviewDrawTheCases()
        OnUi(Sub()
                 WriteCases(2)
                 ' The print job opens one window, answered OK, and draws the two cases on one
                 ' page.
                 Assert.Equal(1, Pages(frm.PrintDocument1, Sub() Press(frm.ToolBar1, 2), ModalAnswers.Ok))
                 Dim shown As Boolean
                 Dim n = Pages(frm.PrintDocument1, Sub() Press(frm.ToolBar1, 3),
                               Sub(f)
                                   ' The preview must show the form's own document. Refresh makes
                                   ' the preview control render it, which raises PrintPage once.
                                   ' The second OK then prints it, so two pages in all.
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
                                   ' Unchecking the first of the two cases leaves one to print,
                                   ' one page.
                                   d.lstTitle.SetItemChecked(0, False)
                                   d.btnPrint.PerformClick()
                               End Sub, ModalAnswers.Ok)
                 Assert.Equal(1, n)
                 Assert.Equal(0, pr_some_data)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintStyleIsKept()
        OnUi(Sub()
                 ' The caption typed in the style dialog is kept in pr_caption.
                 Run(Sub() Click(frm.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "柱脚A"))
                 Assert.Equal("柱脚A", pr_caption)
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfIsWritten()
        OnUi(Sub()
                 WriteCases(2)
                 Dim pdf = Path("a.pdf")
                 ' The file dialog is answered first. The question offering to open the PDF is the
                 ' last message and is answered No.
                 Dim said = Run(Sub() Click(frm.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.Contains("このPDF文書を開きますか", said.Last())
                 Assert.Contains("B2", PdfText(pdf))
             End Sub)
    End Sub

    <Fact>
    Public Sub TrialRefusesPdfPrintAndSave()
        OnUi(Sub()
                 WriteCases(1)
                 ' bTrial set to True refuses PDF and print with one message each. Save still
                 ' takes the file dialog, then shows a message answered OK, and writes no file.
                 bTrial = True
                 Assert.Contains("体験版ではこの機能は使用できません", Run(Sub() Click(frm.mnuPdf)).Single())
                 Assert.Contains("体験版ではこの機能は使用できません", Run(Sub() Click(frm.mnuPrint)).Single())
                 Dim file = Path("t.P03")
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file), ModalAnswers.Ok)
                 Assert.False(IO.File.Exists(file))
             End Sub)
    End Sub

    ' ---- edit ----------------------------------------------------------------------------------

    <Fact>
    Public Sub CopyCasesBackIntoTheInputs()
        OnUi(Sub()
                 WriteCases(2)
                 ' ToolBar1 button 4 copies the last case back, title, sizes and member index
                 ' included.
                 Press(frm.ToolBar1, 4)
                 Assert.Equal("B2", frm.txtTitle.Text)
                 Assert.Equal("600", frm.txtDatf10.Text)
                 Assert.Equal(14, frm.cboMem1.SelectedIndex)
                 ' mnuCopy2 copies the case picked in frmTitle, so index 0 brings back B1.
                 Run(Sub() Click(frm.mnuCopy2), Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                 Assert.Equal("B1", frm.txtTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub CopyBackOfACaseWithoutTheXMember()
        OnUi(Sub()
                 Enter("B1")
                 ' Shape 1 on X and then type 4 leave no X member. Copying back keeps type 4, puts
                 ' cboMem0 at 0 and restores cboMem1 at 14.
                 frm.cboShape0.SelectedIndex = 1                         ' X on another shape, then type 4: no X member
                 frm.cboSteelType.SelectedIndex = 4
                 Press(frm.ToolBar2, 0)
                 Assert.Equal(1, counter)
                 Press(frm.ToolBar1, 4)
                 Assert.Equal("B1", frm.txtTitle.Text)
                 Assert.Equal(4, frm.cboSteelType.SelectedIndex)
                 Assert.Equal(0, frm.cboMem0.SelectedIndex)
                 Assert.Equal(14, frm.cboMem1.SelectedIndex)
             End Sub)
    End Sub

    <Fact>
    Public Sub SortAndDeleteCases()
        OnUi(Sub()
                 WriteCases(3)
                 ' Picking the third title and moving it up swaps B2 and B3.
                 Run(Sub() Click(frm.mnuSort), Ok(Sub(f)
                                                      Dim d = CType(f, frmSort)
                                                      d.lstTitle.SelectedIndex = 2
                                                      d.btnUp.PerformClick()
                                                  End Sub))
                 Assert.Equal({"B1", "B3", "B2"}, {get_title(1), get_title(2), get_title(3)})
                 ' The delete dialog's OK brings up the confirmation, answered Yes. said(1) is
                 ' that second window's text. Deleting the first case moves B3 to the front.
                 Dim said = Run(Sub() Click(frm.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 Assert.Contains("1個のデータを削除してもよろしいですか", said(1))
                 Assert.Equal(2, counter)
                 Assert.Equal("B3", get_title(1))
                 Assert.Equal("2", frm.lblCount.Text)
             End Sub)
    End Sub

    ' ---- the update form (frmCol0) ------------------------------------------------------------

    <Fact>
    Public Sub UpdateFormBrowsesCalculatesAndReturns()
        OnUi(Sub()
                 WriteCases(3)
                 ' The update form opens on the last case as "3 / 3". Going back from B1 disables
                 ' mnuBefore, and ToolBar2 button 2 then goes forward.
                 Press(frm.ToolBar2, 1)
                 Dim u = Update0()
                 Assert.Equal("B3", u.cboTitle.Text)
                 Assert.Equal("3 / 3", u.lblCount.Text)
                 Click(u.mnuBefore)
                 Assert.Equal("B2", u.cboTitle.Text)
                 Press(u.ToolBar2, 1)
                 Assert.Equal("B1", u.cboTitle.Text)
                 Assert.False(u.mnuBefore.Enabled)
                 Press(u.ToolBar2, 2)
                 Click(u.mnuNext)
                 Assert.Equal("3 / 3", u.lblCount.Text)
                 u.cboTitle.SelectedIndex = 0                            ' picking a title moves there
                 Assert.Equal("1 / 3", u.lblCount.Text)
                 u.txtDatf16.Text = "700"                                ' X NE 700: 1000 + 700
                 ' The calculation also stores the case, so mnuReturn after a 9999 typed over it
                 ' restores the stored 700.
                 u.btnCalc.PerformClick()                                ' calculates and stores the case
                 Assert.Equal("1700", u.lblResf0.Text)
                 u.txtDatf16.Text = "9999"
                 Click(u.mnuReturn)                                     ' back to the stored case
                 Assert.Equal("700", u.txtDatf16.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormErasesAddsAndCloses()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 ' Erasing with Yes drops the shown case and shows B1.
                 Assert.Contains("表示中のデータを抹消します", Run(Sub() Click(u.mnuErase), ModalAnswers.Yes).Single())
                 Assert.Equal(1, counter)
                 Assert.Equal("B1", u.cboTitle.Text)
                 ' OnMouseWheel is protected, so it is raised by reflection with one notch of 120.
                 ' The wheel on the title list brings up exactly one message.
                 Assert.Contains("ホイール", Run(Sub() GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})).Single())
                 Press(u.ToolBar2, 0)                                   ' 追加 goes back to the data form
                 ' mnuClose only hides the form. mnuUpdate shows the same instance again, and
                 ' erasing the last case hides it too.
                 Click(u.mnuClose)
                 Assert.False(u.Visible)
                 Click(frm.mnuUpdate)
                 Assert.True(u.Visible)
                 Run(Sub() Click(u.mnuErase), ModalAnswers.Yes)          ' the last case empties the list
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
             End Sub)
    End Sub

    ' Erasing the only case, then writing a new one: the update form opens on the new case.
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 WriteCases(1)
                 Click(frm.mnuUpdate)
                 Run(Sub() Click(Update0().mnuErase), ModalAnswers.Yes)
                 Assert.Equal(0, counter)
                 ' The update form was the active one, so frm is made active again before its
                 ' inputs are typed.
                 Active(frm)
                 Enter("N1")
                 Press(frm.ToolBar2, 0)
                 Click(frm.mnuUpdate)
                 Assert.Equal("N1", Update0().cboTitle.Text)
             End Sub)
    End Sub

    ' A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 WriteCases(3)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 ' Setting SelectedIndex in code never opens the drop-down, so it stands for an
                 ' arrow-key pick. Leaving case 1 must not carry its title over to case 3.
                 u.cboTitle.SelectedIndex = 0
                 u.cboTitle.SelectedIndex = 2
                 Assert.Equal("B3", u.cboTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormFileJobs()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Dim file = Path("u.P03"), zip = Path("u.zip"), xml = Path("u.xml")
                 Run(Sub() Click(u.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3703S}, Head(file))
                 Run(Sub() Click(u.mnuNameOld), ModalAnswers.FileName(Path("u_old.P03")))
                 Assert.Equal(3610S, Head(Path("u_old.P03"))(1))
                 Run(Sub() Click(u.mnuSaveZip), ModalAnswers.FileName(zip), Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "u"))
                 Run(Sub() Click(u.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 ' The new command on the update form clears the cases and hides the form.
                 Click(u.mnuNew)
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
                 Run(Sub() Click(frm.mnuOpen), ModalAnswers.FileName(file))
                 Run(Sub() Click(u.mnuImpXml), ModalAnswers.FileName(xml))
                 ' Opening and then importing the same two cases leaves the count at 2, so the
                 ' import replaced the opened cases rather than adding to them.
                 Assert.Equal({2, 2}, {counter, u.cboTitle.Items.Count})
                 ' The zip dialog's answer types nothing and just presses OK on the listed entry.
                 Run(Sub() Click(u.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) Return))
                 Assert.Equal(zip, cur_path)
                 Run(Sub() Press(u.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal("B2", u.cboTitle.Text)
                 ' The retitle lands in the stored case through the calculation, and the plain
                 ' save then writes K2 to the open file.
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
                 ' On the update form, preview alone draws one page, answered by
                 ' ModalAnswers.Previewed.
                 Assert.Equal(1, Pages(u.PrintDocument1, Sub() Press(u.ToolBar1, 3), ModalAnswers.Previewed))
                 Assert.Equal(1, Pages(u.PrintDocument1, Sub() Click(u.mnuDataPrint), Sub(f) CType(f, frmPrnData).btnPreview.PerformClick(), ModalAnswers.Previewed))
                 Dim pdf = Path("u.pdf")
                 Run(Sub() Click(u.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.True(IO.File.Exists(pdf))
                 Run(Sub() Click(u.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "更新"))
                 Assert.Equal("更新", pr_caption)
                 Run(Sub() Click(u.mnuUserMat), ModalAnswers.Cancel)
                 ' The last combo of the bar material dialog maps to svi1(10), as the first maps
                 ' to svi1(0) on frmCol.
                 Run(Sub() ClickLink(u.LinkBarMat), Ok(Sub(f) ModalAnswers.AllControls(f).OfType(Of ComboBox)().Last().SelectedIndex = 2))
                 Assert.Equal(2, svi1(10))
                 Run(Sub() Click(u.mnuSort), Ok(Sub(f)
                                                    Dim d = CType(f, frmSort)
                                                    d.lstTitle.SelectedIndex = 1
                                                    d.btnUp.PerformClick()
                                                End Sub))
                 Assert.Equal("B2", get_title(1))
                 Run(Sub() Click(u.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 ' After the sort moves B2 first, deleting the first checked case leaves one, and
                 ' the update form's counter shows "1 / 1".
                 Assert.Equal("1 / 1", u.lblCount.Text)
                 Assert.Empty(Run(Sub()
                                      Click(u.mnuContents)
                                      Click(u.mnuSearch)
                                  End Sub))
                 ' With t_count zeroed, ending from the update form ends the whole program,
                 ' disposing frm.
                 t_count = 0
                 Click(u.mnuEnd)                                        ' ends the program
                 Assert.True(frm.IsDisposed)
             End Sub)
    End Sub

    ' ---- tools and inputs ----------------------------------------------------------------------

    <Fact>
    Public Sub UserMaterialIsStoredInTheUserTable()
        OnUi(Sub()
                 ' Every bar strength is set to 300 and every concrete value to 8, and chkUse
                 ' turns the table on, which sets user_mat to 1.
                 Run(Sub() Click(frm.mnuUserMat), Ok(Sub(f)
                                                         Dim d = CType(f, frmMat2)
                                                         For Each t In {d.txtBar0, d.txtBar1, d.txtBar2, d.txtBar3, d.txtBar4, d.txtBar5}
                                                             t.Text = "300"
                                                         Next
                                                         For Each t In {d.txtCon0, d.txtCon1, d.txtCon2, d.txtCon3}
                                                             t.Text = "8"
                                                         Next
                                                         d.chkUse.Checked = True
                                                     End Sub))
                 Assert.Equal(1, user_mat)
                 ' The user table file rc_usr gets the bar strength as a little-endian Int32 at
                 ' byte 5821.
                 Assert.Equal(300, BitConverter.ToInt32(IO.File.ReadAllBytes(rc_usr), 5821))
             End Sub)
    End Sub

    <Fact>
    Public Sub BarMaterialPerSizeIsChosen()
        OnUi(Sub()
                 ' Index 3 on the first combo sets svi1(0) to 3. The stored string under
                 ' VAL_BAR_MAT then begins with that 3.
                 Run(Sub() ClickLink(frm.LinkBarMat), Ok(Sub(f) ModalAnswers.AllControls(f).OfType(Of ComboBox)().First().SelectedIndex = 3))
                 Assert.Equal(3, svi1(0))
                 Assert.Equal("30011111111", Registry.CurrentUser.OpenSubKey(strKeyStart).GetValue(VAL_BAR_MAT))
             End Sub)
    End Sub

    <Fact>
    Public Sub InputsEnableTheirFields()
        OnUi(Sub()
                 Assert.False(frm.txtDatf12.Enabled)                    ' both ways: Y's section is X's turned
                 frm.chkHoko0.Checked = False                            ' Y alone
                 Assert.True(frm.txtDatf12.Enabled)
                 Assert.False(frm.txtDatf14.Enabled)
                 frm.chkShape.Checked = True                             ' round: a diameter only
                 Assert.False(frm.txtDatf12.Enabled)
                 frm.cboShape1.SelectedIndex = 3                         ' BH: dimensions typed in
                 Assert.True(frm.txtDatf24.Enabled)
                 ' With dimensions typed in, the member list holds a single entry; shape 2 lists
                 ' 26 members.
                 Assert.Equal(1, frm.cboMem1.Items.Count)
                 frm.cboShape1.SelectedIndex = 2
                 Assert.Equal(26, frm.cboMem1.Items.Count)
                 frm.cboSteelType.SelectedIndex = 3                      ' H in X alone: no second member
                 Assert.False(frm.cboShape1.Enabled)
                 frm.cboSteelType.SelectedIndex = 5                      ' □ tube: its sizes, no H shapes
                 Assert.True(frm.txtDatf30.Enabled)
                 Assert.False(frm.cboShape0.Enabled)
                 frm.cboSteelType.SelectedIndex = 6                      ' ○ tube
                 Assert.True(frm.txtDatf34.Enabled)
                 Assert.False(frm.txtDatf30.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub UserHShapesAreListedWhenRegistered()
        OnUi(Sub()
                 ' The table is written before a second frmCol is built, so the new form reads it.
                 ' It holds four Int16 (1, 0, 0, 0), twelve zero bytes and five Singles. The
                 ' member caption uses only the first four of those Singles.
                 sc_usr = Path("SC7USR.TBL")
                 Using w As New IO.BinaryWriter(IO.File.Create(sc_usr))
                     w.Write(New Short() {1, 0, 0, 0}.SelectMany(Function(v) BitConverter.GetBytes(v)).ToArray())
                     w.Write(New Byte(11) {})
                     For Each v In {700.0F, 300.0F, 13.0F, 24.0F, 18.0F}
                         w.Write(v)
                     Next
                 End Using
                 h_pat = 1
                 ' The second form lives in its own Using, so it is disposed while frm stays open.
                 Using f2 As New frmCol
                     f2.Show()
                     Assert.Equal("H-特殊", f2.cboShape0.Items(4))
                     f2.cboShape0.SelectedIndex = 4
                     Assert.Equal("H- 700 x 300 x 13 x 24", f2.cboMem0.Items(1))
                     f2.Close()
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpOpensNothingWithoutTheHelpFile()
        OnUi(Sub()
                 ' Neither help command opens a window or message here.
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
                 ' ok starts True so the assertion proves get_user_info itself returned False.
                 ' That happens alongside its one message with code (-1).
                 Dim ok As Boolean = True
                 Assert.Contains("起動情報に誤りがあります(-1)", Run(Sub() ok = get_user_info()).Single())
                 Assert.False(ok)
             End Sub)
    End Sub
End Class
