''' <summary>
''' 014 柱梁接合部の設計: each job of frmPanel and frmPanel0 through the program's own forms, behind
''' the start check.
''' </summary>
Public Class PanelTests
    ''' <summary>
    ''' xUnit builds a new instance of the test class for every test, so RcFamily.Start runs through
    ''' OnUi before each test rather than once for the class.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>A cross joint: two 400x700 beams (4 top and 3 bottom D22), 600x600 columns, Fc 21.</summary>
    Private Shared Sub Enter(frm As frmPanel, title As String)
        ' Index 0 is the joint type the calculation tests expect for the cross joint; two other
        ' tests switch to index 1 only after Enter has filled every box.
        frm.cboPanel.SelectedIndex = 0
        ' The pairs of boxes hold the left and right beam b and D (400, 700) and the column sizes
        ' (600) of the summary; the 6 and 3.5 values are entered as they stand and no assertion
        ' reads them back.
        frm.txtDatf0.Text = "400" : frm.txtDatf1.Text = "700"
        frm.txtDatf3.Text = "400" : frm.txtDatf4.Text = "700"
        frm.txtDatf6.Text = "600" : frm.txtDatf7.Text = "600"
        frm.txtDatf8.Text = "600" : frm.txtDatf9.Text = "600"
        frm.txtDatf10.Text = "6" : frm.txtDatf11.Text = "6"
        frm.txtDatf12.Text = "3.5" : frm.txtDatf13.Text = "3.5"
        ' Both beams get 4 top and 3 bottom bars; the XML export writes the top count with the bar
        ' as 4-D22, which XmlExportIsReadBackAfterNew checks.
        frm.txtDati1.Value = 4 : frm.txtDati2.Value = 3 : frm.txtDati4.Value = 4 : frm.txtDati5.Value = 3
        frm.cboFc.Text = "21"
        ' The 1000 in txtDatf25 is what the ultimate check compares Vju against, shown as ">
        ' 1000"; unchecking chkQu disables this box.
        frm.txtDatf25.Text = "1000"
        ' The title goes in last. The calculation tests pass an empty title, while Opened passes
        ' X1, X2 and so on so the records can be told apart in the update window.
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>
    ''' Returns a shown, active frmPanel holding one confirmed record per title, in order.
    ''' Opened("X1", "X2") leaves counter at 2 with X2 last, and Opened() leaves no record. The
    ''' caller disposes the form through Using.
    ''' </summary>
    Private Shared Function Opened(ParamArray titles() As String) As frmPanel
        Dim frm As New frmPanel
        frm.Show()
        Gui.Active(frm)
        For Each t In titles
            Enter(frm, t)
            ' Enter runs again before each confirm because confirming clears the boxes, as
            ' WriteAndCopyRecords shows with txtDatf0 empty afterwards.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    ''' <summary>
    ''' Makes the form's update window active and returns it. Tests call this after mnuUpdate,
    ''' mnuOpen or mnuImpXml, each of which leaves the last record on show there.
    ''' </summary>
    Private Shared Function Update0(frm As frmPanel) As frmPanel0
        Gui.Active(frm.frmUpdate)
        Return frm.frmUpdate
    End Function

    ' ---- calculation ---------------------------------------------------------------------

    <Fact>
    Public Sub CrossJointShowsJointResultsFromPanelConUse()
        OnUi(Sub()
                 ' With no titles the record list is empty, so only the calculation is exercised.
                 Using frm = Opened()
                     Enter(frm, "")
                     frm.btnCalc.PerformClick()
                     ' con_fs reads Panel.con_use = 10·Fc: fs = min(210/30, 4.9 + 2.1)·1.5·0.1 = 1.05;
                     ' QAj = 0.1·κA 10·(1.05 − 0.5)·bj 50·Dj 60 = 1650 kN.
                     Assert.Equal(210.0!, Project.Panel.con_use)
                     ' The design joint shear 790 agrees with ΣMy/j·(1 − ξ) = 961·(1 − 0.178) ≈
                     ' 790.
                     Assert.Equal("790", frm.lblResf0.Text)
                     Assert.Equal("( ΣMy/j = 961, ξ = 0.178 )", frm.lblResf1.Text)
                     Assert.Equal("1650", frm.lblResf2.Text)
                     ' QAj 1650 is set against QDj: "> 790" shows the allowable exceeding the
                     ' design shear.
                     Assert.Equal("> 790", frm.lblResf3.Text)
                     ' Vju = κ 1·φ 1·0.8·21^0.7·bj·Dj = 2022 kN (両側に直交梁: φ = 1).
                     Assert.Equal("2022", frm.lblResf4.Text)
                     ' Vju 2022 is compared with the 1000 entered in txtDatf25.
                     Assert.Equal("> 1000", frm.lblResf5.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ExteriorJointTakesKappaSeven()
        OnUi(Sub()
                 Using frm = Opened()
                     Enter(frm, "")
                     ' Switching after Enter disables txtDatf0, the left beam, so the one-beam
                     ' sizes apply.
                     frm.cboPanel.SelectedIndex = 1        ' ト形: no left beam
                     frm.btnCalc.PerformClick()
                     ' one beam: Dj = 0.75·60 = 45, bj = 40 + 2·min((60 − 40)/4, 45/4) = 50;
                     ' QAj = 0.1·κA 7·(1.05 − 0.5)·50·60 = 1155 kN (Ｔ形 would take 5)
                     Assert.Equal("1155", frm.lblResf2.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub MissingBeamSectionIsReportedAndResultsCleared()
        OnUi(Sub()
                 Using frm = Opened()
                     Enter(frm, "")
                     ' A first calculation fills the results, so the empty lblResf0 checked later
                     ' proves the error clears them rather than that they were never set.
                     frm.btnCalc.PerformClick()
                     ' Clearing txtDatf1, the 700 beam depth, makes the beam section invalid.
                     frm.txtDatf1.Text = ""
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' mnuCalc reaches the same input check as btnCalc; OK dismisses the
                         ' single error box whose text is compared.
                         frm.mnuCalc.PerformClick()
                         Assert.Equal({"エラー:  [ 梁断面 ] の値が誤っています "}, answers.Texts)
                     End Using
                     Assert.Equal("", frm.lblResf0.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub JointTypeQdMethodAndUltimateCheckSetTheInputs()
        OnUi(Sub()
                 Using frm = Opened()
                     Enter(frm, "")
                     frm.cboPanel.SelectedIndex = 1        ' ト形: no left beam
                     ' On ト形 the left beam box is off while the right beam box, txtDatf3, stays
                     ' on.
                     Assert.False(frm.txtDatf0.Enabled)
                     Assert.True(frm.txtDatf3.Enabled)
                     frm.cboPanel.SelectedIndex = 0
                     ' Unchecking chkQu turns the ultimate check off: txtDatf25 is disabled and
                     ' lblResf4 stays empty after the calculation.
                     frm.chkQu.Checked = False
                     Assert.False(frm.txtDatf25.Enabled)
                     ' Index 1 takes QDj from the column design shear in txtDatf24, which Enter
                     ' never fills, so the first calculation stops with the error naming that box.
                     frm.cboQd.SelectedIndex = 1           ' from the column design shear
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Equal({"エラー:  [ 柱の設計用せん断力 ] の値が誤っています "}, answers.Texts)
                     End Using
                     ' With QD 500 the calculation runs. ξ is still 0.178 because the beams and
                     ' columns are unchanged, and lblResf1 drops the ΣMy/j part.
                     frm.txtDatf24.Text = "500"
                     frm.btnCalc.PerformClick()
                     ' QDj = QD·(1 − ξ)/ξ with ξ = 0.178; no ultimate check shown.
                     Assert.Equal("( ξ = 0.178 )", frm.lblResf1.Text)
                     Assert.Equal("", frm.lblResf4.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- records -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteAndCopyRecords()
        OnUi(Sub()
                 Using frm = Opened("X1")
                     Enter(frm, "X2")
                     ' ToolBar2 button 0 confirms like mnuWrite: X1 plus X2 make counter 2, and
                     ' the boxes are cleared for the next entry.
                     PressTool(frm.ToolBar2, 0)             ' データの確定
                     Assert.Equal(2, counter)
                     Assert.Equal("", frm.txtDatf0.Text)
                     ' ToolBar1 button 4 fills the boxes from the last confirmed record, here X2,
                     ' title and values alike.
                     PressTool(frm.ToolBar1, 4)             ' 直前の確定データを複写
                     Assert.Equal("X2", frm.txtTitle.Text)
                     Assert.Equal("400", frm.txtDatf0.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' mnuCopy2 opens a picker. Answering OK without a choice copies X1 back,
                         ' and exactly one window appears.
                         frm.mnuCopy2.PerformClick()
                         Assert.Equal("任意のデータを複写: ", answers.Texts.Single())
                     End Using
                     Assert.Equal("X1", frm.txtTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowWalksEditsAndErasesRecords()
        OnUi(Sub()
                 ' With three records the update window starts on the last, X3, already calculated
                 ' with lblResf0 at 790.
                 Using frm = Opened("X1", "X2", "X3")
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0(frm)
                     Assert.Equal("X3", u.cboTitle.Text)
                     Assert.Equal("790", u.lblResf0.Text)
                     ' ToolBar2 button 1 steps back one record, from X3 to X2.
                     PressTool(u.ToolBar2, 1)               ' 前のデータ
                     Assert.Equal("X2", u.cboTitle.Text)
                     u.txtDatf0.Text = "500"
                     ' mnuReturn drops the unconfirmed 500 and reloads the stored 400.
                     u.mnuReturn.PerformClick()              ' 元に戻す
                     Assert.Equal("400", u.txtDatf0.Text)
                     ' OnDropDown is protected, so reflection raises the combo's drop-down the way
                     ' a user does before picking a title.
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("X1", u.cboTitle.Text)
                     ' From X1, mnuNext moves on to X2.
                     u.mnuNext.PerformClick()
                     Assert.Equal("X2", u.cboTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Erasing X2 with Yes leaves counter at 2 and shows the next record, X3.
                         u.mnuErase.PerformClick()           ' 現在のデータを削除
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("X3", u.cboTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' mnuSort opens one window, answered OK.
                         u.mnuSort.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' mnuDelete opens one window, answered Cancel.
                         u.mnuDelete.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     ' ToolBar2 button 0 in the update window is the add button; mnuClose then
                     ' hides the window, so Visible is False.
                     PressTool(u.ToolBar2, 0)               ' データの追加
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ' ---- files ---------------------------------------------------------------------------

    <Fact>
    Public Sub SaveNewAndOpenResultFile()
        OnUi(Sub()
                 Using frm = Opened("X1", "X2")
                     ' The save dialog gets a.R18 in the work folder; cur_name keeps only the base
                     ' name "a", without folder or extension.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("a.R18")))
                         frm.mnuSave.PerformClick()
                     End Using
                     Assert.Equal("a", cur_name)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' mnuNew asks before dropping records, and Yes empties them to counter 0.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("a.R18")))
                         ' Opening a.R18 restores both records and leaves X2, the last one, in the
                         ' update window.
                         frm.mnuOpen.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("X2", Update0(frm).cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatSaveTurnsSD490IntoSD390()
        OnUi(Sub()
                 Using frm = Opened()
                     ' kei_mat(4) is the D22 grade: 3 is SD490 here, and 2 is SD390 as
                     ' BarMaterialDialogSetsTheGradeUsed shows.
                     frm.kei_mat(4) = 3                      ' D22 as SD490
                     Enter(frm, "X1")
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("old.R18")))
                         ' mnuNameOld writes old.R18 in the older format.
                         frm.mnuNameOld.PerformClick()
                     End Using
                     ' mnuCopy1 copies the last confirmed record back from the work file, where
                     ' the grade is still 3.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal(3, frm.kei_mat(4))         ' the work file keeps SD490
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("old.R18")))
                         ' Reopening old.R18 and copying again gives 2, so the older format
                         ' carries SD490 as SD390.
                         frm.mnuOpen.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal(2, frm.kei_mat(4))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Using frm = Opened("X1", "X2")
                     ' The answers are the file name and then the entry name "a" inside the
                     ' archive; cur_name later comes back as "a".
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("a.zip")), ZipEntry("a"))
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' Opening the archive needs the file name and then the 開く button of the entry
                     ' picker.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("a.zip")), Click("開く"))
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("a", cur_name)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlExportIsReadBackAfterNew()
        OnUi(Sub()
                 Using frm = Opened("X1", "X2")
                     ' ExportTo answers both the XML and the HTML file dialogs, and one message
                     ' follows.
                     Using answers As New ModalAnswers(ExportTo(InWork("a.xml"), InWork("a.htm")))
                         frm.mnuExpXml.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     ' The XML writes bars as count and size, so 4 top bars of D22 give 4-D22.
                     Assert.Contains("<上端主筋>4-D22</上端主筋>", IO.File.ReadAllText(InWork("a.xml")))
                     Assert.Contains("X2", IO.File.ReadAllText(InWork("a.htm")))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("a.xml")))
                         ' Importing after mnuNew restores both records. Recalculating X2 in the
                         ' update window gives the same QAj of 1650 as frmPanel.
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0(frm)
                     Assert.Equal("X2", u.cboTitle.Text)
                     Assert.Equal("400", u.txtDatf0.Text)
                     u.btnCalc.PerformClick()
                     Assert.Equal("1650", u.lblResf2.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two joints stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Using frm = Opened("X1", "X2")
                     Using answers As New ModalAnswers(ExportTo(InWork("b.xml"), InWork("b.htm")))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     ' BreakAfterRecords damages b.xml after its records; the import is answered
                     ' Yes first and then given the file.
                     BreakAfterRecords(InWork("b.xml"))
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(InWork("b.xml")))
                         frm.mnuImpXml.PerformClick()
                         ' The last message reports no readable data; counter and get_title(2)
                         ' show X1 and X2 untouched.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("X2", get_title(2))
                 End Using
             End Sub)
    End Sub

    ' ---- print ---------------------------------------------------------------------------

    <Fact>
    Public Sub PrintPreviewDataPrintStyleAndPdf()
        OnUi(Sub()
                 Using frm = Opened("X1", "X2")
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Each print item opens one window; the compared texts show which window
                         ' each menu opened.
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
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("a.pdf")), ModalAnswers.No)
                         ' After the file name the program asks whether to open the PDF, and No
                         ' declines.
                         frm.mnuPdf.PerformClick()
                     End Using
                     ' A PDF file begins with %PDF, so the first four characters show a real
                     ' document was written.
                     Assert.Equal("%PDF", IO.File.ReadAllText(InWork("a.pdf")).Substring(0, 4))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SelectedRecordsFillingThePageGiveNoBlankPage()
        OnUi(Sub()
                 Using frm = Opened("X1")
                     Dim pages As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     ' PreviewPrintController renders pages in memory, so PrintPage fires and is
                     ' counted without a printer.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' The first print, of X1 alone, only sets the run up; pages is reset
                         ' before the count that matters.
                         frm.mnuPrint.PerformClick()
                     End Using
                     ' a page holds pr_xn columns of pr_yn records: fill one, then one record more
                     Dim per As Integer = pr_xn * pr_yn
                     ' Records X2 to X(per + 1) join X1, giving per + 1 records: one full page
                     ' plus one record.
                     For i As Integer = 2 To per + 1
                         Enter(frm, "X" & i)
                         frm.mnuWrite.PerformClick()
                     Next
                     pages = 0
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' Unchecking item per, the last record, leaves
                                                           ' exactly per selected, which fill one page; a
                                                           ' second counted page would be blank.
                                                           CType(f, frmPrnData).lstTitle.SetItemChecked(per, False)
                                                           CType(f, frmPrnData).btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         frm.mnuDataPrint.PerformClick()
                     End Using
                     Assert.Equal(1, pages)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub TrialBlocksPdf()
        OnUi(Sub()
                 ' bTrial is shared state; with it set, mnuPdf shows the 警告 box.
                 bTrial = True
                 Using frm = Opened()
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPdf.PerformClick()
                         Assert.Equal({"警告:  体験版ではこの機能は使用できません "}, answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    ' ---- materials, help, end ------------------------------------------------------------

    <Fact>
    Public Sub BarMaterialDialogSetsTheGradeUsed()
        ' frmMat1's OK keeps the grades under the start key as the default of new cases.
        Try
            OnUi(Sub()
                     Using frm = Opened()
                         Enter(frm, "")
                         Dim pick = Sub(f As Form)
                                        ' The fifth ComboBox in the dialog's control order is set
                                        ' to index 2 before OK, which reaches kei_mat(4) as 2,
                                        ' SD390.
                                        ModalAnswers.AllControls(f).OfType(Of ComboBox)().ElementAt(4).SelectedIndex = 2
                                        Click("OK")(f)
                                    End Sub
                         Using answers As New ModalAnswers(pick)
                             Gui.ClickLink(frm.LinkBarMat)
                         End Using
                         Assert.Equal(2, frm.kei_mat(4))     ' D22 SD390
                         frm.btnCalc.PerformClick()
                         Assert.Equal("> 894", frm.lblResf3.Text)   ' QDj ∝ σy: 790·390/345
                     End Using
                 End Sub)
        Finally
            ' The OK stored the grade in the registry, so the value is removed even after a
            ' failure; False keeps DeleteValue from throwing when the value is absent.
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_START, True).DeleteValue(VAL_BAR_MAT, False)
        End Try
    End Sub

    <Fact>
    Public Sub EndAsksBeforeUnsavedRecordsAreLostAndHelpNeedsItsFile()
        OnUi(Sub()
                 Using frm = Opened("X1")
                     ' No answers are supplied. DoEvents lets any window the help items would
                     ' raise appear, and the empty Texts shows none came.
                     Using answers As New ModalAnswers()
                         frm.mnuContents.PerformClick()
                         frm.mnuSearch.PerformClick()
                         Application.DoEvents()
                         Assert.Empty(answers.Texts)
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Cancel on the end question keeps the form open with its unsaved record.
                         frm.mnuEnd.PerformClick()
                         Assert.Equal({"確認:  データの保存を行わずに終了してもよろしいですか？"}, answers.Texts)
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub
End Class
