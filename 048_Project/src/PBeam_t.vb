''' <summary>
''' Converts every beam record from the old fixed-size layout in file 1 to the new layout in file 2.
''' beam_t_180 sets both record sizes, then for each record number reads the record with beam_t_ref
''' and writes it straight back with beam_t_170, using the same reused arrays. The reader and the
''' writer walk the fields in the same order. A change to one needs the matching change in the
''' other. Both depend on module-level datsize, datsize_old, counter and title_fil, and files 1 and
''' 2 must already be open.
''' </summary>
Public Class PBeam_t
    Dim DATA_TO_SNUM() As Integer =
      New Integer() {0 _
             , 1 _
             , 2 _
             , 3 _
             , 4 _
             , 5 _
             , 8 _
             , 9 _
             , 13 _
             , 14 _
             , 15 _
             }

    Const EPS As Single = 0.001
    Const EPP As Single = 0.0001
    Const Dn As Integer = 2
    Const Rn As Integer = 31
    Const MAX_RESF As Integer = 14
    Const MAX_PIC As Integer = 3
    Const MAX_SHAPE As Integer = 10

    Const DATA_BYTE_OLD As Integer = 327
    Const DATA_BYTE As Integer = 357


    Function beam_t_180() As Integer
        Dim datf1(2) As Single
        Dim datf2(3, 4) As Single
        Dim datf3(7) As Single
        Dim dati1(3) As Integer
        Dim dati2(3) As Integer
        Dim dati3(11) As Integer
        Dim opt(4) As Integer
        Dim m As Integer
        Dim resf(Rn) As Single
        Dim title As String
        ' Both sizes must be set before the loop because every reader and writer computes its
        ' record start from them: record 3 begins at 2 * 327 + 1 = 655 in the old file and at 2 *
        ' 357 + 1 = 715 in the new one.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For m = 1 To counter
            ' The arrays are reused across records, but each read fills every element the writer
            ' outputs, so no value from the previous record carries over.
            beam_t_ref(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title, m)
            beam_t_170(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title, m)
        Next
        beam_t_180 = 1
    End Function

    Function beam_t_170(ByVal datf1() As Single, _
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

        ' This is the 1-based start of record n in the new layout. The FilePut calls below take no
        ' position, so their order alone defines the record and must match beam_t_ref.
        title_fil(title, 0, (n - 1) * datsize + 1)

        '断面

        For i = 0 To 1
            FilePut(2, datf1(i))
        Next

        '材料
        For i = 0 To 3
            For j = 0 To 4
                FilePut(2, datf2(i, j))

            Next
        Next

        '地震
        For i = 0 To 7
            FilePut(2, datf3(i))
        Next

        '解析結果
        For i = 0 To 31
            FilePut(2, resf(i))
        Next


        '端末

        FilePut(2, datf1(2))


        ' Each Integer is narrowed to a 2-byte Short, which raises an OverflowException under
        ' default overflow checking if the value lies outside -32768 to 32767.
        For i = 0 To 1
            dat_s = dati1(i)
            FilePut(2, dat_s)

        Next i


        ' A zero Short fills each slot that beam_t_ref reads and discards, so whatever the old
        ' file held there is not carried over.
        dat_s = 0
        FilePut(2, dat_s)

        For i = 0 To 1
            dat_s = dati2(i)
            FilePut(2, dat_s)
        Next i


        dat_s = 0
        FilePut(2, dat_s)

        For i = 2 To 3
            dat_s = dati1(i)
            FilePut(2, dat_s)

        Next i

        dat_s = 0
        FilePut(2, dat_s)

        For i = 2 To 3
            dat_s = dati2(i)
            FilePut(2, dat_s)

        Next i


        ' Two digits share one Short, with dati3(10) as units and dati3(11) as tens; for example 3
        ' and 2 store 23. The split in beam_t_ref only gives the same values back when dati3(10)
        ' is 0 to 9.
        dat_s = dati3(10) + 10 * dati3(11)
        FilePut(2, dat_s)

        For i = 0 To 9

            dat_s = dati3(i)
            FilePut(2, dat_s)
        Next i


        For i = 0 To 2
            dat_s = opt(i)
            FilePut(2, dat_s)
        Next i

        ' opt(4) is stored before opt(3), and beam_t_ref reads them in the same swapped order.
        dat_s = opt(4)
        FilePut(2, dat_s)

        dat_s = opt(3)
        FilePut(2, dat_s)


        Return 1

    End Function

    Private Function beam_t_ref(ByRef datf1() As Single, _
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

        title_fil(title, 1, (n - 1) * datsize_old + 1)


        '断面
        For i = 0 To 1
            FileGet(1, datf1(i))
        Next


        '材料
        For i = 0 To 3
            For j = 0 To 4

                FileGet(1, datf2(i, j))

            Next j
        Next i

        '地震
        For i = 0 To 7
            FileGet(1, datf3(i))
        Next

        '解析結果
        For i = 0 To 31
            FileGet(1, resf(i))
        Next

        '断面2
        FileGet(1, datf1(2))

        '接触条件
        For i = 0 To 1
            FileGet(1, dat_s)
            dati1(i) = dat_s
        Next i

        ' This Short is read only to move past its slot, and its value is dropped.
        FileGet(1, dat_s)

        For i = 0 To 1
            FileGet(1, dat_s)
            dati2(i) = dat_s
        Next i

        FileGet(1, dat_s)

        '接続条件
        For i = 2 To 3
            FileGet(1, dat_s)
            dati1(i) = dat_s
        Next i

        FileGet(1, dat_s)

        For i = 2 To 3
            FileGet(1, dat_s)
            dati2(i) = dat_s
        Next i


        ' Unpacks the two-digit Short, so 23 gives dati3(10) = 3 and dati3(11) = 2.
        FileGet(1, dat_s)
        dati3(10) = dat_s Mod 10
        dati3(11) = dat_s \ 10

        For i = 0 To 9
            FileGet(1, dat_s)
            dati3(i) = dat_s
        Next i


        For i = 0 To 2
            FileGet(1, dat_s)
            opt(i) = dat_s
        Next i

        FileGet(1, dat_s)
        opt(4) = dat_s

        FileGet(1, dat_s)
        opt(3) = dat_s

        ' This runs after all the reads, so the value just read for dati3(5) is replaced by
        ' dati3(0), and beam_t_170 then writes that copy.
        dati3(5) = dati3(0)
        Return 1

    End Function
End Class
