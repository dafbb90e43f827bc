''' <summary>
''' 階段の設計 (R13): each job through frmKai / frmKai0 and the rules they rest on. The known stair
''' has L1 2400, L2 1400, L3 1000, L4 100, B 400, H 300 (sloped L1 = 2400·500/400 = 3000), t 150,
''' dt 40 mm, w1 10, w2 20 kN/m², factor 1, Fc 21; the shipped bar defaults are D10D13 from @100 to
''' @200. The landing (L2 by 2·L3 + L4 = 2100, ly/lx 1.5) reads the plate tables of RC7W.TBL
''' (tables/rc7w.py) at column 5: four edges fixed (tp 1) 7576, 3380, 5697, 1090 ×10⁻⁵; three edges
''' fixed, a long edge free (tp 2) 1244, 184, 2002, 762 ×10⁻⁴; the three-edge step slab (L3 by
''' the sloped L1, ly/lx 3.0) tp 2 column 20: 3370, 196, 4653, 817 ×10⁻⁴.
''' </summary>
Public Class KaiTests
    ''' <summary>
    ''' Only RcFamily.Start runs on the UI thread. No form is kept by the class: each test builds
    ''' its own through WithCases and hides it in Finally.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    ''' <summary>
    ''' Every file the tests write goes under RcFamily.Work.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(RcFamily.Work, name)
    End Function

    ''' <summary>The edge choices X0, X1 and the step slab kind (cboOpt10-12) give dati(2): (1, 0) 0,
    ''' (1, 1, 片持ち版) 1, (1, 1, 三辺固定) 2, (0, 0) 3, (0, 1) 4.</summary>
    Private Shared Sub Enter(frm As Form, title As String, Optional kind As Integer = 2)
        ' kind picks one of five triples for cboOpt10, 11 and 12; kind 2, for example, gives
        ' indices 1, 1, 1. The combos are set in order and only when enabled, so cboOpt12's
        ' Enabled state already reflects the X0 and X1 chosen before it. For kind 3 it is disabled
        ' and skipped (WriteCopySortDeleteAndToolbars checks this).
        Dim opts = {"1,0,0", "1,1,0", "1,1,1", "0,0,0", "0,1,0"}(kind).Split(","c)
        For i = 0 To 2
            Dim c = CType(frm.Controls.Find("cboOpt1" & i, True)(0), ComboBox)
            If c.Enabled Then c.SelectedIndex = CInt(opts(i))
        Next
        ' These are name and text pairs, set through Controls.Find with nested search.
        ' Find(...)(0) throws on a missing name, so a renamed control fails here. cboFc takes its
        ' value through Text.
        Dim values() As String = {"txtTitle", title, "txtDatf0", "2400", "txtDatf1", "1400", "txtDatf2", "1000", "txtDatf3", "100",
                                  "txtDatf4", "400", "txtDatf5", "300", "txtDatf6", "150", "txtDatf7", "40", "txtDatf8", "10",
                                  "txtDatf9", "20", "txtDatf10", "0", "txtDatf11", "1", "cboFc", "21"}
        For i = 0 To values.Length - 1 Step 2
            frm.Controls.Find(values(i), True)(0).Text = values(i + 1)
        Next
    End Sub

    ''' <summary>
    ''' Labels are trimmed. A label can hold two lines split by vbLf, for example lblResf0 of kind 2
    ''' as 3.0 then (  159), for the moment and the area of 1.59 cm². Callers that compare moments
    ''' keep only the first line.
    ''' </summary>
    Private Shared Function Shown(frm As Form, ParamArray idx() As Integer) As String()
        Return idx.Select(Function(i) frm.Controls.Find("lblResf" & i, True)(0).Text.Trim()).ToArray()
    End Function

    ''' <summary>A shown, active frmKai with n confirmed cases titled C1..Cn.</summary>
    Private Shared Function WithCases(n As Integer) As frmKai
        ' A new frmKai per test. FilWrk is deleted after Show and before the first write, and
        ' tests then expect counter to equal n. Cases are confirmed through mnuWrite, not the
        ' toolbar.
        Dim frm As New frmKai
        frm.Show()
        IO.File.Delete(FilWrk)
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, "C" & i)
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    ''' <summary>
    ''' DoEvents first, so a form opened by a posted message is already listed. Only visible forms
    ''' are taken, because Shut hides earlier frmKai0 windows and they stay in OpenForms.
    ''' </summary>
    Private Shared Function Update0() As frmKai0
        Application.DoEvents()
        Dim u = Application.OpenForms.OfType(Of frmKai0)().Last(Function(f) f.Visible)
        Active(u)
        Return u
    End Function

    ''' <summary>Puts the windows away (hidden, not disposed: see tests/005).</summary>
    Private Shared Sub Shut(frm As frmKai)
        ' t_count is zeroed before hiding. The list is copied with ToList, so forms are hidden
        ' from a snapshot and not from the live OpenForms collection.
        t_count = 0
        For Each f In Application.OpenForms.OfType(Of frmKai0)().ToList()
            f.Visible = False
        Next
        frm.Visible = False
        Application.DoEvents()
    End Sub

    ' ---- calculation -------------------------------------------------------------------

    ' Landing w2·L2² = 2 t/m²·1.96 = 39.2 kN·m: tp 1 gives 0.07576·39.2 = 3.0, 0.0338·39.2 = 1.3,
    ' 0.05697·39.2 = 2.2, 0.0109·39.2 = 0.4; tp 2 gives 0.1244·39.2 = 4.9, 0.0184·39.2 = 0.7,
    ' 0.2002·39.2 = 7.8, 0.0762·39.2 = 3.0. Step slab w1·(L1/sloped L1)²·L3² = 1·0.64·1 = 6.4 kN·m:
    ' 0.4653·6.4 = 3.0 (My at the fixed ends), 0.0817·6.4 = 0.5, 0.337·6.4 = 2.2, 0.0196·6.4 = 0.1;
    ' its area 100·0.2978/(1.95·7/8·11) = 1.59 cm². A cantilever step: 0.01·w1·B·L3²/2 = 0.2 t·m.
    ' Kinds 3 and 4 are kai_152's one-way spans (no table).
    <Theory>
    <InlineData(0, "||2.0||4.9|0.7|7.8|3.0", "片持ち版|三辺固定")>
    <InlineData(1, "||2.0||3.0|1.3|2.2|0.4", "片持ち版|四辺固定")>
    <InlineData(2, "3.0|0.5|2.2|0.1|3.0|1.3|2.2|0.4", "三辺固定|四辺固定")>
    <InlineData(3, "", "一方向版|一方向版")>
    <InlineData(4, "", "一方向版|一方向版")>
    Public Sub CalculationOfEachSupportKind(kind As Integer, moments As String, kinds As String)
        ' Kinds 0 and 1 have a cantilever step, which fills only label 2 of the step's four (2.0),
        ' so labels 0, 1 and 3 compare as empty strings. Kind 2's step is a three-edge slab and
        ' fills all four. The landing's four values fill labels 4 to 7.
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "known", kind)
                     frm.btnCalc.PerformClick()
                     ' Eight labels, each cut to its first line, since the second line holds the
                     ' area.
                     Dim m = Shown(frm, 0, 1, 2, 3, 4, 5, 6, 7).Select(Function(x) x.Split(vbLf(0))(0)).ToArray()
                     If moments <> "" Then
                         Assert.Equal(moments.Split("|"c), m)
                         ' For kind 2 the step slab's area of 1.59 cm² shows as (  159) on the
                         ' second line of lblResf0.
                         If kind = 2 Then Assert.EndsWith("(  159)", Shown(frm, 0)(0))
                     Else
                         ' The one-way kinds have no table values to pin, so at least two filled
                         ' labels are required.
                         Assert.True(m.Count(Function(x) x <> "") >= 2)
                     End If
                     ' Labels 24 and 25 name the step and landing kinds.
                     Assert.Equal(kinds.Split("|"c), Shown(frm, 24, 25))
                     ' Switching to the result figure and refreshing picShape draws it, so a
                     ' drawing failure would surface in this test.
                     frm.radPic1.Checked = True               ' the result figure, drawn
                     frm.picShape.Refresh()
                     frm.radPic0.Checked = True
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Theory>
    <InlineData("txtDatf2", "0", " [ L3 ] の値が誤っています ")>
    <InlineData("txtDatf7", "150", "")>
    <InlineData("txtDatf1", "1000", "")>
    Public Sub RefusedInputsAreNamed(box As String, value As String, message As String)
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bad", 1)
                     ' The three rows are: L3 at 0, which has a named message; dt 150, equal to t;
                     ' and L2 1000, which puts the landing past the table's ratio. The last two
                     ' pass an empty message, which Contains always accepts, so for them only the
                     ' single window is checked.
                     frm.Controls.Find(box, True)(0).Text = value
                     ' dt = t; a landing 1000 by 2100 is past the four-edge table's ly/lx 2.0
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains(message, answers.Texts.Single())
                     End Using
                     ' lblResf4 stays empty, so a refused calculation shows no landing moment.
                     Assert.Equal("", Shown(frm, 4)(0))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuWrite.PerformClick()           ' 確定 stores nothing
                     End Using
                     ' A refused write leaves counter at 0.
                     Assert.Equal(0, counter)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- bars --------------------------------------------------------------------------

    ' Kind 2 has all eight places. Place 4 (踊場X上): 100·0.297/(1.95·7/8·11) = 1.58 cm², with
    ' D13 @100 (12.7) 0.12; place 7 (踊場Y下, inner, d 10): 100·0.0427/(1.95·7/8·10) = 0.25 cm², with
    ' D16 @300 (1.99·1000/300 = 6.63) 0.04; place 0 keeps D10D13 @200, 1.59/4.95 = 0.32.
    <Fact>
    Public Sub BarListOfEightPlacesComesBackToThem()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "bars")
                     ' The calculation runs first, so the bar list has required areas to compare
                     ' against.
                     frm.btnCalc.PerformClick()
                     Dim listed As String = Nothing
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim k = CType(f, frmKai2)
                                                                                listed = k.lblPos4.Text & " " & CStr(k.ComboBox5.Items(24))
                                                                                Assert.True(k.ComboBox8.Visible)
                                                                                ' ComboBox8 gets index 4 * 11 + 10 = 54, which the
                                                                                ' assertion below reads back as D16 @300 in label
                                                                                ' 15.
                                                                                k.ComboBox5.SelectedIndex = 24
                                                                                k.ComboBox8.SelectedIndex = 4 * 11 + 10
                                                                            End Sub))
                         ClickLink(frm.LinkBar1)
                     End Using
                     Assert.Equal("踊場X上 D13 @100  0.12", listed)
                     ' Bar labels are 8 + place and ratio labels 16 + place. Place 0 gives 8 and
                     ' 16, place 4 gives 12 and 20, and place 7 gives 15 and 23.
                     Assert.Equal({"D10D13" & vbLf & "@200", "D13" & vbLf & "@100", "D16" & vbLf & "@300", "0.32", "0.12", "0.04"}, Shown(frm, 8, 12, 15, 16, 20, 23))
                     ' a cantilever step and a four-edge landing list the landing's four places
                     Enter(frm, "bars", 1)
                     frm.btnCalc.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim k = CType(f, frmKai2)
                                                                                listed = k.lblPos0.Text
                                                                                ' For kind 1 the fifth place's combo is hidden, so
                                                                                ' only the landing's places are listed, from lblPos0
                                                                                ' on.
                                                                                Assert.False(k.ComboBox5.Visible)
                                                                            End Sub))
                         ClickLink(frm.LinkBar1)
                     End Using
                     Assert.Equal("踊場X上", listed)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' 配筋初期値の設定 stores 24 Int16 at 5221 of RC7USR.TBL; D13 from @100 to @125 at place 0
    ' gives 1.27·1000/125 = 10.16 ≥ 1.59, ratio 0.16.
    <Fact>
    Public Sub BarDefaultsAreStoredAndUsed()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim d = CType(f, frmKai1)
                                                                                ' The two combos of frmKai1 change the stored bar
                                                                                ' defaults that the next calculation starts from.
                                                                                d.ComboBox1.SelectedIndex = 2
                                                                                d.ComboBox3.SelectedIndex = 3
                                                                            End Sub))
                         frm.mnuBar.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(rc_usr)
                     ' The offsets are zero-based in the byte array: three Int16 read at 5220,
                     ' 5222 and 5224 give 2, 2 and 3.
                     Assert.Equal({2S, 2S, 3S}, {BitConverter.ToInt16(b, 5220), BitConverter.ToInt16(b, 5222), BitConverter.ToInt16(b, 5224)})
                     Enter(frm, "defaults")
                     frm.btnCalc.PerformClick()
                     ' Place 0 now starts from D13 @125 with a ratio of 0.16, instead of the
                     ' shipped D10D13 @200 with 0.32.
                     Assert.Equal({"D13" & vbLf & "@125", "0.16"}, Shown(frm, 8, 16))
                 Finally
                     ' rc_tbl is copied back over rc_usr in Finally, so the changed defaults never
                     ' reach later tests, even when an assertion fails.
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
                     Assert.Equal("3", frm.lblCount.Text)
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("C3", frm.txtTitle.Text)
                     Assert.Equal("1400", frm.txtDatf1.Text)
                     ' mnuCopy2 lets frmTitle pick a case; index 0 is C1.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmTitle).lstTitle.SelectedIndex = 0))
                         frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1", frm.txtTitle.Text)
                     ' Moving index 2 (C3) up gives C1, C3, C2.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                s.lstTitle.SelectedIndex = 2
                                                                                s.btnUp.PerformClick()
                                                                            End Sub))
                         frm.mnuSort.PerformClick()
                     End Using
                     ' mnuCopy1 copies the last case, which after the sort is C2.
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C2", frm.txtTitle.Text)
                     ' The first case, C1, is checked, the question is answered Yes, and 2 cases
                     ' are left.
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f) CType(f, frmDelete).lstTitle.SetItemChecked(0, True)), ModalAnswers.Yes)
                         frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     ' both edges free: the step slab kind is not asked
                     Enter(frm, "C4", 3)
                     Assert.False(frm.cboOpt12.Enabled)
                     frm.mnuCalc.PerformClick()
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     ' The update window opens on the newest case, C4.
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
                     Assert.Equal("C3", u.cboTitle.Text)
                     ' C3 is kind 2, so the step slab moment 3.0 is the first line of label 0.
                     Assert.Equal("3.0", Shown(u, 0)(0).Split(vbLf(0))(0))
                     u.mnuBefore.PerformClick()
                     Assert.Equal("C2", u.cboTitle.Text)
                     ' The moves go C3, C2, C1, and then back to C3 by the toolbar and the menu.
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
                     u.cboOpt12.SelectedIndex = 0               ' a cantilever step
                     u.mnuCalc.PerformClick()
                     ' The cantilever step now leaves label 0 empty and puts 2.0 in label 2, as
                     ' for kind 1.
                     Assert.Equal({"", "2.0"}, Shown(u, 0, 2).Select(Function(x) x.Split(vbLf(0))(0)))
                     ' LinkBar2 shows PanelBar. Every place gets size index 4 and pitch index 2,
                     ' and LinkBarOK applies them to the shown case.
                     ClickLink(u.LinkBar2)
                     Assert.True(u.PanelBar.Visible)
                     For i = 0 To 7
                         CType(u.Controls.Find("cboBarKei" & i, True)(0), ComboBox).SelectedIndex = 4
                         CType(u.Controls.Find("cboBarPitch" & i, True)(0), ComboBox).SelectedIndex = 2
                     Next
                     ClickLink(u.LinkBarOK)
                     ' D16 @100 (19.9 cm²/m) at place 4 for 1.58 cm²: 0.08
                     Assert.Equal({"D16" & vbLf & "@100", "0.08"}, Shown(u, 12, 20))
                     ClickLink(u.LinkBarClose)
                     Assert.False(u.PanelBar.Visible)
                     ' 5 is typed but not calculated, so returning brings back 1400 and the
                     ' recalculated 2.0.
                     u.txtDatf1.Text = "5"
                     u.mnuReturn.PerformClick()               ' 元に戻す: the stored (recalculated) case again
                     Assert.Equal({"1400", "2.0"}, {u.txtDatf1.Text, Shown(u, 2)(0).Split(vbLf(0))(0)})
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim s = CType(f, frmSort)
                                                                                ' Moving index 0 (C1) down gives C2, C1, C3.
                                                                                s.lstTitle.SelectedIndex = 0
                                                                                s.btnDown.PerformClick()
                                                                            End Sub))
                         u.mnuSort.PerformClick()
                     End Using
                     Assert.Equal({"C2", "C1", "C3"}, u.cboTitle.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
                     ' The third title is checked for deletion, and then erasing the shown case
                     ' leaves 1.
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
                         ' A wheel turn of 120 on cboTitle, raised by reflection, brings one
                         ' message that mentions the wheel.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Contains("ホイール", answers.Texts.Single())
                     End Using
                     ' mnuAdd goes back to adding cases, and mnuClose hides the window.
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
                     ' Both picks are made in code without OnDropDown, so after leaving C1 the box
                     ' shows C3.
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
                     ' Erasing the only case with Yes leaves counter at 0.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' The main form is made active again before Enter types into it.
                     Active(frm)
                     Enter(frm, "C9")
                     ' L2 is changed to 1500, so the update window is shown to carry the new
                     ' case's values.
                     frm.txtDatf1.Text = "1500"
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("C9", Update0().cboTitle.Text)
                     Assert.Equal("1500", Update0().txtDatf1.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Picking another case while the one on screen cannot be written (L3 0) keeps that case and its
    ''' edit on screen.
    ''' </summary>
    <Fact>
    Public Sub UpdateWindowKeepsACaseThatCannotBeWritten()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     ' Dropping the list first makes the pick below the mouse path, which tries to
                     ' store the shown case. L3 at 0 is refused, so the window stays on C2 and
                     ' keeps the typed 0.
                     GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {EventArgs.Empty})
                     u.txtDatf2.Text = "0"
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         u.cboTitle.SelectedIndex = 0
                         Assert.Contains(" [ L3 ] の値が誤っています ", answers.Texts.Single())
                     End Using
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("0", u.txtDatf2.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        OnUi(Sub()
                 Dim file = TempFile("round.R13")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim bytes = IO.File.ReadAllBytes(file)
                     ' The expected length is 2 + 2 + 1 + 2 x 357 = 719 bytes: count, version word
                     ' and one byte, then 357 bytes for each case.
                     Assert.Equal(2 + 2 + 1 + 2 * 357, bytes.Length)
                     Assert.Equal(1913S, BitConverter.ToInt16(bytes, 2))   ' data_id_r3 of R13
                     Using answers As New ModalAnswers(ModalAnswers.FileName(TempFile("old.R13")))
                         frm.mnuNameOld.PerformClick()                     ' 旧版の形式で保存
                     End Using
                     Assert.True(IO.File.Exists(TempFile("old.R13")))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Yes confirms dropping the cases, and counter falls to 0.
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("1400", u.txtDatf1.Text)
                     ' The file is deleted, and then ToolBar1 button 1 and the update window's
                     ' mnuSave each write it again to the open path without a dialog.
                     IO.File.Delete(file)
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
                 Dim zip = TempFile("stairs.zip")
                 ' Any zip left from an earlier run is removed first.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           Dim w = CType(f, frmWriteZip)
                                                           w.TextBox1.Text = "stairs"
                                                           ' The answer clicks frmWriteZip's own btnOk after
                                                           ' naming the entry stairs.
                                                           w.btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' Zip headers keep entry names as plain bytes, so ASCII text of the file
                     ' contains stairs.R13.
                     Assert.Contains("stairs.R13", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     ' btnOk on frmReadZip opens the entry chosen by default.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("stairs", cur_name)
                     Assert.Equal("C2", Update0().cboTitle.Text)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("stairs.xml"), htm = TempFile("stairs.htm")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' There is one Record per case, and the second one's L1 is 2400.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Equal("2400", doc.GetElementsByTagName("L1")(1).InnerText)
                     Assert.Contains("C2", IO.File.ReadAllText(htm))
                     ' the update window exports the same (imported cases are stored uncalculated,
                     ' dati(2) = -1, which kai_191 cannot export: so before the import)
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ExportTo(TempFile("stairs0.xml"), htm))
                         Update0().mnuExpXml.PerformClick()
                     End Using
                     ' The main form's export and the update window's export give the same text.
                     Assert.Equal(IO.File.ReadAllText(xml), IO.File.ReadAllText(TempFile("stairs0.xml")))
                     ' The main form is made active again after the update window's export.
                     Active(frm)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXML.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal("1400", u.txtDatf1.Text)
                     Assert.Equal(1, u.cboOpt11.SelectedIndex)         ' 拘束条件 X1 (the step slab kind is not imported)
                     ' and from the update window: the import replaces the cases
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         ' Erasing one case and importing again gives 2, not 3, so the import
                         ' replaces the cases.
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

    ''' <summary>A file that breaks inside its second Record imports nothing: the two cases stay.</summary>
    <Fact>
    Public Sub XmlImportBrokenAfterARecordKeepsTheCases()
        OnUi(Sub()
                 Dim xml = TempFile("broken.xml")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ExportTo(xml, TempFile("broken.htm")))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     ' The exported file is damaged inside its second Record.
                     BreakAfterRecords(xml)
                     ' t_count is zeroed so the import starts without the unsaved-data question.
                     ' The refusal is then the last message.
                     t_count = 0
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXML.PerformClick()
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("C2", get_title(2))
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' Imported cases are stored uncalculated (dati(2) = -1): exported again, their places carry
    ' Status 0 and no values.
    <Fact>
    Public Sub ImportedCasesExportAgain()
        OnUi(Sub()
                 Dim xml = TempFile("imp.xml"), xml2 = TempFile("imp2.xml"), htm = TempFile("imp.htm")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ExportTo(xml, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXML.PerformClick()
                     End Using
                     ' The main form is made active again after the import, before the export that
                     ' follows.
                     Active(frm)
                     Using answers As New ModalAnswers(ExportTo(xml2, htm))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml2)
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     ' The fifth Place element is read for its Status of 0.
                     Assert.Equal("0", doc.GetElementsByTagName("Place")(4).Attributes("Status").Value)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' Kind 1: a cantilever step (ID 0) and a four-edge landing (四辺固定, ID 1).
    <Fact>
    Public Sub LandingKindIsExportedWithItsOwnId()
        OnUi(Sub()
                 Dim xml = TempFile("kind1.xml")
                 Dim frm = WithCases(0)
                 Try
                     Enter(frm, "K1", 1)
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ExportTo(xml, TempFile("kind1.htm")))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' Kind 1 exports the step as ID 0 and the landing as 四辺固定 with ID 1.
                     Assert.Equal("0", doc.GetElementsByTagName("段床の計算")(0).Attributes("ID").Value)
                     Assert.Equal("四辺固定", doc.GetElementsByTagName("踊場の計算")(0).InnerText)
                     Assert.Equal("1", doc.GetElementsByTagName("踊場の計算")(0).Attributes("ID").Value)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 Dim pdf = TempFile("stairs.pdf")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 Finally
                     Shut(frm)
                 End Try
                 ' The PDF is read after Shut, outside the Try, so the file is complete before its
                 ' text is checked.
                 Dim text = PdfText(pdf)
                 Assert.Contains("C2", text)
                 ' The cases are kind 2, so the landing kind 四辺固定 is printed.
                 Assert.Contains("四辺固定", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintPreviewDataPrintAndStyle()
        OnUi(Sub()
                 Dim frm = WithCases(2)
                 Try
                     Dim drawn As Integer = 0
                     ' drawn counts PrintPage raised on the main form's document. The
                     ' PreviewPrintController keeps the jobs off any printer.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     Assert.True(drawn >= 1)
                     Using answers As New ModalAnswers(ModalAnswers.Previewed)
                         PressTool(frm.ToolBar1, 3)
                         ' The preview window gives exactly one recorded text, 印刷プレビュー followed by
                         ' a colon and a space.
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' The first title is unchecked before the preview,
                                                           ' and the preview is closed with Cancel.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' onoff(1) is 0 after the data print preview.
                     Assert.Equal(0, onoff(1))
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrnset.PerformClick()
                         ' mnuPrnset brings exactly one window, answered Ok.
                         Assert.Single(answers.Texts)
                     End Using
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Dim drawn0 As Integer = 0
                     AddHandler u.PrintDocument1.PrintPage, Sub(s, e) drawn0 += 1
                     u.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     ' Ok answers the update window's print, and Cancel its preview.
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

    ' Imported cases (dati(2) = -1, no results) print without bar rows.
    <Fact>
    Public Sub ImportedCasesPrintToPdf()
        OnUi(Sub()
                 Dim xml = TempFile("imppdf.xml"), pdf = TempFile("imp.pdf")
                 Dim frm = WithCases(2)
                 Try
                     Using answers As New ModalAnswers(ExportTo(xml, TempFile("imppdf.htm")))
                         frm.mnuExpXml.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.FileName(xml))
                         frm.mnuImpXML.PerformClick()
                     End Using
                     Active(frm)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                     End Using
                 Finally
                     Shut(frm)
                 End Try
                 ' Even uncalculated imported cases print their titles.
                 Assert.Contains("C2", PdfText(pdf))
             End Sub)
    End Sub

    ' D10, D13 and D16 set to SD345 (D19 and up are SD345 already): the printed bar grade is
    ' SD345, not the first grade SD295.
    <Fact>
    Public Sub PrintedBarGradeIsTheBarsOwn()
        OnUi(Sub()
                 Dim pdf = TempFile("grade.pdf")
                 Dim frm = WithCases(0)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                For i = 0 To 2
                                                                                    ' The first three combos of the material dialog are
                                                                                    ' set to index 1.
                                                                                    ModalAnswers.AllControls(f).OfType(Of ComboBox)().ElementAt(i).SelectedIndex = 1
                                                                                Next
                                                                            End Sub))
                         ClickLink(frm.LinkBarMat)
                     End Using
                     Enter(frm, "grade")
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                     End Using
                 Finally
                     Shut(frm)
                 End Try
                 Dim text = PdfText(pdf)
                 ' The printed grade is SD345, and SD295 appears nowhere in the text.
                 Assert.Contains("Fc21 SD345", text)
                 Assert.DoesNotContain("SD295", text)
             End Sub)
    End Sub

    ' The selection ends with the case that fills the first page; the unselected one after it
    ' must not start a second, empty page.
    <Fact>
    Public Sub DataPrintEndingOnAFullPageAddsNoEmptyPage()
        OnUi(Sub()
                 Dim frm = WithCases(1)
                 Try
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     ' The mnuPrint run above has already set pr_xn and pr_yn.
                     Dim full = pr_xn * pr_yn                           ' cases on one page
                     For i As Integer = 1 To full
                         Enter(frm, "K" & i)
                         frm.mnuWrite.PerformClick()
                     Next
                     drawn = 0
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' Index full is the last of full + 1 cases, so
                                                           ' exactly full are selected.
                                                           d.lstTitle.SetItemChecked(full, False)
                                                           d.btnPrint.PerformClick()
                                                       End Sub, ModalAnswers.Ok)
                         ' The main form is made active right before mnuDataPrint.
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                     End Using
                     Assert.Equal(1, drawn)
                 Finally
                     Shut(frm)
                 End Try
             End Sub)
    End Sub

    ' ---- tools, help, end --------------------------------------------------------------

    ' 許容応力度の定義 with ft 295 N/mm² for SD295: place 4, 100·0.297/(2.95·7/8·11) = 1.05 cm².
    <Fact>
    Public Sub MaterialDialogsAndHelp()
        OnUi(Sub()
                 Dim frm = WithCases(0)
                 Try
                     Using answers As New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                                Dim m = CType(f, frmMat2)
                                                                                ' The user material values are set, and chkUse
                                                                                ' switches them on, so user_mat becomes 1.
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
                     ' Place 4's area of 1.05 cm² shows as (  105) in lblResf4.
                     Assert.EndsWith("(  105)", Shown(frm, 4)(0))
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         ' With user materials on, LinkBarMat brings a message starting 鉄筋材料,
                         ' answered with Cancel.
                         ClickLink(frm.LinkBarMat)
                         Assert.StartsWith("鉄筋材料", answers.Texts.Single())
                     End Using
                     frm.mnuContents.PerformClick()           ' no help file here: nothing opens
                     frm.mnuSearch.PerformClick()
                 Finally
                     ' user_mat is reset in Finally, so later tests calculate with the standard
                     ' materials.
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
                     ' Cancel in the question about ending without saving keeps the form visible.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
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
