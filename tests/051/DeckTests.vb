''' <summary>
''' デッキ床の設計 (S09): each job through frmDeck / frmDeck0 / frmDeck2. The known plate (per 1 m
''' width): H 75, B 200, b 100, b1 150, t 1.2 mm, A 18 cm², y 3.75 cm, I 150 cm⁴, Ze1 35, Ze2 30 cm³.
''' 構造スラブ, simple span L 2 m, 仕上 1.0, 積載 常時 2.9, 施工時 1.5 kN/m², ft 135 N/mm².
''' </summary>
Public Class DeckTests
    Private Shared ReadOnly Plate() As String = {"75", "200", "100", "150", "1.2", "18", "3.75", "150", "35", "30"}

    Public Sub New()
        OnUi(AddressOf SFamily.Start)
        get_deck_list()
    End Sub

    Private Shared Function TempFile(name As String) As String
        Return Path.Combine(SFamily.Work, name)
    End Function

    Private Shared Function Box(frm As Form, name As String) As Control
        Return frm.Controls.Find(name, True)(0)
    End Function

    Private Shared Function Res(frm As Form, i As Integer) As String
        Return Box(frm, "lblResf" & i).Text.Trim()
    End Function

    ''' <summary>frmDeck2's answer: the plate typed in, added, and OK.</summary>
    Private Shared ReadOnly Register As Action(Of Form) =
        Sub(f)
            For i As Integer = 0 To 9
                Box(f, "txtDatf" & i).Text = Plate(i)
            Next
            ClickLink(CType(Box(f, "LinkAdd"), LinkLabel))
            CType(Box(f, "btnOK"), Button).PerformClick()
        End Sub

    Private Shared Sub Enter(frm As Form, title As String)
        CType(Box(frm, "cboDati0"), ComboBox).SelectedIndex = 2
        CType(Box(frm, "cboDati1"), ComboBox).SelectedIndex = 0
        For i As Integer = 0 To 9
            Box(frm, "txtDatf" & i).Text = Plate(i)
        Next
        Dim v() As String = {"", "2", "1", "2.9", "1.5", ""}
        For i As Integer = 0 To 5
            Box(frm, "txtDatf" & (10 + i)).Text = v(i)
        Next
        Box(frm, If(TypeOf frm Is frmDeck, "txtTitle", "cboTitle")).Text = title
    End Sub

    Private Shared Function Update0() As frmDeck0
        Dim u = Application.OpenForms.OfType(Of frmDeck0)().Last()
        Active(u)
        Return u
    End Function

    <Fact>
    Public Sub RegisteredPlateIsListedSelectedAndChecked()
        OnUi(Sub()
                 Using frm As New frmDeck
                     frm.Show()
                     Active(frm)
                     Assert.Equal(0, frm.lvDeckList.Items.Count)
                     Using answers As New ModalAnswers(Register)
                         ClickLink(frm.LinkRegist)
                     End Using
                     ' the block at 1701: ten Singles of the plate, the other nine records zero
                     Using r As New BinaryReader(File.OpenRead(sc_usr))
                         r.BaseStream.Position = 1700
                         Dim v = Enumerable.Range(0, 100).Select(Function(x) r.ReadSingle()).ToArray()
                         Assert.Equal(Plate.Select(Function(x) CSng(Val(x))).ToArray(), v.Take(10).ToArray())
                         Assert.True(v.Skip(10).All(Function(x) x = 0))
                     End Using
                     Assert.Equal(1, deck_count)
                     Dim row = frm.lvDeckList.Items(0)
                     ' H, B, b1, b, t
                     Assert.Equal({"75", "200", "150", "100", "1.2"}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text).ToArray())
                     row.Selected = True
                     ClickLink(frm.LinkSelect)
                     Assert.Equal("3.75", frm.txtDatf6.Text)
                     Assert.Equal("30", frm.txtDatf9.Text)
                     Enter(frm, "D1")
                     frm.btnCalc.PerformClick()
                     ' dead 0.0077·18 = 0.1386; 施工時 w 1.6386: M = w·2²/8 = 0.8193 kN·m,
                     ' 100·0.8193/35 = 2.341 over 1.5·13.5: 0.12
                     Assert.Equal("0.12", Res(frm, 0))
                     ' 常時 w 4.0386: M 2.0193, 100·2.0193/35/13.5 = 0.43; a simple span has no M-
                     Assert.Equal("0.43", Res(frm, 1))
                     Assert.Equal("", Res(frm, 2))
                     ' δ = 5·w·L⁴/(384·E·I) = 5·1.6386e-5·200⁴/(384·20.5·150) = 0.111 cm: 1.1 mm, 200/0.111 = 1/1801
                     Assert.Equal("1.1", Res(frm, 3))
                     Assert.Equal("1/ 1801", Res(frm, 5))
                     ' 常時 0.2736 cm: 2.7 mm, 1/730
                     Assert.Equal("2.7", Res(frm, 4))
                     Assert.Equal("1/ 730", Res(frm, 6))
                     Assert.Equal("", Res(frm, 7))                ' t/lx for composite slabs only
                     Assert.Equal(Color.Black, frm.lblResf1.ForeColor)
                     ' the update window lists the same plate
                     frm.mnuWrite.PerformClick()
                     frm.mnuUpdate.PerformClick()
                     Assert.Equal("150", Update0().lvDeckList.Items(0).SubItems(2).Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub RegisterRefusesAMissingValueAndCancelWritesNothing()
        OnUi(Sub()
                 Dim before = File.ReadAllBytes(sc_usr)
                 Using frm As New frmDeck
                     frm.Show()
                     Active(frm)
                     Using answers As New ModalAnswers(Sub(f)
                                                           For i As Integer = 0 To 8
                                                               Box(f, "txtDatf" & i).Text = Plate(i)
                                                           Next
                                                           ClickLink(CType(Box(f, "LinkAdd"), LinkLabel))
                                                           Assert.Equal(0, CType(Box(f, "lstDeck"), ListBox).Items.Count)
                                                           f.DialogResult = DialogResult.Cancel
                                                       End Sub, ModalAnswers.Ok)
                         ClickLink(frm.LinkRegist)
                         Assert.Contains("値を省略することは出来ません", answers.Texts(1))
                     End Using
                 End Using
                 Assert.Equal(before, File.ReadAllBytes(sc_usr))
             End Sub)
    End Sub

    <Fact>
    Public Sub SlabTypeRulesAndMissingInput()
        OnUi(Sub()
                 Using frm As New frmDeck
                     frm.Show()
                     Enter(frm, "D1")
                     Assert.False(frm.cboBar.Enabled)
                     frm.cboDati0.SelectedIndex = 1                 ' 複合スラブ: the bar inputs
                     Assert.True(frm.cboBar.Enabled)
                     Assert.True(frm.txtDatf15.Enabled)
                     frm.cboDati0.SelectedIndex = 0                 ' 合成スラブ needs the concrete
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuCalc.PerformClick()
                         Assert.Contains("コンクリート厚", answers.Texts.Single())
                     End Using
                     Assert.Equal("", Res(frm, 0))
                     frm.txtDatf11.Text = ""
                     frm.cboDati0.SelectedIndex = 2
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuCalc.PerformClick()
                         Assert.Contains("スパン長", answers.Texts.Single())
                     End Using
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveOpenAndTheUpdateWindow()
        OnUi(Sub()
                 Dim file = TempFile("decks.S09")
                 Using frm As New frmDeck
                     frm.Show()
                     Active(frm)
                     Enter(frm, "D1")
                     frm.mnuWrite.PerformClick()
                     Enter(frm, "D2")
                     frm.txtDatf11.Text = "2.5"
                     PressTool(frm.ToolBar2, 0)
                     Assert.Equal(2, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         frm.mnuName.PerformClick()
                     End Using
                     ' count, id, flag, then 227-byte records: title 51, datf 18 Singles, resf 23 Singles, dati 6 Shorts
                     Dim b = IO.File.ReadAllBytes(file)
                     Assert.Equal(5 + 2 * 227, b.Length)
                     Assert.Equal("D1", Text.Encoding.ASCII.GetString(b, 5, 2))
                     Assert.Equal(2.0F, BitConverter.ToSingle(b, 5 + 51 + 4 * 13))   ' datf(13), L
                     Using answers As New ModalAnswers(ModalAnswers.Yes)
                         frm.mnuNew.PerformClick()
                     End Using
                     Assert.Equal(0, counter)
                     Using answers As New ModalAnswers(ModalAnswers.FileName(file))
                         PressTool(frm.ToolBar1, 0)
                     End Using
                     Assert.Equal(2, counter)
                     Dim u = Update0()
                     Assert.Equal("D2", u.cboTitle.Text)
                     Assert.Equal("2.5", u.txtDatf11.Text)
                     PressTool(u.ToolBar2, 1)                         ' before
                     Assert.Equal("D1", u.cboTitle.Text)
                     Assert.Equal("0.43", Res(u, 1))
                     u.txtDatf13.Text = "4.9"
                     u.btnCalc.PerformClick()
                     ' w 6.0386: M 3.0193, 100·3.0193/35/13.5 = 0.64
                     Assert.Equal("0.64", Res(u, 1))
                     u.mnuClose.PerformClick()
                     Assert.False(u.Visible)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub PdfXmlPrintAndTheSketch()
        OnUi(Sub()
                 Dim pdf = TempFile("decks.pdf"), xml = TempFile("decks.xml")
                 Using frm As New frmDeck
                     frm.Show()
                     Active(frm)
                     Enter(frm, "P1")
                     Using answers As New ModalAnswers(Sub(f) f.Close())
                         ClickLink(frm.LinkShape)
                         Assert.Single(answers.Texts)
                     End Using
                     frm.mnuWrite.PerformClick()
                     Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                         frm.mnuPdf.PerformClick()
                     End Using
                     Assert.Contains("デッキ床の設計", PdfText(pdf))
                     Using answers As New ModalAnswers(Sub(f)
                                                           Dim x = CType(f, frmExpXml)
                                                           x.txtXmlPath.Text = xml
                                                           x.BtnOK.PerformClick()
                                                       End Sub)
                         Active(frm) : frm.mnuExpXml.PerformClick()
                     End Using
                     Assert.Contains("P1", IO.File.ReadAllText(xml))
                     Using answers As New ModalAnswers(ModalAnswers.Yes, ModalAnswers.FileName(xml))
                         frm.mnuImpXml.PerformClick()
                     End Using
                     Assert.Equal(1, counter)
                     Assert.Equal("150", Update0().txtDatf7.Text)
                     Dim drawn As Integer = 0
                     AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) drawn += 1
                     frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     Using answers As New ModalAnswers(ModalAnswers.Ok)
                         frm.mnuPrint.PerformClick()
                     End Using
                     Assert.True(drawn >= 1)
                 End Using
             End Sub)
    End Sub
End Class
