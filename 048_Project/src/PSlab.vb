''' <summary>
''' Converts each record of an old-format file into a new layout. slab_180 sets the shared record
''' sizes, then for each record number from 1 to counter reads the old record with slab_ref (file
''' number 1). It multiplies datf(5) and datf(6) by 10 and writes the record with slab_170 (file
''' number 2). The field order is the same in both methods, so apart from the scaling only the
''' packed option Short changes, where slab_ref forces opt(15) to at least 1.
''' </summary>
Public Class PSlab

    Const Dn As Integer = 11
    Const Rn As Integer = 20
    Const MAX_RESF As Integer = 27
    Const DATA_BYTE_OLD As Integer = 255
    Const DATA_BYTE As Integer = 285
    Dim bound_name(14) As String
    Dim tawami As Integer
    Dim load_case As Integer


    Public Function slab_180() As Integer
        '-----------------------------------------------------------------
        ' slab_170
        '   概要 : 2ばんめの ﾌｧｲｽﾙ【スラブシェル】に書く
        '   引数 : flag => モード（書き込み/読みこみ) => OBSOLETE
        '   戻値 : 常に　1
        '   備考 :
        '
        '-----------------------------------------------------------------
        Dim resf(Rn) As Single  '結果用
        Dim kei_mat(Dn - 1) As Integer
        Dim datf(Dn) As Single
        Dim bar_pla(23) As Integer
        Dim opt(15) As Integer
        Dim i As Integer
        Dim bound As Integer
        Dim title As String


        '-----------------------------------------
        '   1800ファイルサイズのセット
        '-----------------------------------------
        datsize = DATA_BYTE
        ' Both sizes must be set before the loop, because both methods derive each record's start
        ' from these shared values.
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            slab_ref(datf, resf, bar_pla, opt, title, kei_mat, bound, i)

            ' These two values are stored ten times larger in the new file, so 2.5 becomes 25.
            ' Scaling happens between the read and the write, so slab_ref and slab_170 pass these
            ' fields through as they are.
            datf(5) = 10 * datf(5)
            datf(6) = 10 * datf(6)

            slab_170(datf, resf, bar_pla, opt, title, kei_mat, bound, i)

        Next

        Return 1

    End Function

    Private Function slab_170(ByVal datf() As Single,
                              ByVal resf() As Single,
                              ByVal bar_pla() As Integer,
                              ByVal opt() As Integer,
                              ByVal title As String,
                              ByVal kei_mat() As Integer,
                              ByVal bound As Integer,
                              ByVal n As Integer,
                              Optional ByVal flag As Integer = 0) As Integer

        ' Record n starts at byte (n - 1) * 285 + 1, while slab_ref uses (n - 1) * 255 + 1.
        title_fil(title, 0, (n - 1) * datsize + 1)
        Dim j As Integer

        For j = 0 To Dn
            FilePut(2, datf(j))
        Next j

        For j = 0 To Rn
            FilePut(2, resf(j))
        Next j

        Dim s As Short
        For j = 0 To 23
            s = bar_pla(j)
            FilePut(2, s)
        Next j

        For j = 0 To 13
            s = opt(j)
            FilePut(2, s)
        Next j
        ' Packs opt(14) as the ones digit and opt(15) as the tens digit, so 2 and 3 give 32.
        ' slab_ref splits this back.
        s = opt(15) * 10 + opt(14)

        FilePut(2, s)

        ' kei_mat holds indexes 0 to 10, so 11 Shorts are written.
        For j = 0 To Dn - 1
            s = kei_mat(j)
            FilePut(2, s)
        Next j

        s = bound
        FilePut(2, s)
        Return 1

    End Function

    Private Function slab_ref(ByRef datf() As Single,
                              ByRef resf() As Single,
                              ByRef bar_pla() As Integer,
                              ByRef opt() As Integer,
                              ByRef title As String,
                              ByRef kei_mat() As Integer,
                              ByRef bound As Integer,
                              ByVal n As Integer) As Integer

        title_fil(title, 1, (n - 1) * datsize_old + 1)
        Dim j As Integer

        For j = 0 To Dn
            FileGet(1, datf(j))
        Next j

        For j = 0 To Rn
            FileGet(1, resf(j))
        Next j

        Dim s As Short
        For j = 0 To 23
            FileGet(1, s)
            bar_pla(j) = s
        Next j

        For j = 0 To 13
            FileGet(1, s)
            opt(j) = s
        Next j
        FileGet(1, s)

        ' A tens digit of 0 is raised to 1, so an old value of 7 gives opt(14)=7 and opt(15)=1 and
        ' is written back as 17.
        opt(14) = s Mod 10
        opt(15) = s \ 10

        If (opt(15) < 1) Then
            opt(15) = 1
        End If

        For j = 0 To Dn - 1
            FileGet(1, s)
            kei_mat(j) = s
        Next j

        FileGet(1, s)
        bound = s

        Return 1
    End Function

End Class
