''' <summary>
''' 002 チャート・プリント4.0: the print list of result files that the RC, steel and SRC programs wrote
''' (data/), built, kept, printed and written to PDF through Mainform. Each test starts as Sub Main
''' leaves the program, with the option's default folder at a copy of data/.
''' </summary>
Public Class ChartTests
    Implements IDisposable

    Private frm As Mainform
    Private ReadOnly dir As String = IO.Path.Combine(RcFamily.Work, "data")
    Private Const KEY_STARTUP As String = "Software\Structure\ChartPrint\Startup"

    Public Sub New()
        OnUi(Sub()
                 RcFamily.Start()
                 ' data/ as it ships (no zip or renamed file of an earlier test), and the detail blocks off
                 If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
                 IO.Directory.CreateDirectory(dir)
                 For Each f In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))
                     IO.File.Copy(f, IO.Path.Combine(dir, IO.Path.GetFileName(f)), True)
                 Next
                 pr_stat = 0 : pr_detail1 = 0 : pr_detail2 = 0 : pr_detail3 = 0
                 strCurFilePath = "" : strCurFileName = "無題"
                 FilTmp = IO.Path.Combine(RcFamily.Work, "ChartPrint.TMP")
                 Registry.CurrentUser.DeleteSubKeyTree("Software\Structure\ChartPrint", False)
                 Dim key = Registry.CurrentUser.CreateSubKey(KEY_STARTUP)
                 key.SetValue("UseDefault", 1) : key.SetValue("DefaultDir", dir)
                 key.Close()
                 frm = New Mainform
                 frm.Show()
                 Gui.Active(frm)
             End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Sub()
                 Using New ModalAnswers(ModalAnswers.No)
                     frm.Dispose()
                 End Using
             End Sub)
    End Sub

    ''' <summary>Selects the files of the folder list of the kinds given (all when none) and adds them (追加).</summary>
    Private Sub Add(ParamArray kinds() As String)
        For Each it As ListViewItem In frm.ListView1.Items
            it.Selected = it.SubItems.Count > 1 AndAlso (kinds.Length = 0 OrElse kinds.Contains(it.Text.Trim()))
        Next
        Gui.ClickLink(frm.LinkAdd)
    End Sub

    ''' <summary>Goes up (上のフォルダ) and into data again, to list what the test put there.</summary>
    Private Sub Reenter()
        Gui.ClickLink(frm.LinkUpper)
        frm.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text.Trim() = "data").Selected = True
        DoubleClick(frm.ListView1)
    End Sub

    Private Sub DoubleClick(c As Control)
        c.GetType().GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Function Listed() As String()
        Return frm.ListView2.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & ":" & i.Text).ToArray()
    End Function

    ''' <summary>Puts data/file.rec back under its own name and lists the folder again: a result file that
    ''' a program wrote, kept under a name that the folder list does not show (so the list above stays).</summary>
    Private Sub Restore(file As String)
        IO.File.Copy(IO.Path.Combine(dir, file & ".rec"), IO.Path.Combine(dir, file))
        Reenter()
    End Sub

    ''' <summary>Adds the one file of the folder of that name and kind and returns the text of its PDF.</summary>
    Private Function PdfOf(name As String, kind As String) As String
        For Each it As ListViewItem In frm.ListView1.Items
            it.Selected = it.SubItems.Count > 1 AndAlso it.Text.Trim() = kind AndAlso it.SubItems(1).Text = name
        Next
        Gui.ClickLink(frm.LinkAdd)
        Assert.Equal(1, frm.ListView2.Items.Count)
        Dim pdf As String = IO.Path.Combine(RcFamily.Work, name & ".pdf")
        Using New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
            frm.btnPdf.PerformClick()
        End Using
        Return Gui.PdfText(pdf)
    End Function

    ''' <summary>Copies data/src to data/dst with the Shorts at byte at (0-based) set to values, and
    ''' lists the folder again.</summary>
    Private Sub Patched(src As String, dst As String, at As Integer, ParamArray values() As Short)
        Dim bytes = IO.File.ReadAllBytes(IO.Path.Combine(dir, src))
        For i = 0 To values.Length - 1
            BitConverter.GetBytes(values(i)).CopyTo(bytes, at + 2 * i)
        Next
        IO.File.WriteAllBytes(IO.Path.Combine(dir, dst), bytes)
        Reenter()
    End Sub

    <Fact>
    Public Sub PdfOfTheListHasEveryFamilysFiles()
        OnUi(Sub()
                 Add()
                 Assert.Equal(54, frm.ListView2.Items.Count)
                 Dim pdf As String = IO.Path.Combine(RcFamily.Work, "list.pdf")
                 Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                     frm.btnPdf.PerformClick()
                 End Using
                 Dim text As String = Gui.PdfText(pdf)
                 For Each title In {"スラブの設計", "梁の設計(RC)", "柱の設計(RC)", "場所打ち杭の設計", "PHC杭の設計", "杭の許容支持力", "杭の地震時応力",
                                    "耐震壁の設計(RC)", "地下外壁の設計", "独立基礎の設計", "連続基礎の設計", "杭基礎の設計", "階段の設計", "擁壁の設計",
                                    "荷重項の計算", "連続梁の一連計算", "柱梁接合部の設計(RC)", "梁筋の付着の検定", "梁の変形能力", "柱の変形能力",
                                    "耐震壁の変形能力", "壁付き梁の設計", "壁付き柱の設計",
                                    "小梁の設計(S)", "間柱の設計(S)", "耐風梁の設計", "大梁の設計(S)", "合成梁の設計", "柱の設計(S)", "露出柱脚の設計", "根巻き柱脚の設計",
                                    "埋込み柱脚の設計", "デッキ床の設計", "保有耐力横補剛", "保有耐力継手部", "プレース接合部の設計", "柱梁耐力比",
                                    "柱梁接合部(S)", "梁の構造区分", "柱の構造区分",
                                    "梁の設計(SRC)", "柱の設計(SRC)", "非埋込み柱脚の設計", "埋込み柱脚の設計(SRC)", "柱梁接合部の設計(SRC)",
                                    "耐震壁の設計(SRC)", "床の振動", "梁の振動", "床のひび割れ", "梁のひび割れ", "有孔梁の設計(RC)", "有孔梁の設計(SRC)"}
                     Assert.Contains(title, text)
                 Next
                 ' the deck's ft (decks.S09, 構造スラブ of the first deck kind): 135 as a steel program starts with it
                 Assert.Contains("Ze+ = 35, Ze- = 30, ft = 135", text)
                 ' koba.S01, 024's own save (2901: the 534-byte layout as it is, not converted): 小梁A
                 ' M = (4·2.5 + 0.60)·7.2²/8 = 68.7, 小梁B M = 3.5·3·5²/8 = 32.8 (own weight not counted)
                 Assert.Contains("M = 68.7, Q = 38.2", text) : Assert.Contains("BH-400x200x8x12(SS400)", text)
                 Assert.Contains("M = 32.8, Q = 26.3", text) : Assert.Contains("BH-300x150x6.5x9(SM490)", text)
             End Sub)
    End Sub
    <Fact>
    Public Sub DetailBlocksHeadTheFile()
        OnUi(Sub()
                 Add("梁の設計(RC)")
                 frm.chkDetail1.Checked = True : frm.chkDetail3.Checked = True
                 Dim pdf As String = IO.Path.Combine(RcFamily.Work, "detail.pdf")
                 Using New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                     frm.btnPdf.PerformClick()
                 End Using
                 Dim text As String = Gui.PdfText(pdf)
                 Assert.Contains("■計算の概要", text)
                 Assert.DoesNotContain("■記号の説明", text)
                 Assert.Contains("D22 : SD345", text)
                 Assert.Contains("D10 : SD295", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewAndPrintDrawEveryFile()
        OnUi(Sub()
                 ' every file of data/: one page each, but two for the two-record files of 028 013 044 009, the R17 (two
                 ' beams' loads and sections) and the SRC beam, column, embedded base and vibration files, and
                 ' four for the R14 (stability and wall pages of each record): 43 + 10 x 2 + 4 = 67
                 Add()
                 Dim pages As Integer = 0
                 AddHandler frm.PrintDocument1.PrintPage, Sub(o, e) pages += 1
                 Using New ModalAnswers(ModalAnswers.Cancel)
                     frm.mnuPreview.PerformClick()
                 End Using
                 Assert.Equal(67, pages)
                 pages = 0
                 frm.PrintDocument1.PrintController = New PreviewPrintController
                 Using New ModalAnswers(ModalAnswers.Ok)
                     frm.btnPrint.PerformClick()
                 End Using
                 Assert.Equal(67, pages)
                 ' the pages are numbered on through the list
                 Assert.Equal(67, pr_global_page)
             End Sub)
    End Sub

    <Fact>
    Public Sub ListIsSavedOpenedAndRecent()
        OnUi(Sub()
                 Add("梁の設計(RC)", "柱梁接合部の設計(RC)")
                 Dim cpr As String = IO.Path.Combine(RcFamily.Work, "list.CPR")
                 Using New ModalAnswers(ModalAnswers.FileName(cpr))
                     frm.mnuName.PerformClick()
                 End Using
                 Dim doc As New Xml.XmlDocument
                 doc.Load(cpr)
                 Assert.Equal("ChartPrint", doc.DocumentElement.Name)
                 Assert.Equal(2, doc.GetElementsByTagName("Path").Count)
                 frm.mnuNew.PerformClick()
                 Assert.Empty(Listed())
                 Using New ModalAnswers(ModalAnswers.FileName(cpr))
                     frm.mnuOpen.PerformClick()
                 End Using
                 Assert.Equal({"round:梁の設計(RC)", "a:柱梁接合部の設計(RC)"}, Listed())
                 Assert.Equal("チャート・プリント4.0 - list", frm.Text)
                 Assert.Equal(cpr, Registry.CurrentUser.OpenSubKey("Software\Structure\ChartPrint\RecentFiles").GetValue("File1"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ListIsEdited()
        OnUi(Sub()
                 Add("梁の設計(RC)", "柱の設計(RC)", "独立基礎の設計")
                 frm.ListView2.Items(2).Selected = True
                 Gui.ClickLink(frm.LinkUp)
                 Assert.Equal({"round:梁の設計(RC)", "round:独立基礎の設計", "round:柱の設計(RC)"}, Listed())
                 Gui.ClickLink(frm.LinkDown)
                 Assert.Equal("round:柱の設計(RC)", Listed()(1))
                 frm.ListView2.Items(2).Selected = False
                 frm.ListView2.Items(0).Selected = True
                 Gui.ClickLink(frm.LinkDelete)
                 Assert.Equal({"round:柱の設計(RC)", "round:独立基礎の設計"}, Listed())
                 frm.ListView2.Items(0).Selected = True
                 Gui.ClickLink(frm.LinkEdit)
                 Assert.True(frm.ListView2.LabelEdit)
                 Gui.ClickLink(frm.LinkClear)
                 Assert.Empty(Listed())
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     Gui.ClickLink(frm.LinkDelete)
                     Assert.Equal({"警告: データを選択してください"}, answers.Texts)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipIsEnteredAndItsFilePrinted()
        OnUi(Sub()
                 Dim zip As String = IO.Path.Combine(dir, "beams.ZIP")
                 Using a = IO.Compression.ZipFile.Open(zip, IO.Compression.ZipArchiveMode.Create)
                     IO.Compression.ZipFileExtensions.CreateEntryFromFile(a, IO.Path.Combine(dir, "round.R02"), "round.R02")
                 End Using
                 Reenter()
                 frm.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text.Trim() = "書庫ファイル").Selected = True
                 DoubleClick(frm.ListView1)
                 Assert.Equal({"round"}, frm.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
                 frm.ListView1.Items(0).Selected = True
                 Gui.ClickLink(frm.LinkAdd)
                 Dim pdf As String = IO.Path.Combine(RcFamily.Work, "zip.pdf")
                 Using New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                     frm.mnuPdf.PerformClick()
                 End Using
                 Assert.Contains("梁の設計(RC)", Gui.PdfText(pdf))
                 Gui.ClickLink(frm.LinkUpper)
                 Assert.Equal(55, frm.ListView1.Items.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub TitlesOfAFileAreShown()
        OnUi(Sub()
                 Add("梁の設計(RC)")
                 frm.ListView2.Items(0).Selected = True
                 Dim titles() As String = Nothing
                 Using New ModalAnswers(Sub(f)
                                            titles = CType(f, frmShowTitle).lstTitle.Items.Cast(Of String).ToArray()
                                            f.Close()
                                        End Sub)
                     DoubleClick(frm.ListView2)
                 End Using
                 Assert.Equal({"G1", "G2"}, titles)
             End Sub)
    End Sub

    <Fact>
    Public Sub OptionAboutAndEnd()
        OnUi(Sub()
                 Using New ModalAnswers(ModalAnswers.Then_Ok(Sub(f)
                                                                 Dim o = CType(f, frmOption)
                                                                 Assert.True(o.chkDefault.Checked)
                                                                 Assert.Equal(dir, o.txtPath.Text)
                                                                 o.chkDefault.Checked = False
                                                             End Sub))
                     frm.mnuOption.PerformClick()
                 End Using
                 Assert.Equal(0, Registry.CurrentUser.OpenSubKey(KEY_STARTUP).GetValue("UseDefault"))
                 Using answers As New ModalAnswers(ModalAnswers.Ok)
                     frm.mnuAbout.PerformClick()
                     Assert.Single(answers.Texts)
                 End Using
                 Add("梁の設計(RC)")
                 Using answers As New ModalAnswers(ModalAnswers.Cancel)
                     frm.mnuEnd.PerformClick()
                     Assert.Equal({"確認: データが変更されています。保存しますか？"}, answers.Texts)
                 End Using
                 Assert.True(frm.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub AFileOfAnotherFamilyIsRefused()
        OnUi(Sub()
                 ' an RC file named as a steel one: its header is not a steel one (read_data 0)
                 IO.File.Copy(IO.Path.Combine(dir, "round.R02"), IO.Path.Combine(dir, "wrong.S05"))
                 Reenter()
                 Add("大梁の設計(S)")
                 Assert.Equal({"round:大梁の設計(S)", "wrong:大梁の設計(S)"}, Listed().OrderBy(Function(x) x))
                 Dim pdf As String = IO.Path.Combine(RcFamily.Work, "wrong.pdf")
                 Using answers As New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.Ok)
                     frm.btnPdf.PerformClick()
                     Assert.Equal(3, answers.Texts.Count)
                 End Using
                 Assert.False(IO.File.Exists(pdf))
             End Sub)
    End Sub
    <Fact>
    Public Sub AColumnFileOfThePreviousVersionPrints()
        OnUi(Sub()
                 ' old.S02: 010's 旧版の形式で保存 (2610, its two 287-byte records as they are). Its B2: w 3 kN/m² over
                 ' 3 m on L 4 m, M = 9·4²/8 = 18 kN·m, N = 100 kN on BH-346x174x6x9 (Z = 616.1 cm3, A = 51.0 cm2):
                 ' σb/fb = 18000/616.1/110 = 0.27, σc/fc = 100000/5100/84.6 = 0.23, 0.50 in all
                 IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "old.S02"), IO.Path.Combine(dir, "old.S02"))
                 Reenter()
                 Add("間柱の設計(S)")
                 For Each it As ListViewItem In frm.ListView2.Items
                     it.Selected = it.SubItems(1).Text = "cols"
                 Next
                 Gui.ClickLink(frm.LinkDelete)
                 Assert.Equal({"old:間柱の設計(S)"}, Listed())
                 Dim pdf As String = IO.Path.Combine(RcFamily.Work, "old.pdf")
                 Using New ModalAnswers(ModalAnswers.FileName(pdf), ModalAnswers.No)
                     frm.btnPdf.PerformClick()
                 End Using
                 Assert.Contains("0.27 + 0.23 = 0.50", Gui.PdfText(pdf))
             End Sub)
    End Sub

    ' a.P01 (020's save): G1 and G2 have no joint (Lj左 = Lj右 = 0, so ud(1) = ud(3) = -1): no 継手長 is
    ' printed, on neither side (the left end, ud(0), is always there).
    <Fact>
    Public Sub ASrcBeamWithoutJointsPrintsNoJointLength()
        OnUi(Sub()
                 Dim text As String = PdfOf("a", "梁の設計(SRC)")
                 Assert.Contains("H-600x200x11x17", text)
                 Assert.DoesNotContain("継手長", text)
             End Sub)
    End Sub

    ' fail.S18: 055's known column (tests/055) on lc 12 m under N = 900 + 300 = 1200 kN: Ne = π²·205000·
    ' 23500E4/12000² = 3302 kN, fλc = √(1959.2/3302) = 0.770, ny = 1200/1959.2 = 0.612, ny·fλc² = 0.363:
    ' above 0.25, so C-Ⅰ fails and the sheet says so.
    <Fact>
    Public Sub AFailedAxialCheckOfAColumnPrintsAbove()
        OnUi(Sub()
                 Restore("fail.S18")
                 Assert.Contains("ny･fλc･fλc = 0.363 > 0.25", PdfOf("fail", "柱の構造区分"))
             End Sub)
    End Sub

    ' v.P08: 038's known concrete beam (tests/038) judged by the guideline (居住性能評価指針) at V-30: its
    ' chart draws the guideline's curves V-10 .. V-90 (V-90 is only a curve's label), not the RC
    ' standard's environment factors 1, 2, 4, 8.
    <Fact>
    Public Sub TheVibrationChartFollowsTheBeamsGuideline()
        OnUi(Sub()
                 Restore("v.P08")
                 Dim text As String = PdfOf("v", "梁の振動")
                 Assert.Contains("レベル V-30 が確保されている", text)
                 Assert.Contains("V-90", text)
             End Sub)
    End Sub

    ' three.S01: 024's beams B1..B3 (tests/024), on a 1200 x 500 (1/100 in) sheet with two sections
    ' across: 8 pt gives chrx 6 and line_h 15; 2·84·6 + 39 (10 mm) + 59 (15 mm) = 1106 < 1200, so
    ' pr_xn = 2, and (500 - 2·59 - 4·12)/(22·15) = 1.0, so pr_yn = 1. Page 1 holds the caption,
    ' page 2 B1 and B2 side by side, page 3 B3 (not B3 over B2).
    <Fact>
    Public Sub TwoSectionsAcrossGoOnToANewPage()
        OnUi(Sub()
                 Restore("three.S01")
                 For Each it As ListViewItem In frm.ListView1.Items
                     it.Selected = it.SubItems.Count > 1 AndAlso it.SubItems(1).Text = "three"
                 Next
                 Gui.ClickLink(frm.LinkAdd)
                 GetType(Mainform).GetField("section_style", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, 1)
                 frm.PrintDocument1.DefaultPageSettings.PaperSize = New PaperSize("wide", 1200, 500)
                 Dim pages As Integer = 0
                 AddHandler frm.PrintDocument1.PrintPage, Sub(o, e) pages += 1
                 Using New ModalAnswers(ModalAnswers.Previewed)
                     frm.mnuPreview.PerformClick()
                 End Using
                 Assert.Equal({2, 1}, {pr_xn, pr_yn})
                 Assert.Equal(3, pages)
             End Sub)
    End Sub

    ' sd345.R13: 009's stair (三辺固定 step slab, four-edge landing) with every bar size set to SD345 in
    ' 鉄筋材料. The material printed is that of its smallest bar (the D10 distribution bars), SD345.
    <Fact>
    Public Sub StairPrintsTheMaterialOfItsBars()
        OnUi(Sub()
                 Restore("sd345.R13")
                 Assert.Contains("使用材料: Fc21 SD345", PdfOf("sd345", "階段の設計"))
             End Sub)
    End Sub

    ' q1.R08: 011's known wall (see tests/011) with QA taken as Q1 (Q1の値を採用する). Q2 is still the sum
    ' of the wall's and the columns' shear, Qw = 1131 and ΣQc = 2·461.8 = 924: 2055, while QA = Q1 = 1134.
    <Fact>
    Public Sub ShearWallOfQ1PrintsQ2AsTheSum()
        OnUi(Sub()
                 Restore("q1.R08")
                 Dim text As String = PdfOf("q1", "耐震壁の設計(RC)")
                 Assert.Contains("Q2 = ΣQw + ΣQc = 1131 + 924 = 2055kN", text)
                 Assert.Contains("QA = 1134kN ( Q1の値を採用する )", text)
             End Sub)
    End Sub

    ' The footings of the old standard (flag byte 0, so unit_si 0): stresses print unconverted, and
    ' so do the allowables beside them, for Fc21 (con_use 210) fs = min(210/30, 4.9 + 2.1) = 7.0
    ' and fa = min(210/10, 13.5 + 0.04·210) = 21.00, not a tenth of them.
    <Fact>
    Public Sub FootingsOfTheOldStandardPrintTheAllowablesUnscaled()
        OnUi(Sub()
                 For Each ext In {".R12", ".R10"}
                     Dim bytes = IO.File.ReadAllBytes(IO.Path.Combine(dir, "round" & ext))
                     bytes(4) = 0                                ' user_mat 0, unit_si 0
                     IO.File.WriteAllBytes(IO.Path.Combine(dir, "si0" & ext), bytes)
                 Next
                 Reenter()
                 Assert.Contains("13.68 < 21.00", PdfOf("si0", "杭基礎の設計"))
                 Gui.ClickLink(frm.LinkClear)
                 Dim text As String = PdfOf("si0", "独立基礎の設計")
                 Assert.Contains("3.33 < 7.0", text)
                 Assert.Contains("16.67 < 21.00", text)
             End Sub)
    End Sub

    ' A case that 049 or 030 imported and stored uncomputed has its ranks -1 (col_n_init,
    ' beam_n_init): C1's and B1's ranks (bytes 410, 466 of round.S07, round.S05) set to -1 print no
    ' rank, not (FD), while C2's print as stored.
    <Fact>
    Public Sub AnUnrankedSteelCasePrintsNoRank()
        OnUi(Sub()
                 Patched("round.S07", "imp.S07", 410, -1, -1)
                 Dim text As String = PdfOf("imp", "柱の設計(S)")
                 Assert.DoesNotContain("(FD)", text)
                 Assert.Contains("46.8(FC)", text)
                 Gui.ClickLink(frm.LinkClear)
                 Patched("round.S05", "imp.S05", 466, -1, -1, -1, -1, -1, -1)
                 text = PdfOf("imp", "大梁の設計(S)")
                 Assert.Contains("7.7/ 46.8", text)
                 Assert.DoesNotContain("(FD)", text)
             End Sub)
    End Sub

    ' p.R07 (043) with a second row of 1200 mm but no pile count (its D, t, n at byte 963): 043
    ' computes and prints the rows up to the first one lacking a diameter or a count: 1000 mm only.
    <Fact>
    Public Sub APileRowWithoutACountIsNotPrinted()
        OnUi(Sub()
                 Patched("p.R07", "q.R07", 963, 1200, 0, 0)
                 Dim text As String = PdfOf("q", "杭の地震時応力")
                 Assert.Contains("1000", text)
                 Assert.DoesNotContain("1200", text)
             End Sub)
    End Sub

    ' a.P12 (039's save) with 2-D13 diagonal bars as 039 stores them: their σy (SD295) in resf(23) at
    ' byte 420 (dati(12), dati(13) at 200), the steel's sMy = 682 kN·m kept in resf(25).
    <Fact>
    Public Sub TheDiagonalBarsOfASrcBeamWithAHolePrintTheirStrength()
        OnUi(Sub()
                 Dim bytes = IO.File.ReadAllBytes(IO.Path.Combine(dir, "a.P12"))
                 BitConverter.GetBytes(295.0).CopyTo(bytes, 420)
                 IO.File.WriteAllBytes(IO.Path.Combine(dir, "a.P12"), bytes)
                 Patched("a.P12", "d.P12", 200, 1, 2)
                 Assert.Contains("2-D13 ( ps = 0.0000, σy = 295N/mm2 )", PdfOf("d", "有孔梁の設計(SRC)"))
             End Sub)
    End Sub

    ' beams.R17 (045's save) with its second beam as a version before the deflection block stored it
    ' (dat_i0(5) 80 -> 0; the block's 2 × 16 bytes before the record's last 2 + 4 + 2 × 109 taken out)
    ' and its two spans in one row, so that its 合計 shares page 2 with the first beam's section: it
    ' prints no deflection, not the first beam's δ/L = 1/906 of its second span.
    <Fact>
    Public Sub AContinuousBeamWithoutDeflectionsPrintsNoneOfTheBeamBefore()
        OnUi(Sub()
                 Dim bytes = IO.File.ReadAllBytes(IO.Path.Combine(dir, "beams.R17"))
                 Dim r2 As Integer = 5 + 4 + 1028                ' the second record: length, then its data
                 bytes = bytes.Take(r2 + 4 + 1028 - 224 - 32).Concat(bytes.Skip(r2 + 4 + 1028 - 224)).ToArray()
                 BitConverter.GetBytes(996).CopyTo(bytes, r2)
                 BitConverter.GetBytes(0S).CopyTo(bytes, r2 + 4 + 10)
                 BitConverter.GetBytes(1S).CopyTo(bytes, r2 + 4 + 468)      ' dat_i1(1, 0): span 2 as span 1
                 IO.File.WriteAllBytes(IO.Path.Combine(dir, "old.R17"), bytes)
                 Reenter()
                 Dim text As String = PdfOf("old", "連続梁の一連計算")
                 Assert.Equal(1, text.Split({"1/906"}, StringSplitOptions.None).Length - 1)
             End Sub)
    End Sub

    ' round.R11 (013's save: F1, F2 long-term only, F3 both cases, each side's 必要配筋 D13@180 under the
    ' long-term load): F3 with no 必要配筋 under the short-term load (its resi(1, 0..1) at byte 858 set
    ' to 0) prints none there, not the long-term D13@180 again; F1 as a version before the bond
    ' check saved it (status 112 -> 12 at byte 298, dati2(6) = 0) prints no τa1 values, not its
    ' τ row's 0.33 < 0.70 again.
    <Fact>
    Public Sub AStripFootingPrintsNoValuesOfTheRowOrCaseBefore()
        OnUi(Sub()
                 Patched("round.R11", "s.R11", 858, 0, 0)
                 Assert.Equal(6, PdfOf("s", "連続基礎の設計").Split({"D13@180"}, StringSplitOptions.None).Length - 1)
                 Gui.ClickLink(frm.LinkClear)
                 Patched("round.R11", "t.R11", 298, 12)
                 Assert.Equal(6, PdfOf("t", "連続基礎の設計").Split({"0.33 < 0.70"}, StringSplitOptions.None).Length - 1)
             End Sub)
    End Sub

    ' A list naming a file of no kind that Chart Print prints (memo.txt) between two result files:
    ' it keeps its row, so that the titles saved again stay with their paths.
    <Fact>
    Public Sub AListEntryOfNoKnownKindKeepsItsRow()
        OnUi(Sub()
                 Dim cpr As String = IO.Path.Combine(RcFamily.Work, "list.CPR")
                 IO.File.WriteAllText(cpr, "<?xml version=""1.0""?><ChartPrint><Files>" &
                                      "<Path Title='G'>" & IO.Path.Combine(dir, "round.R02") & "</Path>" &
                                      "<Path Title='memo'>" & IO.Path.Combine(dir, "memo.txt") & "</Path>" &
                                      "<Path Title='C'>" & IO.Path.Combine(dir, "round.R03") & "</Path></Files></ChartPrint>")
                 Using New ModalAnswers(ModalAnswers.FileName(cpr))
                     frm.mnuOpen.PerformClick()
                 End Using
                 frm.mnuSave.PerformClick()
                 Dim doc As New Xml.XmlDocument
                 doc.Load(cpr)
                 Assert.Equal({"G", "memo", "C"}, doc.GetElementsByTagName("Path").Cast(Of Xml.XmlElement).Select(Function(x) x.GetAttribute("Title")).ToArray())
                 Assert.Equal({"round:G", "memo:memo", "round:C"}, Listed())
             End Sub)
    End Sub

    ' The list edited and then 新規作成: asked to save it, as on open and on exit; Cancel keeps the
    ' list, No empties it, and then there is nothing to save on exit.
    <Fact>
    Public Sub NewAsksToSaveAnEditedList()
        OnUi(Sub()
                 Add("梁の設計(RC)")
                 Using answers As New ModalAnswers(ModalAnswers.Cancel)
                     frm.mnuNew.PerformClick()
                     Assert.Equal({"確認: データが変更されています。保存しますか？"}, answers.Texts)
                 End Using
                 Assert.NotEmpty(Listed())
                 Using New ModalAnswers(ModalAnswers.No)
                     frm.mnuNew.PerformClick()
                 End Using
                 Assert.Empty(Listed())
                 Using answers As New ModalAnswers(ModalAnswers.Cancel)
                     frm.mnuEnd.PerformClick()
                     Assert.Empty(answers.Texts)
                 End Using
             End Sub)
    End Sub

    ' bases.S08's C1 (050's save: M 20 kN·m, Q 50 kN, γ 2, Mu 154 kN·m) with M entered as −200 (its
    ' datf(4) at byte 72): γ·|M| = 400 is over Mu, so the print says "> Mu", as 050's own print does.
    <Fact>
    Public Sub ANegativeMomentOfAnExposedBaseIsCheckedByItsSize()
        OnUi(Sub()
                 Dim bytes = IO.File.ReadAllBytes(IO.Path.Combine(dir, "bases.S08"))
                 BitConverter.GetBytes(-200.0F).CopyTo(bytes, 72)
                 IO.File.WriteAllBytes(IO.Path.Combine(dir, "neg.S08"), bytes)
                 Reenter()
                 Dim text As String = PdfOf("neg", "露出柱脚の設計")
                 Assert.Contains("> Mu", text)
                 Assert.DoesNotContain("< Mu", text)
             End Sub)
    End Sub

    ' round.S10's B1 (017's save: 均等配置, iy = 4.57, limit 170) over 20 m as 017 stores it (span at
    ' byte 56, λy = 437.8 at 192, 14 braces in dati(10) at 444): its 15 segments of 1.33 m are printed.
    <Fact>
    Public Sub AnEvenPlacementOfMoreThanElevenBracesIsPrinted()
        OnUi(Sub()
                 Dim bytes = IO.File.ReadAllBytes(IO.Path.Combine(dir, "round.S10"))
                 BitConverter.GetBytes(20.0F).CopyTo(bytes, 56)
                 BitConverter.GetBytes(2000 / 4.5685F).CopyTo(bytes, 192)
                 BitConverter.GetBytes(14S).CopyTo(bytes, 444)
                 IO.File.WriteAllBytes(IO.Path.Combine(dir, "even.S10"), bytes)
                 Reenter()
                 Dim text As String = PdfOf("even", "保有耐力横補剛")
                 Assert.Contains("170 + 20n = 450", text)
                 Assert.Equal(15, text.Split({"1.33"}, StringSplitOptions.None).Length - 1)
             End Sub)
    End Sub
End Class
