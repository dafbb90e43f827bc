''' <summary>
''' Converts each record of the body from the 347-byte old layout to the 387-byte new one, reading
''' channel 1 and writing channel 2. base_a_180 sets the two widths used to place records, then, for
''' each of the counter records, calls base_a_ref, multiplies datf(2..9) and datf(15..16) by 10 and
''' calls base_a_170. The old width is 21 title bytes + 19 Singles + 52 Singles + 21 Shorts; the new
''' layout widens the title to 51 bytes and appends five Shorts.
''' </summary>
Public Class PBase_a
    Const Dn As Integer = 18
    Const Rn As Integer = 25
    Const MAX_RESF As Integer = 53
    Const DATA_BYTE_OLD As Integer = 347
    Const DATA_BYTE As Integer = 387

    Public Function base_a_180() As Integer
        Dim datf(Dn) As Single
        Dim dati1(1) As Integer
        Dim dati2(11) As Integer
        Dim resf(1, Rn) As Single
        Dim resi(1, 1) As Integer
        Dim ls(1) As Integer
        Dim kei_mat(10) As Integer
        Dim title As String
        Dim n, i As Integer

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        For n = 1 To counter
            base_a_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n)
            For i = 2 To 9
                datf(i) = 10 * datf(i)
            Next
            For i = 15 To 16
                datf(i) = 10 * datf(i)
            Next
            base_a_170(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n)
        Next
        Return 1
    End Function
    ''' <summary>
    ''' Record n starts at byte (n - 1) * 387 + 1, for example 388 for n = 2, and the fields after
    ''' the title follow in sequence.
    ''' </summary>
    Public Function base_a_170(ByVal datf() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf(,) As Single, ByVal resi(,) As Integer, ByVal ls() As Integer, ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim i, j As Integer
        Dim X As Short

        Call title_fil(title, 0, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FilePut(2, datf(i))
        Next
        For i = 0 To 1
            For j = 0 To Rn
                FilePut(2, resf(i, j))
            Next
        Next
        For i = 0 To 1
            For j = 0 To 1
                X = resi(i, j)
                FilePut(2, X)
            Next
        Next
        X = dati1(0) : FilePut(2, X)
        X = dati1(1) : FilePut(2, X)
        X = ls(0) : FilePut(2, X)
        X = ls(1) : FilePut(2, X)
        For i = 0 To 10
            X = kei_mat(i)
            FilePut(2, X)
        Next
        ' Always uses the base-100 packing: dati2(1) = 5 with dati2(2) = 3 gives 305.
        X = dati2(1) + 100 * dati2(2)
        FilePut(2, X)
        X = dati2(3) + 10 * dati2(4) + 100 * dati2(5) + 1000 * dati2(6)
        FilePut(2, X)
        ' These are the five Shorts added by the new layout; base_a_ref never sets dati2(7) to
        ' dati2(11), so base_a_180 writes them as 0.
        For i = 7 To 11
            X = dati2(i)
            FilePut(2, X)
        Next

        Return 1
    End Function
    ''' <summary>
    ''' Reads old record n, starting at byte (n - 1) * 347 + 1, into the caller's arrays.
    ''' </summary>
    Private Function base_a_ref(ByRef datf() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef resi(,) As Integer, ByRef ls() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim i, j As Integer
        Dim X As Short

        Call title_fil(title, 1, (n - 1) * datsize_old + 1)

        For i = 0 To Dn
            FileGet(1, datf(i))
        Next
        For i = 0 To 1
            For j = 0 To Rn
                FileGet(1, resf(i, j))
            Next
        Next
        For i = 0 To 1
            For j = 0 To 1
                FileGet(1, X)
                resi(i, j) = X
            Next
        Next
        FileGet(1, X) : dati1(0) = X
        FileGet(1, X) : dati1(1) = X
        FileGet(1, X) : ls(0) = X
        FileGet(1, X) : ls(1) = X
        For i = 0 To 10
            FileGet(1, X)
            kei_mat(i) = X
        Next
        FileGet(1, X)
        dati2(1) = X Mod 100
        dati2(2) = X \ 100
        ' Old records may pack this pair in base 100 or base 10; a low part above 10 is taken as
        ' base 10, so 1203 gives 3 and 12, while 35 gives 5 and 3.
        If dati2(1) > 10 Then
            dati2(1) = X Mod 10
            dati2(2) = X \ 10
        End If
        FileGet(1, X)
        ' Four decimal digits, ones first: 4321 gives dati2(3) = 1 up to dati2(6) = 4.
        dati2(3) = X Mod 10
        dati2(4) = (X Mod 100) \ 10
        dati2(5) = (X Mod 1000) \ 100
        dati2(6) = X \ 1000

        Return 1
    End Function
End Class
