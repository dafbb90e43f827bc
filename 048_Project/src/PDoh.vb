''' <summary>
''' Converts each record, up to the global counter, from the old file layout (number 1) to the new
''' one (number 2), with doh_ref reading it and doh_170 writing it. The two helpers move the same
''' blocks of singles and shorts in the same order, except that dati(5) is replaced by dati(2) on
''' reading. The last short on disk packs opt(3), dati(6) and dati(7) into one decimal number, which
''' doh_ref splits and doh_170 rebuilds.
''' </summary>
Public Class PDoh

    ' 許容誤差
    Const EPS As Single = 0.001
    Const EPP As Single = 0.0001
    Const Dn As Integer = 4
    Const Rn As Integer = 24
    Const MAX_RESF As Integer = 10
    Const DATA_BYTE_OLD As Integer = 195
    Const DATA_BYTE As Integer = 225
    Const MAX_SHAPE = 8

    Dim DATA_TO_SNUM() As Integer = _
   {0, 1, 2, _
    4, 5, 6, _
   13, 14, 15}

    Function doh_180() As Integer
        Dim resf1(4), resf2(MAX_SHAPE - 1), resf(Rn) As Single
        Dim i As Integer
        Dim title As String
        Dim dati(7), opt(4), j As Integer

        ' グローバル変数に代入
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            doh_ref(resf1, resf2, dati, opt, resf, title, i)
            doh_170(resf1, resf2, dati, opt, resf, title, i)
        Next i

        Return 1

    End Function

    Function doh_170(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, _
            ByVal opt() As Integer, ByVal resf() As Single, ByVal title As String, _
            ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer

        Dim i, j As Integer
        Dim wi As Short


        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 0, (n - 1) * datsize + 1)


        For j = 0 To Dn
            FilePut(2, datf1(j))
        Next j
        For j = 0 To 7
            FilePut(2, datf2(j))
        Next j
        For j = 0 To Rn
            FilePut(2, resf(j))
        Next j
        For j = 0 To 5
            wi = dati(j)
            FilePut(2, wi)
        Next j

        For j = 0 To 2
            wi = opt(j)
            FilePut(2, wi)
        Next j

        ' opt(4) is stored ahead of the packed short that holds opt(3), so the order on disk is
        ' opt(0..2), opt(4), then the packed value.
        wi = opt(4) ' 適・不適の判定(スラブ幅)
        FilePut(2, wi)

        ' Joins the parts as units, tens and hundreds. For example, opt(3) = 7, dati(6) = 4 and
        ' dati(7) = 3 give 347. The lower two must stay below 10 or they read back as different
        ' parts.
        wi = opt(3) + dati(6) * 10 + dati(7) * 100
        FilePut(2, wi)

        Return 1

    End Function

    Private Function doh_ref(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati() As Integer, _
    ByRef opt() As Integer, ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer

        Dim i, j As Integer
        Dim wi As Short

        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 1, (n - 1) * datsize_old + 1)

        For j = 0 To Dn
            FileGet(1, datf1(j))
        Next j
        For j = 0 To 7
            FileGet(1, datf2(j))
        Next j
        For j = 0 To Rn
            FileGet(1, resf(j))
        Next j
        For j = 0 To 5
            FileGet(1, wi)
            dati(j) = wi
        Next j
        For j = 0 To 2
            FileGet(1, wi)
            opt(j) = wi
        Next j
        FileGet(1, wi)
        opt(4) = wi

        ' 適・不適の判定
        FileGet(1, wi)
        ' Splitting uses Mod and integer division, so the hundreds part is not limited to one
        ' digit: 1205 gives opt(3) = 5, dati(6) = 0 and dati(7) = 12.
        opt(3) = wi Mod 10
        dati(6) = (wi Mod 100) \ 10
        dati(7) = wi \ 100


        ' The value read into dati(5) is discarded, so doh_170 writes dati(2) in that slot.
        dati(5) = dati(2)


        Return 1

    End Function

End Class
