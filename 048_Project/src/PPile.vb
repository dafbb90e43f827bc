''' <summary>
''' Converts each record, up to the global counter, from the old file layout (number 1) to the new
''' one (number 2): pile_ref reads it, pile_180 multiplies datf(0), datf(6) and datf(13) by 10, and
''' pile_170 writes it. Fields are not stored in array order, so both helpers keep one sequence:
''' datf(0..11), resf(0..17), datf(13), datf(12), dati(0..5), kei_mat(0..10), then dati(6..9).
''' </summary>
Public Class PPile
    Const Dn As Integer = 6
    Const Sn As Integer = 3
    Const Rn As Integer = 9
    Const Dnmax As Integer = 13
    Const Snmax As Integer = 9
    Const Rnmax As Integer = 18

    'Sn,Rn は 旧ベースの最高值　Namax などは新計算法の設定値

    Const MAX_RESF As Integer = 15
    Const DATA_BYTE_OLD As Integer = 191
    Const DATA_BYTE As Integer = 221

    Const UNT1 As Single = 10 ^ (-3)
    Const UNT2 As Single = 10 ^ (-5)

    Function pile_180() As Integer
        Dim datf(Dnmax) As Single
        Dim dati(Snmax), i As Integer
        Dim resf(Rnmax) As Single
        Dim kei_mat() As Integer, title As String

        ' Snmax + 1 = 10 as the upper bound gives the 11 slots that both helpers move.
        ReDim kei_mat(Snmax + 1)

        ' グローバル変数に代入
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            pile_ref(datf, dati, resf, title, kei_mat, i)
            ' For example, 1.25 is written as 12.5.
            datf(0) = 10 * datf(0)
            datf(6) = 10 * datf(6)
            datf(13) = 10 * datf(13)
            ' 1.7-バージョンのファイルへ書き込み
            pile_170(datf, dati, resf, title, kei_mat, i)
        Next i

        Return 1

    End Function

    Function pile_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
            ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer, _
            Optional ByVal flag As Integer = 0) As Integer

        Dim i, j As Integer
        Dim wi As Short

        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 0, (n - 1) * datsize + 1)

        For i = 0 To 11

            FilePut(2, datf(i))
        Next i
        For i = 0 To 17
            FilePut(2, resf(i))
        Next i
        ' datf(13) goes before datf(12), the same order pile_ref reads them in.
        FilePut(2, datf(13))
        FilePut(2, datf(12))

        For i = 0 To 5
            wi = dati(i)
            FilePut(2, wi)
        Next i

        For i = 0 To 10
            wi = kei_mat(i)
            FilePut(2, wi)
        Next i

        ' The last four dati slots come after the kei_mat block rather than next to dati(5).
        For i = 6 To 9
            wi = dati(i)
            FilePut(2, wi)
        Next i

        Return 1

    End Function

    Private Function pile_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, _
            ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer

        Dim i, j As Integer
        Dim wi As Short

        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 1, (n - 1) * datsize_old + 1)

        For i = 0 To 11

            FileGet(1, datf(i))
        Next i
        For i = 0 To 17
            FileGet(1, resf(i))
        Next i

        FileGet(1, datf(Dnmax)) 'ground_cm2
        FileGet(1, datf(12)) 'tf_spring
        For i = 0 To 5
            FileGet(1, wi)
            dati(i) = wi
        Next i

        For i = 0 To 10
            FileGet(1, wi)
            kei_mat(i) = wi
        Next i

        For i = 6 To 9
            FileGet(1, wi)
            dati(i) = wi
        Next i

        Return 1

    End Function

End Class
