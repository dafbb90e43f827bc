''' <summary>
''' Converts each record, up to the global counter, from the old file layout (number 1) to the new
''' one (number 2). hogo_ref reads the blocks, then unpacks the shorts dati(2) and resi(Mn) into
''' separate digits held in dati(11) to dati(14). hogo_170 packs those digits back before writing.
''' hogo_180 allocates the arrays once and reuses them for every record, and each read fills every
''' slot the following write uses.
''' </summary>
Public Class PHogo

    ' 許容誤差
    Const EPS As Single = 0.001
    Const EPP As Single = 0.0001
    Const Dn As Integer = 15
    Const Sn As Integer = 14
    Const Rn As Integer = 55
    Const Mn As Integer = 11
    Const SnOld As Integer = 10
    Const MAX_RESF As Integer = 3
    Const STR_OK As String = "○"
    Const STR_NO As String = "△"
    Const DATA_BYTE_OLD As Integer = 435
    Const DATA_BYTE As Integer = 465
    Const KEISU_HEAD As Integer = 4004

    Const MAX_SHAPE = 4

    Dim DATA_TO_SNUM() As Integer = _
   {0, 1, 2, 3, Dn}

    Function hogo_180() As Integer

        Dim resf1(Dn), resf2(1, 7), resf(Rn) As Single
        Dim i As Integer
        Dim keisu(3) As Single
        Dim resi(Mn) As Integer
        Dim title As String
        Dim dati(Sn) As Integer


        ' グローバル変数に代入
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            hogo_ref(resf1, resf2, dati, keisu, resf, resi, title, i)
            hogo_170(resf1, resf2, dati, keisu, resf, resi, title, i)
        Next i

        Return 1

    End Function

    Function hogo_170(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, _
        ByVal keisu() As Single, ByVal resf() As Single, ByVal resi() As Integer, _
        ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer

        Dim i, j As Integer
        Dim wi As Short

        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 0, (n - 1) * datsize + 1)

        For j = 0 To Dn
            FilePut(2, datf1(j))
        Next j
        For j = 0 To 1
            For i = 0 To 7
                FilePut(2, datf2(j, i))
            Next i
        Next j
        For j = 0 To Rn
            FilePut(2, resf(j))
        Next j
        For j = 0 To 3
            FilePut(2, keisu(j))
        Next j

        wi = dati(2)
        ' Packs dati(Sn) into the tens of dati(2), offset by one: dati(Sn) = 2 and dati(2) = 5
        ' store 35. The array belongs to the caller even though it is passed ByVal, so dati(2) is
        ' restored afterwards.
        dati(2) = 10 * (dati(Sn) + 1) + dati(2)

        For j = 0 To SnOld
            FilePut(2, CShort(dati(j)))
        Next j

        dati(2) = wi

        wi = Math.Abs(resi(Mn))

        ' Packs digits around the units of resi(Mn): |resi(Mn)| = 1 with dati(11..13) = 2, 3, 4
        ' gives 4321, and the sign is then reapplied, so the total must fit in a Short.
        wi = wi + 10 * dati(11) + 100 * dati(12) + 1000 * dati(13) ' for SA set

        If resi(Mn) < 0 Then wi = -1 * wi

        resi(Mn) = wi

        For j = 0 To Mn
            wi = resi(j)
            FilePut(2, wi)
        Next j


        Return 1

    End Function

    Private Function hogo_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, _
        ByRef keisu() As Single, ByRef resf() As Single, ByRef resi() As Integer, _
        ByRef title As String, ByVal n As Integer) As Integer

        Dim i, j As Integer
        Dim wi As Short

        ' 共通関数でタイトルを処理
        Call Module1.title_fil(title, 1, (n - 1) * datsize_old + 1)


        For j = 0 To Dn
            FileGet(1, datf1(j))
        Next j
        For j = 0 To 1
            For i = 0 To 7
                FileGet(1, datf2(j, i))
            Next i
        Next j
        For j = 0 To Rn
            FileGet(1, resf(j))
        Next j
        For j = 0 To 3
            FileGet(1, keisu(j))
        Next j
        For j = 0 To SnOld
            FileGet(1, wi)
            dati(j) = wi
        Next j

        For j = 0 To Mn
            FileGet(1, wi)
            resi(j) = wi
        Next j

        wi = Math.Abs(resi(Mn))

        ' Mn doubles as the dati index and SnOld as the divisor 10; a stored -4321 gives dati(11)
        ' = 2, dati(12) = 3 and dati(13) = 4.
        dati(Mn) = (wi Mod 100) \ SnOld ' for SA set

        dati(12) = (wi Mod 1000) \ 100
        dati(13) = (wi \ 1000)

        ' A stored dati(2) of 35 becomes dati(Sn) = 2 and dati(2) = 5, while a value below 10 is
        ' kept and also copied into dati(Sn).
        If dati(2) < SnOld Then
            dati(Sn) = dati(2)
        Else
            dati(Sn) = dati(2) \ SnOld - 1
            dati(2) = dati(2) Mod SnOld
        End If

        ' Only the units digit stays in resi(Mn), with the stored sign, so -4321 leaves -1.
        If resi(Mn) >= 0 Then
            resi(Mn) = wi Mod SnOld
        Else
            resi(Mn) = -(wi Mod SnOld)
        End If

        Return 1

    End Function

End Class
