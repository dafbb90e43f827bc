' ResxGen writes the .resx of every form of the suite (shared/DESIGN.md "Resources"). To regenerate
' them all, run from the repository root:
'   dotnet build tools/ResxGen -v q && mono tools/ResxGen/bin/Debug/ResxGen.exe
'
' It reads the .vb files of each NNN_Project/src folder (except those that its Project.vbproj
' takes out with <Compile Remove>). Where a form makes its resource manager from GetType(X) and
' reads keys with resources.GetObject("key"), it writes X.resx in that folder. The file holds only
' those keys, as blank placeholders: a 32x32 Icon, a 16x16 Bitmap, or, for an ImageListStreamer,
' blank images of the ImageSize the designer sets (16x16 if it sets none). A list has as many
' images as its SetKeyName lines, or the count in Counts below if that is more.
' It deletes any .resx in a folder that no form reads.

Module ResxGen
    ' Images the code uses beyond a list's SetKeyName lines: "folder/class/list" -> count.
    Private ReadOnly Counts As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase) From {
        {"023/frmShapeH/ImageList1", 1}}   ' no SetKeyName lines; frmShapeH.vb shows Images(0)

    Private ReadOnly ClassRe As New Regex("^\s*(?:(?:Partial|Public|Friend|Private|NotInheritable)\s+)*Class\s+(\w+)", RegexOptions.IgnoreCase)
    Private ReadOnly MgrRe As New Regex("ResourceManager\(\s*GetType\(\s*(\w+)\s*\)", RegexOptions.IgnoreCase)
    Private ReadOnly GetRe As New Regex("\w+\.GetObject\(\s*""([^""]+)""\s*\)\s*,\s*([\w.]+)\s*\)", RegexOptions.IgnoreCase)
    Private ReadOnly NameRe As New Regex("(\w+)\.Images\.SetKeyName\(\s*(\d+)", RegexOptions.IgnoreCase)
    Private ReadOnly SizeRe As New Regex("(\w+)\.ImageSize\s*=\s*New\s+(?:System\.Drawing\.)?Size\(\s*(\d+)\s*,\s*(\d+)", RegexOptions.IgnoreCase)

    Function Main(args As String()) As Integer
        Dim bad = 0
        For Each part As String In Directory.GetDirectories(If(args.Length > 0, args(0), "."), "???_*").OrderBy(Function(x) x)
            Dim src = Path.Combine(part, "src")
            If Directory.Exists(src) Then bad += DoFolder(src, Path.GetFileName(part).Substring(0, 3))
        Next
        Return If(bad = 0, 0, 1)
    End Function

    Private Function DoFolder(src As String, folder As String) As Integer
        Dim removed As New List(Of String)
        Dim proj = Path.Combine(src, "Project.vbproj")
        If File.Exists(proj) Then
            For Each m As Match In Regex.Matches(File.ReadAllText(proj), "<Compile\s+Remove\s*=\s*""([^""]+)""", RegexOptions.IgnoreCase)
                For Each p In m.Groups(1).Value.Split(";"c)
                    If p.Trim() <> "" Then removed.Add(Path.GetFileName(p.Trim().Replace("\"c, "/"c)).ToLowerInvariant())
                Next
            Next
        End If
        Dim declared As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)   ' class name as declared
        Dim keys As New Dictionary(Of String, SortedDictionary(Of String, String))(StringComparer.OrdinalIgnoreCase) ' class -> key -> type
        Dim images As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)   ' class/list -> SetKeyName count
        Dim sizes As New Dictionary(Of String, Size)(StringComparer.OrdinalIgnoreCase)       ' class/list -> ImageSize
        For Each f In Directory.GetFiles(src, "*.vb").OrderBy(Function(x) x)
            Dim name = Path.GetFileName(f).ToLowerInvariant()
            If removed.Any(Function(p) name Like p) Then Continue For
            Dim cls As String = Nothing, res As String = Nothing
            For Each line In File.ReadLines(f)
                If line.TrimStart().StartsWith("'") Then Continue For
                Dim m = ClassRe.Match(line)
                If m.Success Then
                    cls = m.Groups(1).Value : res = Nothing
                    If Not declared.ContainsKey(cls) Then declared(cls) = cls
                End If
                m = MgrRe.Match(line)
                If m.Success Then res = m.Groups(1).Value
                m = GetRe.Match(line)
                If m.Success Then
                    Dim owner = If(res, cls)
                    If Not keys.ContainsKey(owner) Then keys(owner) = New SortedDictionary(Of String, String)(StringComparer.Ordinal)
                    keys(owner)(m.Groups(1).Value) = m.Groups(2).Value
                End If
                m = NameRe.Match(line)
                If m.Success Then
                    Dim k = cls & "/" & m.Groups(1).Value, n = CInt(m.Groups(2).Value) + 1
                    images(k) = Math.Max(n, If(images.ContainsKey(k), images(k), 0))
                End If
                m = SizeRe.Match(line)
                If m.Success Then sizes(cls & "/" & m.Groups(1).Value) = New Size(CInt(m.Groups(2).Value), CInt(m.Groups(3).Value))
            Next
        Next

        Dim bad = 0
        Dim written As New HashSet(Of String)(StringComparer.Ordinal)
        For Each form In keys
            Dim cls = If(declared.ContainsKey(form.Key), declared(form.Key), form.Key)
            Dim target = Path.Combine(src, cls & ".resx")
            Dim values As New List(Of KeyValuePair(Of String, Object)), shown As New List(Of String)
            For Each e In form.Value
                Dim t = e.Value.Substring(e.Value.LastIndexOf("."c) + 1)
                If t = "Icon" Then
                    values.Add(New KeyValuePair(Of String, Object)(e.Key, BlankIcon()))
                    shown.Add(e.Key)
                ElseIf t = "Bitmap" OrElse t = "Image" Then
                    values.Add(New KeyValuePair(Of String, Object)(e.Key, New Bitmap(16, 16)))
                    shown.Add(e.Key)
                ElseIf t = "ImageListStreamer" Then
                    Dim list = cls & "/" & e.Key.Substring(0, e.Key.LastIndexOf("."c))
                    Dim n = If(images.ContainsKey(list), images(list), 0)
                    If Counts.ContainsKey(folder & "/" & list) Then n = Math.Max(n, Counts(folder & "/" & list))
                    Dim sz = If(sizes.ContainsKey(list), sizes(list), New Size(16, 16))
                    If n = 0 Then
                        Console.Error.WriteLine("{0}: {1} has no SetKeyName lines; add its count to Counts", target, e.Key)
                        bad += 1
                    End If
                    values.Add(New KeyValuePair(Of String, Object)(e.Key, New Streamer(n, sz.Width, sz.Height)))
                    shown.Add(String.Format("{0}({1}, {2}x{3})", e.Key, n, sz.Width, sz.Height))
                Else
                    Console.Error.WriteLine("{0}: {1} is read as {2}, which this generator does not write", target, e.Key, e.Value)
                    bad += 1
                End If
            Next
            Using w As New ResXResourceWriter(target)
                For Each v In values
                    w.AddResource(v.Key, v.Value)
                Next
            End Using
            written.Add(target)
            Console.WriteLine("{0}: {1}", target, String.Join(", ", shown))
        Next
        For Each old In Directory.GetFiles(src, "*.resx")
            If Not written.Contains(old) Then
                File.Delete(old)
                Console.WriteLine("{0}: removed (no form reads it)", old)
            End If
        Next
        Return bad
    End Function

    ' A 32x32 one-bit icon whose mask hides every pixel.
    Private Function BlankIcon() As Icon
        Dim ms As New MemoryStream(), w As New BinaryWriter(ms)
        w.Write(0S) : w.Write(1S) : w.Write(1S)                                        ' ICONDIR: one image
        w.Write(New Byte() {32, 32, 2, 0}) : w.Write(1S) : w.Write(1S) : w.Write(40 + 8 + 256) : w.Write(22)
        For Each v In New Integer() {40, 32, 64, &H10001, 0, 256, 0, 0, 0, 0}         ' BITMAPINFOHEADER (planes 1, 1 bit)
            w.Write(v)
        Next
        w.Write(New Byte() {0, 0, 0, 0, 255, 255, 255, 0})                             ' black, white
        w.Write(New Byte(127) {})                                                       ' colour bits
        w.Write(Enumerable.Repeat(CByte(255), 128).ToArray())                           ' mask: all transparent
        ms.Position = 0
        Return New Icon(ms)
    End Function

    ' Serializes as an ImageListStreamer whose Data is what Windows' ImageList_Write gives, run-length
    ' coded after "MSFt": ILHEAD, then a 24-bit BMP of the images, four to a row, with no mask
    ' (flags 0x18 = ILC_COLOR24). biSizeImage stays 0: Mono's reader takes the BMP as FileSize + biSizeImage bytes.
    <Serializable>
    Private Class Streamer
        Implements ISerializable
        Private ReadOnly data As Byte()

        Sub New(count As Integer, cx As Integer, cy As Integer)
            Dim width = 4 * cx, height = Math.Max(1, (count + 3) \ 4) * cy
            Dim pixels = ((width * 3 + 3) And Not 3) * height
            Dim ms As New MemoryStream(), w As New BinaryWriter(ms)
            For Each v In New UShort() {&H4C49US, &H101US, CUShort(count), CUShort(count), 4US, CUShort(cx), CUShort(cy)}
                w.Write(v)
            Next
            w.Write(&HFFFFFFFFUI) : w.Write(&H18US)
            For i = 1 To 4
                w.Write(-1S)
            Next
            w.Write(New Byte() {66, 77}) : w.Write(54 + pixels) : w.Write(0) : w.Write(54)  ' BITMAPFILEHEADER
            For Each v In New Integer() {40, width, height, &H180001, 0, 0, 0, 0, 0, 0}  ' BITMAPINFOHEADER (planes 1, 24 bits)
                w.Write(v)
            Next
            w.Write(Enumerable.Repeat(CByte(255), pixels).ToArray())                      ' white
            Dim raw = ms.ToArray(), rle As New List(Of Byte)(Text.Encoding.ASCII.GetBytes("MSFt"))
            Dim at = 0
            While at < raw.Length
                Dim n = 1
                While at + n < raw.Length AndAlso n < 255 AndAlso raw(at + n) = raw(at)
                    n += 1
                End While
                rle.Add(CByte(n)) : rle.Add(raw(at)) : at += n
            End While
            data = rle.ToArray()
        End Sub

        Public Sub GetObjectData(info As SerializationInfo, context As StreamingContext) Implements ISerializable.GetObjectData
            info.SetType(GetType(ImageListStreamer))
            info.AddValue("Data", data)
        End Sub
    End Class
End Module
