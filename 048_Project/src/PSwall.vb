''' <summary>
''' Converts each record of an old-format file into a new layout. swall_180 sets the shared record
''' sizes, then for each record number from 1 to counter reads the old record through swall_ref
''' (file number 1). It multiplies datf(0) and datf(6) to datf(9) by 10 and writes the record
''' through swall_170 (file number 2). The fields keep their order. Two Shorts are decoded into dati
''' and encoded again, one as a pair of decimal digits and one as a side flag.
''' </summary>
Public Class PSwall
    '-------------------------------------------------------------------------
    ' メンバー変数の宣言
    '-------------------------------------------------------------------------
    Const Dn As Integer = 12
    Const Rn As Integer = 21
    ''' <summary>
    ''' dati(MaxDati) is not stored as it stands; it holds the flag decoded from the record's last
    ''' Short.
    ''' </summary>
    Public Const MaxDati As Integer = 17
    Public Const MAX_RESF As Integer = 26
    Public Const MAX_BAR_USE As Integer = 9
    Const DATA_BYTE_OLD As Integer = 215
    Const DATA_BYTE As Integer = 245

    Public Function swall_180() As Integer
        '-----------------------------------------------------------------
        '  スラブ・シェル版の 180 --> 170
        '   flag = 0 さあ変換を始めまーす!
        '     概要 : 2ばんめの【スラブシェル】ファイルに書く＋
        '   flag = 1 書きめだったら、1にすれば比較できます。
        '     ファイル は 1 固定
        '     概要 : 元のディレクトリにある"SSHELL.f180を読みこんで終了
        '            比較のために作った。
        '   引数 : flag => モード（書き込み/読み込み)  => OBSOLETE
        '   戻値 : 常に　1
        '-----------------------------------------------------------------
        Dim datf(Dn) As Single
        Dim i As Integer
        Dim dati(MaxDati) As Integer
        Dim resf(Rn) As Single
        Dim kei_mat(10) As Integer
        Dim title As String


        '-----------------------------------------
        '   1800ファイルサイズのセット
        '-----------------------------------------
        datsize = DATA_BYTE
        ' Both sizes must be set before the loop, since both methods compute each record's start
        ' from these shared values.
        datsize_old = DATA_BYTE_OLD

        '-----------------------------------------
        '   読み込み、書き込みの
        '-----------------------------------------
        For i = 1 To counter
            swall_ref(datf, dati, resf, title, kei_mat, i)

            ' These five fields are stored ten times larger in the new file, so 1.2 becomes 12.
            ' Scaling between the read and the write leaves swall_ref and swall_170 as plain field
            ' copies.
            datf(0) = 10 * datf(0)
            Dim j As Integer
            For j = 6 To 9
                datf(j) = 10 * datf(j)
            Next j

            swall_170(datf, dati, resf, title, kei_mat, i)
        Next

        Return 1

    End Function

    Public Function swall_170(ByVal datf() As Single,
                              ByVal dati() As Integer,
                              ByVal resf() As Single,
                              ByVal title As String,
                              ByVal kei_mat() As Integer,
                              ByVal n As Integer,
                              Optional ByVal flag As Integer = 0) As Integer
        '--------------------------------"""----------------------------------
        ' 1800スラブ・シェル式へ
        '-----------------------------------------------------------------
        Dim j As Integer
        Dim s As Short

        ' Record n starts at (n - 1) * 245 + 1, while swall_ref reads the old record from (n - 1)
        ' * 215 + 1.
        title_fil(title, 0, (n - 1) * datsize + 1)

        '-----------------------------------------------------------------
        ' ファイルの中身を設定
        '-----------------------------------------------------------------
        For j = 0 To Dn
            FilePut(2, datf(j))
        Next j

        For j = 0 To Rn
            FilePut(2, resf(j))
        Next j

        For j = 0 To 14
            s = dati(j)
            FilePut(2, s)
        Next j

        ' dati(15) is the ones digit and dati(16) the tens digit, so 3 and 2 give 23.
        s = dati(15) + 10 * dati(16)
        FilePut(2, s)

        ' Only indexes 0 to 9 are stored, even though kei_mat in swall_180 also has index 10.
        For j = 0 To 9
            s = kei_mat(j)
            FilePut(2, s)
        Next j

        ' The flag maps 1 to -1 and every other value to 1.
        If (dati(MaxDati) = 1) Then
            s = -1
        Else
            s = 1
        End If

        FilePut(2, s)

        Return 1

    End Function

    Private Function swall_ref(ByRef datf() As Single,
                               ByRef dati() As Integer,
                               ByRef resf() As Single,
                               ByRef title As String,
                               ByRef kei_mat() As Integer,
                               ByVal n As Integer) As Integer

        Dim j As Integer
        Dim s As Short

        title_fil(title, 1, (n - 1) * datsize_old + 1)

        '-----------------------------------------------------------------
        ' ファイルの中身を読む
        '-----------------------------------------------------------------
        For j = 0 To Dn
            FileGet(1, datf(j))
        Next j

        For j = 0 To Rn
            FileGet(1, resf(j))
        Next j

        For j = 0 To 14
            FileGet(1, s)
            dati(j) = s
        Next j

        FileGet(1, s)
        dati(16) = s \ 10        ' 数量
        dati(15) = s Mod 10      ' 設置方法

        For j = 0 To 9
            FileGet(1, s)
            kei_mat(j) = s
        Next j

        FileGet(1, s)

        ' Only -1 decodes to 1. Every other stored value, including 0, decodes to 0, so an old 0
        ' is written back as 1 by swall_170.
        If s = -1 Then
            dati(MaxDati) = 1     '右側
        Else
            dati(MaxDati) = 0     '左側
        End If

        Return 1
    End Function

End Class
