''' <summary>
''' 根巻き柱脚の設計 (S13): each job through frmBase_n / frmBase_n0. The known base: steel 300×300,
''' plate 400×400, four M22 bolts (F 235), pedestal 700×700, H 1000, dt 60, Fc 21; main bars D22
''' SD345 (count 0: chosen), hoops D13 @100 SD295; NL 500 kN, M 200 kN·m, Q 100 kN, L from M/Q.
''' SI units: t = 10 kN, F 235 is 2.35 t/cm², Fc 21 is 210.
''' </summary>
Public Class BaseNTests
    ''' <summary>
    ''' xUnit creates a new instance for every test, so SFamily.Start runs through OnUi before each
    ''' one.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' Saved, exported and zipped files all go under SFamily.Work.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>
    ''' With True, Find also searches nested containers. A name with no match leaves the array
    ''' empty, and indexing it throws.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' Trims the label, so inner text such as "&lt; 1161" must match exactly, spaces included.
    ''' </summary>
    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    Private Shared Sub Enter(frm As Form, title As String, Optional nl As String = "500", Optional ne As String = "")
        ' Keys are control names: column 300×300, plate 400×400, four 22 mm bolts, pedestal
        ' 700×700, H 1000, then NL nl, NE ne, M 200 and Q 100. txtDati5 is blank, so the
        ' calculation chooses the bar count and writes it back; txtDatf5 stays blank as well.
        Dim v As New Dictionary(Of String, String) From {
            {"txtDati0", "300"}, {"txtDati12", "300"}, {"txtDati2", "400"}, {"txtDati13", "400"}, {"txtDati14", "4"},
            {"txtDati4", "22"}, {"txtDatf0", "700"}, {"txtDatf11", "700"}, {"txtDatf1", "1000"}, {"txtDati5", ""},
            {"txtDatf2", nl}, {"txtDatf10", ne}, {"txtDatf3", "200"}, {"txtDatf4", "100"}, {"txtDatf5", ""}}
        For Each kv In v
            Box(frm, kv.Key).Text = kv.Value
        Next
        ' Only the hoop combos are set; the main-bar combos keep the defaults
        ' KnownBaseWithTheBarCountChosen checks.
        CType(Box(frm, "cboDati8"), ComboBox).SelectedIndex = 1       ' D13
        CType(Box(frm, "cboDati10"), ComboBox).SelectedIndex = 0      ' SD295
        ' frmBase_n takes the title in txtTitle; frmBase_n0 shows it in cboTitle.
        Box(frm, If(TypeOf frm Is frmBase_n, "txtTitle", "cboTitle")).Text = title
    End Sub

    ''' <summary>A shown frmBase_n with n confirmed cases titled J1..Jn (NL 400 + 100·k kN).</summary>
    Private Shared Function WithCases(n As Integer) As frmBase_n
        Dim frm As New frmBase_n
        frm.Show()
        ' Dropping FilWrk first discards cases from earlier tests; File.Delete ignores a missing
        ' file.
        IO.File.Delete(FilWrk)
        Active(frm)
        For i As Integer = 1 To n
            ' NL is 400 + 100·k, so J1, J2 and J3 carry 500, 600 and 700, the values the copy and
            ' browse tests read back.
            Enter(frm, "J" & i, CStr(400 + 100 * i))
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmBase_n0
        ' Earlier clicks can leave several frmBase_n0 windows open; the last one in OpenForms is
        ' taken and made active.
        Dim u = Application.OpenForms.OfType(Of frmBase_n0)().Last()
        Active(u)
        Return u
    End Function

    <Fact>
    Public Sub KnownBaseWithTheBarCountChosen()
        OnUi(Sub()
                 Using frm As New frmBase_n
                     frm.Show()
                     ' base_n_init's defaults on the screen
                     Assert.Equal("60", frm.txtDatf8.Text)
                     Assert.Equal("100", frm.txtDati6.Text)
                     Assert.Equal("D22", frm.cboDati7.Text)
                     Assert.Equal("SD345", frm.cboDati9.Text)
                     Assert.Equal("21", frm.txtDatf9.Text)
                     Enter(frm, "B1")
                     frm.btnCalc.PerformClick()
                     ' σc = 1000·50/(40·40) = 31.25 over 2/3·210 = 140: 0.22; no tension
                     Assert.Equal("0.22", Res(frm, 0))
                     Assert.Equal("", Res(frm, 1))
                     ' L = 100·20/10 = 200 cm, l = (70 − 6)·7/8 = 56: at = 100·20/(3.45·56) = 10.35 cm²;
                     ' 10.35/3.87 gives 2, so 3-D22 = 11.61 cm²
                     Assert.Equal("1035", Res(frm, 2))
                     Assert.Equal("< 1161", Res(frm, 3))
                     ' The chosen count is written back into the blank txtDati5.
                     Assert.Equal("3", frm.txtDati5.Text)
                     ' Qa = (70 − 30)·56·1.5·7/1000 + 40·56·2950·(2·1.27/(40·10))/2/1000 = 23.52 + 20.98 t = 445 kN;
                     ' rL = 100 − (Int(3·2.2 + 6) + 1) = 87: rQ = 10·200/87 = 22.99 t = 230 kN
                     Assert.Equal("445", Res(frm, 4))
                     Assert.Equal("> 230", Res(frm, 5))
                     ' plate: (200 − 87)·10/87 = 12.99 t = 130 kN against friction 0.4·50 = 20 t
                     Assert.Equal("130", Res(frm, 6))
                     Assert.Equal("< 200", Res(frm, 7))
                     ' The required area is below the provided one, and the label keeps black.
                     Assert.Equal(Color.Black, frm.lblResf3.ForeColor)
                 End Using
             End Sub)
    End Sub

    ''' <summary>N = 100 − 300 kN: −20 t on four M22 (3.801 cm² each): σt = 1000·20/15.205 = 1315
    ''' over 1000·0.75·2.35 = 1762.5: 0.75. The pedestal's shear under the plate: 0.004·(70 − 40)·56·10.5
    ''' = 70.56 t; friction needs compression, so it gives none.</summary>
    <Theory>
    <InlineData(False, "")>
    <InlineData(True, "< 706")>
    Public Sub TensionAndThePlateShearMethods(pedestal As Boolean, capacity As String)
        OnUi(Sub()
                 Using frm As New frmBase_n
                     frm.Show()
                     ' NL 100 with NE −300 gives 20 t of tension, so the compression ratio
                     ' lblResf0 stays blank.
                     Enter(frm, "T1", "100", "-300")
                     ' Both radio buttons are set explicitly, so each row runs one shear method
                     ' whatever the form's default is.
                     frm.radShear1.Checked = pedestal
                     frm.radShear0.Checked = Not pedestal
                     frm.btnCalc.PerformClick()
                     Assert.Equal("", Res(frm, 0))
                     Assert.Equal("0.75", Res(frm, 1))
                     ' With pedestal shear, 70.56 t shows as "< 706" kN. By friction the label
                     ' stays blank, because tension leaves no friction.
                     Assert.Equal(capacity, Res(frm, 7))
                 End Using
             End Sub)
    End Sub

    <Theory>
    <InlineData("txtDatf1", "", "柱の高さ")>
    <InlineData("txtDatf0", "350", "根巻き柱形状に誤りがあります")>
    <InlineData("txtDati13", "720", "根巻き柱形状に誤りがあります")>             ' plate D 720 over pedestal D 700
    <InlineData("txtDatf1", "130", "根巻き柱の有効な高さが確保出来ません")>       ' rL = 13 − (Int(12.6) + 1) = 0
    <InlineData("txtDati14", "", "アンカーボルトの本数または径に誤りがあります")>
    Public Sub MissingOrWrongInputIsNamed(name As String, value As String, message As String)
        OnUi(Sub()
                 Using frm As New frmBase_n
                     frm.Show()
                     Enter(frm, "E1")
                     ' Each row overwrites one box after Enter, so only that input is wrong. For
                     ' instance, a 350 pedestal is narrower than the 400 plate.
                     Box(frm, name).Text = value
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuCalc.PerformClick()
                         ' A single message names the fault, and lblResf0 stays blank because the
                         ' calculation stops.
                         Assert.Contains(message, answers.Texts.Single())
                     End Using
                     Assert.Equal("", Res(frm, 0))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveOpenAndTheUpdateWindow()
        OnUi(Sub()
                 Dim file = TempFile("bases.S13")
                 Using frm As New frmBase_n
                     frm.Show()
                     Active(frm)
                     Enter(frm, "B1")
                     ' B1 is written from the menu and B2, the tension case, from toolbar 確定, so
                     ' counter reaches 2.
                     frm.mnuWrite.PerformClick()
                     Enter(frm, "B2", "100", "-300")
                     PressTool(frm.ToolBar2, 0)
                     Assert.Equal(2, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     ' count, id, flag, then 233-byte records: title 51, datf(0-14), dati(0-15) Short, resf(0-21), a 0 Short
                     Dim b = IO.File.ReadAllBytes(file)
                     ' 233 = 51 + 15·4 + 16·2 + 22·4 + 2, so two records give 471 bytes.
                     Assert.Equal(5 + 2 * 233, b.Length)
                     ' Offset 56 is the first Single: the 700 pedestal typed in txtDatf0.
                     Assert.Equal(700.0F, BitConverter.ToSingle(b, 5 + 51))              ' datf(0)
                     ' Offset 5 + 51 + 60 + 10 = 126. dati(5) holds the chosen 3 even though the
                     ' box was blank when the case was entered.
                     Assert.Equal(3S, BitConverter.ToInt16(b, 5 + 51 + 60 + 2 * 5))       ' dati(5), as chosen
                     ' Offset 192: resf(11) is M/Q = 200 kN·m / 100 kN = 2 m, stored as 200 cm.
                     Assert.Equal(200.0F, BitConverter.ToSingle(b, 5 + 51 + 60 + 32 + 4 * 11))   ' resf(11), L in cm
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' Yes confirms starting anew, so the reload below starts from zero cases.
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         PressTool(frm.ToolBar1, 0)
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     ' Loading opens the last case, B2, which shows the tension ratio 0.75.
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("0.75", Res(u, 1))
                     PressTool(u.ToolBar2, 1)                                 ' before
                     Assert.Equal("B1", u.cboTitle.Text)
                     ' B1 kept the computed bar count and the D13 hoops through the save and load.
                     Assert.Equal("3", u.txtDati5.Text)
                     Assert.Equal("D13", u.cboDati8.Text)
                     u.txtDatf4.Text = "150"
                     u.btnCalc.PerformClick()
                     ' Q 150 kN: L = M/Q = 133.3 cm, rQ = 15·133.3/87 = 22.99 t: 230 again
                     Assert.Equal("> 230", Res(u, 5))
                     u.mnuNext.PerformClick()
                     ' mnuNext goes forward again to B2, the last case.
                     Assert.Equal("B2", u.cboTitle.Text)
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfXmlAndPrint()
        OnUi(Sub()
                 Dim pdf = TempFile("bases.pdf"), xml = TempFile("bases.xml")
                 Using frm As New frmBase_n
                     frm.Show()
                     Active(frm)
                     Enter(frm, "P1")
                     frm.mnuWrite.PerformClick()
                     ' The first answer names the PDF file; the prompt that follows it gets No.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                     End Using
                     Assert.Contains("根巻き柱脚の設計", PdfText(pdf))
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     ' The export carries the bar text 3-D22 that the calculation produced.
                     Assert.Contains("3-D22", IO.File.ReadAllText(xml))
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     ' counter stays 1, so the import did not add P1 again on top of the written
                     ' case.
                     Assert.Equal(1, counter)
                     Assert.Equal("700", Update0().txtDatf11.Text)
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' PreviewPrintController renders to images, so no printer is needed while
                     ' PrintPage still counts the pages.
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
                     Assert.Equal("", frm.txtTitle.Text)
                     ' Writing J3 cleared the title as well.
                     Assert.Equal("", frm.txtDatf2.Text)                 ' the loads are cleared
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("J3", frm.txtTitle.Text)
                     ' The copy brings back J3's NL of 700.
                     Assert.Equal("700", frm.txtDatf2.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' Index 0 picks J1 for mnuCopy2.
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("J1", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           ' Index 2 is J3; moving it up gives J1, J3, J2.
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     ' mnuCopy1 now yields J2, the case that became last, which shows the sort was
                     ' stored.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("J2", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           ' BeginInvoke posts btnOK to run inside frmDelete's
                                                           ' own modal loop after this answer returns. The
                                                           ' trailing Yes answers the confirmation.
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     ' J1 is deleted, leaving two cases.
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "J4")
                     PressTool(frm.ToolBar2, 0)              ' 確定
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
                     ' The window opens on the last case and shows position / total.
                     Assert.Equal("J3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     u.mnuBefore.PerformClick()
                     Assert.Equal("J2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("J1", u.cboTitle.Text)
                     ' J1's NL is 400 + 100·1 = 500.
                     Assert.Equal("500", u.txtDatf2.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("J2", u.cboTitle.Text)
                     u.mnuNext.PerformClick()
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("J1", u.cboTitle.Text)
                     ' an edit is kept: M 300 kN·m at Q 100 kN needs at = 100·30/(3.45·56) = 15.53 cm²
                     u.txtDatf3.Text = "300"
                     u.btnCalc.PerformClick()
                     Assert.Equal("1553", Res(u, 2))
                     ' After renaming, mnuReturn restores the J1 title while the M of 300
                     ' survives.
                     u.cboTitle.Text = "edited"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("J1", u.cboTitle.Text)
                     Assert.Equal("300", u.txtDatf3.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Erasing J1 leaves J2 as case 1 of 2.
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("J2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 0)                ' add: back to the main form
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected, so reflection calls it. A delta of 120 is
                         ' one notch. Exactly one message must follow.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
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
                     Enter(frm, "J9", "900")
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     ' The window must open on J9 with NL 900, not on the erased case.
                     Assert.Equal("J9", Update0().cboTitle.Text)
                     Assert.Equal("900", Update0().txtDatf2.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatIsTheConvertersLayoutAndOpens()
        OnUi(Sub()
                 Dim file = TempFile("old.S13")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuNameOld.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     ' The older format has the same size, 5 + 2·233.
                     Assert.Equal(5 + 2 * 233, b.Length)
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
                 Dim zip = TempFile("bases.zip")
                 ' A leftover archive is removed first.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           ' The base name typed here becomes bases.S13 inside
                                                           ' the archive.
                                                           CType(f, frmWriteZip).TextBox1.Text = "bases"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' Entry names in zip headers are not compressed, so an ASCII search of the
                     ' raw bytes finds them.
                     Assert.Contains("bases.S13", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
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
                                                           ' preview.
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
                         ' mnuPrnset raises exactly one window.
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub TrialRefusesPrintAndPdf()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     Try
                         ' bTrial is shared, so Finally resets it even when an assertion fails.
                         bTrial = True
                         ' Two Oks: one refusal each for print and PDF, both mentioning 体験版.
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

    ' A data print whose selection fills its page exactly, with the case after it left out: one page
    ' (base_n_180 breaks at the last selected case, not at counter), no blank page after it.
    <Fact>
    Public Sub DataPrintOfAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 Dim perPage As Integer
                 Using frm = WithCases(1)
                     ' A one-case print runs only to set pr_xn and pr_yn, taken together as the
                     ' cases per page.
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     perPage = pr_xn * pr_yn
                 End Using
                 ' One case more than a page. If perPage were 4, five cases are written and index
                 ' 4 (J5) is unchecked. The four selected cases fill the page, and exactly one
                 ' page must be printed.
                 Using frm = WithCases(perPage + 1)
                     Dim pages As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(perPage, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         ' Gui.Active is the same activation helper, named with its module.
                         Gui.Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     Assert.Equal(1, pages)
                 End Using
             End Sub)
    End Sub
End Class
