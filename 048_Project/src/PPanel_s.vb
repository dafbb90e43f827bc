''' <summary>
''' Converts each record, up to the global counter, from the old file layout (number 1) to the new
''' one (number 2). panel_s_ref reads the record and panel_s_170 writes it without changing any
''' value. Both move 10, 18 and 10 singles, then three runs of six shorts, in one fixed order.
''' </summary>
Public Class PPanel_s

    Const EPS As Single = 0.001 '許容誤差
    Const EPP As Single = 0.0001
    Const Dn As Integer = 9
    Const Sn As Integer = 5
    Const Rn As Integer = 9
    Const MAX_RESF As Integer = 7
    Const DATA_BYTE_OLD As Integer = 209
    Const DATA_BYTE As Integer = 239

    Function panel_s_180() As Integer


        Dim dati(Sn), resi(Sn), opt(Sn), i As Integer
        ' The bounds Dn, 2 * Dn - 1, Rn and Sn give exactly the 10, 18, 10 and 6 slots that the
        ' helpers' literal loop limits touch, so changing a constant alone does not change the
        ' record layout.
        Dim datf1(Dn), datf2(2 * Dn - 1), resf(Rn) As Single
        Dim title As String

        ' グローバル変数に代入
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            panel_s_ref(datf1, datf2, dati, opt, resf, resi, title, i)
            panel_s_170(datf1, datf2, dati, opt, resf, resi, title, i)
        Next i

        Return 1

    End Function


    Function panel_s_170(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, _
        ByVal opt() As Integer, ByVal resf() As Single, ByVal resi() As Integer, _
        ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer

        Dim i, j As Integer
        Dim wi As Short


        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 0, (n - 1) * datsize + 1)

        ' Record n begins at byte (n - 1) * 239 + 1, so record 3 begins at byte 479. These writes
        ' carry no record number, so they continue from the file's current position.
        For i = 0 To 9
            FilePut(2, datf1(i))
        Next i
        For i = 0 To 17
            FilePut(2, datf2(i))
        Next i
        For i = 0 To 9
            FilePut(2, resf(i))
        Next i
        For i = 0 To 5
            wi = dati(i)
            FilePut(2, wi)
        Next i
        For i = 0 To 5
            wi = opt(i)
            FilePut(2, wi)
        Next i
        For i = 0 To 5
            wi = resi(i)
            FilePut(2, wi)
        Next i

        Return 1

    End Function


    Private Function panel_s_ref(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati() As Integer, _
    ByRef opt() As Integer, ByRef resf() As Single, ByRef resi() As Integer, _
    ByRef title As String, ByVal n As Integer) As Integer

        Dim i, j As Integer
        Dim wi As Short

        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 1, (n - 1) * datsize_old + 1)

        For i = 0 To 9
            FileGet(1, datf1(i))
        Next i
        For i = 0 To 17
            FileGet(1, datf2(i))
        Next i
        For i = 0 To 9
            FileGet(1, resf(i))
        Next i
        For i = 0 To 5
            FileGet(1, wi)
            dati(i) = wi
        Next i
        For i = 0 To 5
            FileGet(1, wi)
            opt(i) = wi
        Next i
        For i = 0 To 5
            FileGet(1, wi)
            resi(i) = wi
        Next i

        Return 1

    End Function
End Class
