''' <summary>
''' 杭の許容支持力 (R06): each job through frmPile_f and frmPile_f2 and the rules they rest on. The
''' known pile is cast in place (場所打ち杭A), shaft 1000 mm, length 7.2 m (L/d 7.2), tip N 50,
''' α 1, sand Ns 10 over Ls 5 m, no clay, no weight; Cn 150, Cn1 3.3, Cn2 0.5 (the defaults).
''' </summary>
Public Class PileFTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so RcFamily.Start runs on the UI
    ''' thread before every test in this class.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Fills the job's scalar inputs with the known pile's values: tip N 50, sand Ns 10, Ls 5 and
    ''' length 7.2. The shaft diameter sits in a grid row and is typed separately with TypeCell.
    ''' </summary>
    Private Shared Sub Enter(frm As frmPile_f)
        frm.txtDatq0.Text = "50"
        frm.txtDatq2.Text = "10"
        frm.txtDatq3.Text = "5"
        frm.txtDatq7.Text = "7.2"
    End Sub

    ''' <summary>Types into a grid cell as a person does: the cell's editor, then away.</summary>
    Private Shared Sub TypeCell(frm As frmPile_f, grid As DataGrid, row As Integer, col As Integer, text As String)
        Active(frm)
        grid.Focus()
        ' CurrentCell is set before BeginEdit so that the editor opens on the wanted row and
        ' column. BeginEdit takes a column style, which is why the style of the same column is
        ' looked up first.
        grid.CurrentCell = New DataGridCell(row, col)
        Dim style = grid.TableStyles(0).GridColumnStyles(col)
        grid.BeginEdit(style, row)
        ' The text goes into the column's hosted TextBox and not into the grid's data. It only
        ' reaches the row when the edit ends, which is why callers move focus to a button before
        ' clicking it.
        CType(style, DataGridTextBoxColumn).TextBox.Text = text
    End Sub

    ''' <summary>
    ''' A DBNull cell reads as "", so an empty or cleared row compares equal to "". Other values are
    ''' trimmed of padding before they are compared.
    ''' </summary>
    Private Shared Function Cell(grid As DataGrid, row As Integer, col As Integer) As String
        Dim v = grid(row, col)
        Return If(IsDBNull(v), "", Trim(CStr(v)))
    End Function

    ''' <summary>A shown frmPile_f with the known pile typed in and calculated.</summary>
    Private Shared Function Known() As frmPile_f
        Dim frm As New frmPile_f
        frm.Show()
        Enter(frm)
        ' Tab 1 holds DataGrid1, the cast-in-place table. Tabs 2 and 3 hold the PHC and steel-pipe
        ' grids used further down.
        frm.TabInp.SelectedIndex = 1
        TypeCell(frm, frm.DataGrid1, 0, 1, "1000")
        ' Focusing the button ends the edit begun in TypeCell, so the 1000 is committed to row 0
        ' before the calculation reads it.
        frm.btnCalc1.Focus()
        frm.btnCalc1.PerformClick()
        Return frm
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub KnownPileShowsItsCapacity()
        OnUi(Sub()
                 Using frm = Known()
                     ' R1 = Cn·N·α·Ap/3 = 150 · 50 · 0.7854 / 3 = 1963.5
                     Assert.Equal("1963", Cell(frm.DataGrid1, 0, 4))
                     ' R2 = Cn1·Ns·Ls·ψ/3 = 3.3 · 10 · 5 · π / 3 = 172.8
                     Assert.Equal("173", Cell(frm.DataGrid1, 0, 5))
                     ' Column 7 is R1 + R2 = 1963.5 + 172.8 = 2136.3, shown as 2136.
                     Assert.Equal("2136", Cell(frm.DataGrid1, 0, 7))
                     ' L/d is 7200 / 1000 = 7.2, which falls between the table's rows for 7 and 8,
                     ' so the reduction is interpolated.
                     Assert.Equal("7.2", Cell(frm.DataGrid1, 0, 8))
                     ' Ra2: the tip table's 200 tf (φ1000) = 2000 kN, less the L/d reduction of
                     ' the 既定値 table: 236 at L/d 7, 157 at 8 (100·π/4·(10 − L/d)), so
                     ' 236 − 0.2 · 79 = 220.2
                     Assert.Equal("220", Cell(frm.DataGrid1, 0, 9))
                     ' Column 10 shows the same 2136 as column 7.
                     Assert.Equal("2136", Cell(frm.DataGrid1, 0, 10))
                     ' Column 11 is the tip value less the reduction: 2000 − 220.2 = 1779.8, shown
                     ' as 1780.
                     Assert.Equal("1780", Cell(frm.DataGrid1, 0, 11))
                     ' the L/d reduction left out
                     frm.radOpt42.Checked = True
                     frm.btnCalc1.PerformClick()
                     ' With radOpt42 no reduction is taken, so column 11 is the plain 2000 from
                     ' the tip table.
                     Assert.Equal("2000", Cell(frm.DataGrid1, 0, 11))
                     ' the tip by 右の値 × Ap: 2500 kN/m² · 0.7854 = 1963.5 (no reduction)
                     frm.radOpt31.Checked = True
                     frm.btnCalc1.PerformClick()
                     ' With the exact Ap of π/4 = 0.785398, the product is 1963.495, which rounds
                     ' down to 1963.
                     Assert.Equal("1963", Cell(frm.DataGrid1, 0, 11))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub RegisteredReductionsChangeTheResult()
        OnUi(Sub()
                 Using frm = Known()
                     ' 登録値: the same table, taken × 0.1 without the SI factor: 22.02
                     frm.radOpt41.Checked = True
                     frm.btnCalc1.PerformClick()
                     ' 2000 − 22.02 = 1977.98, shown as 1978.
                     Assert.Equal("1978", Cell(frm.DataGrid1, 0, 11))
                     ' registered at L/d 7, φ1000: 536; 0.1 · (536 − 0.2 · (536 − 157)) = 46.02
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPile_f2)
                                                           ' The registered table starts out holding the same
                                                           ' 236 as the 既定値 entry at L/d 7, φ1000. The test
                                                           ' checks that before overwriting it.
                                                           Assert.Equal("236", d.txtData(2, 3).Text)
                                                           d.txtData(2, 3).Text = "536"
                                                           ' btnOK writes the edited table back. The Cancel
                                                           ' case below shows that closing without OK keeps
                                                           ' nothing.
                                                           d.btnOK.PerformClick()
                                                       End Sub)
                         ' LinkLD opens frmPile_f2, and the answer callback above edits the cell
                         ' and closes the dialog.
                         Active(frm) : ClickLink(frm.LinkLD)
                     End Using
                     frm.btnCalc1.PerformClick()
                     ' 2000 − 46.02 = 1953.98, shown as 1954.
                     Assert.Equal("1954", Cell(frm.DataGrid1, 0, 11))
                     ' Cancel writes nothing
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmPile_f2).txtData(2, 3).Text = "0"
                                                           ' The 0 typed into the cell is dropped by the
                                                           ' cancel, so the recalculation below still gives
                                                           ' 1954.
                                                           ModalAnswers.Cancel(f)
                                                       End Sub)
                         Active(frm) : ClickLink(frm.LinkLD)
                     End Using
                     frm.btnCalc1.PerformClick()
                     Assert.Equal("1954", Cell(frm.DataGrid1, 0, 11))
                     ' the 既定値 table is untouched
                     frm.radOpt40.Checked = True
                     frm.btnCalc1.PerformClick()
                     ' Back on 既定値 the result is 1780 again, so the edit to the registered table
                     ' did not reach the default table.
                     Assert.Equal("1780", Cell(frm.DataGrid1, 0, 11))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OptionsAreKeptInTheUserTable()
        OnUi(Sub()
                 Using frm As New frmPile_f
                     frm.Show()
                     ' A new form shows the shipped options on first show: the radOpt30 and
                     ' radOpt40 choices, plus the values 2500 and 2125.
                     Assert.True(frm.radOpt30.Checked)           ' the shipped table's options
                     Assert.True(frm.radOpt40.Checked)
                     Assert.Equal("2500", frm.txtDat00.Text)
                     Assert.Equal("2125", frm.txtDat01.Text)
                     frm.radOpt41.Checked = True
                     frm.txtDat00.Text = "2400"
                     frm.mnuCalc.PerformClick()
                     ' t_count is set to 0 so that Close asks nothing.
                     ' CloseWhoseSaveAsIsCancelledStaysOpen shows that a nonzero t_count brings up
                     ' the save question.
                     t_count = 0
                     frm.Close()                                 ' Closed writes them back
                 End Using
                 ' A second new form must show the 登録値 choice and 2400, which it can only get from
                 ' what the first form wrote when it closed.
                 Using frm As New frmPile_f
                     frm.Show()
                     Assert.True(frm.radOpt41.Checked)
                     Assert.Equal("2400", frm.txtDat00.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub EachPileTypeHasItsTabAndDefaults()
        OnUi(Sub()
                 Using frm As New frmPile_f
                     frm.Show()
                     Enter(frm)
                     ' PHC: Cn 300, or 200 with the other 工法
                     frm.radOpt02.Checked = True
                     ' Choosing PHC with radOpt02 puts that type's Cn of 300 in the box at once,
                     ' without a calculation.
                     Assert.Equal("300", frm.txtCn.Text)
                     frm.cboOpt1.SelectedIndex = 1
                     Assert.Equal("200", frm.txtCn.Text)
                     ' a switch between two precast types gives the new type's defaults
                     frm.radOpt03.Checked = True
                     frm.cboOpt1.SelectedIndex = 1
                     frm.radOpt04.Checked = True
                     ' radOpt03 was left with the second 工法, yet Cn shows 300. So the default
                     ' comes from the type now chosen and not from the previous type's 工法.
                     Assert.Equal("300", frm.txtCn.Text)
                     frm.radOpt02.Checked = True
                     ' Back to PHC with the first 工法, so that R1 below uses Cn 300.
                     frm.cboOpt1.SelectedIndex = 0
                     ' PHC φ600: R1 = 300 · 50 · 0.2827 / 3 = 1413.7
                     frm.TabInp.SelectedIndex = 2
                     ' DataGrid2 is the PHC table, and its result column 3 holds R1.
                     TypeCell(frm, frm.DataGrid2, 0, 1, "600")
                     frm.btnCalc2.Focus()
                     frm.btnCalc2.PerformClick()
                     Assert.Equal("1414", Cell(frm.DataGrid2, 0, 3))
                     ' steel pipe: the wall thickness is asked for, then the pile is calculated
                     frm.radOpt04.Checked = True
                     frm.txtDatq8.Text = "5"
                     frm.TabInp.SelectedIndex = 3
                     TypeCell(frm, frm.DataGrid3, 0, 1, "600")
                     frm.btnCalc3.Focus()
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' The first calculation stops at a message because column 2, the
                         ' thickness, is still empty.
                         frm.btnCalc3.PerformClick()
                         Assert.Contains("板厚を入力してください", answers.Texts.Single())
                     End Using
                     ' Column 2 of DataGrid3 takes the wall thickness. Once it is filled, the
                     ' calculation goes through.
                     TypeCell(frm, frm.DataGrid3, 0, 2, "12")
                     frm.btnCalc3.Focus()
                     frm.btnCalc3.PerformClick()
                     ' resf is shared state read directly here. A positive row-0 value shows that
                     ' the steel pipe was calculated.
                     Assert.True(Pile_f.resf(0, 3) > 0)
                     ' LinkClear3 empties the steel-pipe table, so its diameter cell reads ""
                     ' again.
                     ClickLink(frm.LinkClear3)
                     Assert.Equal("", Cell(frm.DataGrid3, 0, 1))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub DiameterUnder200IsRefused()
        OnUi(Sub()
                 Using frm As New frmPile_f
                     frm.Show()
                     Enter(frm)
                     frm.TabInp.SelectedIndex = 1
                     ' 150 mm is under the 200 mm limit, so the calculation is refused with a
                     ' message.
                     TypeCell(frm, frm.DataGrid1, 0, 1, "150")
                     frm.btnCalc1.Focus()
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc1.PerformClick()
                         Assert.Contains("径が200mm以下", answers.Texts.Single())
                     End Using
                     ' Nothing is written to resf after the refusal, so row 0 stays at 0.
                     Assert.Equal(0.0F, Pile_f.resf(0, 3))
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveOpenAndOldFormat()
        OnUi(Sub()
                 Dim file = InWork("pile.R06")
                 Using frm = Known()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' mnuName saves under a new name, and the answer supplies the path.
                         frm.mnuName.PerformClick()
                     End Using
                     Assert.Equal(1706, BitConverter.ToInt16(IO.File.ReadAllBytes(file), 2))  ' data_id of job 6 (1700 + 6)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' mnuNew asks first because the job is unsaved. Yes clears both the
                         ' inputs and the grid.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal("", frm.txtDatq0.Text)
                     Assert.Equal("", Cell(frm.DataGrid1, 0, 1))
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Toolbar button 0 opens a file. The 1780 in column 11 shows that the job
                         ' comes back with its results.
                         PressTool(frm.ToolBar1, 0)
                     End Using
                     Assert.Equal("50", frm.txtDatq0.Text)
                     Assert.Equal("1000", Cell(frm.DataGrid1, 0, 1))
                     Assert.Equal("1780", Cell(frm.DataGrid1, 0, 11))
                     IO.File.Delete(file)
                     ' Button 1 saves over the current file without a dialog. The deleted file
                     ' reappears, so the path was remembered from the open above.
                     PressTool(frm.ToolBar1, 1)              ' 上書き保存
                     Assert.True(IO.File.Exists(file))
                     Using answers As New ModalAnswers(ModalAnswers.FileName(InWork("old.R06")))
                         ' mnuNameOld saves in the older layout, whose id at offset 2 is
                         ' VERSION_ID instead of 1706.
                         frm.mnuNameOld.PerformClick()
                     End Using
                     Assert.Equal(VERSION_ID, BitConverter.ToInt16(IO.File.ReadAllBytes(InWork("old.R06")), 2))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub CloseWhoseSaveAsIsCancelledStaysOpen()
        OnUi(Sub()
                 Using frm = Known()
                     ' Clearing cur_name and cur_path leaves no current file, so saving on close
                     ' has to go through Save As.
                     cur_name = "" : cur_path = ""
                     Assert.True(t_count > 0)
                     ' 保存を行わずに終了? No: save first; then the Save As dialog is cancelled
                     Using answers As New ModalAnswers(ModalAnswers.No, ModalAnswers.Cancel)
                         frm.Close()
                         ' Two dialogs appear: the unsaved-data question, then the Save As dialog.
                         ' Cancelling the second cancels the close.
                         Assert.Equal(2, answers.Texts.Count)
                     End Using
                     Assert.False(frm.IsDisposed)
                     Assert.True(frm.Visible)
                     ' The results are still on screen, so the cancelled close did not clear the
                     ' job.
                     Assert.Equal("1963", Cell(frm.DataGrid1, 0, 4))
                     ' t_count is zeroed so that no save question is pending when Using disposes
                     ' the form.
                     t_count = 0
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = InWork("piles.zip")
                 ' A zip left from an earlier run is deleted, so the assertion below reads only
                 ' this run's archive.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = Known()
                     ' The answers give the archive path, then the entry name pile.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), ZipEntry("pile"))
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' ZIP headers keep entry names as plain bytes, so the stored name pile.R06
                     ' can be found by reading the archive as ASCII.
                     Assert.Contains("pile.R06", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     ' With t_count at 0, mnuNew clears the job without a question.
                     t_count = 0
                     frm.mnuNew.PerformClick()
                     ' The open takes the archive path, then frmReadZip is confirmed with OK.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal("1000", Cell(frm.DataGrid1, 0, 1))
                     Assert.Equal("7.2", frm.txtDatq7.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = InWork("pile.xml"), htm = InWork("pile.htm")
                 Using frm = Known()
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         Active(frm) : frm.mnuExpXML.PerformClick()
                         ' A single message is expected while both the XML and the HTML file are
                         ' written.
                         Assert.Single(answers.Texts)
                     End Using
                     ' The HTML report carries the R1 value 1963.
                     Assert.Contains("1963", IO.File.ReadAllText(htm))
                     t_count = 0
                     frm.mnuNew.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXML.PerformClick()
                     End Using
                     Assert.Equal("50", frm.txtDatq0.Text)
                     Assert.Equal("1000", Cell(frm.DataGrid1, 0, 1))
                     ' The import restores the inputs, and the result is checked after a new
                     ' calculation.
                     frm.btnCalc1.PerformClick()
                     Assert.Equal("1780", Cell(frm.DataGrid1, 0, 11))
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfPreviewPrintAndStyle()
        OnUi(Sub()
                 Dim pdf = InWork("pile.pdf")
                 Using frm = Known()
                     ' The answers supply the PDF path and then decline to open the document.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                     ' PdfText reads the written file back, so the title and R1 are checked in the
                     ' document itself.
                     Dim text = PdfText(pdf)
                     Assert.Contains("杭の許容支持力", text)
                     Assert.Contains("1963", text)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         ' Toolbar button 3 is the preview, and the answer reports the preview's
                         ' caption.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' PreviewPrintController renders pages in memory instead of sending them to a
                     ' printer. PrintPage still fires, so the pages can be counted.
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Button 2 prints, and Ok confirms the print dialog.
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     Assert.True(drawn >= 1)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' mnuPrnset shows exactly one dialog, answered Ok.
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     frm.mnuContents.PerformClick()          ' no help file: nothing happens
                     ' mnuSearch likewise has no help file to open.
                     frm.mnuSearch.PerformClick()
                 End Using
             End Sub)
    End Sub
End Class
