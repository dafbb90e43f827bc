''' <summary>
''' Converts column records from the old layout in file 1 to the new layout in file 2, changing some
''' values on the way. For each record, col_180 reads it with col_ref, rescales five datf entries
''' and, depending on the packed flags, fills datf(14) and datf(15), then writes it with col_170.
''' The reader and the writer share one field order, and several blocks in it are stored from the
''' highest index downward.
''' </summary>
Public Class PCol


    Const Dn As Integer = 14
    Const Sn As Integer = 6
    Const Rn As Integer = 16

    Const Dnmax As Integer = 47
    Const Snmax As Integer = 21
    Const Rnmax As Integer = 41


    Const MAX_RESF As Integer = 25

    Const MAX_QS As Integer = 11

    Const DATA_BYTE_OLD As Integer = 447
    Const DATA_BYTE As Integer = 477

    Const UNT1 As Single = 0.001
    Const UNT2 As Single = 0.00001


    Function col_180() As Integer
        Dim i As Integer
        Dim datf(Dnmax) As Single
        Dim dati(Snmax) As Integer
        Dim resf(Rnmax) As Single
        Dim title As String
        Dim kei_mat(2) As Integer
        Dim ud(10) As Integer

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        For i = 1 To counter


            ' In both calls, the caller's kei_mat (3 elements) binds to the parameter named ud,
            ' and the caller's ud (11 elements) binds to the parameter named kei_mat. Each array
            ' therefore receives the slots its size can hold.
            col_ref(datf, dati, resf, kei_mat, title, ud, i)


            ' These five values are multiplied by 10 between reading and writing, so 2.5 becomes
            ' 25.0.
            datf(0) = 10.0 * datf(0)
            datf(1) = 10.0 * datf(1)

            datf(29) = 10.0 * datf(29)
            datf(40) = 10.0 * datf(40)
            datf(41) = 10.0 * datf(41)

            ' dati(16) is the hundreds digit of the packed Short. When it is 0, the copies below
            ' use the already scaled datf(0) and datf(1): if dati(15) is 0, datf(14) takes datf(1)
            ' and datf(15) takes datf(0); otherwise only datf(15) changes.
            If dati(Rn) = 0 Then
                If dati(15) = 0 Then
                    datf(14) = datf(1)
                    datf(15) = datf(0)
                Else
                    datf(15) = datf(1)
                End If
            End If

            col_170(datf, dati, resf, kei_mat, title, ud, i)
        Next

        col_180 = 1

    End Function

    Function col_170(ByVal datf() As Single, _
                     ByVal dati() As Integer, _
                     ByVal resf() As Single, _
                     ByVal ud() As Integer, _
                     ByVal title As String, _
                     ByVal kei_mat() As Integer, _
                     ByVal n As Integer, _
            Optional ByVal flag As Integer = 0) _
     As Integer
        Dim i As Integer

        Dim dat_s As Short

        title_fil(title, 0, (n - 1) * datsize + 1)


        ' Index 47 is stored first, counting down to 28, and then 0 to 27 follow; col_ref reads in
        ' exactly this order.
        For i = Dnmax To 28 Step -1
            FilePut(2, datf(i))
        Next i


        For i = 0 To 27
            FilePut(2, datf(i))
        Next i

        For i = Rnmax To 32 Step -1
            FilePut(2, resf(i))
        Next i

        For i = 0 To 31
            FilePut(2, resf(i))
        Next i

        For i = 0 To MAX_QS
            dat_s = dati(i)
            FilePut(2, dat_s)
        Next i

        For i = 0 To 10
            dat_s = kei_mat(i)
            FilePut(2, dat_s)
        Next i

        '座屈補剛材

        dat_s = dati(12)
        FilePut(2, dat_s)
        dat_s = dati(13)
        FilePut(2, dat_s)


        ' Packs three digits into one Short; dati(14) = 2, dati(15) = 1 and dati(16) = 0 give 12.
        ' col_ref recovers them with Mod 10, Mod 100 then \ 10, and \ 100.
        dat_s = dati(14) + 10 * dati(15) + 100 * dati(16)
        FilePut(2, dat_s)


        For i = Snmax To 17 Step -1
            dat_s = dati(i)
            FilePut(2, dat_s)
        Next i

        dat_s = ud(0)
        FilePut(2, dat_s)


        dat_s = ud(1)
        FilePut(2, dat_s)


        col_170 = 1

    End Function

    Private Function col_ref(ByRef datf() As Single, _
                       ByRef dati() As Integer, _
                       ByRef resf() As Single, _
                       ByRef ud() As Integer, _
                       ByRef title As String, _
                       ByRef kei_mat() As Integer, _
                       ByVal n As Integer) As Integer
        Dim i As Integer
        Dim dat_s As Short

        title_fil(title, 1, (n - 1) * datsize_old + 1)


        For i = Dnmax To 28 Step -1
            FileGet(1, datf(i))
        Next i

        For i = 0 To 27
            FileGet(1, datf(i))
        Next i

        For i = Rnmax To 32 Step -1
            FileGet(1, resf(i))
        Next i

        For i = 0 To 31
            FileGet(1, resf(i))
        Next i

        For i = 0 To MAX_QS
            FileGet(1, dat_s)
            dati(i) = dat_s
        Next

        For i = 0 To 10
            FileGet(1, dat_s)
            kei_mat(i) = dat_s
        Next


        FileGet(1, dat_s)
        dati(12) = dat_s

        FileGet(1, dat_s)
        dati(13) = dat_s


        FileGet(1, dat_s)
        ' Dn is 14 and Rn is 16 here, so these are the same elements col_170 packs as dati(14) and
        ' dati(16).
        dati(Dn) = dat_s Mod 10

        dati(15) = (dat_s Mod 100) \ 10

        dati(Rn) = dat_s \ 100


        For i = Snmax To 17 Step -1
            FileGet(1, dat_s)
            dati(i) = dat_s
        Next i


        FileGet(1, dat_s)
        ud(0) = dat_s

        FileGet(1, dat_s)
        ud(1) = dat_s


        Return 1

    End Function

End Class
