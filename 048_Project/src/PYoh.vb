''' <summary>
''' Converts each record of an old-format file into a new layout. yoh_180 sets the shared record
''' sizes, then for each record number from 1 to counter reads the old record through yoh_ref (file
''' number 1). It multiplies datf(4) to datf(13), datf(15) and datf(22) by 10 and writes the record
''' through yoh_170 (file number 2). Both methods walk the same interleaved order, in which datf(28)
''' to datf(30) sit after res1 rather than beside datf(0) to datf(27). Three Singles in the middle
''' of each record are read and dropped, then written back as zeros.
''' </summary>
Public Class PYoh

    Const Dn As Integer = 30
    Const DnOld As Integer = 27
    Const Rn As Integer = 37
    Const MAX_RESF As Integer = 30
    Const KeiErr As Integer = 9
    Const PitchErr As Integer = 11
    Const DATA_BYTE_OLD As Integer = 711
    Const DATA_BYTE As Integer = 741

    Public Function yoh_180() As Integer
        '------------------------------------------------------------------------
        '  概要 : 1ばんめの【開口】ファイルを読む＋
        '         2ばんめの【スラブシェル】ファイルに書く
        '
        '  引数 :
        '         配列名 -> DATD, DAT3, X01F, GVW3,YO_MAT
        '         flag -> OBSOLETE
        '
        '  戻値 : 常に 1
        '-----------------------------------------------------------------------
        Dim datf(Dn) As Single
        Dim opt(18) As Integer
        Dim i, j As Integer
        Dim kv_mat(PitchErr - 1) As Integer
        Dim resf1(Rn) As Single
        Dim res4(5, 3) As Single
        Dim res2(5, 3) As Single '(0)  正面 X 短辺  (1)  正面 X 長辺 
        Dim res3(Rn) As Single '(0)  裏面 Y 短辺  (1)  裏面 Y 長辺
        Dim bar_pla(PitchErr) As Integer
        Dim title As String

        '-----------------------------------------
        '   1800ファイルサイズのセット
        '-----------------------------------------
        datsize = DATA_BYTE
        ' Both sizes must be set before the loop, since both methods compute each record's start
        ' from these shared values.
        datsize_old = DATA_BYTE_OLD

        ' res2 and res4 are 6 by 4 arrays, matching the nested loops in both methods that move 24
        ' Singles each.
        For i = 1 To counter
            yoh_ref(datf, bar_pla, opt, resf1, res2, res3, res4, title, kv_mat, i)

            ' These values are stored ten times larger in the new file, so 0.8 becomes 8.
            For j = 4 To 13
                datf(j) = 10 * datf(j)
            Next j
            datf(15) = 10 * datf(15)
            datf(22) = 10 * datf(22)

            yoh_170(datf, bar_pla, opt, resf1, res2, res3, res4, title, kv_mat, i)
        Next

        Return 1
    End Function

    Public Function yoh_170(ByVal datf() As Single,
                            ByVal bar_pla() As Integer,
                            ByVal opt() As Integer,
                            ByVal res1() As Single,
                            ByVal res2(,) As Single,
                            ByVal res3() As Single,
                            ByVal res4(,) As Single,
                            ByVal title As String,
                            ByVal kei_mat() As Integer,
                            ByVal n As Integer,
                            Optional ByVal flag As Integer = 0) As Integer

        Dim j, k As Integer
        Dim s As Single
        Dim t As Short

        ' Record n starts at byte (n - 1) * 741 + 1.
        title_fil(title, 0, (n - 1) * datsize + 1)

        ' Only datf(0) to datf(27) are written here; the other three follow res1.
        For j = 0 To DnOld
            FilePut(2, datf(j))
        Next j

        For j = 0 To Rn
            FilePut(2, res1(j))
        Next j

        FilePut(2, datf(28))
        'スラブへの開口部情報を書く
        FilePut(2, datf(29))
        FilePut(2, datf(30))

        For j = 0 To 5
            For k = 0 To 3
                FilePut(2, res2(j, k))
            Next k
        Next j

        For j = 0 To Rn
            FilePut(2, res3(j))
        Next j

        '(168-187)

        s = 0.0F
        ' Zeros replace the three Singles that yoh_ref reads into s, so any old values there are
        ' not carried over.
        FilePut(2, s)
        FilePut(2, s)
        FilePut(2, s)

        For j = 0 To 5
            For k = 0 To 3
                FilePut(2, res4(j, k))
            Next k
        Next j

        ' PitchErr is 11, so bar_pla(0) to bar_pla(11) give 12 Shorts.
        For j = 0 To PitchErr
            t = bar_pla(j)
            FilePut(2, t)
        Next j

        For j = 0 To 10
            t = kei_mat(j)
            FilePut(2, t)
        Next j

        ' Only opt(12) to opt(16) are stored one per Short; opt(17) and opt(18) share the next
        ' Short.
        For j = 12 To 16
            t = opt(j)
            FilePut(2, t)
        Next j

        ' opt(17) is the ones digit and opt(18) the tens digit, so 5 and 3 give 35.
        t = opt(18) * 10 + opt(17)

        FilePut(2, t)

        Return 1

    End Function

    Private Function yoh_ref(ByRef datf() As Single,
                             ByRef bar_pla() As Integer,
                             ByRef opt() As Integer,
                             ByRef res1() As Single,
                             ByRef res2(,) As Single,
                             ByRef res3() As Single,
                             ByRef res4(,) As Single,
                             ByRef title As String,
                             ByRef kei_mat() As Integer,
                             ByRef n As Integer) As Integer

        Dim j, k As Integer
        Dim t As Short
        Dim s As Single

        ' Old record n starts at byte (n - 1) * 711 + 1.
        title_fil(title, 1, (n - 1) * datsize_old + 1)

        For j = 0 To DnOld
            FileGet(1, datf(j))
        Next j

        For j = 0 To Rn
            FileGet(1, res1(j))
        Next j

        FileGet(1, datf(28))
        'スラブへの開口部情報を読む
        FileGet(1, datf(29))
        FileGet(1, datf(30))

        For j = 0 To 5
            For k = 0 To 3
                FileGet(1, res2(j, k))
            Next k
        Next j

        For j = 0 To Rn
            FileGet(1, res3(j))
        Next j

        '(168-187)
        FileGet(1, s)
        ' Together with the read just above, these reads only step past three Singles. Each read
        ' overwrites s, and the values are discarded.
        FileGet(1, s)
        FileGet(1, s)

        For j = 0 To 5
            For k = 0 To 3
                FileGet(1, res4(j, k))
            Next k
        Next j

        For j = 0 To PitchErr
            FileGet(1, t)
            bar_pla(j) = t
        Next j

        For j = 0 To 10
            FileGet(1, t)
            kei_mat(j) = t
        Next j


        For j = 12 To 16
            FileGet(1, t)
            opt(j) = t
        Next j

        FileGet(1, t)
        ' Splits the Short back into its digits, so 35 gives opt(17)=5 and opt(18)=3.
        opt(17) = t Mod 10
        opt(18) = t \ 10

        Return 1
    End Function
End Class
