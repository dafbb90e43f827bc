''' <summary>
''' Converts each record, up to the global counter, from the old file layout (number 1) to the new
''' one (number 2): kai_ref reads it, kai_180 multiplies the first eight singles of the leading
''' block by 10, and kai_170 writes it. Both helpers move the same fields in the same order. That
''' order is 16 singles, a 5-by-8 block of singles, 24 bar_pla shorts, opt1 with three of its values
''' packed into one short, 11 kei_mat shorts, and finally dati(2) ahead of dati(0) and dati(1).
''' </summary>
Public Class PKai
    Const Dn As Integer = 15
    Const MAX_RESF As Integer = 25
    Const KeiErr As Integer = 9
    Const PitchErr As Integer = 11
    Const DATA_BYTE_OLD As Integer = 327
    Const DATA_BYTE As Integer = 357


    Dim refr(4, 7) As Integer

    Function kai_180() As Integer
        Dim resf(Dn) As Single, i, j As Integer, title As String
        Dim resf2(4, 7) As Single
        Dim bar_pla(), dati(2), opt1(4), opt2(23), kei_mat(10) As Integer
        ReDim bar_pla(23)

        ' グローバル変数に代入
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            kai_ref(resf, dati, bar_pla, opt1, opt2, resf2, title, kei_mat, i)
            For j = 0 To 7
                ' The caller's resf is the 16-slot block the helpers call datf; for example, 1.5
                ' in slot 3 is written as 15.
                resf(j) = 10 * resf(j)
            Next
            kai_170(resf, dati, bar_pla, opt1, opt2, resf2, title, kei_mat, i)
        Next i

        Return 1

    End Function

    Function kai_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal bar_pla() As Integer, _
            ByVal opt1() As Integer, ByVal opt2() As Integer, ByVal resf(,) As Single, _
            ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer, _
            Optional ByVal flag As Integer = 0) As Integer

        Dim i, j As Integer
        Dim wi As Short

        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 0, (n - 1) * datsize + 1)

        For i = 0 To Dn
            FilePut(2, datf(i))
        Next i
        For j = 0 To 4
            For i = 0 To 7
                FilePut(2, resf(j, i))
            Next i
        Next j
        For j = 0 To 23
            wi = bar_pla(j)
            FilePut(2, wi)
        Next j

        For j = 0 To 1
            wi = opt1(j)
            FilePut(2, wi)
        Next j
        ' opt1(2), opt1(3) and opt1(4) share one short as units, tens and hundreds, so 2, 5 and 1
        ' give 152. The first two must stay below 10 to split back unchanged.
        wi = opt1(2) + opt1(3) * 10 + opt1(4) * 100
        FilePut(2, wi)

        For j = 0 To 10
            wi = kei_mat(j)
            FilePut(2, wi)
        Next j

        ' dati(2) precedes dati(0) and dati(1) on disk, the same order kai_ref reads them.
        wi = dati(2)
        FilePut(2, wi)
        For j = 0 To 1
            wi = dati(j)
            FilePut(2, wi)
        Next j

        Return 1

    End Function


    Private Function kai_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef bar_pla() As Integer, _
        ByRef opt1() As Integer, ByRef opt2() As Integer, ByRef resf(,) As Single, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer

        Dim i, j As Integer
        Dim wi As Short

        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 1, (n - 1) * datsize_old + 1)

        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i
        For j = 0 To 4
            For i = 0 To 7
                FileGet(1, resf(j, i))
            Next i
        Next j
        For j = 0 To 23
            FileGet(1, wi)
            bar_pla(j) = wi
        Next j

        For j = 0 To 1
            FileGet(1, wi)
            opt1(j) = wi
        Next j

        FileGet(1, wi)
        opt1(2) = wi Mod 10
        opt1(3) = (wi Mod 100) \ 10
        opt1(4) = wi \ 100

        For j = 0 To 10
            FileGet(1, wi)
            kei_mat(j) = wi
        Next j

        FileGet(1, wi)
        dati(2) = wi
        For j = 0 To 1
            FileGet(1, wi)
            dati(j) = wi
        Next j

        Return 1

    End Function

End Class
