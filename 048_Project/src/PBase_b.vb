''' <summary>
''' Converts each record of the body from the 267-byte old layout to the 297-byte new one, reading
''' channel 1 and writing channel 2. For each of the counter records, base_b_ref reads the old
''' fields, base_b_180 multiplies datf(3..9) by 10, and base_b_170 writes the record back. Only the
''' title slot changes, from 21 to 51 bytes: 21 + 15 Singles + 36 Singles + 21 Shorts = 267, and 30
''' more gives 297.
''' </summary>
Public Class PBase_b
    Const Dn As Integer = 14
    Const Rn As Integer = 17
    Const MAX_RESF As Integer = 39
    Const DATA_BYTE_OLD As Integer = 267
    Const DATA_BYTE As Integer = 297

    Public Function base_b_180() As Integer
        Dim datf(Dn) As Single
        Dim dati1(1) As Integer
        Dim dati2(5) As Integer
        Dim resf(1, Rn) As Single
        Dim resi(1, 1) As Integer
        Dim ls(1) As Integer
        Dim kei_mat(10) As Integer
        Dim title As String
        Dim n, i As Integer

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        For n = 1 To counter
            base_b_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n)
            For i = 3 To 9
                datf(i) = 10 * datf(i)
            Next
            base_b_170(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n)
        Next
        Return 1
    End Function
    Public Function base_b_170(ByVal datf() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf(,) As Single, ByVal resi(,) As Integer, ByVal ls() As Integer, ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim i, j As Integer
        Dim X As Short

        ' Record n starts at byte (n - 1) * 297 + 1.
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
        ' Packs dati2(0) as the tens and dati2(1) as the ones, matching base_b_ref: 2 and 3 give
        ' 23.
        X = dati2(1) + 10 * dati2(0)
        FilePut(2, X)
        ' Four digits, with dati2(2) as the ones up to dati2(5) as the thousands.
        X = dati2(2) + 10 * dati2(3) + 100 * dati2(4) + 1000 * dati2(5)
        FilePut(2, X)

        Return 1
    End Function
    Private Function base_b_ref(ByRef datf() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef resi(,) As Integer, ByRef ls() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim i, j As Integer
        Dim X As Short

        ' Old record n starts at byte (n - 1) * 267 + 1.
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
        ' 23 splits into dati2(0) = 2 and dati2(1) = 3.
        dati2(0) = X \ 10
        dati2(1) = X Mod 10
        FileGet(1, X)
        ' 4321 gives dati2(2) = 1 up to dati2(5) = 4.
        dati2(2) = X Mod 10
        dati2(3) = (X Mod 100) \ 10
        dati2(4) = (X Mod 1000) \ 100
        dati2(5) = X \ 1000

        Return 1
    End Function
End Class
