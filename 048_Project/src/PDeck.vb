''' <summary>
''' Converts each record, up to the global counter, from an old-layout file (number 1) to a
''' new-layout file (number 2). deck_ref reads one record's singles and shorts, deck_180 multiplies
''' datf(10) and datf(17) by 10, and deck_170 writes the same fields back in the same order.
''' deck_180 sets the global record sizes first because both helpers locate record n from them.
''' </summary>
Public Class PDeck

    Const Dn As Integer = 17
    Const Sn As Integer = 5
    Const Rn As Integer = 22
    Const MAX_RESF As Integer = 6
    Const MAX_DECK_NUM As Integer = 9
    Const MAX_DECK_COUNT As Integer = 9
    Const DATA_BYTE_OLD As Integer = 197
    Const DATA_BYTE As Integer = 227

    ' 鉄筋本数,径,間隔,配置段数
    Dim bar_c(5) As String

    Function deck_180() As Integer

        Dim datf(Dn), resf(Rn) As Single
        Dim dati(Sn), i As Integer
        Dim title As String

        ' グローバル変数に代入
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            deck_ref(datf, dati, resf, title, i)
            datf(10) = 10 * datf(10)
            datf(17) = 10 * datf(17)
            ' 1.7-バージョンのファイルへ書き込み
            deck_170(datf, dati, resf, title, i)
        Next i

        Return 1

    End Function

    Function deck_170(ByVal datf() As Single, ByVal dati() As Integer, _
        ByVal resf() As Single, ByVal title As String, ByVal n As Integer, _
        Optional ByVal flag As Integer = 0) As Integer

        Dim i, j As Integer
        Dim wi As Short

        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 0, (n - 1) * datsize + 1)

        For j = 0 To Dn
            FilePut(2, datf(j))
        Next j
        For j = 0 To Rn
            FilePut(2, resf(j))
        Next j
        For j = 0 To Sn
            ' Each integer is stored as a two-byte Short, so it must fit in -32768..32767.
            wi = dati(j)
            FilePut(2, wi)
        Next j

        Return 1

    End Function

    Private Function deck_ref(ByRef datf() As Single, ByRef dati() As Integer, _
        ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer

        Dim i, j As Integer
        Dim wi As Short

        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 1, (n - 1) * datsize_old + 1)
        For j = 0 To Dn
            FileGet(1, datf(j))
        Next j
        For j = 0 To Rn
            FileGet(1, resf(j))
        Next j
        For j = 0 To Sn
            FileGet(1, wi)
            dati(j) = wi
        Next j
        Return 1

    End Function

End Class
