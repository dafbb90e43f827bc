''' <summary>
''' 002 チャート・プリント4.0: what the record printers (PCwall .. pBase_u) put on the sheet, read back
''' from the PDF of one result file, as Sub Main leaves the program. Besides the files of data/, the
''' *.rec files of data/ are result files that the programs wrote, kept under a name that the folder
''' list does not show (so that the list of ChartTests stays as it is) and put back under their own
''' name in the folder here.
''' </summary>
Public Class ChartRecordTests
    Implements IDisposable

    Private frm As Mainform
    Private ReadOnly dir As String = IO.Path.Combine(RcFamily.Work, "data")

    Public Sub New()
        OnUi(Sub()
                 RcFamily.Start()
                 If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
                 IO.Directory.CreateDirectory(dir)
                 For Each f In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))
                     IO.File.Copy(f, IO.Path.Combine(dir, IO.Path.GetFileName(f).Replace(".rec", "")), True)
                 Next
                 pr_stat = 0 : pr_detail1 = 0 : pr_detail2 = 0 : pr_detail3 = 0
                 strCurFilePath = "" : strCurFileName = "無題"
                 FilTmp = IO.Path.Combine(RcFamily.Work, "ChartPrint.TMP")
                 Registry.CurrentUser.DeleteSubKeyTree("Software\Structure\ChartPrint", False)
                 Dim key = Registry.CurrentUser.CreateSubKey("Software\Structure\ChartPrint\Startup")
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

    ''' <summary>The text of the PDF of one file of the folder (its name without the extension, and its kind).</summary>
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

    ' sd345.R13: 009's stair (三辺固定 step slab, four-edge landing) with every bar size set to SD345 in
    ' 鉄筋材料. The material printed is that of its smallest bar (the D10 distribution bars), SD345.
    <Fact>
    Public Sub StairPrintsTheMaterialOfItsBars()
        OnUi(Sub()
                 Assert.Contains("使用材料: Fc21 SD345", PdfOf("sd345", "階段の設計"))
             End Sub)
    End Sub

    ' q1.R08: 011's known wall (see tests/011) with QA taken as Q1 (Q1の値を採用する). Q2 is still the sum
    ' of the wall's and the columns' shear, Qw = 1131 and ΣQc = 2·461.8 = 924: 2055, while QA = Q1 = 1134.
    <Fact>
    Public Sub ShearWallOfQ1PrintsQ2AsTheSum()
        OnUi(Sub()
                 Dim text As String = PdfOf("q1", "耐震壁の設計(RC)")
                 Assert.Contains("Q2 = ΣQw + ΣQc = 1131 + 924 = 2055kN", text)
                 Assert.Contains("QA = 1134kN ( Q1の値を採用する )", text)
             End Sub)
    End Sub
End Class
