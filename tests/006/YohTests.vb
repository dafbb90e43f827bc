''' <summary>
''' 擁壁の設計 (R14): each job through frmYoh / frmYoh0 and the rules they rest on. The known wall:
''' H1 3000, H2 500, L1 600, L2 1800, T1 400, T2 300, D1 = D2 400 mm (a gravity wall: T1 1800, T2
''' 400), bar centres 70 mm in, wall check at 0.5 of its height; Coulomb's earth pressure with φ 30°,
''' soil 18 kN/m³, surcharge 10 kN/m², friction 0.5, bearing 200 kN/m²; seismic with kh 0.2; Fc 21,
''' concrete 24 kN/m³. The shipped bar defaults are D16 from @100 to @200.
''' </summary>
Public Class YohTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so RcFamily.Start runs on the UI thread through
    ''' OnUi before every test body does.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Every file a test saves, exports or zips is named under RcFamily.Work. The names repeat from
    ''' run to run, so a test that checks a fresh file deletes the old one first, as the zip test
    ''' does.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(RcFamily.Work, name)
    End Function

    ''' <summary>cboStyle 0 反力式, 1 重力式; 地震時の検討 on.</summary>
    Private Shared Sub Enter(frm As Form, title As String, Optional style As Integer = 0)
        ' Combos are set by index and boxes by text. Find(...)(0) throws if a name is absent, so
        ' every name used here must exist on the form passed in.
        CType(frm.Controls.Find("cboStyle", True)(0), ComboBox).SelectedIndex = style
        CType(frm.Controls.Find("cboKa", True)(0), ComboBox).SelectedIndex = 1
        CType(frm.Controls.Find("chkOpt0", True)(0), CheckBox).Checked = True
        ' The array holds pairs of control name and text, read two at a time below, so it must
        ' keep an even length. T1 and T2 take 400 and 300 for the cantilever wall (style 0) and
        ' 1800 and 400 for the gravity wall (style 1).
        Dim values() As String = {"txtTitle", title, "txtDatf1", "0.5", "txtDatf2", "10", "txtDatf3", "18", "txtDatf4", "3000",
                                  "txtDatf5", "500", "txtDatf8", If(style = 0, "400", "1800"), "txtDatf9", If(style = 0, "300", "400"),
                                  "txtDatf12", "70", "txtDatf13", "70", "txtDatf14", "0.5", "txtDatf15", "0", "txtDatf16", "0",
                                  "txtDatf17", "30", "txtDatf18", "200", "txtDatf19", "0.2", "cboFc", "21", "cboGamma", "24"}
        ' Only the cantilever wall gets L1, L2, D1 and D2. The gravity wall has these boxes
        ' disabled (WriteCopySortDeleteAndToolbars checks txtDatf6), so its case leaves them as
        ' they were.
        If style = 0 Then values = values.Concat({"txtDatf6", "600", "txtDatf7", "1800", "txtDatf10", "400", "txtDatf11", "400"}).ToArray()
        ' Step 2 walks the pairs: i names the control and i + 1 holds its text.
        For i = 0 To values.Length - 1 Step 2
            frm.Controls.Find(values(i), True)(0).Text = values(i + 1)
        Next
    End Sub

    ''' <summary>
    ''' Reads the labels lblResf&lt;n&gt; in the order asked, trimmed. A two-line result keeps its
    ''' vbLf inside, so a moment reads as 38.4, a line feed, then (  682).
    ''' </summary>
    Private Shared Function Shown(frm As Form, ParamArray idx() As Integer) As String()
        Return idx.Select(Function(i) frm.Controls.Find("lblResf" & i, True)(0).Text.Trim()).ToArray()
    End Function

    ''' <summary>A shown, active frmYoh with n confirmed cases titled C1..Cn.</summary>
    Private Shared Function WithCases(n As Integer) As frmYoh
        ' FilWrk is deleted and the form is shown and made active before any case is written. The
        ' tests then expect counter to equal n.
        Dim frm As New frmYoh
        frm.Show()
        IO.File.Delete(FilWrk)
        Active(frm)
        ' Each case is the known cantilever wall titled C1, C2 and so on, stored with mnuWrite
        ' (確定) without a calculation first. C1..C3 are the titles that the case tests copy, sort
        ' and delete.
        For i As Integer = 1 To n
            Enter(frm, "C" & i)
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmYoh0
        ' DoEvents lets a just-opened update window finish showing. Shut hides frmYoh0 windows
        ' instead of closing them, so OpenForms can hold several; the last visible one is the
        ' current one. Last throws when none is visible, which fails the test where a window was
        ' expected.
        Application.DoEvents()
        Dim u = Application.OpenForms.OfType(Of frmYoh0)().Last(Function(f) f.Visible)
        Active(u)
        Return u
    End Function

    ''' <summary>Puts the windows away (hidden, not disposed: see tests/005).</summary>
    Private Shared Sub Shut(frm As frmYoh)
        ' Resets t_count, then hides every frmYoh0 and the main form. The forms stay in OpenForms,
        ' which is why Update0 filters on Visible.
        t_count = 0
        For Each f In Application.OpenForms.OfType(Of frmYoh0)().ToList()
            f.Visible = False
        Next
        frm.Visible = False
        ' DoEvents lets the hiding take effect before the next test shows its own windows.
        Application.DoEvents()
    End Sub

    ' ---- calculation -------------------------------------------------------------------

    ' Stem h = H1 + H2 - D1 = 3.1 m. Normal: Coulomb Ka = cos²30°/(cos20°·(1 + √(sin50°·sin30°/cos20°))²)
    ' = 0.2973 (δ = ⅔φ), horizontal 0.2973·cos20° = 0.2794; M = 0.2794·(1.8·3.1³/6 + 1.0·3.1²/2) = 3.84 t·m,
    ' 38.4 kN·m; at 100·3.84/(1.95·7/8·33) = 6.82 cm²/m, D16 @200 (9.95) gives 0.69. Seismic
    ' (Mononobe-Okabe, θ = atan 0.2, δ = φ/2, no surcharge): KEA = cos²18.69°/(cos11.31°·cos26.31°·
    ' (1 + √(sin45°·sin18.69°/cos26.31°))²) = 0.4520, ·cos15° = 0.4366; M = 0.4366·8.937 + 2.4·3.1²·
    ' (0.4 + 2·0.3)·0.2/6 = 3.902 + 0.769 = 4.67 t·m. Gravity wall W1 = 24·(0.4 + 1.8)/2·3.5 = 92.4 kN.
    <Fact>
    Public Sub CalculationOfBothTypesInBothCases()
        OnUi(Sub()
                 ' WithCases(0) gives a shown, active form with no stored case; the calculation
                 ' below needs none.
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "known")
                     frm.btnCalc.PerformClick()
                     ' Labels 17, 21 and 25 hold the moment with its area line, the bar chosen and
                     ' the ratio. 682 is the 6.82 cm²/m of the comment above times 100, and
                     ' 6.82/9.95 = 0.685 rounds to 0.69.
                     Assert.Equal({"38.4" & vbLf & "(  682)", "D16" & vbLf & "@200", "0.69"}, Shown(frm, 17, 21, 25))
                     frm.cboResult.SelectedIndex = 1                 ' 地震時の計算
                     ' The seismic moment is 4.67 t·m, times 10 = 46.7 kN·m. StartsWith is used
                     ' because the label also carries the area line.
                     Assert.StartsWith("46.7", Shown(frm, 17)(0))
                     frm.radPic1.Checked = True                      ' the result figure, drawn
                     ' Refresh forces an immediate paint of picShape, so the result figure is
                     ' drawn now rather than at a later paint. radPic0 and cboResult 0 then put
                     ' the view back for the gravity case.
                     frm.picShape.Refresh()
                     frm.radPic0.Checked = True
                     frm.cboResult.SelectedIndex = 0
                     Enter(frm, "gravity", 1)
                     frm.btnCalc.PerformClick()
                     ' For the gravity wall, label 0 is the body weight 24·(0.4 + 1.8)/2·3.5 =
                     ' 92.4 kN. Labels 17 and 21 are expected blank for this type.
                     Assert.Equal({"92.4", "", ""}, Shown(frm, 0, 17, 21))
                     frm.cboResult.SelectedIndex = 1
                     ' The weight is the same in the normal and seismic views, so label 0 still
                     ' reads 92.4 with cboResult 1.
                     Assert.Equal("92.4", Shown(frm, 0)(0))
                     Assert.NotEqual("", Shown(frm, 15)(0))           ' 転倒安全率, seismic
                 Finally
                     ' Shut runs in Finally, so a failed assertion still hides the windows before
                     ' the next test.
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' Trial wedge (試行くさび法) with the ground rising at β 15° to H0 1.0 m (ro = 1.0/3.5 = 0.2857, the
    ' break at c1 = atan(1.2857·tan15°/0.2857) = 50.3°): the seismic stem coefficient takes θ = atan 0.2
    ' = 11.31° and δ = φ/2 = 15°. The largest trial is ω = 41°: (cot41°·(1 + 2ro) + (cot41° - cot15°)·ro²)
    ' ·sin(41° + 11.31° - 30°)/cos(41° - 30° - 15°) = 1.5970·0.3805 = 0.6077 (with the normal θ 0, δ 20°
    ' it would be 0.3707). M = 0.6077·1.8·3.1³/6·cos15° + 2.4·3.1²·(0.4 + 2·0.3)·0.2/6 = 5.246 + 0.769
    ' = 6.02 t·m, 60.2 kN·m (0.3707 would give 39.7).
    <Fact>
    Public Sub SeismicTrialWedgeUsesTheSeismicAngles()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "wedge")
                     ' cboKa 3 is the trial-wedge choice, txtDatf16 the slope β 15° and txtDatf25
                     ' the height H0 1.0 m of the comment above. Every other input stays that of
                     ' the known wall.
                     frm.cboKa.SelectedIndex = 3
                     frm.txtDatf16.Text = "15"
                     frm.txtDatf25.Text = "1.0"
                     frm.btnCalc.PerformClick()
                     frm.cboResult.SelectedIndex = 1                 ' 地震時の計算
                     ' 60.2 comes only from the seismic θ and δ; the normal angles would give 39.7
                     ' here.
                     Assert.StartsWith("60.2", Shown(frm, 17)(0))
                 Finally
                     frm.cboResult.SelectedIndex = 0
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' W1 = 2.4·(3.0 + 0.5 - 0.4)·(0.4 + 0.3)/2 = 2.604 t, 26.0 kN, plus 追加重量 10 kN: 36.0. A refused
    ' calculation (T1 empty) leaves the results of the last one, without adding the 10 kN again.
    <Fact>
    Public Sub RefusedCalculationAddsNoExtraWeight()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "extra")
                     ' txtDatf26 is the extra weight: 26.0 kN of wall plus 10 gives 36.0.
                     frm.txtDatf26.Text = "10"
                     frm.btnCalc.PerformClick()
                     Assert.Equal("36.0", Shown(frm, 0)(0))
                     ' Emptying T1 makes the next calculation refuse. ModalAnswers.Ok closes its
                     ' error box.
                     frm.txtDatf8.Text = ""
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                     End Using
                     ' Switching cboResult to 1 and back redisplays label 0 from the results held.
                     ' A second addition of the 10 kN would read 46.0 here.
                     frm.cboResult.SelectedIndex = 1
                     frm.cboResult.SelectedIndex = 0
                     Assert.Equal("36.0", Shown(frm, 0)(0))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row gives a box, a value put in it and the message expected, leading and trailing
    ''' spaces kept. The recorded text is expected as エラー: followed by that message.
    ''' </summary>
    <Theory>
    <InlineData("txtDatf1", "", " 摩擦係数を入力して下さい ")>
    <InlineData("txtDatf19", "0.8", " 地盤の傾斜角が地震時土圧公式の適用外です ")>
    <InlineData("txtDatf8", "", " [ T1 ] の値が誤っています ")>
    Public Sub RefusedInputsAreNamed(box As String, value As String, message As String)
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bad")
                     ' Only the named box changes and the rest stays the known wall, so exactly
                     ' one rule fails. For kh 0.8, θ = atan 0.8 = 38.7°, which is above φ 30°, so
                     ' sin(φ − θ) under the root of the seismic coefficient in the comments above
                     ' would be negative.
                     frm.Controls.Find(box, True)(0).Text = value
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         ' Single fails the test if the calculation raised no box or more than
                         ' one.
                         Assert.Equal("エラー: " & message, answers.Texts.Single())
                     End Using
                     ' Writing is tried with the same bad value, and any box it raises is answered
                     ' Ok. counter staying 0 shows that nothing was stored.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuWrite.PerformClick()           ' 確定 stores nothing
                     End Using
                     Assert.Equal(0, counter)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- bars --------------------------------------------------------------------------

    ' D13 @100 (item 2·11 + 2, 12.7 cm²/m) at the wall base: 6.82 / 12.7 = 0.54.
    <Fact>
    Public Sub BarListPicksABarAndRecalculates()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bars")
                     ' LinkBar1 is clicked after a calculation, so the ratios in the list are
                     ' against the 6.82 cm²/m of that calculation.
                     frm.btnCalc.PerformClick()
                     Dim listed As String = Nothing
                     ' The callback picks item 24 in frmYoh2 and keeps its text in listed, so the
                     ' list entry and the applied result can be compared.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim c = CType(f, frmYoh2).ComboBox1
                                                                                listed = CStr(c.Items(24))
                                                                                c.SelectedIndex = 24
                                                                            End Sub))
                         ClickLink(frm.LinkBar1)
                     End Using
                     ' The item text holds the bar, its pitch and the ratio 6.82/12.7 = 0.54, with
                     ' two spaces before the ratio.
                     Assert.Equal("D13 @100  0.54", listed)
                     ' After Ok, the main form shows the picked bar and the same ratio, so the
                     ' pick was applied and recalculated.
                     Assert.Equal({"D13" & vbLf & "@100", "0.54"}, Shown(frm, 21, 25))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' 配筋初期値の設定 stores 12 Int16 at 5269 (&H1495) of RC7USR.TBL; D13 from @100 to @125 at the
    ' wall base gives 1.27·1000/125 = 10.16 ≥ 6.82, ratio 0.67.
    <Fact>
    Public Sub BarDefaultsAreStoredAndUsed()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     ' frmYoh1 gets ComboBox1 at index 2 and ComboBox3 at index 3, and these
                     ' choices are saved to rc_usr.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim d = CType(f, frmYoh1)
                                                                                d.ComboBox1.SelectedIndex = 2
                                                                                d.ComboBox3.SelectedIndex = 3
                                                                            End Sub))
                         frm.mnuBar.PerformClick()
                     End Using
                     ' rc_usr is read back as raw bytes. The first three of the twelve Int16 start
                     ' at zero-based offset 5268 (the comment's 5269, counted from 1), each 2
                     ' bytes after the last.
                     Dim b = IO.File.ReadAllBytes(rc_usr)
                     Assert.Equal({2S, 2S, 3S}, {BitConverter.ToInt16(b, 5268), BitConverter.ToInt16(b, 5270), BitConverter.ToInt16(b, 5272)})
                     ' Enter leaves the bar choices alone, so the D13 @125 and 0.67 can only come
                     ' from the stored defaults.
                     Enter(frm, "defaults")
                     frm.btnCalc.PerformClick()
                     Assert.Equal({"D13" & vbLf & "@125", "0.67"}, Shown(frm, 21, 25))
                 Finally
                     ' Copying rc_tbl over rc_usr puts back the shipped defaults, D16 from @100 to
                     ' @200, which the D16 @200 and 0.69 of the other tests rely on.
                     IO.File.Copy(rc_tbl, rc_usr, True)
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 Dim frm = WithCases(3)
                 Try
                     ' mnuWrite stored each of the three cases, and lblCount shows the same count.
                     Assert.Equal(3, counter)
                     Assert.Equal("3", frm.lblCount.Text)
                     ' The copy fills the boxes from the last stored case, C3, with H1 3000.
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("C3", frm.txtTitle.Text)
                     Assert.Equal("3000", frm.txtDatf4.Text)
                     ' frmTitle picks a case by list index; index 0 is C1.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                         frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                ' Moving index 2 (C3) up gives the order C1, C3, C2.
                                                                                ' The last case is then C2, which mnuCopy1 copies
                                                                                ' next.
                                                                                s.lstTitle.SelectedIndex = 2
                                                                                s.btnUp.PerformClick()
                                                                            End Sub))
                         frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C2", frm.txtTitle.Text)
                     ' frmDelete gets its first entry, C1, checked, and the second answer, Yes,
                     ' confirms the delete, leaving two cases.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                         frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     ' a gravity wall has no toe, heel or base slab
                     Enter(frm, "C4", 1)
                     ' Enter with style 1 sets the gravity wall, and for it txtDatf6 (L1) is
                     ' disabled.
                     Assert.False(frm.txtDatf6.Enabled)
                     ' mnuCalc calculates C4; 確定 then stores it as the third case.
                     frm.mnuCalc.PerformClick()
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     ' 更新 opens the update window on the case just stored, C4.
                     Assert.Equal("C4", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowBrowsesEditsAndErases()
        OnUi(Sub()
                 Dim frm = WithCases(3)
                 Try
                     ' mnuUpdate opens frmYoh0 on the last case, C3. Its label 17 already shows
                     ' the 38.4 of the known wall, though the cases were stored without a
                     ' calculation.
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("C3", u.cboTitle.Text)
                     Assert.StartsWith("38.4", Shown(u, 17)(0))
                     ' mnuBefore and the before tool each step back one case, C3 to C2 to C1. The
                     ' next tool and mnuNext step forward, C1 to C2 to C3.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("C2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("C1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     u.mnuNext.PerformClick()
                     Assert.Equal("C3", u.cboTitle.Text)
                     ' the list dropped down first, as a mouse does: the case left keeps its title
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("C1", u.cboTitle.Text)
                     ' an edit is recalculated; the bar panel applies a chosen bar
                     ' the bar panel applies a chosen bar: D16 @100 (19.9 cm²/m) for 6.82 gives 0.34
                     ClickLink(u.LinkBar2)
                     Assert.True(u.PanelBar.Visible)
                     For i = 0 To 3
                         CType(u.Controls.Find("cboBarKei" & i, True)(0), ComboBox).SelectedIndex = 4
                         CType(u.Controls.Find("cboBarPitch" & i, True)(0), ComboBox).SelectedIndex = 2
                     Next
                     ' LinkBarOK applies the bars and recalculates; LinkBarClose then hides the
                     ' panel.
                     ClickLink(u.LinkBarOK)
                     Assert.Equal({"D16" & vbLf & "@100", "0.34"}, Shown(u, 21, 25))
                     ClickLink(u.LinkBarClose)
                     Assert.False(u.PanelBar.Visible)
                     ' H1 2000 is typed but not stored, so mnuReturn brings back the stored 3000.
                     u.txtDatf4.Text = "2000"
                     u.mnuReturn.PerformClick()               ' 元に戻す: the stored case again
                     Assert.Equal("3000", u.txtDatf4.Text)
                     ' Moving C1 (index 0) down gives C2, C1, C3, read straight from the title
                     ' list.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                s.lstTitle.SelectedIndex = 0
                                                                                s.btnDown.PerformClick()
                                                                            End Sub))
                         u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal({"C2", "C1", "C3"}, u.cboTitle.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
                     ' After the sort, item 2 is C3; with Yes, the delete leaves two cases.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(2, True)), ModalAnswers.Yes)
                         u.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     ' mnuErase removes only the case on screen, after a Yes to its question,
                     ' taking the count from 2 to 1.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                         Assert.Contains("表示中のデータを抹消します", answers.Texts.Single())
                     End Using
                     Assert.Equal(1, counter)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected and is raised by reflection with one notch
                         ' (delta 120) over the title list. The window answers with a message
                         ' about the wheel, closed with Ok.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Contains("ホイール", answers.Texts.Single())
                     End Using
                     ' mnuAdd runs, then mnuClose hides the update window, which stays in
                     ' OpenForms.
                     u.mnuAdd.PerformClick()
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' A pick in the title list without opening it (arrow keys) keeps the title of the case it leaves.
    <Fact>
    Public Sub TitlePickedWithoutTheListKeepsTheLeftCaseTitle()
        OnUi(Sub()
                 Dim frm = WithCases(3)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' With no OnDropDown, these picks come as keyboard picks would. Passing
                     ' through C1 on the way to C3 must not retitle either case.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("C3", u.cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes answers the erase question; with one case stored, the count drops
                         ' to 0.
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' Active brings the main form back in front of the update window before new
                     ' input goes in.
                     Active(frm)
                     Enter(frm, "C9")
                     ' H1 3200 sets this case apart from the known wall, so the checks below show
                     ' the update window took this case and not an earlier one.
                     frm.txtDatf4.Text = "3200"
                     frm.mnuWrite.PerformClick()
                     ' Update0 is read twice; each call takes the last visible frmYoh0, the one
                     ' this mnuUpdate opened.
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("C9", Update0().cboTitle.Text)
                     Assert.Equal("3200", Update0().txtDatf4.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Picking another case while the one on screen cannot be written (T1 emptied) keeps that case
    ''' and its edit on screen.
    ''' </summary>
    <Fact>
    Public Sub UpdateWindowKeepsACaseThatCannotBeWritten()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' The list is marked as opened, so the pick below is handled as a pick from
                     ' the list.
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     u.txtDatf8.Text = ""
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Leaving C2 tries to write it. With T1 empty this fails, the box is
                         ' answered Ok, and the window stays on C2 with T1 still empty.
                         u.cboTitle.SelectedIndex = 0
                         Assert.Contains("T1", answers.Texts.Single())
                     End Using
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("", u.txtDatf8.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        OnUi(Sub()
                 Dim file = TempFile("round.R14")
                 Dim frm = WithCases(2)
                 Try
                     ' ModalAnswers.FileName answers the save dialog with this path.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim bytes = IO.File.ReadAllBytes(file)
                     ' The file is 2 + 2 + 1 lead bytes followed by 741 bytes for each of the two
                     ' cases, 1487 bytes in all.
                     Assert.Equal(2 + 2 + 1 + 2 * 741, bytes.Length)
                     Assert.Equal(1914S, BitConverter.ToInt16(bytes, 2))   ' data_id_r3 of R14
                     ' The old-format save is checked only for producing a file.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(TempFile("old.R14")))
                         frm.mnuNameOld.PerformClick()                     ' 旧版の形式で保存
                     End Using
                     Assert.True(IO.File.Exists(TempFile("old.R14")))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' mnuNew asks first, and Yes drops every case; counter 0 shows that the
                         ' open below is what brings them back.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' The open tool reads the two cases back, and the update window then
                         ' stands on the last one, C2.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("3000", u.txtDatf4.Text)
                     IO.File.Delete(file)
                     ' Tool 1 saves again with no dialog answered, so the deleted file coming back
                     ' shows that the opened name was kept. mnuSave in the update window is
                     ' checked the same way.
                     PressTool(frm.ToolBar1, 1)
                     Assert.True(IO.File.Exists(file))
                     IO.File.Delete(file)
                     u.mnuSave.PerformClick()
                     Assert.True(IO.File.Exists(file))
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         u.mnuOpen.PerformClick()
                     End Using
                     Assert.Equal("C2", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("walls.zip")
                 ' The old zip is removed first, so the name check below reads this run's archive.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Dim frm = WithCases(2)
                 Try
                     ' The file dialog gets the zip path, then frmWriteZip gets walls as the name.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           Dim w = CType(f, frmWriteZip)
                                                           w.TextBox1.Text = "walls"
                                                           w.btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' Zip stores entry names uncompressed in its headers, so the raw bytes read
                     ' as ASCII contain walls.R14.
                     Assert.Contains("walls.R14", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' Opening takes the path and accepts frmReadZip as offered. Both cases come
                     ' back, and cur_name becomes walls.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("walls", cur_name)
                     Assert.Equal("C2", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("walls.xml"), htm = TempFile("walls.htm")
                 Dim frm = WithCases(2)
                 Try
                     ' ExportTo supplies the answers for both the XML and the HTML path.
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     Assert.Equal(4, doc.GetElementsByTagName("Record").Count)      ' 常時 and 地震時 of each case
                     ' Every record carries the wall's inputs, so the second H1 in the file also
                     ' reads the stored 3000.
                     Assert.Equal("3000", doc.GetElementsByTagName("H1")(1).InnerText)
                     ' indented records: Record at level 0, yoh_191's elements at level 1
                     Assert.Contains(vbLf & "  <Record>" & vbCrLf & "    <Name>C1</Name>", IO.File.ReadAllText(xml))
                     Assert.Contains("C2", IO.File.ReadAllText(htm))
                     ' the update window exports the same
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ExportTo(TempFile("walls0.xml"), htm))
                         Update0().mnuExpXml.PerformClick()
                     End Using
                     ' The update window's export must match the main form's, character for
                     ' character.
                     Assert.Equal(IO.File.ReadAllText(xml), IO.File.ReadAllText(TempFile("walls0.xml")))
                     ' Active returns to the main form, whose mnuNew clears the cases before the
                     ' import.
                     Active(frm)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXML.PerformClick()
                     End Using
                     ' The import gives back both cases with the update window on C2, and cboKa 1
                     ' shows that the earth-pressure choice survived the round trip.
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("3000", u.txtDatf4.Text)
                     Assert.Equal(1, u.cboKa.SelectedIndex)              ' クーロン式
                     ' and from the update window: the import replaces the cases
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     ' Erasing one case leaves 1. The import then gives 2, not 3, so it replaced
                     ' the remaining case instead of adding to it.
                     Assert.Equal(1, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         u.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("C2", u.cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>A file that breaks inside a record of its second case imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ExportTo(xml, TempFile("broken.htm")))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     ' each case is two Records (常時, 地震時): cut after the first case
                     BreakAfterRecords(xml, 2)
                     ' t_count is reset before the import, as Shut does.
                     t_count = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXML.PerformClick()
                         ' Last is used because the refusal is the final box that the import
                         ' raises.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     ' Both original cases remain with their titles: get_title(2) is still C2.
                     Assert.Equal(2, counter)
                     Assert.Equal("C2", get_title(2))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' 前面土の重量 goes out with the case that uses it (and its 地震時 record) and comes back to that
    ''' case only.
    ''' </summary>
    <Fact>
    Public Sub XmlImportKeepsTheFrontSoilWeight()
        OnUi(Sub()
                 Dim xml = TempFile("front.xml"), htm = TempFile("front.htm")
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "front")
                     ' chkOpt2 is set only for front; plain stores the same wall with it off.
                     frm.chkOpt2.Checked = True                      ' 前面土の重量
                     frm.mnuWrite.PerformClick()
                     Enter(frm, "plain")
                     frm.chkOpt2.Checked = False
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXML.PerformClick()
                     End Using
                     ' After the import, the update window stands on the last case, plain, with
                     ' the box off. Index 0, front, has it on again.
                     Dim u = Update0()
                     Assert.Equal("plain", u.cboTitle.Text)
                     Assert.False(u.chkOpt2.Checked)
                     u.cboTitle.SelectedIndex = 0
                     Assert.True(u.chkOpt2.Checked)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 Dim pdf = TempFile("walls.pdf")
                 Dim frm = WithCases(2)
                 Try
                     ' FileName answers the save dialog, and No answers the question whether to
                     ' open the PDF.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 Finally
                     Shut(frm)
                 End Try
                 ' PdfText runs after Shut, outside the Try, so the file is read once the windows
                 ' are put away; it must hold C2 and the title.
                 Dim text = PdfText(pdf)
                 Assert.Contains("C2", text)
                 Assert.Contains("擁壁の設計", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintPreviewDataPrintAndStyle()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     Dim drawn As Integer = 0
                     ' drawn counts the pages printed. PreviewPrintController renders the pages in
                     ' memory, so nothing is sent to a printer.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Tool 2 prints after an Ok, and tool 3 previews, recording one box.
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     Assert.True(drawn >= 1)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     ' frmPrnData gets its first case unchecked and a preview pressed; Cancel then
                     ' answers the box that follows.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' With the first entry unchecked, onoff(1) is expected to be 0.
                     Assert.Equal(0, onoff(1))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' mnuPrnset raises exactly one box, answered Ok.
                         frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Dim drawn0 As Integer = 0
                     ' The update window has its own PrintDocument1, counted and kept from the
                     ' printer in the same way.
                     AddHandler u.PrintDocument1.PrintPage, Sub(s, e) drawn0 += 1
                     u.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     ' The two answers serve the print and the preview in turn.
                     Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.Cancel)
                         u.mnuPrint.PerformClick()
                         u.mnuPreview.PerformClick()
                     End Using
                     Assert.True(drawn0 >= 1)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- tools, help, end --------------------------------------------------------------

    ' 許容応力度の定義 with ft 295 N/mm² for SD295: the wall base, 100·3.84/(2.95·7/8·33) = 4.51 cm².
    <Fact>
    Public Sub MaterialDialogsAndHelp()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim m = CType(f, frmMat2)
                                                                                ' frmMat2 takes user-defined bar stresses and
                                                                                ' concrete values. The 295 is the ft that turns 1.95
                                                                                ' into 2.95 in the area formula of the comment
                                                                                ' above.
                                                                                m.txtBar0.Text = "295" : m.txtBar1.Text = "295" : m.txtBar2.Text = "215"
                                                                                m.txtBar3.Text = "345" : m.txtBar4.Text = "215" : m.txtBar5.Text = "390"
                                                                                m.txtCon0.Text = "0.7" : m.txtCon1.Text = "1.05" : m.txtCon2.Text = "7" : m.txtCon3.Text = "14"
                                                                                m.chkUse.Checked = True
                                                                            End Sub))
                         frm.mnuUserMat.PerformClick()
                     End Using
                     ' chkUse makes user_mat 1, so the next calculation uses these stresses.
                     Assert.Equal(1, user_mat)
                     Enter(frm, "mat")
                     frm.btnCalc.PerformClick()
                     ' 451 is 4.51 cm² times 100, where the default stress gives 682.
                     Assert.EndsWith("(  451)", Shown(frm, 17)(0))
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' The box raised by LinkBarMat is cancelled, and its text begins with
                         ' 鉄筋材料.
                         ClickLink(frm.LinkBarMat)
                         Assert.StartsWith("鉄筋材料", answers.Texts.Single())
                     End Using
                     frm.mnuContents.PerformClick()           ' no help file here: nothing opens
                     frm.mnuSearch.PerformClick()
                 Finally
                     ' user_mat goes back to 0, so later tests keep the default stress and their
                     ' 682 and 0.69.
                     user_mat = 0
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub EndAsksBeforeDroppingUnsavedCases()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' Cancel at the question keeps the program running, and the form stays
                         ' visible with its unsaved case.
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub
End Class
