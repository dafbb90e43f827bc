''' <summary>
''' Converts each record of an old-format data file into a new record layout, one record at a time.
''' setu_180 sets the shared record sizes datsize and datsize_old. Then, for every record number
''' from 1 to counter, it calls setu_ref to read the old record through file number 1 and setu_170
''' to write it through file number 2. Both methods walk the same field order, so only the packed
''' Short fields and the 30-byte larger record size differ. The same local arrays are reused for
''' every record, and each read overwrites them.
''' </summary>
Public Class PSetu

    Const EPS As Single = 0.001F
    Const EPP As Single = 0.0001F
    Public Const Dn As Integer = 4
    Const Sn As Integer = 20
    Const Rn As Integer = 26
    Const DnOld As Integer = 3
    Const SnOld As Integer = 18
    Const MAX_RESF As Integer = 16
    Const DATA_BYTE_OLD As Integer = 291
    Const DATA_BYTE As Integer = 321
    Const KEISU_HEAD As Integer = 4028

    Const MAX_SHAPE As Integer = 4

    Dim DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 15}

    Public Function setu_180() As Integer
        '------------------------------------------------------------------------
        ' ｾｯﾄｳｧﾌﾞでつかう変数宣言
        '------------------------------------------------------------------------
        Dim datf1(Dn) As Single
        Dim datf2(1, 7) As Single
        Dim dati(Sn) As Integer
        Dim i As Integer
        Dim keisu(7) As Single
        Dim opt(8) As Integer
        Dim resf(Rn) As Single
        Dim title As String

        '-----------------------------------------
        '   1800ファイルサイズのセット
        '-----------------------------------------
        datsize = DATA_BYTE
        ' Both sizes must be set before the loop, because setu_ref and setu_170 compute each
        ' record's start from them. Another class's conversion routine overwrites the same shared
        ' values.
        datsize_old = DATA_BYTE_OLD

        '------------------------------------------------------------------------
        '   ｾｯﾄｳｧﾌﾞのデータに1800を書く
        '------------------------------------------------------------------------
        For i = 1 To counter
            ' When counter is zero or negative, no record is converted and the result is still 1.
            setu_ref(datf1, datf2, dati, opt, keisu, resf, title, i)
            setu_170(datf1, datf2, dati, opt, keisu, resf, title, i)
        Next

        Return 1
    End Function



    Public Function setu_170(ByVal datf1() As Single,
                              ByVal datf2(,) As Single,
                              ByVal dati() As Integer,
                              ByVal opt() As Integer,
                              ByVal keisu() As Single,
                              ByVal resf() As Single,
                              ByVal title As String,
                              ByVal n As Integer,
                              Optional ByVal flag As Integer = 0) As Integer


        ' Record n starts at byte (n - 1) * datsize + 1, so record 3 starts at 2 * 321 + 1 = 643.
        ' The FilePut calls below give no position, so each one continues from the current file
        ' position.
        title_fil(title, 0, (n - 1) * datsize + 1)
        Dim j As Integer

        For j = 0 To Dn - 1
            FilePut(2, datf1(j))
        Next j

        For i As Integer = 0 To 1
            For j = 0 To 7
                FilePut(2, datf2(i, j))
            Next j
        Next i

        For j = 0 To Rn
            FilePut(2, resf(j))
        Next j

        For j = 0 To 7
            FilePut(2, keisu(j))
        Next j

        ' datf1(4) sits after keisu in the record, not beside datf1(0) to datf1(3), so it must be
        ' written at this point to keep the layout.
        FilePut(2, datf1(4))

        Dim s As Short
        For j = 0 To Sn - 2
            ' Assigning an Integer to a Short narrows it, and a value outside -32768 to 32767
            ' raises an overflow error.
            s = dati(j)
            FilePut(2, s)
        Next j

        ' Packs four options into one Short as decimal digits, storing opt(6) plus one, which
        ' setu_ref undoes. For example, opt(0)=2, opt(6)=1, opt(7)=3 and opt(8)=1 give 2 + 20 +
        ' 300 + 1000 = 1322, which setu_ref unpacks to the same values.
        s = opt(0) + 10 * (opt(6) + 1) + 100 * opt(7) + 1000 * opt(8)
        FilePut(2, s)
        s = opt(2)
        FilePut(2, s)
        s = opt(4)
        FilePut(2, s)
        ' opt(5) is the ones digit, dati(19) the tens digit and dati(20) the hundreds digit, so 5,
        ' 4 and 3 give 345.
        s = opt(5) + 10 * dati(19) + 100 * dati(20)
        FilePut(2, s)

        Return 1
    End Function

    Private Function setu_ref(ByRef datf1() As Single,
                              ByRef datf2(,) As Single,
                              ByRef dati() As Integer,
                              ByRef opt() As Integer,
                              ByRef keisu() As Single,
                              ByRef resf() As Single,
                              ByRef title As String,
                              ByVal n As Integer) As Integer

        ' Old records are datsize_old bytes long, so record n starts at (n - 1) * 291 + 1.
        title_fil(title, 1, (n - 1) * datsize_old + 1)
        Dim j As Integer

        For j = 0 To Dn - 1
            FileGet(1, datf1(j))
        Next j

        For i As Integer = 0 To 1
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next j
        Next i

        For j = 0 To Rn
            FileGet(1, resf(j))
        Next j

        For j = 0 To 7
            FileGet(1, keisu(j))
        Next j

        FileGet(1, datf1(4))

        Dim s As Short
        For j = 0 To Sn - 2
            FileGet(1, s)
            dati(j) = s
        Next j


        ' A value below 10 is taken unpacked: both opt(0) and opt(6) receive it, and opt(7) and
        ' opt(8) stay 0. For example, 3 gives opt(0)=3 and opt(6)=3, which setu_170 repacks as 3 +
        ' 40 = 43.
        FileGet(1, s)

        opt(7) = 0
        opt(8) = 0

        If (s < 10) Then
            opt(0) = s
            opt(6) = s
        Else

            ' A thousands digit sets opt(8) and is then stripped, so the remaining three digits
            ' decode the same way. For example, 1322 becomes 322, giving opt(7)=3, opt(6)=2-1=1
            ' and opt(0)=2.
            If (s >= 1000) Then
                opt(8) = 1
                s = s Mod 1000
            End If

            opt(7) = CInt(s \ 100)
            opt(6) = CInt(s Mod 100) \ 10 - 1
            opt(0) = s Mod 10

        End If


        FileGet(1, s)
        opt(2) = s
        FileGet(1, s)
        opt(4) = s
        ' Reverses setu_170's last packing: 345 gives opt(5)=5, dati(19)=4 and dati(20)=3.
        FileGet(1, s)

        opt(5) = s Mod 10
        dati(19) = (CInt(s) Mod 100) \ 10
        dati(20) = CInt(s) \ 100

        Return 1
    End Function
End Class
