''' <summary>
''' 荷重項の計算 (R15): each job through frmCmq0 / frmCmq00, the shared dialogs frmCmqShow and
''' frmName, and the rules they rest on. The known beam: span 6 m, own weight 10 kN/m (C = wL²/12 = 30,
''' M0 = wL²/8 = 45, Q = wL/2 = 30) with a point load P at mid-span (C = PL/8, M0 = PL/4, Q = P/2).
''' </summary>
Public Class CmqTests
    Public Sub New()
        ' xUnit builds a new instance of the class for each test, so RcFamily.Start runs on the UI
        ' thread before every test, through OnUi like the test bodies.
        OnUi(AddressOf RcFamily.Start)
    End Sub

    Private Shared Function TempFile(name As String) As String
        ' Test files go under RcFamily.Work, so a file from an earlier run keeps its name and is
        ' overwritten or reopened from the same place.
        Return Path.Combine(RcFamily.Work, name)
    End Function

    ''' <summary>
    ''' Fills the known beam (span 6, own weight 10) with one point load P in slot 0 and a title,
    ''' but does not confirm it. The caller writes or calculates afterwards, so a test can change a
    ''' field in between, as MissingSpanIsRefused does with the span.
    ''' </summary>
    Private Shared Sub Enter(frm As frmCmq0, title As String, p As String)
        frm.txtDatf10.Text = "6"
        frm.txtDatf11.Text = "10"
        frm.cboCmqNum0.SelectedIndex = 1              ' 集中荷重-1
        frm.txtDatf0_0.Text = p
        frm.txtTitle.Text = title
    End Sub

    ''' <summary>A shown frmCmq0 with n confirmed cases titled B1..Bn, P = 10·i.</summary>
    Private Shared Function WithCases(n As Integer) As frmCmq0
        ' The cases are confirmed in order with P = 10, 20, 30, so the last case written is always
        ' Bn. Several tests rely on that when the update window opens on the last case.
        Dim frm As New frmCmq0
        frm.Show()
        ' The window is activated before the first write so that the job's dialogs and reads of
        ' Form.ActiveForm find this window.
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, "B" & i, CStr(10 * i))
            ' Each write stores the entered case and empties the title box;
            ' WriteCopySortDeleteAndToolbars checks this after three writes.
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmCmq00
        ' The update window is looked up among the open forms rather than returned by the menu or
        ' toolbar that opened it. Last picks the most recently listed frmCmq00. Activating it
        ' makes it read its current case, so its fields show that case before the caller asserts
        ' on them.
        Dim u = Application.OpenForms.OfType(Of frmCmq00)().Last()
        Active(u)
        Return u
    End Function

    ''' <summary>
    ''' XSetInputFocus comes from Xlib. Here it is called with the display and window handles taken
    ''' from the X11 WinForms backend.
    ''' </summary>
    <Runtime.InteropServices.DllImport("libX11")>
    Private Shared Function XSetInputFocus(d As IntPtr, w As IntPtr, revert As Integer, time As IntPtr) As Integer
    End Function

    ''' <summary>Gives the window the focus and its Activated event, as a window manager does on a
    ''' click (Xvfb alone does neither): frmCmq00 reads its case on Activated, and the jobs place
    ''' their dialogs at Form.ActiveForm.</summary>
    Private Shared Sub Active(f As Form)
        ' The display handle and the per-window Hwnd record are internal to the X11 backend, so
        ' they are reached by reflection. The Mapped property tells whether the X server has made
        ' the window viewable yet.
        Dim x11 = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11")
        Dim display = CType(x11.GetField("DisplayHandle", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), IntPtr)
        Dim hwnd = GetType(Form).Assembly.GetType("System.Windows.Forms.Hwnd")
        Dim h = hwnd.GetMethod("ObjectFromHandle", BindingFlags.Public Or BindingFlags.Static).Invoke(Nothing, {f.Handle})
        Dim mapped = hwnd.GetProperty("Mapped", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The wait is at most 50 rounds of 10 ms plus pending messages, about half a second. After
        ' that the method goes on without the focus call.
        For i As Integer = 1 To 50                   ' a window just shown is mapped a little later
            If CBool(mapped.GetValue(h)) Then Exit For
            Application.DoEvents() : Threading.Thread.Sleep(10)
        Next
        ' Xlib rejects focus on a window that is not viewable, so focus is set only once Mapped is
        ' true. IntPtr.Zero as the time is Xlib's CurrentTime.
        If CBool(mapped.GetValue(h)) Then XSetInputFocus(display, f.Handle, 2, IntPtr.Zero)
        ' OnActivated is raised directly whether or not the focus call ran, so frmCmq00 always
        ' reloads its case even when the window never got mapped.
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
        ' DoEvents lets the handlers queued by the activation run before the caller goes on.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Raises the toolbar's ButtonClick for button i as a mouse click would, so the job's handler
    ''' runs with that button. The indices follow the toolbar layout; for ToolBar1 the tests use 0
    ''' open, 1 save, 2 print, 3 preview and 4 copy.
    ''' </summary>
    Private Shared Sub PressTool(tb As ToolBar, i As Integer)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(i))})
    End Sub

    Private Shared Sub Link(l As LinkLabel)
        ' Only the first link of the label is clicked; the jobs' links used here each carry one
        ' link over the whole text.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l, {New LinkLabelLinkClickedEventArgs(l.Links(0))})
    End Sub

    Private Shared Sub ClickOn(c As Control)
        ' PictureBox has no PerformClick, so Click is raised through the protected OnClick. The
        ' overview's pictures and the picCmq slots are hit this way.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Function Results(frm As Form) As String
        ' The five result labels lblResf0..lblResf4 are searched by name through the whole control
        ' tree, so the same helper serves frmCmq0 and frmCmq00. First throws if a label is
        ' missing. Each text is trimmed and the five are joined by single spaces. A blank label
        ' therefore leaves extra spaces rather than shifting the others.
        Return String.Join(" ", Enumerable.Range(0, 5).Select(Function(i) ModalAnswers.AllControls(frm).First(Function(c) c.Name = "lblResf" & i).Text.Trim()))
    End Function

    ''' <summary>Ticks the first case in frmDelete, presses OK and confirms.</summary>
    Private Shared ReadOnly DeleteFirst() As Action(Of Form) = {ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes}

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub CalcShowsLoadTermsOfKnownBeam()
        OnUi(Sub()
                 Using frm As New frmCmq0
                     frm.Show()
                     Enter(frm, "known", "10")
                     ' btnCalc only calculates; nothing is stored, so no case count changes here.
                     frm.btnCalc.PerformClick()
                     ' With P = 10: C = 30 + 10·6/8 = 37.5 on both ends, M0 = 45 + 10·6/4 = 60.0,
                     ' Q = 30 + 10/2 = 35.0 on both ends.
                     Assert.Equal("37.5 37.5 60.0 35.0 35.0", Results(frm))
                     ' a second load adds its terms: 分布荷重-1, A·w = 1 m × 8 kN/m² over the span
                     frm.cboCmqNum1.SelectedIndex = 5
                     ' Choosing 分布荷重-1 relabels slot 1's inputs: the first becomes A, the unit
                     ' shows kN/m2, and the third field is disabled because this type takes two
                     ' values.
                     Assert.Equal("A", frm.lblInp11_0.Text)
                     Assert.Equal("kN/m2", frm.lblInp21_1.Text)
                     Assert.False(frm.txtDatf1_2.Enabled)
                     frm.txtDatf1_0.Text = "1"
                     frm.txtDatf1_1.Text = "8"
                     ' mnuCalc gives the same calculation as btnCalc and sums the terms of every
                     ' filled slot.
                     frm.mnuCalc.PerformClick()
                     ' A·w = 1·8 = 8 kN/m over 6 m adds C = 8·36/12 = 24, M0 = 8·36/8 = 36 and Q =
                     ' 8·6/2 = 24. So 37.5 + 24 = 61.5, 60 + 36 = 96.0 and 35 + 24 = 59.0.
                     Assert.Equal("61.5 61.5 96.0 59.0 59.0", Results(frm))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub CantileverShowsOnlyRootMomentAndShear()
        OnUi(Sub()
                 Using frm As New frmCmq0
                     frm.Show()
                     ' Switching to a cantilever rebuilds the load type list and disables the M0
                     ' choice, since a cantilever has no mid-span moment.
                     frm.radDati11.Checked = True
                     Assert.Equal(5, frm.cboCmqNum0.Items.Count)      ' なし + 片持梁-1..4
                     Assert.False(frm.cboM0.Enabled)
                     frm.txtDatf10.Text = "2"
                     frm.txtDatf11.Text = "5"
                     frm.cboCmqNum0.SelectedIndex = 2                 ' 片持梁-2: P at the tip
                     frm.txtDatf0_0.Text = "10"
                     frm.btnCalc.PerformClick()
                     ' M = PL + wL²/2 = 20 + 10, Q = P + wL = 10 + 10
                     Assert.Equal("30.0", frm.lblResf0.Text.Trim())
                     Assert.Equal("20.0", frm.lblResf3.Text.Trim())
                     ' Only the root moment (lblResf0) and the root shear (lblResf3) are filled;
                     ' lblResf2 and lblResf4 stay blank.
                     Assert.Equal("", frm.lblResf2.Text.Trim() & frm.lblResf4.Text.Trim())
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub MissingSpanIsRefused()
        OnUi(Sub()
                 Using frm As New frmCmq0
                     frm.Show()
                     Enter(frm, "no span", "10")
                     ' The span is cleared after Enter, so every other field holds a valid value
                     ' and only the missing span can cause the refusal.
                     frm.txtDatf10.Text = ""
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         ' Single also proves that exactly one message box appeared.
                         Assert.Contains("スパン長", answers.Texts.Single())
                     End Using
                     ' After the refused calculation all five result labels are blank, so the
                     ' joined text trims to empty.
                     Assert.Equal("", Results(frm).Trim())
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Writing runs the same check and shows its message again. The count
                         ' asserted next proves that nothing was stored.
                         frm.mnuWrite.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                 End Using
             End Sub)
    End Sub

    ' ---- load inputs and the shared dialogs ------------------------------------------

    <Fact>
    Public Sub LoadTypeComboAndPictureOptions()
        OnUi(Sub()
                 Using frm As New frmCmq0
                     frm.Show()
                     ' Index 7 is a five-value type, so all five input labels get letters and the
                     ' fifth field is enabled.
                     frm.cboCmqNum0.SelectedIndex = 7                 ' 分布荷重-3: A B C D w
                     Assert.Equal("ABCDw", String.Concat(frm.lblInp10_0.Text, frm.lblInp10_1.Text, frm.lblInp10_2.Text, frm.lblInp10_3.Text, frm.lblInp10_4.Text))
                     Assert.True(frm.txtDatf0_4.Enabled)
                     ' The redraw link only appears for the drawn-picture option radPic0_1; it
                     ' stays hidden for the default picture.
                     Assert.False(frm.LinkRedraw0.Visible)
                     frm.radPic0_1.Checked = True                     ' 姿図 drawn by c_shape_r
                     Assert.True(frm.LinkRedraw0.Visible)
                     Link(frm.LinkRedraw0)
                     ' back to なし asks first; No keeps the load type
                     Using answers As New ModalAnswers(ModalAnswers.No)
                         frm.cboCmqNum0.SelectedIndex = 0
                         Assert.Single(answers.Texts)
                     End Using
                     Assert.Equal(7, frm.cboCmqNum0.SelectedIndex)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OverviewPicksLoadTypeIntoEmptySlot()
        OnUi(Sub()
                 Using frm As New frmCmq0
                     frm.Show()
                     ' The overview is placed at Form.ActiveForm, so the data window is activated
                     ' first.
                     Active(frm)
                     Link(frm.LinkCmqShow)
                     ' The overview is one shared form kept in Cmq0; the test reaches it there
                     ' rather than through the link.
                     Dim show = Cmq0.frmOverView
                     Assert.True(show.Visible)
                     Assert.Equal(1, cmq_load)
                     Dim pics = show.Controls.OfType(Of PictureBox)().ToList()
                     ' The overview holds one picture per load type.
                     Assert.Equal(MAX_CMQ_TYPE, pics.Count)
                     ' Clicking a picture only records the pick in cmq_sel, here 8. A slot picture
                     ' clicked afterwards receives it.
                     ClickOn(pics(8))
                     Assert.Equal(8, cmq_sel)
                     ClickOn(frm.picCmq2)
                     Assert.Equal("三角形荷重-2", frm.cboCmqNum2.Text)
                     Assert.Equal("A", frm.lblInp12_0.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' The first message comes from a filled slot, which has to be cleared
                         ' before it can take a new type. The second comes from a cantilever type
                         ' (picture 17) dropped onto a simple beam. Texts(0) and Texts(1) keep
                         ' that order.
                         ClickOn(frm.picCmq2)                         ' slot taken
                         ClickOn(pics(17))
                         ClickOn(frm.picCmq3)                         ' a cantilever on a simple beam
                         Assert.Contains("削除した後に", answers.Texts(0))
                         Assert.Contains("セットできません", answers.Texts(1))
                     End Using
                     ' The refused cantilever left slot 3 at なし.
                     Assert.Equal(0, frm.cboCmqNum3.SelectedIndex)
                     ' 4 a row instead of 3, kept as cmq_style
                     Dim w = show.ClientSize.Width
                     ' The last radio button sets four pictures a row; the choice is stored in the
                     ' shared cmq_style, and the window widens to fit.
                     show.Controls.OfType(Of RadioButton)().Last().Checked = True
                     Assert.Equal(1, cmq_style)
                     Assert.True(show.ClientSize.Width > w)
                     ' closing hides it and drops the pick; the link shows it again
                     show.Close()
                     Assert.False(show.Visible)
                     Assert.False(show.IsDisposed)
                     Assert.Equal(-1, cmq_sel)
                     ClickOn(frm.picCmq3)
                     Assert.Equal(0, frm.cboCmqNum3.SelectedIndex)
                     ' The same hidden instance is shown again, so the test can close it once more
                     ' at the end.
                     Link(frm.LinkCmqShow)
                     Assert.True(show.Visible)
                     show.Close()
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub NameDialogEditsTheLoadName()
        OnUi(Sub()
                 Using frm As New frmCmq0
                     frm.Show()
                     Active(frm)
                     ' Captures what frmName showed before the edit, so the test can check how a
                     ' "-" name is presented.
                     Dim shown As String = Nothing
                     ' Then_Ok runs the action on the dialog and then presses OK.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                 Dim d = CType(f, frmName)
                                                                                 shown = d.txtName.Text
                                                                                 d.txtName.Text = " beam A "
                                                                             End Sub))
                         Link(frm.LinkName0)
                     End Using
                     ' The stored name " beam A " comes back trimmed, as the next assert shows.
                     Assert.Equal("", shown)                          ' "-" is shown empty
                     Assert.Equal("beam A", frm.lblName0.Text)
                     ' Cancel leaves the label as it was.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         Link(frm.LinkName0)
                     End Using
                     Assert.Equal("beam A", frm.lblName0.Text)
                     ' An empty name is stored as "-", the same marker that frmName shows as an
                     ' empty box.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmName).txtName.Text = ""))
                         Link(frm.LinkName0)
                     End Using
                     Assert.Equal("-", frm.lblName0.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 ' Three confirmed cases B1..B3 with P = 10, 20, 30; the count label follows
                 ' counter.
                 Using frm = WithCases(3)
                     Assert.Equal(3, counter)
                     Assert.Equal("3", frm.lblCount.Text)
                     Assert.Equal("", frm.txtTitle.Text)
                     ' Button 4 copies the last case, B3 with P = 30, into the input fields.
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("B3", frm.txtTitle.Text)
                     Assert.Equal("30", frm.txtDatf0_0.Text)
                     ' mnuCopy2 copies the case picked in frmTitle; index 0 is B1.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("B1", frm.txtTitle.Text)
                     ' In frmSort, B3 (index 2) is selected and moved up, so the order becomes B1,
                     ' B3, B2.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                 Dim s = CType(f, frmSort)
                                                                                 s.lstTitle.SelectedIndex = 2
                                                                                 s.btnUp.PerformClick()
                                                                             End Sub))
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     ' mnuCopy1 copies the last case, which after the sort is B2 rather than B3.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("B2", frm.txtTitle.Text)
                     ' DeleteFirst ticks list item 0 (B1), presses OK and answers Yes, leaving B3
                     ' and B2.
                     Using answers As New ModalAnswers(DeleteFirst)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "B4", "40")
                     ' Toolbar button 0 confirms like mnuWrite, so the fourth case makes three
                     ' again.
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     ' Button 1 opens the update window, which shows the last stored case, B4.
                     Assert.Equal("B4", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowBrowsesEditsAndErases()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     ' The update window opens on the last case; its count reads "current /
                     ' total".
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("B3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     ' Before and next move one case at a time: B3, then B2 by menu, B1 by
                     ' toolbar, then B2 by toolbar and B3 by menu.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("B2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("B1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     u.mnuNext.PerformClick()
                     Assert.Equal("B3", u.cboTitle.Text)
                     ' Raising DropDown first makes the selection a pick from the opened list, so
                     ' the window loads the chosen case B1 and its results.
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("B1", u.cboTitle.Text)
                     ' Known beam with P = 10.
                     Assert.Equal("37.5 37.5 60.0 35.0 35.0", Results(u))
                     ' an edit is recalculated and stored; 元に戻す rereads the stored case
                     u.txtDatf0_0.Text = "40"
                     ' With P = 40: C = 30 + 40·6/8 = 60.0, M0 = 45 + 40·6/4 = 105.0, Q = 30 +
                     ' 40/2 = 50.0.
                     u.btnCalc.PerformClick()
                     Assert.Equal("60.0 60.0 105.0 50.0 50.0", Results(u))
                     u.txtDatf0_0.Text = "99"
                     ' mnuReturn rereads the stored case. Getting 40 back proves that btnCalc
                     ' stored the edit and that the unsaved 99 is dropped.
                     u.mnuReturn.PerformClick()
                     Assert.Equal("40", u.txtDatf0_0.Text)
                     ' the update window takes picks from the overview and names too
                     Link(u.LinkCmqShow)
                     ' The first overview picture is 集中荷重-1. The window is then activated and slot
                     ' 1 clicked, so the pick lands in the update window's slot 1.
                     ClickOn(Cmq0.frmOverView.Controls.OfType(Of PictureBox)().First())
                     Active(u) : ClickOn(u.picCmq1)
                     Assert.Equal("集中荷重-1", u.cboCmqNum1.Text)
                     Cmq0.frmOverView.Close()
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmName).txtName.Text = "post"))
                         Link(u.LinkName1)
                     End Using
                     Assert.Equal("post", u.lblName1.Text)
                     ' Erasing B1 leaves two cases, and the window moves to the first remaining
                     ' one, "1 / 2".
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     ' Deleting the first remaining case leaves only B3, which the window shows.
                     Using answers As New ModalAnswers(DeleteFirst)
                         Active(u) : u.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(1, counter)
                     Assert.Equal("B3", u.cboTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' A wheel turn of one notch (delta 120) over the title combo shows a
                         ' message instead of changing the case; the test answers it with Ok.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Contains("ホイール", answers.Texts.Single())
                     End Using
                     PressTool(u.ToolBar2, 0)                ' add: back to the data window
                     u.mnuAdd.PerformClick()
                     ' Closing hides the update window; the Using still disposes the data window.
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
                     ' The update window is opened on the only case, and that case is erased
                     ' through it, so it stays open with no case.
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' The data window is active again before the new case is entered, as
                     ' WithCases does.
                     Active(frm)
                     Enter(frm, "B9", "90")
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("B9", Update0().cboTitle.Text)
                     ' Both the title and P = 90 show the new case, not remains of the erased one.
                     Assert.Equal("90", Update0().txtDatf0_0.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.</summary>
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' The selection is set directly without DropDown, as the arrow keys would set
                     ' it. The last pick, index 2, is B3.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("B3", u.cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        OnUi(Sub()
                 Dim file = TempFile("round.R15")
                 Using frm = WithCases(2)
                     ' Copying the last case brings B2 with P = 20. The options, name and title
                     ' are changed before it is written as a third case, B3.
                     frm.mnuCopy1.PerformClick()
                     frm.cboM0.SelectedIndex = 1
                     frm.cboQ0.SelectedIndex = 1
                     frm.chkDati20.Checked = True
                     frm.lblName0.Text = "end"
                     frm.txtTitle.Text = "B3"
                     frm.mnuWrite.PerformClick()
                     ' The save dialog is answered with the file path.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim head = IO.File.ReadAllBytes(file)
                     ' A 5-byte head followed by 306 bytes per case: 5 + 918 = 923.
                     Assert.Equal(2 + 2 + 1 + 3 * 306, head.Length)
                     Assert.Equal(1815, BitConverter.ToInt16(head, 2))  ' data_id_r2 of job 15
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' mnuNew asks before dropping the cases; Yes empties them.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Opening loads all three cases and shows the update window on the last.
                         ' B3 carries the options and name that were set, and P = 20 from the
                         ' copy.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(3, counter)
                     Dim u = Update0()
                     Assert.Equal("B3", u.cboTitle.Text)
                     Assert.Equal(1, u.cboM0.SelectedIndex)
                     Assert.Equal(1, u.cboQ0.SelectedIndex)
                     Assert.True(u.chkDati20.Checked)
                     Assert.Equal("end", u.lblName0.Text)
                     Assert.Equal("20", u.txtDatf0_0.Text)
                     ' 上書き保存 writes the same file again
                     IO.File.Delete(file)
                     ' Button 1 writes to the path last saved to, so the deleted file reappears
                     ' without a file dialog.
                     PressTool(frm.ToolBar1, 1)
                     Assert.True(IO.File.Exists(file))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub OldFormatIsWrittenAndConvertedBack()
        OnUi(Sub()
                 Dim file = TempFile("old.R15")
                 Using frm = WithCases(2)
                     frm.mnuCopy1.PerformClick()
                     frm.lblName0.Text = "gone"
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' mnuNameOld writes the older layout, with VERSION_ID at offset 2 in
                         ' place of the job's data id.
                         frm.mnuNameOld.PerformClick()
                     End Using
                     Dim head = IO.File.ReadAllBytes(file)
                     Assert.Equal(VERSION_ID, BitConverter.ToInt16(head, 2))
                     ' 201 bytes per case instead of 306, 105 fewer per case: 5 + 3·201 = 608.
                     Assert.Equal(2 + 2 + 1 + 3 * 201, head.Length)   ' the five names dropped
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuOpen.PerformClick()
                     End Using
                     Dim u = Update0()
                     Assert.Equal(3, counter)
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("20", u.txtDatf0_0.Text)
                     ' The old records carry no names, so the converted case shows the "-"
                     ' default.
                     Assert.Equal("-", u.lblName0.Text)             ' cmq0_convert: 306 bytes again
                     ' FilWrk holds the converted cases at 306 bytes each: 3·306 = 918.
                     Assert.Equal(3 * 306L, New FileInfo(FilWrk).Length)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("cases.zip")
                 ' Starts from no archive, so the archive read back holds only this run's entry.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       ModalAnswers.Then_Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "cmq"))
                         Active(frm) : frm.mnuSaveZip.PerformClick()
                     End Using
                     ' The archive entry's name is stored as plain bytes in the zip headers, so an
                     ' ASCII search finds cmq.R15.
                     Assert.Contains("cmq.R15", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' Opening the archive takes a file name and then an Ok to a message; the two
                     ' cases return, ending with B2.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), ModalAnswers.Ok)
                         Active(frm) : frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("B2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("cmq.xml"), htm = TempFile("cmq.htm")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                 Dim x = CType(f, frmExpXml)
                                                                                 x.txtXmlPath.Text = xml
                                                                                 x.chkHtm.Checked = True
                                                                                 x.chkXsl.Checked = True
                                                                                 x.txtHtmPath.Text = htm
                                                                             End Sub))
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' One Record element per case, with the load type written by name.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Equal("集中荷重-1", doc.GetElementsByTagName("LoadName")(0).InnerText)
                     Assert.Contains("60.0", IO.File.ReadAllText(htm))        ' M0 of B1
                     ' Import answers a question first and the file dialog second.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     ' Two cases before and two after, so the import replaced the cases rather
                     ' than adding to them.
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("20", u.txtDatf0_0.Text)
                     Assert.Equal("6", u.txtDatf10.Text)
                     ' B2 with P = 20: C = 30 + 20·6/8 = 45.0, M0 = 45 + 20·6/4 = 75.0, Q = 30 +
                     ' 20/2 = 40.0.
                     Assert.Equal("45.0 45.0 75.0 40.0 40.0", Results(u))
                 End Using
             End Sub)
    End Sub

    ''' <summary>A record of span 0 in the XML is refused and leaves no slot: the other two follow on.</summary>
    <Fact>
    Public Sub XmlImportSkipsARecordItCannotCalculate()
        OnUi(Sub()
                 Dim xml = TempFile("span0.xml")
                 Using frm = WithCases(3)
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                 Dim x = CType(f, frmExpXml)
                                                                                 x.txtXmlPath.Text = xml
                                                                                 x.chkHtm.Checked = False
                                                                             End Sub))
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' The second record's span, B2's, is set to 0; B1 and B3 stay valid.
                     doc.GetElementsByTagName("スパン長")(1).InnerText = "0"
                     doc.Save(xml)
                     ' The Ok answers the refusal of the span-0 record.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml), ModalAnswers.Ok)
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     ' Only two cases came in, and the last is B3 with P = 30, so the record after
                     ' the refused one was still read.
                     Assert.Equal("B3", u.cboTitle.Text)
                     Assert.Equal("30", u.txtDatf0_0.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlImportOfBrokenFileKeepsCases()
        OnUi(Sub()
                 Dim bad = TempFile("bad.xml")
                 ' The file ends inside its first Record, so no record can be read.
                 IO.File.WriteAllText(bad, "<荷重項の計算><Record><Name>x</Name>")
                 Using frm = WithCases(1)
                     t_count = 0
                     ' Unlike the valid imports, this one gets no Yes answer: the file dialog
                     ' comes first, then the message.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(bad), ModalAnswers.Ok)
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(1, counter)
                     ' The one case is intact: copying the last case still gives B1.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("B1", frm.txtTitle.Text)
                 End Using
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                 Dim x = CType(f, frmExpXml)
                                                                                 x.txtXmlPath.Text = xml
                                                                                 x.chkHtm.Checked = False
                                                                             End Sub))
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' The count stays 2, and the update window still opens on B2.
                     Assert.Equal(2, counter)
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("B2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowSavesOpensExportsAndPrints()
        OnUi(Sub()
                 ' The zip is removed first, as in ZipSaveAndOpen.
                 Dim file = TempFile("upd.R15"), zip = TempFile("upd.zip"), xml = TempFile("upd.xml"), pdf = TempFile("upd.pdf")
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     u.txtDatf0_0.Text = "50"                ' saving stores the shown case first
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         u.mnuName.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), ModalAnswers.Then_Ok(Sub(f) CType(f, frmWriteZip).TextBox1.Text = "upd"))
                         Active(u) : u.mnuSaveZip.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmExpXml).txtXmlPath.Text = xml))
                         Active(u) : u.mnuExpXml.PerformClick()
                     End Using
                     ' The PDF dialog takes a path, and No answers whether to open the finished
                     ' PDF.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         u.mnuPdf.PerformClick()
                     End Using
                     Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                     ' Preview, data print and print setup each show one dialog, answered in that
                     ' order, so three texts are counted.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel, ModalAnswers.Cancel, ModalAnswers.Ok)
                         PressTool(u.ToolBar1, 3)            ' preview
                         Active(u) : u.mnuDataPrint.PerformClick()
                         Active(u) : u.mnuPrnset.PerformClick()
                         Assert.Equal(3, answers.Texts.Count)
                     End Using
                     ' A PreviewPrintController renders the pages in memory, so printing needs no
                     ' printer.
                     u.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         PressTool(u.ToolBar1, 2)            ' print
                     End Using
                     Assert.Equal(0, pr_data_count)
                     ' each open below follows the erasing of a case, and brings both back
                     Dim opens() As Action = {Sub() PressTool(u.ToolBar1, 0), Sub() u.mnuOpenZip.PerformClick(), Sub() u.mnuImpXml.PerformClick()}
                     Dim answer()() As Action(Of Form) = {({ModalAnswers.FileName(file)}), ({ModalAnswers.FileName(zip), ModalAnswers.Ok}), ({ModalAnswers.FileName(xml)})}
                     For i As Integer = 0 To 2
                         Using answers As New ModalAnswers(ModalAnswers.Yes)
                             u.mnuErase.PerformClick()
                         End Using
                         Assert.Equal(1, counter)
                         t_count = 0
                         Using answers As New ModalAnswers(answer(i))
                             Active(u) : opens(i)()
                         End Using
                         Assert.Equal(2, counter)
                     Next
                     ' B2 with P = 50 proves that each save stored the edited, shown case.
                     Assert.Equal("B2", u.cboTitle.Text)
                     Assert.Equal("50", u.txtDatf0_0.Text)
                     IO.File.Delete(file)
                     ' The current name and path are set, so toolbar save writes upd.R15 again
                     ' without a dialog.
                     cur_name = "upd" : cur_path = file
                     PressTool(u.ToolBar1, 1)                ' save
                     Assert.True(IO.File.Exists(file))
                     u.mnuContents.PerformClick()
                     u.mnuSearch.PerformClick()
                     ' mnuNew from the update window empties the cases and hides the window.
                     u.mnuNew.PerformClick()
                     Assert.Equal(0, counter)
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCases()
        OnUi(Sub()
                 Dim pdf = TempFile("cmq.pdf")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         ' The last message asks whether to open the PDF; No keeps it closed.
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 ' The file is read after the data window is disposed, so it is complete on disk.
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 Dim text = PdfText(pdf)
                 Assert.Contains("荷重項の計算", text)
                 ' The second case, B2 with P = 20: 45.0, 45.0 and 75.0.
                 Assert.Contains("CL = 45.0, CR = 45.0, M0 = 75.0", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintAndStyle()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         PressTool(frm.ToolBar1, 3)
                         ' Cancelling the preview leaves only its title message.
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     ' 選択印刷 with one case ticked goes on to the preview
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Unticking list item 0 and previewing sets onoff(1)
                                                           ' to 0 and keeps onoff(2) at 1, so onoff is indexed
                                                           ' from 1 where the list counts from 0.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         ' Print setup shows a single dialog.
                         Assert.Single(answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryCase()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Dim drawn As Integer = 0
                     ' Counts PrintPage events to know how many pages were produced.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     Assert.True(drawn >= 1)
                     ' The print leaves pr_data_count at 0.
                     Assert.Equal(0, pr_data_count)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Selected cases that exactly fill a page, the last selected one before the last case: one
    ''' page, with no empty page after it.
    ''' </summary>
    <Fact>
    Public Sub SelectionFillingThePageEndsWithoutAnEmptyPage()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' This first print comes before pr_yn and pr_xn are read for the cases a
                         ' page holds.
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     ' For example, pr_yn = 3 and pr_xn = 2 give full = 6; the loop adds B2..B7
                     ' for seven cases.
                     Dim full As Integer = pr_yn * pr_xn
                     For i As Integer = 2 To full + 1
                         Enter(frm, "B" & i, "10")
                         frm.mnuWrite.PerformClick()
                     Next
                     drawn = 0
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Unticking list item full, the last case, leaves
                                                           ' cases 1..full selected, exactly one page.
                                                           ' onoff(full) is the last selected case.
                                                           d.lstTitle.SetItemChecked(full, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     Assert.Equal(1, onoff(full))
                     ' A single PrintPage event shows that no empty second page followed.
                     Assert.Equal(1, drawn)
                 End Using
             End Sub)
    End Sub

    ' ---- end and help ------------------------------------------------------------------

    <Fact>
    Public Sub EndAsksBeforeDroppingUnsavedCases()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     ' no help file here: the help items do nothing
                     frm.mnuContents.PerformClick()
                     frm.mnuSearch.PerformClick()
                     ' Ending with cases that are not saved asks about saving; Cancel keeps the
                     ' window open.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub
End Class
