''' <summary>
''' デッキ床の設計 (S09): each job through frmDeck / frmDeck0 / frmDeck2. The known plate (per 1 m
''' width): H 75, B 200, b 100, b1 150, t 1.2 mm, A 18 cm², y 3.75 cm, I 150 cm⁴, Ze1 35, Ze2 30 cm³.
''' 構造スラブ, simple span L 2 m, 仕上 1.0, 積載 常時 2.9, 施工時 1.5 kN/m², ft 135 N/mm².
''' </summary>
Public Class DeckTests
    ''' <summary>
    ''' The known plate as text, in typing order: H, B, b, b1, t, A, y, I, Ze1, Ze2. Index i fills
    ''' txtDatf i on frmDeck, frmDeck0 and frmDeck2 alike. The registration test also turns these
    ''' strings into Singles with Val and compares them with the Singles stored in sc_usr.
    ''' </summary>
    Private Shared ReadOnly Plate() As String = {"75", "200", "100", "150", "1.2", "18", "3.75", "150", "35", "30"}

    ''' <summary>
    ''' xUnit builds a new instance of the class for every test, so SFamily.Start runs through OnUi
    ''' before each one. get_deck_list follows it before any deck form is created, so lvDeckList is
    ''' filled from sc_usr as it is at that moment.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
        get_deck_list()
    End Sub

    ''' <summary>
    ''' Every file the tests write (saved cases, PDF, XML, zip) goes under SFamily.Work, so they all
    ''' share one folder.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>
    ''' Find with True also searches nested containers, so a test reaches a control by name on any
    ''' of the deck forms without a typed field. A name with no match leaves Find's array empty, and
    ''' indexing it with (0) throws.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' Reads result label lblResf i and trims it, so padding around a value does not matter. Inner
    ''' spaces must still match exactly, as in "1/ 1801".
    ''' </summary>
    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>frmDeck2's answer: the plate typed in, added, and OK.</summary>
    Private Shared ReadOnly Register As Action(Of Form) =
        Sub(f)
            ' All ten boxes are filled before LinkAdd. The refusal test shows LinkAdd adds nothing
            ' to lstDeck when even one value is blank. Only after the add does btnOK register the
            ' plate.
            For i As Integer = 0 To 9
                Box(f, "txtDatf" & i).Text = Plate(i)
            Next
            ClickLink(CType(Box(f, "LinkAdd"), LinkLabel))
            CType(Box(f, "btnOK"), Button).PerformClick()
        End Sub

    Private Shared Sub Enter(frm As Form, title As String)
        ' Index 2 is the 構造スラブ the expected results assume. SlabTypeRulesAndMissingInput shows
        ' index 1 as 複合スラブ and index 0 as 合成スラブ, each with inputs of its own.
        CType(Box(frm, "cboDati0"), ComboBox).SelectedIndex = 2
        ' Index 0 goes with the simple-span results: lblResf2 (the negative moment) stays blank in
        ' the registered-plate test.
        CType(Box(frm, "cboDati1"), ComboBox).SelectedIndex = 0
        For i As Integer = 0 To 9
            Box(frm, "txtDatf" & i).Text = Plate(i)
        Next
        ' Fills txtDatf10 to txtDatf15 in this order. txtDatf11 gets span 2 m, txtDatf12 仕上 1.0,
        ' txtDatf13 常時 2.9 and txtDatf14 施工時 1.5; txtDatf10 and txtDatf15 stay blank. 構造スラブ
        ' accepts those blanks, but 合成スラブ stops on them for lack of a concrete thickness.
        Dim v() As String = {"", "2", "1", "2.9", "1.5", ""}
        For i As Integer = 0 To 5
            Box(frm, "txtDatf" & (10 + i)).Text = v(i)
        Next
        ' The main form takes the title in txtTitle. The update form frmDeck0, which browses the
        ' written cases, shows it in cboTitle instead.
        Box(frm, If(TypeOf frm Is frmDeck, "txtTitle", "cboTitle")).Text = title
    End Sub

    ''' <summary>A shown frmDeck with n confirmed cases titled J1..Jn (span L 1 + k m).</summary>
    Private Shared Function WithCases(n As Integer) As frmDeck
        Dim frm As New frmDeck
        frm.Show()
        ' Deleting FilWrk first drops cases left by an earlier test, so counter counts only this
        ' test's cases. File.Delete does nothing when the file is absent.
        IO.File.Delete(FilWrk)
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, "J" & i)
            ' Overrides Enter's span after the fact, so case k gets L = 1 + k m. With three cases,
            ' J1, J2 and J3 hold 2, 3 and 4, the values the copy and browse assertions read back.
            frm.txtDatf11.Text = CStr(1 + i)
            ' Writing confirms the case and clears the inputs, as WriteCopySortDeleteAndToolbars
            ' asserts. That is why Enter runs again on every pass.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmDeck0
        ' Earlier menu clicks can leave several frmDeck0 windows open. The last one in OpenForms
        ' is taken as the one just opened, and it is made active before the test drives it.
        Dim u = Application.OpenForms.OfType(Of frmDeck0)().Last()
        Active(u)
        Return u
    End Function

    <Fact>
    Public Sub RegisteredPlateIsListedSelectedAndChecked()
        OnUi(Sub()
                 Using frm As New frmDeck
                     frm.Show()
                     Active(frm)
                     ' The list starts empty in this test; after registering through frmDeck2 it
                     ' must hold exactly one row.
                     Assert.Equal(0, frm.lvDeckList.Items.Count)
                     ' Register answers the frmDeck2 window that LinkRegist opens modally.
                     ' Disposing the answers ends the modal handling before sc_usr is read.
                     Using answers As New ModalAnswers(Register)
                         ClickLink(frm.LinkRegist)
                     End Using
                     ' the block at 1701: ten Singles of the plate, the other nine records zero
                     Using r As New BinaryReader(File.OpenRead(sc_usr))
                         ' Position 1700 is the zero-based form of the byte the comment numbers
                         ' 1701. The 100 Singles read span 400 bytes: ten records of ten values
                         ' each.
                         r.BaseStream.Position = 1700
                         Dim v = Enumerable.Range(0, 100).Select(Function(x) r.ReadSingle()).ToArray()
                         ' CSng(Val(...)) turns each plate string into the same Single the program
                         ' stores, so the exact array comparison holds; "1.2" gives the same
                         ' Single on both sides.
                         Assert.Equal(Plate.Select(Function(x) CSng(Val(x))).ToArray(), v.Take(10).ToArray())
                         Assert.True(v.Skip(10).All(Function(x) x = 0))
                     End Using
                     ' The shared deck_count must agree with the one record found in the file.
                     Assert.Equal(1, deck_count)
                     Dim row = frm.lvDeckList.Items(0)
                     ' H, B, b1, b, t
                     Assert.Equal({"75", "200", "150", "100", "1.2"}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text).ToArray())
                     row.Selected = True
                     ' LinkSelect copies the selected row's plate into the input boxes. y and Ze2
                     ' are spot-checked there as Plate(6) and Plate(9).
                     ClickLink(frm.LinkSelect)
                     Assert.Equal("3.75", frm.txtDatf6.Text)
                     Assert.Equal("30", frm.txtDatf9.Text)
                     ' Enter overwrites the ten plate boxes with the same values and fills in the
                     ' loads, so btnCalc runs on exactly the known plate.
                     Enter(frm, "D1")
                     frm.btnCalc.PerformClick()
                     ' dead 0.0077·18 = 0.1386; 施工時 w 1.6386: M = w·2²/8 = 0.8193 kN·m,
                     ' 100·0.8193/35 = 2.341 over 1.5·13.5: 0.12
                     Assert.Equal("0.12", Res(frm, 0))
                     ' 常時 w 4.0386: M 2.0193, 100·2.0193/35/13.5 = 0.43; a simple span has no M-
                     Assert.Equal("0.43", Res(frm, 1))
                     Assert.Equal("", Res(frm, 2))
                     ' δ = 5·w·L⁴/(384·E·I) = 5·1.6386e-5·200⁴/(384·20.5·150) = 0.111 cm: 1.1 mm, 200/0.111 = 1/1801
                     Assert.Equal("1.1", Res(frm, 3))
                     Assert.Equal("1/ 1801", Res(frm, 5))
                     ' 常時 0.2736 cm: 2.7 mm, 1/730
                     Assert.Equal("2.7", Res(frm, 4))
                     Assert.Equal("1/ 730", Res(frm, 6))
                     Assert.Equal("", Res(frm, 7))                ' t/lx for composite slabs only
                     ' 0.43 is below 1, and the label keeps the default black.
                     Assert.Equal(Color.Black, frm.lblResf1.ForeColor)
                     ' the update window lists the same plate
                     frm.mnuWrite.PerformClick()
                     ' The case is written first so the update window has a case to open. Its
                     ' list's SubItems(2) is the b1 column, which holds 150.
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("150", Update0().lvDeckList.Items(0).SubItems(2).Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub RegisterRefusesAMissingValueAndCancelWritesNothing()
        OnUi(Sub()
                 ' A snapshot taken before the form opens. The byte-for-byte comparison after the
                 ' Using shows that a cancelled registration wrote nothing to sc_usr.
                 Dim before = File.ReadAllBytes(sc_usr)
                 Using frm As New frmDeck
                     frm.Show()
                     Active(frm)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' Only nine values are typed; txtDatf9 (Ze2) is left
                                                           ' blank. LinkAdd then adds nothing, and the refusal
                                                           ' message it raises is answered by the trailing
                                                           ' ModalAnswers.Ok. DialogResult Cancel then closes
                                                           ' frmDeck2 without registering.
                                                           For i As Integer = 0 To 8
                                                               Box(f, "txtDatf" & i).Text = Plate(i)
                                                           Next
                                                           ClickLink(CType(Box(f, "LinkAdd"), LinkLabel))
                                                           Assert.Equal(0, CType(Box(f, "lstDeck"), ListBox).Items.Count)
                                                           f.DialogResult = DialogResult.Cancel
                                                       End Sub, ModalAnswers.Ok)
                         ClickLink(frm.LinkRegist)
                         ' Texts(1) is the second window answered: the refusal raised inside
                         ' frmDeck2 after the dialog itself.
                         Assert.Contains("値を省略することは出来ません", answers.Texts(1))
                     End Using
                 End Using
                 Assert.Equal(before, File.ReadAllBytes(sc_usr))
             End Sub)
    End Sub

    <Fact>
    Public Sub SlabTypeRulesAndMissingInput()
        OnUi(Sub()
                 Using frm As New frmDeck
                     frm.Show()
                     Enter(frm, "D1")
                     ' With 構造スラブ selected by Enter, the bar combo is disabled.
                     Assert.False(frm.cboBar.Enabled)
                     frm.cboDati0.SelectedIndex = 1                 ' 複合スラブ: the bar inputs
                     Assert.True(frm.cboBar.Enabled)
                     Assert.True(frm.txtDatf15.Enabled)
                     ' Switching to 合成スラブ keeps Enter's inputs. Their blank concrete value stops
                     ' mnuCalc with a single message and leaves lblResf0 empty.
                     frm.cboDati0.SelectedIndex = 0                 ' 合成スラブ needs the concrete
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuCalc.PerformClick()
                         Assert.Contains("コンクリート厚", answers.Texts.Single())
                     End Using
                     Assert.Equal("", Res(frm, 0))
                     ' Blanking the span and going back to 構造スラブ isolates the span check, so the
                     ' only message names スパン長.
                     frm.txtDatf11.Text = ""
                     frm.cboDati0.SelectedIndex = 2
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuCalc.PerformClick()
                         Assert.Contains("スパン長", answers.Texts.Single())
                     End Using
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveOpenAndTheUpdateWindow()
        OnUi(Sub()
                 Dim file = TempFile("decks.S09")
                 Using frm As New frmDeck
                     frm.Show()
                     Active(frm)
                     Enter(frm, "D1")
                     ' D1 is written from the menu and D2 from ToolBar2 button 0 (確定), so both
                     ' routes are covered and counter reaches 2.
                     frm.mnuWrite.PerformClick()
                     Enter(frm, "D2")
                     frm.txtDatf11.Text = "2.5"
                     PressTool(frm.ToolBar2, 0)
                     Assert.Equal(2, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' ModalAnswers.FileName answers the Save As dialog with the temp path.
                         frm.mnuName.PerformClick()
                     End Using
                     ' count, id, flag, then 227-byte records: title 51, datf 18 Singles, resf 23 Singles, dati 6 Shorts
                     Dim b = IO.File.ReadAllBytes(file)
                     ' 5 + 2·227 = 459 bytes, where 227 = 51 + 18·4 + 23·4 + 6·2. The old-format
                     ' test reads the id as an Int16 at offset 2, which leaves the count in bytes
                     ' 0 and 1 and the flag in byte 4.
                     Assert.Equal(5 + 2 * 227, b.Length)
                     ' The first record's title starts right after the 5-byte header.
                     Assert.Equal("D1", Text.Encoding.ASCII.GetString(b, 5, 2))
                     ' The offset is 5 + 51 + 52 = 108. The stored 2.0 matches D1's span, typed in
                     ' txtDatf11, not txtDatf13's 2.9. So a record's Single index is not the text
                     ' box number.
                     Assert.Equal(2.0F, BitConverter.ToSingle(b, 5 + 51 + 4 * 13))   ' datf(13), L
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes confirms starting anew. counter drops to 0, so the reload is
                         ' measured from an empty set.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' ToolBar1 button 0 opens the file named by the FileName answer.
                         PressTool(frm.ToolBar1, 0)
                     End Using
                     Assert.Equal(2, counter)
                     ' After loading, the update window stands on the last case, D2, with its 2.5
                     ' m span.
                     Dim u = Update0()
                     Assert.Equal("D2", u.cboTitle.Text)
                     Assert.Equal("2.5", u.txtDatf11.Text)
                     PressTool(u.ToolBar2, 1)                         ' before
                     Assert.Equal("D1", u.cboTitle.Text)
                     ' D1 carries the known inputs, so it shows the same 0.43 as the
                     ' registered-plate test.
                     Assert.Equal("0.43", Res(u, 1))
                     ' Raising 常時 from 2.9 to 4.9 adds 2.0 to the 4.0386 load.
                     u.txtDatf13.Text = "4.9"
                     u.btnCalc.PerformClick()
                     ' w 6.0386: M 3.0193, 100·3.0193/35/13.5 = 0.64
                     Assert.Equal("0.64", Res(u, 1))
                     u.mnuClose.PerformClick()
                     ' mnuClose leaves the update window hidden rather than merely inactive.
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfXmlPrintAndTheSketch()
        OnUi(Sub()
                 Dim pdf = TempFile("decks.pdf"), xml = TempFile("decks.xml")
                 Using frm As New frmDeck
                     frm.Show()
                     Active(frm)
                     Enter(frm, "P1")
                     ' The answer closes the sketch window LinkShape opens. Assert.Single shows
                     ' the link raised exactly one window.
                     Using answers As New ModalAnswers(Sub(f) f.Close())
                         ClickLink(frm.LinkShape)
                         Assert.Single(answers.Texts)
                     End Using
                     frm.mnuWrite.PerformClick()
                     ' The first answer names the PDF file; the prompt that follows it gets No.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                     End Using
                     ' PdfText pulls the text out of the PDF so the report heading can be found.
                     Assert.Contains("デッキ床の設計", PdfText(pdf))
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           ' frmExpXml takes the target path in its own text
                                                           ' box, not through a file dialog.
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Assert.Contains("P1", IO.File.ReadAllText(xml))
                     ' Yes answers the first prompt, then the file dialog gets the XML path.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     ' counter is 1 rather than 2, so the import did not add P1 again on top of
                     ' the written P1.
                     Assert.Equal(1, counter)
                     ' txtDatf7 is I, Plate(7) = 150, read back through the XML round trip.
                     Assert.Equal("150", Update0().txtDatf7.Text)
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' PreviewPrintController renders pages to images, so printing needs no
                     ' printer while the PrintPage handler still counts every page.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                 End Using
             End Sub)
    End Sub
    ' ---- cases, files, print, help and end --------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     Assert.Equal(3, counter)
                     ' Writing J3 cleared the title.
                     Assert.Equal("", frm.txtTitle.Text)
                     Assert.Equal("", frm.txtDatf11.Text)                ' the inputs are cleared
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("J3", frm.txtTitle.Text)
                     ' J3's span, 1 + 3 = 4, comes back with the copy.
                     Assert.Equal("4", frm.txtDatf11.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' frmTitle lists the cases in order, so index 0
                                                           ' picks J1 for mnuCopy2.
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("J1", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           ' Index 2 is J3; moving it up gives the order J1,
                                                           ' J3, J2.
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     ' mnuCopy1 now yields J2, the case that became last, which shows the new
                     ' order was stored.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("J2", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           ' btnOK is posted with BeginInvoke, so it runs from
                                                           ' frmDelete's own modal loop after this answer
                                                           ' returns. The trailing Yes then answers the
                                                           ' confirmation it raises.
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     ' J1 was checked and deleted, leaving two cases; the count label agrees.
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "J4")
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     ' Enter fills the cleared main form, so the toolbar 確定 adds J4 as the third
                     ' case.
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     Assert.True(Update0().Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowBrowsesEditsAndErases()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' The update window opens on the last case and shows position / total.
                     Assert.Equal("J3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     u.mnuBefore.PerformClick()
                     Assert.Equal("J2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("J1", u.cboTitle.Text)
                     ' J1's span is 1 + 1 = 2.
                     Assert.Equal("2", u.txtDatf11.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("J2", u.cboTitle.Text)
                     u.mnuNext.PerformClick()
                     ' Setting SelectedIndex jumps from J3 straight to J1.
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("J1", u.cboTitle.Text)
                     ' an edit is kept: 積載 4.9 kN/m² gives 0.64 (see SaveOpenAndTheUpdateWindow)
                     u.txtDatf13.Text = "4.9"
                     u.btnCalc.PerformClick()
                     Assert.Equal("0.64", Res(u, 1))
                     ' After renaming, mnuReturn brings the title back to J1 while the 4.9 edit
                     ' survives, as the next two asserts require.
                     u.cboTitle.Text = "edited"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("J1", u.cboTitle.Text)
                     Assert.Equal("4.9", u.txtDatf13.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes confirms erasing J1. The window moves on to J2, now case 1 of 2.
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("J2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 0)                ' add: back to the main form
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected on Control, so reflection invokes it
                         ' directly. A delta of 120 is one wheel notch. Assert.Single checks that
                         ' the wheel over the title combo raises exactly one message.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ' Erasing the only case, then writing a new one: the update window opens on the new case.
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Erasing the only case leaves counter at 0.
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     Enter(frm, "J9")
                     frm.txtDatf11.Text = "5"
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     ' The update window must open on J9 with its 5 m span, not on the erased
                     ' case.
                     Assert.Equal("J9", Update0().cboTitle.Text)
                     Assert.Equal("5", Update0().txtDatf11.Text)
                 End Using
             End Sub)
    End Sub

    ' A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' Two programmatic picks, 0 then 2, without dropping the list, as arrow keys
                     ' would make them. The shown text must end on J3, the case picked last.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("J3", u.cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' A file that breaks inside its second Record imports nothing: the two cases stay.
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmExpXml).txtXmlPath.Text = xml
                                                           CType(f, frmExpXml).BtnOK.PerformClick()
                                                       End Sub)
                         ' The file is exported from two good cases first, so only the damage
                         ' BreakAfterRecords adds separates it from a valid import.
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         ' Yes and the file name are answered first; the last message reports that
                         ' no readable data was found.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' Both cases remain, and J2 is still the last one.
                     Assert.Equal(2, counter)
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("J2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatIsTheConvertersLayoutAndOpens()
        OnUi(Sub()
                 Dim file = TempFile("old.S09")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' mnuNameOld writes the older format. Its size equals the current one, 5
                         ' + 2·227.
                         frm.mnuNameOld.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     Assert.Equal(5 + 2 * 227, b.Length)
                     Assert.Equal(2610S, BitConverter.ToInt16(b, 2))         ' the steel converter's id
                     ' counter is reset by hand so that the open is shown to set it again.
                     counter = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuOpen.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("J2", Update0().cboTitle.Text)
                     ' Deleting the file and then overwrite-saving checks that the opened path is
                     ' kept as the current file.
                     IO.File.Delete(file)
                     PressTool(frm.ToolBar1, 1)              ' 上書き保存
                     Assert.True(IO.File.Exists(file))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("decks.zip")
                 ' A leftover archive from an earlier run is removed, so the save starts with none
                 ' at that path.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           ' frmWriteZip takes the base name of the entry,
                                                           ' which becomes decks.S09 inside the archive.
                                                           CType(f, frmWriteZip).TextBox1.Text = "decks"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' Zip headers hold entry names without compression, so an ASCII search of the
                     ' raw bytes finds decks.S09.
                     Assert.Contains("decks.S09", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' frmReadZip's OK accepts what the chosen archive holds, bringing back both
                     ' cases.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("J2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintAndStyle()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         ' ToolBar1 button 3 previews. The recorded text is exactly 印刷プレビュー: with
                         ' nothing after the colon.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' The first case is unchecked before the data print
                                                           ' is previewed.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Previewed)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' After the data print, onoff(1) is 0 and onoff(2) is 1.
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' mnuPrnset raises exactly one window, answered Ok.
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    ' A data print whose selection fills its page exactly, with the case after it left out: one page
    ' (the break is tested against the last selected case, not counter), no blank page after it.
    <Fact>
    Public Sub DataPrintOfAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 Dim perPage As Integer
                 Using frm = WithCases(1)
                     ' A one-case print runs only to set pr_xn and pr_yn, whose product is taken
                     ' as the cases that fit on a page.
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     perPage = pr_xn * pr_yn
                 End Using
                 ' One case more than a page. If perPage were 4, there would be five cases, and
                 ' index 4 (J5) is unchecked. The four selected cases fill the page exactly, and
                 ' the print must stop there.
                 Using frm = WithCases(perPage + 1)
                     Dim pages As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(perPage, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     Assert.Equal(1, pages)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub TrialRefusesPrintAndPdf()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     Try
                         ' bTrial is shared, so Finally resets it even when an assertion fails,
                         ' keeping later tests out of trial mode.
                         bTrial = True
                         ' Two Oks: one refusal for print and one for PDF, each mentioning 体験版.
                         Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.Ok)
                             frm.mnuPrint.PerformClick()
                             frm.mnuPdf.PerformClick()
                             Assert.Equal(2, answers.Texts.Count)
                             Assert.All(answers.Texts, Sub(t) Assert.Contains("体験版", t))
                         End Using
                     Finally
                         bTrial = False
                     End Try
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpWithoutItsFileAndEndAsks()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     frm.mnuContents.PerformClick()          ' no help file here: nothing opens
                     frm.mnuSearch.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Cancel on the unsaved-data question keeps the form open.
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub

    ' 終了 with an unsaved case, answered "save first" (No), then the Save As dialog cancelled:
    ' nothing is saved, so the window stays open with its case.
    <Fact>
    Public Sub EndWhoseSaveAsIsCancelledStaysOpen()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' Clearing cur_name and cur_path leaves no current file, so saving has to go
                     ' through Save As.
                     cur_name = "" : cur_path = ""
                     Using answers As New ModalAnswers(ModalAnswers.No, ModalAnswers.Cancel)
                         ' No takes the save-first route; Cancel then closes the Save As dialog
                         ' without saving.
                         frm.mnuEnd.PerformClick()
                         Assert.Equal(2, answers.Texts.Count)
                     End Using
                     Assert.False(frm.IsDisposed)
                     Assert.True(frm.Visible)
                     ' Nothing was saved or dropped, so the written case is still counted.
                     Assert.Equal(1, counter)
                     t_count = 0
                 End Using
             End Sub)
    End Sub
End Class
