''' <summary>
''' 保有耐力継手部 (S12): each job through frmSetu / frmSetu0 / frmSetu1 and the rules they rest on.
''' The known splice: H-400×200×8×13 (table row 14, r 13) at the end and at the centre (同じ部材サイズ),
''' SS400 / F10T (defaults), hinges at both ends, L 6 m, joint 1 m from the end; flange: 8 M20 in one
''' row, e1 40, plates 12 (upper, full width) and 2 × 9 × 80 (lower); web: 4 M20 in one column, p 70,
''' e2 40, plates 2 × 6; holes + 2 mm (dd 2.2 cm); factors 1.3 / 1.2 ... of SC7W.TBL.
''' Mp = 23.5·Zp/100, Zp = 20·1.3·38.7 + 37.4²·0.8/4 + 0.4292·1.3²·(37.4 − 0.58) = 1312.7 cm³: 308.5 kN·m.
''' Q = 2·308.5/6 = 102.8, M(joint) = 308.5 − 102.8·1 = 205.6; 1 m lies outside max(L/10, 2·0.4) = 0.8 m:
''' Md = 1.3·205.6 = 267, Qd = 1.3·102.8 = 134.
''' Flange (σu 40 kN/cm², lmin 2·2.2 = 4.4 cm, /100 to kN·m): base 1.3·15.6·40·38.7 = 314;
''' plates 1.2·15.6·40·41.2 + 1.8·5.8·40·36.5 = 461; bolts 0.75·8·2·π·100·38.7 = 1459;
''' edges 8·4·1.3·40·38.7 = 644 and 8·4·(1.2·40·41.2 + 0.9·40·36.5) = 1053.
''' Web (Σ2y = 2·(3.5 + 10.5) = 28 cm): base 0.8·37.4²/4·40 − 0.8·2.2·40·28 = 92; plates (depth 29 cm)
''' 1.2·29²/4·40 − 1.2·2.2·40·28 = 71; bolts 0.75·π·100·28 = 66; edges 4·0.8·40·28 = 36, 4·1.2·40·28 = 54.
''' Mu = min(461 + 36, 314 + 92) = 406. Shear: 0.8·(37.4 − 8.8)·40/√3 = 528, 1.2·(29 − 8.8)·40/√3 = 560,
''' 0.75·4·2·π·100 = 1885: Qu = 528.
''' </summary>
Public Class SetuTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for every test, so SFamily.Start runs through OnUi
    ''' before each one and every test begins from that start.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' Every file a test writes goes under SFamily.Work, the same folder SFamily.Start prepares for
    ''' each test.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    ''' <summary>
    ''' With searchAllChildren True, controls inside panels and tabs are found too; the (0) takes
    ''' the first match and throws if the name is absent, so a renamed control fails at once.
    ''' </summary>
    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>A part of a form that its designer declares Private (some of frmSetu0's).</summary>
    Private Shared Function Part(Of T)(frm As Form, name As String) As T
        ' Looks up an instance property of that name, public or not, and casts its value to T. An
        ' absent name gives Nothing from GetProperty, and GetValue then throws.
        Return CType(frm.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(frm), T)
    End Function

    ''' <summary>
    ''' Fills in the known splice of the class summary, on either form. The shape index is set
    ''' before the member index because a change of shape refills cboMem0 (see the 中幅 step below),
    ''' which would drop an earlier member pick. chkSize makes the centre take the end member.
    ''' </summary>
    Private Shared Sub Enter(frm As Form, title As String, Optional joint As String = "1")
        CType(Box(frm, "cboShape0"), ComboBox).SelectedIndex = 0
        CType(Box(frm, "cboMem0"), ComboBox).SelectedIndex = 14
        CType(Box(frm, "chkSize"), CheckBox).Checked = True
        Box(frm, "txtDatf10").Text = "6"
        Box(frm, "txtDatf11").Text = joint
        ' In the order txtDati0..9: flange bolts 8, e1 40, plates 12, 9, 0, 80; then web bolts 4,
        ' p 70, e2 40, plate 6.
        Dim d() As Integer = {8, 40, 12, 9, 0, 80, 4, 70, 40, 6}
        For i As Integer = 0 To 9
            CType(Box(frm, "txtDati" & i), NumericUpDown).Value = d(i)
        Next
        ' The title sits in a TextBox on frmSetu and in a ComboBox on frmSetu0. Any other form
        ' type fails in the cast.
        If TypeOf frm Is frmSetu Then CType(frm, frmSetu).txtTitle.Text = title Else CType(frm, frmSetu0).cboTitle.Text = title
    End Sub

    ''' <summary>
    ''' Result labels run lblResf0..16: flange 0–4, web 5–9, shear 10–12, then Mu 13, Md 14, Qu 15,
    ''' Qd 16.
    ''' </summary>
    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>A shown frmSetu with n confirmed cases titled J1..Jn (joint 0.9 + 0.1·k m).</summary>
    Private Shared Function WithCases(n As Integer) As frmSetu
        ' Each case written by mnuWrite raises counter by one. With the joint at 0.9 + 0.1·i, J1
        ' is at 1.0 m, J2 at 1.1 m and J3 at 1.2 m, which the copy and update tests read back.
        Dim frm As New frmSetu
        frm.Show()
        ' the work file is named by job and second: one left by a test of the same second is not this start's
        IO.File.Delete(FilWrk)
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, "J" & i, (0.9 + 0.1 * i).ToString("0.0"))
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmSetu0
        ' Last() picks the most recently opened frmSetu0. It throws when none is open, so it is
        ' called only after mnuUpdate, a file open or an import has shown the update window.
        Dim u = Application.OpenForms.OfType(Of frmSetu0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub KnownSpliceShowsItsStrengths()
        OnUi(Sub()
                 Using frm As New frmSetu
                     frm.Show()
                     Enter(frm, "known")
                     frm.btnCalc.PerformClick()
                     ' Mu = min(plates 461 + web edge 36, base 314 + web base 92) = min(497, 406)
                     ' = 406. Qu = min(528, 560, 1885) = 528. The "> " prefix says each capacity
                     ' exceeds its design force, 267 and 134.
                     Assert.Equal({"314", "461", "1459", "644", "1053", "92", "71", "66", "36", "54", "528", "560", "1885",
                                   "406", "> 267", "528", "> 134"},
                                  Enumerable.Range(0, 17).Select(Function(i) Res(frm, i)).ToArray())
                     ' Mu is the capped base sum: base flange and web are the adopted ones, drawn blue
                     Assert.Equal(Color.Blue, frm.lblResf0.ForeColor)
                     ' The adopted base sum 314 + 92 and the smallest shear, 528 in lblResf10, are
                     ' the ones marked blue.
                     Assert.Equal(Color.Blue, frm.lblResf5.ForeColor)
                     Assert.Equal(Color.Blue, frm.lblResf10.ForeColor)
                     ' Md stays black because Mu 406 > 267. The update test shows it red once Mu
                     ' falls below Md.
                     Assert.Equal(Color.Black, frm.lblResf14.ForeColor)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' The design moment and shear by the plastic zone, the hinges and the end steel (Mp 308.5, Q 102.8):
    ''' inside the zone (always, or 0.8 m ≤ 2·0.4): 1.2·Mp = 370, 1.2·Q = 123; the smaller zone L/10 =
    ''' 0.6 m leaves 0.8 m outside: 1.3·(308.5 − 102.8·0.8) = 294; always outside at 0.5 m:
    ''' 1.3·(308.5 − 51.4) = 334; no hinges, ends 200 / 100: Q 50, 1.3·(200 − 50) = 195, 1.3·50 = 65;
    ''' SM490 (F 325, Mp 426.6, Q 142.2): 1.2·(426.6 − 142.2) = 341, 1.3·142.2 = 185.
    ''' </summary>
    <Theory>
    <InlineData(0, 2, 0, "1", "370", "123")>
    <InlineData(0, 0, 0, "0.8", "370", "123")>
    <InlineData(0, 1, 0, "0.8", "294", "134")>
    <InlineData(0, 3, 0, "0.5", "334", "134")>
    <InlineData(0, 0, 3, "1", "195", "65")>
    <InlineData(2, 0, 0, "1", "341", "185")>
    Public Sub DesignForcesFollowZoneHingesAndSteel(steel As Integer, zone As Integer, hinge As Integer, joint As String, md As String, qd As String)
        OnUi(Sub()
                 Using frm As New frmSetu
                     frm.Show()
                     Enter(frm, "forces", joint)
                     ' By the rows above, steel 2 is SM490. Zone 0 takes max(L/10, 2·0.4) = 0.8 m,
                     ' zone 1 takes L/10 = 0.6 m, zone 2 counts the joint as always inside and
                     ' zone 3 as always outside.
                     frm.cboSteelMat0.SelectedIndex = steel
                     frm.cboSosei.SelectedIndex = zone
                     frm.cboHinge.SelectedIndex = hinge
                     ' The left end moment box opens only for hinge index 3, no hinges.
                     Assert.Equal(hinge = 3, frm.txtDatf12.Enabled)
                     ' The end moments are typed for every row but count only with no hinges.
                     ' There Q = (200 − (−100))/6 = 50 and M at 1 m = 200 − 50·1 = 150, so Md =
                     ' 1.3·150 = 195 and Qd = 1.3·50 = 65.
                     frm.txtDatf12.Text = "200"
                     frm.txtDatf13.Text = "-100"
                     frm.mnuCalc.PerformClick()
                     Assert.Equal("> " & md, Res(frm, 14))
                     Assert.Equal("> " & qd, Res(frm, 16))
                     ' The strengths do not depend on zone, hinges or steel of the design forces,
                     ' so Mu stays 406 in every row.
                     Assert.Equal("406", Res(frm, 13))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' One web bolt sits on the web centre (y = 0, Σ2y = 0): the base web keeps its whole plastic
    ''' moment, 0.8·37.4²/4·40 = 11190 → 112 (a full-pitch arm would take 0.8·2.2·40·14 off: 102),
    ''' and the web bolts carry no moment: Mu = min(461 + 0, 314 + 112) = 426 (with the arm 416).
    ''' </summary>
    <Fact>
    Public Sub SingleWebBoltHasNoLeverArm()
        OnUi(Sub()
                 Using frm As New frmSetu
                     frm.Show()
                     Enter(frm, "one bolt")
                     ' A single web bolt sits at y = 0, so Σ2y = 0 and both the bolt-hole
                     ' deduction and the web bolt moment vanish.
                     frm.txtDati6.Value = 1
                     frm.btnCalc.PerformClick()
                     ' 0.8·37.4²/4·40 = 11190 kN·cm, shown /100 and rounded as 112.
                     Assert.Equal("112", Res(frm, 5))
                     Assert.Equal("426", Res(frm, 13))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row zeroes, empties or unselects one input and expects a single message containing the
    ''' quoted words. A flange count of 1 is refused, while one web bolt is accepted above.
    ''' </summary>
    <Theory>
    <InlineData("txtDatf10", 0, "スパン長")>
    <InlineData("txtDatf11", 0, "継手長")>
    <InlineData("txtDati0", 1, "フランジのボルト数")>
    <InlineData("txtDati6", 0, "ウェブのボルト数")>
    <InlineData("cboMem0", 0, "部材を指定して下さい")>
    Public Sub MissingInputsAreRefused(name As String, value As Integer, said As String)
        OnUi(Sub()
                 Using frm As New frmSetu
                     frm.Show()
                     Enter(frm, "none")
                     Dim c = Box(frm, name)
                     ' NumericUpDown takes a Value, ComboBox a SelectedIndex, and the span and
                     ' joint TextBoxes are emptied.
                     If TypeOf c Is NumericUpDown Then
                         CType(c, NumericUpDown).Value = value
                     ElseIf TypeOf c Is ComboBox Then
                         CType(c, ComboBox).SelectedIndex = value
                     Else
                         c.Text = ""
                     End If
                     ' Ok answers the one message box; Single() also fails if the calculation
                     ' shows no box or more than one.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuCalc.PerformClick()
                         Assert.Contains(said, answers.Texts.Single())
                     End Using
                     ' A refused calculation writes no result, so the first result label stays
                     ' empty.
                     Assert.Equal("", Res(frm, 0))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub InputRulesFollowLinksShapesAndBolts()
        OnUi(Sub()
                 Using frm As New frmSetu
                     frm.Show()
                     ' standard pitch and edge distances of the bolt size (M20: 70 / 40)
                     Assert.Equal(40D, frm.txtDati1.Value)
                     frm.cboBolt0.SelectedIndex = 4           ' M24: e1 50
                     Assert.Equal(50D, frm.txtDati1.Value)
                     frm.cboBolt1.SelectedIndex = 0           ' M12: p 50, e2 30
                     Assert.Equal(50D, frm.txtDati7.Value)
                     Assert.Equal(30D, frm.txtDati8.Value)
                     ' chkShape makes the centre take the end shape, and chkSize the end member,
                     ' so each centre combo is locked while its box is checked.
                     frm.chkShape.Checked = True
                     Assert.False(frm.cboShape1.Enabled)
                     frm.chkSize.Checked = True
                     Assert.False(frm.cboMem1.Enabled)
                     frm.chkSize.Checked = False
                     ' Index 3 (BH) gives the centre a single member entry and its own size boxes:
                     ' txtDatf24 opens while txtDatf20 stays shut.
                     frm.cboShape1.SelectedIndex = 3          ' BH: the centre's four sizes open
                     Assert.True(frm.txtDatf24.Enabled)
                     Assert.False(frm.txtDatf20.Enabled)
                     Assert.Equal(1, frm.cboMem1.Items.Count)
                     ' A change of end shape refills cboMem0 with that shape's rows.
                     frm.cboShape0.SelectedIndex = 1          ' 中幅: rows 24-48
                     Assert.Equal(26, frm.cboMem0.Items.Count)
                     ' With the default hinge index, txtDatf13 is shut.
                     Assert.False(frm.txtDatf13.Enabled)
                     ' Index 1 (hinge at the left end only) opens the right end moment and keeps
                     ' the left one shut.
                     frm.cboHinge.SelectedIndex = 1           ' 左端のみ: the right end moment is asked
                     Assert.True(frm.txtDatf13.Enabled)
                     Assert.False(frm.txtDatf12.Enabled)
                 End Using
             End Sub)
    End Sub

    ' ---- factors and options -------------------------------------------------------------

    <Fact>
    Public Sub DefaultFactorsRoundTripThroughTheUserTable()
        OnUi(Sub()
                 Using frm As New frmSetu
                     frm.Show()
                     Assert.Equal("1.3", frm.txtSvf10.Text)   ' 130 at byte 4028 of SC7W.TBL
                     Assert.Equal("1.1", frm.txtSvf13.Text)
                     ' Runs when frmSetu1 opens from LinkDefault. It checks the shown default 1.2,
                     ' sets factor 10 to 1.4, puts 0 into factor 14 and sets factor 16 to 1.25
                     ' before OK.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmSetu1)
                                                           Assert.Equal("1.2", d.txtSvf17.Text)
                                                           d.txtSvf10.Text = "1.4"
                                                           d.txtSvf14.Text = "0"      ' below 0.01: its default 1.3
                                                           d.txtSvf16.Text = "1.25"
                                                           d.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : ClickLink(frm.LinkDefault)
                     End Using
                 End Using
                 ' eight Integers of hundredths from byte 4028 (1-based)
                 Dim b = IO.File.ReadAllBytes(sc_usr)
                 ' 0-based offset 4027 is byte 4028 counted from 1. The eight hundredths map to
                 ' txtSvf10..17: 1.4, 1.2, 1.2, 1.1, then 1.3 from the 0 that fell back, 1.2, 1.25
                 ' and 1.2.
                 Assert.Equal({140, 120, 120, 110, 130, 120, 125, 120}, Enumerable.Range(0, 8).Select(Function(i) BitConverter.ToInt32(b, 4027 + 4 * i)).ToArray())
                 ' A new form reads the factors back from the user table, not from built-in
                 ' defaults.
                 Using frm As New frmSetu
                     frm.Show()
                     Assert.Equal("1.4", frm.txtSvf10.Text)
                     Assert.Equal("1.25", frm.txtSvf16.Text)
                 End Using
                 ' a user table too short to hold them gives the defaults
                 IO.File.WriteAllBytes(sc_usr, b.Take(4000).ToArray())
                 Dim k(7) As Single
                 Setu.get_keisu(k)
                 Assert.Equal(1.3F, k(0))
                 Assert.Equal(1.1F, k(3))
             End Sub)
    End Sub

    <Fact>
    Public Sub OptionsDialogOpensFromBothForms()
        ' Both mnuJIS menus, on frmSetu and on the update window, bring up the same single options
        ' box, and Cancel closes it.
        OnUi(Sub()
                 Using frm = WithCases(1)
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         Active(frm) : frm.mnuJIS.PerformClick()
                         Assert.Equal("オプション: ", answers.Texts.Single())
                     End Using
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         u.mnuJIS.PerformClick()
                         Assert.Equal("オプション: ", answers.Texts.Single())
                     End Using
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        OnUi(Sub()
                 Using frm = WithCases(3)
                     ' WithCases(3) wrote three cases, and after each write the title box is
                     ' emptied.
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     ' Button 4 copies the last case back into the inputs: J3 with joint 0.9 + 0.3
                     ' = 1.2 and member row 14.
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("J3", frm.txtTitle.Text)
                     Assert.Equal("1.2", frm.txtDatf11.Text)
                     Assert.Equal("H- 400 x 200 x 8 x 13", frm.cboMem0.Text)
                     ' mnuCopy2 copies the case picked in frmTitle; index 0 is J1.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("J1", frm.txtTitle.Text)
                     ' Selecting J3 (index 2) and moving it up orders the cases J1, J3, J2.
                     ' mnuCopy1 then copies the new last case, J2.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("J2", frm.txtTitle.Text)
                     ' Ticks J1 for deletion. OK is posted with BeginInvoke so this handler
                     ' returns first; ModalAnswers.Yes then answers the confirmation box that OK
                     ' raises.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           ' its confirmation box comes after this step has returned
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     ' lblCount follows counter after the delete.
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "J4")
                     ' Toolbar 2, button 0 writes the entered J4, as mnuWrite does, so counter is
                     ' 3 again.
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
                     ' The update window opens on the last case and shows its place as "index /
                     ' count".
                     Assert.Equal("J3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     ' joint 1.2 m: 1.3·(308.5 − 102.8·1.2) = 241
                     Assert.Equal("> 241", Res(u, 14))
                     ' mnuBefore and toolbar button 1 step back, toolbar button 2 and mnuNext step
                     ' forward; J1 → J2 → J3 is then left for index 0.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("J2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("J1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("J2", u.cboTitle.Text)
                     u.mnuNext.PerformClick()
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("J1", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored case.
                     ' 2 flange bolts: 0.75·2·2·π·100·38.7 = 365 and edges 2·4·1.3·40·38.7 = 161 (red: < 267)
                     u.txtDati0.Value = 2
                     ' btnCalc is private on frmSetu0, hence Part.
                     Part(Of Button)(u, "btnCalc").PerformClick()
                     Assert.Equal("161", Res(u, 3))
                     Assert.Equal("< 267", Res(u, 14))
                     Assert.Equal(Color.Red, u.lblResf14.ForeColor)
                     u.cboTitle.Text = "edited"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("J1", u.cboTitle.Text)
                     ' 2 rather than 8 shows the recalculated edit was already stored, while the
                     ' title typed afterwards was not.
                     Assert.Equal(2D, u.txtDati0.Value)
                     ' Yes confirms the erase of J1. The window then shows J2 as case 1 of 2.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("J2", u.cboTitle.Text)
                     ' Toolbar 2, button 0 returns to the main form to add a case.
                     PressTool(u.ToolBar2, 0)                ' add: back to the main form
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected, so it is called through reflection with one
                         ' notch (delta 120) on the title list. Exactly one box must appear,
                         ' answered Ok.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     ' mnuClose hides the update window rather than leaving it on screen.
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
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
                     ' SelectedIndex set in code changes the pick without the list dropped down,
                     ' as arrow keys would. Moving 0 → 2 must show J3's own title, not J1's.
                     u.cboTitle.SelectedIndex = 0
                     u.cboTitle.SelectedIndex = 2
                     Assert.Equal("J3", u.cboTitle.Text)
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
                         ' Erasing the only case leaves counter at 0; writing J9 then makes it the
                         ' single case.
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     Enter(frm, "J9", "1.5")
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     ' The window must open on J9 with its joint 1.5, not on the erased case.
                     Assert.Equal("J9", Update0().cboTitle.Text)
                     Assert.Equal("1.5", Update0().txtDatf11.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        OnUi(Sub()
                 Dim file = TempFile("round.S12")
                 Using frm = WithCases(2)
                     ' ModalAnswers.FileName supplies the path to the save dialog.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     ' count, data_id 2700 + job 12, flag new_jis + 10·unit_si, then the 321-byte records
                     Assert.Equal(5 + 2 * 321, b.Length)
                     Assert.Equal(2S, BitConverter.ToInt16(b, 0))
                     Assert.Equal(2712S, BitConverter.ToInt16(b, 2))
                     ' 11 = 1 + 10·1, both flags set.
                     Assert.Equal(11, CInt(b(4)))
                     ' Each record starts with its title, followed by '\'.
                     Assert.Equal("J1\", Text.Encoding.ASCII.GetString(b, 5, 3))
                     Assert.Equal(0, t_count)
                     ' mnuNew clears the cases. Opening the saved file brings both back and shows
                     ' the update window on the last one, J2 at 1.1 m.
                     frm.mnuNew.PerformClick()
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         PressTool(frm.ToolBar1, 0)          ' open
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("J2", u.cboTitle.Text)
                     Assert.Equal("1.1", u.txtDatf11.Text)
                     ' from the update window: an edit saved over the same file (上書き保存), then opened again
                     u.txtDatf11.Text = "1.5"
                     ' Toolbar 1, button 1 saves over the file just opened (上書き保存), so the
                     ' reopened J2 has joint 1.5.
                     PressTool(u.ToolBar1, 1)
                     ' mnuNew from the update window also hides it.
                     u.mnuNew.PerformClick()
                     Assert.False(u.Visible)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         u.mnuOpen.PerformClick()
                     End Using
                     Assert.Equal("2 / 2", u.lblCount.Text)
                     Assert.Equal("1.5", u.txtDatf11.Text)
                     ' 旧版の形式で保存 from the update window heads the file with the previous version's id
                     Dim old = TempFile("old.S12")
                     Using answers As New ModalAnswers(ModalAnswers.FileName(old))
                         u.mnuNameOld.PerformClick()
                     End Using
                     ' Only the id in bytes 2–3 is checked: 2610 instead of 2712.
                     Assert.Equal(2610S, BitConverter.ToInt16(IO.File.ReadAllBytes(old), 2))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpenFromBothForms()
        OnUi(Sub()
                 Dim zip = TempFile("joints.zip"), zip2 = TempFile("joints2.zip")
                 ' Leftover archives are removed so the content checks can only see files written
                 ' here.
                 For Each z In {zip, zip2}
                     If IO.File.Exists(z) Then IO.File.Delete(z)
                 Next
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           CType(f, frmWriteZip).TextBox1.Text = "joints"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     ' The archive holds an entry named from the frmWriteZip text plus .S12; that
                     ' name sits in the archive as plain bytes, so an ASCII read finds it.
                     Assert.Contains("joints.S12", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     frm.mnuNew.PerformClick()
                     Assert.Equal(0, counter)
                     ' frmReadZip's OK reads the archive back, restoring both cases.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("J2", u.cboTitle.Text)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip2),
                                                       Sub(f)
                                                           CType(f, frmWriteZip).TextBox1.Text = "again"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         ' The zip menus of frmSetu0 are private, hence Part.
                         Part(Of MenuItem)(u, "mnuSaveZip").PerformClick()
                     End Using
                     Assert.Contains("again.S12", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip2)))
                     u.mnuNew.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip2), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         Part(Of MenuItem)(u, "mnuOpenZip").PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("J2", u.cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        OnUi(Sub()
                 Dim xml = TempFile("joints.xml"), htm = TempFile("joints.htm")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           ' With chkHtm and chkXsl checked, an HTML file is
                                                           ' written beside the XML.
                                                           x.chkHtm.Checked = True
                                                           x.chkXsl.Checked = True
                                                           x.txtHtmPath.Text = htm
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Dim doc As New Xml.XmlDocument
                     doc.Load(xml)
                     ' One Record element per case.
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                     Assert.Contains("J2", IO.File.ReadAllText(htm))
                     ' Yes answers the question asked before the open dialog, and FileName then
                     ' picks the XML.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("J2", u.cboTitle.Text)
                     ' Joint, flange bolts and member all come back from XML, not just the titles.
                     Assert.Equal("1.1", u.txtDatf11.Text)
                     Assert.Equal(8D, u.txtDati0.Value)
                     Assert.Equal("H- 400 x 200 x 8 x 13", u.cboMem0.Text)
                     ' the update window exports too
                     IO.File.Delete(xml)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.chkHtm.Checked = False
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         u.mnuExpXml.PerformClick()
                     End Using
                     doc.Load(xml)
                     Assert.Equal(2, doc.GetElementsByTagName("Record").Count)
                 End Using
             End Sub)
    End Sub

    ''' <summary>No hinges, ends 200 / -100: the end moments come back, and so do Md 195 and Qd 65.</summary>
    <Fact>
    Public Sub XmlKeepsTheEndMomentsOfAnEndWithoutHinge()
        OnUi(Sub()
                 Dim xml = TempFile("ends.xml")
                 ' WithCases(0) starts with an empty work file, so "ends" is the only case.
                 Using frm = WithCases(0)
                     Enter(frm, "ends")
                     frm.cboHinge.SelectedIndex = 3
                     frm.txtDatf12.Text = "200" : frm.txtDatf13.Text = "-100"
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmExpXml).txtXmlPath.Text = xml
                                                           CType(f, frmExpXml).chkHtm.Checked = False
                                                           CType(f, frmExpXml).BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Dim u = Update0()
                     ' These boxes are reached through Box, which does not depend on frmSetu0
                     ' making them public.
                     Assert.Equal({"200", "-100"}, {Box(u, "txtDatf12").Text, Box(u, "txtDatf13").Text})
                     CType(Box(u, "btnCalc"), Button).PerformClick()
                     ' The recalculation after import gives Md 195 and Qd 65, the values typed
                     ' before export.
                     Assert.Equal({"> 195", "> 65"}, {Res(u, 14), Res(u, 16)})
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' A stored case whose end member names a user H shape past the registered ones (kind 4, number
    ''' h_pat + 1; dati(1) and dati(14) at bytes 277 and 303 of the record): the check rewrites that
    ''' member only, and the centre member keeps its kind and number (row 14).
    ''' </summary>
    <Fact>
    Public Sub ShapeCheckRewritesOnlyTheMemberAtFault()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     Dim b = IO.File.ReadAllBytes(FilWrk)
                     ' The Int16s two bytes past the end member's kind and number (277 and 303)
                     ' are the centre member's. Its number 14 is the row Enter picked.
                     Dim kind1 = BitConverter.ToInt16(b, 279), num1 = BitConverter.ToInt16(b, 305)
                     Assert.Equal(14S, num1)
                     ' The end member is set to kind 4 with number h_pat + 1, one past the
                     ' registered user shapes.
                     BitConverter.GetBytes(4S).CopyTo(b, 277)
                     BitConverter.GetBytes(CShort(h_pat + 1)).CopyTo(b, 303)
                     IO.File.WriteAllBytes(FilWrk, b)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' shape_check shows one box naming the undetectable user member.
                         Setu.shape_check()
                         Assert.Contains("ユーザー登録部材が検出できません", answers.Texts.Single())
                     End Using
                     b = IO.File.ReadAllBytes(FilWrk)
                     Assert.Equal(kind1, BitConverter.ToInt16(b, 279))
                     Assert.Equal(14S, BitConverter.ToInt16(b, 305))
                     ' The end member must no longer hold the kind-4, past-h_pat pair. Either
                     ' field may have been rewritten.
                     Assert.True(BitConverter.ToInt16(b, 277) <> 4 Or BitConverter.ToInt16(b, 303) <= h_pat)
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
                                                           CType(f, frmExpXml).chkHtm.Checked = False
                                                           CType(f, frmExpXml).BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     ' BreakAfterRecords damages the exported file after its first Record.
                     BreakAfterRecords(xml)
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                         ' The first box is the Yes question, so the refusal is the last text.
                         Assert.Contains("読込み可能なデータがありません", answers.Texts.Last())
                     End Using
                     Assert.Equal(2, counter)
                     ' The stored cases are untouched: still two, J2 second.
                     Assert.Equal("J2", get_title(2))
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        OnUi(Sub()
                 Dim pdf = TempFile("joints.pdf")
                 Using frm = WithCases(2)
                     ' FileName names the PDF, and No declines opening it afterwards.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 ' A PDF file begins with the bytes "%PDF".
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 Dim text = PdfText(pdf)
                 Assert.Contains("J2", text)
                 Assert.Contains("保有耐力継手部", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintAndStyle()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           ' DoEvents lets the preview window process its
                                                           ' pending messages before Cancel closes it.
                                                           Application.DoEvents()
                                                           f.DialogResult = DialogResult.Cancel
                                                       End Sub)
                         ' Toolbar 1, button 3 is the print preview.
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           ' J1 is left out and preview is pressed, then Cancel
                                                           ' closes what follows.
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     ' onoff is indexed by case number from 1 while the list counts from 0: case 1
                     ' off, case 2 on.
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     ' Page setup shows a single box, answered Ok.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryCaseFromBothForms()
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Dim drawn As Integer = 0
                     ' PrintPage fires once per page. PreviewPrintController renders the pages to
                     ' memory, so no printer is needed.
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' Toolbar 1, button 2 prints every case; Ok answers its one box.
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     Assert.True(drawn >= 1)
                     Assert.Equal(0, pr_data_count)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Dim drawn0 As Integer = 0
                     ' The update window's PrintDocument1 is private, hence Part.
                     Dim doc0 = Part(Of PrintDocument)(u, "PrintDocument1")
                     AddHandler doc0.PrintPage, Sub(s, e) drawn0 += 1
                     doc0.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         PressTool(u.ToolBar1, 2)
                     End Using
                     Assert.True(drawn0 >= 1)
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
                         ' The first print sets pr_yn and pr_xn, which give the number of cases
                         ' per page.
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     ' For example, with pr_yn 2 and pr_xn 2, full is 4: cases J1..J5 are written,
                     ' J5 (list index 4) is left out, and the four selected fill one page exactly.
                     Dim full As Integer = pr_yn * pr_xn
                     For i As Integer = 2 To full + 1
                         Enter(frm, "J" & i)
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
                     ' onoff(full) is the last selected case, the one just before the unticked
                     ' last case.
                     Assert.Equal(1, onoff(full))
                     ' One PrintPage means no empty second page follows the full one.
                     Assert.Equal(1, drawn)
                 End Using
             End Sub)
    End Sub

    ' ---- start, help and end -------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStaysInForce()
        OnUi(Sub()
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     ' get_user_info refuses the start with one message and leaves RC_S at 1.
                     Assert.False(get_user_info())
                     Assert.Contains("起動情報に誤りがあります", answers.Texts.Single())
                 End Using
                 Assert.Equal(1, RC_S)
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpWithoutItsFileAndEndAsks()
        OnUi(Sub()
                 Using frm = WithCases(1)
                     frm.mnuContents.PerformClick()          ' no help file here: nothing opens
                     frm.mnuSearch.PerformClick()
                     ' Cancel on the question about ending without saving keeps the form open.
                     Using answers As New ModalAnswers(ModalAnswers.Cancel)
                         frm.mnuEnd.PerformClick()
                         Assert.Contains("保存を行わずに終了", answers.Texts.Single())
                     End Using
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub
End Class
