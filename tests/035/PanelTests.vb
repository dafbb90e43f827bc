''' <summary>
''' 柱梁接合部の設計(SRC) (P05): every job of frmPanel and frmPanel0, run through their own menus,
''' toolbars and dialogs from behind the start check.
''' </summary>
Public Class PanelTests
    Implements IDisposable

    Private frm As frmPanel

    ''' <summary>
    ''' Each test gets a fresh class instance, so this runs before every test. It starts the
    ''' program's shared state first, then builds and shows the data form on the UI thread, and
    ''' finally marks the form as the active window so that dialogs opened later can place
    ''' themselves against it.
    ''' </summary>
    Public Sub New()
        OnUi(Sub()
                 SrcFamily.Start()
                 frm = New frmPanel
                 frm.Show()
                 Active(frm)
             End Sub)
    End Sub

    ''' <summary>
    ''' This runs after every test. The registry key holding the start settings is removed with
    ''' throwOnMissingSubKey False, so a test that never wrote it, or one that already ended the
    ''' program, does not make cleanup throw.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Sub()
                 ' t_count is zeroed before Close because a nonzero value makes ending ask about
                 ' unsaved cases, as EndAsksAndClosesTheProgram shows; a question box with nobody
                 ' to answer it would stop teardown.
                 t_count = 0
                 frm.Close()
                 frm.Dispose()
                 Registry.CurrentUser.DeleteSubKeyTree(strKeyStart, False)
             End Sub)
    End Sub

    ' ---- helpers -------------------------------------------------------------------------------

    ''' <summary>Types one joint: column 800 x 800 with H-500x200, beam 400 x 800 with H-600x200,
    ''' moments left/right ML 600/100 and ME 1500/1500 kN・m, storey heights 3.8 m, Fc 24.</summary>
    Private Sub Enter(title As String)
        ' The confirm step clears these inputs, so every field is typed again for each case rather
        ' than only the title.
        frm.txtDatf10.Text = "800" : frm.txtDatf11.Text = "800"
        frm.txtDatf13.Text = "400" : frm.txtDatf14.Text = "800"
        frm.txtDatf16.Text = "600" : frm.txtDatf17.Text = "100"
        frm.txtDatf18.Text = "1500" : frm.txtDatf19.Text = "1500"
        frm.txtDatf110.Text = "3.8" : frm.txtDatf111.Text = "3.8"
        frm.cboFc.Text = "24"
        ' These are list positions in the section combos, not sizes. They give the sections named
        ' above only while the lists keep their current order, and CopyLastCaseBackIntoTheInputs
        ' checks index 21 coming back.
        frm.cboMem0.SelectedIndex = 18
        frm.cboMem1.SelectedIndex = 21
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>Confirms n joints named J1..Jn through the toolbar's 確定 button.</summary>
    Private Sub WriteCases(n As Integer)
        ' For example, n = 3 gives cases J1, J2 and J3 in that order, so counter becomes 3 and
        ' get_title(3) is "J3". Several tests depend on the last case being Jn.
        For i As Integer = 1 To n
            Enter("J" & i)
            ' Button 0 of ToolBar2 is the confirm (確定) button. It stores the typed joint as a case
            ' and clears the inputs.
            PressTool(frm.ToolBar2, 0)
        Next
    End Sub

    ''' <summary>Runs a job, answering its modal windows in order; returns what they said.</summary>
    Private Shared Function Run(job As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        ' The watcher is created before the job starts, so a modal window the job opens is already
        ' being looked for. The answers are used in the order the windows appear.
        Using m As New ModalAnswers(answers)
            job()
            ' DoEvents lets posted work run before the texts are read, such as the OK click that
            ' Ok queues with BeginInvoke. A message box that click opens is then answered and
            ' recorded too.
            Application.DoEvents()
            ' The texts are taken inside the Using block, before the watcher is disposed. An empty
            ' list means no modal window appeared, which several tests assert.
            Return m.Texts
        End Using
    End Function

    ''' <summary>A dialog's answer: runs a step on it, then clicks its own OK button (the shared
    ''' dialogs close through their OK handler, not a DialogResult of the button). The click is
    ''' posted, so a message box it opens comes after this step and can be answered.</summary>
    Private Shared Function Ok(act As Action(Of Form)) As Action(Of Form)
        Return Sub(f)
                   act(f)
                   ' The button is matched by the name btnOK in any letter case, or else by the
                   ' caption OK. First throws if a dialog has neither, so the test fails at this
                   ' step.
                   Dim b = ModalAnswers.AllControls(f).OfType(Of Button)().First(Function(x) x.Name.Equals("btnOK", StringComparison.OrdinalIgnoreCase) OrElse x.Text = "OK")
                   ' BeginInvoke posts the click instead of making it now. The answer therefore
                   ' returns to the watcher first, and the dialog's OK handler runs on the next
                   ' message pass.
                   f.BeginInvoke(New Action(AddressOf b.PerformClick))
               End Sub
    End Function

    ''' <summary>Looks at the print preview, drawing it now as the window's first paint would, and
    ''' answers it.</summary>
    Private Shared Function Seen(answer As Action(Of Form)) As Action(Of Form)
        Return Sub(f)
                   ' Refresh makes the preview control render its document at once, which raises
                   ' PrintPage for each page drawn. That is how Pages counts a preview that is
                   ' never printed.
                   CType(f, frmPreview).PrintPreviewControl1.Refresh()
                   answer(f)
               End Sub
    End Function

    Private Shared Sub Click(item As MenuItem)
        item.PerformClick()
        ' DoEvents runs the messages the menu handler queued before the test checks the result.
        Application.DoEvents()
    End Sub

    Private Shared Sub PressTool(tb As ToolBar, i As Integer)
        ' ToolBar raises ButtonClick only from its protected OnButtonClick, so that method is
        ' called by reflection with the button at index i. From the tests: ToolBar2 has 0 =
        ' confirm and 1 = open the update form; ToolBar1 has 0 = open, 1 = save, 2 = print, 3 =
        ' preview and 4 = copy the last case.
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(i))})
        Application.DoEvents()
    End Sub

    Private Shared Sub ClickLink(l As LinkLabel)
        ' This raises LinkClicked for the label's first link, just as a mouse click would. Unlike
        ' Click and PressTool, it pumps no messages afterwards; callers go through Run, which
        ' pumps them.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l, {New LinkLabelLinkClickedEventArgs(l.Links(0))})
    End Sub

    ''' <summary>
    ''' These are direct Xlib calls. They load only where libX11.so.6 can be found, and only Active
    ''' uses them.
    ''' </summary>
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (name As IntPtr) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (d As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11.so.6" (d As IntPtr, name As String, onlyIfExists As Boolean) As IntPtr
    Private Declare Function XChangeProperty Lib "libX11.so.6" (d As IntPtr, w As IntPtr, prop As IntPtr, type As IntPtr, format As Integer, mode As Integer, ByRef data As IntPtr, n As Integer) As Integer
    Private Declare Function XSync Lib "libX11.so.6" (d As IntPtr, discard As Boolean) As Integer
    ''' <summary>
    ''' The X display connection is opened on the first call to Active. It is then kept in this
    ''' shared field for every later test and is never closed.
    ''' </summary>
    Private Shared display As IntPtr

    ''' <summary>Makes the form the active window as a window manager does on a click (the load_*
    ''' dialogs place themselves at Form.ActiveForm, which a bare Xvfb never sets).</summary>
    Private Shared Sub Active(f As Form)
        If display = IntPtr.Zero Then display = XOpenDisplay(IntPtr.Zero)
        ' The form's window handle is written as one 32-bit item into the root window's
        ' _NET_ACTIVE_WINDOW property, replacing any earlier value. A window manager keeps this
        ' same property up to date.
        XChangeProperty(display, XDefaultRootWindow(display), XInternAtom(display, "_NET_ACTIVE_WINDOW", False), New IntPtr(33), 32, 0, f.Handle, 1)
        ' XSync flushes the request to the server and waits for it. The new property value
        ' therefore exists before DoEvents lets the toolkit react.
        XSync(display, False)
        Application.DoEvents()
    End Sub

    Private Function Update0() As frmPanel0
        ' Last takes the most recently opened update form. It throws when none is open, so a test
        ' that expects the window fails right here.
        Dim u = Application.OpenForms.OfType(Of frmPanel0)().Last()
        ' The update form is made active so that the dialogs it opens position themselves at it,
        ' not at the data form.
        Active(u)
        Return u
    End Function

    Private Shared Function Path(name As String) As String
        ' All files the tests write go into the working folder under the name given.
        Return IO.Path.Combine(SrcFamily.Work, name)
    End Function

    ''' <summary>The two Int16 of a result file's head: record count and version word.</summary>
    Private Shared Function Head(file As String) As Short()
        Using r As New IO.BinaryReader(IO.File.OpenRead(file))
            ' BinaryReader reads little-endian. The file is closed as the Using block ends, so the
            ' test can then reopen or overwrite it.
            Return {r.ReadInt16(), r.ReadInt16()}
        End Using
    End Function

    ' ---- calculation ---------------------------------------------------------------------------

    <Fact>
    Public Sub CalcShowsRequiredPanelThickness()
        OnUi(Sub()
                 Enter("J1")
                 ' Checking chkMu enables the two ultimate-moment inputs set on the next line, as
                 ' InputsEnableTheirFields confirms.
                 frm.chkMu.Checked = True
                 frm.txtDatf115.Text = "2000" : frm.txtDatf116.Text = "1800"
                 ' An empty list shows that a valid joint calculates without any message box.
                 Assert.Empty(Run(Sub() frm.btnCalc.PerformClick()))
                 Dim t0 = CSng(frm.lblResf0.Text), t1 = CSng(frm.lblResf1.Text)
                 Assert.True(t1 > 0)
                 ' red where the required thickness exceeds the web of H-500x200x10x16
                 Assert.Equal(If(t1 > 10, Color.Red, Color.Black), frm.lblResf1.ForeColor)
                 Assert.Equal(If(t0 > 10, Color.Red, Color.Black), frm.lblResf0.ForeColor)
                 ' Mu demand (2000 + 1800) x hs / hh, hs = 3.8 - 0.01 x 80 (beam D) = 3.0: 3000
                 Assert.Equal("< 3000", frm.lblResf3.Text)
                 Assert.Equal(Color.Red, frm.lblResf2.ForeColor)       ' strength below the demand
             End Sub)
    End Sub

    <Fact>
    Public Sub CalcRejectsJointWithoutBeamOrConcrete()
        OnUi(Sub()
                 Enter("J1")
                 frm.chkOpt1.Checked = False : frm.chkOpt2.Checked = False
                 ' With neither beam side checked, the calculation stops on one message box.
                 ' Single() also proves that exactly one window appeared.
                 Assert.Contains("左右いずれかに梁がなければなりません", Run(Sub() Click(frm.mnuCalc)).Single())
                 frm.chkOpt1.Checked = True
                 frm.cboFc.Text = ""
                 ' Only the concrete strength is wrong now. The result label stays empty, which
                 ' shows that no calculation ran.
                 Assert.Contains("[ コンクリート強度 ] の値が誤っています", Run(Sub() Click(frm.mnuCalc)).Single())
                 Assert.Equal("", frm.lblResf0.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub WriteConfirmsCaseAndClearsInputs()
        OnUi(Sub()
                 WriteCases(1)
                 ' counter is the shared count of confirmed cases. lblCount shows the same number
                 ' as text.
                 Assert.Equal(1, counter)
                 Assert.Equal("1", frm.lblCount.Text)
                 Assert.Equal("", frm.txtDatf10.Text)
                 Assert.Equal("60", frm.txtDatf12.Text)                 ' dt stays for the next case
                 Assert.True(frm.mnuSave.Enabled)
                 ' Confirming also clears the section choice, so writing again at once is refused
                 ' and the count stays at 1.
                 Assert.Contains("[ 梁の鉄骨部材サイズ ] の値が誤っています", Run(Sub() Click(frm.mnuWrite)).Single())   ' no section chosen any more
                 Assert.Equal(1, counter)
             End Sub)
    End Sub

    ' ---- file ----------------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAsThenOpenReadsTheCasesBack()
        OnUi(Sub()
                 WriteCases(2)
                 Dim file = Path("a.P05")
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file))
                 ' The head reads record count 2, matching the two cases, and version word 3705
                 ' for the current format.
                 Assert.Equal({2S, 3705S}, Head(file))
                 ' Saving zeroes t_count. That is why the New that follows clears the cases
                 ' without asking.
                 Assert.Equal(0, t_count)
                 Click(frm.mnuNew)
                 Assert.Equal(0, counter)
                 ' The open toolbar button reads the file back through the same file dialog
                 ' answer. cur_name becomes the file name without its extension.
                 Run(Sub() PressTool(frm.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal(2, counter)
                 Assert.Equal("a", cur_name)
                 ' After opening, the update form is shown on the last case read.
                 Assert.Equal("J2", Update0().cboTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveInOldFormatWritesVersion3610()
        OnUi(Sub()
                 WriteCases(1)
                 Dim file = Path("old.P05")
                 Run(Sub() Click(frm.mnuNameOld), ModalAnswers.FileName(file))
                 ' The older format keeps the record count but writes 3610 as the version word.
                 Assert.Equal({1S, 3610S}, Head(file))
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveOverwritesTheOpenFile()
        OnUi(Sub()
                 WriteCases(1)
                 Dim file = Path("s.P05")
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file))
                 WriteCases(1)
                 ' Once a file has been named, the plain save writes over it with no dialog. The
                 ' record count grows from 1 to 2.
                 Assert.Empty(Run(Sub() PressTool(frm.ToolBar1, 1)))
                 Assert.Equal(2S, Head(file)(0))
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 WriteCases(2)
                 Dim zip = Path("a.zip")
                 ' The file dialog comes first and the entry-name dialog second. The name typed
                 ' there becomes cur_name.
                 Run(Sub() Click(frm.mnuSaveZip), ModalAnswers.FileName(zip),
                     Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "joint"))
                 Assert.Equal("joint", cur_name)
                 Click(frm.mnuNew)
                 Dim listed As String = ""
                 ' The reading dialog lists the archive's entries, and the entry stored above is
                 ' named "joint.P05". Its first item is recorded before OK loads it.
                 Run(Sub() Click(frm.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) listed = CType(f, frmReadZip).ListView1.Items(0).Text))
                 Assert.Equal("joint.P05", listed)
                 Assert.Equal(2, counter)
                 ' After a zip is opened, cur_path is the archive itself, not the entry inside it.
                 Assert.Equal(zip, cur_path)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewAsksBeforeDroppingUnsavedCases()
        OnUi(Sub()
                 WriteCases(1)
                 ' Answering No keeps the cases, and the count stays at 1.
                 Assert.Contains("現在の確定データが失われます", Run(Sub() Click(frm.mnuNew), ModalAnswers.No).Single())
                 Assert.Equal(1, counter)
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Assert.Equal(0, counter)
                 ' Save is disabled again once no cases remain.
                 Assert.False(frm.mnuSave.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub EndAsksAndClosesTheProgram()
        OnUi(Sub()
                 WriteCases(1)
                 ' The working file's path is read before ending, because the program deletes that
                 ' file when it closes.
                 Dim work = FilWrk
                 ' Cancel on the question about unsaved data leaves the program running.
                 Run(Sub() Click(frm.mnuEnd), ModalAnswers.Cancel)
                 Assert.True(frm.Visible)
                 ' With t_count zero, End closes without asking. It also writes the window
                 ' position to the start key, which the last assertion reads back.
                 t_count = 0
                 Click(frm.mnuEnd)
                 Assert.True(frm.IsDisposed)
                 Assert.False(IO.File.Exists(work))
                 Assert.Equal(frm.Left, CInt(Registry.CurrentUser.OpenSubKey(strKeyStart).GetValue("Left")))
             End Sub)
    End Sub

    ' ---- XML -----------------------------------------------------------------------------------

    <Fact>
    Public Sub XmlExportWithSampleStylesheetThenImport()
        OnUi(Sub()
                 WriteCases(2)
                 Dim xml = Path("a.xml"), htm = Path("a.htm")
                 ' One dialog sets the XML path, turns on the HTML output together with the
                 ' stylesheet option, and sets the HTML path. All of this is written when OK is
                 ' clicked.
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f)
                                                                          Dim d = CType(f, frmExpXml)
                                                                          d.txtXmlPath.Text = xml
                                                                          d.chkHtm.Checked = True
                                                                          d.chkXsl.Checked = True
                                                                          d.txtHtmPath.Text = htm
                                                                      End Sub))
                 Assert.Contains("<Name>J2</Name>", IO.File.ReadAllText(xml))
                 Assert.Contains("J1", IO.File.ReadAllText(htm))
                 ' Exporting does not zero t_count, so New asks here and Yes is needed to clear
                 ' the cases.
                 Run(Sub() Click(frm.mnuNew), ModalAnswers.Yes)
                 Run(Sub() Click(frm.mnuImpXml), ModalAnswers.FileName(xml))
                 Assert.Equal(2, counter)
                 Assert.Equal("J2", Update0().cboTitle.Text)
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 WriteCases(2)
                 Dim xml = Path("broken.xml")
                 Run(Sub() Click(frm.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 BreakAfterRecords(xml)
                 ' The import asks first (answered Yes) and then shows its file dialog. Its last
                 ' message says there is no readable data.
                 Assert.Contains("読込み可能なデータがありません", Run(Sub() Click(frm.mnuImpXml), ModalAnswers.Yes, ModalAnswers.FileName(xml)).Last())
                 Assert.Equal(2, counter)
                 ' The earlier cases are untouched, in count and in order.
                 Assert.Equal("J2", get_title(2))
             End Sub)
    End Sub

    ' ---- print ---------------------------------------------------------------------------------

    ''' <summary>Counts the pages the form's document draws (this machine's printer is a
    ''' stand-in, so printing goes to a preview controller).</summary>
    Private Shared Function Pages(doc As PrintDocument, job As Action, ParamArray answers() As Action(Of Form)) As Integer
        Dim n As Integer = 0
        ' The handler is local, so this call counts only its own pages. It is removed again
        ' afterwards so that later Pages calls on the same document start from zero.
        Dim count As PrintPageEventHandler = Sub(s, e) n += 1
        AddHandler doc.PrintPage, count
        ' A PreviewPrintController renders pages to images rather than sending them to a printer.
        ' It stays set on the document after the call returns.
        doc.PrintController = New PreviewPrintController
        Run(job, answers)
        RemoveHandler doc.PrintPage, count
        Return n
    End Function

    <Fact>
    Public Sub PrintDrawsTheCases()
        OnUi(Sub()
                 WriteCases(2)
                 ' Button 2 of ToolBar1 prints at once. Its single modal window is answered OK,
                 ' and two cases take one page.
                 Assert.Equal(1, Pages(frm.PrintDocument1, Sub() PressTool(frm.ToolBar1, 2), ModalAnswers.Ok))
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewShowsPagesAndPrintsOnOk()
        OnUi(Sub()
                 WriteCases(1)
                 Dim shown As Boolean
                 Dim n = Pages(frm.PrintDocument1, Sub() Click(frm.mnuPreview),
                               Sub(f)
                                   ' The first window is the preview. The test records whether it
                                   ' shows the form's own document, then draws it and presses OK.
                                   shown = CType(f, frmPreview).PrintPreviewControl1.Document Is frm.PrintDocument1
                                   Seen(ModalAnswers.Ok)(f)
                               End Sub, ModalAnswers.Ok)
                 Assert.True(shown)
                 ' Pressing OK in the preview leads to the next window, answered by the second Ok.
                 ' The count of 2 is one page drawn for the preview and one printed.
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
                                   ' Only the second case stays ticked, so only one case is
                                   ' printed.
                                   d.lstTitle.SetItemChecked(0, False)
                                   d.btnPrint.PerformClick()
                               End Sub, ModalAnswers.Ok)
                 Assert.Equal(1, n)
                 ' These are the values the shared print settings hold after a chosen-case print.
                 ' pr_some_data is back at 0 once the print is done.
                 Assert.Equal({0, 0, 1, 0}, onoff)
                 Assert.Equal(0, pr_some_data)
             End Sub)
    End Sub

    ''' <summary>
    ''' 選択印刷 that ends on a full page: a page holds pr_yn = 5 cases (one column), the first 5 of 6 are
    ''' ticked, so the print is that one page and no blank page follows the last ticked one.
    ''' </summary>
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 WriteCases(6)
                 Dim n = Pages(frm.PrintDocument1, Sub() Click(frm.mnuDataPrint),
                               Sub(f)
                                   CType(f, frmPrnData).lstTitle.SetItemChecked(5, False)
                                   CType(f, frmPrnData).btnPrint.PerformClick()
                               End Sub, ModalAnswers.Ok)
                 ' pr_yn and pr_xn are read after the print, and they match the page layout
                 ' described above.
                 Assert.Equal({5, 1}, {pr_yn, pr_xn})
                 Assert.Equal(1, n)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintStyleIsKept()
        OnUi(Sub()
                 ' The caption typed in the style dialog is kept in pr_caption. The font settings
                 ' are written under the printer key.
                 Run(Sub() Click(frm.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "接合部"))
                 Assert.Equal("接合部", pr_caption)
                 Assert.NotNull(Registry.CurrentUser.OpenSubKey(KEY_PRINTER).GetValue("FontSize1"))
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfIsWritten()
        OnUi(Sub()
                 WriteCases(2)
                 Dim pdf = Path("a.pdf")
                 ' The file dialog names the PDF. The last question, about opening it, is answered
                 ' No so that nothing is launched.
                 Dim said = Run(Sub() Click(frm.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.Contains("このPDF文書を開きますか", said.Last())
                 ' Every PDF file starts with the characters %PDF, so checking the first four
                 ' characters shows that a real PDF was written.
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
             End Sub)
    End Sub

    <Fact>
    Public Sub TrialRefusesPdfAndSave()
        OnUi(Sub()
                 WriteCases(1)
                 ' The trial flag makes the PDF job refuse with one message before any dialog
                 ' appears.
                 bTrial = True
                 Assert.Contains("体験版ではこの機能は使用できません", Run(Sub() Click(frm.mnuPdf)).Single())
                 Dim file = Path("t.P05")
                 ' Save As still shows its file dialog, then a message answered OK, and it writes
                 ' no file.
                 Run(Sub() Click(frm.mnuName), ModalAnswers.FileName(file), ModalAnswers.Ok)
                 Assert.False(IO.File.Exists(file))
             End Sub)
    End Sub

    ' ---- edit ----------------------------------------------------------------------------------

    <Fact>
    Public Sub CopyLastCaseBackIntoTheInputs()
        OnUi(Sub()
                 WriteCases(2)
                 ' Button 4 of ToolBar1 copies the last confirmed case back into the inputs,
                 ' including the section combo positions.
                 PressTool(frm.ToolBar1, 4)
                 Assert.Equal("J2", frm.txtTitle.Text)
                 Assert.Equal("800", frm.txtDatf10.Text)
                 Assert.Equal(21, frm.cboMem1.SelectedIndex)
             End Sub)
    End Sub

    <Fact>
    Public Sub CopyChosenCaseByTitle()
        OnUi(Sub()
                 WriteCases(2)
                 ' The title dialog copies the case picked in its list. Index 0 is the first case,
                 ' J1.
                 Run(Sub() Click(frm.mnuCopy2), Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                 Assert.Equal("J1", frm.txtTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SortMovesCaseUp()
        OnUi(Sub()
                 WriteCases(3)
                 Run(Sub() Click(frm.mnuSort), Ok(Sub(f)
                                                                       Dim d = CType(f, frmSort)
                                                                       ' Index 2 is J3. Moving it up puts it before J2.
                                                                       ' get_title counts from 1.
                                                                       d.lstTitle.SelectedIndex = 2
                                                                       d.btnUp.PerformClick()
                                                                   End Sub))
                 Assert.Equal({"J1", "J3", "J2"}, {get_title(1), get_title(2), get_title(3)})
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteChosenCase()
        OnUi(Sub()
                 WriteCases(2)
                 ' The first window is the delete dialog with its first case ticked. said(1) is
                 ' the confirmation that follows, answered Yes.
                 Dim said = Run(Sub() Click(frm.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 Assert.Contains("1個のデータを削除してもよろしいですか", said(1))
                 Assert.Equal(1, counter)
                 ' After J1 is deleted, J2 moves up to position 1.
                 Assert.Equal("J2", get_title(1))
                 Assert.Equal("1", frm.lblCount.Text)
             End Sub)
    End Sub

    ' ---- the update form (frmPanel0) -----------------------------------------------------------

    <Fact>
    Public Sub UpdateFormBrowsesCalculatesAndReturns()
        OnUi(Sub()
                 WriteCases(3)
                 ' Button 1 of ToolBar2 opens the update form on the last case.
                 PressTool(frm.ToolBar2, 1)
                 Dim u = Update0()
                 Assert.Equal("J3", u.cboTitle.Text)
                 Assert.Equal("3 / 3", u.lblCount.Text)
                 Click(u.mnuBefore)
                 Assert.Equal("J2", u.cboTitle.Text)
                 ' On the update form, button 1 of ToolBar2 moves one case back, as mnuBefore
                 ' does. Button 2 moves forward, as mnuNext does.
                 PressTool(u.ToolBar2, 1)
                 Assert.Equal("J1", u.cboTitle.Text)
                 ' At the first case the backward menu is disabled.
                 Assert.False(u.mnuBefore.Enabled)
                 PressTool(u.ToolBar2, 2)
                 Click(u.mnuNext)
                 Assert.Equal("3 / 3", u.lblCount.Text)
                 u.cboTitle.SelectedIndex = 0                            ' picking a title moves there
                 Assert.Equal("1 / 3", u.lblCount.Text)
                 Dim shown = u.lblResf1.Text
                 u.txtDatf18.Text = "100" : u.txtDatf19.Text = "100"
                 u.btnCalc.PerformClick()                               ' calculates and stores the case
                 Assert.NotEqual(shown, u.lblResf1.Text)
                 ' This change is made after the calculation stored the case. mnuReturn must then
                 ' bring back the stored value, 100.
                 u.txtDatf18.Text = "9999"
                 Click(u.mnuReturn)                                     ' back to the stored case
                 Assert.Equal("100", u.txtDatf18.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormErasesAddsAndCloses()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 ' Erasing removes the shown case (J2), and the form moves to the remaining case,
                 ' J1.
                 Assert.Contains("表示中のデータを抹消します", Run(Sub() Click(u.mnuErase), ModalAnswers.Yes).Single())
                 Assert.Equal(1, counter)
                 Assert.Equal("J1", u.cboTitle.Text)
                 ' This raises a wheel event of one notch (delta 120) on the title combo through
                 ' the protected OnMouseWheel. The form answers it with a message instead of
                 ' scrolling through cases.
                 Assert.Contains("ホイール", Run(Sub() GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})).Single())
                 PressTool(u.ToolBar2, 0)                               ' 追加 goes back to the data form
                 ' Close only hides the update form. The same instance is shown again by the next
                 ' mnuUpdate, which is why u is still used after this.
                 Click(u.mnuClose)
                 Assert.False(u.Visible)
                 Click(frm.mnuUpdate)
                 Assert.True(u.Visible)
                 Run(Sub() Click(u.mnuErase), ModalAnswers.Yes)          ' the last case empties the list
                 Assert.Equal(0, counter)
                 ' Erasing the last remaining case empties the list and hides the update form.
                 Assert.False(u.Visible)
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 WriteCases(3)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 ' Both index changes are made in code, without the list ever being dropped down.
                 u.cboTitle.SelectedIndex = 0
                 u.cboTitle.SelectedIndex = 2
                 Assert.Equal("J3", u.cboTitle.Text)
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 WriteCases(1)
                 Click(frm.mnuUpdate)
                 Run(Sub() Click(Update0().mnuErase), ModalAnswers.Yes)
                 Assert.Equal(0, counter)
                 ' The update form is hidden once the list is empty, so the data form is made
                 ' active again before more cases are typed and confirmed.
                 Active(frm)
                 Enter("J9")
                 PressTool(frm.ToolBar2, 0)
                 Click(frm.mnuUpdate)
                 ' The reopened update form shows the new case, not the erased one.
                 Assert.Equal("J9", Update0().cboTitle.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFormFileJobs()
        OnUi(Sub()
                 WriteCases(2)
                 Click(frm.mnuUpdate)
                 Dim u = Update0()
                 Dim file = Path("u.P05"), zip = Path("u.zip"), xml = Path("u.xml")
                 u.cboTitle.Text = "K2"                                  ' saving stores the shown case first
                 Run(Sub() Click(u.mnuName), ModalAnswers.FileName(file))
                 Assert.Equal({2S, 3705S}, Head(file))
                 ' The title typed in the update form was stored into case 2 before the save wrote
                 ' it.
                 Assert.Equal("K2", get_title(2))
                 Run(Sub() Click(u.mnuNameOld), ModalAnswers.FileName(Path("u_old.P05")))
                 Assert.Equal(3610S, Head(Path("u_old.P05"))(1))
                 Run(Sub() Click(u.mnuSaveZip), ModalAnswers.FileName(zip), Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "u"))
                 Run(Sub() Click(u.mnuExpXml), Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                 ' New from the update form clears the cases and also hides that form.
                 Click(u.mnuNew)
                 Assert.Equal(0, counter)
                 Assert.False(u.Visible)
                 Run(Sub() Click(frm.mnuOpen), ModalAnswers.FileName(file))
                 Run(Sub() Click(u.mnuImpXml), ModalAnswers.FileName(xml))
                 ' After the import there are two cases, not four, so the imported file replaced
                 ' the two opened ones rather than adding to them.
                 Assert.Equal({2, 2}, {counter, u.cboTitle.Items.Count})
                 ' OK is pressed in the reading dialog with nothing changed.
                 Run(Sub() Click(u.mnuOpenZip), ModalAnswers.FileName(zip), Ok(Sub(f) Return))
                 Assert.Equal(zip, cur_path)
                 Run(Sub() PressTool(u.ToolBar1, 0), ModalAnswers.FileName(file))
                 Assert.Equal("K2", u.cboTitle.Text)
                 u.cboTitle.Text = "K3"
                 ' Renaming the shown case to K3 and then pressing save writes it over the open
                 ' file with no dialog. get_title then reads the new name.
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
                 Assert.Equal(1, Pages(u.PrintDocument1, Sub() PressTool(u.ToolBar1, 2), ModalAnswers.Ok))
                 ' Button 3 of ToolBar1 opens the preview. It is drawn once and cancelled, so one
                 ' page is counted and nothing prints.
                 Assert.Equal(1, Pages(u.PrintDocument1, Sub() PressTool(u.ToolBar1, 3), Seen(ModalAnswers.Cancel)))
                 ' The data print dialog sends its choice to the preview instead of printing.
                 ' Cancelling after the drawing again leaves one page.
                 Assert.Equal(1, Pages(u.PrintDocument1, Sub() Click(u.mnuDataPrint), Sub(f) CType(f, frmPrnData).btnPreview.PerformClick(), Seen(ModalAnswers.Cancel)))
                 Dim pdf = Path("u.pdf")
                 Run(Sub() Click(u.mnuPdf), ModalAnswers.FileName(pdf), ModalAnswers.No)
                 Assert.True(IO.File.Exists(pdf))
                 Run(Sub() Click(u.mnuPrnset), Ok(Sub(f) CType(f, frmPrnStyle).txtCaption.Text = "更新"))
                 Assert.Equal("更新", pr_caption)
                 Run(Sub() Click(u.mnuUserMat), ModalAnswers.Cancel)
                 ' The bar material dialog has 11 combos, as BarMaterialPerSizeIsChosen shows. The
                 ' last of them maps to svi1(10).
                 Run(Sub() ClickLink(u.LinkBarMat), Ok(Sub(f) ModalAnswers.AllControls(f).OfType(Of ComboBox)().Last().SelectedIndex = 2))
                 Assert.Equal(2, svi1(10))
                 Run(Sub() Click(u.mnuSort), Ok(Sub(f)
                                                    Dim d = CType(f, frmSort)
                                                    d.lstTitle.SelectedIndex = 1
                                                    d.btnUp.PerformClick()
                                                End Sub))
                 Assert.Equal("J2", get_title(1))
                 Run(Sub() Click(u.mnuDelete), Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                 ' The deletion leaves one case, and the counter label shows it as "1 / 1".
                 Assert.Equal("1 / 1", u.lblCount.Text)
                 Assert.Empty(Run(Sub()
                                      Click(u.mnuContents)
                                      Click(u.mnuSearch)
                                  End Sub))
                 ' t_count is zeroed so that End from the update form closes the whole program
                 ' without asking, disposing the data form too.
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
                                                                          For Each t In {d.txtBar0, d.txtBar1, d.txtBar2, d.txtBar3, d.txtBar4, d.txtBar5}
                                                                              t.Text = "300"
                                                                          Next
                                                                          For Each t In {d.txtCon0, d.txtCon1, d.txtCon2, d.txtCon3}
                                                                              t.Text = "8"
                                                                          Next
                                                                          d.chkUse.Checked = True
                                                                      End Sub))
                 ' Ticking chkUse in the dialog sets user_mat to 1. The values typed are then
                 ' written into the user table file at fixed offsets.
                 Assert.Equal(1, user_mat)
                 Dim b = IO.File.ReadAllBytes(rc_usr)
                 Assert.Equal(1, BitConverter.ToInt32(b, 5817))
                 Assert.Equal(300, BitConverter.ToInt32(b, 5821))
                 Assert.Equal(8.0F, BitConverter.ToSingle(b, 5845))
             End Sub)
    End Sub

    <Fact>
    Public Sub BarMaterialPerSizeIsChosen()
        OnUi(Sub()
                 Run(Sub() ClickLink(frm.LinkBarMat), Ok(Sub(f)
                                                             Dim combos = ModalAnswers.AllControls(f).OfType(Of ComboBox)().ToList()
                                                             ' There is one combo per bar size, and their
                                                             ' positions map to svi1 by index.
                                                             Assert.Equal(11, combos.Count)
                                                             combos(0).SelectedIndex = 3
                                                         End Sub))
                 Assert.Equal(3, svi1(0))
                 ' The registry value holds one digit per combo, in order, and the first digit is
                 ' the 3 chosen here.
                 Assert.Equal("30011111111", Registry.CurrentUser.OpenSubKey(strKeyStart).GetValue(VAL_BAR_MAT))
             End Sub)
    End Sub

    <Fact>
    Public Sub InputsEnableTheirFields()
        OnUi(Sub()
                 frm.cboShape0.SelectedIndex = 3                         ' BH: dimensions typed in
                 Assert.True(frm.txtDatf20.Enabled)
                 ' For the welded built-up shape only one member item is listed, because the sizes
                 ' are typed in. The rolled shape at index 2 lists 26 sections.
                 Assert.Equal(1, frm.cboMem0.Items.Count)
                 frm.cboShape0.SelectedIndex = 2
                 Assert.False(frm.txtDatf20.Enabled)
                 Assert.Equal(26, frm.cboMem0.Items.Count)
                 frm.chkSbeam.Checked = True
                 Assert.False(frm.txtDatf13.Enabled)
                 frm.chkOpt1.Checked = False
                 Assert.False(frm.txtDatf16.Enabled)
                 Assert.True(frm.txtDatf17.Enabled)
                 frm.chkOpt2.Checked = False
                 Assert.False(frm.txtDatf19.Enabled)
                 frm.chkOpt0.Checked = False
                 Assert.False(frm.txtDatf112.Enabled)
                 ' Choosing RadPanel1 enables txtDatf112 again, even though chkOpt0 is now off.
                 frm.RadPanel1.Checked = True
                 Assert.True(frm.txtDatf112.Enabled)
                 frm.chkMu.Checked = True
                 Assert.True(frm.txtDatf115.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub UserHShapesAreListedWhenRegistered()
        OnUi(Sub()
                 ' sc_usr is pointed at a file written here before any form reads it. This test's
                 ' own form is built afterwards so that it sees the table.
                 sc_usr = Path("SC7USR.TBL")
                 Using w As New IO.BinaryWriter(IO.File.Create(sc_usr))
                     ' The header is four Int16 values, the first of them 1, followed by 12 zero
                     ' bytes. One shape's five Single values come next.
                     w.Write(New Short() {1, 0, 0, 0}.SelectMany(Function(v) BitConverter.GetBytes(v)).ToArray())
                     w.Write(New Byte(11) {})
                     For Each v In {700.0F, 300.0F, 13.0F, 24.0F, 18.0F}
                         w.Write(v)
                     Next
                 End Using
                 ' h_pat is set before the form is built, so the form's shape list includes the
                 ' user H entry at index 4.
                 h_pat = 1
                 Using f2 As New frmPanel
                     f2.Show()
                     Assert.Equal("H-特殊", f2.cboShape1.Items(4))
                     f2.cboShape1.SelectedIndex = 4
                     ' Item 1 shows the first four values of the shape written above. Item 0 is
                     ' left as it is.
                     Assert.Equal("H- 700 x 300 x 13 x 24", f2.cboMem1.Items(1))
                     f2.Close()
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpOpensNothingWithoutTheHelpFile()
        OnUi(Sub()
                 ' Without the help file, both help menus open no window at all.
                 Assert.Empty(Run(Sub()
                                      Click(frm.mnuContents)
                                      Click(frm.mnuSearch)
                                  End Sub))
             End Sub)
    End Sub

    <Fact>
    Public Sub SharedModuleReadsTheJointsMaterials()
        OnUi(Sub()
                 ' The steel grades are read from the shared tables in this order.
                 Assert.Equal({"SS400", "SN400", "SM490", "SN490", "SM520", "SA440"}, stl_c)
                 Assert.Equal(2.35F, stl_f(0))                          ' 0.01 x 235 N/mm2
                 Dim fs(1) As Single
                 ' con_use is given in units of 0.1 N/mm2, so 240 here means Fc 24. con_mat 0
                 ' selects normal concrete.
                 con_use = 240 : con_mat = 0
                 con_fs(fs)
                 Assert.Equal(7.3F, fs(0), 3)                           ' min(240 / 30, 4.9 + 240 / 100)
                 Assert.Equal(10.95F, fs(1), 3)                         ' short term x 1.5
                 con_mat = 1
                 con_fs(fs)
                 Assert.Equal(6.57F, fs(0), 3)                          ' light-weight concrete: x 0.9
                 ' With user materials on, con_fs returns the user's values scaled by 10 instead
                 ' of the values worked out from Fc.
                 user_mat = 1 : user_con(0) = 0.8 : user_con(1) = 1.2
                 con_fs(fs)
                 Assert.Equal(8.0F, fs(0), 3)                           ' the user's values, N/mm2 x 10
                 Assert.Equal(12.0F, fs(1), 3)
             End Sub)
    End Sub

    <Fact>
    Public Sub SharedModuleReadsANumberBeyondTheIntegerRangeAsZero()
        Assert.Equal(0, str_to_int("3000000000"))                       ' beyond ±32767 gives 0
    End Sub

    ' ---- the start check -----------------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStopsWithoutTheLaunchersSwitch()
        OnUi(Sub()
                 Dim ok As Boolean = True
                 ' Started without the launcher's switch, the check shows one message with code -1
                 ' and returns False.
                 Assert.Contains("起動情報に誤りがあります(-1)", Run(Sub() ok = get_user_info()).Single())
                 Assert.False(ok)
             End Sub)
    End Sub
End Class
