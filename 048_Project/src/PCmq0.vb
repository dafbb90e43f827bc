''' <summary>
''' Copies each record of this type from the old layout in file 1 to the new layout in file 2.
''' cmq0_180 sets both record sizes, then for each record calls cmq0_ref to fill the shared arrays
''' and cmq0_170 to write them out in the same field order. Only the record stride differs between
''' the files. The field order is fixed by the sequence of FileGet and FilePut calls, so the two
''' methods must stay in step.
''' </summary>
Public Class PCmq0
    Const EPS As Single = 0.001
    Const EPP As Single = 0.0001
    Public Const Rn As Integer = 4
    Public Const MAX_RESF As Integer = 4
    Public Const MAX_PIC As Integer = 4

    Const DATA_BYTE_OLD As Integer = 171
    Const DATA_BYTE As Integer = 201


    Function cmq0_180() As Integer
        Dim n As Integer
        Dim datf1(1) As Single
        Dim datf2(4, 4) As Single
        Dim dati1(7) As Integer
        Dim dati2(4) As Integer
        Dim resf(MAX_RESF) As Single, dname(MAX_RESF) As String
        Dim title As String
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        For n = 1 To counter
            cmq0_ref(datf1, datf2, dati1, dati2, resf, dname, title, n)
            cmq0_170(datf1, datf2, dati1, dati2, resf, dname, title, n)

        Next

        Return (1)

    End Function

    Function cmq0_170(ByVal datf1() As Single, _
                      ByVal datf2(,) As Single, _
                      ByVal dati1() As Integer, _
                      ByVal dati2() As Integer, _
                      ByVal resf() As Single, _
                      ByVal dat_name() As String, _
                      ByVal title As String, _
                      ByVal n As Integer, _
             Optional ByVal flag As Integer = 0) _
      As Integer

        Dim dat_s As Short

        Dim i As Integer, j As Integer


        ' This is the 1-based start of record n in the new layout; n = 2 gives 1 * 201 + 1 = 202.
        title_fil(title, 0, (n - 1) * datsize + 1)

        For i = 0 To 1
            FilePut(2, datf1(i))
        Next

        For i = 0 To 4
            For j = 0 To 4
                FilePut(2, datf2(i, j))

            Next
        Next


        For i = 0 To 4
            FilePut(2, resf(i))
        Next

        ' Three digits share one Short, with dati1(5) as units, dati1(6) as tens and dati1(7) as
        ' hundreds; 1, 0 and 2 store 201. This Short comes before dati1(0) to dati1(4) in the
        ' record.
        dat_s = dati1(5) + dati1(6) * 10 + dati1(7) * 100
        FilePut(2, dat_s)

        For i = 0 To 4
            dat_s = dati1(i)
            FilePut(2, dat_s)
        Next

        For i = 0 To 4
            dat_s = dati2(i)
            FilePut(2, dat_s)
        Next

        Return 1

    End Function

    Private Function cmq0_ref(ByRef datf1() As Single, _
                      ByRef datf2(,) As Single, _
                      ByRef dati1() As Integer, _
                      ByRef dati2() As Integer, _
                      ByRef resf() As Single, _
                      ByRef dat_name() As String, _
                      ByRef title As String, _
                      ByVal n As Integer) As Integer

        Dim dat_s As Short

        Dim i As Integer, j As Integer


        title_fil(title, 1, (n - 1) * datsize_old + 1)

        For i = 0 To 1
            FileGet(1, datf1(i))
        Next

        For i = 0 To 4
            For j = 0 To 4

                FileGet(1, datf2(i, j))

            Next
        Next

        For i = 0 To 4
            FileGet(1, resf(i))

        Next

        ' Splits the packed Short: 201 gives 201 Mod 10 = 1, (201 Mod 100) \ 10 = 0 and 201 \ 100
        ' = 2. A value above 9 in dati1(5) or dati1(6) would not come back unchanged.
        FileGet(1, dat_s)

        dati1(5) = dat_s Mod 10
        dati1(6) = (dat_s Mod 100) \ 10
        dati1(7) = dat_s \ 100

        For i = 0 To 4
            FileGet(1, dat_s)
            dati1(i) = dat_s
        Next

        For i = 0 To 4
            FileGet(1, dat_s)
            dati2(i) = dat_s
        Next

        Return (1)

    End Function
End Class
