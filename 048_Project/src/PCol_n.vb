''' <summary>
''' Moves each record of this kind from the old layout in file 1 to the new layout in file 2,
''' reading it with col_n_ref and writing it unchanged with col_n_170. The old field blocks come
''' first, sized by DnOld, RnOld and SnOld. The entries added beyond those counts follow at the end,
''' each block stored from its highest index down. The reader and the writer must keep this order in
''' step.
''' </summary>
Public Class PCol_n
    Const EPS As Single = 0.001

    Const EPP As Single = 0.0001

    Const Dn As Integer = 25
    Const Sn As Integer = 12
    Const Rn As Integer = 57

    Const DnOld As Integer = 21
    Const SnOld As Integer = 8
    Const RnOld As Integer = 53

    Const MAX_RESF As Integer = 22

    Const DATA_BYTE_OLD As Integer = 421
    Const DATA_BYTE As Integer = 451

    Const MAX_SHAPE As Integer = 7
    Dim DATA_TO_SNUM() As Integer = _
        New Integer() {0 _
              , 1 _
              , 2 _
              , 3 _
              , 13 _
              , 14 _
              , 9 _
              , 15 _
              }

    Function col_n_180() As Integer
        Dim i As Integer
        Dim datf1(Dn) As Single, datf2(7) As Single, resf(Rn) As Single
        Dim resi(1) As Integer
        Dim dati(Sn) As Integer, title As String
        Dim opt(4) As Integer

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter

            col_n_ref(datf1, datf2, dati, opt, resf, resi, title, i)

            col_n_170(datf1, datf2, dati, opt, resf, resi, title, i)
        Next

        col_n_180 = 1

    End Function
    Function col_n_170(ByVal datf1() As Single, _
                        ByVal datf2() As Single, _
                        ByVal dati() As Integer, _
                        ByVal opt() As Integer, _
                        ByVal resf() As Single, _
                        ByVal resi() As Integer, _
                        ByVal title As String, _
                        ByVal n As Integer, _
                  Optional ByVal flag As Integer = 0) _
     As Integer
        Dim i As Integer
        Dim dat_s As Short
        title_fil(title, 0, (n - 1) * datsize + 1)
        '断面
        For i = 0 To DnOld
            ' Only indexes 0 to 21 are written here; 22 to 25 come after all the old fields.
            FilePut(2, datf1(i))
        Next
        '材料
        For i = 0 To 7
            FilePut(2, datf2(i))
        Next
        '地震
        For i = 0 To RnOld
            FilePut(2, resf(i))
        Next
        '解析結果
        For i = 0 To SnOld
            dat_s = dati(i)
            FilePut(2, dat_s)
        Next
        '継手データ
        For i = 0 To 1
            dat_s = resi(i)
            FilePut(2, dat_s)
        Next
        ' Only opt(0) is stored; opt(1) to opt(4) are neither read nor written.
        dat_s = opt(0)
        FilePut(2, dat_s)

        ' The appended fields run datf1 from 25 down to 22, then resf from 57 down to 54, then
        ' dati from 12 down to 9, matching col_n_ref.
        For i = Dn To 22 Step -1
            FilePut(2, datf1(i))
        Next
        For i = Rn To 54 Step -1
            FilePut(2, resf(i))
        Next

        For i = Sn To 9 Step -1
            dat_s = dati(i)
            FilePut(2, dat_s)
        Next

        Return 1

    End Function
    Private Function col_n_ref( _
    ByRef datf1() As Single, _
    ByRef datf2() As Single, _
    ByRef dati() As Integer, _
    ByRef opt() As Integer, _
    ByRef resf() As Single, _
    ByRef resi() As Integer, _
    ByRef title As String, _
    ByVal n As Integer) _
    As Integer

        Dim i As Integer
        Dim dat_s As Short

        ' Record n starts at (n - 1) * 421 + 1 in the old file, which is 843 for n = 3.
        title_fil(title, 1, (n - 1) * datsize_old + 1)

        For i = 0 To DnOld
            FileGet(1, datf1(i))
        Next


        For i = 0 To 7
            FileGet(1, datf2(i))
        Next
        For i = 0 To RnOld
            FileGet(1, resf(i))
        Next

        For i = 0 To SnOld
            FileGet(1, dat_s)
            dati(i) = dat_s
        Next

        '継手

        For i = 0 To 1
            FileGet(1, dat_s)
            resi(i) = dat_s
        Next

        FileGet(1, dat_s)
        opt(0) = dat_s

        ' These tail entries are read last and in descending index, so datf1(25) is the first of
        ' the four values read here.
        For i = Dn To 22 Step -1
            FileGet(1, datf1(i))
        Next
        For i = Rn To 54 Step -1
            FileGet(1, resf(i))
        Next
        For i = Sn To 9 Step -1
            FileGet(1, dat_s)
            dati(i) = dat_s
        Next
        Return 1

    End Function

End Class
