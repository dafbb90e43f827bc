''' <summary>
''' Converts a file of fixed-size binary records from an older block layout, read from file number
''' 1, to a newer one written to file number 2. Records are numbered from 1 to the shared counter.
''' Each class handles one record kind. Its _180 method sets the shared datsize and datsize_old,
''' then for each record calls its _ref method to read the old block, rescales a few Single fields,
''' and calls its _170 method to write the new block. A kind's reader and writer walk the fields in
''' the same order, so their loops must change together. Packed Short fields are split into digits
''' on read and rebuilt on write.
''' </summary>
Public Class PBase_c
    ''' <summary>
    ''' Dn and Rn are upper bounds, not counts: datf holds Dn + 1 = 22 Singles and each row of resf
    ''' holds Rn + 1 = 22.
    ''' </summary>
    Const Dn As Integer = 21
    Const Rn As Integer = 21
    Const MAX_RESF As Integer = 35 '14.3.8
    Const DATA_BYTE_OLD As Integer = 329
    ''' <summary>
    ''' These are the byte lengths of one block. The block for record n starts at byte (n - 1) *
    ''' size + 1, so record 3 starts at byte 739 in the new file and at byte 659 in the old one.
    ''' </summary>
    Const DATA_BYTE As Integer = 369 'データ１ブロックのサイズ

    Public Sub New()
    End Sub
    Public Function base_c_180() As Integer

        ' The arrays are declared once and reused for every record. dati2(0) and dati2(7) to
        ' dati2(11) are never assigned on this path, so they stay zero.
        Dim datf(Dn) As Single
        Dim dati1(1) As Integer
        Dim dati2(11) As Integer
        Dim i As Integer
        Dim resf(1, Rn) As Single
        Dim resi(1, 1) As Integer
        Dim ls(1) As Integer
        Dim title As String
        Dim kei_mat(10) As Integer

        ' base_c_ref and base_c_170 compute their file positions from these shared sizes, so the
        ' sizes must be set before the first record is touched.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            base_c_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, i)

            ' The scaling happens only between reading and writing, not inside base_c_170. Each of
            ' datf(3) to datf(9) is multiplied by 10, so a stored 1.5 becomes 15.
            datf(3) = 10 * datf(3)
            datf(4) = 10 * datf(4)
            datf(5) = 10 * datf(5)
            datf(6) = 10 * datf(6)
            datf(7) = 10 * datf(7)
            datf(8) = 10 * datf(8)
            datf(9) = 10 * datf(9)

            base_c_170(datf, dati1, dati2, resf, resi, ls, title, kei_mat, i)
        Next i

        Return 1
    End Function
    ''' <summary>
    ''' Writes record n in the new layout. The FilePut calls after title_fil carry no position, so
    ''' each continues where the previous write stopped, and the loop order below is the block
    ''' layout. Integer values are narrowed to Short before writing, so anything outside -32768 to
    ''' 32767 raises an overflow.
    ''' </summary>
    Public Function base_c_170(ByVal datf() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, _
                             ByVal resf(,) As Single, ByVal resi(,) As Integer, ByVal ls() As Integer, _
                             ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer, _
                             Optional ByVal flag As Integer = 0) As Integer
        Dim i, j As Integer
        Dim ii As Short
        Call title_fil(title, 0, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FilePut(2, datf(i))
        Next i
        ' resf goes row by row: resf(0, 0..21), then resf(1, 0..21).
        For i = 0 To 1
            For j = 0 To Rn
                FilePut(2, resf(i, j))
            Next j
        Next i
        For i = 0 To 1
            For j = 0 To 1
                ii = resi(i, j)
                FilePut(2, ii)
            Next j
        Next i
        ii = dati1(0)
        FilePut(2, ii)
        ii = dati1(1)
        FilePut(2, ii)
        ii = ls(0)
        FilePut(2, ii)
        ii = ls(1)
        FilePut(2, ii)
        For i = 0 To 10
            ii = kei_mat(i)
            FilePut(2, ii)
        Next i
        ' Packs dati2(1) and dati2(2) with a factor of 100, so 7 and 3 give 307. base_c_ref also
        ' accepts an older factor-10 form of this field.
        ii = dati2(1) + 100 * dati2(2)
        FilePut(2, ii)
        ' Packs three decimal digits: dati2(3) is the units, dati2(5) the tens and dati2(6) the
        ' hundreds, so 5, 2 and 4 give 425. Each must stay within 0 to 9 to split back correctly.
        ii = dati2(3) + 10 * dati2(5) + 100 * dati2(6)
        FilePut(2, ii)
        ii = dati2(4)
        FilePut(2, ii)
        ' These five fields exist only in the new layout. base_c_ref never fills them, so they are
        ' written as zeros during conversion.
        For i = 7 To 11
            ii = dati2(i)
            FilePut(2, ii)
        Next i
        Return 1
    End Function

    ''' <summary>
    ''' Reads record n from file 1 in the old layout, field by field in base_c_170's order, up to
    ''' the three packed Shorts. Each Short is widened into the caller's Integer arrays.
    ''' </summary>
    Private Function base_c_ref(ByRef datf() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, _
                             ByRef resf(,) As Single, ByRef resi(,) As Integer, ByRef ls() As Integer, _
                             ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim i, j As Integer
        Dim ii As Short
        Call title_fil(title, 1, (n - 1) * datsize_old + 1)
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i
        For i = 0 To 1
            For j = 0 To Rn
                FileGet(1, resf(i, j))
            Next j
        Next i
        For i = 0 To 1
            For j = 0 To 1
                FileGet(1, ii)
                resi(i, j) = ii
            Next j
        Next i
        FileGet(1, ii)
        dati1(0) = ii
        FileGet(1, ii)
        dati1(1) = ii
        FileGet(1, ii)
        ls(0) = ii
        FileGet(1, ii)
        ls(1) = ii
        For i = 0 To 10
            FileGet(1, ii)
            kei_mat(i) = ii
        Next i
        FileGet(1, ii)
        dati2(1) = ii Mod 100
        dati2(2) = ii \ 100
        ' A units part above 10 means the value was packed with a factor of 10. For 37, 37 Mod 100
        ' is 37, so it is re-split as dati2(1) = 7 and dati2(2) = 3, which base_c_170 rewrites as
        ' 307. For 205 the first split stands: 5 and 2.
        If dati2(1) > 10 Then
            dati2(1) = ii Mod 10
            dati2(2) = ii \ 10
        End If
        FileGet(1, ii)
        ' This reverses the digit packing, so 425 gives dati2(3) = 5, dati2(5) = 2 and dati2(6) =
        ' 4.
        dati2(3) = ii Mod 10 '14.3.8
        dati2(5) = (ii Mod 100) \ 10
        dati2(6) = ii \ 100
        FileGet(1, ii)
        dati2(4) = ii

        Return 1
    End Function
End Class

''' <summary>
''' Converts records holding 15 datf Singles, 16 dati values stored as Shorts, 22 resf Singles and
''' one trailing Short.
''' </summary>
Public Class PBase_n
    Const EPS As Single = 0.001
    Const EPP As Single = 0.0001
    Const Dn As Integer = 14
    Const Sn As Integer = 15
    Const Rn As Integer = 21
    Const MAX_RESF As Integer = 7
    Const MAX_BAR As Integer = 10
    Const DATA_BYTE_OLD As Integer = 203
    Const DATA_BYTE As Integer = 233 'データ１ブロックのサイズ

    Dim bar_mat(2) As String
    Dim bar_n(10) As Integer

    Public Function base_n_180() As Integer

        Dim datf(Dn) As Single
        Dim dati As Integer()
        Dim i As Integer
        Dim resf(Rn) As Single
        Dim title As String

        ' ReDim dati(Sn) makes indices 0 to 15, matching the 16 Shorts read and written.
        ReDim dati(Sn)

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            base_n_ref(datf, dati, resf, title, i)

            ' datf(0), datf(1) and datf(8) grow tenfold, while datf(5) is divided by 100, so 250
            ' becomes 2.5.
            datf(0) = 10 * datf(0)
            datf(1) = 10 * datf(1)
            datf(8) = 10 * datf(8)
            datf(5) = 0.01 * datf(5)
            
            base_n_170(datf, dati, resf, title, i)
        Next i

        Return 1
    End Function

    ''' <summary>
    ''' The field order is datf, then dati as Shorts, then resf, starting where title_fil leaves
    ''' file 2 for this block.
    ''' </summary>
    Public Function base_n_170(ByVal datf() As Single, ByVal dati() As Integer, _
                             ByVal resf() As Single, ByVal title As String, ByVal n As Integer, _
                             Optional ByVal flag As Integer = 0) As Integer
        Dim i As Integer
        Dim ii As Short

        Call title_fil(title, 0, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FilePut(2, datf(i))
        Next i
        For i = 0 To Sn
            ii = dati(i)
            FilePut(2, ii)
        Next i
        For i = 0 To Rn
            FilePut(2, resf(i))
        Next i

        ' The trailing Short is written as 0 regardless of what the old record held there.
        ii = 0
        FilePut(2, ii)

        Return 1
    End Function

    Public Function base_n_ref(ByRef datf() As Single, ByRef dati() As Integer, _
                           ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer

        Dim i As Integer
        Dim ii As Short
        ' Old blocks are located by datsize_old, so this must run after base_n_180 has set it.
        Call title_fil(title, 1, (n - 1) * datsize_old + 1)
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i
        For i = 0 To Sn
            FileGet(1, ii)
            dati(i) = ii
        Next i
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i
        ' This trailing Short is read only to advance past it, and its value is dropped.
        FileGet(1, ii)

        Return 1
    End Function
End Class

''' <summary>
''' The fields are interleaved. The first 9 datf, 24 resf and 13 dati values come first, then
''' datf(9) to datf(12), resf(24) to resf(29) and dati(13) to dati(15), then one packed Short and
''' six addi values.
''' </summary>
Public Class PBase_s
    Const Dn As Integer = 12       'データサイズ 
    Const Sn As Integer = 18
    Const Rn As Integer = 29
    Const DnOld As Integer = 8
    Const SnOld As Integer = 12
    Const RnOld As Integer = 23

    Const MAX_RESF As Integer = 23 '14.3.8
    Const DATA_BYTE_OLD As Integer = 239
    Const DATA_BYTE As Integer = 269

    Public Function base_s_180() As Integer
        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer
        Dim i As Integer
        Dim resf(Rn) As Single
        Dim addi(5) As Integer
        Dim title As String

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            base_s_ref(datf, dati, resf, addi, title, i)

            ' Only datf(7) and datf(8) are scaled by 10 for this record kind.
            datf(7) = 10 * datf(7)
            datf(8) = 10 * datf(8)

            base_s_170(datf, dati, resf, addi, title, i)
        Next i

        Return 1
    End Function

    ''' <summary>
    ''' The loop bounds define the byte layout and must match base_s_ref exactly. Shifting one bound
    ''' moves every later field to the wrong bytes.
    ''' </summary>
    Public Function base_s_170(ByVal datf() As Single, ByVal dati() As Integer, _
                             ByVal resf() As Single, ByVal addi() As Integer, _
                             ByVal title As String, ByVal n As Integer, _
                             Optional ByVal flag As Integer = 0) As Integer
        Dim i As Integer
        Dim ii As Short

        Call title_fil(title, 0, (n - 1) * datsize + 1)
        For i = 0 To 8
            FilePut(2, datf(i))
        Next i
        For i = 0 To 23
            FilePut(2, resf(i))
        Next i
        For i = 0 To 12
            ii = dati(i)
            FilePut(2, ii)
        Next i
        For i = 9 To 12
            FilePut(2, datf(i)) 'Dn
        Next i
        For i = 24 To Rn
            FilePut(2, resf(i))
        Next i
        For i = 13 To 15
            ii = dati(i)
            FilePut(2, ii)
        Next i
        ' Packs three decimal digits: dati(16) is the units, dati(17) the tens and dati(18) the
        ' hundreds, so 3, 7 and 2 give 273.
        ii = 100 * dati(18) + 10 * dati(17) + dati(16)
        FilePut(2, ii)
        For i = 0 To 5
            ii = addi(i)
            FilePut(2, ii)
        Next i

        Return 1
    End Function

    ''' <summary>
    ''' Reads one old-layout block with the same interleaved loop bounds as base_s_170.
    ''' </summary>
    Private Function base_s_ref(ByRef datf() As Single, ByRef dati() As Integer, _
                             ByRef resf() As Single, ByRef addi() As Integer, _
                             ByRef title As String, ByVal n As Integer) As Integer
        Dim i As Integer
        Dim ii As Short

        Call title_fil(title, 1, (n - 1) * datsize_old + 1)
        For i = 0 To 8
            FileGet(1, datf(i))
        Next i
        For i = 0 To 23
            FileGet(1, resf(i))
        Next i
        For i = 0 To 12
            FileGet(1, ii)
            dati(i) = ii
        Next i
        For i = 9 To 12
            FileGet(1, datf(i)) 'Dn
        Next i
        For i = 24 To Rn
            FileGet(1, resf(i))
        Next i
        For i = 13 To 15
            FileGet(1, ii)
            dati(i) = ii
        Next i
        ' Unpacks the three digits, so 273 gives dati(16) = 3, dati(17) = 7 and dati(18) = 2.
        FileGet(1, ii)
        dati(16) = ii Mod 10
        dati(17) = (ii Mod 100) \ 10 '14.3.8
        dati(18) = ii \ 100

        For i = 0 To 5
            FileGet(1, ii)
            addi(i) = ii
        Next i

        Return 1
    End Function
End Class

''' <summary>
''' Beam records hold up to 38 Singles in datf, 25 values in dati and 68 Singles in resf. Dn also
''' sets the spacing of three groups inside datf.
''' </summary>
Public Class PBeam
    Const Dn As Integer = 10 'データサイズ
    Const Sn As Integer = 6
    Const Rn As Integer = 21
    Const DnMax As Integer = 37 'データサイズ
    Const SnMax As Integer = 24
    Const RnMax As Integer = 67
    Const MAX_RESF As Integer = 31 '14.3.8

    Const DATA_BYTE_OLD As Integer = 549
    Const DATA_BYTE As Integer = 579  'データ１ブロックのサイズ

    Public Function beam_180() As Integer
        Dim datf(DnMax) As Single
        Dim dati(SnMax) As Integer
        Dim i As Integer
        Dim resf(RnMax) As Single
        Dim opt(9) As Integer
        Dim ud(2) As Integer
        Dim title As String
        Dim l_name As String
        Dim r_name As String
        Dim kei_mat(Dn) As Integer
        Dim j, k As Integer

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, i)

            ' Scales indices j * Dn + k, which with Dn = 10 are 0, 1, 10, 11, 20 and 21. datf(31)
            ' and datf(35) are scaled separately.
            For j = 0 To 2
                For k = 0 To 1
                    datf(j * Dn + k) = 10 * datf(j * Dn + k)
                Next k
            Next j
            datf(31) = 10 * datf(31)
            datf(35) = 10 * datf(35)

            beam_170(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, i)

        Next i

        Return 1
    End Function
    ''' <summary>
    ''' Writes one beam record: a scalar block, then the two names, then a tail of high-index fields
    ''' in descending order. Each integer is narrowed to Short.
    ''' </summary>
    Public Function beam_170(ByVal datf() As Single, ByVal dati() As Integer, _
                           ByVal resf() As Single, ByVal opt() As Integer, ByVal ud() As Integer, _
                           ByVal title As String, ByVal l_name As String, ByVal r_name As String, _
                           ByVal kei_mat() As Integer, ByVal n As Integer, _
                           Optional ByVal flag As Integer = 0) As Integer
        Dim i, j As Integer
        Dim ii As Short
        Call title_fil(title, 0, (n - 1) * datsize + 1)
        For i = 0 To 29
            FilePut(2, datf(i))
        Next i

        For i = 0 To 62
            FilePut(2, resf(i))
        Next i

        ' These three Singles go out in the order datf(31), datf(32), datf(30). beam_ref reads
        ' them in the same order, so each value lands back in its own slot.
        FilePut(2, datf(31))
        FilePut(2, datf(32))
        FilePut(2, datf(30))

        For i = 0 To 17
            ii = dati(i)
            FilePut(2, ii)
        Next i

        For i = 0 To 5
            ii = opt(i)
            FilePut(2, ii)
        Next i

        For i = 0 To 2
            ii = ud(i)
            FilePut(2, ii)
        Next i

        For i = 0 To Dn
            ii = kei_mat(i)
            FilePut(2, ii)
        Next i

        ' Packs three digits: opt(7) is the units, opt(8) the tens and opt(9) the hundreds, so 1,
        ' 5 and 2 give 251.
        ii = opt(7) + 10 * opt(8) + 100 * opt(9)  '14.3.8
        FilePut(2, ii)
        ii = dati(18)
        FilePut(2, ii)
        ii = dati(19)
        FilePut(2, ii)
        ii = opt(6)
        FilePut(2, ii)

        ' The two names sit between the scalar block and the tail, and beam_ref calls name_fil at
        ' the same point in the stream.
        Call name_fil(l_name, 0, 5)
        Call name_fil(r_name, 0, 5)

        ' The tail runs downward: datf(37) to datf(33), then dati(24) to dati(20), then resf(67)
        ' to resf(63). The first Single after the names is therefore datf(37).
        For j = DnMax To 33 Step -1
            FilePut(2, datf(j))
        Next j

        For j = SnMax To 20 Step -1
            ii = dati(j)
            FilePut(2, ii)
        Next j

        For j = RnMax To 63 Step -1
            FilePut(2, resf(j))
        Next j

        Return 1
    End Function
    ''' <summary>
    ''' Reads an old beam block in beam_170's order, including the descending tail loops.
    ''' </summary>
    Private Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, _
                           ByRef resf() As Single, ByRef opt() As Integer, ByRef ud() As Integer, _
                           ByRef title As String, ByRef l_name As String, ByRef r_name As String, _
                           ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim i, j As Integer

        Dim ii As Short
        Call title_fil(title, 1, (n - 1) * datsize_old + 1)
        For i = 0 To 29
            FileGet(1, datf(i))
        Next i

        For i = 0 To 62
            FileGet(1, resf(i))
        Next i

        FileGet(1, datf(31))
        FileGet(1, datf(32))
        FileGet(1, datf(30))

        For i = 0 To 17
            FileGet(1, ii)
            dati(i) = ii
        Next i

        For i = 0 To 5
            FileGet(1, ii)
            opt(i) = ii
        Next i

        For i = 0 To 2
            FileGet(1, ii)
            ud(i) = ii
        Next i

        For i = 0 To Dn
            FileGet(1, ii)
            kei_mat(i) = ii
        Next i

        FileGet(1, ii)

        ' Unpacks the digits, so 251 gives opt(9) = 2, opt(8) = 5 and opt(7) = 1.
        opt(9) = ii \ 100   '14.3.8
        opt(8) = (ii Mod 100) \ 10
        opt(7) = ii Mod 10

        FileGet(1, ii)
        dati(18) = ii
        FileGet(1, ii)
        dati(19) = ii
        FileGet(1, ii)
        opt(6) = ii

        Call name_fil(l_name, 1, 5)
        Call name_fil(r_name, 1, 5)

        For j = DnMax To 33 Step -1
            FileGet(1, datf(j))
        Next j
        For j = SnMax To 20 Step -1
            FileGet(1, ii)
            dati(j) = ii
        Next j
        For j = RnMax To 63 Step -1
            FileGet(1, resf(j))
        Next j

        Return 1
    End Function
End Class
''' <summary>
''' Beam_g records carry datf1 (18 Singles), a 3 by 8 datf2 block, 55 resf values, dati up to index
''' 17, and a 7-entry opt array whose values are partly packed.
''' </summary>
Public Class PBeam_g
    Const EPS As Single = 0.001
    Const EPP As Single = 0.0001
    Const Dn As Integer = 17  'データサイズ
    Const Sn As Integer = 17  '14.3.8
    Const Rn As Integer = 54
    Const DnOld As Integer = 16
    Const SnOld As Integer = 15
    Const MAX_RESF As Integer = 26
    Const DATA_BYTE_OLD As Integer = 451
    Const DATA_BYTE As Integer = 481

    Const MAX_SHAPE As Integer = 4      '開隅柱断面数
    Dim DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 15}

    Dim bar_c(5) As String

    Public Function beam_g_180() As Integer

        Dim datf1(Dn) As Single
        Dim datf2(2, 7) As Single
        Dim dati As Integer()
        Dim i As Integer
        Dim resf(Rn) As Single
        Dim title As String
        Dim opt As Integer()
        ReDim dati(Sn)
        ReDim opt(6)
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            beam_g_ref(datf1, datf2, dati, opt, resf, title, i)

            ' Only datf1(3), datf1(4) and datf1(5) are scaled by 10.
            datf1(3) = 10 * datf1(3)
            datf1(4) = 10 * datf1(4)
            datf1(5) = 10 * datf1(5)

            beam_g_170(datf1, datf2, dati, opt, resf, title, i)

        Next i

        Return 1
    End Function
    Public Function beam_g_170(ByVal datf1() As Single, ByVal datf2(,) As Single, _
                             ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal title As String, ByVal n As Integer, _
                             Optional ByVal flag As Integer = 0) As Integer
        Dim i, j As Integer
        Dim ii As Short

        Call title_fil(title, 0, (n - 1) * datsize + 1)
        ' Only datf1(0) to datf1(16) are written here; datf1(17) follows after resf.
        For i = 0 To DnOld
            FilePut(2, datf1(i))
        Next i

        ' The second index varies fastest: datf2(0, 0..7), then row 1, then row 2.
        For j = 0 To 2
            For i = 0 To 7
                FilePut(2, datf2(j, i))
            Next i
        Next j

        For i = 0 To Rn
            FilePut(2, resf(i))
        Next i

        FilePut(2, datf1(17)) '14.3.8
        For i = 0 To SnOld
            ii = dati(i)
            FilePut(2, ii)
        Next i

        ' The tens part holds opt(5) + 1 and the units hold opt(0), so opt(5) = 0 and opt(0) = 2
        ' give 12. The +1 keeps the result at 10 or more whenever opt(5) is not negative, which
        ' lets beam_g_ref tell it apart from the single-digit form.
        ii = 10 * (opt(5) + 1) + opt(0) '14.3.8
        FilePut(2, ii)

        For i = 1 To 2
            ii = opt(i)
            FilePut(2, ii)
        Next i

        ii = opt(4)
        FilePut(2, ii)

        ' Packs four decimal digits: opt(3), dati(16), dati(17) and opt(6), so 3, 5, 1 and 2 give
        ' 2153. CType to Short overflows if the sum passes 32767.
        ii = CType(opt(3) + 10 * dati(DnOld) + 100 * dati(17) + 1000 * opt(6), Short) '14.3.8
        FilePut(2, ii)

        Return 1
    End Function

    Private Function beam_g_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, _
                         ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, _
                         ByRef title As String, ByVal n As Integer) As Integer
        Dim i, j As Integer
        Dim ii As Short
        ' dati is filled only up to index 15 by the loop below. dati(16) and dati(17) come from
        ' the last packed Short.
        Call title_fil(title, 1, (n - 1) * datsize_old + 1)
        For i = 0 To DnOld
            FileGet(1, datf1(i))
        Next i

        For j = 0 To 2
            For i = 0 To 7
                FileGet(1, datf2(j, i))
            Next i
        Next j

        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i

        FileGet(1, datf1(17)) '14.3.8
        For j = 0 To SnOld
            FileGet(1, ii)
            dati(j) = ii
        Next j

        FileGet(1, ii)
        ' A value below 10 is the single-digit form and sets both opt(0) and opt(5) to it. For
        ' example, 3 gives 3 and 3, which beam_g_170 then writes as 43. Otherwise, 12 gives opt(0)
        ' = 2 and opt(5) = 0.
        If ii < 10 Then
            opt(0) = ii
            opt(5) = ii
        Else
            opt(0) = ii Mod 10
            opt(5) = ii \ 10 - 1
        End If

        For j = 1 To 2
            FileGet(1, ii)
            opt(j) = ii
        Next j

        FileGet(1, ii)
        opt(4) = ii

        ' Unpacks the four digits, so 2153 gives opt(3) = 3, dati(16) = 5, dati(17) = 1 and opt(6)
        ' = 2.
        FileGet(1, ii)
        opt(3) = ii Mod 10
        dati(DnOld) = (ii Mod 100) \ 10
        dati(17) = (ii Mod 1000) \ 100
        opt(6) = ii \ 1000

        Return 1
    End Function
End Class
