''' <summary>
''' 046 梁筋の付着の検定: each job of frmBeamF and frmBeamF0 through the program's own forms, behind
''' the start check. A known beam: B 400, D 700, clear span 6 m, D22 top bars 4 + 2 at the ends and
''' 2 at the middle, bottom 3 and 4, stirrups 2-D10 @100, Fc 21, both checks.
''' </summary>
Public Class BeamFTests
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Sets every field the known beam needs, both checks included. A call after a write, or after
    ''' a test changed a field, therefore restores the same entry.
    ''' </summary>
    Private Shared Sub Enter(frm As frmBeamF, title As String)
        frm.chkMethod0.Checked = True
        frm.chkMethod1.Checked = True
        frm.txtDatf0.Text = "400" : frm.txtDatf1.Text = "700" : frm.txtDatf5.Text = "6"
        ' Counts are set through Value, and the stirrups go in as 2 at pitch 100 in both
        ' txtDati4/5 and txtDati10/11. CheckNeedsAMethodAndTheStirrups sets txtDati4 to 1 to raise
        ' the stirrup error.
        frm.txtDati0.Value = 4 : frm.txtDati1.Value = 2 : frm.txtDati2.Value = 3
        frm.txtDati6.Value = 2 : frm.txtDati8.Value = 4
        frm.txtDati4.Value = 2 : frm.txtDati5.Value = 100 : frm.txtDati10.Value = 2 : frm.txtDati11.Value = 100
        frm.txtDatf2.Text = "100" : frm.txtDatf3.Text = "80" : frm.txtDatf4.Text = "150"
        ' Fc 21 becomes BeamF.con_use = 210 in the bond check.
        frm.cboFc.Text = "21"
        frm.txtTitle.Text = title
    End Sub

    Private Shared Function Opened(ParamArray titles() As String) As frmBeamF
        ' With no titles the form comes back empty and active. Otherwise each title is entered and
        ' written as a case, so Opened("B1", "B2") leaves counter at 2 and the form cleared.
        Dim frm As New frmBeamF
        frm.Show()
        Gui.Active(frm)
        For Each t In titles
            Enter(frm, t)
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    ''' <summary>The update window frmBeamF keeps in a private field, made active as on a click.</summary>
    Private Shared Function Update0(frm As frmBeamF) As frmBeamF0
        ' frmUpdate is private, so it is read by reflection. It is read only after mnuUpdate, an
        ' open or an import has made the window.
        Dim u = CType(GetType(frmBeamF).GetField("frmUpdate", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), frmBeamF0)
        Gui.Active(u)
        Return u
    End Function

    Private Shared Function KeiMat(frm As Form) As Integer()
        ' Reads a form's private kei_mat array by reflection. Index 4 is the D22 grade in these
        ' tests: 2 for SD390 and 3 for SD490.
        Return CType(frm.GetType().GetField("kei_mat", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), Integer())
    End Function

    ' ---- calculation ---------------------------------------------------------------------

    <Fact>
    Public Sub BeamShowsBondLimitFromBeamFConUse()
        OnUi(Sub()
                 Using frm = Opened()
                     Enter(frm, "")
                     frm.btnCalc.PerformClick()
                     ' con_fa (flag 1) reads BeamF.con_use = 10·Fc = 210: fa = 210/15 = 14, short
                     ' term 21 → resf(22) = 2.1 N/mm², and the bond limit resf(23) = 0.8·2.1.
                     ' The continuing bar's τ = σt·d / (4·(ld − d)) = 345·22 / (4·(2858 − 637)) = 0.85.
                     Assert.Equal(210.0!, BeamF.con_use)
                     ' The limit 1.68 is 0.8 × 2.1, and one label sets it beside τ 0.85.
                     Assert.Equal(" 0.85 <  1.68", frm.lblResf5.Text)
                     ' lblResf13 holds a 安全性の確保 result, so a filled label shows that check ran as
                     ' well.
                     Assert.NotEqual("", frm.lblResf13.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>D22 bars of SD490 (frmMat1): the continuing bar's σt is 490, as SD345 gives 345.</summary>
    <Fact>
    Public Sub SD490BarsGiveTheirStrength()
        Try
            OnUi(Sub()
                     Using frm = Opened()
                         Using answers As New ModalAnswers(Sub(f As Form)
                                                               ' The fifth combo box of frmMat1 is the one that
                                                               ' sets KeiMat index 4, the D22 grade; index 3 is
                                                               ' picked before OK.
                                                               ModalAnswers.AllControls(f).OfType(Of ComboBox)().ElementAt(4).SelectedIndex = 3
                                                               Click("OK")(f)
                                                           End Sub)
                             Gui.ClickLink(frm.LinkBarMat)
                         End Using
                         Enter(frm, "")
                         frm.btnCalc.PerformClick()
                         ' lblResf3 shows σt of the continuing bar, 490 here against 345 with the
                         ' default grade.
                         Assert.Equal("490", frm.lblResf3.Text)
                     End Using
                 End Sub)
        Finally
            ' Runs even when an assertion fails, so this grade does not become the default for new
            ' cases in later tests. False lets DeleteValue pass when the value is absent.
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_START, True).DeleteValue(VAL_BAR_MAT, False)
        End Try
    End Sub

    <Fact>
    Public Sub CheckNeedsAMethodAndTheStirrups()
        OnUi(Sub()
                 Using frm = Opened()
                     Enter(frm, "")
                     ' With neither check chosen, the calculation stops at one error message and
                     ' nothing else.
                     frm.chkMethod0.Checked = False
                     frm.chkMethod1.Checked = False
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Equal({"エラー: 「損傷制御」または「安全性の確保」のいずれかを選択してください"}, answers.Texts)
                     End Using
                     frm.chkMethod1.Checked = True
                     ' A single stirrup is refused, and mnuCalc raises the error just as btnCalc
                     ' does.
                     frm.txtDati4.Value = 1
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuCalc.PerformClick()
                         Assert.Equal({"エラー:  [ スタラップ本数 ] の値が誤っています "}, answers.Texts)
                     End Using
                     ' The refused runs leave the result label empty.
                     Assert.Equal("", frm.lblResf13.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub MethodsAndCutoffLengthSetTheInputs()
        OnUi(Sub()
                 Using frm = Opened()
                     frm.chkMethod0.Checked = False
                     Assert.False(frm.txtDatf4.Enabled)           ' ME only for 損傷制御
                     frm.chkMethod0.Checked = True
                     Assert.True(frm.txtDatf4.Enabled)
                     frm.chkMethod1.Checked = False
                     Assert.False(frm.txtDatf11.Enabled)          ' My factor only for 安全性の確保
                     Assert.False(frm.txtDatf6.Enabled)           ' cutoff L/4 + 15d
                     frm.chkLd1.Checked = False
                     Assert.True(frm.txtDatf6.Enabled)
                     ' Enter never fills txtDatf6, so with chkLd1 off again the cutoff length is
                     ' blank and the calculation refuses it.
                     Enter(frm, "")
                     frm.chkLd1.Checked = False
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Equal({"エラー:  [ 端部カットオフ筋の長さ ] の値が誤っています "}, answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub HighStrengthStirrupOnlyOnceDefined()
        OnUi(Sub()
                 Using frm = Opened()
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Index 11 is the high-strength stirrup. Before one is defined, the pick
                         ' brings one error and the box falls back to index 0.
                         frm.cboBar2.SelectedIndex = 11
                         Assert.Equal({"エラー:  高強度せん断補強筋が使用可能になっていません "}, answers.Texts)
                     End Using
                     Assert.Equal(0, frm.cboBar2.SelectedIndex)
                     ' Fills frmMat3 with a bar name and six values and marks it high-strength. OK
                     ' then sets hi_bar and writes the flag to rc_usr.
                     Dim define = Sub(f As Form)
                                      Dim m = CType(f, frmMat3)
                                      m.txtBarName.Text = "UB785"
                                      m.txtBar0.Text = "10" : m.txtBar1.Text = "0.71" : m.txtBar2.Text = "195"
                                      m.txtBar3.Text = "785" : m.txtBar4.Text = "0.002" : m.txtBar5.Text = "1.2"
                                      m.chkHiBar.Checked = True
                                      Click("OK")(f)
                                  End Sub
                     Using answers As New ModalAnswers(define)
                         frm.mnuHiBar.PerformClick()
                         Assert.Equal({"高強度せん断補強筋の定義: "}, answers.Texts)
                     End Using
                     Assert.Equal(1, hi_bar)
                     Using r As New BinaryReader(File.OpenRead(rc_usr))
                         ' The record position counts from 1 and the stream from 0, hence the − 1.
                         r.BaseStream.Seek(5862 - 1, SeekOrigin.Begin)
                         Assert.Equal(1, r.ReadInt32())          ' hi_bar_def in RC7USR.TBL
                     End Using
                     ' Once the bar is defined, index 11 stays selected and the calculation gives
                     ' a 安全性の確保 result with it.
                     frm.cboBar2.SelectedIndex = 11
                     Assert.Equal(11, frm.cboBar2.SelectedIndex)
                     Enter(frm, "")
                     frm.btnCalc.PerformClick()
                     Assert.NotEqual("", frm.lblResf13.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- records -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteAndCopyRecords()
        OnUi(Sub()
                 Using frm = Opened("B1")
                     ' The second case raises txtDatf2 to 120, so the copy below can be told apart
                     ' from Enter's 100.
                     Enter(frm, "B2")
                     frm.txtDatf2.Text = "120"
                     Gui.PressTool(frm.ToolBar2, 0)             ' データの確定
                     Assert.Equal(2, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     Gui.PressTool(frm.ToolBar1, 4)             ' 直前の確定データを複写
                     Assert.Equal("B2", frm.txtTitle.Text)
                     Assert.Equal("120", frm.txtDatf2.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Answering the copy dialog with only Ok copies B1, the first case.
                         frm.mnuCopy2.PerformClick()
                         Assert.Equal("任意のデータを複写: ", answers.Texts.Single())
                     End Using
                     Assert.Equal("B1", frm.txtTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowWalksEditsAndErasesRecords()
        OnUi(Sub()
                 Using frm = Opened("B1", "B2", "B3")
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0(frm)
                     ' The window opens on the last case, B3, with the same bond result as the
                     ' known beam.
                     Assert.Equal("B3", u.cboTitle.Text)
                     Assert.Equal(" 0.85 <  1.68", u.lblResf5.Text)
                     Gui.PressTool(u.ToolBar2, 1)              ' 前のデータ
                     Assert.Equal("B2", u.cboTitle.Text)
                     u.txtDatf0.Text = "500"
                     ' Restores the case as written, undoing the 500 typed into txtDatf0.
                     u.mnuReturn.PerformClick()                 ' 元に戻す
                     Assert.Equal("400", u.txtDatf0.Text)
                     ' OnDropDown is protected, so it is invoked by reflection to act as if the
                     ' list had been opened. The pick of index 0 then moves the window to B1.
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("B1", u.cboTitle.Text)
                     u.mnuNext.PerformClick()
                     Assert.Equal("B2", u.cboTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()              ' 現在のデータを削除
                     End Using
                     ' Erasing B2 leaves B1 and B3, and the window moves on to B3, the case after
                     ' it.
                     Assert.Equal(2, counter)
                     Assert.Equal("B3", u.cboTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Sort and delete each show a single dialog, closed here with Ok and
                         ' Cancel.
                         u.mnuSort.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         u.mnuDelete.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Gui.PressTool(u.ToolBar2, 0)              ' データの追加
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ' A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 Using frm = Opened("B1", "B2", "B3")
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0(frm)
                     ' Unlike the walk above, no OnDropDown comes first, so the index changes as
                     ' arrow keys would change it.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("B3", u.cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' Erasing the only case, then writing a new one: the update window opens on the new case.
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 Using frm = Opened("B1")
                     frm.mnuUpdate.PerformClick()
                     ' Yes confirms erasing the only case, and counter drops to 0.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0(frm).mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Gui.Active(frm)
                     Enter(frm, "B9")
                     frm.mnuWrite.PerformClick()
                     ' When the update window opens again, it must show B9, the only case now
                     ' written.
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("B9", Update0(frm).cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files ---------------------------------------------------------------------------

    <Fact>
    Public Sub SaveNewAndOpenResultFile()
        OnUi(Sub()
                 Using frm = Opened("B1", "B2")
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("b.R19")))
                         frm.mnuSave.PerformClick()
                     End Using
                     Using r As New BinaryReader(File.OpenRead(InWork("b.R19")))
                         ' The first Int16 is 2, matching the two cases written; the second is the
                         ' result-file id.
                         Assert.Equal(2S, r.ReadInt16())
                         Assert.Equal(1919S, r.ReadInt16())   ' data_id_r3 = 1900 + job_id
                     End Using
                     ' Yes answers mnuNew's question, so the set is emptied before the reopen.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("b.R19")))
                         frm.mnuOpen.PerformClick()
                     End Using
                     ' Opening restores both cases, and the update window lands on the last, B2.
                     Assert.Equal(2, counter)
                     Assert.Equal("B2", Update0(frm).cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatSaveKeepsOnlyTheOldFields()
        OnUi(Sub()
                 Using frm = Opened()
                     ' Written straight into the work data before Enter, so the case is written
                     ' with D22 as SD490 without going through frmMat1.
                     KeiMat(frm)(4) = 3                           ' D22 as SD490
                     Enter(frm, "B1")
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("old.R19")))
                         frm.mnuNameOld.PerformClick()
                     End Using
                     ' mnuCopy1 brings the last written case back into the form, kei_mat included,
                     ' so KeiMat then shows what that case holds.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal(3, KeiMat(frm)(4))              ' the work file is as it was
                     Using r As New BinaryReader(File.OpenRead(InWork("old.R19")))
                         r.ReadInt16()
                         Assert.Equal(1610S, r.ReadInt16())      ' VERSION_ID
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("old.R19")))
                         ' Opening the old file replaces the set, so the next copy shows what the
                         ' old record kept.
                         frm.mnuOpen.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal(2, KeiMat(frm)(4))              ' SD490 → SD390
                     Assert.Equal("", frm.cboFc.Text)             ' Fc is not in the old record
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Using frm = Opened("B1", "B2")
                     ' The archive is written, the set is emptied with Yes, and the archive is
                     ' reopened through the dialog's 開く button.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("b.zip")), ZipEntry("b"))
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("b.zip")), Click("開く"))
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     ' cur_name takes "b", the name given to both the archive and its entry.
                     Assert.Equal("b", cur_name)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlExportIsReadBackAfterNew()
        OnUi(Sub()
                 Using frm = Opened("B1", "B2")
                     Enter(frm, "")
                     frm.btnCalc.PerformClick()
                     Dim k = frm.lblResf13.Text                   ' 安全性の確保: K of the first layer
                     Using answers As New ModalAnswers(ExportTo(InWork("b.xml"), InWork("b.htm")))
                         frm.mnuExpXml.PerformClick()
                         ' The export shows exactly one dialog, the one ExportTo answers.
                         Assert.Single(answers.Texts)
                     End Using
                     Assert.Contains("B2", File.ReadAllText(InWork("b.htm")))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("b.xml")))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     ' The import after mnuNew restores both cases, and the window opens on B2
                     ' with its stored fields.
                     Assert.Equal(2, counter)
                     Dim u = Update0(frm)
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("700", u.txtDatf1.Text)
                     Assert.Equal("150", u.txtDatf4.Text)
                     ' The import reads the data, not the choice of checks: 安全性の確保 as new.
                     Assert.False(u.chkMethod0.Checked)
                     ' Recalculating the imported case gives the same K as the entry before
                     ' export, so the 安全性の確保 inputs survive the round trip.
                     u.btnCalc.PerformClick()
                     Assert.Equal(k, u.lblResf13.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>The cases of frm exported to XML (no HTML).</summary>
    Private Shared Function Exported(frm As frmBeamF) As Xml.XmlDocument
        Using answers As New ModalAnswers(Sub(f)
                                              ' Every call writes to the same e.xml path, with the
                                              ' HTML box cleared so only the XML is written.
                                              CType(f, frmExpXml).txtXmlPath.Text = InWork("e.xml")
                                              CType(f, frmExpXml).chkHtm.Checked = False
                                              Click("OK")(f)
                                          End Sub)
            frm.mnuExpXml.PerformClick()
        End Using
        Dim doc As New Xml.XmlDocument
        doc.Load(InWork("e.xml"))
        Return doc
    End Function

    ' A file that breaks inside its second Record imports nothing: the two cases stay.
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Using frm = Opened("B1", "B2")
                     Exported(frm)
                     BreakAfterRecords(InWork("e.xml"))
                     ' Yes answers the question before the file dialog. The import then finds no
                     ' readable case and says so in its last message.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(InWork("e.xml")))
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' The two cases written before stay in place, and B2 is still the last.
                     Assert.Equal(2, counter)
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("B2", Update0(frm).cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' A high-strength stirrup (index 11, past kei_mat) is exported by its name, as printed.
    <Fact>
    Public Sub XmlExportOfAHighStrengthStirrup()
        OnUi(Sub()
                 ' Set directly in the globals rather than through frmMat3, using the same six
                 ' values as the define answer in HighStrengthStirrupOnlyOnceDefined.
                 hi_bar = 1 : hi_bar_name = "UB785"
                 Dim d() As Single = {10, 0.71, 195, 785, 0.002, 1.2}
                 d.CopyTo(hi_bar_data, 0)
                 Try
                     Using frm = Opened()
                         Enter(frm, "B1")
                         frm.cboBar2.SelectedIndex = 11
                         frm.mnuWrite.PerformClick()
                         Dim doc = Exported(frm)
                         ' 2-UB785@100 joins Enter's stirrup count 2, the defined name and the
                         ' pitch 100.
                         Assert.Equal("2-UB785@100", doc.GetElementsByTagName("端部ST")(0).InnerText)
                         Assert.Equal("高強度筋", doc.GetElementsByTagName("スタラップ筋材料")(0).InnerText)
                     End Using
                 Finally
                     ' Reset even on failure, so later tests find no high-strength stirrup
                     ' defined.
                     hi_bar = 0
                 End Try
             End Sub)
    End Sub

    ' End and middle both keep 2 second-layer top bars (resi(2) = 1): the continuing second-layer
    ' bars' fa is the short-term fa 2.10 (see BeamShowsBondLimitFromBeamFConUse), not the cut-off
    ' position.
    <Fact>
    Public Sub XmlExportOfTheSecondLayerContinuingBarsGivesFa()
        OnUi(Sub()
                 Using frm = Opened()
                     Enter(frm, "B1")
                     ' Setting txtDati7 to 2 gives the middle the same 2 second-layer bars as the
                     ' ends.
                     frm.txtDati7.Value = 2
                     frm.mnuWrite.PerformClick()
                     Dim doc = Exported(frm)
                     ' fa is written with two decimals, 2.10 rather than 2.1.
                     Assert.Equal("2.10", doc.SelectSingleNode("//二段通し筋/fa").InnerText)
                 End Using
             End Sub)
    End Sub

    ' ---- print ---------------------------------------------------------------------------

    <Fact>
    Public Sub PrintPreviewDataPrintStyleAndPdf()
        OnUi(Sub()
                 Using frm = Opened("B1", "B2")
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Each print menu opens one dialog whose caption is the asserted text,
                         ' closed with Cancel or Ok.
                         frm.mnuPreview.PerformClick()
                         Assert.Equal({"印刷プレビュー: "}, answers.Texts)
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuDataPrint.PerformClick()
                         Assert.Equal({"データを選択して印刷: "}, answers.Texts)
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuPrnset.PerformClick()
                         Assert.Equal({"印刷書式の設定: "}, answers.Texts)
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("b.pdf")), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                     End Using
                     ' A PDF file starts with %PDF, so the first four characters show that a PDF
                     ' was written.
                     Assert.Equal("%PDF", File.ReadAllText(InWork("b.pdf")).Substring(0, 4))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub TrialBlocksPrint()
        OnUi(Sub()
                 ' bTrial switches on the trial limit, and printing then stops at one warning.
                 bTrial = True
                 Using frm = Opened()
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                         Assert.Equal({"警告:  体験版ではこの機能は使用できません "}, answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    ' ---- materials, help, end ------------------------------------------------------------

    <Fact>
    Public Sub BarMaterialDialogSetsTheGrade()
        Try
            OnUi(Sub()
                     Using frm = Opened()
                         Dim pick = Sub(f As Form)
                                        ' Index 2 in the fifth combo box sets D22 to SD390, read
                                        ' back through kei_mat index 4.
                                        ModalAnswers.AllControls(f).OfType(Of ComboBox)().ElementAt(4).SelectedIndex = 2
                                        Click("OK")(f)
                                    End Sub
                         Using answers As New ModalAnswers(pick)
                             Gui.ClickLink(frm.LinkBarMat)
                         End Using
                         Assert.Equal(2, KeiMat(frm)(4))              ' D22 SD390
                     End Using
                 End Sub)
        Finally
            ' frmMat1's OK keeps the grades under the start key as the default of new cases.
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_START, True).DeleteValue(VAL_BAR_MAT, False)
        End Try
    End Sub

    <Fact>
    Public Sub EndAsksBeforeUnsavedRecordsAreLostAndHelpNeedsItsFile()
        OnUi(Sub()
                 Using frm = Opened("B1")
                     Using answers As New ModalAnswers()
                         ' The help menus may show no dialog. DoEvents lets any queued message run
                         ' before the empty check.
                         frm.mnuContents.PerformClick()
                         frm.mnuSearch.PerformClick()
                         Application.DoEvents()
                         Assert.Empty(answers.Texts)
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Cancel on the unsaved-data question keeps the form open.
                         frm.mnuEnd.PerformClick()
                         Assert.Equal({"確認:  データの保存を行わずに終了してもよろしいですか？"}, answers.Texts)
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub

    ' 終了 with unsaved cases and no file yet: saving first, then cancelling 名前を付けて保存, keeps it open.
    <Fact>
    Public Sub EndWhoseSaveAsIsCancelledStaysOpen()
        OnUi(Sub()
                 Using frm = Opened("B1")
                     ' With no current name, the save has to go through 名前を付けて保存.
                     cur_name = "" : cur_path = ""
                     ' No declines ending without saving, so the save starts. Cancel then closes
                     ' the save-as dialog, making two dialogs in all.
                     Using answers As New ModalAnswers(ModalAnswers.No, ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Equal(2, answers.Texts.Count)
                     End Using
                     Assert.True(frm.Visible)
                     t_count = 0
                 End Using
             End Sub)
    End Sub

    ' A data print whose selection fills its page exactly, with the case after it left out: one page
    ' (beam_180 breaks at the last selected case, not at counter), no blank page after it.
    <Fact>
    Public Sub DataPrintOfAFullPageAddsNoBlankPage()
        OnUi(Sub()
                 Dim perPage As Integer
                 Using frm = Opened("B1")
                     ' A one-case print under the preview controller is made only to read the
                     ' layout: afterwards, pr_xn × pr_yn cases fit on one page.
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     perPage = pr_xn * pr_yn
                 End Using
                 ' Writes perPage + 1 cases, B1 to B(perPage + 1); with perPage 6, seven cases are
                 ' written.
                 Using frm = Opened(Enumerable.Range(1, perPage + 1).Select(Function(i) "B" & i).ToArray())
                     Dim pages As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Item perPage, counting from 0, is the last case.
                                                           ' Unchecking it leaves exactly perPage cases
                                                           ' selected, one full page, so exactly one PrintPage
                                                           ' must follow.
                                                           d.lstTitle.SetItemChecked(perPage, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         Gui.Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     Assert.Equal(1, pages)
                 End Using
             End Sub)
    End Sub
End Class
