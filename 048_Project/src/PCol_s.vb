''' <summary>
''' Converts each record of this kind from the old layout in file 1 to the new layout in file 2.
''' col_s_180 sets both record sizes, then for each record fills the reused arrays through col_s_ref
''' and writes them through col_s_170 in the same field order. The last Short packs opt(3) and three
''' dati3 entries as decimal digits. After unpacking, the reader copies dati3(0) into dati3(3), so
''' the written record carries that copy.
''' </summary>
Public Class PCol_s
    Const EPS As Single = 0.001

    Const EPP As Single = 0.0001


    Const Dn As Integer = 8
    Const Rn As Integer = 16

    Const MAX_RESF As Integer = 12
    Const MAX_PIC As Integer = 2
    Const MAX_SHAPE As Integer = 14

    Const DATA_BYTE_OLD As Integer = 257
    Const DATA_BYTE As Integer = 287

    Dim DATA_TO_SNUM() As Integer = _
        New Integer() {0 _
              , 1 _
              , 2 _
              , 3 _
              , 4 _
              , 5 _
              , 6 _
              , 7 _
              , 8 _
              , 9 _
              , 10 _
              , 11 _
              , 13 _
              , 14 _
              , 15 _
              }

    Function col_s_180() As Integer
        Dim datf1(Dn) As Single
        Dim datf2(2, 4) As Single
        Dim datf3(7) As Single
        Dim dati1(2) As Integer
        Dim dati2(2) As Integer
        Dim dati3(11) As Integer
        Dim opt(4) As Integer
        Dim m As Integer
        Dim resf(Rn) As Single
        Dim title As String
        ' Record starts are computed from these sizes, so record 2 sits at byte 258 in the old
        ' file and at byte 288 in the new one.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For m = 1 To counter
            col_s_ref(datf1, datf2, datf3, _
                           dati1, dati2, dati3, opt, resf, title, m)
            col_s_170(datf1, datf2, datf3, _
                           dati1, dati2, dati3, opt, resf, title, m)
        Next
        col_s_180 = 1
    End Function

    Function col_s_170(ByVal datf1() As Single, _
                   ByVal datf2(,) As Single, _
                   ByVal datf3() As Single, _
                   ByVal dati1() As Integer, _
                   ByVal dati2() As Integer, _
                   ByVal dati3() As Integer, _
                   ByVal opt() As Integer, _
                   ByVal resf() As Single, _
                   ByVal title As String, _
             ByVal n As Integer, _
           Optional ByVal flag As Integer = 0) _
  As Integer

        Dim i As Integer, j As Integer

        Dim dat_s As Short

        title_fil(title, 0, (n - 1) * datsize + 1)

        '断面

        For i = 0 To 7
            FilePut(2, datf1(i))
        Next

        '材料
        For i = 0 To 2
            For j = 0 To 4
                FilePut(2, datf2(i, j))

            Next
        Next

        '地震
        For i = 0 To 7
            FilePut(2, datf3(i))
        Next

        '解析結果
        For i = 0 To Rn
            FilePut(2, resf(i))
        Next


        '継手

        FilePut(2, datf1(Dn))


        ' The datf1(Dn) written just above is datf1(8), the element col_s_ref reads after the
        ' results. The connection data that follows is written as Shorts, so its values must fit
        ' in -32768 to 32767.
        For i = 0 To 2
            dat_s = dati1(i)
            FilePut(2, dat_s)

        Next i


        For i = 0 To 2
            dat_s = dati2(i)
            FilePut(2, dat_s)
        Next i

        For i = 0 To 6
            dat_s = dati3(i)
            FilePut(2, dat_s)
        Next i

        For i = 7 To 8
            dat_s = dati3(i)
            FilePut(2, dat_s)
        Next i

        For i = 0 To 2
            dat_s = opt(i)
            FilePut(2, dat_s)
        Next i
        dat_s = opt(4)
        FilePut(2, dat_s)

        ' Four digits share one Short: opt(3) as units, dati3(9) as tens, dati3(10) as hundreds
        ' and dati3(11) as thousands, so 1, 2, 0 and 3 give 3021. The three lower values must be 0
        ' to 9 to unpack correctly, and the total must stay within 32767.
        dat_s = opt(3) + 10 * dati3(9) + 100 * dati3(10) + 1000 * dati3(11)
        FilePut(2, dat_s)

        col_s_170 = 1

    End Function

    Private Function col_s_ref(ByRef datf1() As Single, _
                     ByRef datf2(,) As Single, _
                     ByRef datf3() As Single, _
                     ByRef dati1() As Integer, _
                     ByRef dati2() As Integer, _
                     ByRef dati3() As Integer, _
                     ByRef opt() As Integer, _
                     ByRef resf() As Single, _
                     ByRef title As String, _
                     ByVal n As Integer) As Integer


        Dim i As Integer, j As Integer, dat_s As Short

        ' Reading starts at record n of the old layout, and the FileGet calls below continue in
        ' sequence from the current file position.
        title_fil(title, 1, (n - 1) * datsize_old + 1)


        '断面
        For i = 0 To 7
            FileGet(1, datf1(i))

        Next

        '材料
        For i = 0 To 2
            For j = 0 To 4

                FileGet(1, datf2(i, j))

            Next j
        Next i

        '地震
        For i = 0 To 7
            FileGet(1, datf3(i))
        Next

        '解析結果
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next

        '断面2
        FileGet(1, datf1(8))

        '接続条件
        For i = 0 To 2
            FileGet(1, dat_s)
            dati1(i) = dat_s
        Next

        For i = 0 To 2
            FileGet(1, dat_s)
            dati2(i) = dat_s
        Next

        For i = 0 To 6
            FileGet(1, dat_s)
            dati3(i) = dat_s
        Next
        For i = 7 To 8
            FileGet(1, dat_s)
            dati3(i) = dat_s
        Next

        For i = 0 To 2
            FileGet(1, dat_s)
            opt(i) = dat_s
        Next

        FileGet(1, dat_s)
        opt(4) = dat_s

        ' Unpacks 3021 as 3021 Mod 10 = 1, (3021 Mod 100) \ 10 = 2, (3021 \ 100) Mod 10 = 0 and
        ' 3021 \ 1000 = 3.
        FileGet(1, dat_s)
        opt(3) = dat_s Mod 10
        dati3(9) = (dat_s Mod 100) \ 10
        dati3(10) = (dat_s \ 100) Mod 10
        dati3(11) = dat_s \ 1000

        ' This runs after all the reads, so the value read for dati3(3) is replaced, and col_s_170
        ' writes dati3(0) in its place.
        dati3(3) = dati3(0)

        col_s_ref = 1

    End Function
End Class
