''' <summary>
''' 柱の構造区分 (S18): each job through frmCol_n / frmCol_n0 and the rules they rest on. The known
''' column is H-400×200×8×13 (table row 14: A 83.37 cm², I 23500 / 1740 cm⁴, r 13), SN400 (F 235),
''' lc 4 m, klc/lc 1, lb 4 m, klb/lb 0.75, 柱頭 200 / 柱脚 −100 kN·m, NL 500 + Nm 300 kN, aimed at
''' P-Ⅰ-1 and C-Ⅰ.
''' Ny = 0.1·83.37·235 = 1959.2 kN, ny = 800/1959.2 = 0.408.
''' Plates: web share 8·374/(2·200·13 + 8·374) = 0.365 &lt; ny, so d = 374; b/tf = 100/13 = 7.7,
''' d/tw = 46.75, cut to 700/√235 = 45.7; 7.69²·235/220² + 45.66²·235/700² = 0.287 + 1.000 = 1.29 > 1.
''' Column: Ne = π²·E·23500/400² = 29717 kN, fλc = √(1959.2/29717) = 0.257, fNc = (1 − 0.5·0.107/1.141)·Ny
''' = 1868; ny·fλc² = 0.027 &lt; 0.25.
''' Lateral: r = 0.5, pλb = 0.75, C = 2.3; Zp = 1312.7 cm³, Mp = 308 kN·m; Me = C·√(π⁴EIy·EIw/(0.75·4000)⁴
''' + π²EIy·GJ/4000²) = 1833 kN·m, λb = √(308/1833) = 0.410 &lt; 0.75·pλb.
''' mηu (SN400): Ey = 205000/235/7.69² = 14.74, B = 872.3·(8/340.6)² = 0.481 (d at the share 0.3),
''' 1/s = 0.4896/Ey + 0.046/B + 0.7606 = 0.889, s = 1.124, mηu = 0.124/(1.4·0.824)·(50·0.124 + 24) = 3.26.
''' </summary>
Public Class ColTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so SFamily.Start runs through OnUi
    ''' once before every test and not once for the whole class.
    ''' </summary>
    Public Sub New()
        OnUi(AddressOf SFamily.Start)
    End Sub

    ''' <summary>
    ''' Every file a test writes (.S18, .zip, .xml, .htm, .pdf) goes under SFamily.Work, so repeated
    ''' runs overwrite the same names.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    Private Shared Function Box(frm As Form, name As String) As Control
        ' Find searches nested containers too; indexing the first match throws
        ' IndexOutOfRangeException when no control has the name, so a renamed control fails loudly
        ' here.
        Return frm.Controls.Find(name, True)(0)
    End Function

    Private Shared Function Combo(frm As Form, name As String) As ComboBox
        ' The cast throws InvalidCastException if the named control is not a ComboBox.
        Return CType(Box(frm, name), ComboBox)
    End Function

    Private Shared Sub Enter(frm As Form, title As String, Optional nl As String = "500")
        ' The values go in the order of the known column: lc, klc/lc, lb, klb/lb, 柱頭 M, 柱脚 M, NL,
        ' Nm. They fill txtDatf10..txtDatf17, so txtDatf16 is NL and the default N is 500 + 300 =
        ' 800.
        Dim v() As String = {"4", "1", "4", "0.75", "200", "-100", nl, "300"}
        Combo(frm, "cboShape").SelectedIndex = 0
        ' Row 14 of the member list is H-400×200×8×13, the section behind every H figure in these
        ' tests.
        Combo(frm, "cboMem").SelectedIndex = 14
        For i As Integer = 0 To 7
            Box(frm, "txtDatf1" & i).Text = v(i)
        Next
        ' Index 0 of each list is SN400, P-Ⅰ-1 and C-Ⅰ, the classes the known column is aimed at.
        Combo(frm, "cboSteelMat").SelectedIndex = 0
        Combo(frm, "cboKubun1").SelectedIndex = 0
        Combo(frm, "cboKubun2").SelectedIndex = 0
        ' The main form holds its title in a text box and the update form in a combo box; any
        ' other form type makes the cast throw.
        If TypeOf frm Is frmCol_n Then CType(frm, frmCol_n).txtTitle.Text = title Else CType(frm, frmCol_n0).cboTitle.Text = title
    End Sub

    ''' <summary>□-300×300×12 (sharp corners), BCP235 cold-formed, aimed at P-Ⅰ-2 and C-Ⅱ.</summary>
    Private Shared Sub EnterBox(frm As Form)
        ' EnterBox only changes the shape, sizes, loads and material, so it relies on Enter (or an
        ' earlier case) for lc, lb and the end moments.
        Combo(frm, "cboShape").SelectedIndex = 4
        For i As Integer = 0 To 3
            ' The fourth size box is left empty, which gives the sharp corners the summary speaks
            ' of.
            Box(frm, "txtDatf2" & i).Text = {"300", "300", "12", ""}(i)
        Next
        ' NL 1000 + Nm 500 gives N = 1500, the figure behind ny = 0.462 for the box.
        Box(frm, "txtDatf16").Text = "1000"
        Box(frm, "txtDatf17").Text = "500"
        Combo(frm, "cboSteelMat").SelectedIndex = 3
        ' Reikan index 1 marks the box cold-formed, and index 1 of each class list is P-Ⅰ-2 and
        ' C-Ⅱ.
        Combo(frm, "cboReikan").SelectedIndex = 1
        Combo(frm, "cboKubun1").SelectedIndex = 1
        Combo(frm, "cboKubun2").SelectedIndex = 1
    End Sub

    Private Shared Function Res(frm As Form, i As Integer) As String
        ' Result labels lblResf0..lblResf17 are compared trimmed, so padding in the label text
        ' does not matter.
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>A shown frmCol_n with n confirmed cases titled C1..Cn (NL 400 + 100·k).</summary>
    Private Shared Function WithCases(n As Integer) As frmCol_n
        ' With Enter's default Nm 300, case k has NL 400 + 100·k. C1 is NL 500, the known column
        ' (N = 800), C2 is 600, C3 is 700. The caller owns the form and disposes it.
        Dim frm As New frmCol_n
        frm.Show()
        ' the work file is named by job and second: one left by a test of the same second is not this start's
        IO.File.Delete(FilWrk)
        Active(frm)
        For i As Integer = 1 To n
            Enter(frm, "C" & i, CStr(400 + 100 * i))
            frm.mnuWrite.PerformClick()
        Next
        Return frm
    End Function

    Private Shared Function Update0() As frmCol_n0
        ' The newest frmCol_n0 is the one the last menu or toolbar action opened. OfType(...).Last
        ' throws InvalidOperationException if no update window is open.
        Dim u = Application.OpenForms.OfType(Of frmCol_n0)().Last()
        Active(u)
        Return u
    End Function

    ' ---- calculation -------------------------------------------------------------------

    <Fact>
    Public Sub RolledHColumnIsRanked()
        ' The 18 labels are, in order: b/tf, cut d/tw, plate sum, P verdict, λb, pλb, ny, fλc, the
        ' ny test, the λb test, ny·fλc², C verdict, fNc, Ny, two Mp figures, mηu and s.
        OnUi(Sub()
                 Using frm As New frmCol_n
                     frm.Show()
                     Enter(frm, "known")
                     frm.btnCalc.PerformClick()
                     Assert.Equal({"7.7", "45.7", "1.29 > 1.0", "→ 区分 P-Ⅰ-1 に適合しない", "0.410", "0.750", "0.408", "0.257",
                                   "ny < 0.75", "λb < 0.75･pλb", "ny･fλc･fλc = 0.027 < 0.25", "→ 区分 C-Ⅰ に適合する",
                                   "1868", "1959", "308", "308", "3.26", "1.12"},
                                  Enumerable.Range(0, 18).Select(Function(i) Res(frm, i)).ToArray())
                     ' A verdict that is not met is drawn red and one that is met is drawn black.
                     ' For the known column, P-Ⅰ-1 fails (sum 1.29) and C-Ⅰ passes.
                     Assert.Equal(Color.Red, frm.lblResf3.ForeColor)
                     Assert.Equal(Color.Black, frm.lblResf11.ForeColor)
                     ' P-Ⅱ: d/tw 46.75 is under 730/√235 = 47.6; 7.69²·235/320² + 46.75²·235/1030² = 0.136 + 0.484 = 0.62
                     frm.cboKubun1.SelectedIndex = 2
                     ' C-Ⅱ: N/fNc = 800/1868 = 0.428 and λb &lt; pλb
                     frm.cboKubun2.SelectedIndex = 1
                     ' The menu item recalculates just like the button, and the new class choices
                     ' are read at that moment.
                     frm.mnuCalc.PerformClick()
                     Assert.Equal("0.62 < 1.0", Res(frm, 2))
                     Assert.Equal("→ 区分 P-Ⅱ に適合する", Res(frm, 3))
                     Assert.Equal("λb < pλb", Res(frm, 8))
                     Assert.Equal("N/fNc = 0.428 < 1.0", Res(frm, 10))
                     ' Once P-Ⅱ is met, label 3 turns black again, so the colour is set on each
                     ' calculation and not left over from the red of P-Ⅰ-1.
                     Assert.Equal(Color.Black, frm.lblResf3.ForeColor)
                 End Using
             End Sub)
    End Sub

    ''' <summary>SA440 (code 2) is its own grade, F 440: Ny = 0.1·83.37·440 = 3668 kN; no mηu is given for it.</summary>
    <Fact>
    Public Sub Sa440ColumnTakesF440()
        ' Label 13 holds Ny and label 16 holds mηu, which stays empty for this grade.
        OnUi(Sub()
                 Using frm As New frmCol_n
                     frm.Show()
                     Enter(frm, "SA440")
                     frm.cboSteelMat.SelectedIndex = 2
                     frm.btnCalc.PerformClick()
                     Assert.Equal({"3668", ""}, {Res(frm, 13), Res(frm, 16)})
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' □-300×300×12: A = 30² − 27.6² = 138.24 cm², I = (30⁴ − 27.6⁴)/12 = 19143.7 cm⁴, Ny = 3248.6 kN.
    ''' B/t = 25 &lt; 28 (cold-formed P-Ⅰ-2); ny = 1500/3248.6 = 0.462; Ne = π²E·I/400² = 24208 kN,
    ''' fλc = 0.366, fNc = (1 − 0.5·0.216/1.141)·Ny = 2941, N/fNc = 0.510. mηu (cold-formed):
    ''' B = 872.3·(1.2353/25)² = 2.130, 1/s = 0.778 + 0.13/B = 0.839, s = 1.19,
    ''' mηu = 51.35·(2s + 0.1)·((s − 1)/(s − 0.3))² = 5.90.
    ''' </summary>
    <Fact>
    Public Sub ColdFormedBcpBoxIsRankedAndAnHRefusesBcp()
        ' The box runs through the same 18 labels as the H. Labels that belong only to H plates,
        ' to lateral buckling or to Mp stay empty, and C-Ⅱ is judged by N/fNc in label 10.
        OnUi(Sub()
                 Using frm As New frmCol_n
                     frm.Show()
                     Enter(frm, "box")
                     EnterBox(frm)
                     ' Choosing the box shape enables the fourth size box and the cold-formed list
                     ' and sets the section prefix label to □-.
                     Assert.True(frm.txtDatf23.Enabled)
                     Assert.True(frm.cboReikan.Enabled)
                     Assert.Equal("□-", frm.Label8.Text)
                     frm.btnCalc.PerformClick()
                     Assert.Equal({"25.0", "", "", "→ 区分 P-Ⅰ-2 に適合する", "", "", "0.462", "0.366", "", "",
                                   "N/fNc = 0.510 < 1.0", "→ 区分 C-Ⅱ に適合する", "2941", "3249", "", "", "5.90", "1.19"},
                                  Enumerable.Range(0, 18).Select(Function(i) Res(frm, i)).ToArray())
                     ' P-Ⅰ-1 of a cold-formed box is B/t &lt; 24
                     frm.cboKubun1.SelectedIndex = 0
                     ' B/t = 25 is not under the P-Ⅰ-1 limit of 24, so the verdict turns to 不適合
                     ' while P-Ⅰ-2 passed.
                     frm.btnCalc.PerformClick()
                     Assert.Equal("→ 区分 P-Ⅰ-1 に適合しない", Res(frm, 3))
                     ' BCP is a cold-formed box's material alone
                     frm.cboReikan.SelectedIndex = 0
                     ' Not cold-formed while the material is still index 3 (BCP) is refused with a
                     ' message, and the results are cleared, as label 0 shows.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains("この断面にBCP材は使えません", answers.Texts.Single())
                     End Using
                     Assert.Equal("", Res(frm, 0))
                     ' Moving to the rolled H disables the cold-formed list and the box sizes, but
                     ' the BCP material stays selected, so the calculation is refused again.
                     frm.cboShape.SelectedIndex = 0
                     frm.cboMem.SelectedIndex = 14
                     Assert.False(frm.cboReikan.Enabled)
                     Assert.False(frm.txtDatf20.Enabled)
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.btnCalc.PerformClick()
                         Assert.Contains("この断面にBCP材は使えません", answers.Texts.Single())
                     End Using
                     ' ○ takes two sizes
                     frm.cboShape.SelectedIndex = 5
                     ' For the round shape the first two size boxes take input, and the thickness
                     ' box used by the box shape stays disabled.
                     Assert.True(frm.txtDatf21.Enabled)
                     Assert.False(frm.txtDatf22.Enabled)
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' Each row names a member index, a box to clear and a fragment of the refusal text. Member 0
    ''' means no member chosen, txtDatf10 is lc, and an empty said stands for the 限界時M refusal that
    ''' follows when both end moments are cleared.
    ''' </summary>
    <Theory>
    <InlineData(0, "", "部材を指定して下さい")>
    <InlineData(14, "txtDatf10", "lc")>
    <InlineData(14, "txtDatf14", "")>
    Public Sub MissingInputsAreRefused(member As Integer, empty As String, said As String)
        OnUi(Sub()
                 Using frm As New frmCol_n
                     frm.Show()
                     Enter(frm, "none")
                     frm.cboMem.SelectedIndex = member
                     If empty <> "" Then Box(frm, empty).Text = ""
                     ' with both end moments zero the H is refused too (限界時M)
                     If empty = "txtDatf14" Then frm.txtDatf15.Text = ""
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuCalc.PerformClick()
                         ' Exactly one message must appear, and the results must stay empty after
                         ' the refusal.
                         Assert.Contains(If(said = "", "限界時M", said), answers.Texts.Single())
                     End Using
                     Assert.Equal("", Res(frm, 0))
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' A user H shape (H-特殊, row 1 of hp_shape) is calculated from its sizes; once the user table
    ''' no longer holds it, opening a file of it turns the case into the last wide-flange shape.
    ''' </summary>
    <Fact>
    Public Sub UserShapeAndItsCheckOnOpen()
        OnUi(Sub()
                 ' Writes a user table holding one shape: a Short count of 1 at the start of the
                 ' file, then Singles 500, 200, 10, 16 and 0 from POS_H_PAT on, which the list
                 ' later shows as H- 500 x 200 x 10 x 16.
                 FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Write)
                 FilePut(1, 1S, 1)
                 FilePut(1, 500.0F, POS_H_PAT)
                 For Each v As Single In {200, 10, 16, 0}
                     FilePut(1, v)
                 Next
                 FileClose(1)
                 ' The table is reread from disk, so the shape list sees the shape just written.
                 read_user_shape()
                 Dim file = TempFile("own.S18")
                 Using frm As New frmCol_n
                     frm.Show()
                     IO.File.Delete(FilWrk)
                     Enter(frm, "own")
                     ' Shape 6 lists the user H shapes, and index 1 is the shape written above.
                     frm.cboShape.SelectedIndex = 6
                     frm.cboMem.SelectedIndex = 1
                     Assert.Equal("H- 500 x 200 x 10 x 16", frm.cboMem.Text)
                     frm.btnCalc.PerformClick()
                     ' b/tf = 100/16 = 6.3 (BH sizes, no table row)
                     Assert.Equal("6.3", Res(frm, 0))
                     ' The case is confirmed and then saved under own.S18, so the file refers to
                     ' the user shape.
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Write)
                     ' Setting the count to 0 leaves the user table empty once it is reread, and
                     ' set_h_list rebuilds the H lists without the shape.
                     FilePut(1, 0S, 1)
                     FileClose(1)
                     read_user_shape()
                     set_h_list()
                     ' Opening the file answers two dialogs, a file name and an OK, and raises
                     ' exactly two texts. The case comes back as shape 2 with the last wide-flange
                     ' entry, shp_list(73).
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file), ModalAnswers.Ok)
                         frm.mnuOpen.PerformClick()
                         Assert.Equal(2, answers.Texts.Count)
                     End Using
                     Dim u = Update0()
                     Assert.Equal(2, u.cboShape.SelectedIndex)
                     Assert.Equal(shp_list(73), u.cboMem.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- cases -------------------------------------------------------------------------

    <Fact>
    Public Sub WriteCopySortDeleteAndToolbars()
        ' counter is the number of confirmed cases, and writing a case clears the title for the
        ' next one.
        OnUi(Sub()
                 Using frm = WithCases(3)
                     Assert.Equal(3, counter)
                     Assert.Equal("", frm.txtTitle.Text)
                     Assert.Equal("1", frm.txtDatf11.Text)           ' the ratios stay for the next case
                     Assert.Equal("0.75", frm.txtDatf13.Text)
                     ' Toolbar button 4 copies the last case, C3, with its NL of 700 (400 +
                     ' 100·3).
                     PressTool(frm.ToolBar1, 4)              ' copy the last case
                     Assert.Equal("C3", frm.txtTitle.Text)
                     Assert.Equal("700", frm.txtDatf16.Text)
                     ' The title picker takes index 0, so mnuCopy2 loads C1.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmTitle).lstTitle.SelectedIndex = 0
                                                           CType(f, frmTitle).btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuCopy2.PerformClick()
                     End Using
                     Assert.Equal("C1", frm.txtTitle.Text)
                     ' Selecting index 2 (C3) and moving it up gives the order C1, C3, C2. Copying
                     ' the last case then yields C2, not C3.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim s = CType(f, frmSort)
                                                           s.lstTitle.SelectedIndex = 2
                                                           s.btnUp.PerformClick()
                                                           s.btnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuSort.PerformClick()
                     End Using
                     frm.mnuCopy1.PerformClick()
                     Assert.Equal("C2", frm.txtTitle.Text)
                     ' Ticking index 0 deletes C1, and the Yes answer confirms the deletion,
                     ' leaving 2 cases.
                     Using answers As New ModalAnswers(Sub(f)
                                                           CType(f, frmDelete).lstTitle.SetItemChecked(0, True)
                                                           ' its confirmation box comes after this step has returned
                                                           f.BeginInvoke(New Action(AddressOf CType(f, frmDelete).btnOK.PerformClick))
                                                       End Sub, ModalAnswers.Yes)
                         Active(frm) : frm.mnuDelete.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("2", frm.lblCount.Text)
                     Enter(frm, "C4")
                     ' Confirming from the second toolbar adds C4 (counter 3), and its next button
                     ' opens the update window.
                     PressTool(frm.ToolBar2, 0)              ' 確定
                     Assert.Equal(3, counter)
                     PressTool(frm.ToolBar2, 1)              ' 更新
                     Assert.True(Update0().Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWindowBrowsesEditsAndErases()
        ' The update window opens on the last case, shown as position / count. Label 3 is red
        ' because the same H fails P-Ⅰ-1 whatever the load.
        OnUi(Sub()
                 Using frm = WithCases(3)
                     frm.mnuUpdate.PerformClick()
                     Dim u = Update0()
                     Assert.Equal("C3", u.cboTitle.Text)
                     Assert.Equal("3 / 3", u.lblCount.Text)
                     ' N = 1000: ny = 1000/1959.2 = 0.510
                     Assert.Equal("0.510", Res(u, 6))
                     Assert.Equal(Color.Red, u.lblResf3.ForeColor)
                     ' mnuBefore and toolbar2 button 1 step back, toolbar2 button 2 and mnuNext
                     ' step forward, and choosing from the title list jumps straight to a case.
                     u.mnuBefore.PerformClick()
                     Assert.Equal("C2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 1)                ' before
                     Assert.Equal("C1", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 2)                ' next
                     Assert.Equal("C2", u.cboTitle.Text)
                     u.mnuNext.PerformClick()
                     u.cboTitle.SelectedIndex = 0
                     Assert.Equal("C1", u.cboTitle.Text)
                     ' an edit is recalculated and kept; 元に戻す rereads the stored case.
                     ' NL 1500: ny = 1800/1959.2 = 0.919 > 0.75, so C-Ⅰ is not met
                     u.txtDatf16.Text = "1500"
                     u.btnCalc.PerformClick()
                     Assert.Equal("ny > 0.75", Res(u, 8))
                     Assert.Equal(Color.Red, u.lblResf11.ForeColor)
                     ' The title typed after the calculation is dropped when mnuReturn rereads C1,
                     ' while NL 1500 stays because the calculation already stored it.
                     u.cboTitle.Text = "edited"
                     u.mnuReturn.PerformClick()
                     Assert.Equal("C1", u.cboTitle.Text)
                     Assert.Equal("1500", u.txtDatf16.Text)
                     ' Erasing with Yes removes the shown case, C1. The window then shows position
                     ' 1 of 2 on C2.
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuErase.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("1 / 2", u.lblCount.Text)
                     Assert.Equal("C2", u.cboTitle.Text)
                     PressTool(u.ToolBar2, 0)                ' add: back to the main form
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         ' OnMouseWheel is protected, so it is called through reflection with one
                         ' wheel notch (delta 120). That notch over the title list must raise
                         ' exactly one message.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u.cboTitle, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
                         Assert.Single(answers.Texts)
                     End Using
                     ' Closing hides the update window; it does not remove it from OpenForms.
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    ''' <summary>Erasing the only case, then writing a new one: the update window opens on the new case.</summary>
    <Fact>
    Public Sub UpdateAfterErasingTheOnlyCaseShowsTheNewOne()
        ' With the only case erased counter is 0. The update window must then pick up the newly
        ' written C9 (NL 900) rather than stay on the erased position.
        OnUi(Sub()
                 Using frm = WithCases(1)
                     frm.mnuUpdate.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         Update0().mnuErase.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Active(frm)
                     Enter(frm, "C9", "900")
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("C9", Update0().cboTitle.Text)
                     Assert.Equal("900", Update0().txtDatf16.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- files -------------------------------------------------------------------------

    <Fact>
    Public Sub SaveAndOpenRoundTripThroughTheUpdateWindow()
        ' The file is written through mnuName with two cases, then read back as raw bytes.
        OnUi(Sub()
                 Dim file = TempFile("round.S18")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     Dim b = IO.File.ReadAllBytes(file)
                     ' count, data_id 2700 + job 18, flag new_jis + 10·unit_si, then the 323-byte records
                     Assert.Equal(5 + 2 * 323, b.Length)
                     Assert.Equal(2S, BitConverter.ToInt16(b, 0))
                     Assert.Equal(2718S, BitConverter.ToInt16(b, 2))
                     Assert.Equal(11, CInt(b(4)))
                     Assert.Equal("C1\", Text.Encoding.ASCII.GetString(b, 5, 3))
                     ' Toolbar2 button 1 opens the update window on the last case, C2, and
                     ' EnterBox turns it into the box case.
                     PressTool(frm.ToolBar2, 1)
                     Dim u = Update0()
                     ' a box case in place of C2, saved from the update window over the same file
                     EnterBox(u)
                     u.btnCalc.PerformClick()
                     ' Toolbar1 button 1 saves over the same file. mnuNew answered Yes then
                     ' empties the cases and hides the window.
                     PressTool(u.ToolBar1, 1)
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         u.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Assert.False(u.Visible)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         PressTool(u.ToolBar1, 0)            ' open
                     End Using
                     ' Reopening gives back both records: C2 as the box, with thickness 12,
                     ' cold-formed, material 3 and mηu 5.90, and C1 as the H with NL 500.
                     Assert.Equal(2, counter)
                     Assert.Equal("2 / 2", u.lblCount.Text)
                     Assert.Equal("C2", u.cboTitle.Text)
                     Assert.Equal(4, u.cboShape.SelectedIndex)
                     Assert.Equal("12", u.txtDatf22.Text)
                     Assert.Equal(1, u.cboReikan.SelectedIndex)
                     Assert.Equal(3, u.cboSteelMat.SelectedIndex)
                     Assert.Equal("5.90", Res(u, 16))
                     u.mnuBefore.PerformClick()
                     Assert.Equal("H- 400 x 200 x 8 x 13", u.cboMem.Text)
                     Assert.Equal("500", u.txtDatf16.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipSaveAndOpen()
        OnUi(Sub()
                 Dim zip = TempFile("cols.zip")
                 ' An old archive is deleted first, so the assertions only see the archive this
                 ' run writes.
                 If IO.File.Exists(zip) Then IO.File.Delete(zip)
                 Using frm = WithCases(2)
                     ' The archive entry is named from the text box, so cols gives cols.S18. Zip
                     ' headers keep entry names uncompressed, which lets a plain ASCII search find
                     ' it.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip),
                                                       Sub(f)
                                                           CType(f, frmWriteZip).TextBox1.Text = "cols"
                                                           CType(f, frmWriteZip).btnOk.PerformClick()
                                                       End Sub)
                         frm.mnuSaveZip.PerformClick()
                     End Using
                     Assert.Contains("cols.S18", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(zip)))
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     ' After mnuNew empties the cases, reading the archive back restores both, and
                     ' the update window opens on the last one, C2.
                     Using answers As New ModalAnswers(ModalAnswers.FileName(zip), Sub(f) CType(f, frmReadZip).btnOk.PerformClick())
                         frm.mnuOpenZip.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Assert.Equal("C2", Update0().cboTitle.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub XmlAndHtmlExportThenImport()
        ' C1 is the known H, and B1 is the cold-formed box written as a second case, so the export
        ' holds 2 Record elements.
        OnUi(Sub()
                 Dim xml = TempFile("cols.xml"), htm = TempFile("cols.htm")
                 Using frm = WithCases(1)
                     Enter(frm, "B1")
                     EnterBox(frm)
                     frm.mnuWrite.PerformClick()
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
                     ' The second 部材 element is B1, and its 冷間材 attribute carries the cold-formed
                     ' choice as "1".
                     Assert.Equal("1", CType(doc.GetElementsByTagName("部材")(1), Xml.XmlElement).GetAttribute("冷間材"))
                     Assert.Contains("B1", IO.File.ReadAllText(htm))
                     ' Yes answers the question asked before import, and the file name answers the
                     ' picker. counter comes back to 2, with B1 last and C1 before it.
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("B1", u.cboTitle.Text)
                     Assert.Equal(4, u.cboShape.SelectedIndex)
                     Assert.Equal("300", u.txtDatf21.Text)
                     Assert.Equal(1, u.cboReikan.SelectedIndex)
                     Assert.Equal(3, u.cboSteelMat.SelectedIndex)
                     Assert.Equal("1000", u.txtDatf16.Text)
                     u.mnuBefore.PerformClick()
                     Assert.Equal("C1", u.cboTitle.Text)
                     Assert.Equal("H- 400 x 200 x 8 x 13", u.cboMem.Text)
                     Assert.Equal("-100", u.txtDatf15.Text)
                 End Using
             End Sub)
    End Sub

    ' ---- print -------------------------------------------------------------------------

    <Fact>
    Public Sub PdfIsARealFileWithTheCase()
        ' The PDF is read after the form is disposed. It must start with %PDF and contain the
        ' title and C2. It must also contain C1's ny·fλc² of 0.027, the known column at N = 800.
        OnUi(Sub()
                 Dim pdf = TempFile("cols.pdf")
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                         Assert.Contains("PDF文書を開きますか", answers.Texts.Last())
                     End Using
                 End Using
                 Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                 Dim text = PdfText(pdf)
                 Assert.Contains("C2", text)
                 Assert.Contains("柱の構造区分", text)
                 Assert.Contains("ny･fλc･fλc = 0.027", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewDataPrintAndStyle()
        ' Toolbar1 button 3 opens a preview whose dialog is cancelled after pending events are
        ' processed. Its caption, 印刷プレビュー: , is the only text captured.
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Using answers As New ModalAnswers(Sub(f)
                                                           Application.DoEvents()
                                                           f.DialogResult = DialogResult.Cancel
                                                       End Sub)
                         PressTool(frm.ToolBar1, 3)
                         Assert.Equal("印刷プレビュー: ", answers.Texts.Single())
                     End Using
                     ' Unticking the first case before the preview leaves onoff(1) at 0 and
                     ' onoff(2) at 1. onoff is thus indexed from 1, one flag per case.
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
                                                           d.lstTitle.SetItemChecked(0, False)
                                                           d.btnPreview.PerformClick()
                                                       End Sub, ModalAnswers.Cancel)
                         Active(frm) : frm.mnuDataPrint.PerformClick()
                         Assert.StartsWith("印刷プレビュー", answers.Texts.Last())
                     End Using
                     Assert.Equal(0, onoff(1))
                     Assert.Equal(1, onoff(2))
                     ' The print settings menu must raise exactly one text, which is answered OK.
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         Active(frm) : frm.mnuPrnset.PerformClick()
                         Assert.Single(answers.Texts)
                     End Using
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDrawsEveryCase()
        ' The PreviewPrintController renders pages in memory, so PrintPage events can be counted
        ' without a printer. pr_data_count must read 0 after printing.
        OnUi(Sub()
                 Using frm = WithCases(2)
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         PressTool(frm.ToolBar1, 2)
                     End Using
                     Assert.True(drawn >= 1)
                     Assert.Equal(0, pr_data_count)
                 End Using
             End Sub)
    End Sub

    ' ---- start, help and end -------------------------------------------------------------

    <Fact>
    Public Sub StartCheckStaysInForce()
        ' get_user_info must refuse with the 起動情報 message and leave RC_S at 1 even after
        ' SFamily.Start has run.
        OnUi(Sub()
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     Assert.False(get_user_info())
                     Assert.Contains("起動情報に誤りがあります", answers.Texts.Single())
                 End Using
                 Assert.Equal(1, RC_S)
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpWithoutItsFileAndEndAsks()
        ' The help items must do nothing without their file. Cancel on the end question keeps the
        ' form open.
        OnUi(Sub()
                 Using frm = WithCases(1)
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

    ' A data print whose selection fills its page exactly, with the case after it left out: one page
    ' (col_n_180 breaks at the last selected case, not at counter), no blank page after it.
    <Fact>
    Public Sub DataPrintOfAFullPageAddsNoBlankPage()
        ' The first form only measures how many cases fit a page, pr_xn·pr_yn, by printing one
        ' case.
        OnUi(Sub()
                 Dim perPage As Integer
                 Using frm = WithCases(1)
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     perPage = pr_xn * pr_yn
                 End Using
                 ' With perPage + 1 cases, unticking the last one (zero-based index perPage)
                 ' leaves exactly a page full. For example, 6 per page means 7 cases with the 7th
                 ' left out, and PrintPage must fire only once.
                 Using frm = WithCases(perPage + 1)
                     Dim pages As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                     frm.PrintDocument1.PrintController = New PreviewPrintController
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim d = CType(f, frmPrnData)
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
