''' <summary>
''' Converts each record of an old-format file into a new record layout. sig_180 sets the shared
''' record sizes, then for each record number from 1 to counter reads the old record through sig_ref
''' (file number 1) and writes it through sig_170 (file number 2). The fields keep their order, and
''' only the last Short changes. sig_ref splits it into two digits and caps the tens digit at 1, and
''' sig_170 joins the digits again.
''' </summary>
Public Class PSig

    Const EPS As Single = 0.001F
    Const EPP As Single = 0.0001F
    Const Dn As Integer = 8
    Const Sn As Integer = 9
    Const Rn As Integer = 5
    Const SnOld As Integer = 8
    Const MAX_RESF As Integer = 4
    Const DATA_BYTE_OLD As Integer = 107
    Const DATA_BYTE As Integer = 137
    Const KEISU_HEAD As Integer = 4020

    Const MAX_SHAPE As Integer = 4

    Dim DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 15}

    Public Function sig_180() As Integer
        '------------------------------------------------------------------------
        ' シグ版でつかう変数宣言
        '------------------------------------------------------------------------
        Dim datf(Dn) As Single
        Dim resf(Rn) As Single
        Dim keisu(1) As Single
        Dim dati(Sn) As Integer   ' 1800のﾊﾟﾗﾒｰﾀ用配列
        Dim i As Integer
        Dim title As String

        '-----------------------------------------
        '   1800ファイルサイズのセット
        '-----------------------------------------
        datsize = DATA_BYTE
        ' Both sizes must be set before the loop, since both record offsets are derived from these
        ' shared values.
        datsize_old = DATA_BYTE_OLD

        '------------------------------------------------------------------------
        '   シグ版のデータに1800を書く
        '------------------------------------------------------------------------
        For i = 1 To counter
            ' Record n starts at (n - 1) * 107 + 1 when read and at (n - 1) * 137 + 1 when
            ' written.
            sig_ref(datf, dati, keisu, resf, title, i)
            sig_170(datf, dati, keisu, resf, title, i)
        Next

        Return 1
    End Function


    Public Function sig_170(ByVal datf() As Single,
                           ByVal dati() As Integer,
                           ByVal keisu() As Single,
                           ByVal resf() As Single,
                           ByVal title As String,
                           ByVal n As Integer,
                           Optional ByVal flag As Integer = 0) As Integer

        title_fil(title, 0, (n - 1) * datsize + 1)
        Dim j As Integer

        For j = 0 To Dn
            FilePut(2, datf(j))
        Next j

        For j = 0 To Rn
            FilePut(2, resf(j))
        Next j

        For j = 0 To 1
            FilePut(2, keisu(j))
        Next j

        ' An array passed ByVal still shares its elements with the caller, so this repack also
        ' changes sig_180's dati. It does not accumulate because sig_ref reloads dati(8) and
        ' dati(9) before each write. For example, dati(8)=7 and dati(9)=1 give 17.
        dati(8) = dati(8) + 10 * dati(9)

        Dim s As Short
        For j = 0 To Sn - 1
            s = dati(j)
            FilePut(2, s)
        Next j

        Return 1
    End Function

    Public Function sig_ref(ByRef datf() As Single,
                          ByRef dati() As Integer,
                          ByRef keisu() As Single,
                          ByRef resf() As Single,
                          ByRef title As String,
                          ByVal n As Integer) As Integer

        title_fil(title, 1, (n - 1) * datsize_old + 1)
        Dim j As Integer

        For j = 0 To Dn
            FileGet(1, datf(j))
        Next j

        For j = 0 To Rn
            FileGet(1, resf(j))
        Next j

        For j = 0 To 1
            FileGet(1, keisu(j))
        Next j

        Dim s As Short
        For j = 0 To Sn - 1
            FileGet(1, s)
            dati(j) = s
        Next j

        ' Splits the stored Short into ones and tens digits and caps the tens digit at 1. For
        ' example, 27 gives dati(8)=7 and dati(9)=2, which becomes 1, so sig_170 writes 17, not
        ' 27.
        dati(9) = dati(8) \ 10
        dati(8) = dati(8) Mod 10
        If (dati(9) > 1) Then
            dati(9) = 1
        End If

        Return 1
    End Function
End Class
