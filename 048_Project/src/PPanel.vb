''' <summary>
''' Converts each record, up to the global counter, from the old file layout (number 1) to the new
''' one (number 2). panel_ref reads 30 singles, 22 singles, 20 shorts and 11 kei_mat shorts,
''' panel_180 multiplies the first twelve of the 30 by 10, and panel_170 writes everything in the
''' same order. The caller's resf and datf reach the helpers under each other's names, so the
''' 30-slot block is datf inside both helpers.
''' </summary>
Public Class PPanel
    Const Dnmax As Integer = 29
    Const Snmax As Integer = 19
    Const Rnmax As Integer = 21
    Const MAX_RESF As Integer = 4
    Const DATA_BYTE_OLD As Integer = 291
    Const DATA_BYTE As Integer = 321
    Const MAX_TYPE As Integer = 9
    Const BEAM_L As Integer = 0
    Const BEAM_R As Integer = 1
    Const COL_B As Integer = 2
    Const COL_T As Integer = 3
    Dim type_ind(MAX_TYPE - 1, 3) As Integer

    Function panel_180() As Integer
        Dim i, j, type_num As Integer
        Dim resf(Dnmax), datf(Rnmax) As Single
        Dim dati(Snmax), kei_mat(10) As Integer
        Dim title As String

        ' グローバル変数に代入
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            panel_ref(resf, dati, datf, title, kei_mat, i)
            For j = 0 To 11
                ' Only slots 0..11 change scale, so 3.2 is written as 32, and the remaining slots
                ' pass through unchanged.
                resf(j) = 10 * resf(j)
            Next j
            panel_170(resf, dati, datf, title, kei_mat, i)
        Next i

        Return 1

    End Function

    Function panel_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
        ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer

        Dim i As Integer
        Dim wi As Short

        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 0, (n - 1) * datsize + 1)


        ' These writes carry no record number, so they continue from the file's current position;
        ' record 2 starts at byte 322 in the new file and at byte 292 in the old one.
        For i = 0 To Dnmax
            FilePut(2, datf(i))
        Next i

        For i = 0 To Rnmax
            FilePut(2, resf(i))
        Next i

        For i = 0 To Snmax
            ' Each integer is stored as a two-byte Short, so it must fit in -32768..32767.
            wi = dati(i)
            FilePut(2, wi)
        Next i
        For i = 0 To 10
            wi = kei_mat(i)
            FilePut(2, wi)
        Next i

        Return 1

    End Function

    Private Function panel_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, _
        ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer

        Dim i As Integer
        Dim wi As Short

        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 1, (n - 1) * datsize_old + 1)

        '本数、鉄筋径、間隔、列数、段数
        For i = 0 To Dnmax
            FileGet(1, datf(i))
        Next i
        '主筋
        For i = 0 To Rnmax
            FileGet(1, resf(i))
        Next i
        'フープ
        For i = 0 To Snmax
            FileGet(1, wi)
            dati(i) = wi
        Next i
        For i = 0 To 10
            FileGet(1, wi)
            kei_mat(i) = wi
        Next i

        Return 1

    End Function


End Class
