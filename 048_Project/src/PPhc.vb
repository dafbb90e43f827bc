''' <summary>
''' Converts each record, up to the global counter, from the old file layout (number 1) to the new
''' one (number 2). phc_ref reads 11 singles, 7 singles and one short, phc_180 multiplies two values
''' of the first block by 10, and phc_170 writes them back in that order.
''' </summary>
Public Class PPhc
    Const Dn As Integer = 10
    Const Rn As Integer = 6
    Const MAX_RESF As Integer = 8
    Const DATA_BYTE_OLD As Integer = 95
    Const DATA_BYTE As Integer = 125

    Function phc_180() As Integer

        Dim resf(Dn), datf(Rn) As Single
        Dim dati(1), i As Integer
        Dim title As String

        ' グローバル変数に代入
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            phc_ref(resf, dati, datf, title, i)
            ' The caller's resf is the 11-slot block the helpers call datf; slots 2 and 3 are
            ' scaled, so 0.8 becomes 8.
            resf(2) = 10 * resf(2)
            resf(3) = 10 * resf(3)
            phc_170(resf, dati, datf, title, i)
        Next i

        Return 1

    End Function


    Function phc_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
        ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer

        Dim i, j As Integer
        Dim wi As Short

        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 0, (n - 1) * datsize + 1)

        For i = 0 To Dn
            FilePut(2, datf(i))
        Next i
        For i = 0 To 6
            FilePut(2, resf(i))
        Next i
        ' Only dati(0) of the two-slot array is stored, as a two-byte Short.
        wi = dati(0)
        FilePut(2, wi)

        Return 1

    End Function

    Private Function phc_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, _
    ByRef title As String, ByVal n As Integer) As Integer

        Dim i, j As Integer
        Dim wi As Short

        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 1, (n - 1) * datsize_old + 1)

        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i
        For i = 0 To 6
            FileGet(1, resf(i))
        Next i
        FileGet(1, wi)
        dati(0) = wi

        Return 1

    End Function

End Class
