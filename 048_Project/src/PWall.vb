''' <summary>
''' Converts each record of an old-format file into a new layout. wall_180 sets the shared record
''' sizes, then for each record number from 1 to counter reads the old record through wall_ref (file
''' number 1). It multiplies datw(4) and datw(5) by 10 and writes the record through wall_170 (file
''' number 2). The two methods walk the same sequence of Singles and then Shorts with no repacking.
''' Apart from the scaling, only the record size changes, from 255 to 285 bytes.
''' </summary>
Public Class PWall

    Const Dn As Integer = 7
    Const MAX_RESF As Integer = 30
    Const KeiErr As Integer = 9
    Const PitchErr As Integer = 11
    Const DATA_BYTE_OLD As Integer = 255
    Const DATA_BYTE As Integer = 285
    Dim bound_name(14) As String

    Public Function wall_180() As Integer
        '-----------------------------------------------------------------
        '   概要 : 2ばんめの【壁】ファイルを書く
        '
        '-----------------------------------------------------------------
        Dim datw(Dn) As Single
        Dim rsw1(14) As Single
        Dim rsw2(9) As Single
        Dim rsw3(4) As Single
        Dim opt2(4) As Single
        Dim ltp As Integer
        Dim opt0(2) As Integer
        Dim bar_plw(14) As Integer
        Dim opt1(14) As Integer
        Dim kei_mat(PitchErr - 1) As Integer
        Dim bound As Integer
        Dim i As Integer
        Dim title As String

        '-----------------------------------------
        '   1800ファイルサイズのセット
        '-----------------------------------------
        datsize = DATA_BYTE
        ' Both sizes must be set before the loop, since both methods compute each record's start
        ' from these shared values, and calling another class's conversion changes them.
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter
            ' The same local arrays are reused for every record. Each wall_ref call overwrites
            ' every element that wall_170 then writes, so nothing carries over from the previous
            ' record.
            wall_ref(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt1, opt2, title, kei_mat, bound, ltp, i)

            ' These two values are stored ten times larger in the new file, so 3.5 becomes 35.
            datw(4) = 10 * datw(4)
            datw(5) = 10 * datw(5)

            wall_170(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt1, opt2, title, kei_mat,
                     bound, ltp, i)

        Next

        Return 1
    End Function

    Public Function wall_170(ByVal datw() As Single,
                               ByVal rsw1() As Single,
                               ByVal rsw2() As Single,
                               ByVal rsw3() As Single,
                               ByVal bar_plw() As Integer,
                               ByVal opt0() As Integer,
                               ByVal opt1() As Integer,
                               ByVal opt2() As Single,
                               ByVal title As String,
                               ByVal kei_mat() As Integer,
                               ByVal bound As Integer,
                               ByRef ltp As Integer,
                               ByVal n As Integer,
                               Optional ByVal flag As Integer = 0) As Integer

        ' Record n starts at byte (n - 1) * 285 + 1.
        title_fil(title, 0, (n - 1) * datsize + 1)
        Dim j As Integer

        ' Dn is 7, so datw(0) to datw(7) are written, eight Singles in all.
        For j = 0 To Dn
            FilePut(2, datw(j))
        Next j

        For j = 0 To 14
            FilePut(2, rsw1(j))
        Next j

        For j = 0 To 9
            FilePut(2, rsw2(j))
        Next j

        For j = 0 To 4
            FilePut(2, rsw3(j))
        Next j

        For j = 0 To 4
            FilePut(2, opt2(j))
        Next j

        ' The Integer values are narrowed to Short, and a value outside -32768 to 32767 raises an
        ' overflow error.
        Dim s As Short
        For j = 0 To 14
            s = bar_plw(j)
            FilePut(2, s)
        Next j

        For j = 0 To 2
            s = opt0(j)
            FilePut(2, s)
        Next j

        ' kei_mat is sized PitchErr - 1 = 10 in wall_180, so indexes 0 to 10 give 11 Shorts.
        For j = 0 To 10
            s = kei_mat(j)
            FilePut(2, s)
        Next j

        s = bound
        FilePut(2, s)

        s = ltp
        FilePut(2, s)

        Return 1

    End Function

    Private Function wall_ref(ByRef datw() As Single,
                               ByRef rsw1() As Single,
                               ByRef rsw2() As Single,
                               ByRef rsw3() As Single,
                               ByRef bar_plw() As Integer,
                               ByRef opt0() As Integer,
                               ByRef opt1() As Integer,
                               ByRef opt2() As Single,
                               ByRef title As String,
                               ByRef kei_mat() As Integer,
                               ByRef bound As Integer,
                               ByRef ltp As Integer,
                               ByVal n As Integer) As Integer
        '----------------------------------------------------------------- 
        '        概要 : 旧【壁版】ファイルを読み込む"
        '-----------------------------------------------------------------

        title_fil(title, 1, (n - 1) * datsize_old + 1)
        Dim j As Integer

        ' Old record n begins at (n - 1) * 255 + 1. The reads below must follow the same order
        ' that wall_170 writes, or every later field shifts.
        For j = 0 To Dn
            FileGet(1, datw(j))
        Next j

        For j = 0 To 14
            FileGet(1, rsw1(j))
        Next j

        For j = 0 To 9
            FileGet(1, rsw2(j))
        Next j

        For j = 0 To 4
            FileGet(1, rsw3(j))
        Next j

        For j = 0 To 4
            FileGet(1, opt2(j))
        Next j

        Dim s As Short
        For j = 0 To 14
            FileGet(1, s)
            bar_plw(j) = s
        Next j

        For j = 0 To 2
            FileGet(1, s)
            opt0(j) = s
        Next j

        For j = 0 To 10
            FileGet(1, s)
            kei_mat(j) = s
        Next j

        ' bound and ltp come last as single Shorts and are widened to Integer.
        FileGet(1, s)
        bound = s

        FileGet(1, s)
        ltp = s

        Return 1
    End Function

End Class
