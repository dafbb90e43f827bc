''' <summary>
''' 地下外壁の設計 (R09): each job through frmWall / frmWall0 and the rules they rest on. The known
''' wall: H 3 m, t 200, dt 60 mm (d 14 cm, j = 7/8·14 = 12.25 cm), Fc 21, long-term; fixed at the top
''' and the bottom (上下辺固定) under direct loads of 10 kN/m² at the top and 30 at the bottom. The
''' shipped bar defaults are D13 from @100 to @200 in every cell; SD295, ft 1.95 t/cm².
''' </summary>
Public Class WallTests
    ''' <summary>
    ''' A new test-class instance is built for every test, so the start routine runs through OnUi
    ''' before each test.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    Private Shared Function TempFile(name As String) As String
        ' Every file the tests write goes under RcFamily.Work.
        Return Path.Combine(RcFamily.Work, name)
    End Function

    ''' <summary>bound: cboBound (0-2 plates, 3-6 strips); earth: the automatic load (γ 18, K 0.5, q 10, ground at the top).</summary>
    Private Shared Sub Enter(frm As Form, title As String, Optional bound As Integer = 3, Optional earth As Boolean = False)
        ' Controls.Find with True searches nested containers, and (0) takes the first match, so a
        ' wrong control name fails at once.
        CType(frm.Controls.Find("cboBound", True)(0), ComboBox).SelectedIndex = bound
        CType(frm.Controls.Find("cboEarth", True)(0), ComboBox).SelectedIndex = If(earth, 1, 0)
        ' Names and texts alternate in one array: the title, H 3, t 200, dt 60 and Fc 21, the base
        ' of every known case.
        Dim values() As String = {"txtTitle", title, "txtDatw0", "3", "txtDatw4", "200", "txtDatw5", "60", "cboFc", "21"}
        ' Only the plates (bound 0 to 2) take a width; L 6 with H 3 gives the L/H of 2.0 at which
        ' the plate table is read.
        If bound <= 2 Then values = values.Concat({"txtDatw1", "6"}).ToArray()
        If earth Then
            ' The earth case fills txtOpt20 to txtOpt23 instead of the two direct pressures.
            values = values.Concat({"txtOpt20", "18", "txtOpt21", "0.5", "txtOpt22", "10", "txtOpt23", "0"}).ToArray()
        Else
            ' Direct loads of 10 at the top and 30 at the bottom, as in the summary.
            values = values.Concat({"txtDatw2", "10", "txtDatw3", "30"}).ToArray()
        End If
        ' Step 2 walks the pairs and sets each control's Text to the value that follows its name.
        For i = 0 To values.Length - 1 Step 2
            frm.Controls.Find(values(i), True)(0).Text = values(i + 1)
        Next
    End Sub

    Private Shared Function Shown(frm As Form, ParamArray idx() As Integer) As String()
        ' Results come back trimmed and in the order of idx, so a row of labels compares with one
        ' array; cells a support does not show read as "".
        Return idx.Select(Function(i) frm.Controls.Find("lblResf" & i, True)(0).Text.Trim()).ToArray()
    End Function

    ''' <summary>A shown, active frmWall with n confirmed cases titled C1..Cn.</summary>
    Private Shared Function WithCases(n As Integer) As frmWall
        ' FilWrk is deleted before any write so earlier tests' cases are not carried in;
        ' File.Delete does nothing when the file is absent.
        Dim frm As New frmWall
        frm.Show()
        IO.File.Delete(FilWrk)
        Active(frm)
        ' Each case C1..Cn uses Enter's defaults (strip 3, direct loads) and is confirmed with
        ' mnuWrite.
        For i As Integer = 1 To n
            Enter(frm, "C" & i)
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmWall0
        ' DoEvents lets a newly opened update window finish showing. Earlier frmWall0 windows stay
        ' in OpenForms hidden, so the last visible one is taken, and Last throws if none is
        ' visible.
        Application.DoEvents()
        Dim u = Application.OpenForms.OfType(Of frmWall0)().Last(Function(f) f.Visible)
        Active(u)
        Return u
    End Function

    ''' <summary>Puts the windows away (hidden, not disposed: see tests/005).</summary>
    Private Shared Sub Shut(frm As frmWall)
        ' t_count goes back to 0 for the next test.
        t_count = 0
        For Each f In Application.OpenForms.OfType(Of frmWall0)().ToList()
            f.Visible = False
        Next
        frm.Visible = False
        ' DoEvents lets the hiding take effect before the next test shows its windows.
        Application.DoEvents()
    End Sub

    ' ---- calculation -------------------------------------------------------------------

    ' Fixed-fixed strip, 1 t/m² uniform plus 0-2 t/m² triangular: ends wL²/12 + w'L²/30 = 0.75 + 0.6
    ' = 1.35 (top) and 0.75 + w'L²/20 = 0.75 + 0.9 = 1.65 t·m (bottom); span M = 2.4z - 0.5z² - z³/9
    ' - 1.35, largest at z = 1.574: 0.756; reactions 1.5 + 1.0 - 0.1 = 2.4 and 1.5 + 2.0 + 0.1 = 3.6 t.
    ' at = 100·M/(1.95·12.25): 5.65, 3.16, 6.91 cm²/m; D13 @200 gives 6.35 (0.89, 0.50), @175 7.26
    ' (0.95). τ = 1000·3.6/(100·12.25) = 2.94 kgf/cm² = 0.29 N/mm² < fs 0.70.
    ' Cantilever (上辺自由下辺固定) under K(q + γz) = 0.5 + 0.9z: M = 0.5·9/2 + 0.9·27/6 = 6.3 t·m,
    ' Q = 1.5 + 4.05 = 5.55 t. Both ends pinned: M0 = 2.5z - 0.5z² - z³/9, largest at z = 1.6225:
    ' 2.265 t·m; reactions 2.5 and 3.5 t. Top pinned, bottom fixed, H 3.2, uniform: wL²/8 = 1.28,
    ' 9wL²/128 = 0.72 t·m, 3wL/8 = 1.2 and 5wL/8 = 2.0 t. The plates, L/H 2.0, uniform 1 t/m²: the
    ' table's column 15 ×10⁻⁴ of q·H² = 9 (M) and of q·H = 3 (Q): four edges fixed 829, 400, 829,
    ' 569, 93 and 5160, 5160, 4639; the top pinned 0, 588, 1146, 810, 135 and 4033, 6302, 5523; the
    ' top free 0, 240, 2028, 3171, 939 and 0, 8478, 5367.
    <Theory>
    <InlineData(3, False, 30, "3", "13.5|7.6|16.5||", "24.0||36.0||")>
    <InlineData(4, False, 10, "3.2", "|7.2|12.8||", "12.0||20.0||")>
    <InlineData(5, False, 30, "3", "|22.7|||", "25.0||35.0||")>
    <InlineData(6, True, 0, "3", "||63.0||", "||55.5||")>
    <InlineData(0, False, 10, "3", "7.5|3.6|7.5|5.1|0.8", "15.5||15.5|13.9|")>
    <InlineData(1, False, 10, "3", "|5.3|10.3|7.3|1.2", "12.1||18.9|16.6|")>
    <InlineData(2, False, 10, "3", "|2.2|18.3|28.5|8.5", "||25.4|16.1|")>
    Public Sub CalculationOfEverySupport(bound As Integer, earth As Boolean, bottom As Integer, height As String, moments As String, shears As String)
        OnUi(Sub()
                 ' WithCases(0) gives an empty, active frmWall; Finally puts it away even when an
                 ' assertion fails.
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "known", bound, earth)
                     ' bottom overrides Enter's 30. A value of 10 makes the load uniform (bounds
                     ' 4, 0, 1 and 2), 30 keeps the triangle (bounds 3 and 5), and 0 goes to the
                     ' earth row, which uses the earth load instead.
                     frm.txtDatw3.Text = CStr(bottom)
                     ' Only the top-pinned, bottom-fixed row uses H 3.2: wL²/8 = 1·3.2²/8 = 1.28
                     ' t·m, shown as 12.8.
                     frm.txtDatw0.Text = height
                     If bound <= 2 Then frm.txtDatw1.Text = "6"
                     frm.btnCalc.PerformClick()
                     ' Labels 0 to 4 hold moments, shown as t·m times ten. The fixed-fixed strip's
                     ' 1.35, 0.756 and 1.65 t·m appear as 13.5, 7.6 and 16.5.
                     Assert.Equal(moments.Split("|"c), Shown(frm, 0, 1, 2, 3, 4))
                     ' Labels 10 to 14 hold shears as t times ten: 2.4 and 3.6 t read 24.0 and
                     ' 36.0. For a plate, the table value ×10⁻⁴ times q·H or q·H² gives, for
                     ' example, 5160·3·10⁻⁴ = 1.548 t as 15.5 and 829·9·10⁻⁴ = 0.746 t·m as 7.5.
                     Assert.Equal(shears.Split("|"c), Shown(frm, 10, 11, 12, 13, 14))
                     ' Bars and ratios are checked on the fixed-fixed strip only, whose figures
                     ' are worked above.
                     If bound = 3 Then
                         ' Steel areas are shown in mm²/m, so 5.65 cm²/m reads 565.
                         Assert.Equal({"565", "316", "691"}, Shown(frm, 5, 6, 7))
                         ' Labels 15, 20 and 17 hold the top, span and bottom bars, paired with
                         ' ratios 25, 26 and 27: 5.65/6.35 = 0.89, 3.16/6.35 = 0.50 and 6.91/7.26
                         ' = 0.95.
                         Assert.Equal({"D13" & vbLf & "@200", "D13" & vbLf & "@200", "D13" & vbLf & "@175"}, Shown(frm, 15, 20, 17))
                         Assert.Equal({"0.89", "0.50", "0.95"}, Shown(frm, 25, 26, 27))
                         ' Label 30 sets the shear stress against fs: 0.29 < 0.70 N/mm².
                         Assert.Equal("0.29 <  0.70", Shown(frm, 30)(0))
                     End If
                     ' Refresh makes picLoad paint now, so the load diagram runs for each support
                     ' type.
                     frm.picLoad.Refresh()                            ' the diagram, drawn
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' With water from 1 m down: p = 0.5 + 0.9z above it, 1.4 + 1.4(z - 1) below (K(γ - 1) + 1 = 1.4);
    ' M = ∫p(3 - z)dz = 2.3 + 4.667 = 6.97 t·m, Q = 0.95 + 5.6 = 6.55 t.
    <Fact>
    Public Sub WaterBelowItsLevelAddsToTheEarthPressure()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     ' Bound 6 with the earth load is the theory's cantilever, 63.0 at the base
                     ' before water is added.
                     Enter(frm, "water", 6, True)
                     Assert.False(frm.txtOpt24.Enabled)
                     ' txtOpt24, the water level, is enabled only while chkWater is checked.
                     frm.chkWater.Checked = True
                     Assert.True(frm.txtOpt24.Enabled)
                     frm.txtOpt24.Text = "1"
                     frm.btnCalc.PerformClick()
                     ' 6.97 t·m and 6.55 t with water appear in labels 2 and 12 as 69.7 and 65.5.
                     Assert.Equal({"69.7", "65.5"}, Shown(frm, 2, 12))
                     Assert.False(frm.txtDatw1.Enabled)                ' a strip takes no L
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Theory>
    <InlineData(3, "txtDatw0", "", " [ H ] の値が誤っています ")>
    <InlineData(0, "txtDatw1", "", " [ L ] の値が誤っています ")>
    <InlineData(3, "txtDatw5", "200", "")>
    Public Sub RefusedInputsAreNamed(bound As Integer, box As String, value As String, message As String)
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bad", bound)
                     ' Row three sets dt to the full 200 thickness, leaving d = (200 − 200)/10 = 0
                     ' cm. Its expected message is "", so that row only checks that a single
                     ' message appears.
                     frm.Controls.Find(box, True)(0).Text = value
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains(message, answers.Texts.Single())
                     End Using
                     ' A refused input leaves no result in lblResf0.
                     Assert.Equal("", Shown(frm, 0)(0))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Confirming refused inputs shows a message, answered OK, and stores no
                         ' case, so counter stays 0.
                         frm.mnuWrite.PerformClick()           ' 確定 stores nothing
                     End Using
                     Assert.Equal(0, counter)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- bars --------------------------------------------------------------------------

    ' 検定比の一覧: D13 @75 (item 2·11 + 1, 16.93 cm²/m) at the top: 5.65 / 16.93 = 0.33; then
    ' 配筋を変更する: D16 @100 (19.9) at the bottom: 6.91 / 19.9 = 0.35.
    <Fact>
    Public Sub BarListAndBarPanelChangeTheBars()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bars")
                     frm.btnCalc.PerformClick()
                     Dim listed As String = Nothing
                     ' Then_Ok runs the callback in frmWall2 and then answers OK; the callback
                     ' saves item 23's text before choosing it.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim c = CType(f, frmWall2).ComboBox1
                                                                                listed = CStr(c.Items(23))
                                                                                c.SelectedIndex = 23
                                                                            End Sub))
                         ClickLink(frm.LinkBar1)
                     End Using
                     ' Item 23 lists D13 @75 with its top ratio, and choosing it puts that bar
                     ' into label 15.
                     Assert.Equal("D13 @75  0.33", listed)
                     Assert.Equal({"D13" & vbLf & "@75", "0.33"}, Shown(frm, 15, 25))
                     ' LinkBar2 shows PanelBar; bar index 4 with pitch index 2 is D16 @100,
                     ' applied to the bottom by LinkBarOK.
                     ClickLink(frm.LinkBar2)
                     Assert.True(frm.PanelBar.Visible)
                     frm.cboBarKei2.SelectedIndex = 4
                     frm.cboBarPitch2.SelectedIndex = 2
                     ClickLink(frm.LinkBarOK)
                     ' The bottom ratio becomes 0.35 while the top keeps the 0.33 chosen from the
                     ' list.
                     Assert.Equal({"D16" & vbLf & "@100", "0.35", "0.33"}, Shown(frm, 17, 27, 25))
                     ClickLink(frm.LinkBarClose)
                     Assert.False(frm.PanelBar.Visible)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' 配筋初期値の設定 stores 15 Int16 at 5149 of RC7USR.TBL; D13 from @100 to @125 at the top
    ' gives 1.27·1000/125 = 10.16 ≥ 5.65, ratio 0.56.
    <Fact>
    Public Sub BarDefaultsAreStoredAndUsed()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim d = CType(f, frmWall1)
                                                                                ' ComboBox3 index 3 is the choice that later shows
                                                                                ' as D13 @125 at the top; OK writes the table to
                                                                                ' rc_usr.
                                                                                d.ComboBox3.SelectedIndex = 3
                                                                            End Sub))
                         frm.mnuBar.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(rc_usr)
                     ' The offset 5149 above counts from one, so the first three Int16 values sit
                     ' at bytes 5148, 5150 and 5152 and read 2, 2 and 3.
                     Assert.Equal({2S, 2S, 3S}, {BitConverter.ToInt16(b, 5148), BitConverter.ToInt16(b, 5150), BitConverter.ToInt16(b, 5152)})
                     Enter(frm, "defaults")
                     frm.btnCalc.PerformClick()
                     ' The changed default is used by the next calculation.
                     Assert.Equal({"D13" & vbLf & "@125", "0.56"}, Shown(frm, 15, 25))
                 Finally
                     ' Copying rc_tbl over rc_usr restores the shipped defaults for later tests,
                     ' even after a failure.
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
                     Assert.Equal(3, counter)
                     ' lblCount shows the number of confirmed cases.
                     Assert.Equal("3", frm.lblCount.Text)
                     ' ToolBar1 button 4 copies the last case, C3, into the boxes.
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("C3", frm.txtTitle.Text)
                     Assert.Equal("3", frm.txtDatw0.Text)
                     ' Item 0 of frmTitle is C1, so mnuCopy2 copies the picked case rather than
                     ' the last.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                         frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1", frm.txtTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                ' Moving item 2 (C3) up gives C1, C3, C2, so the
                                                                                ' last case is now C2.
                                                                                s.lstTitle.SelectedIndex = 2
                                                                                s.btnUp.PerformClick()
                                                                            End Sub))
                         frm.mnuSort.PerformClick()
                     End Using
                     ' mnuCopy1 copies the last case of the sorted order, so C2 comes back.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C2", frm.txtTitle.Text)
                     ' Checking item 0 (C1) and answering Yes deletes it: 3 cases become 2.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                         frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     ' the automatic load asks for the soil, not for the two pressures
                     Enter(frm, "C4", 6, True)
                     Assert.False(frm.GroupBox1.Enabled)
                     Assert.True(frm.GroupBox2.Enabled)
                     ' mnuCalc calculates before ToolBar2 button 0 confirms C4 as the third case.
                     frm.mnuCalc.PerformClick()
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     ' ToolBar2 button 1 opens the update window on the newest case.
                     PressTool(frm.ToolBar2, 1)              ' 更新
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
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' The update window opens on the last case, already calculated: 13.5 in label
                     ' 0 as in the fixed-fixed row.
                     Assert.Equal("C3", u.cboTitle.Text)
                     Assert.Equal("13.5", Shown(u, 0)(0))
                     ' mnuBefore and ToolBar2 button 1 each step back one case; ToolBar2 button 2
                     ' and mnuNext each step forward, from C1 to C2 to C3.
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
                     ' an edit is recalculated and kept; the bar panel applies a chosen bar
                     u.cboBound.SelectedIndex = 6
                     u.mnuCalc.PerformClick()
                     Assert.Equal({"", "75.0"}, Shown(u, 0, 2))            ' 1·9/2 + 2·9/6 = 7.5 t·m
                     ClickLink(u.LinkBar2)
                     ' Bar index 4 with pitch index 2 gives D16 @100 at the bottom, as on frmWall.
                     u.cboBarKei2.SelectedIndex = 4
                     u.cboBarPitch2.SelectedIndex = 2
                     ClickLink(u.LinkBarOK)
                     Assert.Equal("D16" & vbLf & "@100", Shown(u, 17)(0))
                     ClickLink(u.LinkBarClose)
                     ' H 5 is never confirmed, so mnuReturn drops it.
                     u.txtDatw0.Text = "5"
                     u.mnuReturn.PerformClick()               ' 元に戻す: the stored case again
                     Assert.Equal({"3", "75.0"}, {u.txtDatw0.Text, Shown(u, 2)(0)})
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                s.lstTitle.SelectedIndex = 0
                                                                                ' Moving item 0 (C1) down swaps it with C2, giving
                                                                                ' C2, C1, C3.
                                                                                s.btnDown.PerformClick()
                                                                            End Sub))
                         u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal({"C2", "C1", "C3"}, u.cboTitle.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
                     ' Checking item 2 (C3) and answering Yes deletes it (3 to 2); erasing the
                     ' shown case then leaves 1.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(2, True)), ModalAnswers.Yes)
                         u.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                         Assert.Contains("表示中のデータを抹消します", answers.Texts.Single())
                     End Using
                     Assert.Equal(1, counter)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected and invoked by reflection with a delta of
                         ' 120, one notch; one message about the wheel follows.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Contains("ホイール", answers.Texts.Single())
                     End Using
                     u.mnuAdd.PerformClick()
                     ' mnuClose hides the update window, so Visible is False.
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        OnUi(Sub()
                 Dim file = TempFile("round.R09")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' mnuName asks for a file name and writes both cases there.
                         frm.mnuName.PerformClick()
                     End Using
                     Dim bytes = IO.File.ReadAllBytes(file)
                     ' A 5-byte header and 285 bytes per case: 2 + 2 + 1 + 2·285 = 575 bytes for
                     ' two cases.
                     Assert.Equal(2 + 2 + 1 + 2 * 285, bytes.Length)
                     ' The Int16 at byte 2 marks the file as R09 data.
                     Assert.Equal(1909S, BitConverter.ToInt16(bytes, 2))   ' data_id_r3 of R09
                     ' the record as Chart Print's PWall.vb reads it: title 51 bytes, H first, bound at 281
                     Assert.Equal(3.0F, BitConverter.ToSingle(bytes, 5 + 51))
                     Assert.Equal(3S, BitConverter.ToInt16(bytes, 5 + 281))
                     Using answers As New ModalAnswers(ModalAnswers.FileName(TempFile("old.R09")))
                         ' The older format goes to its own file; only that the file exists is
                         ' checked.
                         frm.mnuNameOld.PerformClick()                     ' 旧版の形式で保存
                     End Using
                     Assert.True(IO.File.Exists(TempFile("old.R09")))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' ToolBar1 button 0 opens a file, bringing back both cases with C2 on
                         ' show.
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("3", u.txtDatw0.Text)
                     IO.File.Delete(file)
                     ' With a current file name, ToolBar1 button 1 and the update window's mnuSave
                     ' both write without a dialog, since no answers are given; deleting the file
                     ' first shows each one rewrote it.
                     PressTool(frm.ToolBar1, 1)
                     Assert.True(IO.File.Exists(file))
                     IO.File.Delete(file)
                     u.mnuSave.PerformClick()
                     Assert.True(IO.File.Exists(file))
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         ' Opening from the update window also leaves C2 on show.
                         u.mnuOpen.PerformClick()
                     End Using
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
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' Each case becomes one Record element; element 1 belongs to the second case,
                     ' whose support index 3 is written as 上下辺固定.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Equal("上下辺固定", doc.GetElementsByTagName("支持条件")(1).InnerText)
                     Assert.Contains("C2", IO.File.ReadAllText(htm))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXML.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("3", u.txtDatw0.Text)
                     ' The support comes back as index 3, not only as text.
                     Assert.Equal(3, u.cboBound.SelectedIndex)
                     ' and from the update window: the import replaces the cases
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         u.mnuExpXml.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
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

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 Dim pdf = TempFile("walls.pdf")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         ' The last question asks whether to open the PDF, and No declines.
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 Finally
                     Shut(frm)
                 End Try
                 ' PdfText reads the file only after the form has been put away.
                 Dim text = PdfText(pdf)
                 ' The PDF text holds the title C2 and the support name.
                 Assert.Contains("C2", text)
                 Assert.Contains("上下辺固定", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintPreviewDataPrintAndStyle()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     ' PreviewPrintController makes PrintPage run without a printer, and drawn
                     ' counts those pages.
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' ToolBar1 button 2 prints, answered OK; button 3 previews, answered
                         ' Previewed.
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     Assert.True(drawn >= 1)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Unchecking item 0 leaves only C2 for the preview
                                                           ' started from the data-print window; Cancel answers
                                                           ' what follows.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' The style window opens once and is closed with OK.
                         frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Dim drawn0 As Integer = 0
                     AddHandler u.PrintDocument1.PrintPage, Sub(s, e) drawn0 += 1
                     u.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok, ModalAnswers.Cancel)
                         ' The update window has its own PrintDocument1: its print is answered OK,
                         ' its preview Cancel, and drawn0 counts its pages.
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

    ' 許容応力度の定義 with ft 295 N/mm² for SD295: the top, 100·1.35/(2.95·12.25) = 3.74 cm²/m.
    <Fact>
    Public Sub MaterialDialogsAndHelp()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim m = CType(f, frmMat2)
                                                                                ' Six bar values and four concrete values go into
                                                                                ' frmMat2, and chkUse puts them in use, so user_mat
                                                                                ' becomes 1.
                                                                                m.txtBar0.Text = "295" : m.txtBar1.Text = "295" : m.txtBar2.Text = "215"
                                                                                m.txtBar3.Text = "345" : m.txtBar4.Text = "215" : m.txtBar5.Text = "390"
                                                                                m.txtCon0.Text = "0.7" : m.txtCon1.Text = "1.05" : m.txtCon2.Text = "7" : m.txtCon3.Text = "14"
                                                                                m.chkUse.Checked = True
                                                                            End Sub))
                         frm.mnuUserMat.PerformClick()
                     End Using
                     Assert.Equal(1, user_mat)
                     Enter(frm, "mat")
                     frm.btnCalc.PerformClick()
                     ' With ft at 2.95 t/cm² the top needs 3.74 cm²/m, shown as 374.
                     Assert.Equal("374", Shown(frm, 5)(0))
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' LinkBarMat opens the bar material window, whose text starts with 鉄筋材料;
                         ' Cancel closes it.
                         ClickLink(frm.LinkBarMat)
                         Assert.StartsWith("鉄筋材料", answers.Texts.Single())
                     End Using
                     frm.mnuContents.PerformClick()           ' no help file here: nothing opens
                     frm.mnuSearch.PerformClick()
                 Finally
                     ' user_mat is shared, so it goes back to 0 before the next test.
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
                         ' Cancel on the question about ending without saving keeps the form
                         ' visible with its one case.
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
