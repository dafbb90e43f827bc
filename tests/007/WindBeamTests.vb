''' <summary>
''' 耐風梁の設計 (S03): each job through frmBeam_t / frmBeam_t0 / frmBeam_t2 and the rules they rest
''' on. The known beam: span 6 m, no lateral length (fb = ft = F/1.5 = 2.35/1.5 = 1.5667 t/cm²), no
''' own weight; strong axis (wind, short term) 分布荷重-1 A 2 m × w 1.5 kN/m² = 3 kN/m: M = wL²/8 =
''' 13.5 kN·m, Q = 9 kN; weak axis (long term) in the fourth pane 集中荷重-1 P at mid-span: M = PL/4.
''' SS400, F10T M20, one friction face.
''' </summary>
Public Class WindBeamTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for every test, so SFamily.Start runs through OnUi
    ''' once before each test and each test starts from whatever that call sets up.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' Every file the tests write is placed in SFamily.Work under a fixed name, so a later run with
    ''' the same name overwrites the earlier file.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>
    ''' Find searches the whole control tree because searchAllChildren is True, and the first match
    ''' is taken. Find returns an empty array when no control has the name, so a misspelled name
    ''' fails here with an IndexOutOfRangeException rather than returning Nothing.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' The result slots are the labels lblResf1, lblResf2 and so on. The text is trimmed so the
    ''' assertions compare the bare value, for example "0.21" for slot 3 of the known beam.
    ''' </summary>
    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>The known loads; the section is BH-346×174×6×9 unless shape is a table kind.</summary>
    Private Shared Sub Enter(frm As Form, title As String, p As String, Optional shape As Integer = 3)
        ' Sets a 6 m span and an empty second box, which is the "no lateral length" case. The
        ' class summary ties that case to fb = ft = F/1.5.
        Box(frm, "txtDatf10").Text = "6"
        Box(frm, "txtDatf11").Text = ""
        ' cboJiju is always set to its first entry, so every case built here shares that setting.
        CType(Box(frm, "cboJiju"), ComboBox).SelectedIndex = 0
        ' Only shape 3 fills the four size boxes, txtDatf30 to txtDatf33. Any other shape leaves
        ' them as they were. On a new form they are empty, which is why a table kind makes the
        ' calculation open the member list.
        CType(Box(frm, "cboShape"), ComboBox).SelectedIndex = shape
        If shape = 3 Then
            For i As Integer = 0 To 3
                ' The array literal is rebuilt and indexed by i on each pass. Box 30 gets 346, 31
                ' gets 174, 32 gets 6 and 33 gets 9, which gives BH-346×174×6×9.
                Box(frm, "txtDatf3" & i).Text = {"346", "174", "6", "9"}(i)
            Next
        End If
        ' Pane 0 gets the strong-axis wind load: A 2 and w 1.5 give 2 × 1.5 = 3 kN/m, so M =
        ' 3·6²/8 = 13.5 kN·m.
        CType(Box(frm, "cboCmqNum0"), ComboBox).SelectedIndex = 5      ' 分布荷重-1
        Box(frm, "txtDatf0_0").Text = "2"
        Box(frm, "txtDatf0_1").Text = "1.5"
        ' Pane 3 gets the weak-axis point load with P taken from the caller. With P at mid-span, M
        ' = P·6/4, so "2" gives 3.0 kN·m and "20" gives 30.0 kN·m.
        CType(Box(frm, "cboCmqNum3"), ComboBox).SelectedIndex = 1      ' 集中荷重-1
        Box(frm, "txtDatf3_0").Text = p
        ' The two windows name their title control differently. frmBeam_t has txtTitle, and every
        ' other form is cast to frmBeam_t0 and uses cboTitle, so passing any other form type
        ' throws InvalidCastException.
        If TypeOf frm Is frmBeam_t Then CType(frm, frmBeam_t).txtTitle.Text = title Else CType(frm, frmBeam_t0).cboTitle.Text = title
    End Sub

    ''' <summary>A shown frmBeam_t with n confirmed cases titled B1..Bn, P = k kN.</summary>
    Private Shared Function WithCases(n As Integer) As frmBeam_t
        ' k is both the title suffix and P, so case Bk carries P = k kN and the cases can be told
        ' apart by their results (B3 gives 0.32). Each mnuWrite confirms one case, so after n
        ' passes the case counter reads n and the title box is left empty.
        Dim frm As New frmBeam_t
        frm.Show()
        Active(frm)
        For k As Integer = 1 To n
            Enter(frm, "B" & k, CStr(k))
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmBeam_t0
        ' Takes the last frmBeam_t0 in Application.OpenForms and activates it. Last throws when no
        ' update window is open, so every caller must open one first, through mnuUpdate, the
        ' toolbar or an open command.
        Dim u = Application.OpenForms.OfType(Of frmBeam_t0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub WindBeamWithSectionPickedFromTheList()
        OnUi(Sub()
                 Using frm As New frmBeam_t
                     frm.Show()
                     Active(frm)
                     ' Shape 0 is a table kind and no member is chosen yet, so btnCalc must ask
                     ' for one through frmBeam_t2.
                     Enter(frm, "W1", "2", 0)                  ' H-細幅, no member yet: the list opens
                     Dim rows As New List(Of String)
                     ' The handler receives the member dialog. It records every row as
                     ' "name|ratio|deflection", with the sub-item texts trimmed and joined by "|".
                     ' It then selects item index 10, the eleventh row, which is the section later
                     ' shown on the form, and confirms with OK.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmBeam_t2)
                                                           For Each it As ListViewItem In d.lvMembList.Items
                                                               rows.Add(String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text.Trim())))
                                                           Next
                                                           d.lvMembList.Items(10).Selected = True
                                                           d.btnOK.PerformClick()
                                                       End Sub)
                         frm.btnCalc.PerformClick()
                         ' Single fails if the calculation raised no modal window or more than
                         ' one.
                         Assert.Equal("部材の選定: ", answers.Texts.Single())
                     End Using
                     ' the 23 narrow H rows; H-300×150×6.5×9 (Zx 481, Zy 67.7, Ix 7210, Iy 508):
                     ' 135/481/1.5667/1.5 + 30/67.7/1.5667/1.5 = 0.119 + 0.189 = 0.31;
                     ' δ = √(0.3425² + 0.8642²) = 0.930 cm (worked below for row 10): 600/0.930 = 645
                     Assert.Equal(23, rows.Count)
                     ' Index 9 is the tenth row. The deflection column shows 1/ followed by the
                     ' whole part of span/δ: 600/0.930 = 645.2, shown as 1/645.
                     Assert.Equal("H- 300 x 150 x 6.5 x 9|0.31|1/645", rows(9))
                     Assert.Equal("H - 346 x 174 x 6 x 9", frm.lblSection.Text)
                     ' H-346×174×6×9: Zx 638, Zy 91, Ix 11000, Iy 791 cm⁴
                     ' long term, weak axis: M = 2·6/4 = 3 kN·m, 100·0.3 t / 91 / 1.5667 = 0.21
                     Assert.Equal("3.0", Res(frm, 1))
                     ' Slot 3 holds the weak-axis stress ratio. Slots 5 and 6 hold the deflection
                     ' in mm and as a span ratio: 0.555 cm is 5.55 mm, shown with one decimal.
                     Assert.Equal("0.21", Res(frm, 3))
                     ' δ = PL³/48EI = 2·6³/48 = 9 kN·m³ = 0.9·10⁶ t·cm³ / (2050·791) = 0.555 cm
                     Assert.Equal("5.6", Res(frm, 5))
                     Assert.Equal("(1/1081)", Res(frm, 6))
                     ' wind: M 13.5 and 3.0; 135/638/1.5667/1.5 = 0.09, 30/91/1.5667/1.5 = 0.14, sum 0.23
                     Assert.Equal("13.5", Res(frm, 7))
                     Assert.Equal("0.09", Res(frm, 9))
                     Assert.Equal("0.14", Res(frm, 10))
                     Assert.Equal("0.23", Res(frm, 11))
                     ' 5wL⁴/384 = 50.625 kN·m³: 5.0625·10⁶ / (2050·11000) = 0.2245 cm; with the weak
                     ' axis 0.555: √(0.2245² + 0.555²) = 0.599 cm, 600/0.599 = 1002
                     Assert.Equal("6.0", Res(frm, 12))
                     ' Slot 12 is the combined deflection: 0.599 cm is 5.99 mm, shown as "6.0".
                     ' Slot 13 is the span ratio in parentheses.
                     Assert.Equal("(1/1002)", Res(frm, 13))
                     ' bolt: Q 9 kN on one F10T M20 (314.16 mm² × 150 N/mm² = 47.12 kN, × 1.5 in wind)
                     Assert.Equal("0.13", Res(frm, 14))
                     ' The summed ratio 0.23 stays below 1, so the label keeps its black colour.
                     ' The next test shows the red case.
                     Assert.Equal(Color.Black, frm.lblResf11.ForeColor)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Runs through mnuCalc rather than btnCalc. The default shape 3 gives explicit sizes, so no
    ''' member dialog opens and no ModalAnswers is needed.
    ''' </summary>
    <Fact>
    Public Sub BuiltUpSectionAndOverstressShowsRed()
        OnUi(Sub()
                 Using frm As New frmBeam_t
                     frm.Show()
                     Enter(frm, "BH", "20")
                     frm.mnuCalc.PerformClick()
                     ' BH-346×174×6×9 without fillets: Iy(weak) = (2·0.9·17.4³ + 32.8·0.6³)/12 = 790.8,
                     ' Zy = 90.90; M = 20·6/4 = 30 kN·m: 100·3 / 90.90 / 1.5667 = 2.11
                     Assert.Equal("30.0", Res(frm, 1))
                     Assert.Equal("2.11", Res(frm, 3))
                     ' A weak-axis ratio of 2.11 exceeds 1, and the label turns red.
                     Assert.Equal(Color.Red, frm.lblResf3.ForeColor)
                     ' Zx = (17.4·34.6³ − 16.8·32.8³)/12 / 17.3 = 616.1: 135/616.1/1.5667/1.5 = 0.09
                     Assert.Equal("0.09", Res(frm, 9))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row starts from the known case and spoils one input: an empty span, steel index 6 with
    ''' the built-up shape, an empty first size, or shape 9 with "10" as its first size. The last
    ''' column is a fragment of the expected refusal message.
    ''' </summary>
    <Theory>
    <InlineData(3, "", 0, "346", "スパン長")>
    <InlineData(3, "6", 6, "346", "角形鋼管にしか")>
    <InlineData(3, "6", 0, "", "部材サイズ")>
    <InlineData(9, "6", 0, "10", "直径")>
    Public Sub InputErrorsAreRefused(shape As Integer, span As String, mat As Integer, first As String, message As String)
        ' The fields are overwritten after Enter, so only the fields named in the row differ from
        ' the valid case.
        OnUi(Sub()
                 Using frm As New frmBeam_t
                     frm.Show()
                     Enter(frm, "err", "2")
                     frm.cboShape.SelectedIndex = shape
                     frm.txtDatf10.Text = span
                     frm.cboSteelMat.SelectedIndex = mat
                     frm.txtDatf30.Text = first
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains(message, answers.Texts.Single())
                     End Using
                     ' A refused calculation writes nothing, so result slot 3 stays empty.
                     Assert.Equal("", Res(frm, 3))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OverviewPicksALoadIntoAnEmptyPane()
        OnUi(Sub()
                 ' frmOverView is shared through Beam_t and is closed at the end of this test. A
                 ' closed form is disposed, so a fresh frmCmqShow is made whenever the old one can
                 ' no longer be shown.
                 If Beam_t.frmOverView.IsDisposed Then Beam_t.frmOverView = New frmCmqShow
                 Using frm As New frmBeam_t
                     frm.Show()
                     Active(frm)
                     ClickLink(frm.LinkCmqShow)
                     Assert.True(Beam_t.frmOverView.Visible)
                     Dim pics = Beam_t.frmOverView.Controls.OfType(Of PictureBox)().ToList()
                     ' OnClick is protected and is invoked by reflection to raise Click without a
                     ' mouse. The fifth picture box of the overview picks a load, and clicking
                     ' picCmq3 drops it into pane 3. The result is index 5, 分布荷重-1, with inputs A
                     ' and w; the third value box is disabled.
                     GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pics(4), {EventArgs.Empty})
                     GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.picCmq3, {EventArgs.Empty})
                     Assert.Equal("分布荷重-1", frm.cboCmqNum3.Text)
                     Assert.Equal("A", frm.lblInp13_0.Text)
                     Assert.Equal("w", frm.lblInp13_1.Text)
                     Assert.True(frm.txtDatf3_1.Enabled)
                     Assert.False(frm.txtDatf3_2.Enabled)
                     ' a taken pane refuses; clearing a pane asks and can keep it
                     Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.No)
                         GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.picCmq3, {EventArgs.Empty})
                         frm.cboCmqNum3.SelectedIndex = 0
                         Assert.Contains("削除した後に", answers.Texts(0))
                         Assert.Equal(2, answers.Texts.Count)
                     End Using
                     Assert.Equal(5, frm.cboCmqNum3.SelectedIndex)
                     ' the drawn picture: values given, 図 chosen
                     frm.txtDatf10.Text = "6"
                     frm.txtDatf3_0.Text = "2" : frm.txtDatf3_1.Text = "1"
                     frm.TabControl1.SelectedIndex = 1
                     frm.radPic3_1.Checked = True
                     Assert.True(frm.LinkRedraw3.Visible)
                     ClickLink(frm.LinkRedraw3)
                     Beam_t.frmOverView.Close()
                     ' Once the overview is closed, the test expects cmq_sel back at -1.
                     Assert.Equal(-1, cmq_sel)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OptionsDialogOpens()
        OnUi(Sub()
                 Using frm As New frmBeam_t
                     frm.Show()
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmMatJis).radFb0.Checked = True
                                                           CType(f, frmMatJis).btnOk.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuJIS.PerformClick()
                         Assert.Equal("オプション: ", answers.Texts.Single())
                     End Using
                     Assert.Equal(0, new_fb)
                     frm.mnuNew.PerformClick()
                     Assert.Equal(1, new_fb)
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 ' counter is shared module state, and lblCount shows the same number. ToolBar1
                 ' button 4 copies the last confirmed case B3 into the inputs: title, P 3 and the
                 ' H size 346.
                 Using frm = WithCases(3)
                     Assert.Equal(3, counter)
                     Assert.Equal("3", frm.lblCount.Text)
                     Assert.Equal("", frm.txtTitle.Text)
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("B3", frm.txtTitle.Text)
                     Assert.Equal("3", frm.txtDatf3_0.Text)
                     Assert.Equal("346", frm.txtDatf30.Text)
                     ' mnuCopy2 lets the title dialog choose which case to copy. Picking index 0
                     ' brings back B1.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("B1", frm.txtTitle.Text)
                     ' Selecting index 2 (B3) and moving it up reorders B1, B2, B3 into B1, B3,
                     ' B2. mnuCopy1 then copies the new last case, so the title reads B2.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("B2", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           ' BeginInvoke posts the OK click so it runs after
                                                           ' the handler returns, inside the delete dialog's
                                                           ' own message loop. The following Yes answers the
                                                           ' confirmation. Deleting checked index 0 removes B1
                                                           ' and leaves 2 cases.
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     ' Confirming B4 through ToolBar2 button 0 works like mnuWrite and brings the
                     ' count back to 3. Button 1 opens the update window.
                     Enter(frm, "B4", "4")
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
                     ' The update window opens on the last case, B3, at position "3 / 3". P 3
                     ' gives a weak-axis ratio of 0.32.
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("B3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     ' P 3: 100·0.45 / 90.90 / 1.5667 = 0.32
                     Assert.Equal("0.32", Res(u, 3))
                     u.mnuBefore.PerformClick()
                     Assert.Equal("B2", u.cboTitle.Text)
                     ' ToolBar2 buttons 1 and 2 step backward and forward like mnuBefore and
                     ' mnuNext: B2 to B1 and back to B2.
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("B1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("B2", u.cboTitle.Text)
                     ' Invoking the protected OnDropDown makes the following SelectedIndex change
                     ' act as a pick from an opened list. The arrow-key case without it is tested
                     ' separately below.
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("B1", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored case
                     u.txtDatf3_0.Text = "20"
                     u.btnCalc.PerformClick()
                     Assert.Equal("2.11", Res(u, 3))
                     Assert.Equal(Color.Red, u.lblResf3.ForeColor)
                     u.mnuNext.PerformClick()
                     u.mnuBefore.PerformClick()
                     Assert.Equal("20", u.txtDatf3_0.Text)
                     u.txtDatf3_0.Text = "99"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("20", u.txtDatf3_0.Text)
                     ' Erasing B1 with Yes leaves 2 cases. The window then shows B2 as "1 / 2".
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("B2", u.cboTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' A wheel delta of 120 on the title box raises exactly one message, which
                         ' is answered with Ok. Only the count of messages is checked, not their
                         ' text.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     ' ToolBar2 button 0 in the update window returns to the main form.
                     PressTool(u.ToolBar2, 0)                ' add: back to the main form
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
                     ' Both picks are made without OnDropDown, the arrow-key path. The title box
                     ' must still read B3 after the jump from index 0 to index 2.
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
                 ' Erasing the single case brings the counter to 0. The next written case, B9,
                 ' must be the one the update window opens on.
                 Using frm = WithCases(1)
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     Enter(frm, "B9", "9")
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("B9", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTripThroughTheUpdateWindow()
        OnUi(Sub()
                 ' The saved file is a 5-byte header followed by one 357-byte record per case, so
                 ' 2 cases give 5 + 714 = 719 bytes. The flag byte 11 is new_jis 1 plus 10 ×
                 ' unit_si 1.
                 Dim file = TempFile("round.S03")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     ' count, data_id 2700 + job 3, flag new_jis + 10·unit_si, then the 357-byte records
                     Assert.Equal(5 + 2 * 357, b.Length)
                     Assert.Equal(2S, BitConverter.ToInt16(b, 0))
                     Assert.Equal(2703S, BitConverter.ToInt16(b, 2))
                     Assert.Equal(11, CInt(b(4)))
                     ' mnuNew is confirmed with Yes and empties the job (counter 0). ToolBar1
                     ' button 0 then reads both cases back and opens the update window on the last
                     ' one, B2.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Dim u = Update0()
                     Assert.Equal(2, counter)
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("2", u.txtDatf3_0.Text)
                     Assert.Equal("集中荷重-1", u.cboCmqNum3.Text)
                     Assert.Equal("0.21", Res(u, 3))
                     ' the update window edits and saves the file it came from
                     u.txtDatf3_0.Text = "3"
                     u.btnCalc.PerformClick()
                     IO.File.Delete(file)
                     PressTool(u.ToolBar1, 1)                ' 上書き保存 of the update window
                     Assert.Equal(0, t_count)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         u.mnuOpen.PerformClick()
                     End Using
                     Assert.Equal("3", Update0().txtDatf3_0.Text)
                     ' the older layout (048's converter: 2610) over the same file reads back as well
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file), ModalAnswers.Yes)
                         u.mnuNameOld.PerformClick()
                     End Using
                     Assert.Equal(2610S, BitConverter.ToInt16(IO.File.ReadAllBytes(file), 2))
                     counter = 0
                     Assert.True(read_data(file, 0) > 0)
                     Assert.Equal(2, counter)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 ' A leftover zip is removed first so the content check reads only what this save
                 ' wrote.
                 Dim zip = TempFile("wind.zip")
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           CType(f, frmWriteZip).TextBox1.Text = "wind"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' Zip headers store entry names uncompressed. Decoding the raw bytes as ASCII
                     ' therefore shows "wind.S03", built from the "wind" typed in frmWriteZip.
                     Assert.Contains("wind.S03", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' After mnuNew clears the job, frmReadZip's OK reads the default entry,
                     ' giving 2 cases with B2 shown last.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("B2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("wind.xml"), htm = TempFile("wind.htm")
                 Using frm = WithCases(2)
                     ' One export writes the XML, the HTML and the style sheet. Each case becomes
                     ' one Record element, so 2 cases give 2 Records, and the HTML carries the
                     ' title B2.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.chkHtm.Checked = True
                                                           x.chkXsl.Checked = True
                                                           x.txtHtmPath.Text = htm
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Contains("B2", IO.File.ReadAllText(htm))
                     ' The import is answered with Yes first and the file name second, and it ends
                     ' with 2 cases in the update window.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("B2", u.cboTitle.Text)
                     ' the export keeps each axis's loads in order: the weak axis's one comes back in pane 3
                     Assert.Equal("集中荷重-1", u.cboCmqNum2.Text)
                     Assert.Equal("2", u.txtDatf2_0.Text)
                     ' The size and the pane-0 wind load come back unchanged.
                     Assert.Equal("346", u.txtDatf30.Text)
                     Assert.Equal("分布荷重-1", u.cboCmqNum0.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.chkHtm.Checked = False
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     ' After the file is spoiled, the import reports that nothing could be read.
                     ' counter stays 2 and get_title(2) still returns B2, so no partial record
                     ' replaced the cases.
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("B2", get_title(2))
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 ' The save is answered with the file name and then No to opening the PDF. The
                 ' file is read after the form is disposed: its first four characters must be
                 ' %PDF, and its text must carry the title and the heading.
                 Dim pdf = TempFile("wind.pdf")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 Dim text = PdfText(pdf)
                 Assert.Contains("B2", text)
                 Assert.Contains("耐風梁の設計", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintStyleAndPrint()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     ' ToolBar1 button 3 opens a print preview, which the Previewed answer closes.
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     ' Unchecking the first case before previewing leaves onoff(1) at 0 and
                     ' onoff(2) at 1, so onoff is indexed from 1 by case position.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Previewed)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     ' PreviewPrintController renders pages into memory instead of sending them to
                     ' a printer. The added handler counts PrintPage events, so at least one page
                     ' must be drawn, and pr_data_count reads 0 afterward.
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                     Assert.Equal(0, pr_data_count)
                 End Using
             End Sub)
    End Sub

    ' The selection ends with the case that fills the first page; the unselected one after it
    ' must not start a second, empty page.
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoEmptyPage()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' The first print runs before pr_xn and pr_yn are read, and the handler stays
                     ' attached, so drawn is reset before the counted print.
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Dim full = pr_xn * pr_yn                           ' cases on one page
                     ' B1 is at list index 0, and K1 to Kfull sit at indices 1 to full. Unchecking
                     ' index full drops Kfull and leaves exactly full cases selected, one page.
                     ' For example, full = 6 gives 7 cases, 6 selected and 1 page drawn.
                     For k As Integer = 1 To full
                         Enter(frm, "K" & k, "1")
                         frm.mnuWrite.PerformClick()
                     Next
                     drawn = 0
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(full, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     Assert.Equal(1, drawn)
                 End Using
             End Sub)
    End Sub

    ' ---- start, help and end -------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStaysInForce()
        OnUi(Sub()
                 ' get_user_info returns False and shows exactly one message, answered with Ok.
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     Assert.False(get_user_info())
                     Assert.Contains("起動情報に誤りがあります", answers.Texts.Single())
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpWithoutItsFileAndEndAsks()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' Neither help command opens anything when no help file is present. mnuEnd
                     ' then asks about ending without saving; Cancel keeps the form visible.
                     frm.mnuContents.PerformClick()          ' no help file here: nothing opens
                     frm.mnuSearch.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub
End Class
