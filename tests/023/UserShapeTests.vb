''' <summary>
''' 形鋼の追加登録 (SC7USR.TBL): each job through frmUserShape and its entry dialogs. The tool has
''' no start check; its user folder is the registry's UserFolder (a folder of each test's own here).
''' Values are chosen exact in binary (.25, .5, .75) so that the ×10/×100 packing is exact.
''' </summary>
Public Class UserShapeTests
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "ushape" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(folder)
        Registry.CurrentUser.CreateSubKey("Software\Structure\RCS7\Startup").SetValue("UserFolder", folder)
        ' a fresh start: nothing read yet
        num_h = 0
        Array.Clear(num_other, 0, num_other.Length)
    End Sub

    Private ReadOnly Property Tbl As String
        Get
            Return Path.Combine(folder, "SC7USR.TBL")
        End Get
    End Property

    Private Shared Function Opened() As frmUserShape
        Dim frm As New frmUserShape
        frm.Show()
        Return frm
    End Function

    ''' <summary>A dialog's answer: the values typed into its boxes txtDatf0.. (a value Nothing or beyond its boxes skipped).</summary>
    Private Shared Function Typed(ParamArray v() As String) As Action(Of Form)
        Return ModalAnswers.Then_Ok(Sub(f)
                                        For i As Integer = 0 To v.Length - 1
                                            Dim box = f.Controls.Find("txtDatf" & i, True)
                                            If v(i) IsNot Nothing AndAlso box.Length > 0 Then box(0).Text = v(i)
                                        Next
                                    End Sub)
    End Function

    Private Shared Sub Add(frm As frmUserShape, kind As Integer, ParamArray v() As String)
        frm.cboShape.SelectedIndex = kind
        Using answers As New ModalAnswers(Typed(v))
            ClickLink(frm.LinkAdd)
        End Using
    End Sub

    Private Function Shorts(pos As Integer, n As Integer) As Short()
        Using r As New BinaryReader(File.OpenRead(Tbl))
            r.BaseStream.Position = pos - 1
            Return Enumerable.Range(0, n).Select(Function(x) r.ReadInt16()).ToArray()
        End Using
    End Function

    Private Shared Function Items(frm As frmUserShape, kind As Integer) As String()
        frm.cboShape.SelectedIndex = kind
        Return frm.lstShape.Items.Cast(Of String).ToArray()
    End Function

    <Fact>
    Public Sub ShapesOfEachKindAreSavedAndReadBack()
        OnUi(Sub()
                 ' the first start makes the table: 1000 Integer zeros
                 Opened().btnCancel.PerformClick()
                 Assert.Equal(4000L, New FileInfo(Tbl).Length)
                 ' 051's deck plates at 1701 and the factors at 4004 are not the editor's
                 Dim deck(399) As Byte
                 For i As Integer = 0 To 399 : deck(i) = CByte(i Mod 251) : Next
                 Using s = File.OpenWrite(Tbl)
                     s.Position = 1700 : s.Write(deck, 0, 400)
                     s.Position = 4003 : s.Write({120, 0, 110, 0}, 0, 4)
                 End Using

                 Dim frm = Opened()
                 Add(frm, 0, "300", "150", "6.5", "9", "13")
                 Add(frm, 1, "150", "75", "6.5", "10", "23.75", "861", "117", "115", "22.5", "6.25")
                 Add(frm, 2, "100", "50", "20", "3.25", "7.5", "107", "24.5", "21.25", "7.5", "3.75")
                 Add(frm, 3, "65", "65", "6", Nothing, "7.5", "29.5", "29.5", "6.25", "6.25", "1.25")
                 Add(frm, 3, "200", "200", "25", Nothing, "93.75", "3500", "3500", "249.5", "249.5", "6.25")
                 Assert.Equal("2", frm.lblSum.Text)
                 frm.btnOK.PerformClick()
                 Assert.False(frm.Visible)

                 ' counts 1, 1, 1, 2; H as Singles at 21
                 Assert.Equal({1S, 1S, 1S, 2S}, Shorts(1, 4))
                 Using r As New BinaryReader(File.OpenRead(Tbl))
                     r.BaseStream.Position = 20
                     Assert.Equal({300.0F, 150, 6.5F, 9, 13}, Enumerable.Range(0, 5).Select(Function(x) r.ReadSingle()).ToArray())
                 End Using
                 ' [ at 501: H, B whole; t1, t2 ×10; A ×100; Ix..Zx from 100 up whole, Zy 22.5 under 100: −2250; i ×100
                 Assert.Equal({150S, 75S, 65S, 100S, 2375S, 861S, 117S, 115S, -2250S, 625S}, Shorts(501, 10))
                 ' C at 901: 24.5, 21.25 and 7.5 under 100 are negated ×100
                 Assert.Equal({100S, 50S, 200S, 32S, 750S, 107S, -2450S, -2125S, -750S, 375S}, Shorts(901, 10))
                 ' L at 1301: area under 10 ×1000 (7500), from 10 up −×100 (−9375); I under 1000 −×10,
                 ' from 1000 whole; Z under 100 −×100, from 100 whole (249.5 → 249)
                 Assert.Equal({65S, 65S, 6S, 0S, 7500S, -295S, -295S, -625S, -625S, 125S,
                               200S, 200S, 25S, 0S, -9375S, 3500S, 3500S, 249S, 249S, 625S}, Shorts(1301, 20))
                 Dim after = File.ReadAllBytes(Tbl)
                 Assert.Equal(deck, after.Skip(1700).Take(400).ToArray())
                 Assert.Equal({120, 0, 110, 0}, after.Skip(4003).Take(4).Select(Function(b) CInt(b)).ToArray())

                 ' the next start lists the same shapes
                 Dim again = Opened()
                 Assert.Equal({"H- 300 x 150 x 6.5 x 9"}, Items(again, 0))
                 Assert.Equal({"[- 150 x 75 x 6.5 x 10"}, Items(again, 1))
                 Assert.Equal({"C- 100 x 50 x 20 x 3.2"}, Items(again, 2))
                 Assert.Equal({"L- 65 x 65 x 6", "L- 200 x 200 x 25"}, Items(again, 3))
                 Assert.Equal(13.0F, list_h(1, 4))
                 Assert.Equal(22.5F, list_other(1, 1, 8))
                 Assert.Equal(7.5F, list_other(3, 1, 4))
                 Assert.Equal(93.75F, list_other(3, 2, 4))
                 Assert.Equal(249.0F, list_other(3, 2, 7))
                 again.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateShowsTheEntryAndCancelLeavesTheFile()
        OnUi(Sub()
                 Dim frm = Opened()
                 Add(frm, 1, "150", "75", "6.5", "10", "23.75", "861", "117", "115", "22.5", "6.25")
                 frm.btnOK.PerformClick()
                 Dim saved = File.ReadAllBytes(Tbl)

                 frm = Opened()
                 frm.cboShape.SelectedIndex = 1
                 Assert.False(frm.LinkUpdate.Enabled)
                 frm.lstShape.SelectedIndex = 0
                 Assert.True(frm.LinkUpdate.Enabled)
                 Dim shown As String = Nothing
                 Using answers As New ModalAnswers(Sub(f)
                                                       shown = f.Controls.Find("txtDatf8", True)(0).Text
                                                       Typed("200", "90", "8", "13.5", "38.75", "2490", "277", "249", "44.25", "8.0")(f)
                                                   End Sub)
                     ClickLink(frm.LinkUpdate)
                 End Using
                 Assert.Equal("22.5", shown)
                 Assert.Equal("[- 200 x 90 x 8 x 13.5", frm.lstShape.Items(0))
                 Assert.Equal("1", frm.lblSum.Text)
                 frm.btnCancel.PerformClick()
                 Assert.Equal(saved, File.ReadAllBytes(Tbl))
             End Sub)
    End Sub

    ''' <summary>Each dialog refuses a missing value and one its packing cannot hold (value 4, A or
    ''' area, ×100 in a Short: at most 327.67; [ and C value 2 ×10: at most 3276.7).</summary>
    <Theory>
    <InlineData(0, 3, "", "「r」以外の値を省略することは出来ません")>
    <InlineData(1, 9, "", "値を省略することは出来ません")>
    <InlineData(1, 4, "327.75", "値が大きすぎます")>
    <InlineData(2, 2, "3277", "値が大きすぎます")>
    <InlineData(3, 4, "330", "値が大きすぎます")>
    Public Sub DialogRefusesWhatItCannotKeep(kind As Integer, box As Integer, value As String, message As String)
        OnUi(Sub()
                 Dim frm = Opened()
                 Dim v() As String = {"100", "50", "20", "3.25", "7.5", "107", "24.5", "21.25", "7.5", "3.75"}
                 If kind = 3 Then v(3) = Nothing
                 v(box) = value
                 frm.cboShape.SelectedIndex = kind
                 ' the message comes while OK is pressed; the dialog, still open after it, is then left
                 Using answers As New ModalAnswers(Sub(f)
                                                       Typed(v)(f)
                                                       f.DialogResult = DialogResult.Cancel
                                                   End Sub, ModalAnswers.Ok)
                     ClickLink(frm.LinkAdd)
                     Assert.EndsWith(message, answers.Texts(1))
                 End Using
                 Assert.Equal(0, frm.lstShape.Items.Count)
                 Assert.Equal("0", frm.lblSum.Text)
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub NoMoreThanTenOfAKind()
        OnUi(Sub()
                 Dim frm = Opened()
                 For i As Integer = 1 To 10
                     Add(frm, 3, CStr(40 + i), "40", "3", Nothing, "2.25", "3.5", "3.5", "1.25", "1.25", "0.75")
                 Next
                 Assert.Equal("10", frm.lblSum.Text)
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     ClickLink(frm.LinkAdd)
                     Assert.Equal({"警告: これ以上登録出来ません"}, answers.Texts)
                 End Using
                 Assert.Equal(10, frm.lstShape.Items.Count)
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub UnequalAngleListsBothLegs()
        OnUi(Sub()
                 Dim frm = Opened()
                 ' L-100×75×7: A 100, B 75, t 7; the list shows A x B x t
                 Add(frm, 3, "100", "75", "7", Nothing, "11.75", "118", "56.75", "17.25", "10.25", "1.5")
                 Assert.Equal({"L- 100 x 75 x 7"}, Items(frm, 3))
                 frm.Close()
             End Sub)
    End Sub
End Class
