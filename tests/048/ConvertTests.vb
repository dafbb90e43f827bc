' 048 変換プログラムの起動 (ConvMain.Main) を、テストが書いた旧形式のファイルで通す。
' 旧形式: Short 件数, Short 種別 (RC 1520 / 鋼 2520), フラグ 1 バイト, 見出しブロック, 各レコード (タイトル欄 21 バイト)。
' 新形式: 種別 1610 (041 RC6Mod.read_data の VERSION_ID) / 2610, タイトル欄 51 バイト、元のフォルダの new\ に同じ名前。
Public Class ConvertTests
    Implements IDisposable
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "t048_" & Guid.NewGuid().ToString("N"))

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
    End Sub

    Private Function OldFile(name As String, type As Short, flag As Byte, head As Byte(), ParamArray recs As Byte()()) As String
        Directory.CreateDirectory(dir)
        Dim f = Path.Combine(dir, name)
        Using w As New BinaryWriter(File.Create(f))
            w.Write(CShort(recs.Length)) : w.Write(type) : w.Write(flag) : w.Write(head)
            For Each r In recs : w.Write(r) : Next
        End Using
        Return f
    End Function

    ' size バイトのレコード: タイトル欄 (20 文字未満なら \ で終わる) の後、22 バイト目から Single の列
    Private Function Rec(title As String, size As Integer, ParamArray vals As Single()) As Byte()
        Dim b(size - 1) As Byte
        Encoding.ASCII.GetBytes(title & If(title.Length < 20, "\", "")).CopyTo(b, 0)
        For i = 0 To vals.Length - 1 : BitConverter.GetBytes(vals(i)).CopyTo(b, 21 + 4 * i) : Next
        Return b
    End Function

    Private Function Run(f As String) As String
        Dim o As New StringWriter, old = Console.Out
        Console.SetOut(o)
        Try
            ConvMain.Main({f})
        Finally
            Console.SetOut(old)
        End Try
        Return o.ToString()
    End Function

    Private Function NewOf(f As String) As String
        Return Path.Combine(dir, "new", Path.GetFileName(f))
    End Function

    ' 新しいタイトル欄: タイトル, \, 51 バイト目にも \
    Private Sub TitleAt(b As Byte(), p As Integer, title As String)
        Assert.Equal(title & "\", Encoding.ASCII.GetString(b, p, title.Length + 1))
        Assert.Equal(AscW("\"c), CInt(b(p + 50)))
    End Sub

    <Theory>
    <InlineData(".R01", 255, 285)> <InlineData(".R02", 549, 579)> <InlineData(".R03", 447, 477)>
    <InlineData(".R04", 191, 221)> <InlineData(".R05", 95, 125)> <InlineData(".R08", 215, 245)>
    <InlineData(".R09", 255, 285)> <InlineData(".R10", 347, 387)> <InlineData(".R11", 267, 297)>
    <InlineData(".R12", 329, 369)> <InlineData(".R13", 327, 357)> <InlineData(".R14", 711, 741)>
    <InlineData(".R15", 171, 201)> <InlineData(".R18", 291, 321)>
    <InlineData(".S01", 299, 329)> <InlineData(".S02", 257, 287)> <InlineData(".S03", 327, 357)>
    <InlineData(".S04", 195, 225)> <InlineData(".S05", 505, 535)> <InlineData(".S06", 451, 481)>
    <InlineData(".S07", 421, 451)> <InlineData(".S08", 239, 269)> <InlineData(".S09", 197, 227)>
    <InlineData(".S10", 435, 465)> <InlineData(".S11", 107, 137)> <InlineData(".S12", 291, 321)>
    <InlineData(".S13", 203, 233)> <InlineData(".S14", 209, 239)>
    Public Sub ConvertsEveryKindItCovers(ext As String, oldSize As Integer, newSize As Integer)
        Dim rc = ext.StartsWith(".R")
        Dim f = OldFile("k" & ext, If(rc, 1520S, 2520S), 0, {}, Rec("A1", oldSize), Rec("B2", oldSize), Rec("C3", oldSize))
        Assert.Contains(NewOf(f), Run(f))
        Dim b = File.ReadAllBytes(NewOf(f))
        Assert.Equal(5 + 3 * newSize, b.Length)
        Assert.Equal(3S, BitConverter.ToInt16(b, 0))
        Assert.Equal(If(rc, 1610S, 2610S), BitConverter.ToInt16(b, 2))
        Assert.Equal(10, CInt(b(4)))
        TitleAt(b, 5, "A1") : TitleAt(b, 5 + newSize, "B2") : TitleAt(b, 5 + 2 * newSize, "C3")
    End Sub

    ' RC: 配筋・高強度せん断補強筋のブロックと鉄筋名はそのまま、フラグの単位系は 1 に。
    ' 梁 (R02) は datf(0), datf(1) を 10 倍、桁詰めの opt はそのまま。041 read_data の順でレコードは 74 バイト目から。
    <Fact>
    Public Sub RcFileKeepsHeaderBlocksRescalesAndWidensTitles()
        Dim head As New MemoryStream
        Using w As New BinaryWriter(head)
            For Each v As Short In {295, 345, 390, 490, 685, 785} : w.Write(v) : Next
            For i = 1 To 12 : w.Write(CSng(i)) : Next
            w.Write(Encoding.ASCII.GetBytes("KH785\  "))
        End Using
        Dim r1 = Rec("ABCDEFGHIJKLMNOPQRST", 549, 1.5F, 2.5F, 3.5F)
        BitConverter.GetBytes(432S).CopyTo(r1, 481)
        Dim f = OldFile("b.R02", 1520, 101, head.ToArray(), r1, Rec("R2", 549))
        Run(f)
        Dim b = File.ReadAllBytes(NewOf(f))
        Assert.Equal(73 + 2 * 579, b.Length)
        Assert.Equal(111, CInt(b(4)))
        Assert.Equal(File.ReadAllBytes(f).Skip(5).Take(60), b.Skip(5).Take(60))
        Assert.Equal("KH785\", Encoding.ASCII.GetString(b, 65, 6))
        Assert.Equal(AscW("\"c), CInt(b(72)))
        TitleAt(b, 73, "ABCDEFGHIJKLMNOPQRST") : TitleAt(b, 73 + 579, "R2")
        Assert.Equal({15.0F, 25.0F, 3.5F}, {BitConverter.ToSingle(b, 124), BitConverter.ToSingle(b, 128), BitConverter.ToSingle(b, 132)})
        Assert.Equal(432S, BitConverter.ToInt16(b, 73 + 511))
    End Sub

    ' 鋼: フラグの JIS 桁を残し単位系 1。露出柱脚 (S08) は datf(7), datf(8) を 10 倍。
    <Fact>
    Public Sub SteelFileKeepsJisDigitAndRescales()
        Dim f = OldFile("c.S08", 2520, 3, {}, Rec("P1", 239, 1, 2, 3, 4, 5, 6, 7, 8, 9), Rec("P2", 239))
        Run(f)
        Dim b = File.ReadAllBytes(NewOf(f))
        Assert.Equal(5 + 2 * 269, b.Length)
        Assert.Equal(13, CInt(b(4)))
        TitleAt(b, 5, "P1") : TitleAt(b, 5 + 269, "P2")
        Assert.Equal({1.0F, 7.0F, 80.0F, 90.0F}, {0, 6, 7, 8}.Select(Function(i) BitConverter.ToSingle(b, 56 + 4 * i)))
    End Sub

    ' 連続梁 (R17): レコードは Integer の長さ付き。dat_f0(5) と各スパンの datf1(,1), (,2) を 10 倍、
    ' タイトルは 51 バイトに、4 Single のブロックのない旧レコードにはブロックが付く。
    <Fact>
    Public Sub ContinuousBeamRecordsStayLengthPrefixed()
        Dim recs As New List(Of Byte())
        For Each slot5 As Short In {0, 10}
            Dim m As New MemoryStream
            Using w As New BinaryWriter(m)
                For i = 0 To 11 : w.Write(If(i = 0, 1S, If(i = 5, slot5, 0S))) : Next
                For i = 0 To 5 : w.Write(If(i = 5, 2.0F, 0F)) : Next
                w.Write(Encoding.ASCII.GetBytes(("CB" & slot5 & "\").PadRight(21, " "c)))
                For i = 0 To 11 : w.Write(Encoding.ASCII.GetBytes("X\   ")) : Next
                For i = 0 To 26 : w.Write(0S) : Next
                For i = 0 To 34 : w.Write(If(i = 1, 1.5F, If(i = 2, 2.5F, 0F))) : Next
                For i = 0 To 4 : w.Write(0S) : Next
                For i = 0 To 24 + If(slot5 > 0, 4, 0) : w.Write(0F) : Next
            End Using
            Dim r = m.ToArray()
            recs.Add(BitConverter.GetBytes(r.Length).Concat(r).ToArray())
        Next
        Dim f = OldFile("d.R17", 1520, 0, {}, recs.ToArray())
        Run(f)
        Dim b = File.ReadAllBytes(NewOf(f))
        Assert.Equal(5 + 2 * (4 + 479), b.Length)
        For Each p In {5, 5 + 4 + 479}
            Assert.Equal(479, BitConverter.ToInt32(b, p))
            Assert.Equal(20.0F, BitConverter.ToSingle(b, p + 4 + 44))
            TitleAt(b, p + 4 + 48, If(p = 5, "CB0", "CB10"))
            Assert.Equal(15.0F, BitConverter.ToSingle(b, p + 4 + 217))
            Assert.Equal(25.0F, BitConverter.ToSingle(b, p + 4 + 221))
        Next
    End Sub

    ' 1 スパンの R17 レコード (長さ付き)。slot5 の十の位が 4 Single のブロックの有無、block はその中身、
    ' cut はレコード末尾から削るバイト数。
    Private Function R17(slot5 As Short, block As Single(), Optional cut As Integer = 0) As Byte()
        Dim m As New MemoryStream
        Using w As New BinaryWriter(m)
            For i = 0 To 11 : w.Write(If(i = 0, 1S, If(i = 5, slot5, 0S))) : Next
            w.Write(New Byte(23) {}) : w.Write(Encoding.ASCII.GetBytes("T\".PadRight(21)))
            For i = 0 To 11 : w.Write(Encoding.ASCII.GetBytes("X\   ")) : Next
            w.Write(New Byte(54 + 140 + 10 + 100 - 1) {})
            For Each v In block : w.Write(v) : Next
        End Using
        Dim r = m.ToArray()
        r = r.Take(r.Length - cut).ToArray()
        Return BitConverter.GetBytes(r.Length).Concat(r).ToArray()
    End Function

    ' ブロックのない旧レコードに付くブロックは 0: 前のレコードのブロックを引き継がない。
    <Fact>
    Public Sub ContinuousBeamBlockOfARecordWithoutOneIsZero()
        Dim f = OldFile("g.R17", 1520, 0, {}, R17(10, {1, 2, 3, 4}), R17(0, {}))
        Run(f)
        Dim b = File.ReadAllBytes(NewOf(f))
        Assert.Equal({1.0F, 2.0F, 3.0F, 4.0F, 0F, 0F, 0F, 0F},
                     {463, 467, 471, 475, 946, 950, 954, 958}.Select(Function(p) BitConverter.ToSingle(b, 5 + 4 + p)))
    End Sub

    ' ブロックがあるはずのレコードが途中で切れていれば、変換は止まり new のファイルは書かれない。
    <Fact>
    Public Sub ContinuousBeamShortRecordIsNotConverted()
        Dim f = OldFile("h.R17", 1520, 0, {}, R17(10, {1, 2, 3, 4}, 8))
        Try
            Assert.ThrowsAny(Of Exception)(Sub() Run(f))
        Finally
            FileClose()
        End Try
        Assert.False(File.Exists(NewOf(f)))
    End Sub

    ' 対象外の拡張子、旧形式 (1520/2520) でない種別は報告だけして、ファイルは書かない。
    <Theory>
    <InlineData("e.R06", 1520)> <InlineData("e.R02", 1510)> <InlineData("e.R02", 1610)> <InlineData("e.S05", 2510)>
    Public Sub RefusesWhatItDoesNotCover(name As String, type As Short)
        Dim f = OldFile(name, type, 0, {}, Rec("N1", 505))
        Dim before = File.ReadAllBytes(f)
        Assert.StartsWith(f & ": ", Run(f))
        Assert.False(File.Exists(NewOf(f)))
        Assert.Equal(before, File.ReadAllBytes(f))
    End Sub
End Class
